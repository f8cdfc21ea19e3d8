Partial Class frmObjPorVencer
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmObjPorVencer))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, "50,0,0,0,0")
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, "40,0,0,0,0")
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, "30,0,0,0,0")
        Dim DataPoint4 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, "20,0,0,0,0")
        Dim DataPoint5 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, "10,0,0,0,0")
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.chkConsolidado = New System.Windows.Forms.CheckBox()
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
        Me.dgGral = New System.Windows.Forms.DataGridView()
        Me.ColSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPorVencer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCobranzaNormal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCobranzaContado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCobranzaAnticipada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNCR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotalCobrado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPendienteCobro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEficienciaGral = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEficienciaCredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ConCtasPorVencer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPromDiasPorVencer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPor7D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPor15D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPor30D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPor45D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPorMayor45D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColObj7D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColObj15D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColObj30D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColObj45D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColObjMayor45D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBP_Base = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_MenuSuperior = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlGrafica_Gral = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlTotales_Gral = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtTotalCobrado = New System.Windows.Forms.TextBox()
        Me.txtNCR = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtCobranzaContado = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCobranzaAnticipada = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtPromDiasPorVencer = New System.Windows.Forms.TextBox()
        Me.txtCuentasPorVencer = New System.Windows.Forms.TextBox()
        Me.txtCobranzaPendiente = New System.Windows.Forms.TextBox()
        Me.txtCobranzaNormal = New System.Windows.Forms.TextBox()
        Me.txtObjPorVencer = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.pnlCabeceraGrid = New System.Windows.Forms.Panel()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgDetalle = New System.Windows.Forms.DataGridView()
        Me.ColIdCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatusComercial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaVence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatusDias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColResponsable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAgente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiasPorVencer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotalFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSaldoPorVencer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCobranzaNormalD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCobranzaContadoD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCobranzaAnticipadaD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNCRD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotalCobradoD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSaldoPendienteD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColObservaciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlDet = New System.Windows.Forms.Panel()
        Me.Btn_ExportaDet_Excel = New System.Windows.Forms.Button()
        Me.CmdRegresar = New System.Windows.Forms.Button()
        Me.tbpDet = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlHeaderDet = New System.Windows.Forms.Panel()
        Me.TLP_MenuSuperiorDet = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlGrafica_Efi_Det = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlGraficaCli = New System.Windows.Forms.Panel()
        Me.ChartHighSaldoCli = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.pnlInfoDet = New System.Windows.Forms.Panel()
        Me.txtTotalCobradoDet = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtNCRDet = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtCobranzaAnticipadaDet = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtCobranzaContadoDet = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtPromDiasPorVencerDet = New System.Windows.Forms.TextBox()
        Me.txtCuentasPorVencerDet = New System.Windows.Forms.TextBox()
        Me.txtCobranzaPendienteDet = New System.Windows.Forms.TextBox()
        Me.txtCobranzaNormalDet = New System.Windows.Forms.TextBox()
        Me.txtObjPorVencerDet = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.FrameConsultas.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgGral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TBP_Base.SuspendLayout()
        Me.TLP_MenuSuperior.SuspendLayout()
        Me.pnlGrafica_Gral.SuspendLayout()
        Me.pnlTotales_Gral.SuspendLayout()
        Me.SSTab.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDet.SuspendLayout()
        Me.tbpDet.SuspendLayout()
        Me.pnlHeaderDet.SuspendLayout()
        Me.TLP_MenuSuperiorDet.SuspendLayout()
        Me.pnlGrafica_Efi_Det.SuspendLayout()
        Me.pnlGraficaCli.SuspendLayout()
        Try : CType(Me.ChartHighSaldoCli, System.ComponentModel.ISupportInitialize).BeginInit() : Catch ex As NotImplementedException : End Try ' Mono's Chart has no BeginInit
        Me.pnlInfoDet.SuspendLayout()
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
        Me.FrameConsultas.Location = New System.Drawing.Point(4, 489)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConsultas.Size = New System.Drawing.Size(1666, 163)
        Me.FrameConsultas.TabIndex = 3
        Me.FrameConsultas.TabStop = False
        '
        'chkConsolidado
        '
        Me.chkConsolidado.AutoSize = True
        Me.chkConsolidado.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkConsolidado.Location = New System.Drawing.Point(824, 20)
        Me.chkConsolidado.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.chkConsolidado.Name = "chkConsolidado"
        Me.chkConsolidado.Size = New System.Drawing.Size(151, 22)
        Me.chkConsolidado.TabIndex = 671
        Me.chkConsolidado.Text = "Ver Consolidado"
        Me.chkConsolidado.UseVisualStyleBackColor = True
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
        Me.BtnExporta_a_Excel.BackColor = System.Drawing.Color.Honeydew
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
        Me.TabPage1.Controls.Add(Me.dgGral)
        Me.TabPage1.Controls.Add(Me.FrameConsultas)
        Me.TabPage1.Controls.Add(Me.TBP_Base)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1674, 656)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgGral
        '
        Me.dgGral.AllowUserToAddRows = False
        Me.dgGral.AllowUserToDeleteRows = False
        Me.dgGral.BackgroundColor = System.Drawing.Color.White
        Me.dgGral.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgGral.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgGral.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgGral.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgGral.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSucursal, Me.ColPorVencer, Me.ColCobranzaNormal, Me.ColCobranzaContado, Me.ColCobranzaAnticipada, Me.ColNCR, Me.ColTotalCobrado, Me.ColPendienteCobro, Me.ColEficienciaGral, Me.ColEficienciaCredito, Me.ConCtasPorVencer, Me.ColPromDiasPorVencer, Me.ColPor7D, Me.ColPor15D, Me.ColPor30D, Me.ColPor45D, Me.ColPorMayor45D, Me.ColObj7D, Me.ColObj15D, Me.ColObj30D, Me.ColObj45D, Me.ColObjMayor45D})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgGral.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgGral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgGral.EnableHeadersVisualStyles = False
        Me.dgGral.GridColor = System.Drawing.Color.White
        Me.dgGral.Location = New System.Drawing.Point(4, 174)
        Me.dgGral.Margin = New System.Windows.Forms.Padding(4)
        Me.dgGral.Name = "dgGral"
        Me.dgGral.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgGral.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgGral.RowHeadersVisible = False
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgGral.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgGral.RowTemplate.Height = 32
        Me.dgGral.Size = New System.Drawing.Size(1666, 315)
        Me.dgGral.TabIndex = 675
        '
        'ColSucursal
        '
        Me.ColSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSucursal.DataPropertyName = "Sucursal"
        Me.ColSucursal.HeaderText = "Sucursal"
        Me.ColSucursal.Name = "ColSucursal"
        Me.ColSucursal.ReadOnly = True
        Me.ColSucursal.Width = 94
        '
        'ColPorVencer
        '
        Me.ColPorVencer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPorVencer.DataPropertyName = "SaldoporVencer"
        Me.ColPorVencer.HeaderText = "$ Por Vencer"
        Me.ColPorVencer.Name = "ColPorVencer"
        Me.ColPorVencer.ReadOnly = True
        Me.ColPorVencer.Width = 115
        '
        'ColCobranzaNormal
        '
        Me.ColCobranzaNormal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCobranzaNormal.DataPropertyName = "CobranzaNormal"
        Me.ColCobranzaNormal.HeaderText = "$ Cobranza Normal"
        Me.ColCobranzaNormal.Name = "ColCobranzaNormal"
        Me.ColCobranzaNormal.ReadOnly = True
        Me.ColCobranzaNormal.Width = 154
        '
        'ColCobranzaContado
        '
        Me.ColCobranzaContado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCobranzaContado.DataPropertyName = "CobranzaContado"
        Me.ColCobranzaContado.HeaderText = "$ Cobranza Contado"
        Me.ColCobranzaContado.Name = "ColCobranzaContado"
        Me.ColCobranzaContado.ReadOnly = True
        Me.ColCobranzaContado.Width = 163
        '
        'ColCobranzaAnticipada
        '
        Me.ColCobranzaAnticipada.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCobranzaAnticipada.DataPropertyName = "CobranzaAnticipada"
        Me.ColCobranzaAnticipada.HeaderText = "$ Cobranza Anticipada"
        Me.ColCobranzaAnticipada.Name = "ColCobranzaAnticipada"
        Me.ColCobranzaAnticipada.ReadOnly = True
        Me.ColCobranzaAnticipada.Width = 174
        '
        'ColNCR
        '
        Me.ColNCR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNCR.DataPropertyName = "NCR"
        Me.ColNCR.HeaderText = "$ NCR"
        Me.ColNCR.Name = "ColNCR"
        Me.ColNCR.ReadOnly = True
        Me.ColNCR.Width = 74
        '
        'ColTotalCobrado
        '
        Me.ColTotalCobrado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTotalCobrado.DataPropertyName = "TotalCobrado"
        Me.ColTotalCobrado.HeaderText = "$ Total Cobrado"
        Me.ColTotalCobrado.Name = "ColTotalCobrado"
        Me.ColTotalCobrado.ReadOnly = True
        Me.ColTotalCobrado.Width = 135
        '
        'ColPendienteCobro
        '
        Me.ColPendienteCobro.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPendienteCobro.DataPropertyName = "PendienteCobro"
        Me.ColPendienteCobro.HeaderText = "$ Pendiente Cobro"
        Me.ColPendienteCobro.Name = "ColPendienteCobro"
        Me.ColPendienteCobro.ReadOnly = True
        Me.ColPendienteCobro.Width = 151
        '
        'ColEficienciaGral
        '
        Me.ColEficienciaGral.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEficienciaGral.DataPropertyName = "EficienciaGral"
        Me.ColEficienciaGral.HeaderText = "Eficiencia Gral"
        Me.ColEficienciaGral.Name = "ColEficienciaGral"
        Me.ColEficienciaGral.ReadOnly = True
        Me.ColEficienciaGral.Width = 118
        '
        'ColEficienciaCredito
        '
        Me.ColEficienciaCredito.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEficienciaCredito.DataPropertyName = "EficienciaCredito"
        Me.ColEficienciaCredito.HeaderText = "Eficiencia Credito"
        Me.ColEficienciaCredito.Name = "ColEficienciaCredito"
        Me.ColEficienciaCredito.ReadOnly = True
        Me.ColEficienciaCredito.Width = 140
        '
        'ConCtasPorVencer
        '
        Me.ConCtasPorVencer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ConCtasPorVencer.DataPropertyName = "CuentasPorVencer"
        Me.ConCtasPorVencer.HeaderText = "Cuentas Por Vencer"
        Me.ConCtasPorVencer.Name = "ConCtasPorVencer"
        Me.ConCtasPorVencer.ReadOnly = True
        Me.ConCtasPorVencer.Width = 115
        '
        'ColPromDiasPorVencer
        '
        Me.ColPromDiasPorVencer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPromDiasPorVencer.DataPropertyName = "PromDiasPorVencer"
        Me.ColPromDiasPorVencer.HeaderText = "Prom Dias por Vencer"
        Me.ColPromDiasPorVencer.Name = "ColPromDiasPorVencer"
        Me.ColPromDiasPorVencer.ReadOnly = True
        Me.ColPromDiasPorVencer.Width = 126
        '
        'ColPor7D
        '
        Me.ColPor7D.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPor7D.DataPropertyName = "Por7D"
        Me.ColPor7D.HeaderText = "7-D"
        Me.ColPor7D.Name = "ColPor7D"
        Me.ColPor7D.ReadOnly = True
        Me.ColPor7D.Width = 61
        '
        'ColPor15D
        '
        Me.ColPor15D.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPor15D.DataPropertyName = "Por15D"
        Me.ColPor15D.HeaderText = "15-D"
        Me.ColPor15D.Name = "ColPor15D"
        Me.ColPor15D.ReadOnly = True
        Me.ColPor15D.Width = 70
        '
        'ColPor30D
        '
        Me.ColPor30D.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPor30D.DataPropertyName = "Por30D"
        Me.ColPor30D.HeaderText = "30-D"
        Me.ColPor30D.Name = "ColPor30D"
        Me.ColPor30D.ReadOnly = True
        Me.ColPor30D.Width = 70
        '
        'ColPor45D
        '
        Me.ColPor45D.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPor45D.DataPropertyName = "Por45D"
        Me.ColPor45D.HeaderText = "45-D"
        Me.ColPor45D.Name = "ColPor45D"
        Me.ColPor45D.ReadOnly = True
        Me.ColPor45D.Width = 70
        '
        'ColPorMayor45D
        '
        Me.ColPorMayor45D.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPorMayor45D.DataPropertyName = "PorMayor45D"
        Me.ColPorMayor45D.HeaderText = "Mayor 45 D"
        Me.ColPorMayor45D.Name = "ColPorMayor45D"
        Me.ColPorMayor45D.ReadOnly = True
        Me.ColPorMayor45D.Width = 97
        '
        'ColObj7D
        '
        Me.ColObj7D.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColObj7D.DataPropertyName = "Obj7D"
        Me.ColObj7D.HeaderText = "7-D"
        Me.ColObj7D.Name = "ColObj7D"
        Me.ColObj7D.ReadOnly = True
        Me.ColObj7D.Width = 61
        '
        'ColObj15D
        '
        Me.ColObj15D.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColObj15D.DataPropertyName = "Obj15D"
        Me.ColObj15D.HeaderText = "15-D"
        Me.ColObj15D.Name = "ColObj15D"
        Me.ColObj15D.ReadOnly = True
        Me.ColObj15D.Width = 70
        '
        'ColObj30D
        '
        Me.ColObj30D.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColObj30D.DataPropertyName = "Obj30D"
        Me.ColObj30D.HeaderText = "30-D"
        Me.ColObj30D.Name = "ColObj30D"
        Me.ColObj30D.ReadOnly = True
        Me.ColObj30D.Width = 70
        '
        'ColObj45D
        '
        Me.ColObj45D.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColObj45D.DataPropertyName = "Obj45D"
        Me.ColObj45D.HeaderText = "45-D"
        Me.ColObj45D.Name = "ColObj45D"
        Me.ColObj45D.ReadOnly = True
        Me.ColObj45D.Width = 70
        '
        'ColObjMayor45D
        '
        Me.ColObjMayor45D.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColObjMayor45D.DataPropertyName = "ObjMayor45D"
        Me.ColObjMayor45D.HeaderText = "Mayor 45 D"
        Me.ColObjMayor45D.Name = "ColObjMayor45D"
        Me.ColObjMayor45D.ReadOnly = True
        Me.ColObjMayor45D.Width = 97
        '
        'TBP_Base
        '
        Me.TBP_Base.AutoSize = True
        Me.TBP_Base.BackColor = System.Drawing.Color.White
        Me.TBP_Base.ColumnCount = 1
        Me.TBP_Base.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TBP_Base.Controls.Add(Me.TLP_MenuSuperior, 0, 0)
        Me.TBP_Base.Controls.Add(Me.pnlCabeceraGrid, 0, 1)
        Me.TBP_Base.Dock = System.Windows.Forms.DockStyle.Top
        Me.TBP_Base.Location = New System.Drawing.Point(4, 4)
        Me.TBP_Base.Margin = New System.Windows.Forms.Padding(4)
        Me.TBP_Base.Name = "TBP_Base"
        Me.TBP_Base.RowCount = 2
        Me.TBP_Base.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TBP_Base.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TBP_Base.Size = New System.Drawing.Size(1666, 170)
        Me.TBP_Base.TabIndex = 1
        '
        'TLP_MenuSuperior
        '
        Me.TLP_MenuSuperior.BackColor = System.Drawing.Color.Honeydew
        Me.TLP_MenuSuperior.ColumnCount = 5
        Me.TBP_Base.SetColumnSpan(Me.TLP_MenuSuperior, 3)
        Me.TLP_MenuSuperior.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP_MenuSuperior.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP_MenuSuperior.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP_MenuSuperior.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLP_MenuSuperior.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 142.0!))
        Me.TLP_MenuSuperior.Controls.Add(Me.pnlGrafica_Gral, 1, 0)
        Me.TLP_MenuSuperior.Controls.Add(Me.pnlTotales_Gral, 0, 0)
        Me.TLP_MenuSuperior.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_MenuSuperior.Location = New System.Drawing.Point(4, 4)
        Me.TLP_MenuSuperior.Margin = New System.Windows.Forms.Padding(4)
        Me.TLP_MenuSuperior.Name = "TLP_MenuSuperior"
        Me.TLP_MenuSuperior.RowCount = 1
        Me.TLP_MenuSuperior.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_MenuSuperior.Size = New System.Drawing.Size(1658, 142)
        Me.TLP_MenuSuperior.TabIndex = 1
        '
        'pnlGrafica_Gral
        '
        Me.TLP_MenuSuperior.SetColumnSpan(Me.pnlGrafica_Gral, 2)
        Me.pnlGrafica_Gral.Controls.Add(Me.Label29)
        Me.pnlGrafica_Gral.Controls.Add(Me.Label28)
        Me.pnlGrafica_Gral.Controls.Add(Me.Label2)
        Me.pnlGrafica_Gral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrafica_Gral.Location = New System.Drawing.Point(1140, 3)
        Me.pnlGrafica_Gral.Name = "pnlGrafica_Gral"
        Me.pnlGrafica_Gral.Size = New System.Drawing.Size(515, 136)
        Me.pnlGrafica_Gral.TabIndex = 3
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label29.Location = New System.Drawing.Point(288, 108)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(59, 17)
        Me.Label29.TabIndex = 12
        Me.Label29.Text = "Credito"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label28.Location = New System.Drawing.Point(79, 108)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(60, 17)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "General"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 23)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Eficiencia"
        '
        'pnlTotales_Gral
        '
        Me.TLP_MenuSuperior.SetColumnSpan(Me.pnlTotales_Gral, 3)
        Me.pnlTotales_Gral.Controls.Add(Me.Label27)
        Me.pnlTotales_Gral.Controls.Add(Me.txtTotalCobrado)
        Me.pnlTotales_Gral.Controls.Add(Me.txtNCR)
        Me.pnlTotales_Gral.Controls.Add(Me.Label26)
        Me.pnlTotales_Gral.Controls.Add(Me.txtCobranzaContado)
        Me.pnlTotales_Gral.Controls.Add(Me.Label19)
        Me.pnlTotales_Gral.Controls.Add(Me.Label18)
        Me.pnlTotales_Gral.Controls.Add(Me.txtCobranzaAnticipada)
        Me.pnlTotales_Gral.Controls.Add(Me.Label16)
        Me.pnlTotales_Gral.Controls.Add(Me.txtPromDiasPorVencer)
        Me.pnlTotales_Gral.Controls.Add(Me.txtCuentasPorVencer)
        Me.pnlTotales_Gral.Controls.Add(Me.txtCobranzaPendiente)
        Me.pnlTotales_Gral.Controls.Add(Me.txtCobranzaNormal)
        Me.pnlTotales_Gral.Controls.Add(Me.txtObjPorVencer)
        Me.pnlTotales_Gral.Controls.Add(Me.Label12)
        Me.pnlTotales_Gral.Controls.Add(Me.Label9)
        Me.pnlTotales_Gral.Controls.Add(Me.Label11)
        Me.pnlTotales_Gral.Controls.Add(Me.Label8)
        Me.pnlTotales_Gral.Controls.Add(Me.Label7)
        Me.pnlTotales_Gral.Controls.Add(Me.Label17)
        Me.pnlTotales_Gral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTotales_Gral.Location = New System.Drawing.Point(3, 3)
        Me.pnlTotales_Gral.Name = "pnlTotales_Gral"
        Me.pnlTotales_Gral.Size = New System.Drawing.Size(1131, 136)
        Me.pnlTotales_Gral.TabIndex = 2
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label27.Location = New System.Drawing.Point(539, 11)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(114, 21)
        Me.Label27.TabIndex = 19
        Me.Label27.Text = "Total Cobrado"
        '
        'txtTotalCobrado
        '
        Me.txtTotalCobrado.BackColor = System.Drawing.Color.Honeydew
        Me.txtTotalCobrado.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotalCobrado.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalCobrado.ForeColor = System.Drawing.Color.Navy
        Me.txtTotalCobrado.Location = New System.Drawing.Point(706, 5)
        Me.txtTotalCobrado.Name = "txtTotalCobrado"
        Me.txtTotalCobrado.Size = New System.Drawing.Size(183, 22)
        Me.txtTotalCobrado.TabIndex = 18
        Me.txtTotalCobrado.Text = "0.00"
        Me.txtTotalCobrado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNCR
        '
        Me.txtNCR.BackColor = System.Drawing.Color.Honeydew
        Me.txtNCR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNCR.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNCR.ForeColor = System.Drawing.Color.Navy
        Me.txtNCR.Location = New System.Drawing.Point(257, 109)
        Me.txtNCR.Name = "txtNCR"
        Me.txtNCR.Size = New System.Drawing.Size(183, 22)
        Me.txtNCR.TabIndex = 17
        Me.txtNCR.Text = "0.00"
        Me.txtNCR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label26.Location = New System.Drawing.Point(151, 108)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(42, 21)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "NCR"
        '
        'txtCobranzaContado
        '
        Me.txtCobranzaContado.BackColor = System.Drawing.Color.Honeydew
        Me.txtCobranzaContado.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCobranzaContado.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobranzaContado.ForeColor = System.Drawing.Color.Navy
        Me.txtCobranzaContado.Location = New System.Drawing.Point(257, 58)
        Me.txtCobranzaContado.Name = "txtCobranzaContado"
        Me.txtCobranzaContado.Size = New System.Drawing.Size(183, 22)
        Me.txtCobranzaContado.TabIndex = 15
        Me.txtCobranzaContado.Text = "0.00"
        Me.txtCobranzaContado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label19.Location = New System.Drawing.Point(151, 57)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(71, 21)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Contado"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label18.Location = New System.Drawing.Point(151, 32)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(63, 21)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "Normal"
        '
        'txtCobranzaAnticipada
        '
        Me.txtCobranzaAnticipada.BackColor = System.Drawing.Color.Honeydew
        Me.txtCobranzaAnticipada.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCobranzaAnticipada.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobranzaAnticipada.ForeColor = System.Drawing.Color.Blue
        Me.txtCobranzaAnticipada.Location = New System.Drawing.Point(257, 82)
        Me.txtCobranzaAnticipada.Name = "txtCobranzaAnticipada"
        Me.txtCobranzaAnticipada.Size = New System.Drawing.Size(183, 22)
        Me.txtCobranzaAnticipada.TabIndex = 11
        Me.txtCobranzaAnticipada.Text = "0.00"
        Me.txtCobranzaAnticipada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label16.Location = New System.Drawing.Point(151, 80)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 21)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "Anticipada"
        '
        'txtPromDiasPorVencer
        '
        Me.txtPromDiasPorVencer.BackColor = System.Drawing.Color.Honeydew
        Me.txtPromDiasPorVencer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPromDiasPorVencer.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPromDiasPorVencer.Location = New System.Drawing.Point(770, 109)
        Me.txtPromDiasPorVencer.Name = "txtPromDiasPorVencer"
        Me.txtPromDiasPorVencer.Size = New System.Drawing.Size(119, 22)
        Me.txtPromDiasPorVencer.TabIndex = 9
        Me.txtPromDiasPorVencer.Text = "0.00"
        Me.txtPromDiasPorVencer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCuentasPorVencer
        '
        Me.txtCuentasPorVencer.BackColor = System.Drawing.Color.Honeydew
        Me.txtCuentasPorVencer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCuentasPorVencer.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCuentasPorVencer.Location = New System.Drawing.Point(770, 77)
        Me.txtCuentasPorVencer.Name = "txtCuentasPorVencer"
        Me.txtCuentasPorVencer.Size = New System.Drawing.Size(119, 22)
        Me.txtCuentasPorVencer.TabIndex = 8
        Me.txtCuentasPorVencer.Text = "0.00"
        Me.txtCuentasPorVencer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCobranzaPendiente
        '
        Me.txtCobranzaPendiente.BackColor = System.Drawing.Color.Honeydew
        Me.txtCobranzaPendiente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCobranzaPendiente.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobranzaPendiente.ForeColor = System.Drawing.Color.Brown
        Me.txtCobranzaPendiente.Location = New System.Drawing.Point(706, 39)
        Me.txtCobranzaPendiente.Name = "txtCobranzaPendiente"
        Me.txtCobranzaPendiente.Size = New System.Drawing.Size(183, 22)
        Me.txtCobranzaPendiente.TabIndex = 7
        Me.txtCobranzaPendiente.Text = "0.00"
        Me.txtCobranzaPendiente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCobranzaNormal
        '
        Me.txtCobranzaNormal.BackColor = System.Drawing.Color.Honeydew
        Me.txtCobranzaNormal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCobranzaNormal.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobranzaNormal.ForeColor = System.Drawing.Color.Navy
        Me.txtCobranzaNormal.Location = New System.Drawing.Point(257, 32)
        Me.txtCobranzaNormal.Name = "txtCobranzaNormal"
        Me.txtCobranzaNormal.Size = New System.Drawing.Size(183, 22)
        Me.txtCobranzaNormal.TabIndex = 6
        Me.txtCobranzaNormal.Text = "0.00"
        Me.txtCobranzaNormal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtObjPorVencer
        '
        Me.txtObjPorVencer.BackColor = System.Drawing.Color.Honeydew
        Me.txtObjPorVencer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtObjPorVencer.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObjPorVencer.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtObjPorVencer.Location = New System.Drawing.Point(257, 2)
        Me.txtObjPorVencer.Name = "txtObjPorVencer"
        Me.txtObjPorVencer.Size = New System.Drawing.Size(183, 22)
        Me.txtObjPorVencer.TabIndex = 5
        Me.txtObjPorVencer.Text = "0.00"
        Me.txtObjPorVencer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label12.Location = New System.Drawing.Point(546, 110)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(225, 21)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Promedio de Dias Por Vencer"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label9.Location = New System.Drawing.Point(616, 78)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(155, 21)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Cuentas Por Vencer"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label11.Location = New System.Drawing.Point(539, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(128, 21)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Saldo Pendiente"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label8.Location = New System.Drawing.Point(46, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 21)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Cobranza"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label7.Location = New System.Drawing.Point(46, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(165, 21)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Objetivos por Vencer"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label17.Location = New System.Drawing.Point(504, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(408, 17)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "__________________________________________________"
        '
        'pnlCabeceraGrid
        '
        Me.pnlCabeceraGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCabeceraGrid.Location = New System.Drawing.Point(3, 153)
        Me.pnlCabeceraGrid.Name = "pnlCabeceraGrid"
        Me.pnlCabeceraGrid.Size = New System.Drawing.Size(1660, 14)
        Me.pnlCabeceraGrid.TabIndex = 673
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabPage1)
        Me.SSTab.Controls.Add(Me.TabPage2)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(4)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1682, 685)
        Me.SSTab.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgDetalle)
        Me.TabPage2.Controls.Add(Me.pnlDet)
        Me.TabPage2.Controls.Add(Me.tbpDet)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1674, 656)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgDetalle
        '
        Me.dgDetalle.AllowUserToAddRows = False
        Me.dgDetalle.AllowUserToDeleteRows = False
        Me.dgDetalle.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgDetalle.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgDetalle.BackgroundColor = System.Drawing.Color.White
        Me.dgDetalle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgDetalle.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgDetalle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDetalle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColIdCliente, Me.ColNombre, Me.ColEstatusComercial, Me.ColDocumento, Me.ColFechaFactura, Me.ColFechaVence, Me.ColFechaPago, Me.ColEstatusDias, Me.ColResponsable, Me.ColAgente, Me.ColDiasPorVencer, Me.ColDC, Me.ColTotalFactura, Me.ColSaldoPorVencer, Me.ColCobranzaNormalD, Me.ColCobranzaContadoD, Me.ColCobranzaAnticipadaD, Me.ColNCRD, Me.ColTotalCobradoD, Me.ColSaldoPendienteD, Me.ColObservaciones})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDetalle.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDetalle.EnableHeadersVisualStyles = False
        Me.dgDetalle.GridColor = System.Drawing.Color.White
        Me.dgDetalle.Location = New System.Drawing.Point(3, 187)
        Me.dgDetalle.Margin = New System.Windows.Forms.Padding(4)
        Me.dgDetalle.Name = "dgDetalle"
        Me.dgDetalle.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDetalle.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgDetalle.RowHeadersVisible = False
        Me.dgDetalle.RowTemplate.Height = 32
        Me.dgDetalle.Size = New System.Drawing.Size(1668, 414)
        Me.dgDetalle.TabIndex = 675
        '
        'ColIdCliente
        '
        Me.ColIdCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColIdCliente.DataPropertyName = "IdCliente"
        Me.ColIdCliente.HeaderText = "Id Cliente"
        Me.ColIdCliente.Name = "ColIdCliente"
        Me.ColIdCliente.ReadOnly = True
        Me.ColIdCliente.Width = 103
        '
        'ColNombre
        '
        Me.ColNombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNombre.DataPropertyName = "Nombre"
        Me.ColNombre.HeaderText = "Nombre"
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.ReadOnly = True
        Me.ColNombre.Width = 92
        '
        'ColEstatusComercial
        '
        Me.ColEstatusComercial.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEstatusComercial.DataPropertyName = "EstatusComercial"
        Me.ColEstatusComercial.HeaderText = "Estatus Comercial"
        Me.ColEstatusComercial.Name = "ColEstatusComercial"
        Me.ColEstatusComercial.ReadOnly = True
        Me.ColEstatusComercial.Width = 159
        '
        'ColDocumento
        '
        Me.ColDocumento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDocumento.DataPropertyName = "Documento"
        Me.ColDocumento.HeaderText = "Documento"
        Me.ColDocumento.Name = "ColDocumento"
        Me.ColDocumento.ReadOnly = True
        Me.ColDocumento.Width = 116
        '
        'ColFechaFactura
        '
        Me.ColFechaFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaFactura.DataPropertyName = "FechaFactura"
        Me.ColFechaFactura.HeaderText = "Fecha Factura"
        Me.ColFechaFactura.Name = "ColFechaFactura"
        Me.ColFechaFactura.ReadOnly = True
        Me.ColFechaFactura.Width = 132
        '
        'ColFechaVence
        '
        Me.ColFechaVence.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaVence.DataPropertyName = "FechaVence"
        Me.ColFechaVence.HeaderText = "Fecha Vence"
        Me.ColFechaVence.Name = "ColFechaVence"
        Me.ColFechaVence.ReadOnly = True
        Me.ColFechaVence.Width = 122
        '
        'ColFechaPago
        '
        Me.ColFechaPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaPago.DataPropertyName = "FehcaPago"
        Me.ColFechaPago.HeaderText = "Fecha Pago"
        Me.ColFechaPago.Name = "ColFechaPago"
        Me.ColFechaPago.ReadOnly = True
        Me.ColFechaPago.Width = 115
        '
        'ColEstatusDias
        '
        Me.ColEstatusDias.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEstatusDias.DataPropertyName = "EstatusDias"
        Me.ColEstatusDias.HeaderText = "Estatus Dias"
        Me.ColEstatusDias.Name = "ColEstatusDias"
        Me.ColEstatusDias.ReadOnly = True
        Me.ColEstatusDias.Width = 120
        '
        'ColResponsable
        '
        Me.ColResponsable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColResponsable.DataPropertyName = "Responsable"
        Me.ColResponsable.HeaderText = "Responsable"
        Me.ColResponsable.Name = "ColResponsable"
        Me.ColResponsable.ReadOnly = True
        Me.ColResponsable.Width = 123
        '
        'ColAgente
        '
        Me.ColAgente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColAgente.DataPropertyName = "Agente"
        Me.ColAgente.HeaderText = "Agente"
        Me.ColAgente.Name = "ColAgente"
        Me.ColAgente.ReadOnly = True
        Me.ColAgente.Width = 86
        '
        'ColDiasPorVencer
        '
        Me.ColDiasPorVencer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDiasPorVencer.DataPropertyName = "DiasPorVencer"
        Me.ColDiasPorVencer.HeaderText = "Dias Por Vencer"
        Me.ColDiasPorVencer.Name = "ColDiasPorVencer"
        Me.ColDiasPorVencer.ReadOnly = True
        Me.ColDiasPorVencer.Width = 144
        '
        'ColDC
        '
        Me.ColDC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDC.DataPropertyName = "DC"
        Me.ColDC.HeaderText = "DC"
        Me.ColDC.Name = "ColDC"
        Me.ColDC.ReadOnly = True
        Me.ColDC.Width = 56
        '
        'ColTotalFactura
        '
        Me.ColTotalFactura.DataPropertyName = "TotalFactura"
        Me.ColTotalFactura.HeaderText = "Total Factura"
        Me.ColTotalFactura.Name = "ColTotalFactura"
        Me.ColTotalFactura.ReadOnly = True
        Me.ColTotalFactura.Width = 127
        '
        'ColSaldoPorVencer
        '
        Me.ColSaldoPorVencer.DataPropertyName = "SaldoPorVencer"
        Me.ColSaldoPorVencer.HeaderText = "Saldo Por Vencer"
        Me.ColSaldoPorVencer.Name = "ColSaldoPorVencer"
        Me.ColSaldoPorVencer.ReadOnly = True
        Me.ColSaldoPorVencer.Width = 154
        '
        'ColCobranzaNormalD
        '
        Me.ColCobranzaNormalD.DataPropertyName = "CobranzaNormalD"
        Me.ColCobranzaNormalD.HeaderText = "Cobranza Normal"
        Me.ColCobranzaNormalD.Name = "ColCobranzaNormalD"
        Me.ColCobranzaNormalD.ReadOnly = True
        Me.ColCobranzaNormalD.Width = 156
        '
        'ColCobranzaContadoD
        '
        Me.ColCobranzaContadoD.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCobranzaContadoD.DataPropertyName = "CobranzaContadoD"
        Me.ColCobranzaContadoD.HeaderText = "Cobranza Contado"
        Me.ColCobranzaContadoD.Name = "ColCobranzaContadoD"
        Me.ColCobranzaContadoD.ReadOnly = True
        Me.ColCobranzaContadoD.Width = 166
        '
        'ColCobranzaAnticipadaD
        '
        Me.ColCobranzaAnticipadaD.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCobranzaAnticipadaD.DataPropertyName = "CobranzaAnticipadaD"
        Me.ColCobranzaAnticipadaD.HeaderText = "Cobranza Anticipada"
        Me.ColCobranzaAnticipadaD.Name = "ColCobranzaAnticipadaD"
        Me.ColCobranzaAnticipadaD.ReadOnly = True
        Me.ColCobranzaAnticipadaD.Width = 178
        '
        'ColNCRD
        '
        Me.ColNCRD.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNCRD.DataPropertyName = "NCR"
        Me.ColNCRD.HeaderText = "NCR"
        Me.ColNCRD.Name = "ColNCRD"
        Me.ColNCRD.ReadOnly = True
        Me.ColNCRD.Width = 67
        '
        'ColTotalCobradoD
        '
        Me.ColTotalCobradoD.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTotalCobradoD.DataPropertyName = "TotalCobrado"
        Me.ColTotalCobradoD.HeaderText = "Total Cobrado"
        Me.ColTotalCobradoD.Name = "ColTotalCobradoD"
        Me.ColTotalCobradoD.ReadOnly = True
        Me.ColTotalCobradoD.Width = 135
        '
        'ColSaldoPendienteD
        '
        Me.ColSaldoPendienteD.DataPropertyName = "SaldoPendienteD"
        Me.ColSaldoPendienteD.HeaderText = "Saldo Pendiente"
        Me.ColSaldoPendienteD.Name = "ColSaldoPendienteD"
        Me.ColSaldoPendienteD.ReadOnly = True
        Me.ColSaldoPendienteD.Width = 147
        '
        'ColObservaciones
        '
        Me.ColObservaciones.DataPropertyName = "Observaciones"
        Me.ColObservaciones.HeaderText = "Observaciones"
        Me.ColObservaciones.Name = "ColObservaciones"
        Me.ColObservaciones.ReadOnly = True
        Me.ColObservaciones.Width = 136
        '
        'pnlDet
        '
        Me.pnlDet.Controls.Add(Me.Btn_ExportaDet_Excel)
        Me.pnlDet.Controls.Add(Me.CmdRegresar)
        Me.pnlDet.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDet.Location = New System.Drawing.Point(3, 601)
        Me.pnlDet.Name = "pnlDet"
        Me.pnlDet.Size = New System.Drawing.Size(1668, 52)
        Me.pnlDet.TabIndex = 677
        '
        'Btn_ExportaDet_Excel
        '
        Me.Btn_ExportaDet_Excel.BackColor = System.Drawing.Color.Honeydew
        Me.Btn_ExportaDet_Excel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_ExportaDet_Excel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Btn_ExportaDet_Excel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_ExportaDet_Excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ExportaDet_Excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ExportaDet_Excel.Image = CType(resources.GetObject("Btn_ExportaDet_Excel.Image"), System.Drawing.Image)
        Me.Btn_ExportaDet_Excel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_ExportaDet_Excel.Location = New System.Drawing.Point(1081, 4)
        Me.Btn_ExportaDet_Excel.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_ExportaDet_Excel.Name = "Btn_ExportaDet_Excel"
        Me.Btn_ExportaDet_Excel.Size = New System.Drawing.Size(130, 37)
        Me.Btn_ExportaDet_Excel.TabIndex = 585
        Me.Btn_ExportaDet_Excel.Text = "&Exportar Excel"
        Me.Btn_ExportaDet_Excel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_ExportaDet_Excel.UseVisualStyleBackColor = False
        '
        'CmdRegresar
        '
        Me.CmdRegresar.BackColor = System.Drawing.Color.White
        Me.CmdRegresar.FlatAppearance.BorderSize = 0
        Me.CmdRegresar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRegresar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRegresar.ForeColor = System.Drawing.Color.Black
        Me.CmdRegresar.Image = CType(resources.GetObject("CmdRegresar.Image"), System.Drawing.Image)
        Me.CmdRegresar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdRegresar.Location = New System.Drawing.Point(1258, 3)
        Me.CmdRegresar.Name = "CmdRegresar"
        Me.CmdRegresar.Size = New System.Drawing.Size(130, 37)
        Me.CmdRegresar.TabIndex = 584
        Me.CmdRegresar.Text = "Regresar"
        Me.CmdRegresar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdRegresar.UseVisualStyleBackColor = False
        '
        'tbpDet
        '
        Me.tbpDet.BackColor = System.Drawing.Color.White
        Me.tbpDet.ColumnCount = 1
        Me.tbpDet.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbpDet.Controls.Add(Me.pnlHeaderDet, 0, 0)
        Me.tbpDet.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbpDet.Location = New System.Drawing.Point(3, 3)
        Me.tbpDet.Margin = New System.Windows.Forms.Padding(4)
        Me.tbpDet.Name = "tbpDet"
        Me.tbpDet.RowCount = 1
        Me.tbpDet.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tbpDet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tbpDet.Size = New System.Drawing.Size(1668, 184)
        Me.tbpDet.TabIndex = 2
        '
        'pnlHeaderDet
        '
        Me.pnlHeaderDet.Controls.Add(Me.TLP_MenuSuperiorDet)
        Me.pnlHeaderDet.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeaderDet.Location = New System.Drawing.Point(3, 3)
        Me.pnlHeaderDet.Name = "pnlHeaderDet"
        Me.pnlHeaderDet.Size = New System.Drawing.Size(1662, 176)
        Me.pnlHeaderDet.TabIndex = 678
        '
        'TLP_MenuSuperiorDet
        '
        Me.TLP_MenuSuperiorDet.ColumnCount = 3
        Me.TLP_MenuSuperiorDet.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 800.0!))
        Me.TLP_MenuSuperiorDet.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP_MenuSuperiorDet.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_MenuSuperiorDet.Controls.Add(Me.pnlGrafica_Efi_Det, 2, 0)
        Me.TLP_MenuSuperiorDet.Controls.Add(Me.pnlGraficaCli, 1, 0)
        Me.TLP_MenuSuperiorDet.Controls.Add(Me.pnlInfoDet, 0, 0)
        Me.TLP_MenuSuperiorDet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_MenuSuperiorDet.Location = New System.Drawing.Point(0, 0)
        Me.TLP_MenuSuperiorDet.Name = "TLP_MenuSuperiorDet"
        Me.TLP_MenuSuperiorDet.RowCount = 1
        Me.TLP_MenuSuperiorDet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_MenuSuperiorDet.Size = New System.Drawing.Size(1662, 176)
        Me.TLP_MenuSuperiorDet.TabIndex = 678
        '
        'pnlGrafica_Efi_Det
        '
        Me.pnlGrafica_Efi_Det.Controls.Add(Me.Label3)
        Me.pnlGrafica_Efi_Det.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrafica_Efi_Det.Location = New System.Drawing.Point(1359, 3)
        Me.pnlGrafica_Efi_Det.Name = "pnlGrafica_Efi_Det"
        Me.pnlGrafica_Efi_Det.Size = New System.Drawing.Size(300, 170)
        Me.pnlGrafica_Efi_Det.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 23)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Eficiencia"
        '
        'pnlGraficaCli
        '
        Me.pnlGraficaCli.Controls.Add(Me.ChartHighSaldoCli)
        Me.pnlGraficaCli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGraficaCli.Location = New System.Drawing.Point(803, 3)
        Me.pnlGraficaCli.Name = "pnlGraficaCli"
        Me.pnlGraficaCli.Size = New System.Drawing.Size(550, 170)
        Me.pnlGraficaCli.TabIndex = 7
        '
        'ChartHighSaldoCli
        '
        Me.ChartHighSaldoCli.BorderlineWidth = 0
        ChartArea1.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Horizontal
        If ChartArea1.AxisX IsNot Nothing Then ' Mono's ChartArea has no axes, cursors or position
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea1.AxisX.MajorGrid.Enabled = False
        ChartArea1.AxisX.MajorTickMark.Enabled = False
        ChartArea1.AxisX.ScaleBreakStyle.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea1.AxisX2.MajorGrid.Enabled = False
        ChartArea1.AxisX2.MajorTickMark.Enabled = False
        ChartArea1.AxisY.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea1.AxisY.MajorGrid.Enabled = False
        ChartArea1.AxisY.MajorTickMark.Enabled = False
        ChartArea1.AxisY2.MajorGrid.Enabled = False
        ChartArea1.AxisY2.MajorTickMark.Enabled = False
        ChartArea1.BackImageAlignment = System.Windows.Forms.DataVisualization.Charting.ChartImageAlignmentStyle.TopRight
        ChartArea1.BorderColor = System.Drawing.Color.Transparent
        ChartArea1.CursorX.AxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        ChartArea1.CursorY.AxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 65.19966!
        ChartArea1.Position.Width = 90.0!
        ChartArea1.Position.Y = 17.85694!
        End If
        Try : Me.ChartHighSaldoCli.ChartAreas.Add(ChartArea1) : Catch ex As NotImplementedException : End Try ' Mono's Chart takes no ChartAreas
        Me.ChartHighSaldoCli.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.BackColor = System.Drawing.Color.White
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend1.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Column
        Legend1.Name = "Legend1"
        If Me.ChartHighSaldoCli.Legends IsNot Nothing Then Me.ChartHighSaldoCli.Legends.Add(Legend1) ' Mono's Chart has no Legends
        Me.ChartHighSaldoCli.Location = New System.Drawing.Point(0, 0)
        Me.ChartHighSaldoCli.Margin = New System.Windows.Forms.Padding(5)
        Me.ChartHighSaldoCli.Name = "ChartHighSaldoCli"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series1.CustomProperties = "PyramidLabelStyle=Outside, PyramidValueType=Surface, LabelStyle=TopRight, Pyramid" &
    "OutsideLabelPlacement=Left, FunnelStyle=YIsWidth"
        Series1.IsVisibleInLegend = False
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        DataPoint1.CustomProperties = "FunnelLabelStyle=Inside"
        DataPoint1.IsValueShownAsLabel = False
        DataPoint1.IsVisibleInLegend = False
        DataPoint2.CustomProperties = "FunnelLabelStyle=Inside"
        DataPoint2.IsValueShownAsLabel = False
        DataPoint2.IsVisibleInLegend = False
        DataPoint3.CustomProperties = "FunnelLabelStyle=Inside"
        DataPoint3.IsValueShownAsLabel = False
        DataPoint3.IsVisibleInLegend = False
        DataPoint4.CustomProperties = "FunnelLabelStyle=Inside"
        DataPoint4.IsValueShownAsLabel = False
        DataPoint4.IsVisibleInLegend = False
        DataPoint5.CustomProperties = "FunnelLabelStyle=Inside"
        DataPoint5.IsValueShownAsLabel = False
        DataPoint5.IsVisibleInLegend = False
        Series1.Points.Add(DataPoint1)
        Series1.Points.Add(DataPoint2)
        Series1.Points.Add(DataPoint3)
        Series1.Points.Add(DataPoint4)
        Series1.Points.Add(DataPoint5)
        Series1.YValuesPerPoint = 5
        Try : Me.ChartHighSaldoCli.Series.Add(Series1) : Catch ex As NotImplementedException : End Try ' Mono's Chart takes no Series
        Me.ChartHighSaldoCli.Size = New System.Drawing.Size(550, 170)
        Me.ChartHighSaldoCli.TabIndex = 34
        '
        'pnlInfoDet
        '
        Me.pnlInfoDet.Controls.Add(Me.txtTotalCobradoDet)
        Me.pnlInfoDet.Controls.Add(Me.Label25)
        Me.pnlInfoDet.Controls.Add(Me.txtNCRDet)
        Me.pnlInfoDet.Controls.Add(Me.Label24)
        Me.pnlInfoDet.Controls.Add(Me.txtCobranzaAnticipadaDet)
        Me.pnlInfoDet.Controls.Add(Me.Label22)
        Me.pnlInfoDet.Controls.Add(Me.Label21)
        Me.pnlInfoDet.Controls.Add(Me.txtCobranzaContadoDet)
        Me.pnlInfoDet.Controls.Add(Me.Label20)
        Me.pnlInfoDet.Controls.Add(Me.txtPromDiasPorVencerDet)
        Me.pnlInfoDet.Controls.Add(Me.txtCuentasPorVencerDet)
        Me.pnlInfoDet.Controls.Add(Me.txtCobranzaPendienteDet)
        Me.pnlInfoDet.Controls.Add(Me.txtCobranzaNormalDet)
        Me.pnlInfoDet.Controls.Add(Me.txtObjPorVencerDet)
        Me.pnlInfoDet.Controls.Add(Me.Label4)
        Me.pnlInfoDet.Controls.Add(Me.Label5)
        Me.pnlInfoDet.Controls.Add(Me.Label10)
        Me.pnlInfoDet.Controls.Add(Me.Label13)
        Me.pnlInfoDet.Controls.Add(Me.Label15)
        Me.pnlInfoDet.Controls.Add(Me.Label23)
        Me.pnlInfoDet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInfoDet.Location = New System.Drawing.Point(3, 3)
        Me.pnlInfoDet.Name = "pnlInfoDet"
        Me.pnlInfoDet.Size = New System.Drawing.Size(794, 170)
        Me.pnlInfoDet.TabIndex = 6
        '
        'txtTotalCobradoDet
        '
        Me.txtTotalCobradoDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotalCobradoDet.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalCobradoDet.Location = New System.Drawing.Point(570, 6)
        Me.txtTotalCobradoDet.Name = "txtTotalCobradoDet"
        Me.txtTotalCobradoDet.Size = New System.Drawing.Size(183, 22)
        Me.txtTotalCobradoDet.TabIndex = 19
        Me.txtTotalCobradoDet.Text = "0.00"
        Me.txtTotalCobradoDet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(410, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(100, 18)
        Me.Label25.TabIndex = 18
        Me.Label25.Text = "Total Cobrado"
        '
        'txtNCRDet
        '
        Me.txtNCRDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNCRDet.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNCRDet.Location = New System.Drawing.Point(204, 112)
        Me.txtNCRDet.Name = "txtNCRDet"
        Me.txtNCRDet.Size = New System.Drawing.Size(183, 22)
        Me.txtNCRDet.TabIndex = 17
        Me.txtNCRDet.Text = "0.00"
        Me.txtNCRDet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(96, 115)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(36, 18)
        Me.Label24.TabIndex = 16
        Me.Label24.Text = "NCR"
        '
        'txtCobranzaAnticipadaDet
        '
        Me.txtCobranzaAnticipadaDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCobranzaAnticipadaDet.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobranzaAnticipadaDet.ForeColor = System.Drawing.Color.Blue
        Me.txtCobranzaAnticipadaDet.Location = New System.Drawing.Point(204, 84)
        Me.txtCobranzaAnticipadaDet.Name = "txtCobranzaAnticipadaDet"
        Me.txtCobranzaAnticipadaDet.Size = New System.Drawing.Size(183, 22)
        Me.txtCobranzaAnticipadaDet.TabIndex = 14
        Me.txtCobranzaAnticipadaDet.Text = "0.00"
        Me.txtCobranzaAnticipadaDet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(96, 89)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 18)
        Me.Label22.TabIndex = 13
        Me.Label22.Text = "Anticipada"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(96, 31)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(54, 18)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "Normal"
        '
        'txtCobranzaContadoDet
        '
        Me.txtCobranzaContadoDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCobranzaContadoDet.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobranzaContadoDet.Location = New System.Drawing.Point(204, 56)
        Me.txtCobranzaContadoDet.Name = "txtCobranzaContadoDet"
        Me.txtCobranzaContadoDet.Size = New System.Drawing.Size(183, 22)
        Me.txtCobranzaContadoDet.TabIndex = 11
        Me.txtCobranzaContadoDet.Text = "0.00"
        Me.txtCobranzaContadoDet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(96, 60)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(62, 18)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "Contado"
        '
        'txtPromDiasPorVencerDet
        '
        Me.txtPromDiasPorVencerDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPromDiasPorVencerDet.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPromDiasPorVencerDet.Location = New System.Drawing.Point(634, 104)
        Me.txtPromDiasPorVencerDet.Name = "txtPromDiasPorVencerDet"
        Me.txtPromDiasPorVencerDet.Size = New System.Drawing.Size(119, 22)
        Me.txtPromDiasPorVencerDet.TabIndex = 9
        Me.txtPromDiasPorVencerDet.Text = "0.00"
        Me.txtPromDiasPorVencerDet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCuentasPorVencerDet
        '
        Me.txtCuentasPorVencerDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCuentasPorVencerDet.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCuentasPorVencerDet.Location = New System.Drawing.Point(634, 72)
        Me.txtCuentasPorVencerDet.Name = "txtCuentasPorVencerDet"
        Me.txtCuentasPorVencerDet.Size = New System.Drawing.Size(119, 22)
        Me.txtCuentasPorVencerDet.TabIndex = 8
        Me.txtCuentasPorVencerDet.Text = "0.00"
        Me.txtCuentasPorVencerDet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCobranzaPendienteDet
        '
        Me.txtCobranzaPendienteDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCobranzaPendienteDet.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobranzaPendienteDet.ForeColor = System.Drawing.Color.Maroon
        Me.txtCobranzaPendienteDet.Location = New System.Drawing.Point(570, 44)
        Me.txtCobranzaPendienteDet.Name = "txtCobranzaPendienteDet"
        Me.txtCobranzaPendienteDet.Size = New System.Drawing.Size(183, 22)
        Me.txtCobranzaPendienteDet.TabIndex = 7
        Me.txtCobranzaPendienteDet.Text = "0.00"
        Me.txtCobranzaPendienteDet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCobranzaNormalDet
        '
        Me.txtCobranzaNormalDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCobranzaNormalDet.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobranzaNormalDet.Location = New System.Drawing.Point(204, 31)
        Me.txtCobranzaNormalDet.Name = "txtCobranzaNormalDet"
        Me.txtCobranzaNormalDet.Size = New System.Drawing.Size(183, 22)
        Me.txtCobranzaNormalDet.TabIndex = 6
        Me.txtCobranzaNormalDet.Text = "0.00"
        Me.txtCobranzaNormalDet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtObjPorVencerDet
        '
        Me.txtObjPorVencerDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtObjPorVencerDet.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObjPorVencerDet.Location = New System.Drawing.Point(204, 5)
        Me.txtObjPorVencerDet.Name = "txtObjPorVencerDet"
        Me.txtObjPorVencerDet.Size = New System.Drawing.Size(183, 22)
        Me.txtObjPorVencerDet.TabIndex = 5
        Me.txtObjPorVencerDet.Text = "0.00"
        Me.txtObjPorVencerDet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(420, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(197, 18)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Promedio de Dias Por Vencer"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(480, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(137, 18)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Cuentas Por Vencer"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(410, 37)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(110, 18)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Saldo Pendiente"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(7, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 18)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Cobranza"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(145, 18)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Objetivos por Vencer"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label23.Location = New System.Drawing.Point(404, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(408, 17)
        Me.Label23.TabIndex = 15
        Me.Label23.Text = "__________________________________________________"
        '
        'frmObjPorVencer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1682, 685)
        Me.Controls.Add(Me.SSTab)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmObjPorVencer"
        Me.Text = "Objetivos por Vencer pos Sucursal"
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgGral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TBP_Base.ResumeLayout(False)
        Me.TLP_MenuSuperior.ResumeLayout(False)
        Me.pnlGrafica_Gral.ResumeLayout(False)
        Me.pnlGrafica_Gral.PerformLayout()
        Me.pnlTotales_Gral.ResumeLayout(False)
        Me.pnlTotales_Gral.PerformLayout()
        Me.SSTab.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDet.ResumeLayout(False)
        Me.tbpDet.ResumeLayout(False)
        Me.pnlHeaderDet.ResumeLayout(False)
        Me.TLP_MenuSuperiorDet.ResumeLayout(False)
        Me.pnlGrafica_Efi_Det.ResumeLayout(False)
        Me.pnlGrafica_Efi_Det.PerformLayout()
        Me.pnlGraficaCli.ResumeLayout(False)
        Try : CType(Me.ChartHighSaldoCli, System.ComponentModel.ISupportInitialize).EndInit() : Catch ex As NotImplementedException : End Try ' Mono's Chart has no EndInit
        Me.pnlInfoDet.ResumeLayout(False)
        Me.pnlInfoDet.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
