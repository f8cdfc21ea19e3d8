Partial Class frmProyeccionCob
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProyeccionCob))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ListaImagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.TabDetalle = New System.Windows.Forms.TabPage()
        Me.GridDet = New System.Windows.Forms.DataGridView()
        Me.Id_Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Saldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Proyectado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.DpFechaCaptura = New System.Windows.Forms.DateTimePicker()
        Me.cmdExportarXLS2 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblEtiqueta = New System.Windows.Forms.Label()
        Me.gp1 = New System.Windows.Forms.GroupBox()
        Me.TxtFiltroNombre = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TxtClienteConsulta = New System.Windows.Forms.TextBox()
        Me.BtnBuscaProv = New System.Windows.Forms.Button()
        Me.txtNombreClienteConsulta = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CboMes = New System.Windows.Forms.ComboBox()
        Me.CboEjercicio = New System.Windows.Forms.ComboBox()
        Me.lblSaldoTotal = New System.Windows.Forms.Label()
        Me.lblNumRegistro = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CboSucursal = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtMovimiento = New System.Windows.Forms.TextBox()
        Me.SStab = New System.Windows.Forms.TabControl()
        Me.TabGeneral = New System.Windows.Forms.TabPage()
        Me.GridGral = New System.Windows.Forms.DataGridView()
        Me.ColMovimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEjercicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSaldoTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSaldoProyectado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFum1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Usuario1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CboMesConsulta = New System.Windows.Forms.ComboBox()
        Me.CboEjercicioConsulta = New System.Windows.Forms.ComboBox()
        Me.CboSucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.FrameAcciones = New System.Windows.Forms.GroupBox()
        Me.cmdActualizar = New System.Windows.Forms.Button()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.cmdExportar = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.cmdConsultar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.TabComentarios = New System.Windows.Forms.TabPage()
        Me.pnlAplicar = New System.Windows.Forms.Panel()
        Me.dtpFechaProyDoc = New System.Windows.Forms.DateTimePicker()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.btnCierraPnlAplica = New System.Windows.Forms.Button()
        Me.txtSaldoAplicar = New System.Windows.Forms.TextBox()
        Me.btnAplicaProyDoc = New System.Windows.Forms.Button()
        Me.lblDoctoProy = New System.Windows.Forms.Label()
        Me.txtPnlComentarios = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtRow = New System.Windows.Forms.TextBox()
        Me.GridHistorial = New System.Windows.Forms.DataGridView()
        Me.ColSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoDocto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FechaVence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FechaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalDoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaldoDoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProyectadoDoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FechaCompromiso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Observ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CveDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrmDatos = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtComentarios = New System.Windows.Forms.TextBox()
        Me.DtpProyPago = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblPorProyectar = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtSaldoProyectadoDoctos = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSaldoDoctos = New System.Windows.Forms.Label()
        Me.txtNumRegDoctos = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.CmdRegresar = New System.Windows.Forms.Button()
        Me.cmdProyectar = New System.Windows.Forms.Button()
        Me.txtCveDocumento = New System.Windows.Forms.TextBox()
        Me.TxtNombreCliente = New System.Windows.Forms.TextBox()
        Me.TxtIdCliente = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabDetalle.SuspendLayout()
        CType(Me.GridDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameConsultas.SuspendLayout()
        Me.gp1.SuspendLayout()
        Me.SStab.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        CType(Me.GridGral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.FrameAcciones.SuspendLayout()
        Me.TabComentarios.SuspendLayout()
        Me.pnlAplicar.SuspendLayout()
        CType(Me.GridHistorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrmDatos.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListaImagenes
        '
        Me.ListaImagenes.ImageStream = CType(resources.GetObject("ListaImagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ListaImagenes.TransparentColor = System.Drawing.Color.Transparent
        Me.ListaImagenes.Images.SetKeyName(0, "LlamdaSaliente.png")
        Me.ListaImagenes.Images.SetKeyName(1, "Cargo.jpg")
        Me.ListaImagenes.Images.SetKeyName(2, "bank.png")
        '
        'TabDetalle
        '
        Me.TabDetalle.Controls.Add(Me.GridDet)
        Me.TabDetalle.Controls.Add(Me.FrameConsultas)
        Me.TabDetalle.Location = New System.Drawing.Point(4, 25)
        Me.TabDetalle.Margin = New System.Windows.Forms.Padding(4)
        Me.TabDetalle.Name = "TabDetalle"
        Me.TabDetalle.Size = New System.Drawing.Size(1349, 633)
        Me.TabDetalle.TabIndex = 5
        Me.TabDetalle.Text = "Detallado por Sucursal"
        Me.TabDetalle.UseVisualStyleBackColor = True
        '
        'GridDet
        '
        Me.GridDet.AllowUserToAddRows = False
        Me.GridDet.AllowUserToDeleteRows = False
        Me.GridDet.BackgroundColor = System.Drawing.Color.White
        Me.GridDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridDet.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridDet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GridDet.ColumnHeadersHeight = 29
        Me.GridDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GridDet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Id_Cliente, Me.Nombre, Me.Total, Me.Saldo, Me.Proyectado})
        Me.GridDet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridDet.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridDet.EnableHeadersVisualStyles = False
        Me.GridDet.GridColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.GridDet.Location = New System.Drawing.Point(0, 101)
        Me.GridDet.Margin = New System.Windows.Forms.Padding(4)
        Me.GridDet.Name = "GridDet"
        Me.GridDet.ReadOnly = True
        Me.GridDet.RowHeadersVisible = False
        Me.GridDet.RowHeadersWidth = 51
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial Narrow", 10.8!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridDet.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.GridDet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridDet.Size = New System.Drawing.Size(1349, 532)
        Me.GridDet.TabIndex = 0
        '
        'Id_Cliente
        '
        Me.Id_Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Id_Cliente.HeaderText = "Id Cliente"
        Me.Id_Cliente.MinimumWidth = 6
        Me.Id_Cliente.Name = "Id_Cliente"
        Me.Id_Cliente.ReadOnly = True
        Me.Id_Cliente.Width = 106
        '
        'Nombre
        '
        Me.Nombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Nombre.HeaderText = "Nombre"
        Me.Nombre.MaxInputLength = 70000
        Me.Nombre.MinimumWidth = 6
        Me.Nombre.Name = "Nombre"
        Me.Nombre.ReadOnly = True
        Me.Nombre.Width = 95
        '
        'Total
        '
        Me.Total.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Total.HeaderText = "Total"
        Me.Total.MinimumWidth = 6
        Me.Total.Name = "Total"
        Me.Total.ReadOnly = True
        Me.Total.Width = 73
        '
        'Saldo
        '
        Me.Saldo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Saldo.HeaderText = "Saldo"
        Me.Saldo.MinimumWidth = 6
        Me.Saldo.Name = "Saldo"
        Me.Saldo.ReadOnly = True
        Me.Saldo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Saldo.Width = 78
        '
        'Proyectado
        '
        Me.Proyectado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Proyectado.HeaderText = "Proyectado"
        Me.Proyectado.MinimumWidth = 6
        Me.Proyectado.Name = "Proyectado"
        Me.Proyectado.ReadOnly = True
        Me.Proyectado.Width = 120
        '
        'FrameConsultas
        '
        Me.FrameConsultas.BackColor = System.Drawing.Color.White
        Me.FrameConsultas.Controls.Add(Me.CmdCancela)
        Me.FrameConsultas.Controls.Add(Me.CmdAceptar)
        Me.FrameConsultas.Controls.Add(Me.DpFechaCaptura)
        Me.FrameConsultas.Controls.Add(Me.cmdExportarXLS2)
        Me.FrameConsultas.Controls.Add(Me.Label11)
        Me.FrameConsultas.Controls.Add(Me.Label23)
        Me.FrameConsultas.Controls.Add(Me.Label24)
        Me.FrameConsultas.Controls.Add(Me.lblEtiqueta)
        Me.FrameConsultas.Controls.Add(Me.gp1)
        Me.FrameConsultas.Controls.Add(Me.Label22)
        Me.FrameConsultas.Controls.Add(Me.Label21)
        Me.FrameConsultas.Controls.Add(Me.CboMes)
        Me.FrameConsultas.Controls.Add(Me.CboEjercicio)
        Me.FrameConsultas.Controls.Add(Me.lblSaldoTotal)
        Me.FrameConsultas.Controls.Add(Me.lblNumRegistro)
        Me.FrameConsultas.Controls.Add(Me.Label7)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Controls.Add(Me.CboSucursal)
        Me.FrameConsultas.Controls.Add(Me.Label47)
        Me.FrameConsultas.Controls.Add(Me.txtMovimiento)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameConsultas.Location = New System.Drawing.Point(0, 0)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.Size = New System.Drawing.Size(1349, 101)
        Me.FrameConsultas.TabIndex = 16
        Me.FrameConsultas.TabStop = False
        '
        'CmdCancela
        '
        Me.CmdCancela.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.CmdCancela.FlatAppearance.BorderSize = 0
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancela.ForeColor = System.Drawing.Color.White
        Me.CmdCancela.Location = New System.Drawing.Point(1215, 28)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(130, 37)
        Me.CmdCancela.TabIndex = 583
        Me.CmdCancela.Text = "Regresar"
        Me.CmdCancela.UseVisualStyleBackColor = False
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.CmdAceptar.FlatAppearance.BorderSize = 0
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.ForeColor = System.Drawing.Color.White
        Me.CmdAceptar.Location = New System.Drawing.Point(1079, 27)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(130, 37)
        Me.CmdAceptar.TabIndex = 582
        Me.CmdAceptar.Text = "Crear"
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'DpFechaCaptura
        '
        Me.DpFechaCaptura.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.DpFechaCaptura.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaCaptura.Location = New System.Drawing.Point(1144, 79)
        Me.DpFechaCaptura.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaCaptura.Name = "DpFechaCaptura"
        Me.DpFechaCaptura.Size = New System.Drawing.Size(125, 28)
        Me.DpFechaCaptura.TabIndex = 562
        Me.DpFechaCaptura.Visible = False
        '
        'cmdExportarXLS2
        '
        Me.cmdExportarXLS2.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.cmdExportarXLS2.FlatAppearance.BorderSize = 0
        Me.cmdExportarXLS2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExportarXLS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExportarXLS2.ForeColor = System.Drawing.Color.White
        Me.cmdExportarXLS2.Location = New System.Drawing.Point(946, 27)
        Me.cmdExportarXLS2.Name = "cmdExportarXLS2"
        Me.cmdExportarXLS2.Size = New System.Drawing.Size(130, 37)
        Me.cmdExportarXLS2.TabIndex = 581
        Me.cmdExportarXLS2.Text = "Exportar XLS"
        Me.cmdExportarXLS2.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label11.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label11.Location = New System.Drawing.Point(1024, 81)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(134, 24)
        Me.Label11.TabIndex = 566
        Me.Label11.Text = "Fecha Captura"
        Me.Label11.Visible = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Honeydew
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label23.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label23.Location = New System.Drawing.Point(744, 49)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(164, 27)
        Me.Label23.TabIndex = 580
        Me.Label23.Text = "0"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label24.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label24.Location = New System.Drawing.Point(747, 21)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(158, 24)
        Me.Label24.TabIndex = 579
        Me.Label24.Text = "Saldo Proyectado"
        '
        'lblEtiqueta
        '
        Me.lblEtiqueta.AutoSize = True
        Me.lblEtiqueta.BackColor = System.Drawing.Color.Transparent
        Me.lblEtiqueta.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblEtiqueta.Location = New System.Drawing.Point(501, 0)
        Me.lblEtiqueta.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEtiqueta.Name = "lblEtiqueta"
        Me.lblEtiqueta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta.Size = New System.Drawing.Size(0, 17)
        Me.lblEtiqueta.TabIndex = 578
        '
        'gp1
        '
        Me.gp1.Controls.Add(Me.TxtFiltroNombre)
        Me.gp1.Controls.Add(Me.Label58)
        Me.gp1.Controls.Add(Me.TxtClienteConsulta)
        Me.gp1.Controls.Add(Me.BtnBuscaProv)
        Me.gp1.Controls.Add(Me.txtNombreClienteConsulta)
        Me.gp1.Controls.Add(Me.Label19)
        Me.gp1.Location = New System.Drawing.Point(3, 107)
        Me.gp1.Name = "gp1"
        Me.gp1.Size = New System.Drawing.Size(284, 83)
        Me.gp1.TabIndex = 577
        Me.gp1.TabStop = False
        Me.gp1.Visible = False
        '
        'TxtFiltroNombre
        '
        Me.TxtFiltroNombre.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtFiltroNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltroNombre.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltroNombre.Location = New System.Drawing.Point(126, 20)
        Me.TxtFiltroNombre.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtFiltroNombre.Name = "TxtFiltroNombre"
        Me.TxtFiltroNombre.Size = New System.Drawing.Size(365, 24)
        Me.TxtFiltroNombre.TabIndex = 2
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label58.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label58.Location = New System.Drawing.Point(3, 52)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(55, 17)
        Me.Label58.TabIndex = 16
        Me.Label58.Text = "Cliente"
        '
        'TxtClienteConsulta
        '
        Me.TxtClienteConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtClienteConsulta.Location = New System.Drawing.Point(126, 49)
        Me.TxtClienteConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtClienteConsulta.MaxLength = 7
        Me.TxtClienteConsulta.Name = "TxtClienteConsulta"
        Me.TxtClienteConsulta.Size = New System.Drawing.Size(85, 22)
        Me.TxtClienteConsulta.TabIndex = 3
        Me.TxtClienteConsulta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnBuscaProv
        '
        Me.BtnBuscaProv.Image = CType(resources.GetObject("BtnBuscaProv.Image"), System.Drawing.Image)
        Me.BtnBuscaProv.Location = New System.Drawing.Point(218, 47)
        Me.BtnBuscaProv.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBuscaProv.Name = "BtnBuscaProv"
        Me.BtnBuscaProv.Size = New System.Drawing.Size(28, 28)
        Me.BtnBuscaProv.TabIndex = 4
        Me.BtnBuscaProv.UseVisualStyleBackColor = True
        '
        'txtNombreClienteConsulta
        '
        Me.txtNombreClienteConsulta.BackColor = System.Drawing.Color.White
        Me.txtNombreClienteConsulta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreClienteConsulta.Enabled = False
        Me.txtNombreClienteConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreClienteConsulta.Location = New System.Drawing.Point(248, 49)
        Me.txtNombreClienteConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNombreClienteConsulta.Name = "txtNombreClienteConsulta"
        Me.txtNombreClienteConsulta.Size = New System.Drawing.Size(243, 24)
        Me.txtNombreClienteConsulta.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label19.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label19.Location = New System.Drawing.Point(3, 24)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(109, 17)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "Nombre o RFC"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label22.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label22.Location = New System.Drawing.Point(248, 55)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 24)
        Me.Label22.TabIndex = 574
        Me.Label22.Text = "Mes"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label21.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label21.Location = New System.Drawing.Point(8, 56)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(83, 24)
        Me.Label21.TabIndex = 573
        Me.Label21.Text = "Ejercicio"
        '
        'CboMes
        '
        Me.CboMes.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboMes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMes.FormattingEnabled = True
        Me.CboMes.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.CboMes.Location = New System.Drawing.Point(300, 53)
        Me.CboMes.Margin = New System.Windows.Forms.Padding(4)
        Me.CboMes.Name = "CboMes"
        Me.CboMes.Size = New System.Drawing.Size(65, 25)
        Me.CboMes.TabIndex = 572
        '
        'CboEjercicio
        '
        Me.CboEjercicio.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboEjercicio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboEjercicio.FormattingEnabled = True
        Me.CboEjercicio.Location = New System.Drawing.Point(131, 53)
        Me.CboEjercicio.Margin = New System.Windows.Forms.Padding(4)
        Me.CboEjercicio.MaxLength = 4
        Me.CboEjercicio.Name = "CboEjercicio"
        Me.CboEjercicio.Size = New System.Drawing.Size(112, 25)
        Me.CboEjercicio.TabIndex = 571
        '
        'lblSaldoTotal
        '
        Me.lblSaldoTotal.BackColor = System.Drawing.Color.MistyRose
        Me.lblSaldoTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaldoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.lblSaldoTotal.ForeColor = System.Drawing.Color.Maroon
        Me.lblSaldoTotal.Location = New System.Drawing.Point(572, 50)
        Me.lblSaldoTotal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSaldoTotal.Name = "lblSaldoTotal"
        Me.lblSaldoTotal.Size = New System.Drawing.Size(164, 27)
        Me.lblSaldoTotal.TabIndex = 560
        Me.lblSaldoTotal.Text = "0"
        Me.lblSaldoTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNumRegistro
        '
        Me.lblNumRegistro.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNumRegistro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNumRegistro.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.lblNumRegistro.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblNumRegistro.Location = New System.Drawing.Point(400, 50)
        Me.lblNumRegistro.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNumRegistro.Name = "lblNumRegistro"
        Me.lblNumRegistro.Size = New System.Drawing.Size(164, 26)
        Me.lblNumRegistro.TabIndex = 559
        Me.lblNumRegistro.Text = "0"
        Me.lblNumRegistro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Maroon
        Me.Label7.Location = New System.Drawing.Point(589, 21)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 24)
        Me.Label7.TabIndex = 558
        Me.Label7.Text = "Saldo Total "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label6.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label6.Location = New System.Drawing.Point(406, 21)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(134, 24)
        Me.Label6.TabIndex = 556
        Me.Label6.Text = "Num Registros"
        '
        'CboSucursal
        '
        Me.CboSucursal.BackColor = System.Drawing.Color.White
        Me.CboSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSucursal.FormattingEnabled = True
        Me.CboSucursal.Items.AddRange(New Object() {"TODAS"})
        Me.CboSucursal.Location = New System.Drawing.Point(132, 20)
        Me.CboSucursal.Margin = New System.Windows.Forms.Padding(4)
        Me.CboSucursal.Name = "CboSucursal"
        Me.CboSucursal.Size = New System.Drawing.Size(248, 25)
        Me.CboSucursal.TabIndex = 553
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label47.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label47.Location = New System.Drawing.Point(9, 20)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(83, 24)
        Me.Label47.TabIndex = 554
        Me.Label47.Text = "Sucursal"
        '
        'txtMovimiento
        '
        Me.txtMovimiento.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMovimiento.Location = New System.Drawing.Point(1216, 13)
        Me.txtMovimiento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMovimiento.MaxLength = 7
        Me.txtMovimiento.Name = "txtMovimiento"
        Me.txtMovimiento.Size = New System.Drawing.Size(129, 22)
        Me.txtMovimiento.TabIndex = 570
        Me.txtMovimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMovimiento.Visible = False
        '
        'SStab
        '
        Me.SStab.Controls.Add(Me.TabGeneral)
        Me.SStab.Controls.Add(Me.TabDetalle)
        Me.SStab.Controls.Add(Me.TabComentarios)
        Me.SStab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SStab.Location = New System.Drawing.Point(0, 0)
        Me.SStab.Margin = New System.Windows.Forms.Padding(4)
        Me.SStab.Name = "SStab"
        Me.SStab.SelectedIndex = 0
        Me.SStab.Size = New System.Drawing.Size(1357, 662)
        Me.SStab.TabIndex = 11
        '
        'TabGeneral
        '
        Me.TabGeneral.Controls.Add(Me.GridGral)
        Me.TabGeneral.Controls.Add(Me.GroupBox1)
        Me.TabGeneral.Controls.Add(Me.FrameAcciones)
        Me.TabGeneral.Location = New System.Drawing.Point(4, 25)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGeneral.Size = New System.Drawing.Size(1349, 633)
        Me.TabGeneral.TabIndex = 6
        Me.TabGeneral.Text = "General"
        Me.TabGeneral.UseVisualStyleBackColor = True
        '
        'GridGral
        '
        Me.GridGral.AllowUserToAddRows = False
        Me.GridGral.AllowUserToDeleteRows = False
        Me.GridGral.BackgroundColor = System.Drawing.Color.White
        Me.GridGral.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridGral.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridGral.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GridGral.ColumnHeadersHeight = 29
        Me.GridGral.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GridGral.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMovimiento, Me.ColSucursal, Me.ColEjercicio, Me.ColPeriodo, Me.ColEstatus, Me.ColSaldoTotal, Me.ColSaldoProyectado, Me.ColFum1, Me.ColId_Usuario1})
        Me.GridGral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridGral.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridGral.EnableHeadersVisualStyles = False
        Me.GridGral.GridColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.GridGral.Location = New System.Drawing.Point(3, 138)
        Me.GridGral.Margin = New System.Windows.Forms.Padding(4)
        Me.GridGral.Name = "GridGral"
        Me.GridGral.ReadOnly = True
        Me.GridGral.RowHeadersVisible = False
        Me.GridGral.RowHeadersWidth = 51
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial Narrow", 10.8!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridGral.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.GridGral.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridGral.Size = New System.Drawing.Size(1343, 492)
        Me.GridGral.TabIndex = 572
        '
        'ColMovimiento
        '
        Me.ColMovimiento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMovimiento.HeaderText = "Movimiento"
        Me.ColMovimiento.MinimumWidth = 6
        Me.ColMovimiento.Name = "ColMovimiento"
        Me.ColMovimiento.ReadOnly = True
        Me.ColMovimiento.Width = 121
        '
        'ColSucursal
        '
        Me.ColSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSucursal.HeaderText = "Sucursal"
        Me.ColSucursal.MaxInputLength = 70000
        Me.ColSucursal.MinimumWidth = 6
        Me.ColSucursal.Name = "ColSucursal"
        Me.ColSucursal.ReadOnly = True
        Me.ColSucursal.Width = 102
        '
        'ColEjercicio
        '
        Me.ColEjercicio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEjercicio.HeaderText = "Ejercicio"
        Me.ColEjercicio.MinimumWidth = 6
        Me.ColEjercicio.Name = "ColEjercicio"
        Me.ColEjercicio.ReadOnly = True
        Me.ColEjercicio.Width = 101
        '
        'ColPeriodo
        '
        Me.ColPeriodo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPeriodo.HeaderText = "Periodo"
        Me.ColPeriodo.MinimumWidth = 6
        Me.ColPeriodo.Name = "ColPeriodo"
        Me.ColPeriodo.ReadOnly = True
        Me.ColPeriodo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPeriodo.Width = 93
        '
        'ColEstatus
        '
        Me.ColEstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.MinimumWidth = 6
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.ReadOnly = True
        Me.ColEstatus.Width = 93
        '
        'ColSaldoTotal
        '
        Me.ColSaldoTotal.HeaderText = "Saldo"
        Me.ColSaldoTotal.MinimumWidth = 6
        Me.ColSaldoTotal.Name = "ColSaldoTotal"
        Me.ColSaldoTotal.ReadOnly = True
        Me.ColSaldoTotal.Width = 125
        '
        'ColSaldoProyectado
        '
        Me.ColSaldoProyectado.HeaderText = "Proyectado"
        Me.ColSaldoProyectado.MinimumWidth = 6
        Me.ColSaldoProyectado.Name = "ColSaldoProyectado"
        Me.ColSaldoProyectado.ReadOnly = True
        Me.ColSaldoProyectado.Width = 125
        '
        'ColFum1
        '
        Me.ColFum1.HeaderText = "Fum"
        Me.ColFum1.MinimumWidth = 6
        Me.ColFum1.Name = "ColFum1"
        Me.ColFum1.ReadOnly = True
        Me.ColFum1.Width = 125
        '
        'ColId_Usuario1
        '
        Me.ColId_Usuario1.HeaderText = "Id_Usuario"
        Me.ColId_Usuario1.MinimumWidth = 6
        Me.ColId_Usuario1.Name = "ColId_Usuario1"
        Me.ColId_Usuario1.ReadOnly = True
        Me.ColId_Usuario1.Width = 125
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Barra)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.CboMesConsulta)
        Me.GroupBox1.Controls.Add(Me.CboEjercicioConsulta)
        Me.GroupBox1.Controls.Add(Me.CboSucursalConsulta)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(3, 62)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(1343, 76)
        Me.GroupBox1.TabIndex = 567
        Me.GroupBox1.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(523, 24)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 17)
        Me.Label15.TabIndex = 569
        Me.Label15.Text = "Mes"
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(481, 61)
        Me.Barra.Margin = New System.Windows.Forms.Padding(4)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(462, 10)
        Me.Barra.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(346, 24)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 17)
        Me.Label10.TabIndex = 568
        Me.Label10.Text = "Ejercicio"
        '
        'CboMesConsulta
        '
        Me.CboMesConsulta.BackColor = System.Drawing.Color.White
        Me.CboMesConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMesConsulta.FormattingEnabled = True
        Me.CboMesConsulta.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.CboMesConsulta.Location = New System.Drawing.Point(557, 21)
        Me.CboMesConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboMesConsulta.Name = "CboMesConsulta"
        Me.CboMesConsulta.Size = New System.Drawing.Size(65, 25)
        Me.CboMesConsulta.TabIndex = 567
        '
        'CboEjercicioConsulta
        '
        Me.CboEjercicioConsulta.BackColor = System.Drawing.Color.White
        Me.CboEjercicioConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboEjercicioConsulta.FormattingEnabled = True
        Me.CboEjercicioConsulta.Location = New System.Drawing.Point(422, 21)
        Me.CboEjercicioConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboEjercicioConsulta.MaxLength = 4
        Me.CboEjercicioConsulta.Name = "CboEjercicioConsulta"
        Me.CboEjercicioConsulta.Size = New System.Drawing.Size(100, 25)
        Me.CboEjercicioConsulta.TabIndex = 566
        '
        'CboSucursalConsulta
        '
        Me.CboSucursalConsulta.BackColor = System.Drawing.Color.White
        Me.CboSucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursalConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSucursalConsulta.FormattingEnabled = True
        Me.CboSucursalConsulta.Items.AddRange(New Object() {"TODAS"})
        Me.CboSucursalConsulta.Location = New System.Drawing.Point(85, 18)
        Me.CboSucursalConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboSucursalConsulta.Name = "CboSucursalConsulta"
        Me.CboSucursalConsulta.Size = New System.Drawing.Size(248, 25)
        Me.CboSucursalConsulta.TabIndex = 551
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 21)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 17)
        Me.Label8.TabIndex = 552
        Me.Label8.Text = "Sucursal"
        '
        'FrameAcciones
        '
        Me.FrameAcciones.Controls.Add(Me.cmdActualizar)
        Me.FrameAcciones.Controls.Add(Me.cmd_Salir)
        Me.FrameAcciones.Controls.Add(Me.cmdExportar)
        Me.FrameAcciones.Controls.Add(Me.cmdEliminar)
        Me.FrameAcciones.Controls.Add(Me.cmdRefrescar)
        Me.FrameAcciones.Controls.Add(Me.cmdConsultar)
        Me.FrameAcciones.Controls.Add(Me.cmdModificar)
        Me.FrameAcciones.Controls.Add(Me.cmdNuevo)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameAcciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FrameAcciones.Location = New System.Drawing.Point(3, 3)
        Me.FrameAcciones.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameAcciones.Size = New System.Drawing.Size(1343, 59)
        Me.FrameAcciones.TabIndex = 565
        Me.FrameAcciones.TabStop = False
        '
        'cmdActualizar
        '
        Me.cmdActualizar.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.cmdActualizar.FlatAppearance.BorderSize = 0
        Me.cmdActualizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdActualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdActualizar.ForeColor = System.Drawing.Color.White
        Me.cmdActualizar.Location = New System.Drawing.Point(747, 15)
        Me.cmdActualizar.Name = "cmdActualizar"
        Me.cmdActualizar.Size = New System.Drawing.Size(130, 37)
        Me.cmdActualizar.TabIndex = 573
        Me.cmdActualizar.Text = "Actualizar"
        Me.cmdActualizar.UseVisualStyleBackColor = False
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.cmd_Salir.FlatAppearance.BorderSize = 0
        Me.cmd_Salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Salir.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Salir.ForeColor = System.Drawing.Color.White
        Me.cmd_Salir.Location = New System.Drawing.Point(1194, 15)
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.Size = New System.Drawing.Size(130, 37)
        Me.cmd_Salir.TabIndex = 572
        Me.cmd_Salir.Text = "Salir"
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'cmdExportar
        '
        Me.cmdExportar.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.cmdExportar.FlatAppearance.BorderSize = 0
        Me.cmdExportar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExportar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExportar.ForeColor = System.Drawing.Color.White
        Me.cmdExportar.Location = New System.Drawing.Point(1019, 15)
        Me.cmdExportar.Name = "cmdExportar"
        Me.cmdExportar.Size = New System.Drawing.Size(130, 37)
        Me.cmdExportar.TabIndex = 571
        Me.cmdExportar.Text = "Exportar XLS"
        Me.cmdExportar.UseVisualStyleBackColor = False
        '
        'cmdEliminar
        '
        Me.cmdEliminar.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.cmdEliminar.FlatAppearance.BorderSize = 0
        Me.cmdEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEliminar.ForeColor = System.Drawing.Color.White
        Me.cmdEliminar.Location = New System.Drawing.Point(324, 10)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(98, 37)
        Me.cmdEliminar.TabIndex = 56
        Me.cmdEliminar.Text = "Cancelar"
        Me.cmdEliminar.UseVisualStyleBackColor = False
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.cmdRefrescar.FlatAppearance.BorderSize = 0
        Me.cmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefrescar.ForeColor = System.Drawing.Color.White
        Me.cmdRefrescar.Location = New System.Drawing.Point(883, 15)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(130, 37)
        Me.cmdRefrescar.TabIndex = 570
        Me.cmdRefrescar.Text = "Mostrar"
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'cmdConsultar
        '
        Me.cmdConsultar.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.cmdConsultar.FlatAppearance.BorderSize = 0
        Me.cmdConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConsultar.ForeColor = System.Drawing.Color.White
        Me.cmdConsultar.Location = New System.Drawing.Point(220, 10)
        Me.cmdConsultar.Name = "cmdConsultar"
        Me.cmdConsultar.Size = New System.Drawing.Size(98, 37)
        Me.cmdConsultar.TabIndex = 55
        Me.cmdConsultar.Text = "Consultar"
        Me.cmdConsultar.UseVisualStyleBackColor = False
        '
        'cmdModificar
        '
        Me.cmdModificar.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.cmdModificar.FlatAppearance.BorderSize = 0
        Me.cmdModificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificar.ForeColor = System.Drawing.Color.White
        Me.cmdModificar.Location = New System.Drawing.Point(116, 10)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(98, 37)
        Me.cmdModificar.TabIndex = 54
        Me.cmdModificar.Text = "Modificar"
        Me.cmdModificar.UseVisualStyleBackColor = False
        '
        'cmdNuevo
        '
        Me.cmdNuevo.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.cmdNuevo.FlatAppearance.BorderSize = 0
        Me.cmdNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNuevo.ForeColor = System.Drawing.Color.White
        Me.cmdNuevo.Location = New System.Drawing.Point(12, 10)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(98, 37)
        Me.cmdNuevo.TabIndex = 53
        Me.cmdNuevo.Text = "Nuevo"
        Me.cmdNuevo.UseVisualStyleBackColor = False
        '
        'TabComentarios
        '
        Me.TabComentarios.BackColor = System.Drawing.Color.White
        Me.TabComentarios.Controls.Add(Me.pnlAplicar)
        Me.TabComentarios.Controls.Add(Me.GridHistorial)
        Me.TabComentarios.Controls.Add(Me.FrmDatos)
        Me.TabComentarios.Location = New System.Drawing.Point(4, 25)
        Me.TabComentarios.Margin = New System.Windows.Forms.Padding(4)
        Me.TabComentarios.Name = "TabComentarios"
        Me.TabComentarios.Padding = New System.Windows.Forms.Padding(4)
        Me.TabComentarios.Size = New System.Drawing.Size(1349, 633)
        Me.TabComentarios.TabIndex = 4
        Me.TabComentarios.Text = "Informacion Detallada del Cliente"
        '
        'pnlAplicar
        '
        Me.pnlAplicar.BackColor = System.Drawing.Color.LightCyan
        Me.pnlAplicar.Controls.Add(Me.dtpFechaProyDoc)
        Me.pnlAplicar.Controls.Add(Me.Label30)
        Me.pnlAplicar.Controls.Add(Me.btnCierraPnlAplica)
        Me.pnlAplicar.Controls.Add(Me.txtSaldoAplicar)
        Me.pnlAplicar.Controls.Add(Me.btnAplicaProyDoc)
        Me.pnlAplicar.Controls.Add(Me.lblDoctoProy)
        Me.pnlAplicar.Controls.Add(Me.txtPnlComentarios)
        Me.pnlAplicar.Controls.Add(Me.Label27)
        Me.pnlAplicar.Controls.Add(Me.Label28)
        Me.pnlAplicar.Controls.Add(Me.Label29)
        Me.pnlAplicar.Controls.Add(Me.txtRow)
        Me.pnlAplicar.Location = New System.Drawing.Point(372, 149)
        Me.pnlAplicar.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlAplicar.Name = "pnlAplicar"
        Me.pnlAplicar.Size = New System.Drawing.Size(622, 305)
        Me.pnlAplicar.TabIndex = 460
        Me.pnlAplicar.Visible = False
        '
        'dtpFechaProyDoc
        '
        Me.dtpFechaProyDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.dtpFechaProyDoc.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaProyDoc.Location = New System.Drawing.Point(456, 31)
        Me.dtpFechaProyDoc.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaProyDoc.Name = "dtpFechaProyDoc"
        Me.dtpFechaProyDoc.Size = New System.Drawing.Size(131, 26)
        Me.dtpFechaProyDoc.TabIndex = 594
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label30.Location = New System.Drawing.Point(276, 88)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(86, 20)
        Me.Label30.TabIndex = 600
        Me.Label30.Text = "Proyectar:"
        '
        'btnCierraPnlAplica
        '
        Me.btnCierraPnlAplica.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.btnCierraPnlAplica.FlatAppearance.BorderSize = 0
        Me.btnCierraPnlAplica.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCierraPnlAplica.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCierraPnlAplica.ForeColor = System.Drawing.Color.White
        Me.btnCierraPnlAplica.Location = New System.Drawing.Point(447, 230)
        Me.btnCierraPnlAplica.Name = "btnCierraPnlAplica"
        Me.btnCierraPnlAplica.Size = New System.Drawing.Size(130, 37)
        Me.btnCierraPnlAplica.TabIndex = 596
        Me.btnCierraPnlAplica.Text = "Cancelar"
        Me.btnCierraPnlAplica.UseVisualStyleBackColor = False
        '
        'txtSaldoAplicar
        '
        Me.txtSaldoAplicar.BackColor = System.Drawing.Color.White
        Me.txtSaldoAplicar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.txtSaldoAplicar.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtSaldoAplicar.Location = New System.Drawing.Point(417, 85)
        Me.txtSaldoAplicar.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSaldoAplicar.Name = "txtSaldoAplicar"
        Me.txtSaldoAplicar.Size = New System.Drawing.Size(172, 28)
        Me.txtSaldoAplicar.TabIndex = 478
        Me.txtSaldoAplicar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnAplicaProyDoc
        '
        Me.btnAplicaProyDoc.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.btnAplicaProyDoc.FlatAppearance.BorderSize = 0
        Me.btnAplicaProyDoc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAplicaProyDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAplicaProyDoc.ForeColor = System.Drawing.Color.White
        Me.btnAplicaProyDoc.Location = New System.Drawing.Point(447, 139)
        Me.btnAplicaProyDoc.Name = "btnAplicaProyDoc"
        Me.btnAplicaProyDoc.Size = New System.Drawing.Size(130, 60)
        Me.btnAplicaProyDoc.TabIndex = 595
        Me.btnAplicaProyDoc.Text = "Proyectar"
        Me.btnAplicaProyDoc.UseVisualStyleBackColor = False
        '
        'lblDoctoProy
        '
        Me.lblDoctoProy.AutoSize = True
        Me.lblDoctoProy.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.lblDoctoProy.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblDoctoProy.Location = New System.Drawing.Point(53, 84)
        Me.lblDoctoProy.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDoctoProy.Name = "lblDoctoProy"
        Me.lblDoctoProy.Size = New System.Drawing.Size(114, 24)
        Me.lblDoctoProy.TabIndex = 599
        Me.lblDoctoProy.Text = "FACTURA 1"
        '
        'txtPnlComentarios
        '
        Me.txtPnlComentarios.BackColor = System.Drawing.Color.White
        Me.txtPnlComentarios.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPnlComentarios.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPnlComentarios.Location = New System.Drawing.Point(49, 133)
        Me.txtPnlComentarios.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPnlComentarios.MaxLength = 0
        Me.txtPnlComentarios.Multiline = True
        Me.txtPnlComentarios.Name = "txtPnlComentarios"
        Me.txtPnlComentarios.Size = New System.Drawing.Size(391, 134)
        Me.txtPnlComentarios.TabIndex = 555
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label27.Location = New System.Drawing.Point(396, 88)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(21, 21)
        Me.Label27.TabIndex = 479
        Me.Label27.Text = "$"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label28.Location = New System.Drawing.Point(266, 31)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(160, 20)
        Me.Label28.TabIndex = 597
        Me.Label28.Text = "Fecha Compromiso:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label29.Location = New System.Drawing.Point(53, 34)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(100, 20)
        Me.Label29.TabIndex = 598
        Me.Label29.Text = "Documento:"
        '
        'txtRow
        '
        Me.txtRow.BackColor = System.Drawing.Color.White
        Me.txtRow.Enabled = False
        Me.txtRow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRow.Location = New System.Drawing.Point(372, 206)
        Me.txtRow.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRow.Name = "txtRow"
        Me.txtRow.Size = New System.Drawing.Size(79, 24)
        Me.txtRow.TabIndex = 483
        Me.txtRow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRow.Visible = False
        '
        'GridHistorial
        '
        Me.GridHistorial.AllowUserToAddRows = False
        Me.GridHistorial.AllowUserToDeleteRows = False
        Me.GridHistorial.BackgroundColor = System.Drawing.Color.White
        Me.GridHistorial.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridHistorial.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridHistorial.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.GridHistorial.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridHistorial.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSelect, Me.Fecha, Me.TipoDocto, Me.Documento, Me.FechaVence, Me.DV, Me.FechaPago, Me.Rep, Me.TotalDoc, Me.SaldoDoc, Me.ProyectadoDoc, Me.FechaCompromiso, Me.Observ, Me.CveDocumento})
        Me.GridHistorial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridHistorial.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.GridHistorial.EnableHeadersVisualStyles = False
        Me.GridHistorial.GridColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.GridHistorial.Location = New System.Drawing.Point(4, 141)
        Me.GridHistorial.Margin = New System.Windows.Forms.Padding(4)
        Me.GridHistorial.Name = "GridHistorial"
        Me.GridHistorial.RowHeadersVisible = False
        Me.GridHistorial.RowHeadersWidth = 51
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial Narrow", 10.8!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridHistorial.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.GridHistorial.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridHistorial.Size = New System.Drawing.Size(1341, 488)
        Me.GridHistorial.TabIndex = 459
        '
        'ColSelect
        '
        Me.ColSelect.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSelect.HeaderText = ""
        Me.ColSelect.MinimumWidth = 6
        Me.ColSelect.Name = "ColSelect"
        Me.ColSelect.Width = 6
        '
        'Fecha
        '
        Me.Fecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Fecha.HeaderText = "Fecha"
        Me.Fecha.MinimumWidth = 6
        Me.Fecha.Name = "Fecha"
        Me.Fecha.Width = 82
        '
        'TipoDocto
        '
        Me.TipoDocto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TipoDocto.HeaderText = "Tipo"
        Me.TipoDocto.MinimumWidth = 6
        Me.TipoDocto.Name = "TipoDocto"
        Me.TipoDocto.Visible = False
        '
        'Documento
        '
        Me.Documento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Documento.HeaderText = "Documento"
        Me.Documento.MinimumWidth = 6
        Me.Documento.Name = "Documento"
        Me.Documento.Width = 122
        '
        'FechaVence
        '
        Me.FechaVence.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.FechaVence.HeaderText = "Fecha Vence"
        Me.FechaVence.MinimumWidth = 6
        Me.FechaVence.Name = "FechaVence"
        Me.FechaVence.Width = 123
        '
        'DV
        '
        Me.DV.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DV.HeaderText = "DV"
        Me.DV.MinimumWidth = 6
        Me.DV.Name = "DV"
        Me.DV.Width = 60
        '
        'FechaPago
        '
        Me.FechaPago.HeaderText = "Fecha Pago"
        Me.FechaPago.MinimumWidth = 6
        Me.FechaPago.Name = "FechaPago"
        Me.FechaPago.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FechaPago.Width = 125
        '
        'Rep
        '
        Me.Rep.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Rep.HeaderText = "# Rep"
        Me.Rep.MinimumWidth = 6
        Me.Rep.Name = "Rep"
        Me.Rep.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Rep.Width = 74
        '
        'TotalDoc
        '
        Me.TotalDoc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TotalDoc.HeaderText = "Total"
        Me.TotalDoc.MinimumWidth = 6
        Me.TotalDoc.Name = "TotalDoc"
        Me.TotalDoc.Width = 73
        '
        'SaldoDoc
        '
        Me.SaldoDoc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.SaldoDoc.HeaderText = "Saldo"
        Me.SaldoDoc.MinimumWidth = 6
        Me.SaldoDoc.Name = "SaldoDoc"
        Me.SaldoDoc.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SaldoDoc.Width = 78
        '
        'ProyectadoDoc
        '
        Me.ProyectadoDoc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ProyectadoDoc.HeaderText = "Proyectado"
        Me.ProyectadoDoc.MinimumWidth = 6
        Me.ProyectadoDoc.Name = "ProyectadoDoc"
        Me.ProyectadoDoc.Width = 120
        '
        'FechaCompromiso
        '
        Me.FechaCompromiso.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.FechaCompromiso.HeaderText = "Copromiso Pago"
        Me.FechaCompromiso.MinimumWidth = 6
        Me.FechaCompromiso.Name = "FechaCompromiso"
        Me.FechaCompromiso.Width = 146
        '
        'Observ
        '
        Me.Observ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Observ.HeaderText = "Observ."
        Me.Observ.MinimumWidth = 6
        Me.Observ.Name = "Observ"
        Me.Observ.Width = 94
        '
        'CveDocumento
        '
        Me.CveDocumento.HeaderText = "CveDocumento"
        Me.CveDocumento.MinimumWidth = 6
        Me.CveDocumento.Name = "CveDocumento"
        Me.CveDocumento.Visible = False
        Me.CveDocumento.Width = 125
        '
        'FrmDatos
        '
        Me.FrmDatos.BackColor = System.Drawing.Color.White
        Me.FrmDatos.Controls.Add(Me.Label18)
        Me.FrmDatos.Controls.Add(Me.txtComentarios)
        Me.FrmDatos.Controls.Add(Me.DtpProyPago)
        Me.FrmDatos.Controls.Add(Me.Label12)
        Me.FrmDatos.Controls.Add(Me.lblPorProyectar)
        Me.FrmDatos.Controls.Add(Me.Label16)
        Me.FrmDatos.Controls.Add(Me.txtSaldoProyectadoDoctos)
        Me.FrmDatos.Controls.Add(Me.Label14)
        Me.FrmDatos.Controls.Add(Me.txtSaldoDoctos)
        Me.FrmDatos.Controls.Add(Me.txtNumRegDoctos)
        Me.FrmDatos.Controls.Add(Me.Label20)
        Me.FrmDatos.Controls.Add(Me.Label25)
        Me.FrmDatos.Controls.Add(Me.CmdRegresar)
        Me.FrmDatos.Controls.Add(Me.cmdProyectar)
        Me.FrmDatos.Controls.Add(Me.txtCveDocumento)
        Me.FrmDatos.Controls.Add(Me.TxtNombreCliente)
        Me.FrmDatos.Controls.Add(Me.TxtIdCliente)
        Me.FrmDatos.Controls.Add(Me.Label13)
        Me.FrmDatos.Controls.Add(Me.Label9)
        Me.FrmDatos.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrmDatos.Location = New System.Drawing.Point(4, 4)
        Me.FrmDatos.Margin = New System.Windows.Forms.Padding(4)
        Me.FrmDatos.Name = "FrmDatos"
        Me.FrmDatos.Padding = New System.Windows.Forms.Padding(4)
        Me.FrmDatos.Size = New System.Drawing.Size(1341, 137)
        Me.FrmDatos.TabIndex = 458
        Me.FrmDatos.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label18.Location = New System.Drawing.Point(364, 46)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(160, 20)
        Me.Label18.TabIndex = 594
        Me.Label18.Text = "Fecha Compromiso:"
        '
        'txtComentarios
        '
        Me.txtComentarios.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtComentarios.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtComentarios.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentarios.Location = New System.Drawing.Point(131, 77)
        Me.txtComentarios.Margin = New System.Windows.Forms.Padding(4)
        Me.txtComentarios.MaxLength = 0
        Me.txtComentarios.Multiline = True
        Me.txtComentarios.Name = "txtComentarios"
        Me.txtComentarios.Size = New System.Drawing.Size(539, 52)
        Me.txtComentarios.TabIndex = 486
        '
        'DtpProyPago
        '
        Me.DtpProyPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.DtpProyPago.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpProyPago.Location = New System.Drawing.Point(537, 44)
        Me.DtpProyPago.Margin = New System.Windows.Forms.Padding(4)
        Me.DtpProyPago.Name = "DtpProyPago"
        Me.DtpProyPago.Size = New System.Drawing.Size(131, 26)
        Me.DtpProyPago.TabIndex = 593
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label12.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label12.Location = New System.Drawing.Point(678, 89)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(164, 26)
        Me.Label12.TabIndex = 592
        Me.Label12.Text = "0"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPorProyectar
        '
        Me.lblPorProyectar.BackColor = System.Drawing.Color.Azure
        Me.lblPorProyectar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPorProyectar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.lblPorProyectar.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblPorProyectar.Location = New System.Drawing.Point(1020, 88)
        Me.lblPorProyectar.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPorProyectar.Name = "lblPorProyectar"
        Me.lblPorProyectar.Size = New System.Drawing.Size(164, 27)
        Me.lblPorProyectar.TabIndex = 591
        Me.lblPorProyectar.Text = "0"
        Me.lblPorProyectar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label16.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label16.Location = New System.Drawing.Point(1036, 65)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(123, 24)
        Me.Label16.TabIndex = 590
        Me.Label16.Text = "Por Proyectar"
        '
        'txtSaldoProyectadoDoctos
        '
        Me.txtSaldoProyectadoDoctos.BackColor = System.Drawing.Color.Honeydew
        Me.txtSaldoProyectadoDoctos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSaldoProyectadoDoctos.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.txtSaldoProyectadoDoctos.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtSaldoProyectadoDoctos.Location = New System.Drawing.Point(1020, 38)
        Me.txtSaldoProyectadoDoctos.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtSaldoProyectadoDoctos.Name = "txtSaldoProyectadoDoctos"
        Me.txtSaldoProyectadoDoctos.Size = New System.Drawing.Size(164, 27)
        Me.txtSaldoProyectadoDoctos.TabIndex = 589
        Me.txtSaldoProyectadoDoctos.Text = "0"
        Me.txtSaldoProyectadoDoctos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label14.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label14.Location = New System.Drawing.Point(1023, 10)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(158, 24)
        Me.Label14.TabIndex = 588
        Me.Label14.Text = "Saldo Proyectado"
        '
        'txtSaldoDoctos
        '
        Me.txtSaldoDoctos.BackColor = System.Drawing.Color.MistyRose
        Me.txtSaldoDoctos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSaldoDoctos.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.txtSaldoDoctos.ForeColor = System.Drawing.Color.Maroon
        Me.txtSaldoDoctos.Location = New System.Drawing.Point(848, 39)
        Me.txtSaldoDoctos.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtSaldoDoctos.Name = "txtSaldoDoctos"
        Me.txtSaldoDoctos.Size = New System.Drawing.Size(164, 27)
        Me.txtSaldoDoctos.TabIndex = 587
        Me.txtSaldoDoctos.Text = "0"
        Me.txtSaldoDoctos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNumRegDoctos
        '
        Me.txtNumRegDoctos.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNumRegDoctos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNumRegDoctos.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.txtNumRegDoctos.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtNumRegDoctos.Location = New System.Drawing.Point(676, 39)
        Me.txtNumRegDoctos.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtNumRegDoctos.Name = "txtNumRegDoctos"
        Me.txtNumRegDoctos.Size = New System.Drawing.Size(164, 26)
        Me.txtNumRegDoctos.TabIndex = 586
        Me.txtNumRegDoctos.Text = "0"
        Me.txtNumRegDoctos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label20.ForeColor = System.Drawing.Color.Maroon
        Me.Label20.Location = New System.Drawing.Point(865, 10)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(109, 24)
        Me.Label20.TabIndex = 585
        Me.Label20.Text = "Saldo Total "
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label25.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label25.Location = New System.Drawing.Point(682, 10)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(134, 24)
        Me.Label25.TabIndex = 584
        Me.Label25.Text = "Num Registros"
        '
        'CmdRegresar
        '
        Me.CmdRegresar.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.CmdRegresar.FlatAppearance.BorderSize = 0
        Me.CmdRegresar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRegresar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRegresar.ForeColor = System.Drawing.Color.White
        Me.CmdRegresar.Location = New System.Drawing.Point(1191, 82)
        Me.CmdRegresar.Name = "CmdRegresar"
        Me.CmdRegresar.Size = New System.Drawing.Size(130, 37)
        Me.CmdRegresar.TabIndex = 583
        Me.CmdRegresar.Text = "Regresar"
        Me.CmdRegresar.UseVisualStyleBackColor = False
        '
        'cmdProyectar
        '
        Me.cmdProyectar.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.cmdProyectar.FlatAppearance.BorderSize = 0
        Me.cmdProyectar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdProyectar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProyectar.ForeColor = System.Drawing.Color.White
        Me.cmdProyectar.Location = New System.Drawing.Point(1191, 16)
        Me.cmdProyectar.Name = "cmdProyectar"
        Me.cmdProyectar.Size = New System.Drawing.Size(130, 60)
        Me.cmdProyectar.TabIndex = 582
        Me.cmdProyectar.Text = "Proyectar"
        Me.cmdProyectar.UseVisualStyleBackColor = False
        '
        'txtCveDocumento
        '
        Me.txtCveDocumento.BackColor = System.Drawing.Color.White
        Me.txtCveDocumento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCveDocumento.Enabled = False
        Me.txtCveDocumento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCveDocumento.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtCveDocumento.Location = New System.Drawing.Point(131, 106)
        Me.txtCveDocumento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCveDocumento.MaxLength = 0
        Me.txtCveDocumento.Name = "txtCveDocumento"
        Me.txtCveDocumento.Size = New System.Drawing.Size(129, 24)
        Me.txtCveDocumento.TabIndex = 554
        Me.txtCveDocumento.Visible = False
        '
        'TxtNombreCliente
        '
        Me.TxtNombreCliente.BackColor = System.Drawing.Color.White
        Me.TxtNombreCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreCliente.Enabled = False
        Me.TxtNombreCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreCliente.ForeColor = System.Drawing.Color.DarkGreen
        Me.TxtNombreCliente.Location = New System.Drawing.Point(259, 10)
        Me.TxtNombreCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtNombreCliente.MaxLength = 0
        Me.TxtNombreCliente.Name = "TxtNombreCliente"
        Me.TxtNombreCliente.Size = New System.Drawing.Size(411, 24)
        Me.TxtNombreCliente.TabIndex = 483
        '
        'TxtIdCliente
        '
        Me.TxtIdCliente.BackColor = System.Drawing.Color.White
        Me.TxtIdCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtIdCliente.Enabled = False
        Me.TxtIdCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIdCliente.ForeColor = System.Drawing.Color.DarkGreen
        Me.TxtIdCliente.Location = New System.Drawing.Point(131, 10)
        Me.TxtIdCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtIdCliente.MaxLength = 0
        Me.TxtIdCliente.Name = "TxtIdCliente"
        Me.TxtIdCliente.Size = New System.Drawing.Size(119, 24)
        Me.TxtIdCliente.TabIndex = 480
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label13.Location = New System.Drawing.Point(5, 76)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(109, 20)
        Me.Label13.TabIndex = 482
        Me.Label13.Text = "Comentarios:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label9.Location = New System.Drawing.Point(13, 14)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 20)
        Me.Label9.TabIndex = 481
        Me.Label9.Text = "ID Cliente:"
        '
        'frmProyeccionCob
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1357, 662)
        Me.Controls.Add(Me.SStab)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmProyeccionCob"
        Me.Text = "Reprogramacion de Pago de Facturas"
        Me.TabDetalle.ResumeLayout(False)
        CType(Me.GridDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.gp1.ResumeLayout(False)
        Me.gp1.PerformLayout()
        Me.SStab.ResumeLayout(False)
        Me.TabGeneral.ResumeLayout(False)
        CType(Me.GridGral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.FrameAcciones.ResumeLayout(False)
        Me.TabComentarios.ResumeLayout(False)
        Me.pnlAplicar.ResumeLayout(False)
        Me.pnlAplicar.PerformLayout()
        CType(Me.GridHistorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrmDatos.ResumeLayout(False)
        Me.FrmDatos.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
