Partial Class FrmAutorizacionesCli
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAutorizacionesCli))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Me.FrmDatos = New System.Windows.Forms.GroupBox()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.TxtCliente = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.BtnDomicilioF = New System.Windows.Forms.Button()
        Me.TxtTotArticulos = New System.Windows.Forms.TextBox()
        Me.txtOC = New System.Windows.Forms.TextBox()
        Me.TxtTotRenglones = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CmbTipoVenta = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.DpFecha = New System.Windows.Forms.DateTimePicker()
        Me.TxtConcepto = New System.Windows.Forms.TextBox()
        Me.TxtTotSubTotal = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.CboVendedor = New System.Windows.Forms.ComboBox()
        Me.BtnBuscarCliente = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TxtTotImpIva = New System.Windows.Forms.TextBox()
        Me.txtSaldoDisponible = New System.Windows.Forms.TextBox()
        Me.TxtNombreCliente = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TxtRfcCliente = New System.Windows.Forms.TextBox()
        Me.txtPlazo = New System.Windows.Forms.TextBox()
        Me.txtTotDescuentos = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtTipoCambio = New System.Windows.Forms.TextBox()
        Me.txtTotImporte = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnCtaBancaria = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cboSucursal = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtCtaBancaria = New System.Windows.Forms.TextBox()
        Me.txtFechaVence = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CboFormaPago = New System.Windows.Forms.ComboBox()
        Me.TxtSaldoCliente = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMovimiento = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblTipoDocto = New System.Windows.Forms.Label()
        Me.CboMetodoPago = New System.Windows.Forms.ComboBox()
        Me.txtFolio = New System.Windows.Forms.TextBox()
        Me.TxtLimiteCreditoCliente = New System.Windows.Forms.TextBox()
        Me.txtEstatusCliente = New System.Windows.Forms.TextBox()
        Me.txtSerie = New System.Windows.Forms.TextBox()
        Me.CboMoneda = New System.Windows.Forms.ComboBox()
        Me.lblConceptoSolicitud = New System.Windows.Forms.Label()
        Me.Frm_Datos = New System.Windows.Forms.GroupBox()
        Me.GridArti = New System.Windows.Forms.DataGridView()
        Me.ColSobrePedido = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CodigoArticulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDisponible = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnidadVta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrecioVta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImpIVA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PorcDscto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dscto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subtotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Id_Precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrecioLista = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Id_Empleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PedidoTaller = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Movimientodet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDivision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFamilia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPorcSobrePedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInventariable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameOpciones = New System.Windows.Forms.GroupBox()
        Me.btnRechaza = New System.Windows.Forms.Button()
        Me.btnAutoriza = New System.Windows.Forms.Button()
        Me.CmdRegresar = New System.Windows.Forms.Button()
        Me.lblMecanicoAsignado = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TabDetalle = New System.Windows.Forms.TabPage()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColId_Autorizacion = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Tabla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Movimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comentario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FechaSolicitud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Solicita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FechaAuto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAutoriza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Autorizado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoAutorizacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabIndice = New System.Windows.Forms.TabPage()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.CmdConsultar = New System.Windows.Forms.Button()
        Me.CmbResponsables = New System.Windows.Forms.ComboBox()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.ChkFechas = New System.Windows.Forms.CheckBox()
        Me.dpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.dpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.BtnRechazar = New System.Windows.Forms.Button()
        Me.BtnAutorizar = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.CmbTipoPedidoFiltro = New System.Windows.Forms.ComboBox()
        Me.cmbEstatusSolicitud = New System.Windows.Forms.ComboBox()
        Me.cmbNombreSolicita = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.CmdReporte = New System.Windows.Forms.Button()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.FrmDatos.SuspendLayout()
        Me.Frm_Datos.SuspendLayout()
        CType(Me.GridArti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameOpciones.SuspendLayout()
        Me.TabDetalle.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabIndice.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        Me.SSTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'Reporte
        '
        '
        'FrmDatos
        '
        Me.FrmDatos.BackColor = System.Drawing.Color.Orange
        Me.FrmDatos.Controls.Add(Me.txtObservaciones)
        Me.FrmDatos.Controls.Add(Me.TxtCliente)
        Me.FrmDatos.Controls.Add(Me.Label61)
        Me.FrmDatos.Controls.Add(Me.Label23)
        Me.FrmDatos.Controls.Add(Me.BtnDomicilioF)
        Me.FrmDatos.Controls.Add(Me.TxtTotArticulos)
        Me.FrmDatos.Controls.Add(Me.txtOC)
        Me.FrmDatos.Controls.Add(Me.TxtTotRenglones)
        Me.FrmDatos.Controls.Add(Me.Label41)
        Me.FrmDatos.Controls.Add(Me.Label9)
        Me.FrmDatos.Controls.Add(Me.CmbTipoVenta)
        Me.FrmDatos.Controls.Add(Me.Label46)
        Me.FrmDatos.Controls.Add(Me.Label31)
        Me.FrmDatos.Controls.Add(Me.DpFecha)
        Me.FrmDatos.Controls.Add(Me.TxtConcepto)
        Me.FrmDatos.Controls.Add(Me.TxtTotSubTotal)
        Me.FrmDatos.Controls.Add(Me.Label39)
        Me.FrmDatos.Controls.Add(Me.Label45)
        Me.FrmDatos.Controls.Add(Me.CboVendedor)
        Me.FrmDatos.Controls.Add(Me.BtnBuscarCliente)
        Me.FrmDatos.Controls.Add(Me.Label38)
        Me.FrmDatos.Controls.Add(Me.TxtTotImpIva)
        Me.FrmDatos.Controls.Add(Me.txtSaldoDisponible)
        Me.FrmDatos.Controls.Add(Me.TxtNombreCliente)
        Me.FrmDatos.Controls.Add(Me.Label33)
        Me.FrmDatos.Controls.Add(Me.Label44)
        Me.FrmDatos.Controls.Add(Me.Label37)
        Me.FrmDatos.Controls.Add(Me.TxtRfcCliente)
        Me.FrmDatos.Controls.Add(Me.txtPlazo)
        Me.FrmDatos.Controls.Add(Me.txtTotDescuentos)
        Me.FrmDatos.Controls.Add(Me.Label28)
        Me.FrmDatos.Controls.Add(Me.Label19)
        Me.FrmDatos.Controls.Add(Me.Label36)
        Me.FrmDatos.Controls.Add(Me.Label43)
        Me.FrmDatos.Controls.Add(Me.txtTipoCambio)
        Me.FrmDatos.Controls.Add(Me.txtTotImporte)
        Me.FrmDatos.Controls.Add(Me.Label1)
        Me.FrmDatos.Controls.Add(Me.Label20)
        Me.FrmDatos.Controls.Add(Me.btnCtaBancaria)
        Me.FrmDatos.Controls.Add(Me.Label34)
        Me.FrmDatos.Controls.Add(Me.cboSucursal)
        Me.FrmDatos.Controls.Add(Me.Label21)
        Me.FrmDatos.Controls.Add(Me.txtCtaBancaria)
        Me.FrmDatos.Controls.Add(Me.txtFechaVence)
        Me.FrmDatos.Controls.Add(Me.Label32)
        Me.FrmDatos.Controls.Add(Me.Label4)
        Me.FrmDatos.Controls.Add(Me.CboFormaPago)
        Me.FrmDatos.Controls.Add(Me.TxtSaldoCliente)
        Me.FrmDatos.Controls.Add(Me.Label2)
        Me.FrmDatos.Controls.Add(Me.txtMovimiento)
        Me.FrmDatos.Controls.Add(Me.Label3)
        Me.FrmDatos.Controls.Add(Me.Label40)
        Me.FrmDatos.Controls.Add(Me.Label27)
        Me.FrmDatos.Controls.Add(Me.lblTipoDocto)
        Me.FrmDatos.Controls.Add(Me.CboMetodoPago)
        Me.FrmDatos.Controls.Add(Me.txtFolio)
        Me.FrmDatos.Controls.Add(Me.TxtLimiteCreditoCliente)
        Me.FrmDatos.Controls.Add(Me.txtEstatusCliente)
        Me.FrmDatos.Controls.Add(Me.txtSerie)
        Me.FrmDatos.Controls.Add(Me.CboMoneda)
        Me.FrmDatos.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrmDatos.ForeColor = System.Drawing.Color.Black
        Me.FrmDatos.Location = New System.Drawing.Point(3, 17)
        Me.FrmDatos.Name = "FrmDatos"
        Me.FrmDatos.Size = New System.Drawing.Size(1047, 171)
        Me.FrmDatos.TabIndex = 361
        Me.FrmDatos.TabStop = False
        '
        'txtObservaciones
        '
        Me.txtObservaciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtObservaciones.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservaciones.Location = New System.Drawing.Point(87, 137)
        Me.txtObservaciones.MaxLength = 300
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(325, 21)
        Me.txtObservaciones.TabIndex = 612
        '
        'TxtCliente
        '
        Me.TxtCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCliente.Location = New System.Drawing.Point(87, 7)
        Me.TxtCliente.MaxLength = 6
        Me.TxtCliente.Name = "TxtCliente"
        Me.TxtCliente.Size = New System.Drawing.Size(55, 21)
        Me.TxtCliente.TabIndex = 553
        Me.TxtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(2, 141)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label61.Size = New System.Drawing.Size(85, 13)
        Me.Label61.TabIndex = 611
        Me.Label61.Text = "Observaciones :"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(418, 90)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(89, 13)
        Me.Label23.TabIndex = 595
        Me.Label23.Text = "Limite                 :"
        '
        'BtnDomicilioF
        '
        Me.BtnDomicilioF.BackColor = System.Drawing.Color.LightGray
        Me.BtnDomicilioF.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnDomicilioF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnDomicilioF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDomicilioF.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDomicilioF.ForeColor = System.Drawing.Color.Black
        Me.BtnDomicilioF.Location = New System.Drawing.Point(312, 7)
        Me.BtnDomicilioF.Name = "BtnDomicilioF"
        Me.BtnDomicilioF.Size = New System.Drawing.Size(98, 20)
        Me.BtnDomicilioF.TabIndex = 610
        Me.BtnDomicilioF.Text = "Domicilio..."
        Me.BtnDomicilioF.UseVisualStyleBackColor = False
        '
        'TxtTotArticulos
        '
        Me.TxtTotArticulos.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtTotArticulos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotArticulos.Location = New System.Drawing.Point(682, 112)
        Me.TxtTotArticulos.Name = "TxtTotArticulos"
        Me.TxtTotArticulos.ReadOnly = True
        Me.TxtTotArticulos.Size = New System.Drawing.Size(60, 21)
        Me.TxtTotArticulos.TabIndex = 570
        Me.TxtTotArticulos.TabStop = False
        Me.TxtTotArticulos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOC
        '
        Me.txtOC.BackColor = System.Drawing.Color.White
        Me.txtOC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOC.Location = New System.Drawing.Point(512, 60)
        Me.txtOC.Name = "txtOC"
        Me.txtOC.ReadOnly = True
        Me.txtOC.Size = New System.Drawing.Size(110, 21)
        Me.txtOC.TabIndex = 609
        Me.txtOC.TabStop = False
        Me.txtOC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtTotRenglones
        '
        Me.TxtTotRenglones.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtTotRenglones.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotRenglones.Location = New System.Drawing.Point(631, 112)
        Me.TxtTotRenglones.Name = "TxtTotRenglones"
        Me.TxtTotRenglones.ReadOnly = True
        Me.TxtTotRenglones.Size = New System.Drawing.Size(50, 21)
        Me.TxtTotRenglones.TabIndex = 569
        Me.TxtTotRenglones.TabStop = False
        Me.TxtTotRenglones.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(420, 65)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(87, 13)
        Me.Label41.TabIndex = 608
        Me.Label41.Text = "Orden Compra  :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(830, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 579
        Me.Label9.Text = "Fecha "
        '
        'CmbTipoVenta
        '
        Me.CmbTipoVenta.BackColor = System.Drawing.Color.White
        Me.CmbTipoVenta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTipoVenta.FormattingEnabled = True
        Me.CmbTipoVenta.Items.AddRange(New Object() {"CONTADO", "CREDITO"})
        Me.CmbTipoVenta.Location = New System.Drawing.Point(682, 7)
        Me.CmbTipoVenta.MaxLength = 4
        Me.CmbTipoVenta.Name = "CmbTipoVenta"
        Me.CmbTipoVenta.Size = New System.Drawing.Size(106, 21)
        Me.CmbTipoVenta.TabIndex = 564
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(629, 89)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(48, 13)
        Me.Label46.TabIndex = 575
        Me.Label46.Text = "Articulos"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(626, 11)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(53, 13)
        Me.Label31.TabIndex = 589
        Me.Label31.Text = "Tipo Vta :"
        '
        'DpFecha
        '
        Me.DpFecha.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFecha.Location = New System.Drawing.Point(878, 29)
        Me.DpFecha.Name = "DpFecha"
        Me.DpFecha.Size = New System.Drawing.Size(120, 21)
        Me.DpFecha.TabIndex = 568
        '
        'TxtConcepto
        '
        Me.TxtConcepto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtConcepto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtConcepto.Location = New System.Drawing.Point(87, 50)
        Me.TxtConcepto.MaxLength = 100
        Me.TxtConcepto.Name = "TxtConcepto"
        Me.TxtConcepto.Size = New System.Drawing.Size(325, 21)
        Me.TxtConcepto.TabIndex = 557
        '
        'TxtTotSubTotal
        '
        Me.TxtTotSubTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtTotSubTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotSubTotal.Location = New System.Drawing.Point(879, 78)
        Me.TxtTotSubTotal.Name = "TxtTotSubTotal"
        Me.TxtTotSubTotal.ReadOnly = True
        Me.TxtTotSubTotal.Size = New System.Drawing.Size(123, 21)
        Me.TxtTotSubTotal.TabIndex = 571
        Me.TxtTotSubTotal.TabStop = False
        Me.TxtTotSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(3, 118)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(78, 13)
        Me.Label39.TabIndex = 607
        Me.Label39.Text = "Vendedor       :"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(781, 85)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(56, 13)
        Me.Label45.TabIndex = 576
        Me.Label45.Text = "$ Subtotal"
        '
        'CboVendedor
        '
        Me.CboVendedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboVendedor.FormattingEnabled = True
        Me.CboVendedor.Items.AddRange(New Object() {"Pesos", "Dolares"})
        Me.CboVendedor.Location = New System.Drawing.Point(87, 114)
        Me.CboVendedor.MaxLength = 4
        Me.CboVendedor.Name = "CboVendedor"
        Me.CboVendedor.Size = New System.Drawing.Size(325, 21)
        Me.CboVendedor.TabIndex = 562
        '
        'BtnBuscarCliente
        '
        Me.BtnBuscarCliente.BackColor = System.Drawing.Color.White
        Me.BtnBuscarCliente.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnBuscarCliente.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnBuscarCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBuscarCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBuscarCliente.ForeColor = System.Drawing.Color.Black
        Me.BtnBuscarCliente.Image = CType(resources.GetObject("BtnBuscarCliente.Image"), System.Drawing.Image)
        Me.BtnBuscarCliente.Location = New System.Drawing.Point(145, 6)
        Me.BtnBuscarCliente.Name = "BtnBuscarCliente"
        Me.BtnBuscarCliente.Size = New System.Drawing.Size(25, 23)
        Me.BtnBuscarCliente.TabIndex = 554
        Me.BtnBuscarCliente.Text = " Articulo (Enter)"
        Me.BtnBuscarCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBuscarCliente.UseVisualStyleBackColor = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(420, 116)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(88, 13)
        Me.Label38.TabIndex = 606
        Me.Label38.Text = "Saldo Actual      :"
        '
        'TxtTotImpIva
        '
        Me.TxtTotImpIva.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtTotImpIva.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotImpIva.Location = New System.Drawing.Point(879, 101)
        Me.TxtTotImpIva.Name = "TxtTotImpIva"
        Me.TxtTotImpIva.ReadOnly = True
        Me.TxtTotImpIva.Size = New System.Drawing.Size(123, 21)
        Me.TxtTotImpIva.TabIndex = 572
        Me.TxtTotImpIva.TabStop = False
        Me.TxtTotImpIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSaldoDisponible
        '
        Me.txtSaldoDisponible.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.txtSaldoDisponible.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoDisponible.Location = New System.Drawing.Point(512, 141)
        Me.txtSaldoDisponible.Name = "txtSaldoDisponible"
        Me.txtSaldoDisponible.ReadOnly = True
        Me.txtSaldoDisponible.Size = New System.Drawing.Size(110, 21)
        Me.txtSaldoDisponible.TabIndex = 605
        Me.txtSaldoDisponible.TabStop = False
        Me.txtSaldoDisponible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtNombreCliente
        '
        Me.TxtNombreCliente.BackColor = System.Drawing.Color.White
        Me.TxtNombreCliente.Enabled = False
        Me.TxtNombreCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreCliente.Location = New System.Drawing.Point(87, 28)
        Me.TxtNombreCliente.Name = "TxtNombreCliente"
        Me.TxtNombreCliente.ReadOnly = True
        Me.TxtNombreCliente.Size = New System.Drawing.Size(325, 21)
        Me.TxtNombreCliente.TabIndex = 556
        Me.TxtNombreCliente.TabStop = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(4, 96)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(77, 13)
        Me.Label33.TabIndex = 582
        Me.Label33.Text = "Forma  Pago  :"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(781, 104)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(32, 13)
        Me.Label44.TabIndex = 577
        Me.Label44.Text = "$ Iva"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(682, 89)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(57, 13)
        Me.Label37.TabIndex = 604
        Me.Label37.Text = "Renglones"
        '
        'TxtRfcCliente
        '
        Me.TxtRfcCliente.BackColor = System.Drawing.Color.White
        Me.TxtRfcCliente.Enabled = False
        Me.TxtRfcCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRfcCliente.Location = New System.Drawing.Point(211, 7)
        Me.TxtRfcCliente.Name = "TxtRfcCliente"
        Me.TxtRfcCliente.ReadOnly = True
        Me.TxtRfcCliente.Size = New System.Drawing.Size(100, 21)
        Me.TxtRfcCliente.TabIndex = 581
        Me.TxtRfcCliente.TabStop = False
        Me.TxtRfcCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPlazo
        '
        Me.txtPlazo.BackColor = System.Drawing.Color.White
        Me.txtPlazo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlazo.Location = New System.Drawing.Point(682, 60)
        Me.txtPlazo.Name = "txtPlazo"
        Me.txtPlazo.Size = New System.Drawing.Size(60, 21)
        Me.txtPlazo.TabIndex = 567
        Me.txtPlazo.TabStop = False
        Me.txtPlazo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDescuentos
        '
        Me.txtTotDescuentos.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotDescuentos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDescuentos.Location = New System.Drawing.Point(879, 123)
        Me.txtTotDescuentos.Name = "txtTotDescuentos"
        Me.txtTotDescuentos.ReadOnly = True
        Me.txtTotDescuentos.Size = New System.Drawing.Size(123, 21)
        Me.txtTotDescuentos.TabIndex = 573
        Me.txtTotDescuentos.TabStop = False
        Me.txtTotDescuentos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(628, 65)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(48, 13)
        Me.Label28.TabIndex = 590
        Me.Label28.Text = "Plazo    :"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(4, 11)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(77, 13)
        Me.Label19.TabIndex = 583
        Me.Label19.Text = "Cliente           :"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(3, 54)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(78, 13)
        Me.Label36.TabIndex = 603
        Me.Label36.Text = "Concepto       :"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(781, 127)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(67, 13)
        Me.Label43.TabIndex = 578
        Me.Label43.Text = "$ Descuento"
        '
        'txtTipoCambio
        '
        Me.txtTipoCambio.BackColor = System.Drawing.Color.White
        Me.txtTipoCambio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoCambio.Location = New System.Drawing.Point(682, 34)
        Me.txtTipoCambio.Name = "txtTipoCambio"
        Me.txtTipoCambio.Size = New System.Drawing.Size(60, 21)
        Me.txtTipoCambio.TabIndex = 566
        Me.txtTipoCambio.TabStop = False
        Me.txtTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotImporte
        '
        Me.txtTotImporte.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotImporte.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotImporte.Location = New System.Drawing.Point(879, 144)
        Me.txtTotImporte.Name = "txtTotImporte"
        Me.txtTotImporte.ReadOnly = True
        Me.txtTotImporte.Size = New System.Drawing.Size(122, 21)
        Me.txtTotImporte.TabIndex = 574
        Me.txtTotImporte.TabStop = False
        Me.txtTotImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(628, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 602
        Me.Label1.Text = "Tipo C  :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(3, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(78, 13)
        Me.Label20.TabIndex = 584
        Me.Label20.Text = "Nombre          :"
        '
        'btnCtaBancaria
        '
        Me.btnCtaBancaria.BackColor = System.Drawing.Color.White
        Me.btnCtaBancaria.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnCtaBancaria.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCtaBancaria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCtaBancaria.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCtaBancaria.ForeColor = System.Drawing.Color.Black
        Me.btnCtaBancaria.Image = CType(resources.GetObject("btnCtaBancaria.Image"), System.Drawing.Image)
        Me.btnCtaBancaria.Location = New System.Drawing.Point(385, 91)
        Me.btnCtaBancaria.Name = "btnCtaBancaria"
        Me.btnCtaBancaria.Size = New System.Drawing.Size(25, 23)
        Me.btnCtaBancaria.TabIndex = 561
        Me.btnCtaBancaria.Text = " Articulo (Enter)"
        Me.btnCtaBancaria.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCtaBancaria.UseVisualStyleBackColor = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(781, 149)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(81, 13)
        Me.Label34.TabIndex = 580
        Me.Label34.Text = "$ Importe Total"
        '
        'cboSucursal
        '
        Me.cboSucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSucursal.FormattingEnabled = True
        Me.cboSucursal.Location = New System.Drawing.Point(512, 7)
        Me.cboSucursal.MaxLength = 4
        Me.cboSucursal.Name = "cboSucursal"
        Me.cboSucursal.Size = New System.Drawing.Size(110, 21)
        Me.cboSucursal.TabIndex = 563
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(175, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(34, 13)
        Me.Label21.TabIndex = 585
        Me.Label21.Text = "RFC :"
        '
        'txtCtaBancaria
        '
        Me.txtCtaBancaria.BackColor = System.Drawing.Color.Khaki
        Me.txtCtaBancaria.Enabled = False
        Me.txtCtaBancaria.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCtaBancaria.Location = New System.Drawing.Point(298, 92)
        Me.txtCtaBancaria.Name = "txtCtaBancaria"
        Me.txtCtaBancaria.ReadOnly = True
        Me.txtCtaBancaria.Size = New System.Drawing.Size(85, 21)
        Me.txtCtaBancaria.TabIndex = 560
        Me.txtCtaBancaria.TabStop = False
        Me.txtCtaBancaria.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFechaVence
        '
        Me.txtFechaVence.BackColor = System.Drawing.Color.White
        Me.txtFechaVence.Enabled = False
        Me.txtFechaVence.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFechaVence.Location = New System.Drawing.Point(879, 54)
        Me.txtFechaVence.Name = "txtFechaVence"
        Me.txtFechaVence.ReadOnly = True
        Me.txtFechaVence.Size = New System.Drawing.Size(124, 21)
        Me.txtFechaVence.TabIndex = 592
        Me.txtFechaVence.TabStop = False
        Me.txtFechaVence.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(298, 74)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(93, 13)
        Me.Label32.TabIndex = 591
        Me.Label32.Text = "Cuenta Bancaria :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(831, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 593
        Me.Label4.Text = "Vence"
        '
        'CboFormaPago
        '
        Me.CboFormaPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboFormaPago.FormattingEnabled = True
        Me.CboFormaPago.Items.AddRange(New Object() {"PAGO EN UNA SOLA EXHIBICIÓN", "PAGO EN PARCIALIDADES"})
        Me.CboFormaPago.Location = New System.Drawing.Point(87, 92)
        Me.CboFormaPago.MaxLength = 4
        Me.CboFormaPago.Name = "CboFormaPago"
        Me.CboFormaPago.Size = New System.Drawing.Size(210, 21)
        Me.CboFormaPago.TabIndex = 559
        '
        'TxtSaldoCliente
        '
        Me.TxtSaldoCliente.BackColor = System.Drawing.Color.Maroon
        Me.TxtSaldoCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoCliente.ForeColor = System.Drawing.Color.White
        Me.TxtSaldoCliente.Location = New System.Drawing.Point(512, 112)
        Me.TxtSaldoCliente.Name = "TxtSaldoCliente"
        Me.TxtSaldoCliente.ReadOnly = True
        Me.TxtSaldoCliente.Size = New System.Drawing.Size(110, 21)
        Me.TxtSaldoCliente.TabIndex = 586
        Me.TxtSaldoCliente.TabStop = False
        Me.TxtSaldoCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(420, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 601
        Me.Label2.Text = "Moneda            :"
        '
        'txtMovimiento
        '
        Me.txtMovimiento.BackColor = System.Drawing.Color.White
        Me.txtMovimiento.Enabled = False
        Me.txtMovimiento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMovimiento.Location = New System.Drawing.Point(879, 0)
        Me.txtMovimiento.Name = "txtMovimiento"
        Me.txtMovimiento.ReadOnly = True
        Me.txtMovimiento.Size = New System.Drawing.Size(118, 21)
        Me.txtMovimiento.TabIndex = 596
        Me.txtMovimiento.TabStop = False
        Me.txtMovimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMovimiento.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(4, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 588
        Me.Label3.Text = "Metodo Pago :"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(418, 145)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(91, 13)
        Me.Label40.TabIndex = 587
        Me.Label40.Text = "Saldo Disponible :"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(418, 10)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(87, 13)
        Me.Label27.TabIndex = 600
        Me.Label27.Text = "Sucursal            :"
        '
        'lblTipoDocto
        '
        Me.lblTipoDocto.AutoSize = True
        Me.lblTipoDocto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTipoDocto.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTipoDocto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoDocto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTipoDocto.Location = New System.Drawing.Point(801, 5)
        Me.lblTipoDocto.Name = "lblTipoDocto"
        Me.lblTipoDocto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTipoDocto.Size = New System.Drawing.Size(65, 13)
        Me.lblTipoDocto.TabIndex = 597
        Me.lblTipoDocto.Text = "Cotizacion"
        '
        'CboMetodoPago
        '
        Me.CboMetodoPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMetodoPago.FormattingEnabled = True
        Me.CboMetodoPago.Location = New System.Drawing.Point(87, 71)
        Me.CboMetodoPago.MaxLength = 4
        Me.CboMetodoPago.Name = "CboMetodoPago"
        Me.CboMetodoPago.Size = New System.Drawing.Size(210, 21)
        Me.CboMetodoPago.TabIndex = 558
        '
        'txtFolio
        '
        Me.txtFolio.BackColor = System.Drawing.Color.DarkOrange
        Me.txtFolio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFolio.Enabled = False
        Me.txtFolio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolio.Location = New System.Drawing.Point(926, 6)
        Me.txtFolio.Name = "txtFolio"
        Me.txtFolio.ReadOnly = True
        Me.txtFolio.Size = New System.Drawing.Size(81, 14)
        Me.txtFolio.TabIndex = 598
        Me.txtFolio.TabStop = False
        Me.txtFolio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtLimiteCreditoCliente
        '
        Me.TxtLimiteCreditoCliente.BackColor = System.Drawing.Color.Khaki
        Me.TxtLimiteCreditoCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLimiteCreditoCliente.Location = New System.Drawing.Point(512, 86)
        Me.TxtLimiteCreditoCliente.Name = "TxtLimiteCreditoCliente"
        Me.TxtLimiteCreditoCliente.ReadOnly = True
        Me.TxtLimiteCreditoCliente.Size = New System.Drawing.Size(110, 21)
        Me.TxtLimiteCreditoCliente.TabIndex = 594
        Me.TxtLimiteCreditoCliente.TabStop = False
        Me.TxtLimiteCreditoCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEstatusCliente
        '
        Me.txtEstatusCliente.BackColor = System.Drawing.Color.White
        Me.txtEstatusCliente.Enabled = False
        Me.txtEstatusCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstatusCliente.Location = New System.Drawing.Point(312, 7)
        Me.txtEstatusCliente.Name = "txtEstatusCliente"
        Me.txtEstatusCliente.ReadOnly = True
        Me.txtEstatusCliente.Size = New System.Drawing.Size(100, 21)
        Me.txtEstatusCliente.TabIndex = 555
        Me.txtEstatusCliente.TabStop = False
        Me.txtEstatusCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtEstatusCliente.Visible = False
        '
        'txtSerie
        '
        Me.txtSerie.BackColor = System.Drawing.Color.DarkOrange
        Me.txtSerie.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSerie.Enabled = False
        Me.txtSerie.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerie.Location = New System.Drawing.Point(876, 5)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.ReadOnly = True
        Me.txtSerie.Size = New System.Drawing.Size(44, 14)
        Me.txtSerie.TabIndex = 599
        Me.txtSerie.TabStop = False
        Me.txtSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CboMoneda
        '
        Me.CboMoneda.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMoneda.FormattingEnabled = True
        Me.CboMoneda.Items.AddRange(New Object() {"Pesos", "Dolares"})
        Me.CboMoneda.Location = New System.Drawing.Point(512, 34)
        Me.CboMoneda.MaxLength = 4
        Me.CboMoneda.Name = "CboMoneda"
        Me.CboMoneda.Size = New System.Drawing.Size(110, 21)
        Me.CboMoneda.TabIndex = 565
        '
        'lblConceptoSolicitud
        '
        Me.lblConceptoSolicitud.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConceptoSolicitud.ForeColor = System.Drawing.Color.DarkRed
        Me.lblConceptoSolicitud.Location = New System.Drawing.Point(2, 16)
        Me.lblConceptoSolicitud.Name = "lblConceptoSolicitud"
        Me.lblConceptoSolicitud.Size = New System.Drawing.Size(369, 42)
        Me.lblConceptoSolicitud.TabIndex = 424
        Me.lblConceptoSolicitud.Text = "Concepto Solicitud"
        '
        'Frm_Datos
        '
        Me.Frm_Datos.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Frm_Datos.Controls.Add(Me.GridArti)
        Me.Frm_Datos.Controls.Add(Me.FrameOpciones)
        Me.Frm_Datos.Controls.Add(Me.FrmDatos)
        Me.Frm_Datos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Frm_Datos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frm_Datos.Location = New System.Drawing.Point(3, 3)
        Me.Frm_Datos.Name = "Frm_Datos"
        Me.Frm_Datos.Size = New System.Drawing.Size(1053, 413)
        Me.Frm_Datos.TabIndex = 293
        Me.Frm_Datos.TabStop = False
        '
        'GridArti
        '
        Me.GridArti.AllowUserToAddRows = False
        Me.GridArti.AllowUserToDeleteRows = False
        Me.GridArti.BackgroundColor = System.Drawing.Color.White
        Me.GridArti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridArti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSobrePedido, Me.CodigoArticulo, Me.Descripcion, Me.Cantidad, Me.ColDisponible, Me.UnidadVta, Me.PrecioVta, Me.iva, Me.ImpIVA, Me.Importe, Me.PorcDscto, Me.Dscto, Me.subtotal, Me.Id_Precio, Me.PrecioLista, Me.Id_Empleado, Me.PedidoTaller, Me.Movimientodet, Me.ColDivision, Me.ColDepto, Me.ColFamilia, Me.ColPorcSobrePedido, Me.ColInventariable})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridArti.DefaultCellStyle = DataGridViewCellStyle1
        Me.GridArti.Dock = System.Windows.Forms.DockStyle.Top
        Me.GridArti.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.GridArti.Location = New System.Drawing.Point(3, 188)
        Me.GridArti.Name = "GridArti"
        Me.GridArti.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridArti.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.GridArti.Size = New System.Drawing.Size(1047, 153)
        Me.GridArti.StandardTab = True
        Me.GridArti.TabIndex = 470
        '
        'ColSobrePedido
        '
        Me.ColSobrePedido.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSobrePedido.DataPropertyName = "SobrePedido"
        Me.ColSobrePedido.HeaderText = "Sobre Pedido"
        Me.ColSobrePedido.Name = "ColSobrePedido"
        Me.ColSobrePedido.ReadOnly = True
        Me.ColSobrePedido.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSobrePedido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColSobrePedido.Width = 97
        '
        'CodigoArticulo
        '
        Me.CodigoArticulo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CodigoArticulo.DataPropertyName = "CodigoArticulo"
        Me.CodigoArticulo.HeaderText = "Articulo"
        Me.CodigoArticulo.Name = "CodigoArticulo"
        Me.CodigoArticulo.ReadOnly = True
        Me.CodigoArticulo.Width = 76
        '
        'Descripcion
        '
        Me.Descripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Descripcion.DataPropertyName = "Descripcion"
        Me.Descripcion.HeaderText = "Descripcion"
        Me.Descripcion.Name = "Descripcion"
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.Width = 97
        '
        'Cantidad
        '
        Me.Cantidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cantidad.DataPropertyName = "Cantidad"
        Me.Cantidad.HeaderText = "Cantidad"
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.ReadOnly = True
        Me.Cantidad.Width = 82
        '
        'ColDisponible
        '
        Me.ColDisponible.DataPropertyName = "disponible"
        Me.ColDisponible.HeaderText = "Disponible"
        Me.ColDisponible.Name = "ColDisponible"
        Me.ColDisponible.ReadOnly = True
        '
        'UnidadVta
        '
        Me.UnidadVta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.UnidadVta.DataPropertyName = "UnidadVta"
        Me.UnidadVta.HeaderText = "UnidadVta"
        Me.UnidadVta.Name = "UnidadVta"
        Me.UnidadVta.ReadOnly = True
        Me.UnidadVta.Width = 90
        '
        'PrecioVta
        '
        Me.PrecioVta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PrecioVta.DataPropertyName = "PrecioVta"
        Me.PrecioVta.HeaderText = "Precio_Uni"
        Me.PrecioVta.Name = "PrecioVta"
        Me.PrecioVta.ReadOnly = True
        Me.PrecioVta.Width = 92
        '
        'iva
        '
        Me.iva.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.iva.DataPropertyName = "iva"
        Me.iva.HeaderText = "Iva"
        Me.iva.Name = "iva"
        Me.iva.ReadOnly = True
        Me.iva.Width = 51
        '
        'ImpIVA
        '
        Me.ImpIVA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ImpIVA.DataPropertyName = "ImpIVA"
        Me.ImpIVA.HeaderText = "Importe IVA"
        Me.ImpIVA.Name = "ImpIVA"
        Me.ImpIVA.ReadOnly = True
        Me.ImpIVA.Width = 94
        '
        'Importe
        '
        Me.Importe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Importe.DataPropertyName = "Importe"
        Me.Importe.HeaderText = "Importe"
        Me.Importe.Name = "Importe"
        Me.Importe.ReadOnly = True
        Me.Importe.Width = 79
        '
        'PorcDscto
        '
        Me.PorcDscto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PorcDscto.DataPropertyName = "PorcDscto"
        Me.PorcDscto.HeaderText = "%Dto"
        Me.PorcDscto.Name = "PorcDscto"
        Me.PorcDscto.ReadOnly = True
        Me.PorcDscto.Width = 65
        '
        'Dscto
        '
        Me.Dscto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Dscto.DataPropertyName = "Dscto"
        Me.Dscto.HeaderText = "Descuento"
        Me.Dscto.Name = "Dscto"
        Me.Dscto.ReadOnly = True
        Me.Dscto.Width = 92
        '
        'subtotal
        '
        Me.subtotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.subtotal.DataPropertyName = "subtotal"
        Me.subtotal.HeaderText = "Subtotal"
        Me.subtotal.Name = "subtotal"
        Me.subtotal.ReadOnly = True
        Me.subtotal.Width = 80
        '
        'Id_Precio
        '
        Me.Id_Precio.DataPropertyName = "Id_Precio"
        Me.Id_Precio.HeaderText = "Id_Precio"
        Me.Id_Precio.Name = "Id_Precio"
        Me.Id_Precio.ReadOnly = True
        Me.Id_Precio.Visible = False
        '
        'PrecioLista
        '
        Me.PrecioLista.DataPropertyName = "PrecioLista"
        Me.PrecioLista.HeaderText = "PrecioLista"
        Me.PrecioLista.Name = "PrecioLista"
        Me.PrecioLista.ReadOnly = True
        Me.PrecioLista.Visible = False
        '
        'Id_Empleado
        '
        Me.Id_Empleado.DataPropertyName = "Id_Empleado"
        Me.Id_Empleado.HeaderText = "Id_Empleado"
        Me.Id_Empleado.Name = "Id_Empleado"
        Me.Id_Empleado.ReadOnly = True
        Me.Id_Empleado.Visible = False
        '
        'PedidoTaller
        '
        Me.PedidoTaller.DataPropertyName = "PedidoTaller"
        Me.PedidoTaller.HeaderText = "PedidoTaller"
        Me.PedidoTaller.Name = "PedidoTaller"
        Me.PedidoTaller.ReadOnly = True
        Me.PedidoTaller.Visible = False
        '
        'Movimientodet
        '
        Me.Movimientodet.DataPropertyName = "Movimiento"
        Me.Movimientodet.HeaderText = "MovimientoDet"
        Me.Movimientodet.Name = "Movimientodet"
        Me.Movimientodet.ReadOnly = True
        Me.Movimientodet.Visible = False
        '
        'ColDivision
        '
        Me.ColDivision.DataPropertyName = "Division"
        Me.ColDivision.HeaderText = "Division"
        Me.ColDivision.Name = "ColDivision"
        Me.ColDivision.Visible = False
        '
        'ColDepto
        '
        Me.ColDepto.DataPropertyName = "Depto"
        Me.ColDepto.HeaderText = "Depto"
        Me.ColDepto.Name = "ColDepto"
        Me.ColDepto.Visible = False
        '
        'ColFamilia
        '
        Me.ColFamilia.DataPropertyName = "Familia"
        Me.ColFamilia.HeaderText = "Familia"
        Me.ColFamilia.Name = "ColFamilia"
        Me.ColFamilia.Visible = False
        '
        'ColPorcSobrePedido
        '
        Me.ColPorcSobrePedido.DataPropertyName = "Porc_Sobre_Pedido"
        Me.ColPorcSobrePedido.HeaderText = "% Sobre Pedido"
        Me.ColPorcSobrePedido.Name = "ColPorcSobrePedido"
        Me.ColPorcSobrePedido.Visible = False
        '
        'ColInventariable
        '
        Me.ColInventariable.DataPropertyName = "Inventariable"
        Me.ColInventariable.HeaderText = "Inventariable"
        Me.ColInventariable.Name = "ColInventariable"
        Me.ColInventariable.Visible = False
        '
        'FrameOpciones
        '
        Me.FrameOpciones.Controls.Add(Me.btnRechaza)
        Me.FrameOpciones.Controls.Add(Me.btnAutoriza)
        Me.FrameOpciones.Controls.Add(Me.CmdRegresar)
        Me.FrameOpciones.Controls.Add(Me.lblMecanicoAsignado)
        Me.FrameOpciones.Controls.Add(Me.Label16)
        Me.FrameOpciones.Controls.Add(Me.Label13)
        Me.FrameOpciones.Controls.Add(Me.lblConceptoSolicitud)
        Me.FrameOpciones.Controls.Add(Me.Label25)
        Me.FrameOpciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameOpciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOpciones.Location = New System.Drawing.Point(3, 350)
        Me.FrameOpciones.Name = "FrameOpciones"
        Me.FrameOpciones.Size = New System.Drawing.Size(1047, 60)
        Me.FrameOpciones.TabIndex = 372
        Me.FrameOpciones.TabStop = False
        '
        'btnRechaza
        '
        Me.btnRechaza.BackColor = System.Drawing.Color.White
        Me.btnRechaza.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnRechaza.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnRechaza.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRechaza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRechaza.Image = CType(resources.GetObject("btnRechaza.Image"), System.Drawing.Image)
        Me.btnRechaza.Location = New System.Drawing.Point(718, 14)
        Me.btnRechaza.Name = "btnRechaza"
        Me.btnRechaza.Size = New System.Drawing.Size(63, 40)
        Me.btnRechaza.TabIndex = 434
        Me.btnRechaza.Text = "Rechazar"
        Me.btnRechaza.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRechaza.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRechaza.UseVisualStyleBackColor = False
        '
        'btnAutoriza
        '
        Me.btnAutoriza.BackColor = System.Drawing.Color.White
        Me.btnAutoriza.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnAutoriza.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAutoriza.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAutoriza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAutoriza.Image = CType(resources.GetObject("btnAutoriza.Image"), System.Drawing.Image)
        Me.btnAutoriza.Location = New System.Drawing.Point(647, 14)
        Me.btnAutoriza.Name = "btnAutoriza"
        Me.btnAutoriza.Size = New System.Drawing.Size(65, 40)
        Me.btnAutoriza.TabIndex = 433
        Me.btnAutoriza.Text = "Autorizar"
        Me.btnAutoriza.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAutoriza.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAutoriza.UseVisualStyleBackColor = False
        '
        'CmdRegresar
        '
        Me.CmdRegresar.BackColor = System.Drawing.Color.White
        Me.CmdRegresar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdRegresar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdRegresar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRegresar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRegresar.Image = CType(resources.GetObject("CmdRegresar.Image"), System.Drawing.Image)
        Me.CmdRegresar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdRegresar.Location = New System.Drawing.Point(798, 14)
        Me.CmdRegresar.Name = "CmdRegresar"
        Me.CmdRegresar.Size = New System.Drawing.Size(75, 40)
        Me.CmdRegresar.TabIndex = 432
        Me.CmdRegresar.Text = "&Regresar"
        Me.CmdRegresar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRegresar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdRegresar.UseVisualStyleBackColor = False
        '
        'lblMecanicoAsignado
        '
        Me.lblMecanicoAsignado.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMecanicoAsignado.ForeColor = System.Drawing.Color.DarkRed
        Me.lblMecanicoAsignado.Location = New System.Drawing.Point(377, 31)
        Me.lblMecanicoAsignado.Name = "lblMecanicoAsignado"
        Me.lblMecanicoAsignado.Size = New System.Drawing.Size(264, 19)
        Me.lblMecanicoAsignado.TabIndex = 431
        Me.lblMecanicoAsignado.Text = "Mecanico"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(384, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(115, 13)
        Me.Label16.TabIndex = 430
        Me.Label16.Text = "Mecanico Asignado"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(21, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(117, 13)
        Me.Label13.TabIndex = 429
        Me.Label13.Text = "Concepto Solicitud :"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(13, 14)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(0, 13)
        Me.Label25.TabIndex = 428
        '
        'TabDetalle
        '
        Me.TabDetalle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabDetalle.Controls.Add(Me.Frm_Datos)
        Me.TabDetalle.Location = New System.Drawing.Point(4, 22)
        Me.TabDetalle.Name = "TabDetalle"
        Me.TabDetalle.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDetalle.Size = New System.Drawing.Size(1059, 419)
        Me.TabDetalle.TabIndex = 1
        Me.TabDetalle.Text = "Detalle"
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColId_Autorizacion, Me.Tabla, Me.Movimiento, Me.Comentario, Me.FechaSolicitud, Me.Solicita, Me.FechaAuto, Me.ColAutoriza, Me.Autorizado, Me.TipoAutorizacion, Me.IdUsuario, Me.Fecha})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.Grid.Location = New System.Drawing.Point(3, 3)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.Grid.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.RoyalBlue
        Me.Grid.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.Grid.Size = New System.Drawing.Size(1053, 289)
        Me.Grid.TabIndex = 241
        '
        'ColId_Autorizacion
        '
        Me.ColId_Autorizacion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Autorizacion.Frozen = True
        Me.ColId_Autorizacion.HeaderText = "ID"
        Me.ColId_Autorizacion.Name = "ColId_Autorizacion"
        Me.ColId_Autorizacion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColId_Autorizacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColId_Autorizacion.Width = 43
        '
        'Tabla
        '
        Me.Tabla.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Tabla.DefaultCellStyle = DataGridViewCellStyle4
        Me.Tabla.Frozen = True
        Me.Tabla.HeaderText = "Tabla"
        Me.Tabla.Name = "Tabla"
        Me.Tabla.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Tabla.Visible = False
        '
        'Movimiento
        '
        Me.Movimiento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Movimiento.HeaderText = "Movimiento"
        Me.Movimiento.MinimumWidth = 100
        Me.Movimiento.Name = "Movimiento"
        '
        'Comentario
        '
        Me.Comentario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Comentario.DefaultCellStyle = DataGridViewCellStyle5
        Me.Comentario.HeaderText = "Comentario"
        Me.Comentario.MinimumWidth = 200
        Me.Comentario.Name = "Comentario"
        Me.Comentario.Width = 200
        '
        'FechaSolicitud
        '
        Me.FechaSolicitud.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Navy
        Me.FechaSolicitud.DefaultCellStyle = DataGridViewCellStyle6
        Me.FechaSolicitud.HeaderText = "Fecha Solicitud"
        Me.FechaSolicitud.Name = "FechaSolicitud"
        Me.FechaSolicitud.Width = 95
        '
        'Solicita
        '
        Me.Solicita.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Navy
        Me.Solicita.DefaultCellStyle = DataGridViewCellStyle7
        Me.Solicita.HeaderText = "Solicita"
        Me.Solicita.MinimumWidth = 100
        Me.Solicita.Name = "Solicita"
        '
        'FechaAuto
        '
        Me.FechaAuto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.FechaAuto.HeaderText = "Fecha autoriza"
        Me.FechaAuto.Name = "FechaAuto"
        Me.FechaAuto.Width = 95
        '
        'ColAutoriza
        '
        Me.ColAutoriza.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Navy
        Me.ColAutoriza.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColAutoriza.HeaderText = "Autoriza"
        Me.ColAutoriza.MinimumWidth = 100
        Me.ColAutoriza.Name = "ColAutoriza"
        '
        'Autorizado
        '
        Me.Autorizado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Navy
        Me.Autorizado.DefaultCellStyle = DataGridViewCellStyle9
        Me.Autorizado.HeaderText = "Autorizado"
        Me.Autorizado.Name = "Autorizado"
        Me.Autorizado.Width = 84
        '
        'TipoAutorizacion
        '
        Me.TipoAutorizacion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TipoAutorizacion.HeaderText = "Tipo"
        Me.TipoAutorizacion.MinimumWidth = 100
        Me.TipoAutorizacion.Name = "TipoAutorizacion"
        '
        'IdUsuario
        '
        Me.IdUsuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.IdUsuario.HeaderText = "Usuario"
        Me.IdUsuario.Name = "IdUsuario"
        Me.IdUsuario.Visible = False
        '
        'Fecha
        '
        Me.Fecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Fecha.HeaderText = "Fecha"
        Me.Fecha.Name = "Fecha"
        Me.Fecha.Width = 61
        '
        'TabIndice
        '
        Me.TabIndice.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabIndice.Controls.Add(Me.Grid)
        Me.TabIndice.Controls.Add(Me.FrameConsultas)
        Me.TabIndice.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabIndice.Location = New System.Drawing.Point(4, 22)
        Me.TabIndice.Name = "TabIndice"
        Me.TabIndice.Padding = New System.Windows.Forms.Padding(3)
        Me.TabIndice.Size = New System.Drawing.Size(1059, 419)
        Me.TabIndice.TabIndex = 0
        Me.TabIndice.Text = "General"
        '
        'FrameConsultas
        '
        Me.FrameConsultas.BackColor = System.Drawing.Color.OldLace
        Me.FrameConsultas.Controls.Add(Me.CmdConsultar)
        Me.FrameConsultas.Controls.Add(Me.CmbResponsables)
        Me.FrameConsultas.Controls.Add(Me.cmdSalir)
        Me.FrameConsultas.Controls.Add(Me.ChkFechas)
        Me.FrameConsultas.Controls.Add(Me.dpFechaFin)
        Me.FrameConsultas.Controls.Add(Me.dpFechaIni)
        Me.FrameConsultas.Controls.Add(Me.Label26)
        Me.FrameConsultas.Controls.Add(Me.BtnRechazar)
        Me.FrameConsultas.Controls.Add(Me.BtnAutorizar)
        Me.FrameConsultas.Controls.Add(Me.Label29)
        Me.FrameConsultas.Controls.Add(Me.Label30)
        Me.FrameConsultas.Controls.Add(Me.CmbTipoPedidoFiltro)
        Me.FrameConsultas.Controls.Add(Me.cmbEstatusSolicitud)
        Me.FrameConsultas.Controls.Add(Me.cmbNombreSolicita)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Controls.Add(Me.CmdRefrescar)
        Me.FrameConsultas.Controls.Add(Me.CmdReporte)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(3, 291)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Size = New System.Drawing.Size(1053, 125)
        Me.FrameConsultas.TabIndex = 240
        Me.FrameConsultas.TabStop = False
        '
        'CmdConsultar
        '
        Me.CmdConsultar.BackColor = System.Drawing.Color.White
        Me.CmdConsultar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdConsultar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdConsultar.Image = CType(resources.GetObject("CmdConsultar.Image"), System.Drawing.Image)
        Me.CmdConsultar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdConsultar.Location = New System.Drawing.Point(846, 57)
        Me.CmdConsultar.Name = "CmdConsultar"
        Me.CmdConsultar.Size = New System.Drawing.Size(201, 51)
        Me.CmdConsultar.TabIndex = 411
        Me.CmdConsultar.Text = "Consultar"
        Me.CmdConsultar.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdConsultar.UseVisualStyleBackColor = False
        Me.CmdConsultar.Visible = False
        '
        'CmbResponsables
        '
        Me.CmbResponsables.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbResponsables.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbResponsables.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbResponsables.FormattingEnabled = True
        Me.CmbResponsables.Items.AddRange(New Object() {"TODAS"})
        Me.CmbResponsables.Location = New System.Drawing.Point(288, 76)
        Me.CmbResponsables.Name = "CmbResponsables"
        Me.CmbResponsables.Size = New System.Drawing.Size(271, 21)
        Me.CmbResponsables.TabIndex = 376
        '
        'cmdSalir
        '
        Me.cmdSalir.BackColor = System.Drawing.Color.White
        Me.cmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSalir.Location = New System.Drawing.Point(815, 57)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(74, 39)
        Me.cmdSalir.TabIndex = 410
        Me.cmdSalir.Text = "Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdSalir.UseVisualStyleBackColor = False
        '
        'ChkFechas
        '
        Me.ChkFechas.AutoSize = True
        Me.ChkFechas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFechas.Location = New System.Drawing.Point(393, 15)
        Me.ChkFechas.Name = "ChkFechas"
        Me.ChkFechas.Size = New System.Drawing.Size(65, 17)
        Me.ChkFechas.TabIndex = 403
        Me.ChkFechas.Text = "Fechas"
        Me.ChkFechas.UseVisualStyleBackColor = True
        '
        'dpFechaFin
        '
        Me.dpFechaFin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFechaFin.Location = New System.Drawing.Point(464, 34)
        Me.dpFechaFin.Name = "dpFechaFin"
        Me.dpFechaFin.Size = New System.Drawing.Size(95, 21)
        Me.dpFechaFin.TabIndex = 405
        '
        'dpFechaIni
        '
        Me.dpFechaIni.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFechaIni.Location = New System.Drawing.Point(464, 11)
        Me.dpFechaIni.Name = "dpFechaIni"
        Me.dpFechaIni.Size = New System.Drawing.Size(95, 21)
        Me.dpFechaIni.TabIndex = 404
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(295, 60)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(58, 13)
        Me.Label26.TabIndex = 377
        Me.Label26.Text = "Autoriza:"
        '
        'BtnRechazar
        '
        Me.BtnRechazar.BackColor = System.Drawing.Color.White
        Me.BtnRechazar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnRechazar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnRechazar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRechazar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRechazar.Image = CType(resources.GetObject("BtnRechazar.Image"), System.Drawing.Image)
        Me.BtnRechazar.Location = New System.Drawing.Point(815, 14)
        Me.BtnRechazar.Name = "BtnRechazar"
        Me.BtnRechazar.Size = New System.Drawing.Size(74, 39)
        Me.BtnRechazar.TabIndex = 375
        Me.BtnRechazar.Text = "Rechazar"
        Me.BtnRechazar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnRechazar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnRechazar.UseVisualStyleBackColor = False
        '
        'BtnAutorizar
        '
        Me.BtnAutorizar.BackColor = System.Drawing.Color.White
        Me.BtnAutorizar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnAutorizar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnAutorizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAutorizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAutorizar.Image = CType(resources.GetObject("BtnAutorizar.Image"), System.Drawing.Image)
        Me.BtnAutorizar.Location = New System.Drawing.Point(735, 14)
        Me.BtnAutorizar.Name = "BtnAutorizar"
        Me.BtnAutorizar.Size = New System.Drawing.Size(74, 39)
        Me.BtnAutorizar.TabIndex = 374
        Me.BtnAutorizar.Text = "Autorizar"
        Me.BtnAutorizar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAutorizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnAutorizar.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(0, 14)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(34, 13)
        Me.Label29.TabIndex = 373
        Me.Label29.Text = "Tipo:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(3, 40)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(52, 13)
        Me.Label30.TabIndex = 372
        Me.Label30.Text = "Estatus:"
        '
        'CmbTipoPedidoFiltro
        '
        Me.CmbTipoPedidoFiltro.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbTipoPedidoFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoPedidoFiltro.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTipoPedidoFiltro.FormattingEnabled = True
        Me.CmbTipoPedidoFiltro.Items.AddRange(New Object() {"TODOS", "ACTUAZALIZAR", "CANCELAR"})
        Me.CmbTipoPedidoFiltro.Location = New System.Drawing.Point(60, 10)
        Me.CmbTipoPedidoFiltro.Name = "CmbTipoPedidoFiltro"
        Me.CmbTipoPedidoFiltro.Size = New System.Drawing.Size(174, 21)
        Me.CmbTipoPedidoFiltro.TabIndex = 370
        '
        'cmbEstatusSolicitud
        '
        Me.cmbEstatusSolicitud.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbEstatusSolicitud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstatusSolicitud.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEstatusSolicitud.FormattingEnabled = True
        Me.cmbEstatusSolicitud.Items.AddRange(New Object() {"PENDIENTE", "AUTORIZADO", "RECHAZADO", "TODOS"})
        Me.cmbEstatusSolicitud.Location = New System.Drawing.Point(60, 36)
        Me.cmbEstatusSolicitud.Name = "cmbEstatusSolicitud"
        Me.cmbEstatusSolicitud.Size = New System.Drawing.Size(174, 21)
        Me.cmbEstatusSolicitud.TabIndex = 367
        '
        'cmbNombreSolicita
        '
        Me.cmbNombreSolicita.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbNombreSolicita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNombreSolicita.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNombreSolicita.FormattingEnabled = True
        Me.cmbNombreSolicita.Items.AddRange(New Object() {"TODAS"})
        Me.cmbNombreSolicita.Location = New System.Drawing.Point(3, 75)
        Me.cmbNombreSolicita.Name = "cmbNombreSolicita"
        Me.cmbNombreSolicita.Size = New System.Drawing.Size(279, 21)
        Me.cmbNombreSolicita.TabIndex = 366
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 264
        Me.Label6.Text = "Solicita:"
        '
        'CmdRefrescar
        '
        Me.CmdRefrescar.BackColor = System.Drawing.Color.White
        Me.CmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefrescar.Image = CType(resources.GetObject("CmdRefrescar.Image"), System.Drawing.Image)
        Me.CmdRefrescar.Location = New System.Drawing.Point(655, 57)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(74, 39)
        Me.CmdRefrescar.TabIndex = 13
        Me.CmdRefrescar.Text = "Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'CmdReporte
        '
        Me.CmdReporte.BackColor = System.Drawing.Color.White
        Me.CmdReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdReporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdReporte.Image = CType(resources.GetObject("CmdReporte.Image"), System.Drawing.Image)
        Me.CmdReporte.Location = New System.Drawing.Point(735, 57)
        Me.CmdReporte.Name = "CmdReporte"
        Me.CmdReporte.Size = New System.Drawing.Size(74, 39)
        Me.CmdReporte.TabIndex = 14
        Me.CmdReporte.Text = "Imprimir"
        Me.CmdReporte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdReporte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdReporte.UseVisualStyleBackColor = False
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabIndice)
        Me.SSTab.Controls.Add(Me.TabDetalle)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1067, 445)
        Me.SSTab.TabIndex = 107
        '
        'FrmAutorizacionesCli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1067, 445)
        Me.Controls.Add(Me.SSTab)
        Me.Name = "FrmAutorizacionesCli"
        Me.Text = "Autorizacion Movimientos Clientes"
        Me.FrmDatos.ResumeLayout(False)
        Me.FrmDatos.PerformLayout()
        Me.Frm_Datos.ResumeLayout(False)
        CType(Me.GridArti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameOpciones.ResumeLayout(False)
        Me.FrameOpciones.PerformLayout()
        Me.TabDetalle.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabIndice.ResumeLayout(False)
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.SSTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
