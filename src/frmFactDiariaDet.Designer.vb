<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFactDiariaDet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFactDiariaDet))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabConsulta = New System.Windows.Forms.TabPage()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.ChkRegiones = New System.Windows.Forms.CheckBox()
        Me.ChkSucursales = New System.Windows.Forms.CheckBox()
        Me.ChkZonas = New System.Windows.Forms.CheckBox()
        Me.lbCanales = New System.Windows.Forms.ListBox()
        Me.lbSegmentos = New System.Windows.Forms.ListBox()
        Me.lbRegion = New System.Windows.Forms.ListBox()
        Me.lbZonas = New System.Windows.Forms.ListBox()
        Me.ChkSegmentos = New System.Windows.Forms.CheckBox()
        Me.ChkCanales = New System.Windows.Forms.CheckBox()
        Me.imgQR = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CboMoneda = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BtnBuscarCliente = New System.Windows.Forms.Button()
        Me.txtNombreCliente = New System.Windows.Forms.TextBox()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.CmdReporte = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.lbSucursales = New System.Windows.Forms.ListBox()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Me.ColMovimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMovto_Rel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_dtFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_dtFecha_MovtoRel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deAnio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deMes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deAnioMes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Vendedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNomVendedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNomCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDivision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFamilia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CoArticulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoDocto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_decapo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_delitros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_dePrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deIva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deImpconIva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deImp_Sin_Iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deCosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deCosto_Canc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_dtFechaCanc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoReparto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SSTab.SuspendLayout()
        Me.TabConsulta.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        CType(Me.imgQR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabConsulta)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(4)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1382, 460)
        Me.SSTab.TabIndex = 14
        '
        'TabConsulta
        '
        Me.TabConsulta.Controls.Add(Me.FrameConsultas)
        Me.TabConsulta.Controls.Add(Me.Grid)
        Me.TabConsulta.Location = New System.Drawing.Point(4, 25)
        Me.TabConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.TabConsulta.Name = "TabConsulta"
        Me.TabConsulta.Padding = New System.Windows.Forms.Padding(4)
        Me.TabConsulta.Size = New System.Drawing.Size(1374, 431)
        Me.TabConsulta.TabIndex = 0
        Me.TabConsulta.Text = "Consulta de Informacion"
        Me.TabConsulta.UseVisualStyleBackColor = True
        '
        'FrameConsultas
        '
        Me.FrameConsultas.Controls.Add(Me.ChkRegiones)
        Me.FrameConsultas.Controls.Add(Me.ChkSucursales)
        Me.FrameConsultas.Controls.Add(Me.ChkZonas)
        Me.FrameConsultas.Controls.Add(Me.lbCanales)
        Me.FrameConsultas.Controls.Add(Me.lbSegmentos)
        Me.FrameConsultas.Controls.Add(Me.lbRegion)
        Me.FrameConsultas.Controls.Add(Me.lbZonas)
        Me.FrameConsultas.Controls.Add(Me.ChkSegmentos)
        Me.FrameConsultas.Controls.Add(Me.ChkCanales)
        Me.FrameConsultas.Controls.Add(Me.imgQR)
        Me.FrameConsultas.Controls.Add(Me.Button1)
        Me.FrameConsultas.Controls.Add(Me.CboMoneda)
        Me.FrameConsultas.Controls.Add(Me.Label3)
        Me.FrameConsultas.Controls.Add(Me.Label12)
        Me.FrameConsultas.Controls.Add(Me.BtnBuscarCliente)
        Me.FrameConsultas.Controls.Add(Me.txtNombreCliente)
        Me.FrameConsultas.Controls.Add(Me.txtCliente)
        Me.FrameConsultas.Controls.Add(Me.CmdSalir)
        Me.FrameConsultas.Controls.Add(Me.CmdReporte)
        Me.FrameConsultas.Controls.Add(Me.Label14)
        Me.FrameConsultas.Controls.Add(Me.Label4)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFin)
        Me.FrameConsultas.Controls.Add(Me.DpFechaIni)
        Me.FrameConsultas.Controls.Add(Me.BtnExporta_a_Excel)
        Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
        Me.FrameConsultas.Controls.Add(Me.lbSucursales)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(4, 271)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConsultas.Size = New System.Drawing.Size(1366, 156)
        Me.FrameConsultas.TabIndex = 2
        Me.FrameConsultas.TabStop = False
        '
        'ChkRegiones
        '
        Me.ChkRegiones.AutoSize = True
        Me.ChkRegiones.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ChkRegiones.Location = New System.Drawing.Point(270, 9)
        Me.ChkRegiones.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.ChkRegiones.Name = "ChkRegiones"
        Me.ChkRegiones.Size = New System.Drawing.Size(92, 25)
        Me.ChkRegiones.TabIndex = 670
        Me.ChkRegiones.Text = "Region"
        Me.ChkRegiones.UseVisualStyleBackColor = True
        '
        'ChkSucursales
        '
        Me.ChkSucursales.AutoSize = True
        Me.ChkSucursales.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkSucursales.Location = New System.Drawing.Point(535, 12)
        Me.ChkSucursales.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.ChkSucursales.Name = "ChkSucursales"
        Me.ChkSucursales.Size = New System.Drawing.Size(95, 22)
        Me.ChkSucursales.TabIndex = 669
        Me.ChkSucursales.Text = "Sucursal"
        Me.ChkSucursales.UseVisualStyleBackColor = True
        '
        'ChkZonas
        '
        Me.ChkZonas.AutoSize = True
        Me.ChkZonas.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkZonas.Location = New System.Drawing.Point(403, 12)
        Me.ChkZonas.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.ChkZonas.Name = "ChkZonas"
        Me.ChkZonas.Size = New System.Drawing.Size(66, 22)
        Me.ChkZonas.TabIndex = 668
        Me.ChkZonas.Text = "Zona"
        Me.ChkZonas.UseVisualStyleBackColor = True
        '
        'lbCanales
        '
        Me.lbCanales.FormattingEnabled = True
        Me.lbCanales.ItemHeight = 16
        Me.lbCanales.Location = New System.Drawing.Point(139, 35)
        Me.lbCanales.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.lbCanales.Name = "lbCanales"
        Me.lbCanales.ScrollAlwaysVisible = True
        Me.lbCanales.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbCanales.Size = New System.Drawing.Size(125, 116)
        Me.lbCanales.TabIndex = 666
        '
        'lbSegmentos
        '
        Me.lbSegmentos.FormattingEnabled = True
        Me.lbSegmentos.ItemHeight = 16
        Me.lbSegmentos.Location = New System.Drawing.Point(7, 35)
        Me.lbSegmentos.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.lbSegmentos.Name = "lbSegmentos"
        Me.lbSegmentos.ScrollAlwaysVisible = True
        Me.lbSegmentos.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbSegmentos.Size = New System.Drawing.Size(125, 116)
        Me.lbSegmentos.TabIndex = 664
        '
        'lbRegion
        '
        Me.lbRegion.FormattingEnabled = True
        Me.lbRegion.ItemHeight = 16
        Me.lbRegion.Location = New System.Drawing.Point(271, 35)
        Me.lbRegion.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.lbRegion.Name = "lbRegion"
        Me.lbRegion.ScrollAlwaysVisible = True
        Me.lbRegion.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbRegion.Size = New System.Drawing.Size(125, 116)
        Me.lbRegion.TabIndex = 662
        '
        'lbZonas
        '
        Me.lbZonas.FormattingEnabled = True
        Me.lbZonas.ItemHeight = 16
        Me.lbZonas.Location = New System.Drawing.Point(403, 35)
        Me.lbZonas.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.lbZonas.Name = "lbZonas"
        Me.lbZonas.ScrollAlwaysVisible = True
        Me.lbZonas.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbZonas.Size = New System.Drawing.Size(125, 116)
        Me.lbZonas.TabIndex = 658
        '
        'ChkSegmentos
        '
        Me.ChkSegmentos.AutoSize = True
        Me.ChkSegmentos.BackColor = System.Drawing.Color.Transparent
        Me.ChkSegmentos.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ChkSegmentos.Location = New System.Drawing.Point(7, 10)
        Me.ChkSegmentos.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.ChkSegmentos.Name = "ChkSegmentos"
        Me.ChkSegmentos.Size = New System.Drawing.Size(119, 25)
        Me.ChkSegmentos.TabIndex = 665
        Me.ChkSegmentos.Text = "Segmento"
        Me.ChkSegmentos.UseVisualStyleBackColor = False
        '
        'ChkCanales
        '
        Me.ChkCanales.AutoSize = True
        Me.ChkCanales.BackColor = System.Drawing.Color.Transparent
        Me.ChkCanales.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ChkCanales.Location = New System.Drawing.Point(142, 11)
        Me.ChkCanales.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.ChkCanales.Name = "ChkCanales"
        Me.ChkCanales.Size = New System.Drawing.Size(79, 25)
        Me.ChkCanales.TabIndex = 667
        Me.ChkCanales.Text = "Canal"
        Me.ChkCanales.UseVisualStyleBackColor = False
        '
        'imgQR
        '
        Me.imgQR.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgQR.BackColor = System.Drawing.Color.White
        Me.imgQR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgQR.Location = New System.Drawing.Point(1283, 55)
        Me.imgQR.Margin = New System.Windows.Forms.Padding(4)
        Me.imgQR.Name = "imgQR"
        Me.imgQR.Size = New System.Drawing.Size(62, 35)
        Me.imgQR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgQR.TabIndex = 566
        Me.imgQR.TabStop = False
        Me.imgQR.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(944, 96)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(137, 55)
        Me.Button1.TabIndex = 555
        Me.Button1.Text = "PDF"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = False
        '
        'CboMoneda
        '
        Me.CboMoneda.BackColor = System.Drawing.Color.Khaki
        Me.CboMoneda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMoneda.FormattingEnabled = True
        Me.CboMoneda.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CboMoneda.Items.AddRange(New Object() {"PESOS", "DOLARES"})
        Me.CboMoneda.Location = New System.Drawing.Point(683, 123)
        Me.CboMoneda.Margin = New System.Windows.Forms.Padding(4)
        Me.CboMoneda.MaxLength = 20
        Me.CboMoneda.Name = "CboMoneda"
        Me.CboMoneda.Size = New System.Drawing.Size(135, 25)
        Me.CboMoneda.TabIndex = 506
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(680, 102)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(56, 17)
        Me.Label3.TabIndex = 467
        Me.Label3.Text = "Moneda"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(825, 13)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 17)
        Me.Label12.TabIndex = 462
        Me.Label12.Text = "Cliente :"
        '
        'BtnBuscarCliente
        '
        Me.BtnBuscarCliente.Image = CType(resources.GetObject("BtnBuscarCliente.Image"), System.Drawing.Image)
        Me.BtnBuscarCliente.Location = New System.Drawing.Point(912, 33)
        Me.BtnBuscarCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBuscarCliente.Name = "BtnBuscarCliente"
        Me.BtnBuscarCliente.Size = New System.Drawing.Size(28, 28)
        Me.BtnBuscarCliente.TabIndex = 460
        Me.BtnBuscarCliente.UseVisualStyleBackColor = True
        '
        'txtNombreCliente
        '
        Me.txtNombreCliente.BackColor = System.Drawing.Color.White
        Me.txtNombreCliente.Enabled = False
        Me.txtNombreCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreCliente.Location = New System.Drawing.Point(826, 64)
        Me.txtNombreCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNombreCliente.Name = "txtNombreCliente"
        Me.txtNombreCliente.Size = New System.Drawing.Size(347, 24)
        Me.txtNombreCliente.TabIndex = 461
        '
        'txtCliente
        '
        Me.txtCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Location = New System.Drawing.Point(827, 36)
        Me.txtCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCliente.MaxLength = 6
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(79, 24)
        Me.txtCliente.TabIndex = 459
        Me.txtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmdSalir
        '
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.ForeColor = System.Drawing.Color.Black
        Me.CmdSalir.Image = CType(resources.GetObject("CmdSalir.Image"), System.Drawing.Image)
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(1207, 96)
        Me.CmdSalir.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(114, 55)
        Me.CmdSalir.TabIndex = 458
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'CmdReporte
        '
        Me.CmdReporte.BackColor = System.Drawing.Color.White
        Me.CmdReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdReporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdReporte.Image = CType(resources.GetObject("CmdReporte.Image"), System.Drawing.Image)
        Me.CmdReporte.Location = New System.Drawing.Point(972, 96)
        Me.CmdReporte.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdReporte.Name = "CmdReporte"
        Me.CmdReporte.Size = New System.Drawing.Size(114, 55)
        Me.CmdReporte.TabIndex = 454
        Me.CmdReporte.Text = "Reporte"
        Me.CmdReporte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdReporte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdReporte.UseVisualStyleBackColor = False
        Me.CmdReporte.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(680, 55)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(74, 17)
        Me.Label14.TabIndex = 453
        Me.Label14.Text = "Fecha Fin :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(680, 13)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(71, 17)
        Me.Label4.TabIndex = 452
        Me.Label4.Text = "Fecha Ini :"
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(683, 76)
        Me.DpFechaFin.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(125, 22)
        Me.DpFechaFin.TabIndex = 451
        '
        'DpFechaIni
        '
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIni.Location = New System.Drawing.Point(683, 34)
        Me.DpFechaIni.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(125, 22)
        Me.DpFechaIni.TabIndex = 450
        '
        'BtnExporta_a_Excel
        '
        Me.BtnExporta_a_Excel.BackColor = System.Drawing.Color.White
        Me.BtnExporta_a_Excel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnExporta_a_Excel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnExporta_a_Excel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnExporta_a_Excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExporta_a_Excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExporta_a_Excel.Image = CType(resources.GetObject("BtnExporta_a_Excel.Image"), System.Drawing.Image)
        Me.BtnExporta_a_Excel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(1090, 96)
        Me.BtnExporta_a_Excel.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(114, 55)
        Me.BtnExporta_a_Excel.TabIndex = 449
        Me.BtnExporta_a_Excel.Text = "&Exportar Excel"
        Me.BtnExporta_a_Excel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExporta_a_Excel.UseVisualStyleBackColor = False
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
        Me.cmdRefrescar.Location = New System.Drawing.Point(826, 96)
        Me.cmdRefrescar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(114, 55)
        Me.cmdRefrescar.TabIndex = 9
        Me.cmdRefrescar.Text = "&Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'lbSucursales
        '
        Me.lbSucursales.FormattingEnabled = True
        Me.lbSucursales.ItemHeight = 16
        Me.lbSucursales.Location = New System.Drawing.Point(535, 35)
        Me.lbSucursales.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.lbSucursales.Name = "lbSucursales"
        Me.lbSucursales.ScrollAlwaysVisible = True
        Me.lbSucursales.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbSucursales.Size = New System.Drawing.Size(125, 116)
        Me.lbSucursales.TabIndex = 660
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMovimiento, Me.ColMovto_Rel, Me.ColOC, Me.ColSucursal, Me.Col_dtFecha, Me.Col_dtFecha_MovtoRel, Me.Col_deAnio, Me.Col_deMes, Me.Col_deDia, Me.Col_deAnioMes, Me.ColId_Vendedor, Me.ColNomVendedor, Me.ColId_Cliente, Me.ColNomCliente, Me.ColDivision, Me.ColDepto, Me.ColFamilia, Me.CoArticulo, Me.ColDescripcion, Me.ColUM, Me.ColTipoDocto, Me.Col_deFolio, Me.Col_deCantidad, Me.Col_decapo, Me.Col_delitros, Me.Col_dePrecio, Me.Col_deIva, Me.Col_deImpconIva, Me.Col_deImp_Sin_Iva, Me.Col_deCosto, Me.Col_deCosto_Canc, Me.ColEstatus, Me.Col_dtFechaCanc, Me.ColComentarios, Me.ColTipoReparto})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(4, 4)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Grid.RowHeadersWidth = 51
        Me.Grid.Size = New System.Drawing.Size(1366, 251)
        Me.Grid.TabIndex = 1
        '
        'Reporte
        '
        '
        'ColMovimiento
        '
        Me.ColMovimiento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMovimiento.HeaderText = "Movimiento"
        Me.ColMovimiento.MinimumWidth = 6
        Me.ColMovimiento.Name = "ColMovimiento"
        Me.ColMovimiento.Width = 108
        '
        'ColMovto_Rel
        '
        Me.ColMovto_Rel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMovto_Rel.HeaderText = "Movto_Rel"
        Me.ColMovto_Rel.MinimumWidth = 6
        Me.ColMovto_Rel.Name = "ColMovto_Rel"
        Me.ColMovto_Rel.Width = 104
        '
        'ColOC
        '
        Me.ColOC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColOC.HeaderText = "OC"
        Me.ColOC.MinimumWidth = 6
        Me.ColOC.Name = "ColOC"
        Me.ColOC.Width = 57
        '
        'ColSucursal
        '
        Me.ColSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSucursal.HeaderText = "Sucursal"
        Me.ColSucursal.MinimumWidth = 6
        Me.ColSucursal.Name = "ColSucursal"
        Me.ColSucursal.Width = 92
        '
        'Col_dtFecha
        '
        Me.Col_dtFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_dtFecha.HeaderText = "Fecha"
        Me.Col_dtFecha.MinimumWidth = 6
        Me.Col_dtFecha.Name = "Col_dtFecha"
        Me.Col_dtFecha.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col_dtFecha.Width = 76
        '
        'Col_dtFecha_MovtoRel
        '
        Me.Col_dtFecha_MovtoRel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_dtFecha_MovtoRel.HeaderText = "Fecha_Movto_Rel"
        Me.Col_dtFecha_MovtoRel.MinimumWidth = 6
        Me.Col_dtFecha_MovtoRel.Name = "Col_dtFecha_MovtoRel"
        Me.Col_dtFecha_MovtoRel.Width = 151
        '
        'Col_deAnio
        '
        Me.Col_deAnio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deAnio.HeaderText = "Año"
        Me.Col_deAnio.MinimumWidth = 6
        Me.Col_deAnio.Name = "Col_deAnio"
        Me.Col_deAnio.Width = 62
        '
        'Col_deMes
        '
        Me.Col_deMes.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deMes.HeaderText = "Mes"
        Me.Col_deMes.MinimumWidth = 6
        Me.Col_deMes.Name = "Col_deMes"
        Me.Col_deMes.Width = 63
        '
        'Col_deDia
        '
        Me.Col_deDia.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deDia.HeaderText = "Dia"
        Me.Col_deDia.MinimumWidth = 6
        Me.Col_deDia.Name = "Col_deDia"
        Me.Col_deDia.Width = 58
        '
        'Col_deAnioMes
        '
        Me.Col_deAnioMes.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deAnioMes.HeaderText = "Año-Mes"
        Me.Col_deAnioMes.MinimumWidth = 6
        Me.Col_deAnioMes.Name = "Col_deAnioMes"
        Me.Col_deAnioMes.Width = 93
        '
        'ColId_Vendedor
        '
        Me.ColId_Vendedor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Vendedor.HeaderText = "Id_Vendedor"
        Me.ColId_Vendedor.MinimumWidth = 6
        Me.ColId_Vendedor.Name = "ColId_Vendedor"
        Me.ColId_Vendedor.Width = 118
        '
        'ColNomVendedor
        '
        Me.ColNomVendedor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNomVendedor.HeaderText = "Vendedor"
        Me.ColNomVendedor.MinimumWidth = 6
        Me.ColNomVendedor.Name = "ColNomVendedor"
        Me.ColNomVendedor.Width = 99
        '
        'ColId_Cliente
        '
        Me.ColId_Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Cliente.HeaderText = "Id_Cliente"
        Me.ColId_Cliente.MinimumWidth = 6
        Me.ColId_Cliente.Name = "ColId_Cliente"
        Me.ColId_Cliente.Width = 99
        '
        'ColNomCliente
        '
        Me.ColNomCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNomCliente.HeaderText = "Cliente"
        Me.ColNomCliente.MinimumWidth = 6
        Me.ColNomCliente.Name = "ColNomCliente"
        Me.ColNomCliente.Width = 80
        '
        'ColDivision
        '
        Me.ColDivision.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDivision.HeaderText = "Division"
        Me.ColDivision.MinimumWidth = 6
        Me.ColDivision.Name = "ColDivision"
        Me.ColDivision.Width = 86
        '
        'ColDepto
        '
        Me.ColDepto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDepto.HeaderText = "Depto"
        Me.ColDepto.MinimumWidth = 6
        Me.ColDepto.Name = "ColDepto"
        Me.ColDepto.Width = 75
        '
        'ColFamilia
        '
        Me.ColFamilia.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFamilia.HeaderText = "Familia"
        Me.ColFamilia.MinimumWidth = 6
        Me.ColFamilia.Name = "ColFamilia"
        Me.ColFamilia.Width = 81
        '
        'CoArticulo
        '
        Me.CoArticulo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CoArticulo.HeaderText = "Articulo"
        Me.CoArticulo.MinimumWidth = 6
        Me.CoArticulo.Name = "CoArticulo"
        Me.CoArticulo.Width = 84
        '
        'ColDescripcion
        '
        Me.ColDescripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDescripcion.HeaderText = "Descripcion"
        Me.ColDescripcion.MinimumWidth = 6
        Me.ColDescripcion.Name = "ColDescripcion"
        Me.ColDescripcion.Width = 111
        '
        'ColUM
        '
        Me.ColUM.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColUM.HeaderText = "Unidad Vta"
        Me.ColUM.MinimumWidth = 6
        Me.ColUM.Name = "ColUM"
        Me.ColUM.Width = 107
        '
        'ColTipoDocto
        '
        Me.ColTipoDocto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoDocto.HeaderText = "Tipo Docto"
        Me.ColTipoDocto.MinimumWidth = 6
        Me.ColTipoDocto.Name = "ColTipoDocto"
        Me.ColTipoDocto.Width = 106
        '
        'Col_deFolio
        '
        Me.Col_deFolio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deFolio.HeaderText = "Folio"
        Me.Col_deFolio.MinimumWidth = 6
        Me.Col_deFolio.Name = "Col_deFolio"
        Me.Col_deFolio.Width = 67
        '
        'Col_deCantidad
        '
        Me.Col_deCantidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deCantidad.HeaderText = "Cantidad"
        Me.Col_deCantidad.MinimumWidth = 6
        Me.Col_deCantidad.Name = "Col_deCantidad"
        Me.Col_deCantidad.Width = 93
        '
        'Col_decapo
        '
        Me.Col_decapo.HeaderText = "Factor"
        Me.Col_decapo.MinimumWidth = 6
        Me.Col_decapo.Name = "Col_decapo"
        Me.Col_decapo.Width = 125
        '
        'Col_delitros
        '
        Me.Col_delitros.HeaderText = "Litros"
        Me.Col_delitros.MinimumWidth = 6
        Me.Col_delitros.Name = "Col_delitros"
        Me.Col_delitros.Width = 125
        '
        'Col_dePrecio
        '
        Me.Col_dePrecio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_dePrecio.HeaderText = "Precio"
        Me.Col_dePrecio.MinimumWidth = 6
        Me.Col_dePrecio.Name = "Col_dePrecio"
        Me.Col_dePrecio.Width = 77
        '
        'Col_deIva
        '
        Me.Col_deIva.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deIva.HeaderText = "Iva"
        Me.Col_deIva.MinimumWidth = 6
        Me.Col_deIva.Name = "Col_deIva"
        Me.Col_deIva.Width = 55
        '
        'Col_deImpconIva
        '
        Me.Col_deImpconIva.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deImpconIva.HeaderText = "Importe C/IVA"
        Me.Col_deImpconIva.MinimumWidth = 6
        Me.Col_deImpconIva.Name = "Col_deImpconIva"
        Me.Col_deImpconIva.Width = 122
        '
        'Col_deImp_Sin_Iva
        '
        Me.Col_deImp_Sin_Iva.HeaderText = "Importe Sin/IVA"
        Me.Col_deImp_Sin_Iva.MinimumWidth = 6
        Me.Col_deImp_Sin_Iva.Name = "Col_deImp_Sin_Iva"
        Me.Col_deImp_Sin_Iva.Width = 125
        '
        'Col_deCosto
        '
        Me.Col_deCosto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deCosto.HeaderText = "Importe Costo"
        Me.Col_deCosto.MinimumWidth = 6
        Me.Col_deCosto.Name = "Col_deCosto"
        Me.Col_deCosto.Width = 114
        '
        'Col_deCosto_Canc
        '
        Me.Col_deCosto_Canc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deCosto_Canc.HeaderText = "Importe Costo CANC"
        Me.Col_deCosto_Canc.MinimumWidth = 6
        Me.Col_deCosto_Canc.Name = "Col_deCosto_Canc"
        Me.Col_deCosto_Canc.Width = 118
        '
        'ColEstatus
        '
        Me.ColEstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.MinimumWidth = 6
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.Width = 84
        '
        'Col_dtFechaCanc
        '
        Me.Col_dtFechaCanc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_dtFechaCanc.HeaderText = "Fecha Cancelacion"
        Me.Col_dtFechaCanc.MinimumWidth = 6
        Me.Col_dtFechaCanc.Name = "Col_dtFechaCanc"
        Me.Col_dtFechaCanc.Width = 144
        '
        'ColComentarios
        '
        Me.ColComentarios.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColComentarios.HeaderText = "Comentarios"
        Me.ColComentarios.MinimumWidth = 6
        Me.ColComentarios.Name = "ColComentarios"
        Me.ColComentarios.Width = 116
        '
        'ColTipoReparto
        '
        Me.ColTipoReparto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoReparto.HeaderText = "Tipo Reparto"
        Me.ColTipoReparto.Name = "ColTipoReparto"
        Me.ColTipoReparto.Width = 110
        '
        'frmFactDiariaDet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1382, 464)
        Me.Controls.Add(Me.SSTab)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmFactDiariaDet"
        Me.Text = "Consulta de Saldos de Clientes"
        Me.SSTab.ResumeLayout(False)
        Me.TabConsulta.ResumeLayout(False)
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        CType(Me.imgQR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SSTab As System.Windows.Forms.TabControl
    Friend WithEvents TabConsulta As System.Windows.Forms.TabPage
    Friend WithEvents FrameConsultas As System.Windows.Forms.GroupBox
    Private WithEvents CmdReporte As System.Windows.Forms.Button
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents DpFechaIni As System.Windows.Forms.DateTimePicker
    Private WithEvents BtnExporta_a_Excel As System.Windows.Forms.Button
    Private WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents Grid As DataGridView
    Private WithEvents CmdSalir As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents BtnBuscarCliente As Button
    Friend WithEvents txtNombreCliente As TextBox
    Friend WithEvents txtCliente As TextBox
    Public WithEvents Label3 As Label
    Friend WithEvents CboMoneda As ComboBox
    Private WithEvents Button1 As Button
    Friend WithEvents imgQR As PictureBox
    Friend WithEvents Reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument
    Friend WithEvents lbCanales As ListBox
    Friend WithEvents lbSegmentos As ListBox
    Friend WithEvents lbRegion As ListBox
    Friend WithEvents lbZonas As ListBox
    Friend WithEvents ChkSegmentos As CheckBox
    Friend WithEvents ChkCanales As CheckBox
    Friend WithEvents lbSucursales As ListBox
    Friend WithEvents ChkRegiones As CheckBox
    Friend WithEvents ChkSucursales As CheckBox
    Friend WithEvents ChkZonas As CheckBox
    Friend WithEvents ColMovimiento As DataGridViewTextBoxColumn
    Friend WithEvents ColMovto_Rel As DataGridViewTextBoxColumn
    Friend WithEvents ColOC As DataGridViewTextBoxColumn
    Friend WithEvents ColSucursal As DataGridViewTextBoxColumn
    Friend WithEvents Col_dtFecha As DataGridViewTextBoxColumn
    Friend WithEvents Col_dtFecha_MovtoRel As DataGridViewTextBoxColumn
    Friend WithEvents Col_deAnio As DataGridViewTextBoxColumn
    Friend WithEvents Col_deMes As DataGridViewTextBoxColumn
    Friend WithEvents Col_deDia As DataGridViewTextBoxColumn
    Friend WithEvents Col_deAnioMes As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Vendedor As DataGridViewTextBoxColumn
    Friend WithEvents ColNomVendedor As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Cliente As DataGridViewTextBoxColumn
    Friend WithEvents ColNomCliente As DataGridViewTextBoxColumn
    Friend WithEvents ColDivision As DataGridViewTextBoxColumn
    Friend WithEvents ColDepto As DataGridViewTextBoxColumn
    Friend WithEvents ColFamilia As DataGridViewTextBoxColumn
    Friend WithEvents CoArticulo As DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents ColUM As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoDocto As DataGridViewTextBoxColumn
    Friend WithEvents Col_deFolio As DataGridViewTextBoxColumn
    Friend WithEvents Col_deCantidad As DataGridViewTextBoxColumn
    Friend WithEvents Col_decapo As DataGridViewTextBoxColumn
    Friend WithEvents Col_delitros As DataGridViewTextBoxColumn
    Friend WithEvents Col_dePrecio As DataGridViewTextBoxColumn
    Friend WithEvents Col_deIva As DataGridViewTextBoxColumn
    Friend WithEvents Col_deImpconIva As DataGridViewTextBoxColumn
    Friend WithEvents Col_deImp_Sin_Iva As DataGridViewTextBoxColumn
    Friend WithEvents Col_deCosto As DataGridViewTextBoxColumn
    Friend WithEvents Col_deCosto_Canc As DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As DataGridViewTextBoxColumn
    Friend WithEvents Col_dtFechaCanc As DataGridViewTextBoxColumn
    Friend WithEvents ColComentarios As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoReparto As DataGridViewTextBoxColumn
End Class
