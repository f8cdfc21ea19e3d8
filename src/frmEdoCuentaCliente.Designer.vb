<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEdoCuentaCliente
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEdoCuentaCliente))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.txtSuc = New System.Windows.Forms.TextBox()
        Me.CboSucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtbandera = New System.Windows.Forms.TextBox()
        Me.CboMoneda = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ChkHistorial = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CmbTipoaMostrar = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSaldoPorAplicar = New System.Windows.Forms.TextBox()
        Me.CmdLimpiar = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtLimiteCredito = New System.Windows.Forms.TextBox()
        Me.TxtSaldoFinal = New System.Windows.Forms.TextBox()
        Me.TxtSaldoVencido = New System.Windows.Forms.TextBox()
        Me.TxtSaldoInicial = New System.Windows.Forms.TextBox()
        Me.TxtCelularCliente = New System.Windows.Forms.TextBox()
        Me.txtTelefonoCliente = New System.Windows.Forms.TextBox()
        Me.TxtEstatusCliente = New System.Windows.Forms.TextBox()
        Me.txtRfcCliente = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BtnBuscarCliente = New System.Windows.Forms.Button()
        Me.txtNombreCliente = New System.Windows.Forms.TextBox()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.CmdReporte = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabConsulta = New System.Windows.Forms.TabPage()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Me.ColAplicar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Col_dtFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCve_Documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deCargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deAbono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConcepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_dtFechaVence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deSaldoVencido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deSaldoMovto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiasVence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deSubtotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deImpIva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCveDocto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoDocto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_dtFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameConsultas.SuspendLayout()
        Me.SSTab.SuspendLayout()
        Me.TabConsulta.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'FrameConsultas
        Me.FrameConsultas.Controls.Add(Me.txtSuc)
        Me.FrameConsultas.Controls.Add(Me.CboSucursalConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label47)
        Me.FrameConsultas.Controls.Add(Me.txtbandera)
        Me.FrameConsultas.Controls.Add(Me.CboMoneda)
        Me.FrameConsultas.Controls.Add(Me.Label15)
        Me.FrameConsultas.Controls.Add(Me.Label13)
        Me.FrameConsultas.Controls.Add(Me.ChkHistorial)
        Me.FrameConsultas.Controls.Add(Me.Label11)
        Me.FrameConsultas.Controls.Add(Me.Label10)
        Me.FrameConsultas.Controls.Add(Me.Label9)
        Me.FrameConsultas.Controls.Add(Me.Label8)
        Me.FrameConsultas.Controls.Add(Me.Label7)
        Me.FrameConsultas.Controls.Add(Me.CmbTipoaMostrar)
        Me.FrameConsultas.Controls.Add(Me.Label2)
        Me.FrameConsultas.Controls.Add(Me.TxtSaldoPorAplicar)
        Me.FrameConsultas.Controls.Add(Me.CmdLimpiar)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Controls.Add(Me.Label5)
        Me.FrameConsultas.Controls.Add(Me.Label3)
        Me.FrameConsultas.Controls.Add(Me.Label1)
        Me.FrameConsultas.Controls.Add(Me.TxtLimiteCredito)
        Me.FrameConsultas.Controls.Add(Me.TxtSaldoFinal)
        Me.FrameConsultas.Controls.Add(Me.TxtSaldoVencido)
        Me.FrameConsultas.Controls.Add(Me.TxtSaldoInicial)
        Me.FrameConsultas.Controls.Add(Me.TxtCelularCliente)
        Me.FrameConsultas.Controls.Add(Me.txtTelefonoCliente)
        Me.FrameConsultas.Controls.Add(Me.TxtEstatusCliente)
        Me.FrameConsultas.Controls.Add(Me.txtRfcCliente)
        Me.FrameConsultas.Controls.Add(Me.Label12)
        Me.FrameConsultas.Controls.Add(Me.BtnBuscarCliente)
        Me.FrameConsultas.Controls.Add(Me.txtNombreCliente)
        Me.FrameConsultas.Controls.Add(Me.txtCliente)
        Me.FrameConsultas.Controls.Add(Me.CmdSalir)
        Me.FrameConsultas.Controls.Add(Me.Barra)
        Me.FrameConsultas.Controls.Add(Me.CmdReporte)
        Me.FrameConsultas.Controls.Add(Me.Label14)
        Me.FrameConsultas.Controls.Add(Me.Label4)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFin)
        Me.FrameConsultas.Controls.Add(Me.DpFechaIni)
        Me.FrameConsultas.Controls.Add(Me.BtnExporta_a_Excel)
        Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(4, 227)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameConsultas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConsultas.Size = New System.Drawing.Size(1116, 222)
        Me.FrameConsultas.TabIndex = 2
        Me.FrameConsultas.TabStop = False
        Me.FrameConsultas.Text = "Selecciona Cliente Para Consultar Estado de Cuenta : "
        'txtSuc
        Me.txtSuc.Location = New System.Drawing.Point(252, 26)
        Me.txtSuc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSuc.Name = "txtSuc"
        Me.txtSuc.Size = New System.Drawing.Size(47, 22)
        Me.txtSuc.TabIndex = 557
        Me.txtSuc.Visible = False
        'CboSucursalConsulta
        Me.CboSucursalConsulta.BackColor = System.Drawing.Color.White
        Me.CboSucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursalConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSucursalConsulta.FormattingEnabled = True
        Me.CboSucursalConsulta.Items.AddRange(New Object() {"TODAS"})
        Me.CboSucursalConsulta.Location = New System.Drawing.Point(85, 26)
        Me.CboSucursalConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboSucursalConsulta.Name = "CboSucursalConsulta"
        Me.CboSucursalConsulta.Size = New System.Drawing.Size(213, 25)
        Me.CboSucursalConsulta.TabIndex = 555
        'Label47
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(1, 30)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(68, 17)
        Me.Label47.TabIndex = 556
        Me.Label47.Text = "Sucursal :"
        'txtbandera
        Me.txtbandera.Location = New System.Drawing.Point(1057, 79)
        Me.txtbandera.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtbandera.Name = "txtbandera"
        Me.txtbandera.Size = New System.Drawing.Size(47, 22)
        Me.txtbandera.TabIndex = 527
        Me.txtbandera.Visible = False
        'CboMoneda
        Me.CboMoneda.BackColor = System.Drawing.Color.Khaki
        Me.CboMoneda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMoneda.FormattingEnabled = True
        Me.CboMoneda.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CboMoneda.Items.AddRange(New Object() {"PESOS", "DOLARES"})
        Me.CboMoneda.Location = New System.Drawing.Point(228, 187)
        Me.CboMoneda.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboMoneda.MaxLength = 20
        Me.CboMoneda.Name = "CboMoneda"
        Me.CboMoneda.Size = New System.Drawing.Size(165, 25)
        Me.CboMoneda.TabIndex = 526
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(273, 164)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(56, 17)
        Me.Label15.TabIndex = 525
        Me.Label15.Text = "Moneda"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(119, 58)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(214, 17)
        Me.Label13.TabIndex = 524
        Me.Label13.Text = "Nombre del Cliente Seleccionado :"
        'ChkHistorial
        Me.ChkHistorial.AutoSize = True
        Me.ChkHistorial.Location = New System.Drawing.Point(11, 126)
        Me.ChkHistorial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ChkHistorial.Name = "ChkHistorial"
        Me.ChkHistorial.Size = New System.Drawing.Size(576, 21)
        Me.ChkHistorial.TabIndex = 523
        Me.ChkHistorial.Text = "Mostar Todo el Historial del Cliente / o Solo El Periodo Entre las Fechas Especifi" & _
    "cadas "
        Me.ChkHistorial.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkHistorial.UseVisualStyleBackColor = True
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(1000, 26)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(100, 17)
        Me.Label11.TabIndex = 522
        Me.Label11.Text = "Limite Credito :"
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(880, 26)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(105, 17)
        Me.Label10.TabIndex = 521
        Me.Label10.Text = "Saldo x Aplicar :"
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(761, 26)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(102, 17)
        Me.Label9.TabIndex = 520
        Me.Label9.Text = "Saldo Vencido :"
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(617, 26)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(80, 17)
        Me.Label8.TabIndex = 519
        Me.Label8.Text = "Saldo Final :"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(505, 26)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(86, 17)
        Me.Label7.TabIndex = 518
        Me.Label7.Text = "Saldo Inicial :"
        'CmbTipoaMostrar
        Me.CmbTipoaMostrar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoaMostrar.FormattingEnabled = True
        Me.CmbTipoaMostrar.Items.AddRange(New Object() {"TODOS", "MOVIMIENTO", "DOCUMENTO"})
        Me.CmbTipoaMostrar.Location = New System.Drawing.Point(351, 27)
        Me.CmbTipoaMostrar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmbTipoaMostrar.Name = "CmbTipoaMostrar"
        Me.CmbTipoaMostrar.Size = New System.Drawing.Size(139, 24)
        Me.CmbTipoaMostrar.TabIndex = 517
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(303, 31)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(28, 17)
        Me.Label2.TabIndex = 516
        Me.Label2.Text = "Ver"
        'TxtSaldoPorAplicar
        Me.TxtSaldoPorAplicar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSaldoPorAplicar.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoPorAplicar.Location = New System.Drawing.Point(877, 47)
        Me.TxtSaldoPorAplicar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtSaldoPorAplicar.Name = "TxtSaldoPorAplicar"
        Me.TxtSaldoPorAplicar.ReadOnly = True
        Me.TxtSaldoPorAplicar.Size = New System.Drawing.Size(112, 24)
        Me.TxtSaldoPorAplicar.TabIndex = 16
        Me.TxtSaldoPorAplicar.TabStop = False
        Me.TxtSaldoPorAplicar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'CmdLimpiar
        Me.CmdLimpiar.BackColor = System.Drawing.Color.White
        Me.CmdLimpiar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdLimpiar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdLimpiar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdLimpiar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdLimpiar.Image = CType(resources.GetObject("CmdLimpiar.Image"), System.Drawing.Image)
        Me.CmdLimpiar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdLimpiar.Location = New System.Drawing.Point(441, 159)
        Me.CmdLimpiar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdLimpiar.Name = "CmdLimpiar"
        Me.CmdLimpiar.Size = New System.Drawing.Size(164, 55)
        Me.CmdLimpiar.TabIndex = 8
        Me.CmdLimpiar.Text = "&Limpiar Datos}"
        Me.CmdLimpiar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdLimpiar.UseVisualStyleBackColor = False
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(996, 105)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(57, 17)
        Me.Label6.TabIndex = 515
        Me.Label6.Text = "Celular :"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(879, 105)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(69, 17)
        Me.Label5.TabIndex = 514
        Me.Label5.Text = "Telefono :"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(757, 105)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(62, 17)
        Me.Label3.TabIndex = 513
        Me.Label3.Text = "Estatus :"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(619, 106)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(81, 17)
        Me.Label1.TabIndex = 512
        Me.Label1.Text = "Rfc Cliente :"
        'TxtLimiteCredito
        Me.TxtLimiteCredito.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TxtLimiteCredito.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLimiteCredito.Location = New System.Drawing.Point(996, 47)
        Me.TxtLimiteCredito.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtLimiteCredito.Name = "TxtLimiteCredito"
        Me.TxtLimiteCredito.ReadOnly = True
        Me.TxtLimiteCredito.Size = New System.Drawing.Size(112, 24)
        Me.TxtLimiteCredito.TabIndex = 17
        Me.TxtLimiteCredito.TabStop = False
        Me.TxtLimiteCredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'TxtSaldoFinal
        Me.TxtSaldoFinal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtSaldoFinal.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoFinal.Location = New System.Drawing.Point(617, 47)
        Me.TxtSaldoFinal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtSaldoFinal.Name = "TxtSaldoFinal"
        Me.TxtSaldoFinal.ReadOnly = True
        Me.TxtSaldoFinal.Size = New System.Drawing.Size(132, 24)
        Me.TxtSaldoFinal.TabIndex = 14
        Me.TxtSaldoFinal.TabStop = False
        Me.TxtSaldoFinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'TxtSaldoVencido
        Me.TxtSaldoVencido.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtSaldoVencido.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoVencido.Location = New System.Drawing.Point(757, 47)
        Me.TxtSaldoVencido.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtSaldoVencido.Name = "TxtSaldoVencido"
        Me.TxtSaldoVencido.ReadOnly = True
        Me.TxtSaldoVencido.Size = New System.Drawing.Size(112, 24)
        Me.TxtSaldoVencido.TabIndex = 15
        Me.TxtSaldoVencido.TabStop = False
        Me.TxtSaldoVencido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'TxtSaldoInicial
        Me.TxtSaldoInicial.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtSaldoInicial.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoInicial.Location = New System.Drawing.Point(503, 47)
        Me.TxtSaldoInicial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtSaldoInicial.Name = "TxtSaldoInicial"
        Me.TxtSaldoInicial.ReadOnly = True
        Me.TxtSaldoInicial.Size = New System.Drawing.Size(105, 24)
        Me.TxtSaldoInicial.TabIndex = 13
        Me.TxtSaldoInicial.TabStop = False
        Me.TxtSaldoInicial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'TxtCelularCliente
        Me.TxtCelularCliente.BackColor = System.Drawing.Color.White
        Me.TxtCelularCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCelularCliente.Location = New System.Drawing.Point(992, 123)
        Me.TxtCelularCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtCelularCliente.Name = "TxtCelularCliente"
        Me.TxtCelularCliente.ReadOnly = True
        Me.TxtCelularCliente.Size = New System.Drawing.Size(112, 24)
        Me.TxtCelularCliente.TabIndex = 20
        Me.TxtCelularCliente.TabStop = False
        Me.TxtCelularCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtTelefonoCliente
        Me.txtTelefonoCliente.BackColor = System.Drawing.Color.White
        Me.txtTelefonoCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelefonoCliente.Location = New System.Drawing.Point(875, 123)
        Me.txtTelefonoCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTelefonoCliente.Name = "txtTelefonoCliente"
        Me.txtTelefonoCliente.ReadOnly = True
        Me.txtTelefonoCliente.Size = New System.Drawing.Size(112, 24)
        Me.txtTelefonoCliente.TabIndex = 19
        Me.txtTelefonoCliente.TabStop = False
        Me.txtTelefonoCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'TxtEstatusCliente
        Me.TxtEstatusCliente.BackColor = System.Drawing.Color.White
        Me.TxtEstatusCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEstatusCliente.Location = New System.Drawing.Point(753, 123)
        Me.TxtEstatusCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtEstatusCliente.Name = "TxtEstatusCliente"
        Me.TxtEstatusCliente.ReadOnly = True
        Me.TxtEstatusCliente.Size = New System.Drawing.Size(112, 24)
        Me.TxtEstatusCliente.TabIndex = 18
        Me.TxtEstatusCliente.TabStop = False
        Me.TxtEstatusCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtRfcCliente
        Me.txtRfcCliente.AcceptsReturn = True
        Me.txtRfcCliente.BackColor = System.Drawing.Color.White
        Me.txtRfcCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRfcCliente.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRfcCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRfcCliente.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRfcCliente.Location = New System.Drawing.Point(613, 123)
        Me.txtRfcCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtRfcCliente.MaxLength = 13
        Me.txtRfcCliente.Name = "txtRfcCliente"
        Me.txtRfcCliente.ReadOnly = True
        Me.txtRfcCliente.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRfcCliente.Size = New System.Drawing.Size(132, 24)
        Me.txtRfcCliente.TabIndex = 17
        Me.txtRfcCliente.TabStop = False
        Me.txtRfcCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(7, 57)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(71, 17)
        Me.Label12.TabIndex = 462
        Me.Label12.Text = "# Cliente :"
        'BtnBuscarCliente
        Me.BtnBuscarCliente.Image = CType(resources.GetObject("BtnBuscarCliente.Image"), System.Drawing.Image)
        Me.BtnBuscarCliente.Location = New System.Drawing.Point(91, 76)
        Me.BtnBuscarCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnBuscarCliente.Name = "BtnBuscarCliente"
        Me.BtnBuscarCliente.Size = New System.Drawing.Size(28, 28)
        Me.BtnBuscarCliente.TabIndex = 5
        Me.BtnBuscarCliente.UseVisualStyleBackColor = True
        'txtNombreCliente
        Me.txtNombreCliente.BackColor = System.Drawing.Color.White
        Me.txtNombreCliente.Enabled = False
        Me.txtNombreCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreCliente.Location = New System.Drawing.Point(123, 78)
        Me.txtNombreCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtNombreCliente.Name = "txtNombreCliente"
        Me.txtNombreCliente.Size = New System.Drawing.Size(367, 24)
        Me.txtNombreCliente.TabIndex = 461
        Me.txtNombreCliente.TabStop = False
        'txtCliente
        Me.txtCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Location = New System.Drawing.Point(13, 78)
        Me.txtCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCliente.MaxLength = 6
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(72, 24)
        Me.txtCliente.TabIndex = 4
        Me.txtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'CmdSalir
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.ForeColor = System.Drawing.Color.Black
        Me.CmdSalir.Image = CType(resources.GetObject("CmdSalir.Image"), System.Drawing.Image)
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(992, 158)
        Me.CmdSalir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(113, 55)
        Me.CmdSalir.TabIndex = 12
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        'Barra
        Me.Barra.Location = New System.Drawing.Point(500, 4)
        Me.Barra.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(607, 12)
        Me.Barra.TabIndex = 3
        'CmdReporte
        Me.CmdReporte.BackColor = System.Drawing.Color.White
        Me.CmdReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdReporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdReporte.Image = CType(resources.GetObject("CmdReporte.Image"), System.Drawing.Image)
        Me.CmdReporte.Location = New System.Drawing.Point(753, 158)
        Me.CmdReporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdReporte.Name = "CmdReporte"
        Me.CmdReporte.Size = New System.Drawing.Size(113, 55)
        Me.CmdReporte.TabIndex = 10
        Me.CmdReporte.Text = "Reporte"
        Me.CmdReporte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdReporte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdReporte.UseVisualStyleBackColor = False
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 192)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(74, 17)
        Me.Label14.TabIndex = 453
        Me.Label14.Text = "Fecha Fin :"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 162)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(71, 17)
        Me.Label4.TabIndex = 452
        Me.Label4.Text = "Fecha Ini :"
        'DpFechaFin
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(93, 188)
        Me.DpFechaFin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(125, 22)
        Me.DpFechaFin.TabIndex = 7
        'DpFechaIni
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIni.Location = New System.Drawing.Point(93, 159)
        Me.DpFechaIni.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(125, 22)
        Me.DpFechaIni.TabIndex = 6
        'BtnExporta_a_Excel
        Me.BtnExporta_a_Excel.BackColor = System.Drawing.Color.White
        Me.BtnExporta_a_Excel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnExporta_a_Excel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnExporta_a_Excel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnExporta_a_Excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExporta_a_Excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExporta_a_Excel.Image = CType(resources.GetObject("BtnExporta_a_Excel.Image"), System.Drawing.Image)
        Me.BtnExporta_a_Excel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(873, 158)
        Me.BtnExporta_a_Excel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(113, 55)
        Me.BtnExporta_a_Excel.TabIndex = 11
        Me.BtnExporta_a_Excel.Text = "&Exportar Excel"
        Me.BtnExporta_a_Excel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExporta_a_Excel.UseVisualStyleBackColor = False
        'cmdRefrescar
        Me.cmdRefrescar.BackColor = System.Drawing.Color.White
        Me.cmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefrescar.Image = CType(resources.GetObject("cmdRefrescar.Image"), System.Drawing.Image)
        Me.cmdRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRefrescar.Location = New System.Drawing.Point(613, 158)
        Me.cmdRefrescar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(133, 55)
        Me.cmdRefrescar.TabIndex = 9
        Me.cmdRefrescar.Text = "&Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        'SSTab
        Me.SSTab.Controls.Add(Me.TabConsulta)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1132, 482)
        Me.SSTab.TabIndex = 0
        'TabConsulta
        Me.TabConsulta.Controls.Add(Me.FrameConsultas)
        Me.TabConsulta.Controls.Add(Me.Grid)
        Me.TabConsulta.Location = New System.Drawing.Point(4, 25)
        Me.TabConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabConsulta.Name = "TabConsulta"
        Me.TabConsulta.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabConsulta.Size = New System.Drawing.Size(1124, 453)
        Me.TabConsulta.TabIndex = 0
        Me.TabConsulta.Text = "Consulta de Informacion"
        Me.TabConsulta.UseVisualStyleBackColor = True
        'Grid
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAplicar, Me.Col_dtFecha, Me.ColCve_Documento, Me.Col_deCargo, Me.Col_deAbono, Me.Col_deSaldo, Me.ColConcepto, Me.ColReferencia, Me.Col_dtFechaVence, Me.Col_deSaldoVencido, Me.Col_deSaldoMovto, Me.ColDiasVence, Me.Col_deSubtotal, Me.Col_deImpIva, Me.Col_deDescuento, Me.Col_deImporte, Me.ColCveDocto, Me.ColTipoDocto, Me.Col_dtFum, Me.ColId_Usuario, Me.ColCliente})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(4, 4)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.Grid.RowHeadersWidth = 51
        Me.Grid.Size = New System.Drawing.Size(1116, 218)
        Me.Grid.TabIndex = 1
        'ColAplicar
        Me.ColAplicar.Frozen = True
        Me.ColAplicar.HeaderText = "Apl"
        Me.ColAplicar.MinimumWidth = 6
        Me.ColAplicar.Name = "ColAplicar"
        Me.ColAplicar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAplicar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColAplicar.Width = 30
        'Col_dtFecha
        Me.Col_dtFecha.Frozen = True
        Me.Col_dtFecha.HeaderText = "Fecha"
        Me.Col_dtFecha.MinimumWidth = 6
        Me.Col_dtFecha.Name = "Col_dtFecha"
        Me.Col_dtFecha.Width = 75
        'ColCve_Documento
        Me.ColCve_Documento.Frozen = True
        Me.ColCve_Documento.HeaderText = "Documento"
        Me.ColCve_Documento.MinimumWidth = 6
        Me.ColCve_Documento.Name = "ColCve_Documento"
        Me.ColCve_Documento.Width = 110
        'Col_deCargo
        Me.Col_deCargo.HeaderText = "Cargo"
        Me.Col_deCargo.MinimumWidth = 6
        Me.Col_deCargo.Name = "Col_deCargo"
        Me.Col_deCargo.Width = 125
        'Col_deAbono
        Me.Col_deAbono.HeaderText = "Abono"
        Me.Col_deAbono.MinimumWidth = 6
        Me.Col_deAbono.Name = "Col_deAbono"
        Me.Col_deAbono.Width = 125
        'Col_deSaldo
        Me.Col_deSaldo.HeaderText = "Saldo Cliente"
        Me.Col_deSaldo.MinimumWidth = 6
        Me.Col_deSaldo.Name = "Col_deSaldo"
        Me.Col_deSaldo.Width = 125
        'ColConcepto
        Me.ColConcepto.HeaderText = "Concepto"
        Me.ColConcepto.MinimumWidth = 6
        Me.ColConcepto.Name = "ColConcepto"
        Me.ColConcepto.Width = 280
        'ColReferencia
        Me.ColReferencia.HeaderText = "Referencia"
        Me.ColReferencia.MinimumWidth = 6
        Me.ColReferencia.Name = "ColReferencia"
        Me.ColReferencia.Width = 200
        'Col_dtFechaVence
        Me.Col_dtFechaVence.HeaderText = "FechaVence"
        Me.Col_dtFechaVence.MinimumWidth = 6
        Me.Col_dtFechaVence.Name = "Col_dtFechaVence"
        Me.Col_dtFechaVence.Width = 85
        'Col_deSaldoVencido
        Me.Col_deSaldoVencido.HeaderText = "Saldo Docto"
        Me.Col_deSaldoVencido.MinimumWidth = 6
        Me.Col_deSaldoVencido.Name = "Col_deSaldoVencido"
        Me.Col_deSaldoVencido.Width = 90
        'Col_deSaldoMovto
        Me.Col_deSaldoMovto.HeaderText = "Saldo Movto"
        Me.Col_deSaldoMovto.MinimumWidth = 6
        Me.Col_deSaldoMovto.Name = "Col_deSaldoMovto"
        Me.Col_deSaldoMovto.Width = 90
        'ColDiasVence
        Me.ColDiasVence.HeaderText = "DiasV"
        Me.ColDiasVence.MinimumWidth = 6
        Me.ColDiasVence.Name = "ColDiasVence"
        Me.ColDiasVence.Width = 40
        'Col_deSubtotal
        Me.Col_deSubtotal.HeaderText = "SubTotal"
        Me.Col_deSubtotal.MinimumWidth = 6
        Me.Col_deSubtotal.Name = "Col_deSubtotal"
        Me.Col_deSubtotal.Width = 90
        'Col_deImpIva
        Me.Col_deImpIva.HeaderText = "ImpIva"
        Me.Col_deImpIva.MinimumWidth = 6
        Me.Col_deImpIva.Name = "Col_deImpIva"
        Me.Col_deImpIva.Width = 90
        'Col_deDescuento
        Me.Col_deDescuento.HeaderText = "Descuento"
        Me.Col_deDescuento.MinimumWidth = 6
        Me.Col_deDescuento.Name = "Col_deDescuento"
        Me.Col_deDescuento.Width = 90
        'Col_deImporte
        Me.Col_deImporte.HeaderText = "Importe"
        Me.Col_deImporte.MinimumWidth = 6
        Me.Col_deImporte.Name = "Col_deImporte"
        Me.Col_deImporte.Width = 90
        'ColCveDocto
        Me.ColCveDocto.HeaderText = "ClaveDocto"
        Me.ColCveDocto.MinimumWidth = 6
        Me.ColCveDocto.Name = "ColCveDocto"
        Me.ColCveDocto.Width = 80
        'ColTipoDocto
        Me.ColTipoDocto.HeaderText = "TipoDocto"
        Me.ColTipoDocto.MinimumWidth = 6
        Me.ColTipoDocto.Name = "ColTipoDocto"
        Me.ColTipoDocto.Width = 70
        'Col_dtFum
        Me.Col_dtFum.HeaderText = "Fum"
        Me.Col_dtFum.MinimumWidth = 6
        Me.Col_dtFum.Name = "Col_dtFum"
        Me.Col_dtFum.Width = 120
        'ColId_Usuario
        Me.ColId_Usuario.HeaderText = "Id_Usuario"
        Me.ColId_Usuario.MinimumWidth = 6
        Me.ColId_Usuario.Name = "ColId_Usuario"
        Me.ColId_Usuario.Width = 80
        'ColCliente
        Me.ColCliente.HeaderText = "Cliente"
        Me.ColCliente.MinimumWidth = 6
        Me.ColCliente.Name = "ColCliente"
        Me.ColCliente.Visible = False
        Me.ColCliente.Width = 125
        'frmEdoCuentaCliente
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1132, 482)
        Me.Controls.Add(Me.SSTab)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmEdoCuentaCliente"
        Me.Text = "Estado de Cuenta General de Cliente"
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.SSTab.ResumeLayout(False)
        Me.TabConsulta.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FrameConsultas As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents BtnBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents txtNombreCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Private WithEvents CmdSalir As System.Windows.Forms.Button
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Private WithEvents CmdReporte As System.Windows.Forms.Button
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents DpFechaIni As System.Windows.Forms.DateTimePicker
    Private WithEvents BtnExporta_a_Excel As System.Windows.Forms.Button
    Private WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents SSTab As System.Windows.Forms.TabControl
    Friend WithEvents TabConsulta As System.Windows.Forms.TabPage
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Public WithEvents txtRfcCliente As System.Windows.Forms.TextBox
    Friend WithEvents TxtEstatusCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefonoCliente As System.Windows.Forms.TextBox
    Friend WithEvents TxtCelularCliente As System.Windows.Forms.TextBox
    Friend WithEvents TxtSaldoFinal As System.Windows.Forms.TextBox
    Friend WithEvents TxtSaldoVencido As System.Windows.Forms.TextBox
    Friend WithEvents TxtSaldoInicial As System.Windows.Forms.TextBox
    Friend WithEvents TxtLimiteCredito As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents CmdLimpiar As System.Windows.Forms.Button
    Friend WithEvents TxtSaldoPorAplicar As System.Windows.Forms.TextBox
    Friend WithEvents CmbTipoaMostrar As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ChkHistorial As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CboMoneda As System.Windows.Forms.ComboBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtbandera As System.Windows.Forms.TextBox
    Friend WithEvents CboSucursalConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtSuc As System.Windows.Forms.TextBox
    Friend WithEvents Reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument
    Friend WithEvents ColAplicar As DataGridViewButtonColumn
    Friend WithEvents Col_dtFecha As DataGridViewTextBoxColumn
    Friend WithEvents ColCve_Documento As DataGridViewTextBoxColumn
    Friend WithEvents Col_deCargo As DataGridViewTextBoxColumn
    Friend WithEvents Col_deAbono As DataGridViewTextBoxColumn
    Friend WithEvents Col_deSaldo As DataGridViewTextBoxColumn
    Friend WithEvents ColConcepto As DataGridViewTextBoxColumn
    Friend WithEvents ColReferencia As DataGridViewTextBoxColumn
    Friend WithEvents Col_dtFechaVence As DataGridViewTextBoxColumn
    Friend WithEvents Col_deSaldoVencido As DataGridViewTextBoxColumn
    Friend WithEvents Col_deSaldoMovto As DataGridViewTextBoxColumn
    Friend WithEvents ColDiasVence As DataGridViewTextBoxColumn
    Friend WithEvents Col_deSubtotal As DataGridViewTextBoxColumn
    Friend WithEvents Col_deImpIva As DataGridViewTextBoxColumn
    Friend WithEvents Col_deDescuento As DataGridViewTextBoxColumn
    Friend WithEvents Col_deImporte As DataGridViewTextBoxColumn
    Friend WithEvents ColCveDocto As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoDocto As DataGridViewTextBoxColumn
    Friend WithEvents Col_dtFum As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As DataGridViewTextBoxColumn
    Friend WithEvents ColCliente As DataGridViewTextBoxColumn
End Class
