Partial Class frmAbcRebates
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbcRebates))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Dialogo = New System.Windows.Forms.OpenFileDialog()
        Me.SSTAB = New System.Windows.Forms.TabControl()
        Me.TabGeneral = New System.Windows.Forms.TabPage()
        Me.dgvRebates = New System.Windows.Forms.DataGridView()
        Me.ColRNumContrato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRNomContrato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRTipoRebate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRNumArt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRFechaInicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRFechaFin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRIdUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlConsultas = New System.Windows.Forms.Panel()
        Me.chkPeriodo = New System.Windows.Forms.CheckBox()
        Me.CboNombreHoja = New System.Windows.Forms.ComboBox()
        Me.gpPeriodo = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbEstatusConsulta = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnExportarAExcel = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.TabConfiguracion = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvConfiguracionRebate = New System.Windows.Forms.DataGridView()
        Me.ColConfigSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConfigCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColconfigNombreCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvRebateArticulos = New System.Windows.Forms.DataGridView()
        Me.Colarticulo_proveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIRDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunidad_proveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcantidad_proveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colarticulo_interno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunidad_interno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcantidad_interno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colporcentaje_rebate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlAutorizacion = New System.Windows.Forms.Panel()
        Me.dgvAutorizaciones = New System.Windows.Forms.DataGridView()
        Me.ColAutUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAutNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAutFechaSolcitud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAutFAprobacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.BtnAutorizar = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PanelEtiquetas = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblVigenciaInicio = New System.Windows.Forms.Label()
        Me.lblVigenciaFin = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.PanelTPRebate = New System.Windows.Forms.Panel()
        Me.lblArtTipoRebate = New System.Windows.Forms.Label()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.PanelNomcontrato = New System.Windows.Forms.Panel()
        Me.lblArtNombreContrato = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.panelNumcontrato = New System.Windows.Forms.Panel()
        Me.lblArtNumeroContrato = New System.Windows.Forms.Label()
        Me.Panel35 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.TabCalculo = New System.Windows.Forms.TabPage()
        Me.PaneTotallDetalle = New System.Windows.Forms.Panel()
        Me.PanelDetalle = New System.Windows.Forms.Panel()
        Me.dgvDetalleRebates = New System.Windows.Forms.DataGridView()
        Me.Cold_Sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cold_Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cold_Factura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cold_Folio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cold_Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cold_articulo_proveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cold_articulo_interno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cold_descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cold_dscto_proveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cold_dscto_interno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cold_facturado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cold_reclamado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cold_Importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cold_IVA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cold_Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PanelBotonera = New System.Windows.Forms.Panel()
        Me.btnFinalizarRebate = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CboPeriodoD = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.PanelTotalAgrupado = New System.Windows.Forms.Panel()
        Me.PanelResumen = New System.Windows.Forms.Panel()
        Me.dgvResumenRebate = New System.Windows.Forms.DataGridView()
        Me.ColRRArticulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRRDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRRDescto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRRCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRRImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRRIVA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRRTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelEtiquetaResumen = New System.Windows.Forms.Panel()
        Me.lblResumenRebate = New System.Windows.Forms.Label()
        Me.PanelTotales = New System.Windows.Forms.Panel()
        Me.PanelTotRbt = New System.Windows.Forms.Panel()
        Me.lblTotTotalRebate = New System.Windows.Forms.Label()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.PanelTotIVA = New System.Windows.Forms.Panel()
        Me.lblTotIvaRebate = New System.Windows.Forms.Label()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.PanelTotImporte = New System.Windows.Forms.Panel()
        Me.lblTotImporteRebate = New System.Windows.Forms.Label()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.PanelTotNum = New System.Windows.Forms.Panel()
        Me.lblTotRebate = New System.Windows.Forms.Label()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.TabFacturasFirmadas = New System.Windows.Forms.TabPage()
        Me.Panel45 = New System.Windows.Forms.Panel()
        Me.dgvFacturasFirmadas = New System.Windows.Forms.DataGridView()
        Me.Panel44 = New System.Windows.Forms.Panel()
        Me.BtnXML = New System.Windows.Forms.Button()
        Me.btnPdf = New System.Windows.Forms.Button()
        Me.imgFactura = New System.Windows.Forms.PictureBox()
        Me.cmbSucursales = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkSinImagen = New System.Windows.Forms.CheckBox()
        Me.cmbperiodofactura = New System.Windows.Forms.ComboBox()
        Me.btnConsltarFacturas = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnRegresar = New System.Windows.Forms.Button()
        Me.FrameAcciones = New System.Windows.Forms.GroupBox()
        Me.btnEliminarRebate = New System.Windows.Forms.Button()
        Me.btnDetalle = New System.Windows.Forms.Button()
        Me.btnFacturas = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnArchCargarArchivo = New System.Windows.Forms.Button()
        Me.btnConsultarArticulos = New System.Windows.Forms.Button()
        Me.ColFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIDCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVerIMG = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColSubirImg = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColPeriodoF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SSTAB.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        CType(Me.dgvRebates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlConsultas.SuspendLayout()
        Me.gpPeriodo.SuspendLayout()
        Me.TabConfiguracion.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvConfiguracionRebate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRebateArticulos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAutorizacion.SuspendLayout()
        CType(Me.dgvAutorizaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        Me.PanelEtiquetas.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelTPRebate.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.PanelNomcontrato.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.panelNumcontrato.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.TabCalculo.SuspendLayout()
        Me.PaneTotallDetalle.SuspendLayout()
        Me.PanelDetalle.SuspendLayout()
        CType(Me.dgvDetalleRebates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.PanelBotonera.SuspendLayout()
        Me.PanelTotalAgrupado.SuspendLayout()
        Me.PanelResumen.SuspendLayout()
        CType(Me.dgvResumenRebate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEtiquetaResumen.SuspendLayout()
        Me.PanelTotales.SuspendLayout()
        Me.PanelTotRbt.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.PanelTotIVA.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.PanelTotImporte.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.PanelTotNum.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.TabFacturasFirmadas.SuspendLayout()
        Me.Panel45.SuspendLayout()
        CType(Me.dgvFacturasFirmadas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel44.SuspendLayout()
        CType(Me.imgFactura, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameAcciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'Dialogo
        '
        Me.Dialogo.FileName = "OpenFileDialog1"
        '
        'SSTAB
        '
        Me.SSTAB.Controls.Add(Me.TabGeneral)
        Me.SSTAB.Controls.Add(Me.TabConfiguracion)
        Me.SSTAB.Controls.Add(Me.TabCalculo)
        Me.SSTAB.Controls.Add(Me.TabFacturasFirmadas)
        Me.SSTAB.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTAB.Location = New System.Drawing.Point(0, 0)
        Me.SSTAB.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SSTAB.Name = "SSTAB"
        Me.SSTAB.SelectedIndex = 0
        Me.SSTAB.Size = New System.Drawing.Size(1539, 761)
        Me.SSTAB.TabIndex = 18
        '
        'TabGeneral
        '
        Me.TabGeneral.Controls.Add(Me.dgvRebates)
        Me.TabGeneral.Controls.Add(Me.pnlConsultas)
        Me.TabGeneral.Location = New System.Drawing.Point(4, 29)
        Me.TabGeneral.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabGeneral.Size = New System.Drawing.Size(1531, 728)
        Me.TabGeneral.TabIndex = 0
        Me.TabGeneral.Text = "Rebates"
        Me.TabGeneral.UseVisualStyleBackColor = True
        '
        'dgvRebates
        '
        Me.dgvRebates.AllowUserToAddRows = False
        Me.dgvRebates.AllowUserToResizeRows = False
        Me.dgvRebates.BackgroundColor = System.Drawing.SystemColors.InactiveBorder
        Me.dgvRebates.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRebates.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRNumContrato, Me.ColRNomContrato, Me.ColRTipoRebate, Me.ColRNumArt, Me.ColTotal, Me.ColRFechaInicio, Me.ColRFechaFin, Me.ColEstatus, Me.ColRIdUsuario})
        Me.dgvRebates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRebates.Location = New System.Drawing.Point(4, 5)
        Me.dgvRebates.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgvRebates.Name = "dgvRebates"
        Me.dgvRebates.ReadOnly = True
        Me.dgvRebates.RowHeadersVisible = False
        Me.dgvRebates.RowHeadersWidth = 51
        Me.dgvRebates.RowTemplate.Height = 24
        Me.dgvRebates.Size = New System.Drawing.Size(1523, 610)
        Me.dgvRebates.TabIndex = 5
        '
        'ColRNumContrato
        '
        Me.ColRNumContrato.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColRNumContrato.HeaderText = "Numero contrato"
        Me.ColRNumContrato.MinimumWidth = 6
        Me.ColRNumContrato.Name = "ColRNumContrato"
        Me.ColRNumContrato.ReadOnly = True
        '
        'ColRNomContrato
        '
        Me.ColRNomContrato.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColRNomContrato.HeaderText = "Nombre contrato"
        Me.ColRNomContrato.MinimumWidth = 6
        Me.ColRNomContrato.Name = "ColRNomContrato"
        Me.ColRNomContrato.ReadOnly = True
        '
        'ColRTipoRebate
        '
        Me.ColRTipoRebate.HeaderText = "Tipo Rebate"
        Me.ColRTipoRebate.MinimumWidth = 6
        Me.ColRTipoRebate.Name = "ColRTipoRebate"
        Me.ColRTipoRebate.ReadOnly = True
        Me.ColRTipoRebate.Width = 125
        '
        'ColRNumArt
        '
        Me.ColRNumArt.HeaderText = "Numero Articulos"
        Me.ColRNumArt.MinimumWidth = 6
        Me.ColRNumArt.Name = "ColRNumArt"
        Me.ColRNumArt.ReadOnly = True
        Me.ColRNumArt.Width = 125
        '
        'ColTotal
        '
        Me.ColTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTotal.HeaderText = "Total"
        Me.ColTotal.Name = "ColTotal"
        Me.ColTotal.ReadOnly = True
        Me.ColTotal.Width = 80
        '
        'ColRFechaInicio
        '
        Me.ColRFechaInicio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRFechaInicio.HeaderText = "Fecha Inicio"
        Me.ColRFechaInicio.MinimumWidth = 6
        Me.ColRFechaInicio.Name = "ColRFechaInicio"
        Me.ColRFechaInicio.ReadOnly = True
        Me.ColRFechaInicio.Width = 121
        '
        'ColRFechaFin
        '
        Me.ColRFechaFin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRFechaFin.HeaderText = "Fecha Fin"
        Me.ColRFechaFin.MinimumWidth = 6
        Me.ColRFechaFin.Name = "ColRFechaFin"
        Me.ColRFechaFin.ReadOnly = True
        Me.ColRFechaFin.Width = 107
        '
        'ColEstatus
        '
        Me.ColEstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.MinimumWidth = 6
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.ReadOnly = True
        '
        'ColRIdUsuario
        '
        Me.ColRIdUsuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRIdUsuario.HeaderText = "Usuario"
        Me.ColRIdUsuario.MinimumWidth = 6
        Me.ColRIdUsuario.Name = "ColRIdUsuario"
        Me.ColRIdUsuario.ReadOnly = True
        '
        'pnlConsultas
        '
        Me.pnlConsultas.Controls.Add(Me.chkPeriodo)
        Me.pnlConsultas.Controls.Add(Me.CboNombreHoja)
        Me.pnlConsultas.Controls.Add(Me.gpPeriodo)
        Me.pnlConsultas.Controls.Add(Me.cmbEstatusConsulta)
        Me.pnlConsultas.Controls.Add(Me.Label10)
        Me.pnlConsultas.Controls.Add(Me.TextBox2)
        Me.pnlConsultas.Controls.Add(Me.Label2)
        Me.pnlConsultas.Controls.Add(Me.BtnExportarAExcel)
        Me.pnlConsultas.Controls.Add(Me.cmdRefrescar)
        Me.pnlConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlConsultas.Location = New System.Drawing.Point(4, 615)
        Me.pnlConsultas.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlConsultas.Name = "pnlConsultas"
        Me.pnlConsultas.Size = New System.Drawing.Size(1523, 108)
        Me.pnlConsultas.TabIndex = 3
        '
        'chkPeriodo
        '
        Me.chkPeriodo.AutoSize = True
        Me.chkPeriodo.Location = New System.Drawing.Point(574, 8)
        Me.chkPeriodo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkPeriodo.Name = "chkPeriodo"
        Me.chkPeriodo.Size = New System.Drawing.Size(194, 24)
        Me.chkPeriodo.TabIndex = 514
        Me.chkPeriodo.Text = "Por Rango  de Fechas"
        Me.chkPeriodo.UseVisualStyleBackColor = True
        '
        'CboNombreHoja
        '
        Me.CboNombreHoja.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboNombreHoja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboNombreHoja.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboNombreHoja.FormattingEnabled = True
        Me.CboNombreHoja.Location = New System.Drawing.Point(1331, 39)
        Me.CboNombreHoja.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CboNombreHoja.Name = "CboNombreHoja"
        Me.CboNombreHoja.Size = New System.Drawing.Size(208, 29)
        Me.CboNombreHoja.TabIndex = 513
        Me.CboNombreHoja.Visible = False
        '
        'gpPeriodo
        '
        Me.gpPeriodo.Controls.Add(Me.Label8)
        Me.gpPeriodo.Controls.Add(Me.DpFechaIni)
        Me.gpPeriodo.Controls.Add(Me.DpFechaFin)
        Me.gpPeriodo.Controls.Add(Me.Label9)
        Me.gpPeriodo.Location = New System.Drawing.Point(568, 29)
        Me.gpPeriodo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gpPeriodo.Name = "gpPeriodo"
        Me.gpPeriodo.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gpPeriodo.Size = New System.Drawing.Size(403, 69)
        Me.gpPeriodo.TabIndex = 511
        Me.gpPeriodo.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(201, 35)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 21)
        Me.Label8.TabIndex = 510
        Me.Label8.Text = "a:"
        '
        'DpFechaIni
        '
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIni.Location = New System.Drawing.Point(70, 31)
        Me.DpFechaIni.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(123, 26)
        Me.DpFechaIni.TabIndex = 507
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(254, 29)
        Me.DpFechaFin.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(127, 26)
        Me.DpFechaFin.TabIndex = 509
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 35)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 21)
        Me.Label9.TabIndex = 508
        Me.Label9.Text = "De :"
        '
        'cmbEstatusConsulta
        '
        Me.cmbEstatusConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstatusConsulta.FormattingEnabled = True
        Me.cmbEstatusConsulta.Items.AddRange(New Object() {"CAPTURA", "FINALIZADO", "CANCELADO", "TODOS"})
        Me.cmbEstatusConsulta.Location = New System.Drawing.Point(360, 40)
        Me.cmbEstatusConsulta.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbEstatusConsulta.Name = "cmbEstatusConsulta"
        Me.cmbEstatusConsulta.Size = New System.Drawing.Size(185, 28)
        Me.cmbEstatusConsulta.TabIndex = 505
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(357, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 20)
        Me.Label10.TabIndex = 504
        Me.Label10.Text = "Estatus :"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(18, 39)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(247, 30)
        Me.TextBox2.TabIndex = 492
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 12)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(146, 21)
        Me.Label2.TabIndex = 493
        Me.Label2.Text = "Numero contrato :"
        '
        'BtnExportarAExcel
        '
        Me.BtnExportarAExcel.BackColor = System.Drawing.Color.White
        Me.BtnExportarAExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnExportarAExcel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnExportarAExcel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnExportarAExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExportarAExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExportarAExcel.Image = CType(resources.GetObject("BtnExportarAExcel.Image"), System.Drawing.Image)
        Me.BtnExportarAExcel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExportarAExcel.Location = New System.Drawing.Point(1158, 15)
        Me.BtnExportarAExcel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BtnExportarAExcel.Name = "BtnExportarAExcel"
        Me.BtnExportarAExcel.Size = New System.Drawing.Size(143, 68)
        Me.BtnExportarAExcel.TabIndex = 490
        Me.BtnExportarAExcel.Text = "Exporta Excel"
        Me.BtnExportarAExcel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExportarAExcel.UseVisualStyleBackColor = False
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
        Me.cmdRefrescar.Location = New System.Drawing.Point(1032, 15)
        Me.cmdRefrescar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(117, 69)
        Me.cmdRefrescar.TabIndex = 489
        Me.cmdRefrescar.Text = "&Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'TabConfiguracion
        '
        Me.TabConfiguracion.Controls.Add(Me.SplitContainer1)
        Me.TabConfiguracion.Controls.Add(Me.pnlAutorizacion)
        Me.TabConfiguracion.Controls.Add(Me.PanelEtiquetas)
        Me.TabConfiguracion.Location = New System.Drawing.Point(4, 29)
        Me.TabConfiguracion.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabConfiguracion.Name = "TabConfiguracion"
        Me.TabConfiguracion.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabConfiguracion.Size = New System.Drawing.Size(1531, 728)
        Me.TabConfiguracion.TabIndex = 4
        Me.TabConfiguracion.Text = "Configuracion"
        Me.TabConfiguracion.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 109)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvConfiguracionRebate)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvRebateArticulos)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label5)
        Me.SplitContainer1.Size = New System.Drawing.Size(1525, 431)
        Me.SplitContainer1.SplitterDistance = 450
        Me.SplitContainer1.TabIndex = 527
        '
        'dgvConfiguracionRebate
        '
        Me.dgvConfiguracionRebate.AllowUserToAddRows = False
        Me.dgvConfiguracionRebate.AllowUserToDeleteRows = False
        Me.dgvConfiguracionRebate.BackgroundColor = System.Drawing.SystemColors.InactiveBorder
        Me.dgvConfiguracionRebate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvConfiguracionRebate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColConfigSucursal, Me.ColConfigCliente, Me.ColconfigNombreCliente})
        Me.dgvConfiguracionRebate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvConfiguracionRebate.Location = New System.Drawing.Point(0, 80)
        Me.dgvConfiguracionRebate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgvConfiguracionRebate.Name = "dgvConfiguracionRebate"
        Me.dgvConfiguracionRebate.ReadOnly = True
        Me.dgvConfiguracionRebate.RowHeadersVisible = False
        Me.dgvConfiguracionRebate.RowHeadersWidth = 51
        Me.dgvConfiguracionRebate.RowTemplate.Height = 24
        Me.dgvConfiguracionRebate.Size = New System.Drawing.Size(450, 351)
        Me.dgvConfiguracionRebate.TabIndex = 520
        '
        'ColConfigSucursal
        '
        Me.ColConfigSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColConfigSucursal.DataPropertyName = "Id_Sucursal"
        Me.ColConfigSucursal.HeaderText = "Sucursal"
        Me.ColConfigSucursal.MinimumWidth = 6
        Me.ColConfigSucursal.Name = "ColConfigSucursal"
        Me.ColConfigSucursal.ReadOnly = True
        Me.ColConfigSucursal.Width = 107
        '
        'ColConfigCliente
        '
        Me.ColConfigCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColConfigCliente.DataPropertyName = "Id_cliente"
        Me.ColConfigCliente.HeaderText = "Id Cliente"
        Me.ColConfigCliente.MinimumWidth = 6
        Me.ColConfigCliente.Name = "ColConfigCliente"
        Me.ColConfigCliente.ReadOnly = True
        Me.ColConfigCliente.Width = 112
        '
        'ColconfigNombreCliente
        '
        Me.ColconfigNombreCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColconfigNombreCliente.DataPropertyName = "Nombre"
        Me.ColconfigNombreCliente.HeaderText = "Nombre"
        Me.ColconfigNombreCliente.MinimumWidth = 6
        Me.ColconfigNombreCliente.Name = "ColconfigNombreCliente"
        Me.ColconfigNombreCliente.ReadOnly = True
        Me.ColconfigNombreCliente.Width = 101
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(450, 80)
        Me.Label1.TabIndex = 519
        Me.Label1.Text = "Configuracion Rebate  "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvRebateArticulos
        '
        Me.dgvRebateArticulos.AllowUserToAddRows = False
        Me.dgvRebateArticulos.AllowUserToDeleteRows = False
        Me.dgvRebateArticulos.BackgroundColor = System.Drawing.SystemColors.InactiveBorder
        Me.dgvRebateArticulos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRebateArticulos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colarticulo_proveedor, Me.ColIRDescripcion, Me.Colunidad_proveedor, Me.Colcantidad_proveedor, Me.Colarticulo_interno, Me.Colunidad_interno, Me.Colcantidad_interno, Me.Colporcentaje_rebate})
        Me.dgvRebateArticulos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRebateArticulos.Location = New System.Drawing.Point(0, 80)
        Me.dgvRebateArticulos.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgvRebateArticulos.Name = "dgvRebateArticulos"
        Me.dgvRebateArticulos.ReadOnly = True
        Me.dgvRebateArticulos.RowHeadersWidth = 51
        Me.dgvRebateArticulos.RowTemplate.Height = 24
        Me.dgvRebateArticulos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvRebateArticulos.Size = New System.Drawing.Size(1071, 351)
        Me.dgvRebateArticulos.TabIndex = 521
        '
        'Colarticulo_proveedor
        '
        Me.Colarticulo_proveedor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colarticulo_proveedor.DataPropertyName = "articulo_proveedor"
        Me.Colarticulo_proveedor.FillWeight = 1200.0!
        Me.Colarticulo_proveedor.Frozen = True
        Me.Colarticulo_proveedor.HeaderText = "Articulo Proveedor"
        Me.Colarticulo_proveedor.MinimumWidth = 6
        Me.Colarticulo_proveedor.Name = "Colarticulo_proveedor"
        Me.Colarticulo_proveedor.ReadOnly = True
        Me.Colarticulo_proveedor.Width = 160
        '
        'ColIRDescripcion
        '
        Me.ColIRDescripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColIRDescripcion.DataPropertyName = "descripcion"
        Me.ColIRDescripcion.FillWeight = 120.0!
        Me.ColIRDescripcion.HeaderText = "Descripcion"
        Me.ColIRDescripcion.MinimumWidth = 6
        Me.ColIRDescripcion.Name = "ColIRDescripcion"
        Me.ColIRDescripcion.ReadOnly = True
        Me.ColIRDescripcion.Width = 128
        '
        'Colunidad_proveedor
        '
        Me.Colunidad_proveedor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colunidad_proveedor.DataPropertyName = "unidad_proveedor"
        Me.Colunidad_proveedor.HeaderText = "Unidad"
        Me.Colunidad_proveedor.Name = "Colunidad_proveedor"
        Me.Colunidad_proveedor.ReadOnly = True
        Me.Colunidad_proveedor.Width = 96
        '
        'Colcantidad_proveedor
        '
        Me.Colcantidad_proveedor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colcantidad_proveedor.DataPropertyName = "cantidad_proveedor"
        Me.Colcantidad_proveedor.HeaderText = "Cantidad"
        Me.Colcantidad_proveedor.Name = "Colcantidad_proveedor"
        Me.Colcantidad_proveedor.ReadOnly = True
        Me.Colcantidad_proveedor.Width = 109
        '
        'Colarticulo_interno
        '
        Me.Colarticulo_interno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colarticulo_interno.DataPropertyName = "articulo_interno"
        Me.Colarticulo_interno.FillWeight = 120.0!
        Me.Colarticulo_interno.HeaderText = "Articulo Interno"
        Me.Colarticulo_interno.Name = "Colarticulo_interno"
        Me.Colarticulo_interno.ReadOnly = True
        Me.Colarticulo_interno.Width = 141
        '
        'Colunidad_interno
        '
        Me.Colunidad_interno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colunidad_interno.DataPropertyName = "unidad_interno"
        Me.Colunidad_interno.HeaderText = "Unidad"
        Me.Colunidad_interno.Name = "Colunidad_interno"
        Me.Colunidad_interno.ReadOnly = True
        Me.Colunidad_interno.Width = 96
        '
        'Colcantidad_interno
        '
        Me.Colcantidad_interno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colcantidad_interno.DataPropertyName = "cantidad_interno"
        Me.Colcantidad_interno.HeaderText = "Cantidad"
        Me.Colcantidad_interno.MinimumWidth = 6
        Me.Colcantidad_interno.Name = "Colcantidad_interno"
        Me.Colcantidad_interno.ReadOnly = True
        Me.Colcantidad_interno.Width = 109
        '
        'Colporcentaje_rebate
        '
        Me.Colporcentaje_rebate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colporcentaje_rebate.DataPropertyName = "rebate"
        Me.Colporcentaje_rebate.HeaderText = "Rebate"
        Me.Colporcentaje_rebate.MinimumWidth = 6
        Me.Colporcentaje_rebate.Name = "Colporcentaje_rebate"
        Me.Colporcentaje_rebate.ReadOnly = True
        Me.Colporcentaje_rebate.Width = 98
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(1071, 80)
        Me.Label5.TabIndex = 520
        Me.Label5.Text = "Articulos"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlAutorizacion
        '
        Me.pnlAutorizacion.Controls.Add(Me.dgvAutorizaciones)
        Me.pnlAutorizacion.Controls.Add(Me.Panel13)
        Me.pnlAutorizacion.Controls.Add(Me.Label6)
        Me.pnlAutorizacion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlAutorizacion.Location = New System.Drawing.Point(3, 540)
        Me.pnlAutorizacion.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlAutorizacion.Name = "pnlAutorizacion"
        Me.pnlAutorizacion.Size = New System.Drawing.Size(1525, 184)
        Me.pnlAutorizacion.TabIndex = 526
        '
        'dgvAutorizaciones
        '
        Me.dgvAutorizaciones.AllowUserToAddRows = False
        Me.dgvAutorizaciones.AllowUserToDeleteRows = False
        Me.dgvAutorizaciones.BackgroundColor = System.Drawing.SystemColors.InactiveBorder
        Me.dgvAutorizaciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAutorizaciones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAutUsuario, Me.ColAutNombre, Me.ColAutFechaSolcitud, Me.ColAutFAprobacion})
        Me.dgvAutorizaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAutorizaciones.Location = New System.Drawing.Point(255, 42)
        Me.dgvAutorizaciones.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgvAutorizaciones.Name = "dgvAutorizaciones"
        Me.dgvAutorizaciones.ReadOnly = True
        Me.dgvAutorizaciones.RowHeadersWidth = 51
        Me.dgvAutorizaciones.RowTemplate.Height = 24
        Me.dgvAutorizaciones.Size = New System.Drawing.Size(1270, 142)
        Me.dgvAutorizaciones.TabIndex = 523
        '
        'ColAutUsuario
        '
        Me.ColAutUsuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColAutUsuario.HeaderText = "Usuario Autoriza"
        Me.ColAutUsuario.MinimumWidth = 6
        Me.ColAutUsuario.Name = "ColAutUsuario"
        Me.ColAutUsuario.ReadOnly = True
        Me.ColAutUsuario.Width = 150
        '
        'ColAutNombre
        '
        Me.ColAutNombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColAutNombre.HeaderText = "Nombre Autoriza"
        Me.ColAutNombre.MinimumWidth = 6
        Me.ColAutNombre.Name = "ColAutNombre"
        Me.ColAutNombre.ReadOnly = True
        '
        'ColAutFechaSolcitud
        '
        Me.ColAutFechaSolcitud.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColAutFechaSolcitud.HeaderText = "Fecha Solicitud"
        Me.ColAutFechaSolcitud.MinimumWidth = 6
        Me.ColAutFechaSolcitud.Name = "ColAutFechaSolcitud"
        Me.ColAutFechaSolcitud.ReadOnly = True
        Me.ColAutFechaSolcitud.Width = 142
        '
        'ColAutFAprobacion
        '
        Me.ColAutFAprobacion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColAutFAprobacion.HeaderText = "Fecha Aprobacion"
        Me.ColAutFAprobacion.MinimumWidth = 6
        Me.ColAutFAprobacion.Name = "ColAutFAprobacion"
        Me.ColAutFAprobacion.ReadOnly = True
        Me.ColAutFAprobacion.Width = 161
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.BtnAutorizar)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel13.Location = New System.Drawing.Point(0, 42)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(255, 142)
        Me.Panel13.TabIndex = 522
        '
        'BtnAutorizar
        '
        Me.BtnAutorizar.BackColor = System.Drawing.Color.White
        Me.BtnAutorizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnAutorizar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnAutorizar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnAutorizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAutorizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAutorizar.Image = CType(resources.GetObject("BtnAutorizar.Image"), System.Drawing.Image)
        Me.BtnAutorizar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAutorizar.Location = New System.Drawing.Point(56, 16)
        Me.BtnAutorizar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BtnAutorizar.Name = "BtnAutorizar"
        Me.BtnAutorizar.Size = New System.Drawing.Size(143, 94)
        Me.BtnAutorizar.TabIndex = 524
        Me.BtnAutorizar.Text = "Autorizacion de  Rebate"
        Me.BtnAutorizar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAutorizar.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(1525, 42)
        Me.Label6.TabIndex = 521
        Me.Label6.Text = "Autorizacion"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelEtiquetas
        '
        Me.PanelEtiquetas.Controls.Add(Me.Panel1)
        Me.PanelEtiquetas.Controls.Add(Me.Panel2)
        Me.PanelEtiquetas.Controls.Add(Me.Panel22)
        Me.PanelEtiquetas.Controls.Add(Me.PanelTPRebate)
        Me.PanelEtiquetas.Controls.Add(Me.Panel19)
        Me.PanelEtiquetas.Controls.Add(Me.PanelNomcontrato)
        Me.PanelEtiquetas.Controls.Add(Me.Panel16)
        Me.PanelEtiquetas.Controls.Add(Me.panelNumcontrato)
        Me.PanelEtiquetas.Controls.Add(Me.Panel15)
        Me.PanelEtiquetas.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEtiquetas.Location = New System.Drawing.Point(3, 4)
        Me.PanelEtiquetas.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelEtiquetas.Name = "PanelEtiquetas"
        Me.PanelEtiquetas.Size = New System.Drawing.Size(1525, 105)
        Me.PanelEtiquetas.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(983, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(4, 105)
        Me.Panel1.TabIndex = 532
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblVigenciaInicio)
        Me.Panel2.Controls.Add(Me.lblVigenciaFin)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(983, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(542, 105)
        Me.Panel2.TabIndex = 531
        '
        'lblVigenciaInicio
        '
        Me.lblVigenciaInicio.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVigenciaInicio.ForeColor = System.Drawing.Color.White
        Me.lblVigenciaInicio.Location = New System.Drawing.Point(93, 10)
        Me.lblVigenciaInicio.Name = "lblVigenciaInicio"
        Me.lblVigenciaInicio.Size = New System.Drawing.Size(325, 30)
        Me.lblVigenciaInicio.TabIndex = 7
        Me.lblVigenciaInicio.Text = "Del"
        Me.lblVigenciaInicio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVigenciaFin
        '
        Me.lblVigenciaFin.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVigenciaFin.ForeColor = System.Drawing.Color.White
        Me.lblVigenciaFin.Location = New System.Drawing.Point(92, 62)
        Me.lblVigenciaFin.Name = "lblVigenciaFin"
        Me.lblVigenciaFin.Size = New System.Drawing.Size(325, 30)
        Me.lblVigenciaFin.TabIndex = 6
        Me.lblVigenciaFin.Text = "A"
        Me.lblVigenciaFin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel22
        '
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel22.Location = New System.Drawing.Point(979, 0)
        Me.Panel22.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(4, 105)
        Me.Panel22.TabIndex = 530
        '
        'PanelTPRebate
        '
        Me.PanelTPRebate.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.PanelTPRebate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTPRebate.Controls.Add(Me.lblArtTipoRebate)
        Me.PanelTPRebate.Controls.Add(Me.Panel21)
        Me.PanelTPRebate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PanelTPRebate.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelTPRebate.Location = New System.Drawing.Point(646, 0)
        Me.PanelTPRebate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelTPRebate.Name = "PanelTPRebate"
        Me.PanelTPRebate.Size = New System.Drawing.Size(333, 105)
        Me.PanelTPRebate.TabIndex = 529
        '
        'lblArtTipoRebate
        '
        Me.lblArtTipoRebate.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArtTipoRebate.ForeColor = System.Drawing.Color.White
        Me.lblArtTipoRebate.Location = New System.Drawing.Point(4, 62)
        Me.lblArtTipoRebate.Name = "lblArtTipoRebate"
        Me.lblArtTipoRebate.Size = New System.Drawing.Size(323, 30)
        Me.lblArtTipoRebate.TabIndex = 4
        Me.lblArtTipoRebate.Text = "Tipo"
        Me.lblArtTipoRebate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.Label19)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel21.Location = New System.Drawing.Point(0, 0)
        Me.Panel21.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(331, 52)
        Me.Panel21.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(0, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(331, 52)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Tipo Rebate"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel19
        '
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel19.Location = New System.Drawing.Point(642, 0)
        Me.Panel19.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(4, 105)
        Me.Panel19.TabIndex = 528
        '
        'PanelNomcontrato
        '
        Me.PanelNomcontrato.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.PanelNomcontrato.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelNomcontrato.Controls.Add(Me.lblArtNombreContrato)
        Me.PanelNomcontrato.Controls.Add(Me.Panel18)
        Me.PanelNomcontrato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PanelNomcontrato.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelNomcontrato.Location = New System.Drawing.Point(325, 0)
        Me.PanelNomcontrato.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelNomcontrato.Name = "PanelNomcontrato"
        Me.PanelNomcontrato.Size = New System.Drawing.Size(317, 105)
        Me.PanelNomcontrato.TabIndex = 527
        '
        'lblArtNombreContrato
        '
        Me.lblArtNombreContrato.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArtNombreContrato.ForeColor = System.Drawing.Color.White
        Me.lblArtNombreContrato.Location = New System.Drawing.Point(0, 62)
        Me.lblArtNombreContrato.Name = "lblArtNombreContrato"
        Me.lblArtNombreContrato.Size = New System.Drawing.Size(314, 30)
        Me.lblArtNombreContrato.TabIndex = 4
        Me.lblArtNombreContrato.Text = "Nombre"
        Me.lblArtNombreContrato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.Label18)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel18.Location = New System.Drawing.Point(0, 0)
        Me.Panel18.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(315, 52)
        Me.Panel18.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(0, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(315, 52)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Nombre del Contrato"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel16
        '
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel16.Location = New System.Drawing.Point(321, 0)
        Me.Panel16.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(4, 105)
        Me.Panel16.TabIndex = 526
        '
        'panelNumcontrato
        '
        Me.panelNumcontrato.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.panelNumcontrato.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelNumcontrato.Controls.Add(Me.lblArtNumeroContrato)
        Me.panelNumcontrato.Controls.Add(Me.Panel35)
        Me.panelNumcontrato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panelNumcontrato.Dock = System.Windows.Forms.DockStyle.Left
        Me.panelNumcontrato.Location = New System.Drawing.Point(4, 0)
        Me.panelNumcontrato.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panelNumcontrato.Name = "panelNumcontrato"
        Me.panelNumcontrato.Size = New System.Drawing.Size(317, 105)
        Me.panelNumcontrato.TabIndex = 525
        '
        'lblArtNumeroContrato
        '
        Me.lblArtNumeroContrato.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArtNumeroContrato.ForeColor = System.Drawing.Color.White
        Me.lblArtNumeroContrato.Location = New System.Drawing.Point(0, 62)
        Me.lblArtNumeroContrato.Name = "lblArtNumeroContrato"
        Me.lblArtNumeroContrato.Size = New System.Drawing.Size(312, 30)
        Me.lblArtNumeroContrato.TabIndex = 4
        Me.lblArtNumeroContrato.Text = "001"
        Me.lblArtNumeroContrato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel35
        '
        Me.Panel35.Controls.Add(Me.Label16)
        Me.Panel35.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel35.Location = New System.Drawing.Point(0, 0)
        Me.Panel35.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(315, 52)
        Me.Panel35.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(315, 52)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Numero del Contrato"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel15
        '
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel15.Location = New System.Drawing.Point(0, 0)
        Me.Panel15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(4, 105)
        Me.Panel15.TabIndex = 524
        '
        'TabCalculo
        '
        Me.TabCalculo.Controls.Add(Me.PaneTotallDetalle)
        Me.TabCalculo.Controls.Add(Me.PanelBotonera)
        Me.TabCalculo.Controls.Add(Me.PanelTotalAgrupado)
        Me.TabCalculo.Controls.Add(Me.PanelTotales)
        Me.TabCalculo.Location = New System.Drawing.Point(4, 29)
        Me.TabCalculo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabCalculo.Name = "TabCalculo"
        Me.TabCalculo.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabCalculo.Size = New System.Drawing.Size(1531, 728)
        Me.TabCalculo.TabIndex = 3
        Me.TabCalculo.Text = "Rebate Calculado"
        Me.TabCalculo.UseVisualStyleBackColor = True
        '
        'PaneTotallDetalle
        '
        Me.PaneTotallDetalle.Controls.Add(Me.PanelDetalle)
        Me.PaneTotallDetalle.Controls.Add(Me.Panel3)
        Me.PaneTotallDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PaneTotallDetalle.Location = New System.Drawing.Point(3, 367)
        Me.PaneTotallDetalle.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PaneTotallDetalle.Name = "PaneTotallDetalle"
        Me.PaneTotallDetalle.Size = New System.Drawing.Size(1525, 263)
        Me.PaneTotallDetalle.TabIndex = 3
        '
        'PanelDetalle
        '
        Me.PanelDetalle.Controls.Add(Me.dgvDetalleRebates)
        Me.PanelDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDetalle.Location = New System.Drawing.Point(0, 59)
        Me.PanelDetalle.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelDetalle.Name = "PanelDetalle"
        Me.PanelDetalle.Size = New System.Drawing.Size(1525, 204)
        Me.PanelDetalle.TabIndex = 2
        '
        'dgvDetalleRebates
        '
        Me.dgvDetalleRebates.AllowUserToAddRows = False
        Me.dgvDetalleRebates.AllowUserToDeleteRows = False
        Me.dgvDetalleRebates.AllowUserToResizeRows = False
        Me.dgvDetalleRebates.BackgroundColor = System.Drawing.SystemColors.InactiveBorder
        Me.dgvDetalleRebates.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetalleRebates.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cold_Sucursal, Me.Cold_Cliente, Me.Cold_Factura, Me.Cold_Folio, Me.Cold_Fecha, Me.Cold_articulo_proveedor, Me.Cold_articulo_interno, Me.Cold_descripcion, Me.Cold_dscto_proveedor, Me.Cold_dscto_interno, Me.Cold_facturado, Me.Cold_reclamado, Me.Cold_Importe, Me.Cold_IVA, Me.Cold_Total})
        Me.dgvDetalleRebates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDetalleRebates.Location = New System.Drawing.Point(0, 0)
        Me.dgvDetalleRebates.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgvDetalleRebates.Name = "dgvDetalleRebates"
        Me.dgvDetalleRebates.ReadOnly = True
        Me.dgvDetalleRebates.RowHeadersVisible = False
        Me.dgvDetalleRebates.RowHeadersWidth = 51
        Me.dgvDetalleRebates.RowTemplate.Height = 24
        Me.dgvDetalleRebates.Size = New System.Drawing.Size(1525, 204)
        Me.dgvDetalleRebates.TabIndex = 2
        '
        'Cold_Sucursal
        '
        Me.Cold_Sucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_Sucursal.DataPropertyName = "id_sucursal"
        Me.Cold_Sucursal.HeaderText = "Sucursal"
        Me.Cold_Sucursal.MinimumWidth = 6
        Me.Cold_Sucursal.Name = "Cold_Sucursal"
        Me.Cold_Sucursal.ReadOnly = True
        Me.Cold_Sucursal.Width = 107
        '
        'Cold_Cliente
        '
        Me.Cold_Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_Cliente.DataPropertyName = "cliente"
        Me.Cold_Cliente.HeaderText = "Nombre Cliente"
        Me.Cold_Cliente.MinimumWidth = 6
        Me.Cold_Cliente.Name = "Cold_Cliente"
        Me.Cold_Cliente.ReadOnly = True
        Me.Cold_Cliente.Width = 142
        '
        'Cold_Factura
        '
        Me.Cold_Factura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_Factura.DataPropertyName = "factura"
        Me.Cold_Factura.HeaderText = "Factura"
        Me.Cold_Factura.MinimumWidth = 6
        Me.Cold_Factura.Name = "Cold_Factura"
        Me.Cold_Factura.ReadOnly = True
        '
        'Cold_Folio
        '
        Me.Cold_Folio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_Folio.DataPropertyName = "folio"
        Me.Cold_Folio.HeaderText = "Folio"
        Me.Cold_Folio.MinimumWidth = 6
        Me.Cold_Folio.Name = "Cold_Folio"
        Me.Cold_Folio.ReadOnly = True
        Me.Cold_Folio.Width = 79
        '
        'Cold_Fecha
        '
        Me.Cold_Fecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_Fecha.DataPropertyName = "fecha"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.Cold_Fecha.DefaultCellStyle = DataGridViewCellStyle1
        Me.Cold_Fecha.HeaderText = "Fecha"
        Me.Cold_Fecha.MinimumWidth = 6
        Me.Cold_Fecha.Name = "Cold_Fecha"
        Me.Cold_Fecha.ReadOnly = True
        Me.Cold_Fecha.Width = 90
        '
        'Cold_articulo_proveedor
        '
        Me.Cold_articulo_proveedor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_articulo_proveedor.DataPropertyName = "articulo_proveedor"
        Me.Cold_articulo_proveedor.HeaderText = "Articulo Proveedor"
        Me.Cold_articulo_proveedor.Name = "Cold_articulo_proveedor"
        Me.Cold_articulo_proveedor.ReadOnly = True
        Me.Cold_articulo_proveedor.Width = 160
        '
        'Cold_articulo_interno
        '
        Me.Cold_articulo_interno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_articulo_interno.DataPropertyName = "articulo_interno"
        Me.Cold_articulo_interno.HeaderText = "Articulo Interno"
        Me.Cold_articulo_interno.MinimumWidth = 6
        Me.Cold_articulo_interno.Name = "Cold_articulo_interno"
        Me.Cold_articulo_interno.ReadOnly = True
        Me.Cold_articulo_interno.Width = 141
        '
        'Cold_descripcion
        '
        Me.Cold_descripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_descripcion.DataPropertyName = "descripcion"
        Me.Cold_descripcion.HeaderText = "Descripcion"
        Me.Cold_descripcion.MinimumWidth = 6
        Me.Cold_descripcion.Name = "Cold_descripcion"
        Me.Cold_descripcion.ReadOnly = True
        Me.Cold_descripcion.Width = 128
        '
        'Cold_dscto_proveedor
        '
        Me.Cold_dscto_proveedor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_dscto_proveedor.DataPropertyName = "dscto"
        Me.Cold_dscto_proveedor.HeaderText = "Dscto. Proveedor"
        Me.Cold_dscto_proveedor.MinimumWidth = 6
        Me.Cold_dscto_proveedor.Name = "Cold_dscto_proveedor"
        Me.Cold_dscto_proveedor.ReadOnly = True
        Me.Cold_dscto_proveedor.Width = 153
        '
        'Cold_dscto_interno
        '
        Me.Cold_dscto_interno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_dscto_interno.DataPropertyName = "dscto_interno"
        Me.Cold_dscto_interno.HeaderText = "Dscto. Interno"
        Me.Cold_dscto_interno.Name = "Cold_dscto_interno"
        Me.Cold_dscto_interno.ReadOnly = True
        Me.Cold_dscto_interno.Width = 134
        '
        'Cold_facturado
        '
        Me.Cold_facturado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_facturado.DataPropertyName = "facturado"
        Me.Cold_facturado.HeaderText = "Facturado"
        Me.Cold_facturado.MinimumWidth = 6
        Me.Cold_facturado.Name = "Cold_facturado"
        Me.Cold_facturado.ReadOnly = True
        Me.Cold_facturado.Width = 118
        '
        'Cold_reclamado
        '
        Me.Cold_reclamado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_reclamado.DataPropertyName = "reclamado"
        Me.Cold_reclamado.HeaderText = "Reclamado"
        Me.Cold_reclamado.MinimumWidth = 6
        Me.Cold_reclamado.Name = "Cold_reclamado"
        Me.Cold_reclamado.ReadOnly = True
        Me.Cold_reclamado.Width = 126
        '
        'Cold_Importe
        '
        Me.Cold_Importe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_Importe.DataPropertyName = "importe"
        DataGridViewCellStyle2.Format = "N2"
        Me.Cold_Importe.DefaultCellStyle = DataGridViewCellStyle2
        Me.Cold_Importe.HeaderText = "Importe Rebate"
        Me.Cold_Importe.MinimumWidth = 6
        Me.Cold_Importe.Name = "Cold_Importe"
        Me.Cold_Importe.ReadOnly = True
        Me.Cold_Importe.Width = 144
        '
        'Cold_IVA
        '
        Me.Cold_IVA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_IVA.DataPropertyName = "iva"
        DataGridViewCellStyle3.Format = "N2"
        Me.Cold_IVA.DefaultCellStyle = DataGridViewCellStyle3
        Me.Cold_IVA.HeaderText = "IVA"
        Me.Cold_IVA.MinimumWidth = 6
        Me.Cold_IVA.Name = "Cold_IVA"
        Me.Cold_IVA.ReadOnly = True
        Me.Cold_IVA.Width = 72
        '
        'Cold_Total
        '
        Me.Cold_Total.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_Total.DataPropertyName = "total"
        DataGridViewCellStyle4.Format = "N2"
        Me.Cold_Total.DefaultCellStyle = DataGridViewCellStyle4
        Me.Cold_Total.HeaderText = "Total"
        Me.Cold_Total.MinimumWidth = 6
        Me.Cold_Total.Name = "Cold_Total"
        Me.Cold_Total.ReadOnly = True
        Me.Cold_Total.Width = 80
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1525, 59)
        Me.Panel3.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(1525, 59)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Detalle Rebate "
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelBotonera
        '
        Me.PanelBotonera.Controls.Add(Me.btnFinalizarRebate)
        Me.PanelBotonera.Controls.Add(Me.Button1)
        Me.PanelBotonera.Controls.Add(Me.CboPeriodoD)
        Me.PanelBotonera.Controls.Add(Me.Label7)
        Me.PanelBotonera.Controls.Add(Me.btnExportarExcel)
        Me.PanelBotonera.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBotonera.Location = New System.Drawing.Point(3, 630)
        Me.PanelBotonera.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelBotonera.Name = "PanelBotonera"
        Me.PanelBotonera.Size = New System.Drawing.Size(1525, 94)
        Me.PanelBotonera.TabIndex = 2
        '
        'btnFinalizarRebate
        '
        Me.btnFinalizarRebate.BackColor = System.Drawing.Color.White
        Me.btnFinalizarRebate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFinalizarRebate.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnFinalizarRebate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnFinalizarRebate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFinalizarRebate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFinalizarRebate.ForeColor = System.Drawing.Color.Black
        Me.btnFinalizarRebate.Image = CType(resources.GetObject("btnFinalizarRebate.Image"), System.Drawing.Image)
        Me.btnFinalizarRebate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnFinalizarRebate.Location = New System.Drawing.Point(1315, 2)
        Me.btnFinalizarRebate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnFinalizarRebate.Name = "btnFinalizarRebate"
        Me.btnFinalizarRebate.Size = New System.Drawing.Size(148, 86)
        Me.btnFinalizarRebate.TabIndex = 492
        Me.btnFinalizarRebate.Text = "Finalizar Rebate"
        Me.btnFinalizarRebate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFinalizarRebate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnFinalizarRebate.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(681, 6)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(162, 80)
        Me.Button1.TabIndex = 500
        Me.Button1.Text = "Consultar Rebate "
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = False
        '
        'CboPeriodoD
        '
        Me.CboPeriodoD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPeriodoD.FormattingEnabled = True
        Me.CboPeriodoD.Location = New System.Drawing.Point(129, 40)
        Me.CboPeriodoD.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CboPeriodoD.Name = "CboPeriodoD"
        Me.CboPeriodoD.Size = New System.Drawing.Size(284, 28)
        Me.CboPeriodoD.TabIndex = 499
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(26, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 24)
        Me.Label7.TabIndex = 498
        Me.Label7.Text = "Periodo: "
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.BackColor = System.Drawing.Color.White
        Me.btnExportarExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExportarExcel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnExportarExcel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnExportarExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportarExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportarExcel.Image = CType(resources.GetObject("btnExportarExcel.Image"), System.Drawing.Image)
        Me.btnExportarExcel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExportarExcel.Location = New System.Drawing.Point(1128, 8)
        Me.btnExportarExcel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(162, 80)
        Me.btnExportarExcel.TabIndex = 491
        Me.btnExportarExcel.Text = "Exportar A Excel"
        Me.btnExportarExcel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExportarExcel.UseVisualStyleBackColor = False
        '
        'PanelTotalAgrupado
        '
        Me.PanelTotalAgrupado.Controls.Add(Me.PanelResumen)
        Me.PanelTotalAgrupado.Controls.Add(Me.PanelEtiquetaResumen)
        Me.PanelTotalAgrupado.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTotalAgrupado.Location = New System.Drawing.Point(3, 112)
        Me.PanelTotalAgrupado.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelTotalAgrupado.Name = "PanelTotalAgrupado"
        Me.PanelTotalAgrupado.Size = New System.Drawing.Size(1525, 255)
        Me.PanelTotalAgrupado.TabIndex = 1
        '
        'PanelResumen
        '
        Me.PanelResumen.Controls.Add(Me.dgvResumenRebate)
        Me.PanelResumen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelResumen.Location = New System.Drawing.Point(0, 59)
        Me.PanelResumen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelResumen.Name = "PanelResumen"
        Me.PanelResumen.Size = New System.Drawing.Size(1525, 196)
        Me.PanelResumen.TabIndex = 1
        '
        'dgvResumenRebate
        '
        Me.dgvResumenRebate.AllowUserToAddRows = False
        Me.dgvResumenRebate.AllowUserToResizeRows = False
        Me.dgvResumenRebate.BackgroundColor = System.Drawing.SystemColors.InactiveBorder
        Me.dgvResumenRebate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResumenRebate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRRArticulo, Me.ColRRDescripcion, Me.ColRRDescto, Me.ColRRCantidad, Me.ColRRImporte, Me.ColRRIVA, Me.ColRRTotal})
        Me.dgvResumenRebate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvResumenRebate.Location = New System.Drawing.Point(0, 0)
        Me.dgvResumenRebate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgvResumenRebate.Name = "dgvResumenRebate"
        Me.dgvResumenRebate.ReadOnly = True
        Me.dgvResumenRebate.RowHeadersVisible = False
        Me.dgvResumenRebate.RowHeadersWidth = 51
        Me.dgvResumenRebate.RowTemplate.Height = 24
        Me.dgvResumenRebate.Size = New System.Drawing.Size(1525, 196)
        Me.dgvResumenRebate.TabIndex = 1
        '
        'ColRRArticulo
        '
        Me.ColRRArticulo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRRArticulo.DataPropertyName = "articulo"
        Me.ColRRArticulo.HeaderText = "Articulo"
        Me.ColRRArticulo.MinimumWidth = 6
        Me.ColRRArticulo.Name = "ColRRArticulo"
        Me.ColRRArticulo.ReadOnly = True
        Me.ColRRArticulo.Width = 98
        '
        'ColRRDescripcion
        '
        Me.ColRRDescripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColRRDescripcion.DataPropertyName = "descripcion"
        Me.ColRRDescripcion.HeaderText = "Descripcion"
        Me.ColRRDescripcion.MinimumWidth = 6
        Me.ColRRDescripcion.Name = "ColRRDescripcion"
        Me.ColRRDescripcion.ReadOnly = True
        '
        'ColRRDescto
        '
        Me.ColRRDescto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRRDescto.DataPropertyName = "dscto"
        Me.ColRRDescto.HeaderText = "Descto"
        Me.ColRRDescto.MinimumWidth = 6
        Me.ColRRDescto.Name = "ColRRDescto"
        Me.ColRRDescto.ReadOnly = True
        Me.ColRRDescto.Width = 96
        '
        'ColRRCantidad
        '
        Me.ColRRCantidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRRCantidad.DataPropertyName = "reclamo"
        Me.ColRRCantidad.HeaderText = "Cantidad Reclamo"
        Me.ColRRCantidad.MinimumWidth = 6
        Me.ColRRCantidad.Name = "ColRRCantidad"
        Me.ColRRCantidad.ReadOnly = True
        Me.ColRRCantidad.Width = 161
        '
        'ColRRImporte
        '
        Me.ColRRImporte.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRRImporte.DataPropertyName = "importe"
        Me.ColRRImporte.HeaderText = "Importe"
        Me.ColRRImporte.MinimumWidth = 6
        Me.ColRRImporte.Name = "ColRRImporte"
        Me.ColRRImporte.ReadOnly = True
        '
        'ColRRIVA
        '
        Me.ColRRIVA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRRIVA.DataPropertyName = "iva"
        Me.ColRRIVA.HeaderText = "IVA"
        Me.ColRRIVA.MinimumWidth = 6
        Me.ColRRIVA.Name = "ColRRIVA"
        Me.ColRRIVA.ReadOnly = True
        Me.ColRRIVA.Width = 72
        '
        'ColRRTotal
        '
        Me.ColRRTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRRTotal.DataPropertyName = "total"
        Me.ColRRTotal.HeaderText = "Total"
        Me.ColRRTotal.MinimumWidth = 6
        Me.ColRRTotal.Name = "ColRRTotal"
        Me.ColRRTotal.ReadOnly = True
        Me.ColRRTotal.Width = 80
        '
        'PanelEtiquetaResumen
        '
        Me.PanelEtiquetaResumen.BackColor = System.Drawing.Color.Transparent
        Me.PanelEtiquetaResumen.Controls.Add(Me.lblResumenRebate)
        Me.PanelEtiquetaResumen.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEtiquetaResumen.Location = New System.Drawing.Point(0, 0)
        Me.PanelEtiquetaResumen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelEtiquetaResumen.Name = "PanelEtiquetaResumen"
        Me.PanelEtiquetaResumen.Size = New System.Drawing.Size(1525, 59)
        Me.PanelEtiquetaResumen.TabIndex = 0
        '
        'lblResumenRebate
        '
        Me.lblResumenRebate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblResumenRebate.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResumenRebate.Location = New System.Drawing.Point(0, 0)
        Me.lblResumenRebate.Name = "lblResumenRebate"
        Me.lblResumenRebate.Size = New System.Drawing.Size(1525, 59)
        Me.lblResumenRebate.TabIndex = 0
        Me.lblResumenRebate.Text = "Resumen Rebate "
        Me.lblResumenRebate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTotales
        '
        Me.PanelTotales.BackColor = System.Drawing.Color.Transparent
        Me.PanelTotales.Controls.Add(Me.PanelTotRbt)
        Me.PanelTotales.Controls.Add(Me.Panel17)
        Me.PanelTotales.Controls.Add(Me.Panel23)
        Me.PanelTotales.Controls.Add(Me.PanelTotIVA)
        Me.PanelTotales.Controls.Add(Me.Panel27)
        Me.PanelTotales.Controls.Add(Me.PanelTotImporte)
        Me.PanelTotales.Controls.Add(Me.Panel30)
        Me.PanelTotales.Controls.Add(Me.PanelTotNum)
        Me.PanelTotales.Controls.Add(Me.Panel33)
        Me.PanelTotales.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTotales.Location = New System.Drawing.Point(3, 4)
        Me.PanelTotales.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelTotales.Name = "PanelTotales"
        Me.PanelTotales.Size = New System.Drawing.Size(1525, 108)
        Me.PanelTotales.TabIndex = 0
        '
        'PanelTotRbt
        '
        Me.PanelTotRbt.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.PanelTotRbt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTotRbt.Controls.Add(Me.lblTotTotalRebate)
        Me.PanelTotRbt.Controls.Add(Me.Panel34)
        Me.PanelTotRbt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PanelTotRbt.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelTotRbt.Location = New System.Drawing.Point(971, 0)
        Me.PanelTotRbt.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelTotRbt.Name = "PanelTotRbt"
        Me.PanelTotRbt.Size = New System.Drawing.Size(317, 108)
        Me.PanelTotRbt.TabIndex = 542
        '
        'lblTotTotalRebate
        '
        Me.lblTotTotalRebate.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotTotalRebate.ForeColor = System.Drawing.Color.White
        Me.lblTotTotalRebate.Location = New System.Drawing.Point(8, 62)
        Me.lblTotTotalRebate.Name = "lblTotTotalRebate"
        Me.lblTotTotalRebate.Size = New System.Drawing.Size(295, 30)
        Me.lblTotTotalRebate.TabIndex = 4
        Me.lblTotTotalRebate.Text = "0"
        Me.lblTotTotalRebate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel34
        '
        Me.Panel34.Controls.Add(Me.Label23)
        Me.Panel34.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel34.Location = New System.Drawing.Point(0, 0)
        Me.Panel34.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(315, 52)
        Me.Panel34.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(0, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(315, 52)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Total Rebate"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel17
        '
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel17.Location = New System.Drawing.Point(967, 0)
        Me.Panel17.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(4, 108)
        Me.Panel17.TabIndex = 541
        '
        'Panel23
        '
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel23.Location = New System.Drawing.Point(963, 0)
        Me.Panel23.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(4, 108)
        Me.Panel23.TabIndex = 540
        '
        'PanelTotIVA
        '
        Me.PanelTotIVA.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.PanelTotIVA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTotIVA.Controls.Add(Me.lblTotIvaRebate)
        Me.PanelTotIVA.Controls.Add(Me.Panel26)
        Me.PanelTotIVA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PanelTotIVA.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelTotIVA.Location = New System.Drawing.Point(646, 0)
        Me.PanelTotIVA.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelTotIVA.Name = "PanelTotIVA"
        Me.PanelTotIVA.Size = New System.Drawing.Size(317, 108)
        Me.PanelTotIVA.TabIndex = 539
        '
        'lblTotIvaRebate
        '
        Me.lblTotIvaRebate.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotIvaRebate.ForeColor = System.Drawing.Color.White
        Me.lblTotIvaRebate.Location = New System.Drawing.Point(8, 62)
        Me.lblTotIvaRebate.Name = "lblTotIvaRebate"
        Me.lblTotIvaRebate.Size = New System.Drawing.Size(295, 30)
        Me.lblTotIvaRebate.TabIndex = 4
        Me.lblTotIvaRebate.Text = "0"
        Me.lblTotIvaRebate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.Label11)
        Me.Panel26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel26.Location = New System.Drawing.Point(0, 0)
        Me.Panel26.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(315, 52)
        Me.Panel26.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(315, 52)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Total IVA"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel27
        '
        Me.Panel27.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel27.Location = New System.Drawing.Point(642, 0)
        Me.Panel27.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(4, 108)
        Me.Panel27.TabIndex = 538
        '
        'PanelTotImporte
        '
        Me.PanelTotImporte.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.PanelTotImporte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTotImporte.Controls.Add(Me.lblTotImporteRebate)
        Me.PanelTotImporte.Controls.Add(Me.Panel29)
        Me.PanelTotImporte.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PanelTotImporte.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelTotImporte.Location = New System.Drawing.Point(325, 0)
        Me.PanelTotImporte.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelTotImporte.Name = "PanelTotImporte"
        Me.PanelTotImporte.Size = New System.Drawing.Size(317, 108)
        Me.PanelTotImporte.TabIndex = 537
        '
        'lblTotImporteRebate
        '
        Me.lblTotImporteRebate.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotImporteRebate.ForeColor = System.Drawing.Color.White
        Me.lblTotImporteRebate.Location = New System.Drawing.Point(6, 62)
        Me.lblTotImporteRebate.Name = "lblTotImporteRebate"
        Me.lblTotImporteRebate.Size = New System.Drawing.Size(295, 30)
        Me.lblTotImporteRebate.TabIndex = 4
        Me.lblTotImporteRebate.Text = "0"
        Me.lblTotImporteRebate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel29
        '
        Me.Panel29.Controls.Add(Me.Label17)
        Me.Panel29.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel29.Location = New System.Drawing.Point(0, 0)
        Me.Panel29.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(315, 52)
        Me.Panel29.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(315, 52)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Total Importe"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel30
        '
        Me.Panel30.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel30.Location = New System.Drawing.Point(321, 0)
        Me.Panel30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(4, 108)
        Me.Panel30.TabIndex = 536
        '
        'PanelTotNum
        '
        Me.PanelTotNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.PanelTotNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTotNum.Controls.Add(Me.lblTotRebate)
        Me.PanelTotNum.Controls.Add(Me.Panel32)
        Me.PanelTotNum.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PanelTotNum.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelTotNum.Location = New System.Drawing.Point(4, 0)
        Me.PanelTotNum.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelTotNum.Name = "PanelTotNum"
        Me.PanelTotNum.Size = New System.Drawing.Size(317, 108)
        Me.PanelTotNum.TabIndex = 535
        '
        'lblTotRebate
        '
        Me.lblTotRebate.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotRebate.ForeColor = System.Drawing.Color.White
        Me.lblTotRebate.Location = New System.Drawing.Point(7, 62)
        Me.lblTotRebate.Name = "lblTotRebate"
        Me.lblTotRebate.Size = New System.Drawing.Size(295, 30)
        Me.lblTotRebate.TabIndex = 4
        Me.lblTotRebate.Text = "0"
        Me.lblTotRebate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel32
        '
        Me.Panel32.Controls.Add(Me.Label21)
        Me.Panel32.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel32.Location = New System.Drawing.Point(0, 0)
        Me.Panel32.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(315, 52)
        Me.Panel32.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(0, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(315, 52)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Rebate"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel33
        '
        Me.Panel33.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel33.Location = New System.Drawing.Point(0, 0)
        Me.Panel33.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(4, 108)
        Me.Panel33.TabIndex = 534
        '
        'TabFacturasFirmadas
        '
        Me.TabFacturasFirmadas.Controls.Add(Me.Panel45)
        Me.TabFacturasFirmadas.Controls.Add(Me.Panel44)
        Me.TabFacturasFirmadas.Location = New System.Drawing.Point(4, 29)
        Me.TabFacturasFirmadas.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabFacturasFirmadas.Name = "TabFacturasFirmadas"
        Me.TabFacturasFirmadas.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabFacturasFirmadas.Size = New System.Drawing.Size(1531, 728)
        Me.TabFacturasFirmadas.TabIndex = 5
        Me.TabFacturasFirmadas.Text = "Facturas"
        Me.TabFacturasFirmadas.UseVisualStyleBackColor = True
        '
        'Panel45
        '
        Me.Panel45.Controls.Add(Me.dgvFacturasFirmadas)
        Me.Panel45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel45.Location = New System.Drawing.Point(3, 4)
        Me.Panel45.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(1525, 588)
        Me.Panel45.TabIndex = 2
        '
        'dgvFacturasFirmadas
        '
        Me.dgvFacturasFirmadas.AllowUserToAddRows = False
        Me.dgvFacturasFirmadas.AllowUserToDeleteRows = False
        Me.dgvFacturasFirmadas.BackgroundColor = System.Drawing.SystemColors.InactiveBorder
        Me.dgvFacturasFirmadas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFacturasFirmadas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFactura, Me.ColFolio, Me.ColFecha, Me.ColSucursal, Me.ColIDCliente, Me.ColCliente, Me.ColImg, Me.ColVerIMG, Me.ColSubirImg, Me.ColPeriodoF})
        Me.dgvFacturasFirmadas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFacturasFirmadas.Location = New System.Drawing.Point(0, 0)
        Me.dgvFacturasFirmadas.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgvFacturasFirmadas.Name = "dgvFacturasFirmadas"
        Me.dgvFacturasFirmadas.ReadOnly = True
        Me.dgvFacturasFirmadas.RowHeadersWidth = 51
        Me.dgvFacturasFirmadas.RowTemplate.Height = 24
        Me.dgvFacturasFirmadas.Size = New System.Drawing.Size(1525, 588)
        Me.dgvFacturasFirmadas.TabIndex = 0
        '
        'Panel44
        '
        Me.Panel44.Controls.Add(Me.BtnXML)
        Me.Panel44.Controls.Add(Me.btnPdf)
        Me.Panel44.Controls.Add(Me.imgFactura)
        Me.Panel44.Controls.Add(Me.cmbSucursales)
        Me.Panel44.Controls.Add(Me.Label3)
        Me.Panel44.Controls.Add(Me.chkSinImagen)
        Me.Panel44.Controls.Add(Me.cmbperiodofactura)
        Me.Panel44.Controls.Add(Me.btnConsltarFacturas)
        Me.Panel44.Controls.Add(Me.Label20)
        Me.Panel44.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel44.Location = New System.Drawing.Point(3, 592)
        Me.Panel44.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(1525, 132)
        Me.Panel44.TabIndex = 1
        '
        'BtnXML
        '
        Me.BtnXML.BackColor = System.Drawing.Color.White
        Me.BtnXML.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnXML.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnXML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnXML.Image = CType(resources.GetObject("BtnXML.Image"), System.Drawing.Image)
        Me.BtnXML.Location = New System.Drawing.Point(1181, 26)
        Me.BtnXML.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BtnXML.Name = "BtnXML"
        Me.BtnXML.Size = New System.Drawing.Size(162, 80)
        Me.BtnXML.TabIndex = 655
        Me.BtnXML.Text = "XML"
        Me.BtnXML.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnXML.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnXML.UseVisualStyleBackColor = False
        '
        'btnPdf
        '
        Me.btnPdf.BackColor = System.Drawing.Color.White
        Me.btnPdf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPdf.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnPdf.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnPdf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPdf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPdf.Image = CType(resources.GetObject("btnPdf.Image"), System.Drawing.Image)
        Me.btnPdf.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPdf.Location = New System.Drawing.Point(1354, 26)
        Me.btnPdf.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPdf.Name = "btnPdf"
        Me.btnPdf.Size = New System.Drawing.Size(162, 80)
        Me.btnPdf.TabIndex = 654
        Me.btnPdf.Text = "Exportar A PDF"
        Me.btnPdf.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPdf.UseVisualStyleBackColor = False
        '
        'imgFactura
        '
        Me.imgFactura.Location = New System.Drawing.Point(728, 56)
        Me.imgFactura.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.imgFactura.Name = "imgFactura"
        Me.imgFactura.Size = New System.Drawing.Size(30, 20)
        Me.imgFactura.TabIndex = 653
        Me.imgFactura.TabStop = False
        Me.imgFactura.Visible = False
        '
        'cmbSucursales
        '
        Me.cmbSucursales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSucursales.FormattingEnabled = True
        Me.cmbSucursales.Location = New System.Drawing.Point(109, 26)
        Me.cmbSucursales.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbSucursales.Name = "cmbSucursales"
        Me.cmbSucursales.Size = New System.Drawing.Size(253, 28)
        Me.cmbSucursales.TabIndex = 502
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(4, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 24)
        Me.Label3.TabIndex = 501
        Me.Label3.Text = "Sucursal:"
        '
        'chkSinImagen
        '
        Me.chkSinImagen.AutoSize = True
        Me.chkSinImagen.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.chkSinImagen.Location = New System.Drawing.Point(109, 100)
        Me.chkSinImagen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkSinImagen.Name = "chkSinImagen"
        Me.chkSinImagen.Size = New System.Drawing.Size(295, 28)
        Me.chkSinImagen.TabIndex = 500
        Me.chkSinImagen.Text = "Solo Facturas Sin Imagen"
        Me.chkSinImagen.UseVisualStyleBackColor = True
        '
        'cmbperiodofactura
        '
        Me.cmbperiodofactura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbperiodofactura.FormattingEnabled = True
        Me.cmbperiodofactura.Location = New System.Drawing.Point(109, 64)
        Me.cmbperiodofactura.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbperiodofactura.Name = "cmbperiodofactura"
        Me.cmbperiodofactura.Size = New System.Drawing.Size(284, 28)
        Me.cmbperiodofactura.TabIndex = 497
        '
        'btnConsltarFacturas
        '
        Me.btnConsltarFacturas.BackColor = System.Drawing.Color.White
        Me.btnConsltarFacturas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnConsltarFacturas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnConsltarFacturas.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnConsltarFacturas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConsltarFacturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsltarFacturas.Image = CType(resources.GetObject("btnConsltarFacturas.Image"), System.Drawing.Image)
        Me.btnConsltarFacturas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConsltarFacturas.Location = New System.Drawing.Point(1000, 26)
        Me.btnConsltarFacturas.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnConsltarFacturas.Name = "btnConsltarFacturas"
        Me.btnConsltarFacturas.Size = New System.Drawing.Size(162, 80)
        Me.btnConsltarFacturas.TabIndex = 496
        Me.btnConsltarFacturas.Text = "Consultar Rebate "
        Me.btnConsltarFacturas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsltarFacturas.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label20.Location = New System.Drawing.Point(6, 65)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 24)
        Me.Label20.TabIndex = 495
        Me.Label20.Text = "Periodo: "
        '
        'btnRegresar
        '
        Me.btnRegresar.BackColor = System.Drawing.Color.White
        Me.btnRegresar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRegresar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnRegresar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnRegresar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRegresar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegresar.Image = CType(resources.GetObject("btnRegresar.Image"), System.Drawing.Image)
        Me.btnRegresar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRegresar.Location = New System.Drawing.Point(1380, 18)
        Me.btnRegresar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnRegresar.Name = "btnRegresar"
        Me.btnRegresar.Size = New System.Drawing.Size(148, 86)
        Me.btnRegresar.TabIndex = 490
        Me.btnRegresar.Text = "Regresar"
        Me.btnRegresar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegresar.UseVisualStyleBackColor = False
        '
        'FrameAcciones
        '
        Me.FrameAcciones.Controls.Add(Me.btnEliminarRebate)
        Me.FrameAcciones.Controls.Add(Me.btnDetalle)
        Me.FrameAcciones.Controls.Add(Me.btnFacturas)
        Me.FrameAcciones.Controls.Add(Me.btnRegresar)
        Me.FrameAcciones.Controls.Add(Me.btnSalir)
        Me.FrameAcciones.Controls.Add(Me.btnArchCargarArchivo)
        Me.FrameAcciones.Controls.Add(Me.btnConsultarArticulos)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 760)
        Me.FrameAcciones.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FrameAcciones.Size = New System.Drawing.Size(1539, 114)
        Me.FrameAcciones.TabIndex = 19
        Me.FrameAcciones.TabStop = False
        '
        'btnEliminarRebate
        '
        Me.btnEliminarRebate.BackColor = System.Drawing.Color.White
        Me.btnEliminarRebate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEliminarRebate.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnEliminarRebate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnEliminarRebate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminarRebate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarRebate.Image = CType(resources.GetObject("btnEliminarRebate.Image"), System.Drawing.Image)
        Me.btnEliminarRebate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEliminarRebate.Location = New System.Drawing.Point(172, 11)
        Me.btnEliminarRebate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEliminarRebate.Name = "btnEliminarRebate"
        Me.btnEliminarRebate.Size = New System.Drawing.Size(148, 86)
        Me.btnEliminarRebate.TabIndex = 492
        Me.btnEliminarRebate.Text = "&Eliminar Rebate"
        Me.btnEliminarRebate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminarRebate.UseVisualStyleBackColor = False
        '
        'btnDetalle
        '
        Me.btnDetalle.BackColor = System.Drawing.Color.White
        Me.btnDetalle.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnDetalle.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDetalle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDetalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDetalle.ForeColor = System.Drawing.Color.Black
        Me.btnDetalle.Image = CType(resources.GetObject("btnDetalle.Image"), System.Drawing.Image)
        Me.btnDetalle.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDetalle.Location = New System.Drawing.Point(504, 14)
        Me.btnDetalle.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnDetalle.Name = "btnDetalle"
        Me.btnDetalle.Size = New System.Drawing.Size(148, 86)
        Me.btnDetalle.TabIndex = 491
        Me.btnDetalle.Text = "Ver Detalle"
        Me.btnDetalle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDetalle.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDetalle.UseVisualStyleBackColor = False
        '
        'btnFacturas
        '
        Me.btnFacturas.BackColor = System.Drawing.Color.White
        Me.btnFacturas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFacturas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnFacturas.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnFacturas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFacturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFacturas.ForeColor = System.Drawing.Color.Black
        Me.btnFacturas.Image = CType(resources.GetObject("btnFacturas.Image"), System.Drawing.Image)
        Me.btnFacturas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnFacturas.Location = New System.Drawing.Point(681, 14)
        Me.btnFacturas.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnFacturas.Name = "btnFacturas"
        Me.btnFacturas.Size = New System.Drawing.Size(148, 86)
        Me.btnFacturas.TabIndex = 490
        Me.btnFacturas.Text = "Ver Facturas"
        Me.btnFacturas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFacturas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnFacturas.UseVisualStyleBackColor = False
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.White
        Me.btnSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.ForeColor = System.Drawing.Color.Black
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(1382, 18)
        Me.btnSalir.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(148, 86)
        Me.btnSalir.TabIndex = 489
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'btnArchCargarArchivo
        '
        Me.btnArchCargarArchivo.BackColor = System.Drawing.Color.White
        Me.btnArchCargarArchivo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnArchCargarArchivo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnArchCargarArchivo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnArchCargarArchivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnArchCargarArchivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnArchCargarArchivo.Image = CType(resources.GetObject("btnArchCargarArchivo.Image"), System.Drawing.Image)
        Me.btnArchCargarArchivo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArchCargarArchivo.Location = New System.Drawing.Point(15, 12)
        Me.btnArchCargarArchivo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnArchCargarArchivo.Name = "btnArchCargarArchivo"
        Me.btnArchCargarArchivo.Size = New System.Drawing.Size(148, 86)
        Me.btnArchCargarArchivo.TabIndex = 488
        Me.btnArchCargarArchivo.Text = "&Importar Rebate"
        Me.btnArchCargarArchivo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnArchCargarArchivo.UseVisualStyleBackColor = False
        '
        'btnConsultarArticulos
        '
        Me.btnConsultarArticulos.BackColor = System.Drawing.Color.White
        Me.btnConsultarArticulos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnConsultarArticulos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnConsultarArticulos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConsultarArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultarArticulos.ForeColor = System.Drawing.Color.Black
        Me.btnConsultarArticulos.Image = CType(resources.GetObject("btnConsultarArticulos.Image"), System.Drawing.Image)
        Me.btnConsultarArticulos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConsultarArticulos.Location = New System.Drawing.Point(333, 12)
        Me.btnConsultarArticulos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnConsultarArticulos.Name = "btnConsultarArticulos"
        Me.btnConsultarArticulos.Size = New System.Drawing.Size(148, 86)
        Me.btnConsultarArticulos.TabIndex = 10
        Me.btnConsultarArticulos.Text = "Ver Configuracion"
        Me.btnConsultarArticulos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsultarArticulos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnConsultarArticulos.UseVisualStyleBackColor = False
        '
        'ColFactura
        '
        Me.ColFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFactura.HeaderText = "Factura"
        Me.ColFactura.MinimumWidth = 6
        Me.ColFactura.Name = "ColFactura"
        Me.ColFactura.ReadOnly = True
        '
        'ColFolio
        '
        Me.ColFolio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFolio.HeaderText = "Folio"
        Me.ColFolio.MinimumWidth = 6
        Me.ColFolio.Name = "ColFolio"
        Me.ColFolio.ReadOnly = True
        Me.ColFolio.Width = 79
        '
        'ColFecha
        '
        Me.ColFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.MinimumWidth = 6
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.ReadOnly = True
        Me.ColFecha.Width = 90
        '
        'ColSucursal
        '
        Me.ColSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSucursal.HeaderText = "Sucursal"
        Me.ColSucursal.MinimumWidth = 6
        Me.ColSucursal.Name = "ColSucursal"
        Me.ColSucursal.ReadOnly = True
        Me.ColSucursal.Width = 107
        '
        'ColIDCliente
        '
        Me.ColIDCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColIDCliente.HeaderText = "ID Cliente"
        Me.ColIDCliente.MinimumWidth = 6
        Me.ColIDCliente.Name = "ColIDCliente"
        Me.ColIDCliente.ReadOnly = True
        Me.ColIDCliente.Width = 115
        '
        'ColCliente
        '
        Me.ColCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCliente.HeaderText = "Cliente"
        Me.ColCliente.MinimumWidth = 6
        Me.ColCliente.Name = "ColCliente"
        Me.ColCliente.ReadOnly = True
        '
        'ColImg
        '
        Me.ColImg.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColImg.HeaderText = "IMG"
        Me.ColImg.MinimumWidth = 6
        Me.ColImg.Name = "ColImg"
        Me.ColImg.ReadOnly = True
        Me.ColImg.Visible = False
        Me.ColImg.Width = 76
        '
        'ColVerIMG
        '
        Me.ColVerIMG.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColVerIMG.HeaderText = "Ver Factura Firmada"
        Me.ColVerIMG.MinimumWidth = 6
        Me.ColVerIMG.Name = "ColVerIMG"
        Me.ColVerIMG.ReadOnly = True
        Me.ColVerIMG.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColVerIMG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColVerIMG.Width = 123
        '
        'ColSubirImg
        '
        Me.ColSubirImg.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSubirImg.HeaderText = "Subir Imagen"
        Me.ColSubirImg.MinimumWidth = 6
        Me.ColSubirImg.Name = "ColSubirImg"
        Me.ColSubirImg.ReadOnly = True
        Me.ColSubirImg.Visible = False
        Me.ColSubirImg.Width = 99
        '
        'ColPeriodoF
        '
        Me.ColPeriodoF.HeaderText = "Periodo"
        Me.ColPeriodoF.Name = "ColPeriodoF"
        Me.ColPeriodoF.ReadOnly = True
        Me.ColPeriodoF.Visible = False
        '
        'frmAbcRebates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1539, 874)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Controls.Add(Me.SSTAB)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmAbcRebates"
        Me.Text = "Rebates"
        Me.SSTAB.ResumeLayout(False)
        Me.TabGeneral.ResumeLayout(False)
        CType(Me.dgvRebates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlConsultas.ResumeLayout(False)
        Me.pnlConsultas.PerformLayout()
        Me.gpPeriodo.ResumeLayout(False)
        Me.gpPeriodo.PerformLayout()
        Me.TabConfiguracion.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvConfiguracionRebate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRebateArticulos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAutorizacion.ResumeLayout(False)
        CType(Me.dgvAutorizaciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.PanelEtiquetas.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.PanelTPRebate.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.PanelNomcontrato.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.panelNumcontrato.ResumeLayout(False)
        Me.Panel35.ResumeLayout(False)
        Me.TabCalculo.ResumeLayout(False)
        Me.PaneTotallDetalle.ResumeLayout(False)
        Me.PanelDetalle.ResumeLayout(False)
        CType(Me.dgvDetalleRebates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.PanelBotonera.ResumeLayout(False)
        Me.PanelBotonera.PerformLayout()
        Me.PanelTotalAgrupado.ResumeLayout(False)
        Me.PanelResumen.ResumeLayout(False)
        CType(Me.dgvResumenRebate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEtiquetaResumen.ResumeLayout(False)
        Me.PanelTotales.ResumeLayout(False)
        Me.PanelTotRbt.ResumeLayout(False)
        Me.Panel34.ResumeLayout(False)
        Me.PanelTotIVA.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.PanelTotImporte.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.PanelTotNum.ResumeLayout(False)
        Me.Panel32.ResumeLayout(False)
        Me.TabFacturasFirmadas.ResumeLayout(False)
        Me.Panel45.ResumeLayout(False)
        CType(Me.dgvFacturasFirmadas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel44.ResumeLayout(False)
        Me.Panel44.PerformLayout()
        CType(Me.imgFactura, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameAcciones.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
