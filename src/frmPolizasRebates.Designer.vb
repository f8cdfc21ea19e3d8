Partial Class frmPolizasRebates
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPolizasRebates))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SSTAB = New System.Windows.Forms.TabControl()
        Me.TabGeneral = New System.Windows.Forms.TabPage()
        Me.dgvRebates = New System.Windows.Forms.DataGridView()
        Me.pnlConsultas = New System.Windows.Forms.Panel()
        Me.chkPendientes = New System.Windows.Forms.CheckBox()
        Me.optPendienteCPolizaPro = New System.Windows.Forms.RadioButton()
        Me.optPendientePolizaPro = New System.Windows.Forms.RadioButton()
        Me.chkPeriodo = New System.Windows.Forms.CheckBox()
        Me.CboNombreHoja = New System.Windows.Forms.ComboBox()
        Me.gpPeriodo = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtNumContrato = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnExportarAExcel = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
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
        Me.Panel44 = New System.Windows.Forms.Panel()
        Me.btnPdf = New System.Windows.Forms.Button()
        Me.imgFactura = New System.Windows.Forms.PictureBox()
        Me.cmbSucursales = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkSinImagen = New System.Windows.Forms.CheckBox()
        Me.cmbperiodofactura = New System.Windows.Forms.ComboBox()
        Me.btnConsltarFacturas = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.FrameAcciones = New System.Windows.Forms.GroupBox()
        Me.BtnImportarXML = New System.Windows.Forms.Button()
        Me.BtnGenerarNota = New System.Windows.Forms.Button()
        Me.btnDetalle = New System.Windows.Forms.Button()
        Me.BtnCancelarProvision = New System.Windows.Forms.Button()
        Me.btnRegresar = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.OpenXML = New System.Windows.Forms.OpenFileDialog()
        Me.ColRTipoRebate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRNumContrato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRNomContrato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRNumArt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRIVA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRFechaInicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRFechaFin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColREstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRNota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRPolizaPro = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColRCPolizaPro = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColRPolizaNCR = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColNCR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUUIDNCR = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColRIdUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dialogo = New System.Windows.Forms.SaveFileDialog()
        Me.SSTAB.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        CType(Me.dgvRebates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlConsultas.SuspendLayout()
        Me.gpPeriodo.SuspendLayout()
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
        'SSTAB
        '
        Me.SSTAB.Controls.Add(Me.TabGeneral)
        Me.SSTAB.Controls.Add(Me.TabCalculo)
        Me.SSTAB.Controls.Add(Me.TabFacturasFirmadas)
        Me.SSTAB.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTAB.Location = New System.Drawing.Point(0, 0)
        Me.SSTAB.Margin = New System.Windows.Forms.Padding(4)
        Me.SSTAB.Name = "SSTAB"
        Me.SSTAB.SelectedIndex = 0
        Me.SSTAB.Size = New System.Drawing.Size(1480, 609)
        Me.SSTAB.TabIndex = 18
        '
        'TabGeneral
        '
        Me.TabGeneral.Controls.Add(Me.dgvRebates)
        Me.TabGeneral.Controls.Add(Me.pnlConsultas)
        Me.TabGeneral.Location = New System.Drawing.Point(4, 25)
        Me.TabGeneral.Margin = New System.Windows.Forms.Padding(4)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Padding = New System.Windows.Forms.Padding(4)
        Me.TabGeneral.Size = New System.Drawing.Size(1472, 580)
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
        Me.dgvRebates.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRTipoRebate, Me.ColRNumContrato, Me.ColRNomContrato, Me.ColRNumArt, Me.ColRImporte, Me.ColRIVA, Me.ColRTotal, Me.ColRFechaInicio, Me.ColRFechaFin, Me.ColREstatus, Me.ColRNota, Me.ColRPolizaPro, Me.ColRCPolizaPro, Me.ColRPolizaNCR, Me.ColNCR, Me.ColUUIDNCR, Me.ColRIdUsuario})
        Me.dgvRebates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRebates.Location = New System.Drawing.Point(4, 4)
        Me.dgvRebates.Name = "dgvRebates"
        Me.dgvRebates.ReadOnly = True
        Me.dgvRebates.RowHeadersVisible = False
        Me.dgvRebates.RowHeadersWidth = 51
        Me.dgvRebates.RowTemplate.Height = 24
        Me.dgvRebates.Size = New System.Drawing.Size(1464, 486)
        Me.dgvRebates.TabIndex = 5
        '
        'pnlConsultas
        '
        Me.pnlConsultas.Controls.Add(Me.chkPendientes)
        Me.pnlConsultas.Controls.Add(Me.optPendienteCPolizaPro)
        Me.pnlConsultas.Controls.Add(Me.optPendientePolizaPro)
        Me.pnlConsultas.Controls.Add(Me.chkPeriodo)
        Me.pnlConsultas.Controls.Add(Me.CboNombreHoja)
        Me.pnlConsultas.Controls.Add(Me.gpPeriodo)
        Me.pnlConsultas.Controls.Add(Me.txtNumContrato)
        Me.pnlConsultas.Controls.Add(Me.Label2)
        Me.pnlConsultas.Controls.Add(Me.BtnExportarAExcel)
        Me.pnlConsultas.Controls.Add(Me.cmdRefrescar)
        Me.pnlConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlConsultas.Location = New System.Drawing.Point(4, 490)
        Me.pnlConsultas.Name = "pnlConsultas"
        Me.pnlConsultas.Size = New System.Drawing.Size(1464, 86)
        Me.pnlConsultas.TabIndex = 3
        '
        'chkPendientes
        '
        Me.chkPendientes.AutoSize = True
        Me.chkPendientes.Checked = True
        Me.chkPendientes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPendientes.Location = New System.Drawing.Point(290, 4)
        Me.chkPendientes.Name = "chkPendientes"
        Me.chkPendientes.Size = New System.Drawing.Size(146, 21)
        Me.chkPendientes.TabIndex = 519
        Me.chkPendientes.Text = "Por Tipo de Poliza"
        Me.chkPendientes.UseVisualStyleBackColor = True
        '
        'optPendienteCPolizaPro
        '
        Me.optPendienteCPolizaPro.AutoSize = True
        Me.optPendienteCPolizaPro.Location = New System.Drawing.Point(290, 50)
        Me.optPendienteCPolizaPro.Name = "optPendienteCPolizaPro"
        Me.optPendienteCPolizaPro.Size = New System.Drawing.Size(257, 21)
        Me.optPendienteCPolizaPro.TabIndex = 518
        Me.optPendienteCPolizaPro.Text = "Pendiente Cancelar Poliza Provision"
        Me.optPendienteCPolizaPro.UseVisualStyleBackColor = True
        '
        'optPendientePolizaPro
        '
        Me.optPendientePolizaPro.AutoSize = True
        Me.optPendientePolizaPro.Checked = True
        Me.optPendientePolizaPro.Location = New System.Drawing.Point(290, 26)
        Me.optPendientePolizaPro.Name = "optPendientePolizaPro"
        Me.optPendientePolizaPro.Size = New System.Drawing.Size(201, 21)
        Me.optPendientePolizaPro.TabIndex = 517
        Me.optPendientePolizaPro.TabStop = True
        Me.optPendientePolizaPro.Text = "Pendiente  Poliza Provision"
        Me.optPendientePolizaPro.UseVisualStyleBackColor = True
        '
        'chkPeriodo
        '
        Me.chkPeriodo.AutoSize = True
        Me.chkPeriodo.Location = New System.Drawing.Point(564, 3)
        Me.chkPeriodo.Name = "chkPeriodo"
        Me.chkPeriodo.Size = New System.Drawing.Size(172, 21)
        Me.chkPeriodo.TabIndex = 516
        Me.chkPeriodo.Text = "Por Rango  de Fechas"
        Me.chkPeriodo.UseVisualStyleBackColor = True
        '
        'CboNombreHoja
        '
        Me.CboNombreHoja.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboNombreHoja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboNombreHoja.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboNombreHoja.FormattingEnabled = True
        Me.CboNombreHoja.Location = New System.Drawing.Point(1183, 31)
        Me.CboNombreHoja.Margin = New System.Windows.Forms.Padding(4)
        Me.CboNombreHoja.Name = "CboNombreHoja"
        Me.CboNombreHoja.Size = New System.Drawing.Size(185, 25)
        Me.CboNombreHoja.TabIndex = 513
        Me.CboNombreHoja.Visible = False
        '
        'gpPeriodo
        '
        Me.gpPeriodo.Controls.Add(Me.Label8)
        Me.gpPeriodo.Controls.Add(Me.DpFechaIni)
        Me.gpPeriodo.Controls.Add(Me.DpFechaFin)
        Me.gpPeriodo.Controls.Add(Me.Label9)
        Me.gpPeriodo.Location = New System.Drawing.Point(564, 12)
        Me.gpPeriodo.Name = "gpPeriodo"
        Me.gpPeriodo.Size = New System.Drawing.Size(358, 55)
        Me.gpPeriodo.TabIndex = 511
        Me.gpPeriodo.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(179, 28)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 17)
        Me.Label8.TabIndex = 510
        Me.Label8.Text = "a:"
        '
        'DpFechaIni
        '
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIni.Location = New System.Drawing.Point(62, 25)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(110, 22)
        Me.DpFechaIni.TabIndex = 507
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(226, 23)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(113, 22)
        Me.DpFechaFin.TabIndex = 509
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(7, 28)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 17)
        Me.Label9.TabIndex = 508
        Me.Label9.Text = "De :"
        '
        'txtNumContrato
        '
        Me.txtNumContrato.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNumContrato.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumContrato.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumContrato.Location = New System.Drawing.Point(16, 31)
        Me.txtNumContrato.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNumContrato.Multiline = True
        Me.txtNumContrato.Name = "txtNumContrato"
        Me.txtNumContrato.Size = New System.Drawing.Size(220, 25)
        Me.txtNumContrato.TabIndex = 492
        Me.txtNumContrato.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 10)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 17)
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
        Me.BtnExportarAExcel.Location = New System.Drawing.Point(1029, 12)
        Me.BtnExportarAExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnExportarAExcel.Name = "BtnExportarAExcel"
        Me.BtnExportarAExcel.Size = New System.Drawing.Size(127, 54)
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
        Me.cmdRefrescar.Location = New System.Drawing.Point(917, 12)
        Me.cmdRefrescar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(104, 55)
        Me.cmdRefrescar.TabIndex = 489
        Me.cmdRefrescar.Text = "&Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'TabCalculo
        '
        Me.TabCalculo.Controls.Add(Me.PaneTotallDetalle)
        Me.TabCalculo.Controls.Add(Me.PanelBotonera)
        Me.TabCalculo.Controls.Add(Me.PanelTotalAgrupado)
        Me.TabCalculo.Controls.Add(Me.PanelTotales)
        Me.TabCalculo.Location = New System.Drawing.Point(4, 25)
        Me.TabCalculo.Name = "TabCalculo"
        Me.TabCalculo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCalculo.Size = New System.Drawing.Size(1472, 580)
        Me.TabCalculo.TabIndex = 3
        Me.TabCalculo.Text = "Rebate Calculado"
        Me.TabCalculo.UseVisualStyleBackColor = True
        '
        'PaneTotallDetalle
        '
        Me.PaneTotallDetalle.Controls.Add(Me.PanelDetalle)
        Me.PaneTotallDetalle.Controls.Add(Me.Panel3)
        Me.PaneTotallDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PaneTotallDetalle.Location = New System.Drawing.Point(3, 293)
        Me.PaneTotallDetalle.Name = "PaneTotallDetalle"
        Me.PaneTotallDetalle.Size = New System.Drawing.Size(1466, 209)
        Me.PaneTotallDetalle.TabIndex = 3
        '
        'PanelDetalle
        '
        Me.PanelDetalle.Controls.Add(Me.dgvDetalleRebates)
        Me.PanelDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDetalle.Location = New System.Drawing.Point(0, 47)
        Me.PanelDetalle.Name = "PanelDetalle"
        Me.PanelDetalle.Size = New System.Drawing.Size(1466, 162)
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
        Me.dgvDetalleRebates.Name = "dgvDetalleRebates"
        Me.dgvDetalleRebates.ReadOnly = True
        Me.dgvDetalleRebates.RowHeadersVisible = False
        Me.dgvDetalleRebates.RowHeadersWidth = 51
        Me.dgvDetalleRebates.RowTemplate.Height = 24
        Me.dgvDetalleRebates.Size = New System.Drawing.Size(1466, 162)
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
        Me.Cold_Sucursal.Width = 92
        '
        'Cold_Cliente
        '
        Me.Cold_Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_Cliente.DataPropertyName = "cliente"
        Me.Cold_Cliente.HeaderText = "Nombre Cliente"
        Me.Cold_Cliente.MinimumWidth = 6
        Me.Cold_Cliente.Name = "Cold_Cliente"
        Me.Cold_Cliente.ReadOnly = True
        Me.Cold_Cliente.Width = 123
        '
        'Cold_Factura
        '
        Me.Cold_Factura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_Factura.DataPropertyName = "factura"
        Me.Cold_Factura.HeaderText = "Factura"
        Me.Cold_Factura.MinimumWidth = 6
        Me.Cold_Factura.Name = "Cold_Factura"
        Me.Cold_Factura.ReadOnly = True
        Me.Cold_Factura.Width = 85
        '
        'Cold_Folio
        '
        Me.Cold_Folio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_Folio.DataPropertyName = "folio"
        Me.Cold_Folio.HeaderText = "Folio"
        Me.Cold_Folio.MinimumWidth = 6
        Me.Cold_Folio.Name = "Cold_Folio"
        Me.Cold_Folio.ReadOnly = True
        Me.Cold_Folio.Width = 67
        '
        'Cold_Fecha
        '
        Me.Cold_Fecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_Fecha.DataPropertyName = "fecha"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Cold_Fecha.DefaultCellStyle = DataGridViewCellStyle2
        Me.Cold_Fecha.HeaderText = "Fecha"
        Me.Cold_Fecha.MinimumWidth = 6
        Me.Cold_Fecha.Name = "Cold_Fecha"
        Me.Cold_Fecha.ReadOnly = True
        Me.Cold_Fecha.Width = 76
        '
        'Cold_articulo_proveedor
        '
        Me.Cold_articulo_proveedor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_articulo_proveedor.DataPropertyName = "articulo_proveedor"
        Me.Cold_articulo_proveedor.HeaderText = "Articulo Proveedor"
        Me.Cold_articulo_proveedor.Name = "Cold_articulo_proveedor"
        Me.Cold_articulo_proveedor.ReadOnly = True
        Me.Cold_articulo_proveedor.Width = 141
        '
        'Cold_articulo_interno
        '
        Me.Cold_articulo_interno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_articulo_interno.DataPropertyName = "articulo_interno"
        Me.Cold_articulo_interno.HeaderText = "Articulo Interno"
        Me.Cold_articulo_interno.MinimumWidth = 6
        Me.Cold_articulo_interno.Name = "Cold_articulo_interno"
        Me.Cold_articulo_interno.ReadOnly = True
        Me.Cold_articulo_interno.Width = 121
        '
        'Cold_descripcion
        '
        Me.Cold_descripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_descripcion.DataPropertyName = "descripcion"
        Me.Cold_descripcion.HeaderText = "Descripcion"
        Me.Cold_descripcion.MinimumWidth = 6
        Me.Cold_descripcion.Name = "Cold_descripcion"
        Me.Cold_descripcion.ReadOnly = True
        Me.Cold_descripcion.Width = 111
        '
        'Cold_dscto_proveedor
        '
        Me.Cold_dscto_proveedor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_dscto_proveedor.DataPropertyName = "dscto"
        Me.Cold_dscto_proveedor.HeaderText = "Dscto. Proveedor"
        Me.Cold_dscto_proveedor.MinimumWidth = 6
        Me.Cold_dscto_proveedor.Name = "Cold_dscto_proveedor"
        Me.Cold_dscto_proveedor.ReadOnly = True
        Me.Cold_dscto_proveedor.Width = 135
        '
        'Cold_dscto_interno
        '
        Me.Cold_dscto_interno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_dscto_interno.DataPropertyName = "dscto_interno"
        Me.Cold_dscto_interno.HeaderText = "Dscto. Interno"
        Me.Cold_dscto_interno.Name = "Cold_dscto_interno"
        Me.Cold_dscto_interno.ReadOnly = True
        Me.Cold_dscto_interno.Width = 115
        '
        'Cold_facturado
        '
        Me.Cold_facturado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_facturado.DataPropertyName = "facturado"
        Me.Cold_facturado.HeaderText = "Facturado"
        Me.Cold_facturado.MinimumWidth = 6
        Me.Cold_facturado.Name = "Cold_facturado"
        Me.Cold_facturado.ReadOnly = True
        Me.Cold_facturado.Width = 101
        '
        'Cold_reclamado
        '
        Me.Cold_reclamado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_reclamado.DataPropertyName = "reclamado"
        Me.Cold_reclamado.HeaderText = "Reclamado"
        Me.Cold_reclamado.MinimumWidth = 6
        Me.Cold_reclamado.Name = "Cold_reclamado"
        Me.Cold_reclamado.ReadOnly = True
        Me.Cold_reclamado.Width = 108
        '
        'Cold_Importe
        '
        Me.Cold_Importe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_Importe.DataPropertyName = "importe"
        DataGridViewCellStyle3.Format = "N2"
        Me.Cold_Importe.DefaultCellStyle = DataGridViewCellStyle3
        Me.Cold_Importe.HeaderText = "Importe Rebate"
        Me.Cold_Importe.MinimumWidth = 6
        Me.Cold_Importe.Name = "Cold_Importe"
        Me.Cold_Importe.ReadOnly = True
        Me.Cold_Importe.Width = 123
        '
        'Cold_IVA
        '
        Me.Cold_IVA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_IVA.DataPropertyName = "iva"
        DataGridViewCellStyle4.Format = "N2"
        Me.Cold_IVA.DefaultCellStyle = DataGridViewCellStyle4
        Me.Cold_IVA.HeaderText = "IVA"
        Me.Cold_IVA.MinimumWidth = 6
        Me.Cold_IVA.Name = "Cold_IVA"
        Me.Cold_IVA.ReadOnly = True
        Me.Cold_IVA.Width = 58
        '
        'Cold_Total
        '
        Me.Cold_Total.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cold_Total.DataPropertyName = "total"
        DataGridViewCellStyle5.Format = "N2"
        Me.Cold_Total.DefaultCellStyle = DataGridViewCellStyle5
        Me.Cold_Total.HeaderText = "Total"
        Me.Cold_Total.MinimumWidth = 6
        Me.Cold_Total.Name = "Cold_Total"
        Me.Cold_Total.ReadOnly = True
        Me.Cold_Total.Width = 69
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1466, 47)
        Me.Panel3.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(1466, 47)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Detalle Rebate "
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelBotonera
        '
        Me.PanelBotonera.Controls.Add(Me.Button1)
        Me.PanelBotonera.Controls.Add(Me.CboPeriodoD)
        Me.PanelBotonera.Controls.Add(Me.Label7)
        Me.PanelBotonera.Controls.Add(Me.btnExportarExcel)
        Me.PanelBotonera.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBotonera.Location = New System.Drawing.Point(3, 502)
        Me.PanelBotonera.Name = "PanelBotonera"
        Me.PanelBotonera.Size = New System.Drawing.Size(1466, 75)
        Me.PanelBotonera.TabIndex = 2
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
        Me.Button1.Location = New System.Drawing.Point(605, 5)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 64)
        Me.Button1.TabIndex = 500
        Me.Button1.Text = "Consultar Rebate "
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = False
        '
        'CboPeriodoD
        '
        Me.CboPeriodoD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPeriodoD.FormattingEnabled = True
        Me.CboPeriodoD.Location = New System.Drawing.Point(115, 32)
        Me.CboPeriodoD.Name = "CboPeriodoD"
        Me.CboPeriodoD.Size = New System.Drawing.Size(253, 24)
        Me.CboPeriodoD.TabIndex = 499
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(23, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 21)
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
        Me.btnExportarExcel.Location = New System.Drawing.Point(1003, 6)
        Me.btnExportarExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(144, 64)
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
        Me.PanelTotalAgrupado.Location = New System.Drawing.Point(3, 89)
        Me.PanelTotalAgrupado.Name = "PanelTotalAgrupado"
        Me.PanelTotalAgrupado.Size = New System.Drawing.Size(1466, 204)
        Me.PanelTotalAgrupado.TabIndex = 1
        '
        'PanelResumen
        '
        Me.PanelResumen.Controls.Add(Me.dgvResumenRebate)
        Me.PanelResumen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelResumen.Location = New System.Drawing.Point(0, 47)
        Me.PanelResumen.Name = "PanelResumen"
        Me.PanelResumen.Size = New System.Drawing.Size(1466, 157)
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
        Me.dgvResumenRebate.Name = "dgvResumenRebate"
        Me.dgvResumenRebate.ReadOnly = True
        Me.dgvResumenRebate.RowHeadersVisible = False
        Me.dgvResumenRebate.RowHeadersWidth = 51
        Me.dgvResumenRebate.RowTemplate.Height = 24
        Me.dgvResumenRebate.Size = New System.Drawing.Size(1466, 157)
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
        Me.ColRRArticulo.Width = 84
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
        Me.ColRRDescto.Width = 81
        '
        'ColRRCantidad
        '
        Me.ColRRCantidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRRCantidad.DataPropertyName = "reclamo"
        Me.ColRRCantidad.HeaderText = "Cantidad Reclamo"
        Me.ColRRCantidad.MinimumWidth = 6
        Me.ColRRCantidad.Name = "ColRRCantidad"
        Me.ColRRCantidad.ReadOnly = True
        Me.ColRRCantidad.Width = 139
        '
        'ColRRImporte
        '
        Me.ColRRImporte.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRRImporte.DataPropertyName = "importe"
        Me.ColRRImporte.HeaderText = "Importe"
        Me.ColRRImporte.MinimumWidth = 6
        Me.ColRRImporte.Name = "ColRRImporte"
        Me.ColRRImporte.ReadOnly = True
        Me.ColRRImporte.Width = 84
        '
        'ColRRIVA
        '
        Me.ColRRIVA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRRIVA.DataPropertyName = "iva"
        Me.ColRRIVA.HeaderText = "IVA"
        Me.ColRRIVA.MinimumWidth = 6
        Me.ColRRIVA.Name = "ColRRIVA"
        Me.ColRRIVA.ReadOnly = True
        Me.ColRRIVA.Width = 58
        '
        'ColRRTotal
        '
        Me.ColRRTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRRTotal.DataPropertyName = "total"
        Me.ColRRTotal.HeaderText = "Total"
        Me.ColRRTotal.MinimumWidth = 6
        Me.ColRRTotal.Name = "ColRRTotal"
        Me.ColRRTotal.ReadOnly = True
        Me.ColRRTotal.Width = 69
        '
        'PanelEtiquetaResumen
        '
        Me.PanelEtiquetaResumen.BackColor = System.Drawing.Color.Transparent
        Me.PanelEtiquetaResumen.Controls.Add(Me.lblResumenRebate)
        Me.PanelEtiquetaResumen.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEtiquetaResumen.Location = New System.Drawing.Point(0, 0)
        Me.PanelEtiquetaResumen.Name = "PanelEtiquetaResumen"
        Me.PanelEtiquetaResumen.Size = New System.Drawing.Size(1466, 47)
        Me.PanelEtiquetaResumen.TabIndex = 0
        '
        'lblResumenRebate
        '
        Me.lblResumenRebate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblResumenRebate.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResumenRebate.Location = New System.Drawing.Point(0, 0)
        Me.lblResumenRebate.Name = "lblResumenRebate"
        Me.lblResumenRebate.Size = New System.Drawing.Size(1466, 47)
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
        Me.PanelTotales.Location = New System.Drawing.Point(3, 3)
        Me.PanelTotales.Name = "PanelTotales"
        Me.PanelTotales.Size = New System.Drawing.Size(1466, 86)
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
        Me.PanelTotRbt.Location = New System.Drawing.Point(866, 0)
        Me.PanelTotRbt.Name = "PanelTotRbt"
        Me.PanelTotRbt.Size = New System.Drawing.Size(282, 86)
        Me.PanelTotRbt.TabIndex = 542
        '
        'lblTotTotalRebate
        '
        Me.lblTotTotalRebate.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotTotalRebate.ForeColor = System.Drawing.Color.White
        Me.lblTotTotalRebate.Location = New System.Drawing.Point(7, 50)
        Me.lblTotTotalRebate.Name = "lblTotTotalRebate"
        Me.lblTotTotalRebate.Size = New System.Drawing.Size(262, 24)
        Me.lblTotTotalRebate.TabIndex = 4
        Me.lblTotTotalRebate.Text = "0"
        Me.lblTotTotalRebate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel34
        '
        Me.Panel34.Controls.Add(Me.Label23)
        Me.Panel34.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel34.Location = New System.Drawing.Point(0, 0)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(280, 42)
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
        Me.Label23.Size = New System.Drawing.Size(280, 42)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Total Rebate"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel17
        '
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel17.Location = New System.Drawing.Point(862, 0)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(4, 86)
        Me.Panel17.TabIndex = 541
        '
        'Panel23
        '
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel23.Location = New System.Drawing.Point(858, 0)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(4, 86)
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
        Me.PanelTotIVA.Location = New System.Drawing.Point(576, 0)
        Me.PanelTotIVA.Name = "PanelTotIVA"
        Me.PanelTotIVA.Size = New System.Drawing.Size(282, 86)
        Me.PanelTotIVA.TabIndex = 539
        '
        'lblTotIvaRebate
        '
        Me.lblTotIvaRebate.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotIvaRebate.ForeColor = System.Drawing.Color.White
        Me.lblTotIvaRebate.Location = New System.Drawing.Point(7, 50)
        Me.lblTotIvaRebate.Name = "lblTotIvaRebate"
        Me.lblTotIvaRebate.Size = New System.Drawing.Size(262, 24)
        Me.lblTotIvaRebate.TabIndex = 4
        Me.lblTotIvaRebate.Text = "0"
        Me.lblTotIvaRebate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.Label11)
        Me.Panel26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel26.Location = New System.Drawing.Point(0, 0)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(280, 42)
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
        Me.Label11.Size = New System.Drawing.Size(280, 42)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Total IVA"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel27
        '
        Me.Panel27.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel27.Location = New System.Drawing.Point(572, 0)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(4, 86)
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
        Me.PanelTotImporte.Location = New System.Drawing.Point(290, 0)
        Me.PanelTotImporte.Name = "PanelTotImporte"
        Me.PanelTotImporte.Size = New System.Drawing.Size(282, 86)
        Me.PanelTotImporte.TabIndex = 537
        '
        'lblTotImporteRebate
        '
        Me.lblTotImporteRebate.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotImporteRebate.ForeColor = System.Drawing.Color.White
        Me.lblTotImporteRebate.Location = New System.Drawing.Point(5, 50)
        Me.lblTotImporteRebate.Name = "lblTotImporteRebate"
        Me.lblTotImporteRebate.Size = New System.Drawing.Size(262, 24)
        Me.lblTotImporteRebate.TabIndex = 4
        Me.lblTotImporteRebate.Text = "0"
        Me.lblTotImporteRebate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel29
        '
        Me.Panel29.Controls.Add(Me.Label17)
        Me.Panel29.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel29.Location = New System.Drawing.Point(0, 0)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(280, 42)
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
        Me.Label17.Size = New System.Drawing.Size(280, 42)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Total Importe"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel30
        '
        Me.Panel30.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel30.Location = New System.Drawing.Point(286, 0)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(4, 86)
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
        Me.PanelTotNum.Name = "PanelTotNum"
        Me.PanelTotNum.Size = New System.Drawing.Size(282, 86)
        Me.PanelTotNum.TabIndex = 535
        '
        'lblTotRebate
        '
        Me.lblTotRebate.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotRebate.ForeColor = System.Drawing.Color.White
        Me.lblTotRebate.Location = New System.Drawing.Point(6, 50)
        Me.lblTotRebate.Name = "lblTotRebate"
        Me.lblTotRebate.Size = New System.Drawing.Size(262, 24)
        Me.lblTotRebate.TabIndex = 4
        Me.lblTotRebate.Text = "0"
        Me.lblTotRebate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel32
        '
        Me.Panel32.Controls.Add(Me.Label21)
        Me.Panel32.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel32.Location = New System.Drawing.Point(0, 0)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(280, 42)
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
        Me.Label21.Size = New System.Drawing.Size(280, 42)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Rebate"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel33
        '
        Me.Panel33.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel33.Location = New System.Drawing.Point(0, 0)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(4, 86)
        Me.Panel33.TabIndex = 534
        '
        'TabFacturasFirmadas
        '
        Me.TabFacturasFirmadas.Controls.Add(Me.Panel45)
        Me.TabFacturasFirmadas.Controls.Add(Me.Panel44)
        Me.TabFacturasFirmadas.Location = New System.Drawing.Point(4, 25)
        Me.TabFacturasFirmadas.Name = "TabFacturasFirmadas"
        Me.TabFacturasFirmadas.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFacturasFirmadas.Size = New System.Drawing.Size(1472, 580)
        Me.TabFacturasFirmadas.TabIndex = 5
        Me.TabFacturasFirmadas.Text = "Facturas"
        Me.TabFacturasFirmadas.UseVisualStyleBackColor = True
        '
        'Panel45
        '
        Me.Panel45.Controls.Add(Me.dgvFacturasFirmadas)
        Me.Panel45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel45.Location = New System.Drawing.Point(3, 3)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(1466, 468)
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
        Me.dgvFacturasFirmadas.Name = "dgvFacturasFirmadas"
        Me.dgvFacturasFirmadas.ReadOnly = True
        Me.dgvFacturasFirmadas.RowHeadersWidth = 51
        Me.dgvFacturasFirmadas.RowTemplate.Height = 24
        Me.dgvFacturasFirmadas.Size = New System.Drawing.Size(1466, 468)
        Me.dgvFacturasFirmadas.TabIndex = 0
        '
        'ColFactura
        '
        Me.ColFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFactura.HeaderText = "Factura"
        Me.ColFactura.MinimumWidth = 6
        Me.ColFactura.Name = "ColFactura"
        Me.ColFactura.ReadOnly = True
        Me.ColFactura.Width = 85
        '
        'ColFolio
        '
        Me.ColFolio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFolio.HeaderText = "Folio"
        Me.ColFolio.MinimumWidth = 6
        Me.ColFolio.Name = "ColFolio"
        Me.ColFolio.ReadOnly = True
        Me.ColFolio.Width = 67
        '
        'ColFecha
        '
        Me.ColFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.MinimumWidth = 6
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.ReadOnly = True
        Me.ColFecha.Width = 76
        '
        'ColSucursal
        '
        Me.ColSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSucursal.HeaderText = "Sucursal"
        Me.ColSucursal.MinimumWidth = 6
        Me.ColSucursal.Name = "ColSucursal"
        Me.ColSucursal.ReadOnly = True
        Me.ColSucursal.Width = 92
        '
        'ColIDCliente
        '
        Me.ColIDCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColIDCliente.HeaderText = "ID Cliente"
        Me.ColIDCliente.MinimumWidth = 6
        Me.ColIDCliente.Name = "ColIDCliente"
        Me.ColIDCliente.ReadOnly = True
        Me.ColIDCliente.Width = 90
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
        Me.ColVerIMG.Width = 152
        '
        'ColSubirImg
        '
        Me.ColSubirImg.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSubirImg.HeaderText = "Subir Imagen"
        Me.ColSubirImg.MinimumWidth = 6
        Me.ColSubirImg.Name = "ColSubirImg"
        Me.ColSubirImg.ReadOnly = True
        Me.ColSubirImg.Width = 87
        '
        'ColPeriodoF
        '
        Me.ColPeriodoF.HeaderText = "Periodo"
        Me.ColPeriodoF.Name = "ColPeriodoF"
        Me.ColPeriodoF.ReadOnly = True
        Me.ColPeriodoF.Visible = False
        '
        'Panel44
        '
        Me.Panel44.Controls.Add(Me.btnPdf)
        Me.Panel44.Controls.Add(Me.imgFactura)
        Me.Panel44.Controls.Add(Me.cmbSucursales)
        Me.Panel44.Controls.Add(Me.Label3)
        Me.Panel44.Controls.Add(Me.chkSinImagen)
        Me.Panel44.Controls.Add(Me.cmbperiodofactura)
        Me.Panel44.Controls.Add(Me.btnConsltarFacturas)
        Me.Panel44.Controls.Add(Me.Label20)
        Me.Panel44.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel44.Location = New System.Drawing.Point(3, 471)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(1466, 106)
        Me.Panel44.TabIndex = 1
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
        Me.btnPdf.Location = New System.Drawing.Point(1204, 21)
        Me.btnPdf.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPdf.Name = "btnPdf"
        Me.btnPdf.Size = New System.Drawing.Size(144, 64)
        Me.btnPdf.TabIndex = 654
        Me.btnPdf.Text = "Exportar A PDF"
        Me.btnPdf.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPdf.UseVisualStyleBackColor = False
        '
        'imgFactura
        '
        Me.imgFactura.Location = New System.Drawing.Point(647, 45)
        Me.imgFactura.Name = "imgFactura"
        Me.imgFactura.Size = New System.Drawing.Size(27, 16)
        Me.imgFactura.TabIndex = 653
        Me.imgFactura.TabStop = False
        Me.imgFactura.Visible = False
        '
        'cmbSucursales
        '
        Me.cmbSucursales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSucursales.FormattingEnabled = True
        Me.cmbSucursales.Location = New System.Drawing.Point(97, 21)
        Me.cmbSucursales.Name = "cmbSucursales"
        Me.cmbSucursales.Size = New System.Drawing.Size(225, 24)
        Me.cmbSucursales.TabIndex = 502
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(4, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 21)
        Me.Label3.TabIndex = 501
        Me.Label3.Text = "Sucursal:"
        '
        'chkSinImagen
        '
        Me.chkSinImagen.AutoSize = True
        Me.chkSinImagen.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.chkSinImagen.Location = New System.Drawing.Point(97, 80)
        Me.chkSinImagen.Name = "chkSinImagen"
        Me.chkSinImagen.Size = New System.Drawing.Size(251, 25)
        Me.chkSinImagen.TabIndex = 500
        Me.chkSinImagen.Text = "Solo Facturas Sin Imagen"
        Me.chkSinImagen.UseVisualStyleBackColor = True
        '
        'cmbperiodofactura
        '
        Me.cmbperiodofactura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbperiodofactura.FormattingEnabled = True
        Me.cmbperiodofactura.Location = New System.Drawing.Point(97, 51)
        Me.cmbperiodofactura.Name = "cmbperiodofactura"
        Me.cmbperiodofactura.Size = New System.Drawing.Size(253, 24)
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
        Me.btnConsltarFacturas.Location = New System.Drawing.Point(889, 21)
        Me.btnConsltarFacturas.Margin = New System.Windows.Forms.Padding(4)
        Me.btnConsltarFacturas.Name = "btnConsltarFacturas"
        Me.btnConsltarFacturas.Size = New System.Drawing.Size(144, 64)
        Me.btnConsltarFacturas.TabIndex = 496
        Me.btnConsltarFacturas.Text = "Consultar Rebate "
        Me.btnConsltarFacturas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsltarFacturas.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label20.Location = New System.Drawing.Point(5, 52)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(87, 21)
        Me.Label20.TabIndex = 495
        Me.Label20.Text = "Periodo: "
        '
        'FrameAcciones
        '
        Me.FrameAcciones.Controls.Add(Me.BtnImportarXML)
        Me.FrameAcciones.Controls.Add(Me.BtnGenerarNota)
        Me.FrameAcciones.Controls.Add(Me.btnDetalle)
        Me.FrameAcciones.Controls.Add(Me.BtnCancelarProvision)
        Me.FrameAcciones.Controls.Add(Me.btnRegresar)
        Me.FrameAcciones.Controls.Add(Me.btnSalir)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 608)
        Me.FrameAcciones.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameAcciones.Size = New System.Drawing.Size(1480, 91)
        Me.FrameAcciones.TabIndex = 19
        Me.FrameAcciones.TabStop = False
        '
        'BtnImportarXML
        '
        Me.BtnImportarXML.BackColor = System.Drawing.Color.White
        Me.BtnImportarXML.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnImportarXML.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnImportarXML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImportarXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImportarXML.Image = CType(resources.GetObject("BtnImportarXML.Image"), System.Drawing.Image)
        Me.BtnImportarXML.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnImportarXML.Location = New System.Drawing.Point(481, 11)
        Me.BtnImportarXML.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnImportarXML.Name = "BtnImportarXML"
        Me.BtnImportarXML.Size = New System.Drawing.Size(111, 68)
        Me.BtnImportarXML.TabIndex = 615
        Me.BtnImportarXML.Text = "&Importar XML"
        Me.BtnImportarXML.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnImportarXML.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnImportarXML.UseVisualStyleBackColor = False
        '
        'BtnGenerarNota
        '
        Me.BtnGenerarNota.BackColor = System.Drawing.Color.White
        Me.BtnGenerarNota.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnGenerarNota.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnGenerarNota.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnGenerarNota.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnGenerarNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGenerarNota.Image = CType(resources.GetObject("BtnGenerarNota.Image"), System.Drawing.Image)
        Me.BtnGenerarNota.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnGenerarNota.Location = New System.Drawing.Point(10, 10)
        Me.BtnGenerarNota.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnGenerarNota.Name = "BtnGenerarNota"
        Me.BtnGenerarNota.Size = New System.Drawing.Size(144, 64)
        Me.BtnGenerarNota.TabIndex = 543
        Me.BtnGenerarNota.Text = "Generar Nota"
        Me.BtnGenerarNota.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnGenerarNota.UseVisualStyleBackColor = False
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
        Me.btnDetalle.Location = New System.Drawing.Point(328, 9)
        Me.btnDetalle.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDetalle.Name = "btnDetalle"
        Me.btnDetalle.Size = New System.Drawing.Size(132, 69)
        Me.btnDetalle.TabIndex = 491
        Me.btnDetalle.Text = "Ver Detalle"
        Me.btnDetalle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDetalle.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDetalle.UseVisualStyleBackColor = False
        '
        'BtnCancelarProvision
        '
        Me.BtnCancelarProvision.BackColor = System.Drawing.Color.White
        Me.BtnCancelarProvision.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnCancelarProvision.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnCancelarProvision.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnCancelarProvision.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarProvision.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarProvision.Image = CType(resources.GetObject("BtnCancelarProvision.Image"), System.Drawing.Image)
        Me.BtnCancelarProvision.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancelarProvision.Location = New System.Drawing.Point(163, 11)
        Me.BtnCancelarProvision.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarProvision.Name = "BtnCancelarProvision"
        Me.BtnCancelarProvision.Size = New System.Drawing.Size(144, 64)
        Me.BtnCancelarProvision.TabIndex = 494
        Me.BtnCancelarProvision.Text = "Cancelar Poliza Provision"
        Me.BtnCancelarProvision.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelarProvision.UseVisualStyleBackColor = False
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
        Me.btnRegresar.Location = New System.Drawing.Point(1227, 14)
        Me.btnRegresar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRegresar.Name = "btnRegresar"
        Me.btnRegresar.Size = New System.Drawing.Size(132, 69)
        Me.btnRegresar.TabIndex = 490
        Me.btnRegresar.Text = "Regresar"
        Me.btnRegresar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegresar.UseVisualStyleBackColor = False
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
        Me.btnSalir.Location = New System.Drawing.Point(1228, 14)
        Me.btnSalir.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(132, 69)
        Me.btnSalir.TabIndex = 489
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'OpenXML
        '
        Me.OpenXML.FileName = "OpenFileDialog1"
        '
        'ColRTipoRebate
        '
        Me.ColRTipoRebate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRTipoRebate.HeaderText = "Tipo Rebate"
        Me.ColRTipoRebate.MinimumWidth = 6
        Me.ColRTipoRebate.Name = "ColRTipoRebate"
        Me.ColRTipoRebate.ReadOnly = True
        Me.ColRTipoRebate.Width = 106
        '
        'ColRNumContrato
        '
        Me.ColRNumContrato.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRNumContrato.HeaderText = "Numero contrato"
        Me.ColRNumContrato.MinimumWidth = 6
        Me.ColRNumContrato.Name = "ColRNumContrato"
        Me.ColRNumContrato.ReadOnly = True
        Me.ColRNumContrato.Width = 131
        '
        'ColRNomContrato
        '
        Me.ColRNomContrato.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRNomContrato.HeaderText = "Nombre contrato"
        Me.ColRNomContrato.MinimumWidth = 6
        Me.ColRNomContrato.Name = "ColRNomContrato"
        Me.ColRNomContrato.ReadOnly = True
        Me.ColRNomContrato.Width = 131
        '
        'ColRNumArt
        '
        Me.ColRNumArt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRNumArt.HeaderText = "Numero Articulos"
        Me.ColRNumArt.MinimumWidth = 6
        Me.ColRNumArt.Name = "ColRNumArt"
        Me.ColRNumArt.ReadOnly = True
        Me.ColRNumArt.Width = 133
        '
        'ColRImporte
        '
        Me.ColRImporte.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRImporte.HeaderText = "Importe"
        Me.ColRImporte.Name = "ColRImporte"
        Me.ColRImporte.ReadOnly = True
        Me.ColRImporte.Width = 84
        '
        'ColRIVA
        '
        Me.ColRIVA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRIVA.HeaderText = "Iva"
        Me.ColRIVA.Name = "ColRIVA"
        Me.ColRIVA.ReadOnly = True
        Me.ColRIVA.Width = 55
        '
        'ColRTotal
        '
        Me.ColRTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRTotal.HeaderText = "Total"
        Me.ColRTotal.Name = "ColRTotal"
        Me.ColRTotal.ReadOnly = True
        Me.ColRTotal.Width = 69
        '
        'ColRFechaInicio
        '
        Me.ColRFechaInicio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRFechaInicio.HeaderText = "Fecha Inicio"
        Me.ColRFechaInicio.MinimumWidth = 6
        Me.ColRFechaInicio.Name = "ColRFechaInicio"
        Me.ColRFechaInicio.ReadOnly = True
        Me.ColRFechaInicio.Width = 103
        '
        'ColRFechaFin
        '
        Me.ColRFechaFin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRFechaFin.HeaderText = "Fecha Fin"
        Me.ColRFechaFin.MinimumWidth = 6
        Me.ColRFechaFin.Name = "ColRFechaFin"
        Me.ColRFechaFin.ReadOnly = True
        Me.ColRFechaFin.Width = 91
        '
        'ColREstatus
        '
        Me.ColREstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColREstatus.HeaderText = "Estatus"
        Me.ColREstatus.MinimumWidth = 6
        Me.ColREstatus.Name = "ColREstatus"
        Me.ColREstatus.ReadOnly = True
        Me.ColREstatus.Width = 84
        '
        'ColRNota
        '
        Me.ColRNota.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRNota.HeaderText = "Nota"
        Me.ColRNota.Name = "ColRNota"
        Me.ColRNota.ReadOnly = True
        Me.ColRNota.Visible = False
        Me.ColRNota.Width = 67
        '
        'ColRPolizaPro
        '
        Me.ColRPolizaPro.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRPolizaPro.HeaderText = "Poliza"
        Me.ColRPolizaPro.Name = "ColRPolizaPro"
        Me.ColRPolizaPro.ReadOnly = True
        Me.ColRPolizaPro.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColRPolizaPro.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColRPolizaPro.Width = 75
        '
        'ColRCPolizaPro
        '
        Me.ColRCPolizaPro.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRCPolizaPro.HeaderText = "Poliza Cancelacion"
        Me.ColRCPolizaPro.Name = "ColRCPolizaPro"
        Me.ColRCPolizaPro.ReadOnly = True
        Me.ColRCPolizaPro.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColRCPolizaPro.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColRCPolizaPro.Width = 143
        '
        'ColRPolizaNCR
        '
        Me.ColRPolizaNCR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRPolizaNCR.HeaderText = "Poliza NCR"
        Me.ColRPolizaNCR.Name = "ColRPolizaNCR"
        Me.ColRPolizaNCR.ReadOnly = True
        Me.ColRPolizaNCR.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColRPolizaNCR.Width = 77
        '
        'ColNCR
        '
        Me.ColNCR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNCR.HeaderText = "NCR"
        Me.ColNCR.Name = "ColNCR"
        Me.ColNCR.ReadOnly = True
        Me.ColNCR.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNCR.Width = 66
        '
        'ColUUIDNCR
        '
        Me.ColUUIDNCR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColUUIDNCR.HeaderText = "UUID NCR"
        Me.ColUUIDNCR.Name = "ColUUIDNCR"
        Me.ColUUIDNCR.ReadOnly = True
        Me.ColUUIDNCR.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColUUIDNCR.Width = 72
        '
        'ColRIdUsuario
        '
        Me.ColRIdUsuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRIdUsuario.HeaderText = "Usuario"
        Me.ColRIdUsuario.MinimumWidth = 6
        Me.ColRIdUsuario.Name = "ColRIdUsuario"
        Me.ColRIdUsuario.ReadOnly = True
        Me.ColRIdUsuario.Width = 86
        '
        'frmPolizasRebates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1480, 699)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Controls.Add(Me.SSTAB)
        Me.Name = "frmPolizasRebates"
        Me.Text = "Rebates"
        Me.SSTAB.ResumeLayout(False)
        Me.TabGeneral.ResumeLayout(False)
        CType(Me.dgvRebates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlConsultas.ResumeLayout(False)
        Me.pnlConsultas.PerformLayout()
        Me.gpPeriodo.ResumeLayout(False)
        Me.gpPeriodo.PerformLayout()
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
