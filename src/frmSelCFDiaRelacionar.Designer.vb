<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelCFDiaRelacionar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelCFDiaRelacionar))
        Me.txtConcepto = New System.Windows.Forms.TextBox()
        Me.txtCveMovimiento = New System.Windows.Forms.TextBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.txtId_Cliente = New System.Windows.Forms.TextBox()
        Me.FrameOpciones = New System.Windows.Forms.GroupBox()
        Me.txt_CveTipoDoctos = New System.Windows.Forms.TextBox()
        Me.txt_c_TipoComprobante = New System.Windows.Forms.TextBox()
        Me.txt_c_TipoRelacion = New System.Windows.Forms.TextBox()
        Me.txtSaldoDocto = New System.Windows.Forms.TextBox()
        Me.chkConSaldo = New System.Windows.Forms.CheckBox()
        Me.txt_Cve_Documento = New System.Windows.Forms.TextBox()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.txtSucursalDefault = New System.Windows.Forms.TextBox()
        Me.txtTipoDoctoDefault = New System.Windows.Forms.TextBox()
        Me.txtMonedaDefault = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtUUID = New System.Windows.Forms.TextBox()
        Me.txtCiudadCli = New System.Windows.Forms.TextBox()
        Me.CboTipoDoctos = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.CboMoneda = New System.Windows.Forms.ComboBox()
        Me.cboSucursal = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.txtTipoDoctoGenera = New System.Windows.Forms.TextBox()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColMovimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaVence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSerieFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSaldoDocto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPorAplicar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConcepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameOpciones.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtConcepto
        '
        Me.txtConcepto.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtConcepto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtConcepto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConcepto.ForeColor = System.Drawing.Color.Navy
        Me.txtConcepto.Location = New System.Drawing.Point(92, 80)
        Me.txtConcepto.Margin = New System.Windows.Forms.Padding(4)
        Me.txtConcepto.Name = "txtConcepto"
        Me.txtConcepto.Size = New System.Drawing.Size(548, 24)
        Me.txtConcepto.TabIndex = 8
        '
        'txtCveMovimiento
        '
        Me.txtCveMovimiento.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtCveMovimiento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCveMovimiento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCveMovimiento.ForeColor = System.Drawing.Color.Navy
        Me.txtCveMovimiento.Location = New System.Drawing.Point(448, 50)
        Me.txtCveMovimiento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCveMovimiento.Name = "txtCveMovimiento"
        Me.txtCveMovimiento.Size = New System.Drawing.Size(192, 24)
        Me.txtCveMovimiento.TabIndex = 7
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.Color.White
        Me.cmdCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancelar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Image = CType(resources.GetObject("cmdCancelar.Image"), System.Drawing.Image)
        Me.cmdCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdCancelar.Location = New System.Drawing.Point(912, 63)
        Me.cmdCancelar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(133, 49)
        Me.cmdCancelar.TabIndex = 3
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'txtId_Cliente
        '
        Me.txtId_Cliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtId_Cliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtId_Cliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId_Cliente.Location = New System.Drawing.Point(13, 80)
        Me.txtId_Cliente.Margin = New System.Windows.Forms.Padding(4)
        Me.txtId_Cliente.Name = "txtId_Cliente"
        Me.txtId_Cliente.Size = New System.Drawing.Size(89, 24)
        Me.txtId_Cliente.TabIndex = 0
        Me.txtId_Cliente.Visible = False
        '
        'FrameOpciones
        '
        Me.FrameOpciones.BackColor = System.Drawing.Color.White
        Me.FrameOpciones.Controls.Add(Me.txt_CveTipoDoctos)
        Me.FrameOpciones.Controls.Add(Me.txt_c_TipoComprobante)
        Me.FrameOpciones.Controls.Add(Me.txt_c_TipoRelacion)
        Me.FrameOpciones.Controls.Add(Me.txtSaldoDocto)
        Me.FrameOpciones.Controls.Add(Me.chkConSaldo)
        Me.FrameOpciones.Controls.Add(Me.txt_Cve_Documento)
        Me.FrameOpciones.Controls.Add(Me.txtCliente)
        Me.FrameOpciones.Controls.Add(Me.txtSucursalDefault)
        Me.FrameOpciones.Controls.Add(Me.txtTipoDoctoDefault)
        Me.FrameOpciones.Controls.Add(Me.txtMonedaDefault)
        Me.FrameOpciones.Controls.Add(Me.Label5)
        Me.FrameOpciones.Controls.Add(Me.Label4)
        Me.FrameOpciones.Controls.Add(Me.Label3)
        Me.FrameOpciones.Controls.Add(Me.txtUUID)
        Me.FrameOpciones.Controls.Add(Me.txtCiudadCli)
        Me.FrameOpciones.Controls.Add(Me.CboTipoDoctos)
        Me.FrameOpciones.Controls.Add(Me.Label2)
        Me.FrameOpciones.Controls.Add(Me.Label1)
        Me.FrameOpciones.Controls.Add(Me.cmdRefrescar)
        Me.FrameOpciones.Controls.Add(Me.CboMoneda)
        Me.FrameOpciones.Controls.Add(Me.cboSucursal)
        Me.FrameOpciones.Controls.Add(Me.Label27)
        Me.FrameOpciones.Controls.Add(Me.Label8)
        Me.FrameOpciones.Controls.Add(Me.txtConcepto)
        Me.FrameOpciones.Controls.Add(Me.txtCveMovimiento)
        Me.FrameOpciones.Controls.Add(Me.cmdCancelar)
        Me.FrameOpciones.Controls.Add(Me.cmdAceptar)
        Me.FrameOpciones.Controls.Add(Me.txtId_Cliente)
        Me.FrameOpciones.Controls.Add(Me.txtTipoDoctoGenera)
        Me.FrameOpciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameOpciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOpciones.Location = New System.Drawing.Point(0, 360)
        Me.FrameOpciones.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameOpciones.Name = "FrameOpciones"
        Me.FrameOpciones.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameOpciones.Size = New System.Drawing.Size(1045, 120)
        Me.FrameOpciones.TabIndex = 8
        Me.FrameOpciones.TabStop = False
        '
        'txt_CveTipoDoctos
        '
        Me.txt_CveTipoDoctos.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CveTipoDoctos.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_CveTipoDoctos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_CveTipoDoctos.Location = New System.Drawing.Point(774, 159)
        Me.txt_CveTipoDoctos.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_CveTipoDoctos.Name = "txt_CveTipoDoctos"
        Me.txt_CveTipoDoctos.Size = New System.Drawing.Size(89, 24)
        Me.txt_CveTipoDoctos.TabIndex = 574
        Me.txt_CveTipoDoctos.Visible = False
        '
        'txt_c_TipoComprobante
        '
        Me.txt_c_TipoComprobante.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt_c_TipoComprobante.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_c_TipoComprobante.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_c_TipoComprobante.Location = New System.Drawing.Point(969, 152)
        Me.txt_c_TipoComprobante.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_c_TipoComprobante.Name = "txt_c_TipoComprobante"
        Me.txt_c_TipoComprobante.Size = New System.Drawing.Size(63, 24)
        Me.txt_c_TipoComprobante.TabIndex = 573
        Me.txt_c_TipoComprobante.Visible = False
        '
        'txt_c_TipoRelacion
        '
        Me.txt_c_TipoRelacion.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt_c_TipoRelacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_c_TipoRelacion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_c_TipoRelacion.Location = New System.Drawing.Point(969, 120)
        Me.txt_c_TipoRelacion.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_c_TipoRelacion.Name = "txt_c_TipoRelacion"
        Me.txt_c_TipoRelacion.Size = New System.Drawing.Size(63, 24)
        Me.txt_c_TipoRelacion.TabIndex = 572
        Me.txt_c_TipoRelacion.Visible = False
        '
        'txtSaldoDocto
        '
        Me.txtSaldoDocto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSaldoDocto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSaldoDocto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoDocto.Location = New System.Drawing.Point(289, 80)
        Me.txtSaldoDocto.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSaldoDocto.Name = "txtSaldoDocto"
        Me.txtSaldoDocto.Size = New System.Drawing.Size(89, 24)
        Me.txtSaldoDocto.TabIndex = 570
        Me.txtSaldoDocto.Text = "0"
        Me.txtSaldoDocto.Visible = False
        '
        'chkConSaldo
        '
        Me.chkConSaldo.AutoSize = True
        Me.chkConSaldo.Location = New System.Drawing.Point(735, 16)
        Me.chkConSaldo.Margin = New System.Windows.Forms.Padding(4)
        Me.chkConSaldo.Name = "chkConSaldo"
        Me.chkConSaldo.Size = New System.Drawing.Size(91, 21)
        Me.chkConSaldo.TabIndex = 569
        Me.chkConSaldo.Text = "ConSaldo"
        Me.chkConSaldo.UseVisualStyleBackColor = True
        Me.chkConSaldo.Visible = False
        '
        'txt_Cve_Documento
        '
        Me.txt_Cve_Documento.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_Cve_Documento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Cve_Documento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Cve_Documento.Location = New System.Drawing.Point(191, 80)
        Me.txt_Cve_Documento.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_Cve_Documento.Name = "txt_Cve_Documento"
        Me.txt_Cve_Documento.Size = New System.Drawing.Size(89, 24)
        Me.txt_Cve_Documento.TabIndex = 568
        Me.txt_Cve_Documento.Visible = False
        '
        'txtCliente
        '
        Me.txtCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Location = New System.Drawing.Point(92, 80)
        Me.txtCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(89, 24)
        Me.txtCliente.TabIndex = 567
        Me.txtCliente.Visible = False
        '
        'txtSucursalDefault
        '
        Me.txtSucursalDefault.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSucursalDefault.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSucursalDefault.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSucursalDefault.Location = New System.Drawing.Point(872, 120)
        Me.txtSucursalDefault.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSucursalDefault.Name = "txtSucursalDefault"
        Me.txtSucursalDefault.Size = New System.Drawing.Size(89, 24)
        Me.txtSucursalDefault.TabIndex = 566
        Me.txtSucursalDefault.Visible = False
        '
        'txtTipoDoctoDefault
        '
        Me.txtTipoDoctoDefault.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTipoDoctoDefault.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipoDoctoDefault.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoDoctoDefault.Location = New System.Drawing.Point(775, 119)
        Me.txtTipoDoctoDefault.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTipoDoctoDefault.Name = "txtTipoDoctoDefault"
        Me.txtTipoDoctoDefault.Size = New System.Drawing.Size(89, 24)
        Me.txtTipoDoctoDefault.TabIndex = 565
        Me.txtTipoDoctoDefault.Visible = False
        '
        'txtMonedaDefault
        '
        Me.txtMonedaDefault.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMonedaDefault.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMonedaDefault.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonedaDefault.Location = New System.Drawing.Point(680, 119)
        Me.txtMonedaDefault.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMonedaDefault.Name = "txtMonedaDefault"
        Me.txtMonedaDefault.Size = New System.Drawing.Size(89, 24)
        Me.txtMonedaDefault.TabIndex = 564
        Me.txtMonedaDefault.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 84)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 17)
        Me.Label5.TabIndex = 563
        Me.Label5.Text = "Concepto :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(353, 54)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 17)
        Me.Label4.TabIndex = 562
        Me.Label4.Text = "Movimiento:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(36, 52)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 17)
        Me.Label3.TabIndex = 561
        Me.Label3.Text = "UUID:"
        '
        'txtUUID
        '
        Me.txtUUID.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtUUID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUUID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUUID.ForeColor = System.Drawing.Color.Navy
        Me.txtUUID.Location = New System.Drawing.Point(92, 50)
        Me.txtUUID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUUID.Name = "txtUUID"
        Me.txtUUID.Size = New System.Drawing.Size(256, 24)
        Me.txtUUID.TabIndex = 560
        '
        'txtCiudadCli
        '
        Me.txtCiudadCli.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCiudadCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCiudadCli.Location = New System.Drawing.Point(531, 16)
        Me.txtCiudadCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCiudadCli.MaxLength = 60
        Me.txtCiudadCli.Name = "txtCiudadCli"
        Me.txtCiudadCli.Size = New System.Drawing.Size(187, 24)
        Me.txtCiudadCli.TabIndex = 559
        '
        'CboTipoDoctos
        '
        Me.CboTipoDoctos.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoDoctos.FormattingEnabled = True
        Me.CboTipoDoctos.Location = New System.Drawing.Point(149, 17)
        Me.CboTipoDoctos.Margin = New System.Windows.Forms.Padding(4)
        Me.CboTipoDoctos.MaxLength = 4
        Me.CboTipoDoctos.Name = "CboTipoDoctos"
        Me.CboTipoDoctos.Size = New System.Drawing.Size(221, 29)
        Me.CboTipoDoctos.TabIndex = 540
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(151, 1)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(108, 17)
        Me.Label2.TabIndex = 541
        Me.Label2.Text = "Tipo Documento :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(376, -2)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(62, 17)
        Me.Label1.TabIndex = 539
        Me.Label1.Text = "Moneda :"
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.BackColor = System.Drawing.Color.White
        Me.cmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefrescar.Image = CType(resources.GetObject("cmdRefrescar.Image"), System.Drawing.Image)
        Me.cmdRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRefrescar.Location = New System.Drawing.Point(649, 63)
        Me.cmdRefrescar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(120, 50)
        Me.cmdRefrescar.TabIndex = 538
        Me.cmdRefrescar.Text = "Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'CboMoneda
        '
        Me.CboMoneda.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMoneda.FormattingEnabled = True
        Me.CboMoneda.Items.AddRange(New Object() {"Pesos", "Dolares"})
        Me.CboMoneda.Location = New System.Drawing.Point(380, 14)
        Me.CboMoneda.Margin = New System.Windows.Forms.Padding(4)
        Me.CboMoneda.MaxLength = 4
        Me.CboMoneda.Name = "CboMoneda"
        Me.CboMoneda.Size = New System.Drawing.Size(141, 29)
        Me.CboMoneda.TabIndex = 537
        Me.CboMoneda.Text = "Pesos"
        '
        'cboSucursal
        '
        Me.cboSucursal.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSucursal.FormattingEnabled = True
        Me.cboSucursal.Location = New System.Drawing.Point(-1, 18)
        Me.cboSucursal.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSucursal.MaxLength = 4
        Me.cboSucursal.Name = "cboSucursal"
        Me.cboSucursal.Size = New System.Drawing.Size(141, 29)
        Me.cboSucursal.TabIndex = 535
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(0, 2)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(61, 17)
        Me.Label27.TabIndex = 536
        Me.Label27.Text = "Sucursal :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(603, -4)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 17)
        Me.Label8.TabIndex = 467
        Me.Label8.Text = "Folio:"
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.Color.White
        Me.cmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Image = CType(resources.GetObject("cmdAceptar.Image"), System.Drawing.Image)
        Me.cmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdAceptar.Location = New System.Drawing.Point(775, 62)
        Me.cmdAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(133, 49)
        Me.cmdAceptar.TabIndex = 2
        Me.cmdAceptar.Text = "Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'txtTipoDoctoGenera
        '
        Me.txtTipoDoctoGenera.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTipoDoctoGenera.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipoDoctoGenera.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoDoctoGenera.ForeColor = System.Drawing.Color.Navy
        Me.txtTipoDoctoGenera.Location = New System.Drawing.Point(149, 20)
        Me.txtTipoDoctoGenera.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTipoDoctoGenera.Name = "txtTipoDoctoGenera"
        Me.txtTipoDoctoGenera.Size = New System.Drawing.Size(192, 24)
        Me.txtTipoDoctoGenera.TabIndex = 571
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMovimiento, Me.ColFecha, Me.ColFechaVence, Me.ColSerie, Me.ColSerieFiscal, Me.ColFolio, Me.ColTotal, Me.ColSaldoDocto, Me.ColPorAplicar, Me.ColUUID, Me.ColConcepto})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4)
        Me.Grid.Name = "Grid"
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(1045, 352)
        Me.Grid.TabIndex = 9
        '
        'ColMovimiento
        '
        Me.ColMovimiento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMovimiento.Frozen = True
        Me.ColMovimiento.HeaderText = "Movimiento"
        Me.ColMovimiento.Name = "ColMovimiento"
        Me.ColMovimiento.Width = 108
        '
        'ColFecha
        '
        Me.ColFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.Width = 76
        '
        'ColFechaVence
        '
        Me.ColFechaVence.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaVence.HeaderText = "Vence"
        Me.ColFechaVence.Name = "ColFechaVence"
        Me.ColFechaVence.Width = 77
        '
        'ColSerie
        '
        Me.ColSerie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSerie.HeaderText = "Serie"
        Me.ColSerie.Name = "ColSerie"
        Me.ColSerie.Width = 70
        '
        'ColSerieFiscal
        '
        Me.ColSerieFiscal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSerieFiscal.HeaderText = "Serie Fiscal"
        Me.ColSerieFiscal.Name = "ColSerieFiscal"
        Me.ColSerieFiscal.Width = 110
        '
        'ColFolio
        '
        Me.ColFolio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFolio.HeaderText = "Folio"
        Me.ColFolio.Name = "ColFolio"
        Me.ColFolio.Width = 67
        '
        'ColTotal
        '
        Me.ColTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTotal.HeaderText = "Total"
        Me.ColTotal.Name = "ColTotal"
        Me.ColTotal.Width = 69
        '
        'ColSaldoDocto
        '
        Me.ColSaldoDocto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSaldoDocto.HeaderText = "Saldo"
        Me.ColSaldoDocto.Name = "ColSaldoDocto"
        Me.ColSaldoDocto.Width = 73
        '
        'ColPorAplicar
        '
        Me.ColPorAplicar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPorAplicar.HeaderText = "Por Aplicar"
        Me.ColPorAplicar.Name = "ColPorAplicar"
        Me.ColPorAplicar.Width = 106
        '
        'ColUUID
        '
        Me.ColUUID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColUUID.HeaderText = "UUID"
        Me.ColUUID.Name = "ColUUID"
        Me.ColUUID.Width = 70
        '
        'ColConcepto
        '
        Me.ColConcepto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColConcepto.HeaderText = "Concepto"
        Me.ColConcepto.Name = "ColConcepto"
        Me.ColConcepto.Width = 97
        '
        'frmSelCFDiaRelacionar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1045, 480)
        Me.Controls.Add(Me.FrameOpciones)
        Me.Controls.Add(Me.Grid)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmSelCFDiaRelacionar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.FrameOpciones.ResumeLayout(False)
        Me.FrameOpciones.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents txtCveMovimiento As System.Windows.Forms.TextBox
    Private WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents txtId_Cliente As System.Windows.Forms.TextBox
    Friend WithEvents FrameOpciones As System.Windows.Forms.GroupBox
    Private WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboSucursal As System.Windows.Forms.ComboBox
    Public WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CboMoneda As System.Windows.Forms.ComboBox
    Private WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents CboTipoDoctos As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUUID As System.Windows.Forms.TextBox
    Friend WithEvents txtCiudadCli As TextBox
    Friend WithEvents txtSucursalDefault As TextBox
    Friend WithEvents txtTipoDoctoDefault As TextBox
    Friend WithEvents txtMonedaDefault As TextBox
    Friend WithEvents txtCliente As TextBox
    Friend WithEvents txt_Cve_Documento As TextBox
    Friend WithEvents chkConSaldo As CheckBox
    Friend WithEvents ColMovimiento As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
    Friend WithEvents ColFechaVence As DataGridViewTextBoxColumn
    Friend WithEvents ColSerie As DataGridViewTextBoxColumn
    Friend WithEvents ColSerieFiscal As DataGridViewTextBoxColumn
    Friend WithEvents ColFolio As DataGridViewTextBoxColumn
    Friend WithEvents ColTotal As DataGridViewTextBoxColumn
    Friend WithEvents ColSaldoDocto As DataGridViewTextBoxColumn
    Friend WithEvents ColPorAplicar As DataGridViewTextBoxColumn
    Friend WithEvents ColUUID As DataGridViewTextBoxColumn
    Friend WithEvents ColConcepto As DataGridViewTextBoxColumn
    Friend WithEvents txtSaldoDocto As TextBox
    Friend WithEvents txtTipoDoctoGenera As TextBox
    Friend WithEvents txt_c_TipoRelacion As TextBox
    Friend WithEvents txt_c_TipoComprobante As TextBox
    Friend WithEvents txt_CveTipoDoctos As TextBox
End Class
