<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCliAplicacion
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCliAplicacion))
        Me.FrameEncabezado = New System.Windows.Forms.GroupBox()
        Me.TxtCveDocto = New System.Windows.Forms.TextBox()
        Me.TxtCveMovimiento = New System.Windows.Forms.TextBox()
        Me.TxtSaldoDisponible = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtSaldoMovto = New System.Windows.Forms.TextBox()
        Me.TxtSaldoDoctoOriginal = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtUUID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtConcepto = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtNombreCliente = New System.Windows.Forms.TextBox()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.FrameAcciones = New System.Windows.Forms.GroupBox()
        Me.txtSucursal = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtOpcion = New System.Windows.Forms.TextBox()
        Me.BtnAplicarAmtiguos = New System.Windows.Forms.Button()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.pnlAplicar = New System.Windows.Forms.Panel()
        Me.txtRow = New System.Windows.Forms.TextBox()
        Me.cmdApicaC = New System.Windows.Forms.Button()
        Me.cmdCancelaC = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSaldoAplicar = New System.Windows.Forms.TextBox()
        Me.ColAplicar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaVence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiasVencidos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCveDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEntregado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPorAplicar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColSaldoDocto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConcepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoDocto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCveDocto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_IdUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameEncabezado.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameAcciones.SuspendLayout()
        Me.pnlAplicar.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameEncabezado
        '
        Me.FrameEncabezado.Controls.Add(Me.TxtCveDocto)
        Me.FrameEncabezado.Controls.Add(Me.TxtCveMovimiento)
        Me.FrameEncabezado.Controls.Add(Me.TxtSaldoDisponible)
        Me.FrameEncabezado.Controls.Add(Me.Label6)
        Me.FrameEncabezado.Controls.Add(Me.TxtSaldoMovto)
        Me.FrameEncabezado.Controls.Add(Me.TxtSaldoDoctoOriginal)
        Me.FrameEncabezado.Controls.Add(Me.Label5)
        Me.FrameEncabezado.Controls.Add(Me.Label4)
        Me.FrameEncabezado.Controls.Add(Me.Label3)
        Me.FrameEncabezado.Controls.Add(Me.txtUUID)
        Me.FrameEncabezado.Controls.Add(Me.Label2)
        Me.FrameEncabezado.Controls.Add(Me.TxtConcepto)
        Me.FrameEncabezado.Controls.Add(Me.Label1)
        Me.FrameEncabezado.Controls.Add(Me.Label12)
        Me.FrameEncabezado.Controls.Add(Me.txtNombreCliente)
        Me.FrameEncabezado.Controls.Add(Me.txtCliente)
        Me.FrameEncabezado.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameEncabezado.Location = New System.Drawing.Point(0, 0)
        Me.FrameEncabezado.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FrameEncabezado.Name = "FrameEncabezado"
        Me.FrameEncabezado.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FrameEncabezado.Size = New System.Drawing.Size(1326, 146)
        Me.FrameEncabezado.TabIndex = 0
        Me.FrameEncabezado.TabStop = False
        Me.FrameEncabezado.Text = "Movimiento de Aplicacion :"
        '
        'TxtCveDocto
        '
        Me.TxtCveDocto.BackColor = System.Drawing.Color.White
        Me.TxtCveDocto.Enabled = False
        Me.TxtCveDocto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCveDocto.Location = New System.Drawing.Point(9, 106)
        Me.TxtCveDocto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TxtCveDocto.MaxLength = 4
        Me.TxtCveDocto.Name = "TxtCveDocto"
        Me.TxtCveDocto.Size = New System.Drawing.Size(188, 27)
        Me.TxtCveDocto.TabIndex = 479
        Me.TxtCveDocto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtCveMovimiento
        '
        Me.TxtCveMovimiento.BackColor = System.Drawing.Color.White
        Me.TxtCveMovimiento.Enabled = False
        Me.TxtCveMovimiento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCveMovimiento.Location = New System.Drawing.Point(9, 68)
        Me.TxtCveMovimiento.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TxtCveMovimiento.MaxLength = 4
        Me.TxtCveMovimiento.Name = "TxtCveMovimiento"
        Me.TxtCveMovimiento.Size = New System.Drawing.Size(188, 27)
        Me.TxtCveMovimiento.TabIndex = 478
        Me.TxtCveMovimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtSaldoDisponible
        '
        Me.TxtSaldoDisponible.BackColor = System.Drawing.Color.White
        Me.TxtSaldoDisponible.Enabled = False
        Me.TxtSaldoDisponible.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoDisponible.Location = New System.Drawing.Point(1133, 106)
        Me.TxtSaldoDisponible.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TxtSaldoDisponible.Name = "TxtSaldoDisponible"
        Me.TxtSaldoDisponible.Size = New System.Drawing.Size(170, 27)
        Me.TxtSaldoDisponible.TabIndex = 477
        Me.TxtSaldoDisponible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(896, 112)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(233, 21)
        Me.Label6.TabIndex = 476
        Me.Label6.Text = "Saldo del Movto Por Aplicar   :"
        '
        'TxtSaldoMovto
        '
        Me.TxtSaldoMovto.BackColor = System.Drawing.Color.White
        Me.TxtSaldoMovto.Enabled = False
        Me.TxtSaldoMovto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoMovto.Location = New System.Drawing.Point(1133, 68)
        Me.TxtSaldoMovto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TxtSaldoMovto.Name = "TxtSaldoMovto"
        Me.TxtSaldoMovto.Size = New System.Drawing.Size(170, 27)
        Me.TxtSaldoMovto.TabIndex = 475
        Me.TxtSaldoMovto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtSaldoDoctoOriginal
        '
        Me.TxtSaldoDoctoOriginal.BackColor = System.Drawing.Color.White
        Me.TxtSaldoDoctoOriginal.Enabled = False
        Me.TxtSaldoDoctoOriginal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoDoctoOriginal.Location = New System.Drawing.Point(1133, 28)
        Me.TxtSaldoDoctoOriginal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TxtSaldoDoctoOriginal.Name = "TxtSaldoDoctoOriginal"
        Me.TxtSaldoDoctoOriginal.Size = New System.Drawing.Size(170, 27)
        Me.TxtSaldoDoctoOriginal.TabIndex = 474
        Me.TxtSaldoDoctoOriginal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(894, 74)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(238, 21)
        Me.Label5.TabIndex = 473
        Me.Label5.Text = "Saldo Actual Del Movimiento  :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(894, 32)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(237, 21)
        Me.Label4.TabIndex = 472
        Me.Label4.Text = "Importe Original Movimiento  :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(213, 114)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 21)
        Me.Label3.TabIndex = 471
        Me.Label3.Text = "UUID   :"
        '
        'txtUUID
        '
        Me.txtUUID.BackColor = System.Drawing.Color.White
        Me.txtUUID.Enabled = False
        Me.txtUUID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUUID.Location = New System.Drawing.Point(323, 106)
        Me.txtUUID.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtUUID.Name = "txtUUID"
        Me.txtUUID.Size = New System.Drawing.Size(561, 27)
        Me.txtUUID.TabIndex = 470
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(208, 72)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 21)
        Me.Label2.TabIndex = 469
        Me.Label2.Text = "Concepto     :"
        '
        'TxtConcepto
        '
        Me.TxtConcepto.BackColor = System.Drawing.Color.White
        Me.TxtConcepto.Enabled = False
        Me.TxtConcepto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtConcepto.Location = New System.Drawing.Point(323, 68)
        Me.TxtConcepto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TxtConcepto.Name = "TxtConcepto"
        Me.TxtConcepto.Size = New System.Drawing.Size(561, 27)
        Me.TxtConcepto.TabIndex = 468
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(210, 32)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 21)
        Me.Label1.TabIndex = 467
        Me.Label1.Text = "Nom Cliente :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(14, 32)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 21)
        Me.Label12.TabIndex = 466
        Me.Label12.Text = "Cliente :"
        '
        'txtNombreCliente
        '
        Me.txtNombreCliente.BackColor = System.Drawing.Color.White
        Me.txtNombreCliente.Enabled = False
        Me.txtNombreCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreCliente.Location = New System.Drawing.Point(323, 28)
        Me.txtNombreCliente.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNombreCliente.Name = "txtNombreCliente"
        Me.txtNombreCliente.Size = New System.Drawing.Size(561, 27)
        Me.txtNombreCliente.TabIndex = 465
        '
        'txtCliente
        '
        Me.txtCliente.BackColor = System.Drawing.Color.White
        Me.txtCliente.Enabled = False
        Me.txtCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Location = New System.Drawing.Point(94, 28)
        Me.txtCliente.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCliente.MaxLength = 4
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(103, 27)
        Me.txtCliente.TabIndex = 463
        Me.txtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAplicar, Me.ColFecha, Me.ColFechaVence, Me.ColDiasVencidos, Me.ColCveDocumento, Me.ColEntregado, Me.ColPorAplicar, Me.ColSaldoDocto, Me.ColImporte, Me.ColConcepto, Me.ColUUID, Me.ColTipoDocto, Me.ColFolio, Me.ColCveDocto, Me.ColFum, Me.Col_IdUsuario})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid.DefaultCellStyle = DataGridViewCellStyle1
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.Grid.Location = New System.Drawing.Point(0, 146)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(1326, 432)
        Me.Grid.TabIndex = 2
        '
        'FrameAcciones
        '
        Me.FrameAcciones.Controls.Add(Me.txtSucursal)
        Me.FrameAcciones.Controls.Add(Me.Label47)
        Me.FrameAcciones.Controls.Add(Me.txtOpcion)
        Me.FrameAcciones.Controls.Add(Me.BtnAplicarAmtiguos)
        Me.FrameAcciones.Controls.Add(Me.CmdCancela)
        Me.FrameAcciones.Controls.Add(Me.CmdAceptar)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 588)
        Me.FrameAcciones.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FrameAcciones.Size = New System.Drawing.Size(1326, 92)
        Me.FrameAcciones.TabIndex = 3
        Me.FrameAcciones.TabStop = False
        Me.FrameAcciones.Text = "Detalle de la Aplicacion de Movimientos a Documentos :"
        '
        'txtSucursal
        '
        Me.txtSucursal.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtSucursal.Enabled = False
        Me.txtSucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSucursal.Location = New System.Drawing.Point(734, 39)
        Me.txtSucursal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtSucursal.Name = "txtSucursal"
        Me.txtSucursal.Size = New System.Drawing.Size(224, 27)
        Me.txtSucursal.TabIndex = 554
        Me.txtSucursal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(633, 42)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(94, 21)
        Me.Label47.TabIndex = 553
        Me.Label47.Text = "Sucursal :"
        '
        'txtOpcion
        '
        Me.txtOpcion.BackColor = System.Drawing.Color.White
        Me.txtOpcion.Enabled = False
        Me.txtOpcion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOpcion.Location = New System.Drawing.Point(411, 0)
        Me.txtOpcion.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtOpcion.Name = "txtOpcion"
        Me.txtOpcion.Size = New System.Drawing.Size(102, 27)
        Me.txtOpcion.TabIndex = 482
        Me.txtOpcion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnAplicarAmtiguos
        '
        Me.BtnAplicarAmtiguos.BackColor = System.Drawing.Color.White
        Me.BtnAplicarAmtiguos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnAplicarAmtiguos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnAplicarAmtiguos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAplicarAmtiguos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAplicarAmtiguos.Image = CType(resources.GetObject("BtnAplicarAmtiguos.Image"), System.Drawing.Image)
        Me.BtnAplicarAmtiguos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAplicarAmtiguos.Location = New System.Drawing.Point(9, 21)
        Me.BtnAplicarAmtiguos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BtnAplicarAmtiguos.Name = "BtnAplicarAmtiguos"
        Me.BtnAplicarAmtiguos.Size = New System.Drawing.Size(608, 61)
        Me.BtnAplicarAmtiguos.TabIndex = 481
        Me.BtnAplicarAmtiguos.Text = "&Aplicar Automaticamente ABONOS a los DOCUMENTOS mas Antiguos"
        Me.BtnAplicarAmtiguos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnAplicarAmtiguos.UseVisualStyleBackColor = False
        '
        'CmdCancela
        '
        Me.CmdCancela.BackColor = System.Drawing.Color.White
        Me.CmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdCancela.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancela.ForeColor = System.Drawing.Color.Black
        Me.CmdCancela.Image = CType(resources.GetObject("CmdCancela.Image"), System.Drawing.Image)
        Me.CmdCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancela.Location = New System.Drawing.Point(1180, 25)
        Me.CmdCancela.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(127, 61)
        Me.CmdCancela.TabIndex = 479
        Me.CmdCancela.Text = "Cancelar"
        Me.CmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancela.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdCancela.UseVisualStyleBackColor = False
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.White
        Me.CmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.ForeColor = System.Drawing.Color.Black
        Me.CmdAceptar.Image = CType(resources.GetObject("CmdAceptar.Image"), System.Drawing.Image)
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(1044, 25)
        Me.CmdAceptar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(127, 61)
        Me.CmdAceptar.TabIndex = 478
        Me.CmdAceptar.Text = "Aplicar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'pnlAplicar
        '
        Me.pnlAplicar.BackColor = System.Drawing.Color.LightGreen
        Me.pnlAplicar.Controls.Add(Me.txtRow)
        Me.pnlAplicar.Controls.Add(Me.cmdApicaC)
        Me.pnlAplicar.Controls.Add(Me.cmdCancelaC)
        Me.pnlAplicar.Controls.Add(Me.Label7)
        Me.pnlAplicar.Controls.Add(Me.txtSaldoAplicar)
        Me.pnlAplicar.Location = New System.Drawing.Point(519, 249)
        Me.pnlAplicar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnlAplicar.Name = "pnlAplicar"
        Me.pnlAplicar.Size = New System.Drawing.Size(325, 111)
        Me.pnlAplicar.TabIndex = 4
        Me.pnlAplicar.Visible = False
        '
        'txtRow
        '
        Me.txtRow.BackColor = System.Drawing.Color.White
        Me.txtRow.Enabled = False
        Me.txtRow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRow.Location = New System.Drawing.Point(10, 79)
        Me.txtRow.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtRow.Name = "txtRow"
        Me.txtRow.Size = New System.Drawing.Size(88, 27)
        Me.txtRow.TabIndex = 483
        Me.txtRow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRow.Visible = False
        '
        'cmdApicaC
        '
        Me.cmdApicaC.BackColor = System.Drawing.Color.White
        Me.cmdApicaC.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdApicaC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdApicaC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdApicaC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApicaC.ForeColor = System.Drawing.Color.Black
        Me.cmdApicaC.Image = CType(resources.GetObject("cmdApicaC.Image"), System.Drawing.Image)
        Me.cmdApicaC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdApicaC.Location = New System.Drawing.Point(99, 66)
        Me.cmdApicaC.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdApicaC.Name = "cmdApicaC"
        Me.cmdApicaC.Size = New System.Drawing.Size(107, 45)
        Me.cmdApicaC.TabIndex = 553
        Me.cmdApicaC.Text = "Aplicar"
        Me.cmdApicaC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdApicaC.UseVisualStyleBackColor = False
        '
        'cmdCancelaC
        '
        Me.cmdCancelaC.BackColor = System.Drawing.Color.White
        Me.cmdCancelaC.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancelaC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdCancelaC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelaC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelaC.Image = CType(resources.GetObject("cmdCancelaC.Image"), System.Drawing.Image)
        Me.cmdCancelaC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelaC.Location = New System.Drawing.Point(213, 66)
        Me.cmdCancelaC.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdCancelaC.Name = "cmdCancelaC"
        Me.cmdCancelaC.Size = New System.Drawing.Size(107, 42)
        Me.cmdCancelaC.TabIndex = 554
        Me.cmdCancelaC.Text = "Cancelar"
        Me.cmdCancelaC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelaC.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(6, 31)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 24)
        Me.Label7.TabIndex = 479
        Me.Label7.Text = "$ Aplicar"
        '
        'txtSaldoAplicar
        '
        Me.txtSaldoAplicar.BackColor = System.Drawing.Color.White
        Me.txtSaldoAplicar.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.txtSaldoAplicar.Location = New System.Drawing.Point(116, 18)
        Me.txtSaldoAplicar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtSaldoAplicar.Name = "txtSaldoAplicar"
        Me.txtSaldoAplicar.Size = New System.Drawing.Size(193, 41)
        Me.txtSaldoAplicar.TabIndex = 478
        Me.txtSaldoAplicar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColAplicar
        '
        Me.ColAplicar.DataPropertyName = "Aplicar"
        Me.ColAplicar.HeaderText = "Aplicar"
        Me.ColAplicar.Name = "ColAplicar"
        Me.ColAplicar.ReadOnly = True
        Me.ColAplicar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAplicar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColFecha
        '
        Me.ColFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFecha.DataPropertyName = "Fecha"
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.ReadOnly = True
        Me.ColFecha.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColFecha.Width = 90
        '
        'ColFechaVence
        '
        Me.ColFechaVence.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaVence.DataPropertyName = "FechaVence"
        Me.ColFechaVence.HeaderText = "Fecha_Vence"
        Me.ColFechaVence.Name = "ColFechaVence"
        Me.ColFechaVence.ReadOnly = True
        Me.ColFechaVence.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColFechaVence.Width = 145
        '
        'ColDiasVencidos
        '
        Me.ColDiasVencidos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDiasVencidos.DataPropertyName = "DiasVence"
        Me.ColDiasVencidos.HeaderText = "Vencido(Dias)"
        Me.ColDiasVencidos.Name = "ColDiasVencidos"
        Me.ColDiasVencidos.ReadOnly = True
        Me.ColDiasVencidos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColDiasVencidos.Width = 145
        '
        'ColCveDocumento
        '
        Me.ColCveDocumento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCveDocumento.DataPropertyName = "Cve_Documento"
        Me.ColCveDocumento.HeaderText = "Documento"
        Me.ColCveDocumento.Name = "ColCveDocumento"
        Me.ColCveDocumento.ReadOnly = True
        Me.ColCveDocumento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColCveDocumento.Width = 128
        '
        'ColEntregado
        '
        Me.ColEntregado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEntregado.DataPropertyName = "Entregado"
        Me.ColEntregado.HeaderText = "Entregado"
        Me.ColEntregado.Name = "ColEntregado"
        Me.ColEntregado.Width = 120
        '
        'ColPorAplicar
        '
        Me.ColPorAplicar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPorAplicar.DataPropertyName = "Poraplicar"
        Me.ColPorAplicar.HeaderText = "$_PorAplicar"
        Me.ColPorAplicar.Name = "ColPorAplicar"
        Me.ColPorAplicar.ReadOnly = True
        Me.ColPorAplicar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPorAplicar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColPorAplicar.Width = 135
        '
        'ColSaldoDocto
        '
        Me.ColSaldoDocto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSaldoDocto.DataPropertyName = "SaldoDocto"
        Me.ColSaldoDocto.HeaderText = "Saldo_Docto"
        Me.ColSaldoDocto.Name = "ColSaldoDocto"
        Me.ColSaldoDocto.ReadOnly = True
        Me.ColSaldoDocto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColSaldoDocto.Width = 138
        '
        'ColImporte
        '
        Me.ColImporte.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColImporte.DataPropertyName = "Importe"
        Me.ColImporte.HeaderText = "ImpTotal"
        Me.ColImporte.Name = "ColImporte"
        Me.ColImporte.ReadOnly = True
        Me.ColImporte.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColImporte.Width = 107
        '
        'ColConcepto
        '
        Me.ColConcepto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColConcepto.DataPropertyName = "Concepto"
        Me.ColConcepto.HeaderText = "Concepto"
        Me.ColConcepto.Name = "ColConcepto"
        Me.ColConcepto.ReadOnly = True
        Me.ColConcepto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColConcepto.Width = 114
        '
        'ColUUID
        '
        Me.ColUUID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColUUID.DataPropertyName = "UUID"
        Me.ColUUID.HeaderText = "UUID"
        Me.ColUUID.Name = "ColUUID"
        Me.ColUUID.ReadOnly = True
        Me.ColUUID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColUUID.Width = 86
        '
        'ColTipoDocto
        '
        Me.ColTipoDocto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoDocto.DataPropertyName = "TipoDocto"
        Me.ColTipoDocto.HeaderText = "Tipo"
        Me.ColTipoDocto.Name = "ColTipoDocto"
        Me.ColTipoDocto.ReadOnly = True
        Me.ColTipoDocto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColTipoDocto.Width = 75
        '
        'ColFolio
        '
        Me.ColFolio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFolio.DataPropertyName = "Folio"
        Me.ColFolio.HeaderText = "Folio"
        Me.ColFolio.Name = "ColFolio"
        Me.ColFolio.ReadOnly = True
        Me.ColFolio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColFolio.Width = 79
        '
        'ColCveDocto
        '
        Me.ColCveDocto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCveDocto.DataPropertyName = "Cvedocto"
        Me.ColCveDocto.HeaderText = "Cve_Docto"
        Me.ColCveDocto.Name = "ColCveDocto"
        Me.ColCveDocto.ReadOnly = True
        Me.ColCveDocto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColCveDocto.Width = 124
        '
        'ColFum
        '
        Me.ColFum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFum.DataPropertyName = "Fum"
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.Name = "ColFum"
        Me.ColFum.ReadOnly = True
        Me.ColFum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColFum.Width = 77
        '
        'Col_IdUsuario
        '
        Me.Col_IdUsuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_IdUsuario.DataPropertyName = "Id_Usuario"
        Me.Col_IdUsuario.HeaderText = "Id_Usuario"
        Me.Col_IdUsuario.Name = "Col_IdUsuario"
        Me.Col_IdUsuario.ReadOnly = True
        Me.Col_IdUsuario.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Col_IdUsuario.Width = 123
        '
        'frmCliAplicacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1326, 680)
        Me.Controls.Add(Me.pnlAplicar)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.FrameEncabezado)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCliAplicacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aplicacion de Movimientos a Documentos"
        Me.FrameEncabezado.ResumeLayout(False)
        Me.FrameEncabezado.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameAcciones.ResumeLayout(False)
        Me.FrameAcciones.PerformLayout()
        Me.pnlAplicar.ResumeLayout(False)
        Me.pnlAplicar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FrameEncabezado As System.Windows.Forms.GroupBox
    Friend WithEvents TxtSaldoMovto As System.Windows.Forms.TextBox
    Friend WithEvents TxtSaldoDoctoOriginal As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUUID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtNombreCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents TxtSaldoDisponible As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents FrameAcciones As System.Windows.Forms.GroupBox
    Friend WithEvents TxtCveMovimiento As System.Windows.Forms.TextBox
    Private WithEvents CmdCancela As System.Windows.Forms.Button
    Private WithEvents CmdAceptar As System.Windows.Forms.Button
    Private WithEvents BtnAplicarAmtiguos As System.Windows.Forms.Button
    Friend WithEvents TxtCveDocto As System.Windows.Forms.TextBox
    Friend WithEvents txtOpcion As System.Windows.Forms.TextBox
    Friend WithEvents pnlAplicar As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSaldoAplicar As System.Windows.Forms.TextBox
    Private WithEvents cmdApicaC As System.Windows.Forms.Button
    Private WithEvents cmdCancelaC As System.Windows.Forms.Button
    Friend WithEvents txtRow As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtSucursal As System.Windows.Forms.TextBox
    Friend WithEvents ColAplicar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaVence As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDiasVencidos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCveDocumento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEntregado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPorAplicar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColSaldoDocto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColConcepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUUID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipoDocto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFolio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCveDocto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_IdUsuario As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
