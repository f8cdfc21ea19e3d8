Partial Class frmDashObjetivosCobranza
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmDashObjetivosCobranza))
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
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
        Me.CboMoneda = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.lbSucursales = New System.Windows.Forms.ListBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.pnlDivPV = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.pnlContenedorGteVtas = New System.Windows.Forms.Panel()
        Me.pnlBarraGteVtas = New System.Windows.Forms.Panel()
        Me.lblPorObjGteVentas = New System.Windows.Forms.Label()
        Me.lblObjGteCobranza = New System.Windows.Forms.Label()
        Me.pnlContenedorDireccion = New System.Windows.Forms.Panel()
        Me.pnlBarraDireccion = New System.Windows.Forms.Panel()
        Me.pnlContenedorGteCob = New System.Windows.Forms.Panel()
        Me.pnlBarraGteCob = New System.Windows.Forms.Panel()
        Me.pnlContenedorAgente = New System.Windows.Forms.Panel()
        Me.pnlBarraAgente = New System.Windows.Forms.Panel()
        Me.pnlContenedorAdministrativa = New System.Windows.Forms.Panel()
        Me.pnlBarraAdministrativa = New System.Windows.Forms.Panel()
        Me.lblObjDireccion = New System.Windows.Forms.Label()
        Me.lblObjGteVtas = New System.Windows.Forms.Label()
        Me.lblObjAgente = New System.Windows.Forms.Label()
        Me.lblObjAdministrativa = New System.Windows.Forms.Label()
        Me.lblPorObjDireccion = New System.Windows.Forms.Label()
        Me.lblPorObjGteCobranza = New System.Windows.Forms.Label()
        Me.lblPorObjAgente = New System.Windows.Forms.Label()
        Me.lblPorObjAdministrativa = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lbl_V_PromDias = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblValV = New System.Windows.Forms.Label()
        Me.lbl_V_ObjMas45d = New System.Windows.Forms.Label()
        Me.lbl_V_Obj45d = New System.Windows.Forms.Label()
        Me.lbl_V_Obj30d = New System.Windows.Forms.Label()
        Me.lbl_V_Obj15d = New System.Windows.Forms.Label()
        Me.lbl_V_Obj7d = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lbl_V_PorMas45d = New System.Windows.Forms.Label()
        Me.lbl_V_Por45d = New System.Windows.Forms.Label()
        Me.lbl_V_Por30d = New System.Windows.Forms.Label()
        Me.lbl_V_Por15d = New System.Windows.Forms.Label()
        Me.lbl_V_Por7d = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.pnlContenedorV = New System.Windows.Forms.Panel()
        Me.pnlBarraV = New System.Windows.Forms.Panel()
        Me.txtCuentasSinReprogramar = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtCuentasReprogramadas = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCuentasVencidas = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCobranzaVencidaPendiente = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtPorcSCarteraV = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCobranzaVencidos = New System.Windows.Forms.TextBox()
        Me.txtObjetivosVencidos = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl_PV_PromDias = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblValPV = New System.Windows.Forms.Label()
        Me.lbl_PV_ObjMas45d = New System.Windows.Forms.Label()
        Me.lbl_PV_Obj45d = New System.Windows.Forms.Label()
        Me.lbl_PV_Obj30d = New System.Windows.Forms.Label()
        Me.lbl_PV_Obj15d = New System.Windows.Forms.Label()
        Me.lbl_PV_Obj7d = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lbl_PV_PorMas45d = New System.Windows.Forms.Label()
        Me.lbl_PV_Por45d = New System.Windows.Forms.Label()
        Me.lbl_PV_Por30d = New System.Windows.Forms.Label()
        Me.lbl_PV_Por15d = New System.Windows.Forms.Label()
        Me.lbl_PV_Por7d = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.pnlContenedorPV = New System.Windows.Forms.Panel()
        Me.pnlBarraPV = New System.Windows.Forms.Panel()
        Me.txtCuentasPorVencer = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtCobranzaPendiente = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPorcSCarteraPV = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCobranzaNormal = New System.Windows.Forms.TextBox()
        Me.txtObjetivosPorVencer = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlTotales_Gral = New System.Windows.Forms.Panel()
        Me.lblValEG = New System.Windows.Forms.Label()
        Me.pnlContenedorEG = New System.Windows.Forms.Panel()
        Me.pnlBarraEG = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.txtPorcentajeTotalCobrado = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtTotalCobradoVencido = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtTotalCobranza = New System.Windows.Forms.TextBox()
        Me.txtTotalObjetivos = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TBP_Base = New System.Windows.Forms.TableLayoutPanel()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.chkConsolidado = New System.Windows.Forms.CheckBox()
        Me.FrameConsultas.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlContenedorGteVtas.SuspendLayout()
        Me.pnlContenedorDireccion.SuspendLayout()
        Me.pnlContenedorGteCob.SuspendLayout()
        Me.pnlContenedorAgente.SuspendLayout()
        Me.pnlContenedorAdministrativa.SuspendLayout()
        Me.pnlContenedorV.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlContenedorPV.SuspendLayout()
        Me.pnlTotales_Gral.SuspendLayout()
        Me.pnlContenedorEG.SuspendLayout()
        Me.SSTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'FrameConsultas
        '
        Me.FrameConsultas.Controls.Add(Me.chkConsolidado)
        Me.FrameConsultas.Controls.Add(Me.ChkRegiones)
        Me.FrameConsultas.Controls.Add(Me.ChkSucursales)
        Me.FrameConsultas.Controls.Add(Me.ChkZonas)
        Me.FrameConsultas.Controls.Add(Me.lbCanales)
        Me.FrameConsultas.Controls.Add(Me.lbSegmentos)
        Me.FrameConsultas.Controls.Add(Me.lbRegion)
        Me.FrameConsultas.Controls.Add(Me.lbZonas)
        Me.FrameConsultas.Controls.Add(Me.ChkSegmentos)
        Me.FrameConsultas.Controls.Add(Me.ChkCanales)
        Me.FrameConsultas.Controls.Add(Me.CboMoneda)
        Me.FrameConsultas.Controls.Add(Me.Label1)
        Me.FrameConsultas.Controls.Add(Me.CmdSalir)
        Me.FrameConsultas.Controls.Add(Me.Label14)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFin)
        Me.FrameConsultas.Controls.Add(Me.DpFechaIni)
        Me.FrameConsultas.Controls.Add(Me.BtnExporta_a_Excel)
        Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
        Me.FrameConsultas.Controls.Add(Me.lbSucursales)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(4, 809)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConsultas.Size = New System.Drawing.Size(1400, 163)
        Me.FrameConsultas.TabIndex = 3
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
        'CboMoneda
        '
        Me.CboMoneda.BackColor = System.Drawing.Color.Khaki
        Me.CboMoneda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMoneda.FormattingEnabled = True
        Me.CboMoneda.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CboMoneda.Location = New System.Drawing.Point(683, 123)
        Me.CboMoneda.Margin = New System.Windows.Forms.Padding(4)
        Me.CboMoneda.MaxLength = 20
        Me.CboMoneda.Name = "CboMoneda"
        Me.CboMoneda.Size = New System.Drawing.Size(135, 25)
        Me.CboMoneda.TabIndex = 506
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(680, 102)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(56, 17)
        Me.Label1.TabIndex = 467
        Me.Label1.Text = "Moneda"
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(680, 13)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(71, 17)
        Me.Label6.TabIndex = 452
        Me.Label6.Text = "Fecha Ini :"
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
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(964, 96)
        Me.BtnExporta_a_Excel.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(114, 55)
        Me.BtnExporta_a_Excel.TabIndex = 449
        Me.BtnExporta_a_Excel.Text = "&Exportar Excel"
        Me.BtnExporta_a_Excel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExporta_a_Excel.UseVisualStyleBackColor = False
        Me.BtnExporta_a_Excel.Visible = False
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
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pnlDivPV)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.pnlTotales_Gral)
        Me.TabPage1.Controls.Add(Me.FrameConsultas)
        Me.TabPage1.Controls.Add(Me.TBP_Base)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1408, 976)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'pnlDivPV
        '
        Me.pnlDivPV.BackColor = System.Drawing.Color.Black
        Me.pnlDivPV.Location = New System.Drawing.Point(3, 226)
        Me.pnlDivPV.Name = "pnlDivPV"
        Me.pnlDivPV.Size = New System.Drawing.Size(689, 2)
        Me.pnlDivPV.TabIndex = 47
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.pnlContenedorGteVtas)
        Me.Panel2.Controls.Add(Me.lblPorObjGteVentas)
        Me.Panel2.Controls.Add(Me.lblObjGteCobranza)
        Me.Panel2.Controls.Add(Me.pnlContenedorDireccion)
        Me.Panel2.Controls.Add(Me.pnlContenedorGteCob)
        Me.Panel2.Controls.Add(Me.pnlContenedorAgente)
        Me.Panel2.Controls.Add(Me.pnlContenedorAdministrativa)
        Me.Panel2.Controls.Add(Me.lblObjDireccion)
        Me.Panel2.Controls.Add(Me.lblObjGteVtas)
        Me.Panel2.Controls.Add(Me.lblObjAgente)
        Me.Panel2.Controls.Add(Me.lblObjAdministrativa)
        Me.Panel2.Controls.Add(Me.lblPorObjDireccion)
        Me.Panel2.Controls.Add(Me.lblPorObjGteCobranza)
        Me.Panel2.Controls.Add(Me.lblPorObjAgente)
        Me.Panel2.Controls.Add(Me.lblPorObjAdministrativa)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.lbl_V_PromDias)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.lblValV)
        Me.Panel2.Controls.Add(Me.lbl_V_ObjMas45d)
        Me.Panel2.Controls.Add(Me.lbl_V_Obj45d)
        Me.Panel2.Controls.Add(Me.lbl_V_Obj30d)
        Me.Panel2.Controls.Add(Me.lbl_V_Obj15d)
        Me.Panel2.Controls.Add(Me.lbl_V_Obj7d)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.lbl_V_PorMas45d)
        Me.Panel2.Controls.Add(Me.lbl_V_Por45d)
        Me.Panel2.Controls.Add(Me.lbl_V_Por30d)
        Me.Panel2.Controls.Add(Me.lbl_V_Por15d)
        Me.Panel2.Controls.Add(Me.lbl_V_Por7d)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.pnlContenedorV)
        Me.Panel2.Controls.Add(Me.txtCuentasSinReprogramar)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.txtCuentasReprogramadas)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtCuentasVencidas)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txtCobranzaVencidaPendiente)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtPorcSCarteraV)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txtCobranzaVencidos)
        Me.Panel2.Controls.Add(Me.txtObjetivosVencidos)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(693, 161)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(689, 648)
        Me.Panel2.TabIndex = 6
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.Location = New System.Drawing.Point(1, 64)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(689, 2)
        Me.Panel3.TabIndex = 48
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 10.2!)
        Me.Label44.Location = New System.Drawing.Point(85, 490)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(156, 33)
        Me.Label44.TabIndex = 74
        Me.Label44.Text = "Gerente Ventas"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlContenedorGteVtas
        '
        Me.pnlContenedorGteVtas.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.pnlContenedorGteVtas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlContenedorGteVtas.Controls.Add(Me.pnlBarraGteVtas)
        Me.pnlContenedorGteVtas.Location = New System.Drawing.Point(262, 499)
        Me.pnlContenedorGteVtas.Name = "pnlContenedorGteVtas"
        Me.pnlContenedorGteVtas.Size = New System.Drawing.Size(140, 10)
        Me.pnlContenedorGteVtas.TabIndex = 72
        '
        'pnlBarraGteVtas
        '
        Me.pnlBarraGteVtas.BackColor = System.Drawing.Color.Red
        Me.pnlBarraGteVtas.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlBarraGteVtas.Location = New System.Drawing.Point(0, 0)
        Me.pnlBarraGteVtas.Name = "pnlBarraGteVtas"
        Me.pnlBarraGteVtas.Size = New System.Drawing.Size(70, 6)
        Me.pnlBarraGteVtas.TabIndex = 21
        '
        'lblPorObjGteVentas
        '
        Me.lblPorObjGteVentas.BackColor = System.Drawing.Color.White
        Me.lblPorObjGteVentas.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPorObjGteVentas.ForeColor = System.Drawing.Color.Black
        Me.lblPorObjGteVentas.Location = New System.Drawing.Point(378, 491)
        Me.lblPorObjGteVentas.Name = "lblPorObjGteVentas"
        Me.lblPorObjGteVentas.Size = New System.Drawing.Size(140, 23)
        Me.lblPorObjGteVentas.TabIndex = 73
        Me.lblPorObjGteVentas.Text = "50%"
        Me.lblPorObjGteVentas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblObjGteCobranza
        '
        Me.lblObjGteCobranza.BackColor = System.Drawing.Color.White
        Me.lblObjGteCobranza.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblObjGteCobranza.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObjGteCobranza.ForeColor = System.Drawing.Color.Black
        Me.lblObjGteCobranza.Location = New System.Drawing.Point(528, 520)
        Me.lblObjGteCobranza.Name = "lblObjGteCobranza"
        Me.lblObjGteCobranza.Size = New System.Drawing.Size(140, 23)
        Me.lblObjGteCobranza.TabIndex = 72
        Me.lblObjGteCobranza.Text = "120,000"
        Me.lblObjGteCobranza.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlContenedorDireccion
        '
        Me.pnlContenedorDireccion.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.pnlContenedorDireccion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlContenedorDireccion.Controls.Add(Me.pnlBarraDireccion)
        Me.pnlContenedorDireccion.Location = New System.Drawing.Point(261, 559)
        Me.pnlContenedorDireccion.Name = "pnlContenedorDireccion"
        Me.pnlContenedorDireccion.Size = New System.Drawing.Size(140, 10)
        Me.pnlContenedorDireccion.TabIndex = 71
        '
        'pnlBarraDireccion
        '
        Me.pnlBarraDireccion.BackColor = System.Drawing.Color.Red
        Me.pnlBarraDireccion.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlBarraDireccion.Location = New System.Drawing.Point(0, 0)
        Me.pnlBarraDireccion.Name = "pnlBarraDireccion"
        Me.pnlBarraDireccion.Size = New System.Drawing.Size(70, 6)
        Me.pnlBarraDireccion.TabIndex = 21
        '
        'pnlContenedorGteCob
        '
        Me.pnlContenedorGteCob.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.pnlContenedorGteCob.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlContenedorGteCob.Controls.Add(Me.pnlBarraGteCob)
        Me.pnlContenedorGteCob.Location = New System.Drawing.Point(261, 529)
        Me.pnlContenedorGteCob.Name = "pnlContenedorGteCob"
        Me.pnlContenedorGteCob.Size = New System.Drawing.Size(140, 10)
        Me.pnlContenedorGteCob.TabIndex = 71
        '
        'pnlBarraGteCob
        '
        Me.pnlBarraGteCob.BackColor = System.Drawing.Color.Red
        Me.pnlBarraGteCob.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlBarraGteCob.Location = New System.Drawing.Point(0, 0)
        Me.pnlBarraGteCob.Name = "pnlBarraGteCob"
        Me.pnlBarraGteCob.Size = New System.Drawing.Size(70, 6)
        Me.pnlBarraGteCob.TabIndex = 21
        '
        'pnlContenedorAgente
        '
        Me.pnlContenedorAgente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.pnlContenedorAgente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlContenedorAgente.Controls.Add(Me.pnlBarraAgente)
        Me.pnlContenedorAgente.Location = New System.Drawing.Point(261, 469)
        Me.pnlContenedorAgente.Name = "pnlContenedorAgente"
        Me.pnlContenedorAgente.Size = New System.Drawing.Size(140, 10)
        Me.pnlContenedorAgente.TabIndex = 71
        '
        'pnlBarraAgente
        '
        Me.pnlBarraAgente.BackColor = System.Drawing.Color.Red
        Me.pnlBarraAgente.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlBarraAgente.Location = New System.Drawing.Point(0, 0)
        Me.pnlBarraAgente.Name = "pnlBarraAgente"
        Me.pnlBarraAgente.Size = New System.Drawing.Size(70, 6)
        Me.pnlBarraAgente.TabIndex = 21
        '
        'pnlContenedorAdministrativa
        '
        Me.pnlContenedorAdministrativa.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.pnlContenedorAdministrativa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlContenedorAdministrativa.Controls.Add(Me.pnlBarraAdministrativa)
        Me.pnlContenedorAdministrativa.Location = New System.Drawing.Point(262, 436)
        Me.pnlContenedorAdministrativa.Name = "pnlContenedorAdministrativa"
        Me.pnlContenedorAdministrativa.Size = New System.Drawing.Size(140, 10)
        Me.pnlContenedorAdministrativa.TabIndex = 70
        '
        'pnlBarraAdministrativa
        '
        Me.pnlBarraAdministrativa.BackColor = System.Drawing.Color.Red
        Me.pnlBarraAdministrativa.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlBarraAdministrativa.Location = New System.Drawing.Point(0, 0)
        Me.pnlBarraAdministrativa.Name = "pnlBarraAdministrativa"
        Me.pnlBarraAdministrativa.Size = New System.Drawing.Size(70, 6)
        Me.pnlBarraAdministrativa.TabIndex = 21
        '
        'lblObjDireccion
        '
        Me.lblObjDireccion.BackColor = System.Drawing.Color.White
        Me.lblObjDireccion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblObjDireccion.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObjDireccion.ForeColor = System.Drawing.Color.Black
        Me.lblObjDireccion.Location = New System.Drawing.Point(528, 549)
        Me.lblObjDireccion.Name = "lblObjDireccion"
        Me.lblObjDireccion.Size = New System.Drawing.Size(140, 23)
        Me.lblObjDireccion.TabIndex = 69
        Me.lblObjDireccion.Text = "120,000"
        Me.lblObjDireccion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblObjGteVtas
        '
        Me.lblObjGteVtas.BackColor = System.Drawing.Color.White
        Me.lblObjGteVtas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblObjGteVtas.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObjGteVtas.ForeColor = System.Drawing.Color.Black
        Me.lblObjGteVtas.Location = New System.Drawing.Point(528, 490)
        Me.lblObjGteVtas.Name = "lblObjGteVtas"
        Me.lblObjGteVtas.Size = New System.Drawing.Size(140, 23)
        Me.lblObjGteVtas.TabIndex = 68
        Me.lblObjGteVtas.Text = "120,000"
        Me.lblObjGteVtas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblObjAgente
        '
        Me.lblObjAgente.BackColor = System.Drawing.Color.White
        Me.lblObjAgente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblObjAgente.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObjAgente.ForeColor = System.Drawing.Color.Black
        Me.lblObjAgente.Location = New System.Drawing.Point(528, 458)
        Me.lblObjAgente.Name = "lblObjAgente"
        Me.lblObjAgente.Size = New System.Drawing.Size(140, 23)
        Me.lblObjAgente.TabIndex = 67
        Me.lblObjAgente.Text = "120,000"
        Me.lblObjAgente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblObjAdministrativa
        '
        Me.lblObjAdministrativa.BackColor = System.Drawing.Color.White
        Me.lblObjAdministrativa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblObjAdministrativa.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObjAdministrativa.ForeColor = System.Drawing.Color.Black
        Me.lblObjAdministrativa.Location = New System.Drawing.Point(528, 426)
        Me.lblObjAdministrativa.Name = "lblObjAdministrativa"
        Me.lblObjAdministrativa.Size = New System.Drawing.Size(140, 23)
        Me.lblObjAdministrativa.TabIndex = 66
        Me.lblObjAdministrativa.Text = "120,000"
        Me.lblObjAdministrativa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPorObjDireccion
        '
        Me.lblPorObjDireccion.BackColor = System.Drawing.Color.White
        Me.lblPorObjDireccion.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPorObjDireccion.ForeColor = System.Drawing.Color.Black
        Me.lblPorObjDireccion.Location = New System.Drawing.Point(378, 549)
        Me.lblPorObjDireccion.Name = "lblPorObjDireccion"
        Me.lblPorObjDireccion.Size = New System.Drawing.Size(140, 23)
        Me.lblPorObjDireccion.TabIndex = 65
        Me.lblPorObjDireccion.Text = "50%"
        Me.lblPorObjDireccion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPorObjGteCobranza
        '
        Me.lblPorObjGteCobranza.BackColor = System.Drawing.Color.White
        Me.lblPorObjGteCobranza.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPorObjGteCobranza.ForeColor = System.Drawing.Color.Black
        Me.lblPorObjGteCobranza.Location = New System.Drawing.Point(378, 520)
        Me.lblPorObjGteCobranza.Name = "lblPorObjGteCobranza"
        Me.lblPorObjGteCobranza.Size = New System.Drawing.Size(140, 23)
        Me.lblPorObjGteCobranza.TabIndex = 64
        Me.lblPorObjGteCobranza.Text = "50%"
        Me.lblPorObjGteCobranza.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPorObjAgente
        '
        Me.lblPorObjAgente.BackColor = System.Drawing.Color.White
        Me.lblPorObjAgente.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPorObjAgente.ForeColor = System.Drawing.Color.Black
        Me.lblPorObjAgente.Location = New System.Drawing.Point(378, 461)
        Me.lblPorObjAgente.Name = "lblPorObjAgente"
        Me.lblPorObjAgente.Size = New System.Drawing.Size(140, 23)
        Me.lblPorObjAgente.TabIndex = 63
        Me.lblPorObjAgente.Text = "50%"
        Me.lblPorObjAgente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPorObjAdministrativa
        '
        Me.lblPorObjAdministrativa.BackColor = System.Drawing.Color.White
        Me.lblPorObjAdministrativa.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPorObjAdministrativa.ForeColor = System.Drawing.Color.Black
        Me.lblPorObjAdministrativa.Location = New System.Drawing.Point(378, 426)
        Me.lblPorObjAdministrativa.Name = "lblPorObjAdministrativa"
        Me.lblPorObjAdministrativa.Size = New System.Drawing.Size(140, 23)
        Me.lblPorObjAdministrativa.TabIndex = 62
        Me.lblPorObjAdministrativa.Text = "50%"
        Me.lblPorObjAdministrativa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 10.2!)
        Me.Label37.Location = New System.Drawing.Point(85, 550)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(140, 33)
        Me.Label37.TabIndex = 61
        Me.Label37.Text = "Dirección"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 10.2!)
        Me.Label38.Location = New System.Drawing.Point(85, 520)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(167, 33)
        Me.Label38.TabIndex = 60
        Me.Label38.Text = "Gerente Cobranza"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 10.2!)
        Me.Label36.Location = New System.Drawing.Point(85, 456)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(140, 33)
        Me.Label36.TabIndex = 59
        Me.Label36.Text = "Agente Ventas"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 10.2!)
        Me.Label24.Location = New System.Drawing.Point(85, 426)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(140, 33)
        Me.Label24.TabIndex = 58
        Me.Label24.Text = "Administrativa"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label23.Location = New System.Drawing.Point(7, 391)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(687, 33)
        Me.Label23.TabIndex = 57
        Me.Label23.Text = "Objetivos por etapa"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_V_PromDias
        '
        Me.lbl_V_PromDias.AutoSize = True
        Me.lbl_V_PromDias.BackColor = System.Drawing.Color.Transparent
        Me.lbl_V_PromDias.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_V_PromDias.ForeColor = System.Drawing.Color.Black
        Me.lbl_V_PromDias.Location = New System.Drawing.Point(393, 261)
        Me.lbl_V_PromDias.Name = "lbl_V_PromDias"
        Me.lbl_V_PromDias.Size = New System.Drawing.Size(81, 23)
        Me.lbl_V_PromDias.TabIndex = 56
        Me.lbl_V_PromDias.Text = "65 Dias"
        Me.lbl_V_PromDias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label22.Location = New System.Drawing.Point(0, 256)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(687, 33)
        Me.Label22.TabIndex = 55
        Me.Label22.Text = "Dias Promedio Vencidos : "
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblValV
        '
        Me.lblValV.AutoSize = True
        Me.lblValV.BackColor = System.Drawing.Color.Transparent
        Me.lblValV.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValV.ForeColor = System.Drawing.Color.DimGray
        Me.lblValV.Location = New System.Drawing.Point(524, 75)
        Me.lblValV.Name = "lblValV"
        Me.lblValV.Size = New System.Drawing.Size(52, 21)
        Me.lblValV.TabIndex = 37
        Me.lblValV.Text = "50%"
        Me.lblValV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_V_ObjMas45d
        '
        Me.lbl_V_ObjMas45d.BackColor = System.Drawing.Color.Red
        Me.lbl_V_ObjMas45d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_V_ObjMas45d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_V_ObjMas45d.ForeColor = System.Drawing.Color.White
        Me.lbl_V_ObjMas45d.Location = New System.Drawing.Point(551, 365)
        Me.lbl_V_ObjMas45d.Name = "lbl_V_ObjMas45d"
        Me.lbl_V_ObjMas45d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_V_ObjMas45d.TabIndex = 54
        Me.lbl_V_ObjMas45d.Text = "50%"
        Me.lbl_V_ObjMas45d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_V_Obj45d
        '
        Me.lbl_V_Obj45d.BackColor = System.Drawing.Color.Coral
        Me.lbl_V_Obj45d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_V_Obj45d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_V_Obj45d.ForeColor = System.Drawing.Color.LightYellow
        Me.lbl_V_Obj45d.Location = New System.Drawing.Point(417, 365)
        Me.lbl_V_Obj45d.Name = "lbl_V_Obj45d"
        Me.lbl_V_Obj45d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_V_Obj45d.TabIndex = 53
        Me.lbl_V_Obj45d.Text = "50%"
        Me.lbl_V_Obj45d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_V_Obj30d
        '
        Me.lbl_V_Obj30d.BackColor = System.Drawing.Color.DarkOrange
        Me.lbl_V_Obj30d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_V_Obj30d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_V_Obj30d.ForeColor = System.Drawing.Color.Black
        Me.lbl_V_Obj30d.Location = New System.Drawing.Point(284, 365)
        Me.lbl_V_Obj30d.Name = "lbl_V_Obj30d"
        Me.lbl_V_Obj30d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_V_Obj30d.TabIndex = 52
        Me.lbl_V_Obj30d.Text = "50%"
        Me.lbl_V_Obj30d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_V_Obj15d
        '
        Me.lbl_V_Obj15d.BackColor = System.Drawing.Color.MistyRose
        Me.lbl_V_Obj15d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_V_Obj15d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_V_Obj15d.ForeColor = System.Drawing.Color.Black
        Me.lbl_V_Obj15d.Location = New System.Drawing.Point(148, 365)
        Me.lbl_V_Obj15d.Name = "lbl_V_Obj15d"
        Me.lbl_V_Obj15d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_V_Obj15d.TabIndex = 51
        Me.lbl_V_Obj15d.Text = "50%"
        Me.lbl_V_Obj15d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_V_Obj7d
        '
        Me.lbl_V_Obj7d.BackColor = System.Drawing.Color.Linen
        Me.lbl_V_Obj7d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_V_Obj7d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_V_Obj7d.ForeColor = System.Drawing.Color.Black
        Me.lbl_V_Obj7d.Location = New System.Drawing.Point(10, 365)
        Me.lbl_V_Obj7d.Name = "lbl_V_Obj7d"
        Me.lbl_V_Obj7d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_V_Obj7d.TabIndex = 50
        Me.lbl_V_Obj7d.Text = "50%"
        Me.lbl_V_Obj7d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label31.Location = New System.Drawing.Point(571, 299)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(78, 21)
        Me.Label31.TabIndex = 49
        Me.Label31.Text = "más 45 d"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label32.Location = New System.Drawing.Point(456, 299)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(42, 21)
        Me.Label32.TabIndex = 48
        Me.Label32.Text = "45 d"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label33.Location = New System.Drawing.Point(320, 299)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(42, 21)
        Me.Label33.TabIndex = 47
        Me.Label33.Text = "30 d"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label34.Location = New System.Drawing.Point(183, 299)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(42, 21)
        Me.Label34.TabIndex = 46
        Me.Label34.Text = "15 d"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label35.Location = New System.Drawing.Point(48, 299)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(33, 21)
        Me.Label35.TabIndex = 45
        Me.Label35.Text = "7 d"
        '
        'lbl_V_PorMas45d
        '
        Me.lbl_V_PorMas45d.BackColor = System.Drawing.Color.Red
        Me.lbl_V_PorMas45d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_V_PorMas45d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_V_PorMas45d.ForeColor = System.Drawing.Color.White
        Me.lbl_V_PorMas45d.Location = New System.Drawing.Point(551, 330)
        Me.lbl_V_PorMas45d.Name = "lbl_V_PorMas45d"
        Me.lbl_V_PorMas45d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_V_PorMas45d.TabIndex = 44
        Me.lbl_V_PorMas45d.Text = "50%"
        Me.lbl_V_PorMas45d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_V_Por45d
        '
        Me.lbl_V_Por45d.BackColor = System.Drawing.Color.Coral
        Me.lbl_V_Por45d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_V_Por45d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_V_Por45d.ForeColor = System.Drawing.Color.LightYellow
        Me.lbl_V_Por45d.Location = New System.Drawing.Point(417, 330)
        Me.lbl_V_Por45d.Name = "lbl_V_Por45d"
        Me.lbl_V_Por45d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_V_Por45d.TabIndex = 43
        Me.lbl_V_Por45d.Text = "50%"
        Me.lbl_V_Por45d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_V_Por30d
        '
        Me.lbl_V_Por30d.BackColor = System.Drawing.Color.DarkOrange
        Me.lbl_V_Por30d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_V_Por30d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_V_Por30d.ForeColor = System.Drawing.Color.Black
        Me.lbl_V_Por30d.Location = New System.Drawing.Point(284, 330)
        Me.lbl_V_Por30d.Name = "lbl_V_Por30d"
        Me.lbl_V_Por30d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_V_Por30d.TabIndex = 42
        Me.lbl_V_Por30d.Text = "50%"
        Me.lbl_V_Por30d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_V_Por15d
        '
        Me.lbl_V_Por15d.BackColor = System.Drawing.Color.MistyRose
        Me.lbl_V_Por15d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_V_Por15d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_V_Por15d.ForeColor = System.Drawing.Color.Black
        Me.lbl_V_Por15d.Location = New System.Drawing.Point(148, 330)
        Me.lbl_V_Por15d.Name = "lbl_V_Por15d"
        Me.lbl_V_Por15d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_V_Por15d.TabIndex = 41
        Me.lbl_V_Por15d.Text = "50%"
        Me.lbl_V_Por15d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_V_Por7d
        '
        Me.lbl_V_Por7d.BackColor = System.Drawing.Color.Linen
        Me.lbl_V_Por7d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_V_Por7d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_V_Por7d.ForeColor = System.Drawing.Color.Black
        Me.lbl_V_Por7d.Location = New System.Drawing.Point(10, 330)
        Me.lbl_V_Por7d.Name = "lbl_V_Por7d"
        Me.lbl_V_Por7d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_V_Por7d.TabIndex = 40
        Me.lbl_V_Por7d.Text = "50%"
        Me.lbl_V_Por7d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label20.ForeColor = System.Drawing.Color.Sienna
        Me.Label20.Location = New System.Drawing.Point(585, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(101, 21)
        Me.Label20.TabIndex = 30
        Me.Label20.Text = "% S Cartera"
        '
        'pnlContenedorV
        '
        Me.pnlContenedorV.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.pnlContenedorV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlContenedorV.Controls.Add(Me.pnlBarraV)
        Me.pnlContenedorV.Location = New System.Drawing.Point(133, 103)
        Me.pnlContenedorV.Name = "pnlContenedorV"
        Me.pnlContenedorV.Size = New System.Drawing.Size(443, 18)
        Me.pnlContenedorV.TabIndex = 38
        '
        'pnlBarraV
        '
        Me.pnlBarraV.BackColor = System.Drawing.Color.Red
        Me.pnlBarraV.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlBarraV.Location = New System.Drawing.Point(0, 0)
        Me.pnlBarraV.Name = "pnlBarraV"
        Me.pnlBarraV.Size = New System.Drawing.Size(207, 14)
        Me.pnlBarraV.TabIndex = 21
        '
        'txtCuentasSinReprogramar
        '
        Me.txtCuentasSinReprogramar.BackColor = System.Drawing.Color.White
        Me.txtCuentasSinReprogramar.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCuentasSinReprogramar.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCuentasSinReprogramar.ForeColor = System.Drawing.Color.Navy
        Me.txtCuentasSinReprogramar.Location = New System.Drawing.Point(291, 228)
        Me.txtCuentasSinReprogramar.Name = "txtCuentasSinReprogramar"
        Me.txtCuentasSinReprogramar.Size = New System.Drawing.Size(183, 22)
        Me.txtCuentasSinReprogramar.TabIndex = 36
        Me.txtCuentasSinReprogramar.Text = "0.00"
        Me.txtCuentasSinReprogramar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label15.Location = New System.Drawing.Point(117, 228)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(134, 21)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "Sin Reprogramar"
        '
        'txtCuentasReprogramadas
        '
        Me.txtCuentasReprogramadas.BackColor = System.Drawing.Color.White
        Me.txtCuentasReprogramadas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCuentasReprogramadas.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCuentasReprogramadas.ForeColor = System.Drawing.Color.Navy
        Me.txtCuentasReprogramadas.Location = New System.Drawing.Point(291, 196)
        Me.txtCuentasReprogramadas.Name = "txtCuentasReprogramadas"
        Me.txtCuentasReprogramadas.Size = New System.Drawing.Size(183, 22)
        Me.txtCuentasReprogramadas.TabIndex = 34
        Me.txtCuentasReprogramadas.Text = "0.00"
        Me.txtCuentasReprogramadas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(117, 196)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 21)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Reprogramadas"
        '
        'txtCuentasVencidas
        '
        Me.txtCuentasVencidas.BackColor = System.Drawing.Color.White
        Me.txtCuentasVencidas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCuentasVencidas.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCuentasVencidas.ForeColor = System.Drawing.Color.Navy
        Me.txtCuentasVencidas.Location = New System.Drawing.Point(291, 166)
        Me.txtCuentasVencidas.Name = "txtCuentasVencidas"
        Me.txtCuentasVencidas.Size = New System.Drawing.Size(183, 22)
        Me.txtCuentasVencidas.TabIndex = 32
        Me.txtCuentasVencidas.Text = "0.00"
        Me.txtCuentasVencidas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label12.Location = New System.Drawing.Point(48, 166)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(141, 21)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "Cuentas Vencidas"
        '
        'txtCobranzaVencidaPendiente
        '
        Me.txtCobranzaVencidaPendiente.BackColor = System.Drawing.Color.White
        Me.txtCobranzaVencidaPendiente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCobranzaVencidaPendiente.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobranzaVencidaPendiente.ForeColor = System.Drawing.Color.Navy
        Me.txtCobranzaVencidaPendiente.Location = New System.Drawing.Point(291, 138)
        Me.txtCobranzaVencidaPendiente.Name = "txtCobranzaVencidaPendiente"
        Me.txtCobranzaVencidaPendiente.Size = New System.Drawing.Size(183, 22)
        Me.txtCobranzaVencidaPendiente.TabIndex = 30
        Me.txtCobranzaVencidaPendiente.Text = "0.00"
        Me.txtCobranzaVencidaPendiente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label13.Location = New System.Drawing.Point(48, 138)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(220, 21)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Cobranza Vencida Pendiente"
        '
        'txtPorcSCarteraV
        '
        Me.txtPorcSCarteraV.BackColor = System.Drawing.Color.White
        Me.txtPorcSCarteraV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPorcSCarteraV.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPorcSCarteraV.ForeColor = System.Drawing.Color.Maroon
        Me.txtPorcSCarteraV.Location = New System.Drawing.Point(589, 36)
        Me.txtPorcSCarteraV.Name = "txtPorcSCarteraV"
        Me.txtPorcSCarteraV.Size = New System.Drawing.Size(87, 22)
        Me.txtPorcSCarteraV.TabIndex = 28
        Me.txtPorcSCarteraV.Text = "0.00"
        Me.txtPorcSCarteraV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label9.Location = New System.Drawing.Point(48, 75)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(248, 21)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Cobranza Documentos Vencidos"
        '
        'txtCobranzaVencidos
        '
        Me.txtCobranzaVencidos.BackColor = System.Drawing.Color.White
        Me.txtCobranzaVencidos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCobranzaVencidos.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobranzaVencidos.ForeColor = System.Drawing.Color.Maroon
        Me.txtCobranzaVencidos.Location = New System.Drawing.Point(285, 75)
        Me.txtCobranzaVencidos.Name = "txtCobranzaVencidos"
        Me.txtCobranzaVencidos.Size = New System.Drawing.Size(183, 22)
        Me.txtCobranzaVencidos.TabIndex = 26
        Me.txtCobranzaVencidos.Text = "0.00"
        Me.txtCobranzaVencidos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtObjetivosVencidos
        '
        Me.txtObjetivosVencidos.BackColor = System.Drawing.Color.White
        Me.txtObjetivosVencidos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtObjetivosVencidos.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObjetivosVencidos.ForeColor = System.Drawing.Color.Blue
        Me.txtObjetivosVencidos.Location = New System.Drawing.Point(250, 36)
        Me.txtObjetivosVencidos.Name = "txtObjetivosVencidos"
        Me.txtObjetivosVencidos.Size = New System.Drawing.Size(183, 22)
        Me.txtObjetivosVencidos.TabIndex = 25
        Me.txtObjetivosVencidos.Text = "0.00"
        Me.txtObjetivosVencidos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(687, 33)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Objetivos Vencidos"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lbl_PV_PromDias)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.lblValPV)
        Me.Panel1.Controls.Add(Me.lbl_PV_ObjMas45d)
        Me.Panel1.Controls.Add(Me.lbl_PV_Obj45d)
        Me.Panel1.Controls.Add(Me.lbl_PV_Obj30d)
        Me.Panel1.Controls.Add(Me.lbl_PV_Obj15d)
        Me.Panel1.Controls.Add(Me.lbl_PV_Obj7d)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.lbl_PV_PorMas45d)
        Me.Panel1.Controls.Add(Me.lbl_PV_Por45d)
        Me.Panel1.Controls.Add(Me.lbl_PV_Por30d)
        Me.Panel1.Controls.Add(Me.lbl_PV_Por15d)
        Me.Panel1.Controls.Add(Me.lbl_PV_Por7d)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.pnlContenedorPV)
        Me.Panel1.Controls.Add(Me.txtCuentasPorVencer)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtCobranzaPendiente)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.txtPorcSCarteraPV)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtCobranzaNormal)
        Me.Panel1.Controls.Add(Me.txtObjetivosPorVencer)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(4, 161)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(689, 648)
        Me.Panel1.TabIndex = 5
        '
        'lbl_PV_PromDias
        '
        Me.lbl_PV_PromDias.AutoSize = True
        Me.lbl_PV_PromDias.BackColor = System.Drawing.Color.Transparent
        Me.lbl_PV_PromDias.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_PV_PromDias.ForeColor = System.Drawing.Color.Black
        Me.lbl_PV_PromDias.Location = New System.Drawing.Point(353, 261)
        Me.lbl_PV_PromDias.Name = "lbl_PV_PromDias"
        Me.lbl_PV_PromDias.Size = New System.Drawing.Size(81, 23)
        Me.lbl_PV_PromDias.TabIndex = 46
        Me.lbl_PV_PromDias.Text = "15 Dias"
        Me.lbl_PV_PromDias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.Location = New System.Drawing.Point(-2, 256)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(687, 33)
        Me.Label21.TabIndex = 45
        Me.Label21.Text = "Dias Promedio Por Vencer : "
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblValPV
        '
        Me.lblValPV.AutoSize = True
        Me.lblValPV.BackColor = System.Drawing.Color.Transparent
        Me.lblValPV.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValPV.ForeColor = System.Drawing.Color.DimGray
        Me.lblValPV.Location = New System.Drawing.Point(486, 78)
        Me.lblValPV.Name = "lblValPV"
        Me.lblValPV.Size = New System.Drawing.Size(52, 21)
        Me.lblValPV.TabIndex = 21
        Me.lblValPV.Text = "50%"
        Me.lblValPV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_PV_ObjMas45d
        '
        Me.lbl_PV_ObjMas45d.BackColor = System.Drawing.Color.Chartreuse
        Me.lbl_PV_ObjMas45d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PV_ObjMas45d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PV_ObjMas45d.ForeColor = System.Drawing.Color.Black
        Me.lbl_PV_ObjMas45d.Location = New System.Drawing.Point(551, 365)
        Me.lbl_PV_ObjMas45d.Name = "lbl_PV_ObjMas45d"
        Me.lbl_PV_ObjMas45d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_PV_ObjMas45d.TabIndex = 44
        Me.lbl_PV_ObjMas45d.Text = "13%"
        Me.lbl_PV_ObjMas45d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PV_Obj45d
        '
        Me.lbl_PV_Obj45d.BackColor = System.Drawing.Color.Chartreuse
        Me.lbl_PV_Obj45d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PV_Obj45d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PV_Obj45d.ForeColor = System.Drawing.Color.Black
        Me.lbl_PV_Obj45d.Location = New System.Drawing.Point(415, 365)
        Me.lbl_PV_Obj45d.Name = "lbl_PV_Obj45d"
        Me.lbl_PV_Obj45d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_PV_Obj45d.TabIndex = 43
        Me.lbl_PV_Obj45d.Text = "13%"
        Me.lbl_PV_Obj45d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PV_Obj30d
        '
        Me.lbl_PV_Obj30d.BackColor = System.Drawing.Color.Honeydew
        Me.lbl_PV_Obj30d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PV_Obj30d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PV_Obj30d.ForeColor = System.Drawing.Color.Black
        Me.lbl_PV_Obj30d.Location = New System.Drawing.Point(279, 365)
        Me.lbl_PV_Obj30d.Name = "lbl_PV_Obj30d"
        Me.lbl_PV_Obj30d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_PV_Obj30d.TabIndex = 42
        Me.lbl_PV_Obj30d.Text = "13%"
        Me.lbl_PV_Obj30d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PV_Obj15d
        '
        Me.lbl_PV_Obj15d.BackColor = System.Drawing.Color.Honeydew
        Me.lbl_PV_Obj15d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PV_Obj15d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PV_Obj15d.ForeColor = System.Drawing.Color.Black
        Me.lbl_PV_Obj15d.Location = New System.Drawing.Point(143, 365)
        Me.lbl_PV_Obj15d.Name = "lbl_PV_Obj15d"
        Me.lbl_PV_Obj15d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_PV_Obj15d.TabIndex = 41
        Me.lbl_PV_Obj15d.Text = "25%"
        Me.lbl_PV_Obj15d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PV_Obj7d
        '
        Me.lbl_PV_Obj7d.BackColor = System.Drawing.Color.Yellow
        Me.lbl_PV_Obj7d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PV_Obj7d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PV_Obj7d.ForeColor = System.Drawing.Color.Black
        Me.lbl_PV_Obj7d.Location = New System.Drawing.Point(8, 365)
        Me.lbl_PV_Obj7d.Name = "lbl_PV_Obj7d"
        Me.lbl_PV_Obj7d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_PV_Obj7d.TabIndex = 40
        Me.lbl_PV_Obj7d.Text = "50%"
        Me.lbl_PV_Obj7d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label30.Location = New System.Drawing.Point(582, 299)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(78, 21)
        Me.Label30.TabIndex = 39
        Me.Label30.Text = "más 45 d"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label29.Location = New System.Drawing.Point(456, 299)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(42, 21)
        Me.Label29.TabIndex = 38
        Me.Label29.Text = "45 d"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label28.Location = New System.Drawing.Point(320, 299)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(42, 21)
        Me.Label28.TabIndex = 37
        Me.Label28.Text = "30 d"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label27.Location = New System.Drawing.Point(179, 299)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(42, 21)
        Me.Label27.TabIndex = 36
        Me.Label27.Text = "15 d"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label25.Location = New System.Drawing.Point(57, 299)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(33, 21)
        Me.Label25.TabIndex = 35
        Me.Label25.Text = "7 d"
        '
        'lbl_PV_PorMas45d
        '
        Me.lbl_PV_PorMas45d.BackColor = System.Drawing.Color.Chartreuse
        Me.lbl_PV_PorMas45d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PV_PorMas45d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PV_PorMas45d.ForeColor = System.Drawing.Color.Black
        Me.lbl_PV_PorMas45d.Location = New System.Drawing.Point(554, 330)
        Me.lbl_PV_PorMas45d.Name = "lbl_PV_PorMas45d"
        Me.lbl_PV_PorMas45d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_PV_PorMas45d.TabIndex = 34
        Me.lbl_PV_PorMas45d.Text = "13%"
        Me.lbl_PV_PorMas45d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PV_Por45d
        '
        Me.lbl_PV_Por45d.BackColor = System.Drawing.Color.Chartreuse
        Me.lbl_PV_Por45d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PV_Por45d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PV_Por45d.ForeColor = System.Drawing.Color.Black
        Me.lbl_PV_Por45d.Location = New System.Drawing.Point(418, 330)
        Me.lbl_PV_Por45d.Name = "lbl_PV_Por45d"
        Me.lbl_PV_Por45d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_PV_Por45d.TabIndex = 33
        Me.lbl_PV_Por45d.Text = "13%"
        Me.lbl_PV_Por45d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PV_Por30d
        '
        Me.lbl_PV_Por30d.BackColor = System.Drawing.Color.Honeydew
        Me.lbl_PV_Por30d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PV_Por30d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PV_Por30d.ForeColor = System.Drawing.Color.Black
        Me.lbl_PV_Por30d.Location = New System.Drawing.Point(282, 330)
        Me.lbl_PV_Por30d.Name = "lbl_PV_Por30d"
        Me.lbl_PV_Por30d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_PV_Por30d.TabIndex = 32
        Me.lbl_PV_Por30d.Text = "13%"
        Me.lbl_PV_Por30d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PV_Por15d
        '
        Me.lbl_PV_Por15d.BackColor = System.Drawing.Color.Honeydew
        Me.lbl_PV_Por15d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PV_Por15d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PV_Por15d.ForeColor = System.Drawing.Color.Black
        Me.lbl_PV_Por15d.Location = New System.Drawing.Point(146, 330)
        Me.lbl_PV_Por15d.Name = "lbl_PV_Por15d"
        Me.lbl_PV_Por15d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_PV_Por15d.TabIndex = 31
        Me.lbl_PV_Por15d.Text = "25%"
        Me.lbl_PV_Por15d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PV_Por7d
        '
        Me.lbl_PV_Por7d.BackColor = System.Drawing.Color.Yellow
        Me.lbl_PV_Por7d.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PV_Por7d.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PV_Por7d.ForeColor = System.Drawing.Color.Black
        Me.lbl_PV_Por7d.Location = New System.Drawing.Point(11, 330)
        Me.lbl_PV_Por7d.Name = "lbl_PV_Por7d"
        Me.lbl_PV_Por7d.Size = New System.Drawing.Size(130, 23)
        Me.lbl_PV_Por7d.TabIndex = 30
        Me.lbl_PV_Por7d.Text = "50%"
        Me.lbl_PV_Por7d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(567, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(101, 21)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "% S Cartera"
        '
        'pnlContenedorPV
        '
        Me.pnlContenedorPV.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.pnlContenedorPV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlContenedorPV.Controls.Add(Me.pnlBarraPV)
        Me.pnlContenedorPV.Location = New System.Drawing.Point(95, 102)
        Me.pnlContenedorPV.Name = "pnlContenedorPV"
        Me.pnlContenedorPV.Size = New System.Drawing.Size(443, 18)
        Me.pnlContenedorPV.TabIndex = 29
        '
        'pnlBarraPV
        '
        Me.pnlBarraPV.BackColor = System.Drawing.Color.Red
        Me.pnlBarraPV.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlBarraPV.Location = New System.Drawing.Point(0, 0)
        Me.pnlBarraPV.Name = "pnlBarraPV"
        Me.pnlBarraPV.Size = New System.Drawing.Size(209, 14)
        Me.pnlBarraPV.TabIndex = 21
        '
        'txtCuentasPorVencer
        '
        Me.txtCuentasPorVencer.BackColor = System.Drawing.Color.White
        Me.txtCuentasPorVencer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCuentasPorVencer.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCuentasPorVencer.ForeColor = System.Drawing.Color.Navy
        Me.txtCuentasPorVencer.Location = New System.Drawing.Point(223, 165)
        Me.txtCuentasPorVencer.Name = "txtCuentasPorVencer"
        Me.txtCuentasPorVencer.Size = New System.Drawing.Size(183, 22)
        Me.txtCuentasPorVencer.TabIndex = 28
        Me.txtCuentasPorVencer.Text = "0.00"
        Me.txtCuentasPorVencer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label11.Location = New System.Drawing.Point(27, 166)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(155, 21)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Cuentas Por Vencer"
        '
        'txtCobranzaPendiente
        '
        Me.txtCobranzaPendiente.BackColor = System.Drawing.Color.White
        Me.txtCobranzaPendiente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCobranzaPendiente.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobranzaPendiente.ForeColor = System.Drawing.Color.Navy
        Me.txtCobranzaPendiente.Location = New System.Drawing.Point(223, 137)
        Me.txtCobranzaPendiente.Name = "txtCobranzaPendiente"
        Me.txtCobranzaPendiente.Size = New System.Drawing.Size(183, 22)
        Me.txtCobranzaPendiente.TabIndex = 26
        Me.txtCobranzaPendiente.Text = "0.00"
        Me.txtCobranzaPendiente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label10.Location = New System.Drawing.Point(27, 138)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(157, 21)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Cobranza Pendiente"
        '
        'txtPorcSCarteraPV
        '
        Me.txtPorcSCarteraPV.BackColor = System.Drawing.Color.White
        Me.txtPorcSCarteraPV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPorcSCarteraPV.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPorcSCarteraPV.ForeColor = System.Drawing.Color.Blue
        Me.txtPorcSCarteraPV.Location = New System.Drawing.Point(586, 36)
        Me.txtPorcSCarteraPV.Name = "txtPorcSCarteraPV"
        Me.txtPorcSCarteraPV.Size = New System.Drawing.Size(73, 22)
        Me.txtPorcSCarteraPV.TabIndex = 24
        Me.txtPorcSCarteraPV.Text = "0.00"
        Me.txtPorcSCarteraPV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label8.Location = New System.Drawing.Point(27, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(137, 21)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Cobranza Normal"
        '
        'txtCobranzaNormal
        '
        Me.txtCobranzaNormal.BackColor = System.Drawing.Color.White
        Me.txtCobranzaNormal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCobranzaNormal.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobranzaNormal.ForeColor = System.Drawing.Color.Navy
        Me.txtCobranzaNormal.Location = New System.Drawing.Point(210, 75)
        Me.txtCobranzaNormal.Name = "txtCobranzaNormal"
        Me.txtCobranzaNormal.Size = New System.Drawing.Size(183, 22)
        Me.txtCobranzaNormal.TabIndex = 22
        Me.txtCobranzaNormal.Text = "0.00"
        Me.txtCobranzaNormal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtObjetivosPorVencer
        '
        Me.txtObjetivosPorVencer.BackColor = System.Drawing.Color.White
        Me.txtObjetivosPorVencer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtObjetivosPorVencer.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObjetivosPorVencer.ForeColor = System.Drawing.Color.Blue
        Me.txtObjetivosPorVencer.Location = New System.Drawing.Point(251, 36)
        Me.txtObjetivosPorVencer.Name = "txtObjetivosPorVencer"
        Me.txtObjetivosPorVencer.Size = New System.Drawing.Size(183, 22)
        Me.txtObjetivosPorVencer.TabIndex = 21
        Me.txtObjetivosPorVencer.Text = "0.00"
        Me.txtObjetivosPorVencer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(687, 33)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Objetivos por Vencer"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTotales_Gral
        '
        Me.pnlTotales_Gral.BackColor = System.Drawing.Color.White
        Me.pnlTotales_Gral.Controls.Add(Me.lblValEG)
        Me.pnlTotales_Gral.Controls.Add(Me.pnlContenedorEG)
        Me.pnlTotales_Gral.Controls.Add(Me.Label3)
        Me.pnlTotales_Gral.Controls.Add(Me.lblTitulo)
        Me.pnlTotales_Gral.Controls.Add(Me.txtPorcentajeTotalCobrado)
        Me.pnlTotales_Gral.Controls.Add(Me.Label26)
        Me.pnlTotales_Gral.Controls.Add(Me.Label19)
        Me.pnlTotales_Gral.Controls.Add(Me.Label18)
        Me.pnlTotales_Gral.Controls.Add(Me.txtTotalCobradoVencido)
        Me.pnlTotales_Gral.Controls.Add(Me.Label16)
        Me.pnlTotales_Gral.Controls.Add(Me.txtTotalCobranza)
        Me.pnlTotales_Gral.Controls.Add(Me.txtTotalObjetivos)
        Me.pnlTotales_Gral.Controls.Add(Me.Label7)
        Me.pnlTotales_Gral.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTotales_Gral.Location = New System.Drawing.Point(4, 4)
        Me.pnlTotales_Gral.Name = "pnlTotales_Gral"
        Me.pnlTotales_Gral.Size = New System.Drawing.Size(1400, 157)
        Me.pnlTotales_Gral.TabIndex = 4
        '
        'lblValEG
        '
        Me.lblValEG.AutoSize = True
        Me.lblValEG.BackColor = System.Drawing.Color.Transparent
        Me.lblValEG.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblValEG.ForeColor = System.Drawing.Color.DimGray
        Me.lblValEG.Location = New System.Drawing.Point(1311, 69)
        Me.lblValEG.Name = "lblValEG"
        Me.lblValEG.Size = New System.Drawing.Size(60, 24)
        Me.lblValEG.TabIndex = 21
        Me.lblValEG.Text = "50%"
        Me.lblValEG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlContenedorEG
        '
        Me.pnlContenedorEG.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.pnlContenedorEG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlContenedorEG.Controls.Add(Me.pnlBarraEG)
        Me.pnlContenedorEG.Location = New System.Drawing.Point(1175, 72)
        Me.pnlContenedorEG.Name = "pnlContenedorEG"
        Me.pnlContenedorEG.Size = New System.Drawing.Size(130, 21)
        Me.pnlContenedorEG.TabIndex = 20
        '
        'pnlBarraEG
        '
        Me.pnlBarraEG.BackColor = System.Drawing.Color.Red
        Me.pnlBarraEG.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlBarraEG.Location = New System.Drawing.Point(0, 0)
        Me.pnlBarraEG.Name = "pnlBarraEG"
        Me.pnlBarraEG.Size = New System.Drawing.Size(61, 17)
        Me.pnlBarraEG.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(0, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1400, 33)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Objetivos General"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitulo
        '
        Me.lblTitulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitulo.Font = New System.Drawing.Font("Tahoma", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(1400, 33)
        Me.lblTitulo.TabIndex = 18
        Me.lblTitulo.Text = "Objetivos Cobranza del ..................."
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPorcentajeTotalCobrado
        '
        Me.txtPorcentajeTotalCobrado.BackColor = System.Drawing.Color.White
        Me.txtPorcentajeTotalCobrado.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPorcentajeTotalCobrado.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtPorcentajeTotalCobrado.ForeColor = System.Drawing.Color.Navy
        Me.txtPorcentajeTotalCobrado.Location = New System.Drawing.Point(1175, 128)
        Me.txtPorcentajeTotalCobrado.Name = "txtPorcentajeTotalCobrado"
        Me.txtPorcentajeTotalCobrado.Size = New System.Drawing.Size(183, 25)
        Me.txtPorcentajeTotalCobrado.TabIndex = 17
        Me.txtPorcentajeTotalCobrado.Text = "0.00"
        Me.txtPorcentajeTotalCobrado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label26.Location = New System.Drawing.Point(1027, 129)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(163, 21)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "% del Total Cobrado"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label19.Location = New System.Drawing.Point(1010, 72)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(131, 21)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Eficiencia Global"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label18.Location = New System.Drawing.Point(559, 100)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(122, 21)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "Cobranza Total"
        '
        'txtTotalCobradoVencido
        '
        Me.txtTotalCobradoVencido.BackColor = System.Drawing.Color.White
        Me.txtTotalCobradoVencido.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotalCobradoVencido.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTotalCobradoVencido.ForeColor = System.Drawing.Color.DarkOrchid
        Me.txtTotalCobradoVencido.Location = New System.Drawing.Point(699, 128)
        Me.txtTotalCobradoVencido.Name = "txtTotalCobradoVencido"
        Me.txtTotalCobradoVencido.Size = New System.Drawing.Size(216, 25)
        Me.txtTotalCobradoVencido.TabIndex = 11
        Me.txtTotalCobradoVencido.Text = "0.00"
        Me.txtTotalCobradoVencido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label16.Location = New System.Drawing.Point(481, 128)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(200, 21)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "Costos Facturas Vencidas"
        '
        'txtTotalCobranza
        '
        Me.txtTotalCobranza.BackColor = System.Drawing.Color.White
        Me.txtTotalCobranza.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotalCobranza.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtTotalCobranza.ForeColor = System.Drawing.Color.DarkCyan
        Me.txtTotalCobranza.Location = New System.Drawing.Point(699, 100)
        Me.txtTotalCobranza.Name = "txtTotalCobranza"
        Me.txtTotalCobranza.Size = New System.Drawing.Size(216, 25)
        Me.txtTotalCobranza.TabIndex = 6
        Me.txtTotalCobranza.Text = "0.00"
        Me.txtTotalCobranza.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalObjetivos
        '
        Me.txtTotalObjetivos.BackColor = System.Drawing.Color.White
        Me.txtTotalObjetivos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotalObjetivos.Font = New System.Drawing.Font("Tahoma", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.txtTotalObjetivos.ForeColor = System.Drawing.Color.Black
        Me.txtTotalObjetivos.Location = New System.Drawing.Point(699, 68)
        Me.txtTotalObjetivos.Name = "txtTotalObjetivos"
        Me.txtTotalObjetivos.Size = New System.Drawing.Size(216, 25)
        Me.txtTotalObjetivos.TabIndex = 5
        Me.txtTotalObjetivos.Text = "0.00"
        Me.txtTotalObjetivos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label7.Location = New System.Drawing.Point(432, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(249, 21)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Objetivos por Vencer y Vencidos"
        '
        'TBP_Base
        '
        Me.TBP_Base.AutoSize = True
        Me.TBP_Base.BackColor = System.Drawing.Color.White
        Me.TBP_Base.ColumnCount = 1
        Me.TBP_Base.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TBP_Base.Dock = System.Windows.Forms.DockStyle.Top
        Me.TBP_Base.Location = New System.Drawing.Point(4, 4)
        Me.TBP_Base.Margin = New System.Windows.Forms.Padding(4)
        Me.TBP_Base.Name = "TBP_Base"
        Me.TBP_Base.RowCount = 2
        Me.TBP_Base.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TBP_Base.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TBP_Base.Size = New System.Drawing.Size(1400, 0)
        Me.TBP_Base.TabIndex = 1
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabPage1)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(4)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1416, 1005)
        Me.SSTab.TabIndex = 2
        '
        'chkConsolidado
        '
        Me.chkConsolidado.AutoSize = True
        Me.chkConsolidado.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkConsolidado.Location = New System.Drawing.Point(826, 34)
        Me.chkConsolidado.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.chkConsolidado.Name = "chkConsolidado"
        Me.chkConsolidado.Size = New System.Drawing.Size(151, 22)
        Me.chkConsolidado.TabIndex = 673
        Me.chkConsolidado.Text = "Ver Consolidado"
        Me.chkConsolidado.UseVisualStyleBackColor = True
        '
        'frmDashObjetivosCobranza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1416, 1005)
        Me.Controls.Add(Me.SSTab)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmDashObjetivosCobranza"
        Me.Text = "Objetivos por Vencer pos Sucursal"
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlContenedorGteVtas.ResumeLayout(False)
        Me.pnlContenedorDireccion.ResumeLayout(False)
        Me.pnlContenedorGteCob.ResumeLayout(False)
        Me.pnlContenedorAgente.ResumeLayout(False)
        Me.pnlContenedorAdministrativa.ResumeLayout(False)
        Me.pnlContenedorV.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlContenedorPV.ResumeLayout(False)
        Me.pnlTotales_Gral.ResumeLayout(False)
        Me.pnlTotales_Gral.PerformLayout()
        Me.pnlContenedorEG.ResumeLayout(False)
        Me.SSTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
