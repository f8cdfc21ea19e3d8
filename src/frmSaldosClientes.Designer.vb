<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaldosClientes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSaldosClientes))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabConsulta = New System.Windows.Forms.TabPage()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.CboSucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.CboMoneda = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboOrdenConsulta = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ChkSoloConSaldo = New System.Windows.Forms.RadioButton()
        Me.ChkTodosLosClientes = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BtnBuscarCliente = New System.Windows.Forms.Button()
        Me.txtNombreCliente = New System.Windows.Forms.TextBox()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.CboTipoClientesConsulta = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.CmdReporte = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.CboPeriodosConsulta = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstadoCuenta = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deSaldoxAplicar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deSaldoNormal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deSaldoVencido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deValor1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deValor2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deValor3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deValor4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deValor5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SSTab.SuspendLayout()
        Me.TabConsulta.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabConsulta)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1045, 460)
        Me.SSTab.TabIndex = 14
        '
        'TabConsulta
        '
        Me.TabConsulta.Controls.Add(Me.FrameConsultas)
        Me.TabConsulta.Controls.Add(Me.Grid)
        Me.TabConsulta.Location = New System.Drawing.Point(4, 25)
        Me.TabConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabConsulta.Name = "TabConsulta"
        Me.TabConsulta.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabConsulta.Size = New System.Drawing.Size(1037, 431)
        Me.TabConsulta.TabIndex = 0
        Me.TabConsulta.Text = "Consulta de Informacion"
        Me.TabConsulta.UseVisualStyleBackColor = True
        '
        'FrameConsultas
        '
        Me.FrameConsultas.Controls.Add(Me.CboSucursalConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label47)
        Me.FrameConsultas.Controls.Add(Me.CboMoneda)
        Me.FrameConsultas.Controls.Add(Me.Label3)
        Me.FrameConsultas.Controls.Add(Me.CboOrdenConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label2)
        Me.FrameConsultas.Controls.Add(Me.ChkSoloConSaldo)
        Me.FrameConsultas.Controls.Add(Me.ChkTodosLosClientes)
        Me.FrameConsultas.Controls.Add(Me.Label12)
        Me.FrameConsultas.Controls.Add(Me.BtnBuscarCliente)
        Me.FrameConsultas.Controls.Add(Me.txtNombreCliente)
        Me.FrameConsultas.Controls.Add(Me.txtCliente)
        Me.FrameConsultas.Controls.Add(Me.CmdSalir)
        Me.FrameConsultas.Controls.Add(Me.CboTipoClientesConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label1)
        Me.FrameConsultas.Controls.Add(Me.Barra)
        Me.FrameConsultas.Controls.Add(Me.CmdReporte)
        Me.FrameConsultas.Controls.Add(Me.Label14)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFin)
        Me.FrameConsultas.Controls.Add(Me.BtnExporta_a_Excel)
        Me.FrameConsultas.Controls.Add(Me.CboPeriodosConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(4, 276)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameConsultas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConsultas.Size = New System.Drawing.Size(1029, 151)
        Me.FrameConsultas.TabIndex = 2
        Me.FrameConsultas.TabStop = False
        '
        'CboSucursalConsulta
        '
        Me.CboSucursalConsulta.BackColor = System.Drawing.Color.White
        Me.CboSucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursalConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSucursalConsulta.FormattingEnabled = True
        Me.CboSucursalConsulta.Items.AddRange(New Object() {"TODAS"})
        Me.CboSucursalConsulta.Location = New System.Drawing.Point(87, 28)
        Me.CboSucursalConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboSucursalConsulta.Name = "CboSucursalConsulta"
        Me.CboSucursalConsulta.Size = New System.Drawing.Size(248, 25)
        Me.CboSucursalConsulta.TabIndex = 553
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(3, 32)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(68, 17)
        Me.Label47.TabIndex = 554
        Me.Label47.Text = "Sucursal :"
        '
        'CboMoneda
        '
        Me.CboMoneda.BackColor = System.Drawing.Color.Khaki
        Me.CboMoneda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMoneda.FormattingEnabled = True
        Me.CboMoneda.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CboMoneda.Items.AddRange(New Object() {"PESOS", "DOLARES"})
        Me.CboMoneda.Location = New System.Drawing.Point(344, 118)
        Me.CboMoneda.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboMoneda.MaxLength = 20
        Me.CboMoneda.Name = "CboMoneda"
        Me.CboMoneda.Size = New System.Drawing.Size(165, 25)
        Me.CboMoneda.TabIndex = 506
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(389, 95)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(56, 17)
        Me.Label3.TabIndex = 467
        Me.Label3.Text = "Moneda"
        '
        'CboOrdenConsulta
        '
        Me.CboOrdenConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboOrdenConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOrdenConsulta.FormattingEnabled = True
        Me.CboOrdenConsulta.Items.AddRange(New Object() {"CLIENTE", "NOMBRE"})
        Me.CboOrdenConsulta.Location = New System.Drawing.Point(835, 15)
        Me.CboOrdenConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboOrdenConsulta.MaxLength = 20
        Me.CboOrdenConsulta.Name = "CboOrdenConsulta"
        Me.CboOrdenConsulta.Size = New System.Drawing.Size(183, 24)
        Me.CboOrdenConsulta.TabIndex = 466
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(675, 21)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(142, 17)
        Me.Label2.TabIndex = 465
        Me.Label2.Text = "Ordenar Clientes Por :"
        '
        'ChkSoloConSaldo
        '
        Me.ChkSoloConSaldo.AutoSize = True
        Me.ChkSoloConSaldo.Checked = True
        Me.ChkSoloConSaldo.Location = New System.Drawing.Point(225, 0)
        Me.ChkSoloConSaldo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ChkSoloConSaldo.Name = "ChkSoloConSaldo"
        Me.ChkSoloConSaldo.Size = New System.Drawing.Size(183, 21)
        Me.ChkSoloConSaldo.TabIndex = 464
        Me.ChkSoloConSaldo.TabStop = True
        Me.ChkSoloConSaldo.Text = "Solo Clientes Saldo <> 0"
        Me.ChkSoloConSaldo.UseVisualStyleBackColor = True
        '
        'ChkTodosLosClientes
        '
        Me.ChkTodosLosClientes.AutoSize = True
        Me.ChkTodosLosClientes.Location = New System.Drawing.Point(12, 0)
        Me.ChkTodosLosClientes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ChkTodosLosClientes.Name = "ChkTodosLosClientes"
        Me.ChkTodosLosClientes.Size = New System.Drawing.Size(202, 21)
        Me.ChkTodosLosClientes.TabIndex = 463
        Me.ChkTodosLosClientes.TabStop = True
        Me.ChkTodosLosClientes.Text = "Mostrar Todos Los Clientes"
        Me.ChkTodosLosClientes.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 65)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 17)
        Me.Label12.TabIndex = 462
        Me.Label12.Text = "Cliente :"
        '
        'BtnBuscarCliente
        '
        Me.BtnBuscarCliente.Image = CType(resources.GetObject("BtnBuscarCliente.Image"), System.Drawing.Image)
        Me.BtnBuscarCliente.Location = New System.Drawing.Point(169, 60)
        Me.BtnBuscarCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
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
        Me.txtNombreCliente.Location = New System.Drawing.Point(200, 62)
        Me.txtNombreCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtNombreCliente.Name = "txtNombreCliente"
        Me.txtNombreCliente.Size = New System.Drawing.Size(347, 24)
        Me.txtNombreCliente.TabIndex = 461
        '
        'txtCliente
        '
        Me.txtCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Location = New System.Drawing.Point(84, 62)
        Me.txtCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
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
        Me.CmdSalir.Location = New System.Drawing.Point(905, 90)
        Me.CmdSalir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(113, 55)
        Me.CmdSalir.TabIndex = 458
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'CboTipoClientesConsulta
        '
        Me.CboTipoClientesConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboTipoClientesConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoClientesConsulta.FormattingEnabled = True
        Me.CboTipoClientesConsulta.Items.AddRange(New Object() {"TODOS"})
        Me.CboTipoClientesConsulta.Location = New System.Drawing.Point(9, 118)
        Me.CboTipoClientesConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboTipoClientesConsulta.MaxLength = 20
        Me.CboTipoClientesConsulta.Name = "CboTipoClientesConsulta"
        Me.CboTipoClientesConsulta.Size = New System.Drawing.Size(179, 24)
        Me.CboTipoClientesConsulta.TabIndex = 456
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(11, 94)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(118, 17)
        Me.Label1.TabIndex = 457
        Me.Label1.Text = "Tipos de Clientes :"
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(568, 0)
        Me.Barra.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(448, 12)
        Me.Barra.TabIndex = 455
        '
        'CmdReporte
        '
        Me.CmdReporte.BackColor = System.Drawing.Color.White
        Me.CmdReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdReporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdReporte.Image = CType(resources.GetObject("CmdReporte.Image"), System.Drawing.Image)
        Me.CmdReporte.Location = New System.Drawing.Point(671, 90)
        Me.CmdReporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdReporte.Name = "CmdReporte"
        Me.CmdReporte.Size = New System.Drawing.Size(113, 55)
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
        Me.Label14.Location = New System.Drawing.Point(349, 32)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(65, 17)
        Me.Label14.TabIndex = 453
        Me.Label14.Text = "A Fecha :"
        Me.Label14.Visible = False
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(437, 28)
        Me.DpFechaFin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(125, 22)
        Me.DpFechaFin.TabIndex = 451
        Me.DpFechaFin.Visible = False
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
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(788, 90)
        Me.BtnExporta_a_Excel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(113, 55)
        Me.BtnExporta_a_Excel.TabIndex = 449
        Me.BtnExporta_a_Excel.Text = "&Exportar Excel"
        Me.BtnExporta_a_Excel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExporta_a_Excel.UseVisualStyleBackColor = False
        '
        'CboPeriodosConsulta
        '
        Me.CboPeriodosConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboPeriodosConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPeriodosConsulta.FormattingEnabled = True
        Me.CboPeriodosConsulta.Items.AddRange(New Object() {"SEMANAL", "DECENAL", "QUINCENAL", "MENSUAL"})
        Me.CboPeriodosConsulta.Location = New System.Drawing.Point(196, 118)
        Me.CboPeriodosConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboPeriodosConsulta.MaxLength = 20
        Me.CboPeriodosConsulta.Name = "CboPeriodosConsulta"
        Me.CboPeriodosConsulta.Size = New System.Drawing.Size(139, 24)
        Me.CboPeriodosConsulta.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(196, 95)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(130, 17)
        Me.Label6.TabIndex = 82
        Me.Label6.Text = "Periodos de Cobro :"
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
        Me.cmdRefrescar.Location = New System.Drawing.Point(555, 90)
        Me.cmdRefrescar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(113, 55)
        Me.cmdRefrescar.TabIndex = 9
        Me.cmdRefrescar.Text = "&Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSucursal, Me.ColEstadoCuenta, Me.ColCliente, Me.ColNombreCliente, Me.Col_deSaldoxAplicar, Me.Col_deSaldo, Me.Col_deSaldoNormal, Me.Col_deSaldoVencido, Me.Col_deValor1, Me.Col_deValor2, Me.Col_deValor3, Me.Col_deValor4, Me.Col_deValor5})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(4, 4)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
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
        Me.Grid.Size = New System.Drawing.Size(1029, 251)
        Me.Grid.TabIndex = 1
        '
        'ColSucursal
        '
        Me.ColSucursal.HeaderText = "Sucursal"
        Me.ColSucursal.MinimumWidth = 6
        Me.ColSucursal.Name = "ColSucursal"
        Me.ColSucursal.Width = 125
        '
        'ColEstadoCuenta
        '
        Me.ColEstadoCuenta.HeaderText = "EdoCta"
        Me.ColEstadoCuenta.MinimumWidth = 6
        Me.ColEstadoCuenta.Name = "ColEstadoCuenta"
        Me.ColEstadoCuenta.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColEstadoCuenta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColEstadoCuenta.Width = 50
        '
        'ColCliente
        '
        Me.ColCliente.HeaderText = "Cliente"
        Me.ColCliente.MinimumWidth = 6
        Me.ColCliente.Name = "ColCliente"
        Me.ColCliente.Width = 45
        '
        'ColNombreCliente
        '
        Me.ColNombreCliente.HeaderText = "Nombre del Cliente"
        Me.ColNombreCliente.MinimumWidth = 6
        Me.ColNombreCliente.Name = "ColNombreCliente"
        Me.ColNombreCliente.Width = 220
        '
        'Col_deSaldoxAplicar
        '
        Me.Col_deSaldoxAplicar.HeaderText = "SaldoxAplicar"
        Me.Col_deSaldoxAplicar.MinimumWidth = 6
        Me.Col_deSaldoxAplicar.Name = "Col_deSaldoxAplicar"
        Me.Col_deSaldoxAplicar.Width = 85
        '
        'Col_deSaldo
        '
        Me.Col_deSaldo.HeaderText = "Saldo_Total"
        Me.Col_deSaldo.MinimumWidth = 6
        Me.Col_deSaldo.Name = "Col_deSaldo"
        Me.Col_deSaldo.Width = 85
        '
        'Col_deSaldoNormal
        '
        Me.Col_deSaldoNormal.HeaderText = "Saldo_Normal"
        Me.Col_deSaldoNormal.MinimumWidth = 6
        Me.Col_deSaldoNormal.Name = "Col_deSaldoNormal"
        Me.Col_deSaldoNormal.Width = 85
        '
        'Col_deSaldoVencido
        '
        Me.Col_deSaldoVencido.HeaderText = "Saldo_Venc"
        Me.Col_deSaldoVencido.MinimumWidth = 6
        Me.Col_deSaldoVencido.Name = "Col_deSaldoVencido"
        Me.Col_deSaldoVencido.Width = 85
        '
        'Col_deValor1
        '
        Me.Col_deValor1.HeaderText = "1 A 7"
        Me.Col_deValor1.MinimumWidth = 6
        Me.Col_deValor1.Name = "Col_deValor1"
        Me.Col_deValor1.Width = 85
        '
        'Col_deValor2
        '
        Me.Col_deValor2.HeaderText = "8 A 15"
        Me.Col_deValor2.MinimumWidth = 6
        Me.Col_deValor2.Name = "Col_deValor2"
        Me.Col_deValor2.Width = 85
        '
        'Col_deValor3
        '
        Me.Col_deValor3.HeaderText = "16 A 23 "
        Me.Col_deValor3.MinimumWidth = 6
        Me.Col_deValor3.Name = "Col_deValor3"
        Me.Col_deValor3.Width = 85
        '
        'Col_deValor4
        '
        Me.Col_deValor4.HeaderText = "24 A 31"
        Me.Col_deValor4.MinimumWidth = 6
        Me.Col_deValor4.Name = "Col_deValor4"
        Me.Col_deValor4.Width = 85
        '
        'Col_deValor5
        '
        Me.Col_deValor5.HeaderText = "31 y Mas"
        Me.Col_deValor5.MinimumWidth = 6
        Me.Col_deValor5.Name = "Col_deValor5"
        Me.Col_deValor5.Width = 85
        '
        'frmSaldosClientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1045, 464)
        Me.Controls.Add(Me.SSTab)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmSaldosClientes"
        Me.Text = "Consulta de Saldos de Clientes"
        Me.SSTab.ResumeLayout(False)
        Me.TabConsulta.ResumeLayout(False)
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SSTab As System.Windows.Forms.TabControl
    Friend WithEvents TabConsulta As System.Windows.Forms.TabPage
    Friend WithEvents FrameConsultas As System.Windows.Forms.GroupBox
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Private WithEvents CmdReporte As System.Windows.Forms.Button
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents DpFechaFin As System.Windows.Forms.DateTimePicker
    Private WithEvents BtnExporta_a_Excel As System.Windows.Forms.Button
    Friend WithEvents CboPeriodosConsulta As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Private WithEvents CmdSalir As System.Windows.Forms.Button
    Friend WithEvents CboTipoClientesConsulta As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents BtnBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents txtNombreCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents ChkSoloConSaldo As System.Windows.Forms.RadioButton
    Friend WithEvents ChkTodosLosClientes As System.Windows.Forms.RadioButton
    Friend WithEvents CboOrdenConsulta As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents CboSucursalConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents ColSucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEstadoCuenta As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deSaldoxAplicar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deSaldo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deSaldoNormal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deSaldoVencido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deValor1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deValor2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deValor3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deValor4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deValor5 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
