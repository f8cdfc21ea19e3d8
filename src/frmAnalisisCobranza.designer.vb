<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnalisisCobranza
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.lblDesde = New System.Windows.Forms.Label()
        Me.lblHasta = New System.Windows.Forms.Label()
        Me.lblSucursal = New System.Windows.Forms.Label()
        Me.lblEmpresa = New System.Windows.Forms.Label()
        Me.lblInterco = New System.Windows.Forms.Label()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.CboSucursal = New System.Windows.Forms.ComboBox()
        Me.CboEmpresa = New System.Windows.Forms.ComboBox()
        Me.CboIntercompania = New System.Windows.Forms.ComboBox()
        Me.cmdFiltrar = New System.Windows.Forms.Button()
        Me.BtnExcel = New System.Windows.Forms.Button()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.lblResumen = New System.Windows.Forms.Label()
        Me.pnlKpis = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlContent = New System.Windows.Forms.Panel()
        Me.pnlTend = New System.Windows.Forms.Panel()
        Me.lblTitTend = New System.Windows.Forms.Label()
        Me.ChartTendencia = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.pnlFormas = New System.Windows.Forms.Panel()
        Me.ChartFormas = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GridFormas = New System.Windows.Forms.DataGridView()
        Me.colFForma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFFacturas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFPct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFDias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFConc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTitFormas = New System.Windows.Forms.Label()
        Me.pnlCC = New System.Windows.Forms.Panel()
        Me.GridCC = New System.Windows.Forms.DataGridView()
        Me.colTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFacturas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPctMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTicket = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPagosFact = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPct1Pago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDiasCobro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPctTiempo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTitCC = New System.Windows.Forms.Label()
        Me.pnlCorte = New System.Windows.Forms.Panel()
        Me.tabCorte = New System.Windows.Forms.TabControl()
        Me.tpPue = New System.Windows.Forms.TabPage()
        Me.gridPue = New System.Windows.Forms.DataGridView()
        Me.tpConc = New System.Windows.Forms.TabPage()
        Me.gridConc = New System.Windows.Forms.DataGridView()
        Me.tpTimb = New System.Windows.Forms.TabPage()
        Me.gridTimb = New System.Windows.Forms.DataGridView()
        Me.lblTitCorte = New System.Windows.Forms.Label()
        Me.FrameConsultas.SuspendLayout()
        Me.pnlContent.SuspendLayout()
        Me.pnlTend.SuspendLayout()
        Try : CType(Me.ChartTendencia, System.ComponentModel.ISupportInitialize).BeginInit() : Catch ex As NotImplementedException : End Try ' Mono's Chart has no BeginInit
        Me.pnlFormas.SuspendLayout()
        Try : CType(Me.ChartFormas, System.ComponentModel.ISupportInitialize).BeginInit() : Catch ex As NotImplementedException : End Try ' Mono's Chart has no BeginInit
        CType(Me.GridFormas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCC.SuspendLayout()
        CType(Me.GridCC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCorte.SuspendLayout()
        Me.tabCorte.SuspendLayout()
        Me.tpPue.SuspendLayout()
        CType(Me.gridPue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpConc.SuspendLayout()
        CType(Me.gridConc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpTimb.SuspendLayout()
        CType(Me.gridTimb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrameConsultas
        '
        Me.FrameConsultas.Controls.Add(Me.lblDesde)
        Me.FrameConsultas.Controls.Add(Me.lblHasta)
        Me.FrameConsultas.Controls.Add(Me.lblSucursal)
        Me.FrameConsultas.Controls.Add(Me.lblEmpresa)
        Me.FrameConsultas.Controls.Add(Me.lblInterco)
        Me.FrameConsultas.Controls.Add(Me.DpFechaIni)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFin)
        Me.FrameConsultas.Controls.Add(Me.CboSucursal)
        Me.FrameConsultas.Controls.Add(Me.CboEmpresa)
        Me.FrameConsultas.Controls.Add(Me.CboIntercompania)
        Me.FrameConsultas.Controls.Add(Me.cmdFiltrar)
        Me.FrameConsultas.Controls.Add(Me.BtnExcel)
        Me.FrameConsultas.Controls.Add(Me.Barra)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameConsultas.Location = New System.Drawing.Point(0, 0)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.FrameConsultas.Size = New System.Drawing.Size(1184, 72)
        Me.FrameConsultas.TabIndex = 0
        Me.FrameConsultas.TabStop = False
        Me.FrameConsultas.Text = "Filtros"
        '
        'lblDesde
        '
        Me.lblDesde.AutoSize = True
        Me.lblDesde.Location = New System.Drawing.Point(12, 16)
        Me.lblDesde.Name = "lblDesde"
        Me.lblDesde.Size = New System.Drawing.Size(43, 15)
        Me.lblDesde.TabIndex = 0
        Me.lblDesde.Text = "Desde"
        '
        'lblHasta
        '
        Me.lblHasta.AutoSize = True
        Me.lblHasta.Location = New System.Drawing.Point(140, 16)
        Me.lblHasta.Name = "lblHasta"
        Me.lblHasta.Size = New System.Drawing.Size(38, 15)
        Me.lblHasta.TabIndex = 1
        Me.lblHasta.Text = "Hasta"
        '
        'lblSucursal
        '
        Me.lblSucursal.AutoSize = True
        Me.lblSucursal.Location = New System.Drawing.Point(268, 16)
        Me.lblSucursal.Name = "lblSucursal"
        Me.lblSucursal.Size = New System.Drawing.Size(54, 15)
        Me.lblSucursal.TabIndex = 2
        Me.lblSucursal.Text = "Sucursal"
        '
        'lblEmpresa
        '
        Me.lblEmpresa.AutoSize = True
        Me.lblEmpresa.Location = New System.Drawing.Point(448, 16)
        Me.lblEmpresa.Name = "lblEmpresa"
        Me.lblEmpresa.Size = New System.Drawing.Size(55, 15)
        Me.lblEmpresa.TabIndex = 3
        Me.lblEmpresa.Text = "Empresa"
        '
        'lblInterco
        '
        Me.lblInterco.AutoSize = True
        Me.lblInterco.Location = New System.Drawing.Point(596, 16)
        Me.lblInterco.Name = "lblInterco"
        Me.lblInterco.Size = New System.Drawing.Size(82, 15)
        Me.lblInterco.TabIndex = 4
        Me.lblInterco.Text = "Intercompañía"
        '
        'DpFechaIni
        '
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIni.Location = New System.Drawing.Point(12, 36)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(120, 23)
        Me.DpFechaIni.TabIndex = 5
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(140, 36)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(120, 23)
        Me.DpFechaFin.TabIndex = 6
        '
        'CboSucursal
        '
        Me.CboSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursal.Location = New System.Drawing.Point(268, 36)
        Me.CboSucursal.Name = "CboSucursal"
        Me.CboSucursal.Size = New System.Drawing.Size(174, 23)
        Me.CboSucursal.TabIndex = 7
        '
        'CboEmpresa
        '
        Me.CboEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEmpresa.Location = New System.Drawing.Point(448, 36)
        Me.CboEmpresa.Name = "CboEmpresa"
        Me.CboEmpresa.Size = New System.Drawing.Size(142, 23)
        Me.CboEmpresa.TabIndex = 8
        '
        'CboIntercompania
        '
        Me.CboIntercompania.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboIntercompania.Location = New System.Drawing.Point(596, 36)
        Me.CboIntercompania.Name = "CboIntercompania"
        Me.CboIntercompania.Size = New System.Drawing.Size(120, 23)
        Me.CboIntercompania.TabIndex = 9
        '
        'cmdFiltrar
        '
        Me.cmdFiltrar.Location = New System.Drawing.Point(730, 34)
        Me.cmdFiltrar.Name = "cmdFiltrar"
        Me.cmdFiltrar.Size = New System.Drawing.Size(90, 27)
        Me.cmdFiltrar.TabIndex = 10
        Me.cmdFiltrar.Text = "Filtrar"
        Me.cmdFiltrar.UseVisualStyleBackColor = True
        '
        'BtnExcel
        '
        Me.BtnExcel.Location = New System.Drawing.Point(826, 34)
        Me.BtnExcel.Name = "BtnExcel"
        Me.BtnExcel.Size = New System.Drawing.Size(140, 27)
        Me.BtnExcel.TabIndex = 11
        Me.BtnExcel.Text = "Exportar a Excel"
        Me.BtnExcel.UseVisualStyleBackColor = True
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(980, 36)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(180, 23)
        Me.Barra.TabIndex = 12
        '
        'lblResumen
        '
        Me.lblResumen.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblResumen.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.lblResumen.ForeColor = System.Drawing.Color.DimGray
        Me.lblResumen.Location = New System.Drawing.Point(0, 72)
        Me.lblResumen.Name = "lblResumen"
        Me.lblResumen.Padding = New System.Windows.Forms.Padding(4, 4, 0, 0)
        Me.lblResumen.Size = New System.Drawing.Size(1184, 22)
        Me.lblResumen.TabIndex = 1
        Me.lblResumen.Text = "Análisis de Cobranza"
        '
        'pnlKpis
        '
        Me.pnlKpis.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlKpis.Location = New System.Drawing.Point(0, 94)
        Me.pnlKpis.Name = "pnlKpis"
        Me.pnlKpis.Padding = New System.Windows.Forms.Padding(4, 4, 0, 4)
        Me.pnlKpis.Size = New System.Drawing.Size(1184, 102)
        Me.pnlKpis.TabIndex = 2
        Me.pnlKpis.WrapContents = False
        '
        'pnlContent
        '
        Me.pnlContent.AutoScroll = True
        Me.pnlContent.Controls.Add(Me.pnlTend)
        Me.pnlContent.Controls.Add(Me.pnlFormas)
        Me.pnlContent.Controls.Add(Me.pnlCC)
        Me.pnlContent.Controls.Add(Me.pnlCorte)
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContent.Location = New System.Drawing.Point(0, 196)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Size = New System.Drawing.Size(1184, 565)
        Me.pnlContent.TabIndex = 3
        '
        'pnlTend
        '
        Me.pnlTend.Controls.Add(Me.ChartTendencia)
        Me.pnlTend.Controls.Add(Me.lblTitTend)
        Me.pnlTend.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTend.Location = New System.Drawing.Point(0, 670)
        Me.pnlTend.Name = "pnlTend"
        Me.pnlTend.Size = New System.Drawing.Size(1167, 240)
        Me.pnlTend.TabIndex = 3
        '
        'lblTitTend
        '
        Me.lblTitTend.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitTend.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitTend.Location = New System.Drawing.Point(0, 0)
        Me.lblTitTend.Name = "lblTitTend"
        Me.lblTitTend.Padding = New System.Windows.Forms.Padding(6, 4, 0, 0)
        Me.lblTitTend.Size = New System.Drawing.Size(1167, 24)
        Me.lblTitTend.TabIndex = 0
        Me.lblTitTend.Text = "Tendencia mensual: Crédito vs Contado"
        '
        'ChartTendencia
        '
        ChartArea2.Name = "ChartArea1"
        Try : Me.ChartTendencia.ChartAreas.Add(ChartArea2) : Catch ex As NotImplementedException : End Try ' Mono's Chart takes no ChartAreas
        Me.ChartTendencia.Dock = System.Windows.Forms.DockStyle.Fill
        Legend2.Name = "Legend1"
        If Me.ChartTendencia.Legends IsNot Nothing Then Me.ChartTendencia.Legends.Add(Legend2) ' Mono's Chart has no Legends
        Me.ChartTendencia.Location = New System.Drawing.Point(0, 24)
        Me.ChartTendencia.Name = "ChartTendencia"
        Me.ChartTendencia.Size = New System.Drawing.Size(1167, 216)
        Me.ChartTendencia.TabIndex = 1
        '
        'pnlFormas
        '
        Me.pnlFormas.Controls.Add(Me.ChartFormas)
        Me.pnlFormas.Controls.Add(Me.GridFormas)
        Me.pnlFormas.Controls.Add(Me.lblTitFormas)
        Me.pnlFormas.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFormas.Location = New System.Drawing.Point(0, 380)
        Me.pnlFormas.Name = "pnlFormas"
        Me.pnlFormas.Size = New System.Drawing.Size(1167, 290)
        Me.pnlFormas.TabIndex = 2
        '
        'ChartFormas
        '
        ChartArea1.Name = "ChartArea1"
        Try : Me.ChartFormas.ChartAreas.Add(ChartArea1) : Catch ex As NotImplementedException : End Try ' Mono's Chart takes no ChartAreas
        Me.ChartFormas.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Name = "Legend1"
        If Me.ChartFormas.Legends IsNot Nothing Then Me.ChartFormas.Legends.Add(Legend1) ' Mono's Chart has no Legends
        Me.ChartFormas.Location = New System.Drawing.Point(700, 24)
        Me.ChartFormas.Name = "ChartFormas"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Doughnut
        Series1.Legend = "Legend1"
        Series1.Name = "Distribución"
        Try : Me.ChartFormas.Series.Add(Series1) : Catch ex As NotImplementedException : End Try ' Mono's Chart takes no Series
        Me.ChartFormas.Size = New System.Drawing.Size(467, 266)
        Me.ChartFormas.TabIndex = 2
        '
        'GridFormas
        '
        Me.GridFormas.AllowUserToAddRows = False
        Me.GridFormas.AllowUserToDeleteRows = False
        Me.GridFormas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridFormas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridFormas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colFForma, Me.colFFacturas, Me.colFMonto, Me.colFPct, Me.colFDias, Me.colFConc})
        Me.GridFormas.Dock = System.Windows.Forms.DockStyle.Left
        Me.GridFormas.Location = New System.Drawing.Point(0, 24)
        Me.GridFormas.Name = "GridFormas"
        Me.GridFormas.ReadOnly = True
        Me.GridFormas.RowHeadersVisible = False
        Me.GridFormas.Size = New System.Drawing.Size(880, 266)
        Me.GridFormas.TabIndex = 1
        '
        'colFForma
        '
        Me.colFForma.HeaderText = "Forma de pago"
        Me.colFForma.Name = "colFForma"
        Me.colFForma.ReadOnly = True
        Me.colFForma.Width = 200
        '
        'colFFacturas
        '
        Me.colFFacturas.HeaderText = "Facturas"
        Me.colFFacturas.Name = "colFFacturas"
        Me.colFFacturas.ReadOnly = True
        '
        'colFMonto
        '
        Me.colFMonto.HeaderText = "Monto"
        Me.colFMonto.Name = "colFMonto"
        Me.colFMonto.ReadOnly = True
        Me.colFMonto.Width = 130
        '
        'colFPct
        '
        Me.colFPct.HeaderText = "%"
        Me.colFPct.Name = "colFPct"
        Me.colFPct.ReadOnly = True
        Me.colFPct.Width = 60
        '
        'colFDias
        '
        Me.colFDias.HeaderText = "Días cobro prom."
        Me.colFDias.Name = "colFDias"
        Me.colFDias.ReadOnly = True
        '
        'colFConc
        '
        Me.colFConc.HeaderText = "Conciliado"
        Me.colFConc.Name = "colFConc"
        Me.colFConc.ReadOnly = True
        Me.colFConc.Width = 130
        '
        'lblTitFormas
        '
        Me.lblTitFormas.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitFormas.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitFormas.Location = New System.Drawing.Point(0, 0)
        Me.lblTitFormas.Name = "lblTitFormas"
        Me.lblTitFormas.Padding = New System.Windows.Forms.Padding(6, 4, 0, 0)
        Me.lblTitFormas.Size = New System.Drawing.Size(1167, 24)
        Me.lblTitFormas.TabIndex = 0
        Me.lblTitFormas.Text = "Formas de Pago (de la cobranza real)"
        '
        'pnlCC
        '
        Me.pnlCC.Controls.Add(Me.GridCC)
        Me.pnlCC.Controls.Add(Me.lblTitCC)
        Me.pnlCC.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCC.Location = New System.Drawing.Point(0, 256)
        Me.pnlCC.Name = "pnlCC"
        Me.pnlCC.Size = New System.Drawing.Size(1167, 124)
        Me.pnlCC.TabIndex = 1
        '
        'GridCC
        '
        Me.GridCC.AllowUserToAddRows = False
        Me.GridCC.AllowUserToDeleteRows = False
        Me.GridCC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridCC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTipo, Me.colFacturas, Me.colMonto, Me.colPctMonto, Me.colTicket, Me.colPagosFact, Me.colPct1Pago, Me.colDiasCobro, Me.colPctTiempo})
        Me.GridCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridCC.Location = New System.Drawing.Point(0, 24)
        Me.GridCC.Name = "GridCC"
        Me.GridCC.ReadOnly = True
        Me.GridCC.RowHeadersVisible = False
        Me.GridCC.Size = New System.Drawing.Size(1167, 100)
        Me.GridCC.TabIndex = 1
        '
        'colTipo
        '
        Me.colTipo.HeaderText = "Tipo"
        Me.colTipo.Name = "colTipo"
        Me.colTipo.ReadOnly = True
        Me.colTipo.Width = 160
        '
        'colFacturas
        '
        Me.colFacturas.HeaderText = "Facturas"
        Me.colFacturas.Name = "colFacturas"
        Me.colFacturas.ReadOnly = True
        '
        'colMonto
        '
        Me.colMonto.HeaderText = "Monto"
        Me.colMonto.Name = "colMonto"
        Me.colMonto.ReadOnly = True
        Me.colMonto.Width = 140
        '
        'colPctMonto
        '
        Me.colPctMonto.HeaderText = "% Monto"
        Me.colPctMonto.Name = "colPctMonto"
        Me.colPctMonto.ReadOnly = True
        '
        'colTicket
        '
        Me.colTicket.HeaderText = "Ticket prom."
        Me.colTicket.Name = "colTicket"
        Me.colTicket.ReadOnly = True
        Me.colTicket.Width = 120
        '
        'colPagosFact
        '
        Me.colPagosFact.HeaderText = "Pagos/fact."
        Me.colPagosFact.Name = "colPagosFact"
        Me.colPagosFact.ReadOnly = True
        '
        'colPct1Pago
        '
        Me.colPct1Pago.HeaderText = "% en 1 pago"
        Me.colPct1Pago.Name = "colPct1Pago"
        Me.colPct1Pago.ReadOnly = True
        '
        'colDiasCobro
        '
        Me.colDiasCobro.HeaderText = "Días cobro prom."
        Me.colDiasCobro.Name = "colDiasCobro"
        Me.colDiasCobro.ReadOnly = True
        '
        'colPctTiempo
        '
        Me.colPctTiempo.HeaderText = "% a tiempo"
        Me.colPctTiempo.Name = "colPctTiempo"
        Me.colPctTiempo.ReadOnly = True
        '
        'lblTitCC
        '
        Me.lblTitCC.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitCC.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitCC.Location = New System.Drawing.Point(0, 0)
        Me.lblTitCC.Name = "lblTitCC"
        Me.lblTitCC.Padding = New System.Windows.Forms.Padding(6, 4, 0, 0)
        Me.lblTitCC.Size = New System.Drawing.Size(1167, 24)
        Me.lblTitCC.TabIndex = 0
        Me.lblTitCC.Text = "Crédito vs Contado"
        '
        'pnlCorte
        '
        Me.pnlCorte.Controls.Add(Me.tabCorte)
        Me.pnlCorte.Controls.Add(Me.lblTitCorte)
        Me.pnlCorte.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCorte.Location = New System.Drawing.Point(0, 0)
        Me.pnlCorte.Name = "pnlCorte"
        Me.pnlCorte.Size = New System.Drawing.Size(1167, 256)
        Me.pnlCorte.TabIndex = 0
        '
        'tabCorte
        '
        Me.tabCorte.Controls.Add(Me.tpPue)
        Me.tabCorte.Controls.Add(Me.tpConc)
        Me.tabCorte.Controls.Add(Me.tpTimb)
        Me.tabCorte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCorte.Location = New System.Drawing.Point(0, 24)
        Me.tabCorte.Name = "tabCorte"
        Me.tabCorte.SelectedIndex = 0
        Me.tabCorte.Size = New System.Drawing.Size(1167, 232)
        Me.tabCorte.TabIndex = 1
        '
        'tpPue
        '
        Me.tpPue.Controls.Add(Me.gridPue)
        Me.tpPue.Location = New System.Drawing.Point(4, 24)
        Me.tpPue.Name = "tpPue"
        Me.tpPue.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPue.Size = New System.Drawing.Size(1159, 204)
        Me.tpPue.TabIndex = 0
        Me.tpPue.Text = "Contado (PUE) pendiente"
        Me.tpPue.UseVisualStyleBackColor = True
        '
        'gridPue
        '
        Me.gridPue.AllowUserToAddRows = False
        Me.gridPue.AllowUserToDeleteRows = False
        Me.gridPue.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridPue.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridPue.Location = New System.Drawing.Point(3, 3)
        Me.gridPue.Name = "gridPue"
        Me.gridPue.ReadOnly = True
        Me.gridPue.RowHeadersVisible = False
        Me.gridPue.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridPue.Size = New System.Drawing.Size(1153, 198)
        Me.gridPue.TabIndex = 0
        '
        'tpConc
        '
        Me.tpConc.Controls.Add(Me.gridConc)
        Me.tpConc.Location = New System.Drawing.Point(4, 24)
        Me.tpConc.Name = "tpConc"
        Me.tpConc.Padding = New System.Windows.Forms.Padding(3)
        Me.tpConc.Size = New System.Drawing.Size(1159, 204)
        Me.tpConc.TabIndex = 1
        Me.tpConc.Text = "Pagos por conciliar"
        Me.tpConc.UseVisualStyleBackColor = True
        '
        'gridConc
        '
        Me.gridConc.AllowUserToAddRows = False
        Me.gridConc.AllowUserToDeleteRows = False
        Me.gridConc.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridConc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridConc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridConc.Location = New System.Drawing.Point(3, 3)
        Me.gridConc.Name = "gridConc"
        Me.gridConc.ReadOnly = True
        Me.gridConc.RowHeadersVisible = False
        Me.gridConc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridConc.Size = New System.Drawing.Size(1153, 198)
        Me.gridConc.TabIndex = 0
        '
        'tpTimb
        '
        Me.tpTimb.Controls.Add(Me.gridTimb)
        Me.tpTimb.Location = New System.Drawing.Point(4, 24)
        Me.tpTimb.Name = "tpTimb"
        Me.tpTimb.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTimb.Size = New System.Drawing.Size(1159, 204)
        Me.tpTimb.TabIndex = 2
        Me.tpTimb.Text = "Pagos por timbrar"
        Me.tpTimb.UseVisualStyleBackColor = True
        '
        'gridTimb
        '
        Me.gridTimb.AllowUserToAddRows = False
        Me.gridTimb.AllowUserToDeleteRows = False
        Me.gridTimb.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridTimb.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridTimb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridTimb.Location = New System.Drawing.Point(3, 3)
        Me.gridTimb.Name = "gridTimb"
        Me.gridTimb.ReadOnly = True
        Me.gridTimb.RowHeadersVisible = False
        Me.gridTimb.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridTimb.Size = New System.Drawing.Size(1153, 198)
        Me.gridTimb.TabIndex = 0
        '
        'lblTitCorte
        '
        Me.lblTitCorte.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitCorte.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitCorte.Location = New System.Drawing.Point(0, 0)
        Me.lblTitCorte.Name = "lblTitCorte"
        Me.lblTitCorte.Padding = New System.Windows.Forms.Padding(6, 4, 0, 0)
        Me.lblTitCorte.Size = New System.Drawing.Size(1167, 24)
        Me.lblTitCorte.TabIndex = 0
        Me.lblTitCorte.Text = "Corte Diario"
        '
        'frmAnalisisCobranza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 761)
        Me.Controls.Add(Me.pnlContent)
        Me.Controls.Add(Me.pnlKpis)
        Me.Controls.Add(Me.lblResumen)
        Me.Controls.Add(Me.FrameConsultas)
        Me.Name = "frmAnalisisCobranza"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Análisis de Cobranza — Crédito/Contado y Formas de Pago"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.pnlContent.ResumeLayout(False)
        Me.pnlTend.ResumeLayout(False)
        Try : CType(Me.ChartTendencia, System.ComponentModel.ISupportInitialize).EndInit() : Catch ex As NotImplementedException : End Try ' Mono's Chart has no EndInit
        Me.pnlFormas.ResumeLayout(False)
        Try : CType(Me.ChartFormas, System.ComponentModel.ISupportInitialize).EndInit() : Catch ex As NotImplementedException : End Try ' Mono's Chart has no EndInit
        CType(Me.GridFormas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCC.ResumeLayout(False)
        CType(Me.GridCC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCorte.ResumeLayout(False)
        Me.tabCorte.ResumeLayout(False)
        Me.tpPue.ResumeLayout(False)
        CType(Me.gridPue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpConc.ResumeLayout(False)
        CType(Me.gridConc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpTimb.ResumeLayout(False)
        CType(Me.gridTimb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents FrameConsultas As System.Windows.Forms.GroupBox
    Friend WithEvents lblDesde As System.Windows.Forms.Label
    Friend WithEvents lblHasta As System.Windows.Forms.Label
    Friend WithEvents lblSucursal As System.Windows.Forms.Label
    Friend WithEvents lblEmpresa As System.Windows.Forms.Label
    Friend WithEvents lblInterco As System.Windows.Forms.Label
    Friend WithEvents DpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents DpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents CboSucursal As System.Windows.Forms.ComboBox
    Friend WithEvents CboEmpresa As System.Windows.Forms.ComboBox
    Friend WithEvents CboIntercompania As System.Windows.Forms.ComboBox
    Friend WithEvents cmdFiltrar As System.Windows.Forms.Button
    Friend WithEvents BtnExcel As System.Windows.Forms.Button
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Friend WithEvents lblResumen As System.Windows.Forms.Label
    Friend WithEvents pnlKpis As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pnlContent As System.Windows.Forms.Panel
    Friend WithEvents pnlCorte As System.Windows.Forms.Panel
    Friend WithEvents lblTitCorte As System.Windows.Forms.Label
    Friend WithEvents tabCorte As System.Windows.Forms.TabControl
    Friend WithEvents tpPue As System.Windows.Forms.TabPage
    Friend WithEvents tpConc As System.Windows.Forms.TabPage
    Friend WithEvents tpTimb As System.Windows.Forms.TabPage
    Friend WithEvents gridPue As System.Windows.Forms.DataGridView
    Friend WithEvents gridConc As System.Windows.Forms.DataGridView
    Friend WithEvents gridTimb As System.Windows.Forms.DataGridView
    Friend WithEvents pnlCC As System.Windows.Forms.Panel
    Friend WithEvents lblTitCC As System.Windows.Forms.Label
    Friend WithEvents GridCC As System.Windows.Forms.DataGridView
    Friend WithEvents colTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFacturas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMonto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPctMonto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTicket As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPagosFact As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPct1Pago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDiasCobro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPctTiempo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlFormas As System.Windows.Forms.Panel
    Friend WithEvents lblTitFormas As System.Windows.Forms.Label
    Friend WithEvents GridFormas As System.Windows.Forms.DataGridView
    Friend WithEvents colFForma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFFacturas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFMonto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFPct As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFDias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFConc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChartFormas As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents pnlTend As System.Windows.Forms.Panel
    Friend WithEvents lblTitTend As System.Windows.Forms.Label
    Friend WithEvents ChartTendencia As System.Windows.Forms.DataVisualization.Charting.Chart
End Class
