Partial Class frmSGE
    Inherits System.Windows.Forms.Form

    ' frmSGE is laid out as frmRemisiones: each statement below is one of frmRemisiones' designer
    ' statements about a control that frmSGE declares. The button images come from frmRemisiones'
    ' resources, as frmSGE has none of its own.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRemisiones))
        Me.FrameAcciones = New System.Windows.Forms.GroupBox()
        Me.cmdEnviarEmailContactos = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdConsultar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabConsulta = New System.Windows.Forms.TabPage()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.chkhistorico = New System.Windows.Forms.CheckBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.CboTipoServicio = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.CmdReporte = New System.Windows.Forms.Button()
        Me.CboSucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TxtClienteConsulta = New System.Windows.Forms.TextBox()
        Me.cboMonedaConsulta = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.BtnBuscaClienteConsulta = New System.Windows.Forms.Button()
        Me.TxtNombreClienteConsulta = New System.Windows.Forms.TextBox()
        Me.CboVendedorConsulta = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.CboEstatusConsulta = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CboTipoCreditoConsulta = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColAccion = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColTipoDocto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoServicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColServicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReferencia = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPoliza = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColCPoliza = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConcepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRenglones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPedida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubtotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImpIva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoCredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRFC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.imgQR = New System.Windows.Forms.PictureBox()
        Me.TabCaptura = New System.Windows.Forms.TabPage()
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
        Me.ColCosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colc_ClaveProdServ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colc_ClaveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colc_Impuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colc_TipoFactor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colc_Tasa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameVenta = New System.Windows.Forms.GroupBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.gBoxDomicilio = New System.Windows.Forms.GroupBox()
        Me.btnActualizarDomicilioCliente = New System.Windows.Forms.Button()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtNumDirCli = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtCPCli = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtCiudadCli = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtColoniaCli = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtEntreCallesCli = New System.Windows.Forms.TextBox()
        Me.txtDirCli = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.btnCancelarDomicilio = New System.Windows.Forms.Button()
        Me.CboMetodoPago = New System.Windows.Forms.ComboBox()
        Me.tabE = New System.Windows.Forms.TabControl()
        Me.Tab1 = New System.Windows.Forms.TabPage()
        Me.cboUsoCfdi = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TxtSaldoCliente = New System.Windows.Forms.TextBox()
        Me.CboMoneda = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtLimiteCreditoCliente = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cboSucursal = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.CmbTipoVenta = New System.Windows.Forms.ComboBox()
        Me.txtTipoCambio = New System.Windows.Forms.TextBox()
        Me.txtPlazo = New System.Windows.Forms.TextBox()
        Me.txtSaldoDisponible = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Tab2 = New System.Windows.Forms.TabPage()
        Me.listCfdiRelacionados = New System.Windows.Forms.ListBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.cboTipoRelacionCFDI = New System.Windows.Forms.ComboBox()
        Me.DpFecha = New System.Windows.Forms.DateTimePicker()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.BtnDomicilioF = New System.Windows.Forms.Button()
        Me.TxtConcepto = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.CboVendedor = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtOC = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btnCtaBancaria = New System.Windows.Forms.Button()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtCtaBancaria = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.CboFormaPago = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtSerie = New System.Windows.Forms.TextBox()
        Me.txtEstatusCliente = New System.Windows.Forms.TextBox()
        Me.txtFolio = New System.Windows.Forms.TextBox()
        Me.txtMovimiento = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtFechaVence = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtTotImporte = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtTotDescuentos = New System.Windows.Forms.TextBox()
        Me.TxtRfcCliente = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TxtNombreCliente = New System.Windows.Forms.TextBox()
        Me.TxtTotImpIva = New System.Windows.Forms.TextBox()
        Me.BtnBuscarCliente = New System.Windows.Forms.Button()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TxtCliente = New System.Windows.Forms.TextBox()
        Me.TxtTotSubTotal = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtTotRenglones = New System.Windows.Forms.TextBox()
        Me.TxtTotArticulos = New System.Windows.Forms.TextBox()
        Me.tabDetalle = New System.Windows.Forms.TabControl()
        Me.tabRefacciones = New System.Windows.Forms.TabPage()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.CboTasaImpArt = New System.Windows.Forms.ComboBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtMarca = New System.Windows.Forms.TextBox()
        Me.CboUnidadVta = New System.Windows.Forms.ComboBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtCveProdServ = New System.Windows.Forms.TextBox()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.CboImpuestoArt = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TxtCosto = New System.Windows.Forms.TextBox()
        Me.txtCostoMax = New System.Windows.Forms.TextBox()
        Me.txtCostoMin = New System.Windows.Forms.TextBox()
        Me.cboEmpleado = New System.Windows.Forms.ComboBox()
        Me.txt_PorcSobrePedido = New System.Windows.Forms.TextBox()
        Me.CboTipoFletePedido = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtFamilia = New System.Windows.Forms.TextBox()
        Me.txtDepto = New System.Windows.Forms.TextBox()
        Me.lblEmpleado = New System.Windows.Forms.Label()
        Me.txtDivision = New System.Windows.Forms.TextBox()
        Me.txtPrecioLista = New System.Windows.Forms.TextBox()
        Me.txtPedida = New System.Windows.Forms.TextBox()
        Me.txtDisponible = New System.Windows.Forms.TextBox()
        Me.CboTipoFactorArt = New System.Windows.Forms.ComboBox()
        Me.TxtExistencia = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtSubTotal = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtImporte = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPorcDescuento = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtDescuento = New System.Windows.Forms.TextBox()
        Me.TxtImpIva = New System.Windows.Forms.TextBox()
        Me.TxtPrecio = New System.Windows.Forms.TextBox()
        Me.TxtNombreArticulo = New System.Windows.Forms.TextBox()
        Me.BtnBuscarArticulo = New System.Windows.Forms.Button()
        Me.cmdAgregaaArt = New System.Windows.Forms.Button()
        Me.TxtCodigoArticulo = New System.Windows.Forms.TextBox()
        Me.cmdQuitarArt = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkSobrePedido = New System.Windows.Forms.CheckBox()
        Me.txtInventariable = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Me.FrameAcciones.SuspendLayout()
        Me.SSTab.SuspendLayout()
        Me.TabConsulta.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgQR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCaptura.SuspendLayout()
        CType(Me.GridArti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameVenta.SuspendLayout()
        Me.gBoxDomicilio.SuspendLayout()
        Me.tabE.SuspendLayout()
        Me.Tab1.SuspendLayout()
        Me.Tab2.SuspendLayout()
        Me.tabDetalle.SuspendLayout()
        Me.tabRefacciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameAcciones
        '
        Me.FrameAcciones.BackColor = System.Drawing.Color.White
        Me.FrameAcciones.Controls.Add(Me.cmdEnviarEmailContactos)
        Me.FrameAcciones.Controls.Add(Me.CmdSalir)
        Me.FrameAcciones.Controls.Add(Me.CmdCancela)
        Me.FrameAcciones.Controls.Add(Me.CmdAceptar)
        Me.FrameAcciones.Controls.Add(Me.cmdEliminar)
        Me.FrameAcciones.Controls.Add(Me.cmdConsultar)
        Me.FrameAcciones.Controls.Add(Me.cmdModificar)
        Me.FrameAcciones.Controls.Add(Me.cmdNuevo)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 656)
        Me.FrameAcciones.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameAcciones.Size = New System.Drawing.Size(1709, 78)
        Me.FrameAcciones.TabIndex = 13
        Me.FrameAcciones.TabStop = False
        '
        'cmdEnviarEmailContactos
        '
        Me.cmdEnviarEmailContactos.BackColor = System.Drawing.Color.White
        Me.cmdEnviarEmailContactos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEnviarEmailContactos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdEnviarEmailContactos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEnviarEmailContactos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEnviarEmailContactos.Image = CType(resources.GetObject("cmdEnviarEmailContactos.Image"), System.Drawing.Image)
        Me.cmdEnviarEmailContactos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEnviarEmailContactos.Location = New System.Drawing.Point(748, 14)
        Me.cmdEnviarEmailContactos.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdEnviarEmailContactos.Name = "cmdEnviarEmailContactos"
        Me.cmdEnviarEmailContactos.Size = New System.Drawing.Size(149, 55)
        Me.cmdEnviarEmailContactos.TabIndex = 556
        Me.cmdEnviarEmailContactos.Text = "Email a Contactos"
        Me.cmdEnviarEmailContactos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEnviarEmailContactos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEnviarEmailContactos.UseVisualStyleBackColor = False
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
        Me.CmdSalir.Location = New System.Drawing.Point(1224, 14)
        Me.CmdSalir.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(120, 55)
        Me.CmdSalir.TabIndex = 52
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'CmdCancela
        '
        Me.CmdCancela.BackColor = System.Drawing.Color.White
        Me.CmdCancela.Enabled = False
        Me.CmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdCancela.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancela.ForeColor = System.Drawing.Color.Black
        Me.CmdCancela.Image = CType(resources.GetObject("CmdCancela.Image"), System.Drawing.Image)
        Me.CmdCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancela.Location = New System.Drawing.Point(1032, 14)
        Me.CmdCancela.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(126, 55)
        Me.CmdCancela.TabIndex = 554
        Me.CmdCancela.Text = "Cancelar"
        Me.CmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancela.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdCancela.UseVisualStyleBackColor = False
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.White
        Me.CmdAceptar.Enabled = False
        Me.CmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.ForeColor = System.Drawing.Color.Black
        Me.CmdAceptar.Image = CType(resources.GetObject("CmdAceptar.Image"), System.Drawing.Image)
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(908, 14)
        Me.CmdAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(120, 55)
        Me.CmdAceptar.TabIndex = 553
        Me.CmdAceptar.Text = "Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'cmdEliminar
        '
        Me.cmdEliminar.BackColor = System.Drawing.Color.White
        Me.cmdEliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdEliminar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEliminar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEliminar.ForeColor = System.Drawing.Color.Black
        Me.cmdEliminar.Image = CType(resources.GetObject("cmdEliminar.Image"), System.Drawing.Image)
        Me.cmdEliminar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEliminar.Location = New System.Drawing.Point(400, 14)
        Me.cmdEliminar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(133, 55)
        Me.cmdEliminar.TabIndex = 15
        Me.cmdEliminar.Text = "&Cancelar"
        Me.cmdEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEliminar.UseVisualStyleBackColor = False
        '
        'cmdConsultar
        '
        Me.cmdConsultar.BackColor = System.Drawing.Color.White
        Me.cmdConsultar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdConsultar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConsultar.ForeColor = System.Drawing.Color.Black
        Me.cmdConsultar.Image = CType(resources.GetObject("cmdConsultar.Image"), System.Drawing.Image)
        Me.cmdConsultar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdConsultar.Location = New System.Drawing.Point(269, 14)
        Me.cmdConsultar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdConsultar.Name = "cmdConsultar"
        Me.cmdConsultar.Size = New System.Drawing.Size(126, 55)
        Me.cmdConsultar.TabIndex = 14
        Me.cmdConsultar.Text = "&Consultar"
        Me.cmdConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdConsultar.UseVisualStyleBackColor = False
        '
        'cmdModificar
        '
        Me.cmdModificar.BackColor = System.Drawing.Color.White
        Me.cmdModificar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdModificar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdModificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificar.ForeColor = System.Drawing.Color.Black
        Me.cmdModificar.Image = CType(resources.GetObject("cmdModificar.Image"), System.Drawing.Image)
        Me.cmdModificar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdModificar.Location = New System.Drawing.Point(139, 14)
        Me.cmdModificar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(126, 55)
        Me.cmdModificar.TabIndex = 13
        Me.cmdModificar.Text = "&Modificar"
        Me.cmdModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdModificar.UseVisualStyleBackColor = False
        '
        'cmdNuevo
        '
        Me.cmdNuevo.BackColor = System.Drawing.Color.White
        Me.cmdNuevo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdNuevo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNuevo.ForeColor = System.Drawing.Color.Black
        Me.cmdNuevo.Image = CType(resources.GetObject("cmdNuevo.Image"), System.Drawing.Image)
        Me.cmdNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdNuevo.Location = New System.Drawing.Point(20, 14)
        Me.cmdNuevo.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(114, 55)
        Me.cmdNuevo.TabIndex = 12
        Me.cmdNuevo.Text = "&Nuevo"
        Me.cmdNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdNuevo.UseVisualStyleBackColor = False
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabConsulta)
        Me.SSTab.Controls.Add(Me.TabCaptura)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(4)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1709, 660)
        Me.SSTab.TabIndex = 0
        '
        'TabConsulta
        '
        Me.TabConsulta.Controls.Add(Me.FrameConsultas)
        Me.TabConsulta.Controls.Add(Me.Grid)
        Me.TabConsulta.Controls.Add(Me.imgQR)
        Me.TabConsulta.Location = New System.Drawing.Point(4, 25)
        Me.TabConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.TabConsulta.Name = "TabConsulta"
        Me.TabConsulta.Padding = New System.Windows.Forms.Padding(4)
        Me.TabConsulta.Size = New System.Drawing.Size(1701, 631)
        Me.TabConsulta.TabIndex = 0
        Me.TabConsulta.Text = "Consulta de Informacion"
        Me.TabConsulta.UseVisualStyleBackColor = True
        '
        'FrameConsultas
        '
        Me.FrameConsultas.BackColor = System.Drawing.Color.LightCyan
        Me.FrameConsultas.Controls.Add(Me.Label64)
        Me.FrameConsultas.Controls.Add(Me.chkhistorico)
        Me.FrameConsultas.Controls.Add(Me.Label77)
        Me.FrameConsultas.Controls.Add(Me.Label75)
        Me.FrameConsultas.Controls.Add(Me.CboTipoServicio)
        Me.FrameConsultas.Controls.Add(Me.Label62)
        Me.FrameConsultas.Controls.Add(Me.Label48)
        Me.FrameConsultas.Controls.Add(Me.CmdReporte)
        Me.FrameConsultas.Controls.Add(Me.CboSucursalConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label47)
        Me.FrameConsultas.Controls.Add(Me.TxtClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.cboMonedaConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label24)
        Me.FrameConsultas.Controls.Add(Me.Label8)
        Me.FrameConsultas.Controls.Add(Me.BtnBuscaClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.TxtNombreClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.CboVendedorConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label2)
        Me.FrameConsultas.Controls.Add(Me.Barra)
        Me.FrameConsultas.Controls.Add(Me.Label14)
        Me.FrameConsultas.Controls.Add(Me.Label4)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFin)
        Me.FrameConsultas.Controls.Add(Me.DpFechaIni)
        Me.FrameConsultas.Controls.Add(Me.CboEstatusConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Controls.Add(Me.CboTipoCreditoConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label5)
        Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameConsultas.ForeColor = System.Drawing.Color.Green
        Me.FrameConsultas.Location = New System.Drawing.Point(4, 398)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConsultas.Size = New System.Drawing.Size(1693, 229)
        Me.FrameConsultas.TabIndex = 2
        Me.FrameConsultas.TabStop = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.Green
        Me.Label64.Location = New System.Drawing.Point(393, 139)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label64.Size = New System.Drawing.Size(100, 17)
        Me.Label64.TabIndex = 681
        Me.Label64.Text = "Forma Pago :"
        '
        'chkhistorico
        '
        Me.chkhistorico.AutoSize = True
        Me.chkhistorico.Location = New System.Drawing.Point(645, 32)
        Me.chkhistorico.Margin = New System.Windows.Forms.Padding(4)
        Me.chkhistorico.Name = "chkhistorico"
        Me.chkhistorico.Size = New System.Drawing.Size(91, 21)
        Me.chkhistorico.TabIndex = 574
        Me.chkhistorico.Text = "Historico"
        Me.chkhistorico.UseVisualStyleBackColor = True
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label77.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label77.Location = New System.Drawing.Point(725, 150)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label77.Size = New System.Drawing.Size(184, 17)
        Me.Label77.TabIndex = 572
        Me.Label77.Text = "Buscar Factura por Folio :"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Green
        Me.Label75.Location = New System.Drawing.Point(740, 82)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label75.Size = New System.Drawing.Size(197, 17)
        Me.Label75.TabIndex = 570
        Me.Label75.Text = "_____________________"
        '
        'CboTipoServicio
        '
        Me.CboTipoServicio.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboTipoServicio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoServicio.Enabled = False
        Me.CboTipoServicio.FormattingEnabled = True
        Me.CboTipoServicio.Items.AddRange(New Object() {"TODOS", "FACTURABLE", "GARANTIA"})
        Me.CboTipoServicio.Location = New System.Drawing.Point(132, 134)
        Me.CboTipoServicio.Margin = New System.Windows.Forms.Padding(4)
        Me.CboTipoServicio.MaxLength = 20
        Me.CboTipoServicio.Name = "CboTipoServicio"
        Me.CboTipoServicio.Size = New System.Drawing.Size(161, 25)
        Me.CboTipoServicio.TabIndex = 568
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label62.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label62.Location = New System.Drawing.Point(3, 138)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label62.Size = New System.Drawing.Size(104, 17)
        Me.Label62.TabIndex = 569
        Me.Label62.Text = "Tipo Servicio :"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Green
        Me.Label48.Location = New System.Drawing.Point(740, 14)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(192, 17)
        Me.Label48.TabIndex = 564
        Me.Label48.Text = "Mostrar  :_____________"
        '
        'CmdReporte
        '
        Me.CmdReporte.BackColor = System.Drawing.Color.White
        Me.CmdReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdReporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdReporte.Image = CType(resources.GetObject("CmdReporte.Image"), System.Drawing.Image)
        Me.CmdReporte.Location = New System.Drawing.Point(1099, 62)
        Me.CmdReporte.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdReporte.Name = "CmdReporte"
        Me.CmdReporte.Size = New System.Drawing.Size(137, 55)
        Me.CmdReporte.TabIndex = 10
        Me.CmdReporte.Text = "PDF"
        Me.CmdReporte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdReporte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdReporte.UseVisualStyleBackColor = False
        '
        'CboSucursalConsulta
        '
        Me.CboSucursalConsulta.BackColor = System.Drawing.Color.White
        Me.CboSucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursalConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSucursalConsulta.FormattingEnabled = True
        Me.CboSucursalConsulta.Items.AddRange(New Object() {"TODAS"})
        Me.CboSucursalConsulta.Location = New System.Drawing.Point(132, 76)
        Me.CboSucursalConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboSucursalConsulta.Name = "CboSucursalConsulta"
        Me.CboSucursalConsulta.Size = New System.Drawing.Size(248, 25)
        Me.CboSucursalConsulta.TabIndex = 551
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label47.Location = New System.Drawing.Point(4, 80)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(75, 17)
        Me.Label47.TabIndex = 552
        Me.Label47.Text = "Sucursal :"
        '
        'TxtClienteConsulta
        '
        Me.TxtClienteConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtClienteConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtClienteConsulta.Location = New System.Drawing.Point(132, 162)
        Me.TxtClienteConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtClienteConsulta.MaxLength = 6
        Me.TxtClienteConsulta.Name = "TxtClienteConsulta"
        Me.TxtClienteConsulta.Size = New System.Drawing.Size(92, 24)
        Me.TxtClienteConsulta.TabIndex = 463
        Me.TxtClienteConsulta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboMonedaConsulta
        '
        Me.cboMonedaConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboMonedaConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonedaConsulta.FormattingEnabled = True
        Me.cboMonedaConsulta.Location = New System.Drawing.Point(503, 74)
        Me.cboMonedaConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMonedaConsulta.MaxLength = 20
        Me.cboMonedaConsulta.Name = "cboMonedaConsulta"
        Me.cboMonedaConsulta.Size = New System.Drawing.Size(162, 25)
        Me.cboMonedaConsulta.TabIndex = 467
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Green
        Me.Label24.Location = New System.Drawing.Point(393, 78)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(68, 17)
        Me.Label24.TabIndex = 468
        Me.Label24.Text = "Moneda:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label8.Location = New System.Drawing.Point(7, 167)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 17)
        Me.Label8.TabIndex = 466
        Me.Label8.Text = "Cliente     :"
        '
        'BtnBuscaClienteConsulta
        '
        Me.BtnBuscaClienteConsulta.Image = CType(resources.GetObject("BtnBuscaClienteConsulta.Image"), System.Drawing.Image)
        Me.BtnBuscaClienteConsulta.Location = New System.Drawing.Point(227, 162)
        Me.BtnBuscaClienteConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBuscaClienteConsulta.Name = "BtnBuscaClienteConsulta"
        Me.BtnBuscaClienteConsulta.Size = New System.Drawing.Size(28, 28)
        Me.BtnBuscaClienteConsulta.TabIndex = 464
        Me.BtnBuscaClienteConsulta.UseVisualStyleBackColor = True
        '
        'TxtNombreClienteConsulta
        '
        Me.TxtNombreClienteConsulta.BackColor = System.Drawing.Color.White
        Me.TxtNombreClienteConsulta.Enabled = False
        Me.TxtNombreClienteConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreClienteConsulta.Location = New System.Drawing.Point(252, 162)
        Me.TxtNombreClienteConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtNombreClienteConsulta.Name = "TxtNombreClienteConsulta"
        Me.TxtNombreClienteConsulta.Size = New System.Drawing.Size(428, 24)
        Me.TxtNombreClienteConsulta.TabIndex = 465
        Me.TxtNombreClienteConsulta.TabStop = False
        '
        'CboVendedorConsulta
        '
        Me.CboVendedorConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboVendedorConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboVendedorConsulta.FormattingEnabled = True
        Me.CboVendedorConsulta.Location = New System.Drawing.Point(132, 194)
        Me.CboVendedorConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboVendedorConsulta.MaxLength = 20
        Me.CboVendedorConsulta.Name = "CboVendedorConsulta"
        Me.CboVendedorConsulta.Size = New System.Drawing.Size(434, 25)
        Me.CboVendedorConsulta.TabIndex = 459
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label2.Location = New System.Drawing.Point(5, 199)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(85, 17)
        Me.Label2.TabIndex = 458
        Me.Label2.Text = "Vendedor :"
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(924, -2)
        Me.Barra.Margin = New System.Windows.Forms.Padding(4)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRemisiones))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'Barra
        '
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(419, 12)
        Me.Barra.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Green
        Me.Label14.Location = New System.Drawing.Point(744, 64)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(31, 17)
        Me.Label14.TabIndex = 453
        Me.Label14.Text = "A  :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(744, 39)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(31, 17)
        Me.Label4.TabIndex = 452
        Me.Label4.Text = "De:"
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DpFechaFin.Location = New System.Drawing.Point(784, 62)
        Me.DpFechaFin.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(125, 24)
        Me.DpFechaFin.TabIndex = 5
        '
        'DpFechaIni
        '
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DpFechaIni.Location = New System.Drawing.Point(784, 34)
        Me.DpFechaIni.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(125, 24)
        Me.DpFechaIni.TabIndex = 4
        '
        'CboEstatusConsulta
        '
        Me.CboEstatusConsulta.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.CboEstatusConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEstatusConsulta.FormattingEnabled = True
        Me.CboEstatusConsulta.Items.AddRange(New Object() {"TODOS", "CAPTURA", "ACTUALIZAD", "CANCELADO", "REVOCADO"})
        Me.CboEstatusConsulta.Location = New System.Drawing.Point(503, 28)
        Me.CboEstatusConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboEstatusConsulta.MaxLength = 20
        Me.CboEstatusConsulta.Name = "CboEstatusConsulta"
        Me.CboEstatusConsulta.Size = New System.Drawing.Size(136, 25)
        Me.CboEstatusConsulta.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(398, 28)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(65, 17)
        Me.Label6.TabIndex = 82
        Me.Label6.Text = "Estatus:"
        '
        'CboTipoCreditoConsulta
        '
        Me.CboTipoCreditoConsulta.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.CboTipoCreditoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoCreditoConsulta.FormattingEnabled = True
        Me.CboTipoCreditoConsulta.Items.AddRange(New Object() {"TODOS", "CREDITO", "CONTADO"})
        Me.CboTipoCreditoConsulta.Location = New System.Drawing.Point(503, 102)
        Me.CboTipoCreditoConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboTipoCreditoConsulta.MaxLength = 20
        Me.CboTipoCreditoConsulta.Name = "CboTipoCreditoConsulta"
        Me.CboTipoCreditoConsulta.Size = New System.Drawing.Size(125, 25)
        Me.CboTipoCreditoConsulta.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(393, 110)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(102, 17)
        Me.Label5.TabIndex = 80
        Me.Label5.Text = "Tipo Credito :"
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.BackColor = System.Drawing.Color.White
        Me.cmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.cmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefrescar.Image = CType(resources.GetObject("cmdRefrescar.Image"), System.Drawing.Image)
        Me.cmdRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRefrescar.Location = New System.Drawing.Point(957, 123)
        Me.cmdRefrescar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(137, 55)
        Me.cmdRefrescar.TabIndex = 9
        Me.cmdRefrescar.Text = "Refrescar"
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
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAccion, Me.ColAutorizoCliente, Me.ColTipoDocto, Me.ColSucursal, Me.ColTipoServicio, Me.ColServicio, Me.ColReferencia, Me.ColVenta, Me.ColEstatus, Me.ColFecha, Me.ColPoliza, Me.ColCPoliza, Me.ColCliente, Me.ColNombreCliente, Me.ColConcepto, Me.ColRenglones, Me.ColPedida, Me.ColSubtotal, Me.ColImpIva, Me.ColDescuento, Me.ColImporte, Me.ColMoneda, Me.ColTC, Me.ColTipoCredito, Me.ColFum, Me.ColId_Usuario, Me.ColRFC})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(4, 4)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4)
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersWidth = 51
        Me.Grid.Size = New System.Drawing.Size(1693, 389)
        Me.Grid.TabIndex = 1
        '
        'ColAccion
        '
        Me.ColAccion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColAccion.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColAccion.Frozen = True
        Me.ColAccion.HeaderText = ""
        Me.ColAccion.MinimumWidth = 6
        Me.ColAccion.Name = "ColAccion"
        Me.ColAccion.Width = 6
        '
        'ColTipoDocto
        '
        Me.ColTipoDocto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoDocto.HeaderText = "Tipo_Docto"
        Me.ColTipoDocto.MinimumWidth = 6
        Me.ColTipoDocto.Name = "ColTipoDocto"
        Me.ColTipoDocto.Width = 110
        '
        'ColSucursal
        '
        Me.ColSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSucursal.HeaderText = "Sucursal"
        Me.ColSucursal.MinimumWidth = 6
        Me.ColSucursal.Name = "ColSucursal"
        Me.ColSucursal.Width = 92
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ColTipoServicio
        '
        Me.ColTipoServicio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoServicio.HeaderText = "Tipo Servicio"
        Me.ColTipoServicio.MinimumWidth = 6
        Me.ColTipoServicio.Name = "ColTipoServicio"
        Me.ColTipoServicio.Visible = False
        '
        'ColServicio
        '
        Me.ColServicio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColServicio.HeaderText = "Servicio"
        Me.ColServicio.MinimumWidth = 6
        Me.ColServicio.Name = "ColServicio"
        Me.ColServicio.Visible = False
        '
        'ColReferencia
        '
        Me.ColReferencia.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColReferencia.HeaderText = "Caso"
        Me.ColReferencia.MinimumWidth = 6
        Me.ColReferencia.Name = "ColReferencia"
        Me.ColReferencia.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColReferencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColReferencia.Visible = False
        '
        'ColVenta
        '
        Me.ColVenta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColVenta.HeaderText = "Cve_Documento"
        Me.ColVenta.MinimumWidth = 6
        Me.ColVenta.Name = "ColVenta"
        Me.ColVenta.Width = 141
        '
        'ColEstatus
        '
        Me.ColEstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.MinimumWidth = 6
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.Width = 84
        '
        'ColFecha
        '
        Me.ColFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.MinimumWidth = 6
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.Width = 76
        '
        'ColPoliza
        '
        Me.ColPoliza.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPoliza.HeaderText = "Poliza"
        Me.ColPoliza.MinimumWidth = 6
        Me.ColPoliza.Name = "ColPoliza"
        Me.ColPoliza.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPoliza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColPoliza.Width = 75
        '
        'ColCPoliza
        '
        Me.ColCPoliza.HeaderText = "Poliza Cancelacion"
        Me.ColCPoliza.MinimumWidth = 6
        Me.ColCPoliza.Name = "ColCPoliza"
        Me.ColCPoliza.Width = 125
        '
        'ColCliente
        '
        Me.ColCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCliente.HeaderText = "Cliente"
        Me.ColCliente.MinimumWidth = 6
        Me.ColCliente.Name = "ColCliente"
        Me.ColCliente.Width = 80
        '
        'ColNombreCliente
        '
        Me.ColNombreCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNombreCliente.HeaderText = "Nombre del Cliente"
        Me.ColNombreCliente.MinimumWidth = 6
        Me.ColNombreCliente.Name = "ColNombreCliente"
        Me.ColNombreCliente.Width = 105
        '
        'ColConcepto
        '
        Me.ColConcepto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColConcepto.HeaderText = "Concepto"
        Me.ColConcepto.MinimumWidth = 6
        Me.ColConcepto.Name = "ColConcepto"
        Me.ColConcepto.Width = 97
        '
        'ColRenglones
        '
        Me.ColRenglones.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRenglones.HeaderText = "Reng"
        Me.ColRenglones.MinimumWidth = 6
        Me.ColRenglones.Name = "ColRenglones"
        Me.ColRenglones.Width = 71
        '
        'ColPedida
        '
        Me.ColPedida.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPedida.HeaderText = "Cant_Pedida"
        Me.ColPedida.MinimumWidth = 6
        Me.ColPedida.Name = "ColPedida"
        Me.ColPedida.Width = 118
        '
        'ColSubtotal
        '
        Me.ColSubtotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSubtotal.HeaderText = "SubTotal"
        Me.ColSubtotal.MinimumWidth = 6
        Me.ColSubtotal.Name = "ColSubtotal"
        Me.ColSubtotal.Width = 94
        '
        'ColImpIva
        '
        Me.ColImpIva.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColImpIva.HeaderText = "ImpIva"
        Me.ColImpIva.MinimumWidth = 6
        Me.ColImpIva.Name = "ColImpIva"
        Me.ColImpIva.Width = 77
        '
        'ColDescuento
        '
        Me.ColDescuento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDescuento.HeaderText = "Descuento"
        Me.ColDescuento.MinimumWidth = 6
        Me.ColDescuento.Name = "ColDescuento"
        Me.ColDescuento.Width = 105
        '
        'ColImporte
        '
        Me.ColImporte.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColImporte.HeaderText = "Importe"
        Me.ColImporte.MinimumWidth = 6
        Me.ColImporte.Name = "ColImporte"
        Me.ColImporte.Width = 84
        '
        'ColMoneda
        '
        Me.ColMoneda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMoneda.HeaderText = "Moneda"
        Me.ColMoneda.MinimumWidth = 6
        Me.ColMoneda.Name = "ColMoneda"
        Me.ColMoneda.Width = 88
        '
        'ColTC
        '
        Me.ColTC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTC.HeaderText = "TC"
        Me.ColTC.MinimumWidth = 6
        Me.ColTC.Name = "ColTC"
        Me.ColTC.Width = 55
        '
        'ColTipoCredito
        '
        Me.ColTipoCredito.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoCredito.HeaderText = "Tipo_Credito"
        Me.ColTipoCredito.MinimumWidth = 6
        Me.ColTipoCredito.Name = "ColTipoCredito"
        Me.ColTipoCredito.Width = 118
        '
        'ColFum
        '
        Me.ColFum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.MinimumWidth = 6
        Me.ColFum.Name = "ColFum"
        Me.ColFum.Width = 64
        '
        'ColId_Usuario
        '
        Me.ColId_Usuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Usuario.HeaderText = "id_Usuario"
        Me.ColId_Usuario.MinimumWidth = 6
        Me.ColId_Usuario.Name = "ColId_Usuario"
        Me.ColId_Usuario.Width = 105
        '
        'ColRFC
        '
        Me.ColRFC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRFC.HeaderText = "RFC"
        Me.ColRFC.MinimumWidth = 6
        Me.ColRFC.Name = "ColRFC"
        Me.ColRFC.Visible = False
        '
        'imgQR
        '
        Me.imgQR.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgQR.BackColor = System.Drawing.Color.White
        Me.imgQR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgQR.Location = New System.Drawing.Point(478, 114)
        Me.imgQR.Margin = New System.Windows.Forms.Padding(4)
        Me.imgQR.Name = "imgQR"
        Me.imgQR.Size = New System.Drawing.Size(400, 100)
        Me.imgQR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgQR.TabIndex = 565
        Me.imgQR.TabStop = False
        Me.imgQR.Visible = False
        '
        'TabCaptura
        '
        Me.TabCaptura.Controls.Add(Me.GridArti)
        Me.TabCaptura.Controls.Add(Me.FrameVenta)
        Me.TabCaptura.Controls.Add(Me.tabDetalle)
        Me.TabCaptura.Location = New System.Drawing.Point(4, 25)
        Me.TabCaptura.Margin = New System.Windows.Forms.Padding(4)
        Me.TabCaptura.Name = "TabCaptura"
        Me.TabCaptura.Padding = New System.Windows.Forms.Padding(4)
        Me.TabCaptura.Size = New System.Drawing.Size(1701, 631)
        Me.TabCaptura.TabIndex = 1
        Me.TabCaptura.Text = "Captura de Informacion"
        Me.TabCaptura.UseVisualStyleBackColor = True
        '
        'GridArti
        '
        Me.GridArti.AllowUserToAddRows = False
        Me.GridArti.AllowUserToDeleteRows = False
        Me.GridArti.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridArti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GridArti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridArti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSobrePedido, Me.CodigoArticulo, Me.Descripcion, Me.Cantidad, Me.ColDisponible, Me.UnidadVta, Me.PrecioVta, Me.iva, Me.ImpIVA, Me.Importe, Me.PorcDscto, Me.Dscto, Me.subtotal, Me.Id_Precio, Me.PrecioLista, Me.Id_Empleado, Me.PedidoTaller, Me.Movimientodet, Me.ColDivision, Me.ColDepto, Me.ColFamilia, Me.ColPorcSobrePedido, Me.ColInventariable, Me.ColCosto, Me.Colc_ClaveProdServ, Me.Colc_ClaveUnidad, Me.Colc_Impuesto, Me.Colc_TipoFactor, Me.Colc_Tasa})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridArti.DefaultCellStyle = DataGridViewCellStyle4
        Me.GridArti.Dock = System.Windows.Forms.DockStyle.Top
        Me.GridArti.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.GridArti.Location = New System.Drawing.Point(4, 242)
        Me.GridArti.Margin = New System.Windows.Forms.Padding(4)
        Me.GridArti.Name = "GridArti"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridArti.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.GridArti.RowHeadersWidth = 51
        Me.GridArti.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.GridArti.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.GridArti.Size = New System.Drawing.Size(1693, 139)
        Me.GridArti.StandardTab = True
        Me.GridArti.TabIndex = 469
        '
        'ColSobrePedido
        '
        Me.ColSobrePedido.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSobrePedido.DataPropertyName = "SobrePedido"
        Me.ColSobrePedido.HeaderText = "Sobre Pedido"
        Me.ColSobrePedido.MinimumWidth = 6
        Me.ColSobrePedido.Name = "ColSobrePedido"
        Me.ColSobrePedido.ReadOnly = True
        Me.ColSobrePedido.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSobrePedido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColSobrePedido.Width = 123
        '
        'CodigoArticulo
        '
        Me.CodigoArticulo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CodigoArticulo.DataPropertyName = "CodigoArticulo"
        Me.CodigoArticulo.HeaderText = "Articulo"
        Me.CodigoArticulo.MinimumWidth = 6
        Me.CodigoArticulo.Name = "CodigoArticulo"
        Me.CodigoArticulo.ReadOnly = True
        Me.CodigoArticulo.Width = 84
        '
        'Descripcion
        '
        Me.Descripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Descripcion.DataPropertyName = "Descripcion"
        Me.Descripcion.HeaderText = "Descripcion"
        Me.Descripcion.MinimumWidth = 6
        Me.Descripcion.Name = "Descripcion"
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.Width = 111
        '
        'Cantidad
        '
        Me.Cantidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cantidad.DataPropertyName = "Cantidad"
        Me.Cantidad.HeaderText = "Cantidad"
        Me.Cantidad.MinimumWidth = 6
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.ReadOnly = True
        Me.Cantidad.Width = 93
        '
        'ColDisponible
        '
        Me.ColDisponible.DataPropertyName = "disponible"
        Me.ColDisponible.HeaderText = "Disponible"
        Me.ColDisponible.MinimumWidth = 6
        Me.ColDisponible.Name = "ColDisponible"
        Me.ColDisponible.ReadOnly = True
        Me.ColDisponible.Width = 125
        '
        'UnidadVta
        '
        Me.UnidadVta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.UnidadVta.DataPropertyName = "UnidadVta"
        Me.UnidadVta.HeaderText = "UnidadVta"
        Me.UnidadVta.MinimumWidth = 6
        Me.UnidadVta.Name = "UnidadVta"
        Me.UnidadVta.ReadOnly = True
        Me.UnidadVta.Width = 103
        '
        'PrecioVta
        '
        Me.PrecioVta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PrecioVta.DataPropertyName = "PrecioVta"
        Me.PrecioVta.HeaderText = "Precio_Uni"
        Me.PrecioVta.MinimumWidth = 6
        Me.PrecioVta.Name = "PrecioVta"
        Me.PrecioVta.ReadOnly = True
        Me.PrecioVta.Width = 106
        '
        'iva
        '
        Me.iva.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.iva.DataPropertyName = "iva"
        Me.iva.HeaderText = "Iva"
        Me.iva.MinimumWidth = 6
        Me.iva.Name = "iva"
        Me.iva.ReadOnly = True
        Me.iva.Width = 55
        '
        'ImpIVA
        '
        Me.ImpIVA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ImpIVA.DataPropertyName = "ImpIVA"
        Me.ImpIVA.HeaderText = "Importe IVA"
        Me.ImpIVA.MinimumWidth = 6
        Me.ImpIVA.Name = "ImpIVA"
        Me.ImpIVA.ReadOnly = True
        Me.ImpIVA.Width = 109
        '
        'Importe
        '
        Me.Importe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Importe.DataPropertyName = "Importe"
        Me.Importe.HeaderText = "Importe"
        Me.Importe.MinimumWidth = 6
        Me.Importe.Name = "Importe"
        Me.Importe.ReadOnly = True
        Me.Importe.Width = 84
        '
        'PorcDscto
        '
        Me.PorcDscto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PorcDscto.DataPropertyName = "PorcDscto"
        Me.PorcDscto.HeaderText = "%Dto"
        Me.PorcDscto.MinimumWidth = 6
        Me.PorcDscto.Name = "PorcDscto"
        Me.PorcDscto.ReadOnly = True
        Me.PorcDscto.Width = 71
        '
        'Dscto
        '
        Me.Dscto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Dscto.DataPropertyName = "Dscto"
        Me.Dscto.HeaderText = "Descuento"
        Me.Dscto.MinimumWidth = 6
        Me.Dscto.Name = "Dscto"
        Me.Dscto.ReadOnly = True
        Me.Dscto.Width = 105
        '
        'subtotal
        '
        Me.subtotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.subtotal.DataPropertyName = "subtotal"
        Me.subtotal.HeaderText = "Subtotal"
        Me.subtotal.MinimumWidth = 6
        Me.subtotal.Name = "subtotal"
        Me.subtotal.ReadOnly = True
        Me.subtotal.Width = 89
        '
        'Id_Precio
        '
        Me.Id_Precio.DataPropertyName = "Id_Precio"
        Me.Id_Precio.HeaderText = "Id_Precio"
        Me.Id_Precio.MinimumWidth = 6
        Me.Id_Precio.Name = "Id_Precio"
        Me.Id_Precio.ReadOnly = True
        Me.Id_Precio.Visible = False
        Me.Id_Precio.Width = 125
        '
        'PrecioLista
        '
        Me.PrecioLista.DataPropertyName = "PrecioLista"
        Me.PrecioLista.HeaderText = "PrecioLista"
        Me.PrecioLista.MinimumWidth = 6
        Me.PrecioLista.Name = "PrecioLista"
        Me.PrecioLista.ReadOnly = True
        Me.PrecioLista.Visible = False
        Me.PrecioLista.Width = 125
        '
        'Id_Empleado
        '
        Me.Id_Empleado.DataPropertyName = "Id_Empleado"
        Me.Id_Empleado.HeaderText = "Id_Empleado"
        Me.Id_Empleado.MinimumWidth = 6
        Me.Id_Empleado.Name = "Id_Empleado"
        Me.Id_Empleado.ReadOnly = True
        Me.Id_Empleado.Visible = False
        Me.Id_Empleado.Width = 125
        '
        'PedidoTaller
        '
        Me.PedidoTaller.DataPropertyName = "PedidoTaller"
        Me.PedidoTaller.HeaderText = "PedidoTaller"
        Me.PedidoTaller.MinimumWidth = 6
        Me.PedidoTaller.Name = "PedidoTaller"
        Me.PedidoTaller.ReadOnly = True
        Me.PedidoTaller.Visible = False
        Me.PedidoTaller.Width = 125
        '
        'Movimientodet
        '
        Me.Movimientodet.DataPropertyName = "Movimiento"
        Me.Movimientodet.HeaderText = "MovimientoDet"
        Me.Movimientodet.MinimumWidth = 6
        Me.Movimientodet.Name = "Movimientodet"
        Me.Movimientodet.ReadOnly = True
        Me.Movimientodet.Visible = False
        Me.Movimientodet.Width = 125
        '
        'ColDivision
        '
        Me.ColDivision.DataPropertyName = "Division"
        Me.ColDivision.HeaderText = "Division"
        Me.ColDivision.MinimumWidth = 6
        Me.ColDivision.Name = "ColDivision"
        Me.ColDivision.Visible = False
        Me.ColDivision.Width = 125
        '
        'ColDepto
        '
        Me.ColDepto.DataPropertyName = "Depto"
        Me.ColDepto.HeaderText = "Depto"
        Me.ColDepto.MinimumWidth = 6
        Me.ColDepto.Name = "ColDepto"
        Me.ColDepto.Visible = False
        Me.ColDepto.Width = 125
        '
        'ColFamilia
        '
        Me.ColFamilia.DataPropertyName = "Familia"
        Me.ColFamilia.HeaderText = "Familia"
        Me.ColFamilia.MinimumWidth = 6
        Me.ColFamilia.Name = "ColFamilia"
        Me.ColFamilia.Visible = False
        Me.ColFamilia.Width = 125
        '
        'ColPorcSobrePedido
        '
        Me.ColPorcSobrePedido.DataPropertyName = "Porc_Sobre_Pedido"
        Me.ColPorcSobrePedido.HeaderText = "% Sobre Pedido"
        Me.ColPorcSobrePedido.MinimumWidth = 6
        Me.ColPorcSobrePedido.Name = "ColPorcSobrePedido"
        Me.ColPorcSobrePedido.Visible = False
        Me.ColPorcSobrePedido.Width = 125
        '
        'ColInventariable
        '
        Me.ColInventariable.DataPropertyName = "Inventariable"
        Me.ColInventariable.HeaderText = "Inventariable"
        Me.ColInventariable.MinimumWidth = 6
        Me.ColInventariable.Name = "ColInventariable"
        Me.ColInventariable.Visible = False
        Me.ColInventariable.Width = 125
        '
        'ColCosto
        '
        Me.ColCosto.DataPropertyName = "costo"
        Me.ColCosto.HeaderText = "Costo"
        Me.ColCosto.MinimumWidth = 6
        Me.ColCosto.Name = "ColCosto"
        Me.ColCosto.Visible = False
        Me.ColCosto.Width = 125
        '
        'Colc_ClaveProdServ
        '
        Me.Colc_ClaveProdServ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colc_ClaveProdServ.DataPropertyName = "c_ClaveProdServ"
        Me.Colc_ClaveProdServ.HeaderText = "c_ClaveProdServ"
        Me.Colc_ClaveProdServ.MinimumWidth = 6
        Me.Colc_ClaveProdServ.Name = "Colc_ClaveProdServ"
        Me.Colc_ClaveProdServ.Width = 146
        '
        'Colc_ClaveUnidad
        '
        Me.Colc_ClaveUnidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colc_ClaveUnidad.DataPropertyName = "c_ClaveUnidad"
        Me.Colc_ClaveUnidad.HeaderText = "c_ClaveUnidad"
        Me.Colc_ClaveUnidad.MinimumWidth = 6
        Me.Colc_ClaveUnidad.Name = "Colc_ClaveUnidad"
        Me.Colc_ClaveUnidad.Width = 132
        '
        'Colc_Impuesto
        '
        Me.Colc_Impuesto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colc_Impuesto.DataPropertyName = "c_Impuesto"
        Me.Colc_Impuesto.HeaderText = "c_Impuesto"
        Me.Colc_Impuesto.MinimumWidth = 6
        Me.Colc_Impuesto.Name = "Colc_Impuesto"
        Me.Colc_Impuesto.Width = 109
        '
        'Colc_TipoFactor
        '
        Me.Colc_TipoFactor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colc_TipoFactor.DataPropertyName = "c_TipoFactor"
        Me.Colc_TipoFactor.HeaderText = "c_TipoFactor"
        Me.Colc_TipoFactor.MinimumWidth = 6
        Me.Colc_TipoFactor.Name = "Colc_TipoFactor"
        Me.Colc_TipoFactor.Width = 120
        '
        'Colc_Tasa
        '
        Me.Colc_Tasa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colc_Tasa.DataPropertyName = "c_Tasa"
        Me.Colc_Tasa.HeaderText = "c_Tasa"
        Me.Colc_Tasa.MinimumWidth = 6
        Me.Colc_Tasa.Name = "Colc_Tasa"
        Me.Colc_Tasa.Width = 84
        '
        'FrameVenta
        '
        Me.FrameVenta.BackColor = System.Drawing.Color.White
        Me.FrameVenta.Controls.Add(Me.Label63)
        Me.FrameVenta.Controls.Add(Me.gBoxDomicilio)
        Me.FrameVenta.Controls.Add(Me.CboMetodoPago)
        Me.FrameVenta.Controls.Add(Me.tabE)
        Me.FrameVenta.Controls.Add(Me.DpFecha)
        Me.FrameVenta.Controls.Add(Me.txtObservaciones)
        Me.FrameVenta.Controls.Add(Me.Label61)
        Me.FrameVenta.Controls.Add(Me.BtnDomicilioF)
        Me.FrameVenta.Controls.Add(Me.TxtConcepto)
        Me.FrameVenta.Controls.Add(Me.Label39)
        Me.FrameVenta.Controls.Add(Me.CboVendedor)
        Me.FrameVenta.Controls.Add(Me.Label33)
        Me.FrameVenta.Controls.Add(Me.txtOC)
        Me.FrameVenta.Controls.Add(Me.Label36)
        Me.FrameVenta.Controls.Add(Me.btnCtaBancaria)
        Me.FrameVenta.Controls.Add(Me.Label41)
        Me.FrameVenta.Controls.Add(Me.txtCtaBancaria)
        Me.FrameVenta.Controls.Add(Me.Label32)
        Me.FrameVenta.Controls.Add(Me.CboFormaPago)
        Me.FrameVenta.Controls.Add(Me.Label26)
        Me.FrameVenta.Controls.Add(Me.txtSerie)
        Me.FrameVenta.Controls.Add(Me.txtEstatusCliente)
        Me.FrameVenta.Controls.Add(Me.txtFolio)
        Me.FrameVenta.Controls.Add(Me.txtMovimiento)
        Me.FrameVenta.Controls.Add(Me.Label25)
        Me.FrameVenta.Controls.Add(Me.txtFechaVence)
        Me.FrameVenta.Controls.Add(Me.Label21)
        Me.FrameVenta.Controls.Add(Me.Label34)
        Me.FrameVenta.Controls.Add(Me.Label20)
        Me.FrameVenta.Controls.Add(Me.txtTotImporte)
        Me.FrameVenta.Controls.Add(Me.Label43)
        Me.FrameVenta.Controls.Add(Me.Label19)
        Me.FrameVenta.Controls.Add(Me.txtTotDescuentos)
        Me.FrameVenta.Controls.Add(Me.TxtRfcCliente)
        Me.FrameVenta.Controls.Add(Me.Label44)
        Me.FrameVenta.Controls.Add(Me.TxtNombreCliente)
        Me.FrameVenta.Controls.Add(Me.TxtTotImpIva)
        Me.FrameVenta.Controls.Add(Me.BtnBuscarCliente)
        Me.FrameVenta.Controls.Add(Me.Label45)
        Me.FrameVenta.Controls.Add(Me.TxtCliente)
        Me.FrameVenta.Controls.Add(Me.TxtTotSubTotal)
        Me.FrameVenta.Controls.Add(Me.Label46)
        Me.FrameVenta.Controls.Add(Me.Label9)
        Me.FrameVenta.Controls.Add(Me.TxtTotRenglones)
        Me.FrameVenta.Controls.Add(Me.TxtTotArticulos)
        Me.FrameVenta.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameVenta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameVenta.ForeColor = System.Drawing.Color.Green
        Me.FrameVenta.Location = New System.Drawing.Point(4, 4)
        Me.FrameVenta.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameVenta.Name = "FrameVenta"
        Me.FrameVenta.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameVenta.Size = New System.Drawing.Size(1693, 238)
        Me.FrameVenta.TabIndex = 466
        Me.FrameVenta.TabStop = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label63.Location = New System.Drawing.Point(549, 12)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label63.Size = New System.Drawing.Size(107, 17)
        Me.Label63.TabIndex = 569
        Me.Label63.Text = "♦Regimen Fiscal "
        '
        'gBoxDomicilio
        '
        Me.gBoxDomicilio.BackColor = System.Drawing.Color.White
        Me.gBoxDomicilio.Controls.Add(Me.btnActualizarDomicilioCliente)
        Me.gBoxDomicilio.Controls.Add(Me.Label54)
        Me.gBoxDomicilio.Controls.Add(Me.txtNumDirCli)
        Me.gBoxDomicilio.Controls.Add(Me.Label60)
        Me.gBoxDomicilio.Controls.Add(Me.txtCPCli)
        Me.gBoxDomicilio.Controls.Add(Me.Label59)
        Me.gBoxDomicilio.Controls.Add(Me.Label58)
        Me.gBoxDomicilio.Controls.Add(Me.Label57)
        Me.gBoxDomicilio.Controls.Add(Me.txtCiudadCli)
        Me.gBoxDomicilio.Controls.Add(Me.Label56)
        Me.gBoxDomicilio.Controls.Add(Me.txtColoniaCli)
        Me.gBoxDomicilio.Controls.Add(Me.Label55)
        Me.gBoxDomicilio.Controls.Add(Me.txtEntreCallesCli)
        Me.gBoxDomicilio.Controls.Add(Me.txtDirCli)
        Me.gBoxDomicilio.Controls.Add(Me.Label53)
        Me.gBoxDomicilio.Controls.Add(Me.btnCancelarDomicilio)
        Me.gBoxDomicilio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gBoxDomicilio.Location = New System.Drawing.Point(4, 42)
        Me.gBoxDomicilio.Margin = New System.Windows.Forms.Padding(4)
        Me.gBoxDomicilio.Name = "gBoxDomicilio"
        Me.gBoxDomicilio.Padding = New System.Windows.Forms.Padding(4)
        Me.gBoxDomicilio.Size = New System.Drawing.Size(539, 188)
        Me.gBoxDomicilio.TabIndex = 550
        Me.gBoxDomicilio.TabStop = False
        Me.gBoxDomicilio.Text = "Domicilio a Facturar :"
        Me.gBoxDomicilio.Visible = False
        '
        'btnActualizarDomicilioCliente
        '
        Me.btnActualizarDomicilioCliente.BackColor = System.Drawing.Color.White
        Me.btnActualizarDomicilioCliente.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnActualizarDomicilioCliente.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.btnActualizarDomicilioCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActualizarDomicilioCliente.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActualizarDomicilioCliente.ForeColor = System.Drawing.Color.Black
        Me.btnActualizarDomicilioCliente.Image = CType(resources.GetObject("btnActualizarDomicilioCliente.Image"), System.Drawing.Image)
        Me.btnActualizarDomicilioCliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActualizarDomicilioCliente.Location = New System.Drawing.Point(242, 10)
        Me.btnActualizarDomicilioCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.btnActualizarDomicilioCliente.Name = "btnActualizarDomicilioCliente"
        Me.btnActualizarDomicilioCliente.Size = New System.Drawing.Size(180, 25)
        Me.btnActualizarDomicilioCliente.TabIndex = 569
        Me.btnActualizarDomicilioCliente.Text = "Actualiza Cliente"
        Me.btnActualizarDomicilioCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnActualizarDomicilioCliente.UseVisualStyleBackColor = False
        Me.btnActualizarDomicilioCliente.Visible = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Green
        Me.Label54.Location = New System.Drawing.Point(4, 75)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(89, 17)
        Me.Label54.TabIndex = 568
        Me.Label54.Text = "Entre Calles"
        '
        'txtNumDirCli
        '
        Me.txtNumDirCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.txtNumDirCli.Enabled = False
        Me.txtNumDirCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumDirCli.Location = New System.Drawing.Point(443, 71)
        Me.txtNumDirCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNumDirCli.MaxLength = 60
        Me.txtNumDirCli.Name = "txtNumDirCli"
        Me.txtNumDirCli.Size = New System.Drawing.Size(92, 24)
        Me.txtNumDirCli.TabIndex = 567
        Me.txtNumDirCli.Visible = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Green
        Me.Label60.Location = New System.Drawing.Point(405, 75)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(41, 17)
        Me.Label60.TabIndex = 566
        Me.Label60.Text = "Num"
        Me.Label60.Visible = False
        '
        'txtCPCli
        '
        Me.txtCPCli.BackColor = System.Drawing.Color.LightCyan
        Me.txtCPCli.Enabled = False
        Me.txtCPCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPCli.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.txtCPCli.Location = New System.Drawing.Point(443, 101)
        Me.txtCPCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCPCli.MaxLength = 60
        Me.txtCPCli.Name = "txtCPCli"
        Me.txtCPCli.Size = New System.Drawing.Size(95, 24)
        Me.txtCPCli.TabIndex = 564
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label59.Location = New System.Drawing.Point(407, 106)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label59.Size = New System.Drawing.Size(32, 17)
        Me.Label59.TabIndex = 565
        Me.Label59.Text = "♦CP"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Green
        Me.Label58.Location = New System.Drawing.Point(427, 130)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(35, 17)
        Me.Label58.TabIndex = 563
        Me.Label58.Text = "Pais"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Green
        Me.Label57.Location = New System.Drawing.Point(249, 130)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(56, 17)
        Me.Label57.TabIndex = 562
        Me.Label57.Text = "Estado"
        '
        'txtCiudadCli
        '
        Me.txtCiudadCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.txtCiudadCli.Enabled = False
        Me.txtCiudadCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCiudadCli.Location = New System.Drawing.Point(8, 146)
        Me.txtCiudadCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCiudadCli.MaxLength = 60
        Me.txtCiudadCli.Name = "txtCiudadCli"
        Me.txtCiudadCli.Size = New System.Drawing.Size(187, 24)
        Me.txtCiudadCli.TabIndex = 558
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Green
        Me.Label56.Location = New System.Drawing.Point(67, 130)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(56, 17)
        Me.Label56.TabIndex = 559
        Me.Label56.Text = "Ciudad"
        '
        'txtColoniaCli
        '
        Me.txtColoniaCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.txtColoniaCli.Enabled = False
        Me.txtColoniaCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColoniaCli.Location = New System.Drawing.Point(103, 100)
        Me.txtColoniaCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtColoniaCli.MaxLength = 60
        Me.txtColoniaCli.Name = "txtColoniaCli"
        Me.txtColoniaCli.Size = New System.Drawing.Size(301, 24)
        Me.txtColoniaCli.TabIndex = 556
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Green
        Me.Label55.Location = New System.Drawing.Point(4, 106)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(59, 17)
        Me.Label55.TabIndex = 557
        Me.Label55.Text = "Colonia"
        '
        'txtEntreCallesCli
        '
        Me.txtEntreCallesCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.txtEntreCallesCli.Enabled = False
        Me.txtEntreCallesCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntreCallesCli.Location = New System.Drawing.Point(103, 70)
        Me.txtEntreCallesCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEntreCallesCli.MaxLength = 60
        Me.txtEntreCallesCli.Name = "txtEntreCallesCli"
        Me.txtEntreCallesCli.Size = New System.Drawing.Size(301, 24)
        Me.txtEntreCallesCli.TabIndex = 554
        '
        'txtDirCli
        '
        Me.txtDirCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.txtDirCli.Enabled = False
        Me.txtDirCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirCli.Location = New System.Drawing.Point(103, 41)
        Me.txtDirCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDirCli.MaxLength = 100
        Me.txtDirCli.Name = "txtDirCli"
        Me.txtDirCli.Size = New System.Drawing.Size(432, 24)
        Me.txtDirCli.TabIndex = 552
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRemisiones))
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Green
        Me.Label53.Location = New System.Drawing.Point(4, 46)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(70, 17)
        Me.Label53.TabIndex = 553
        Me.Label53.Text = "Dirección"
        '
        'btnCancelarDomicilio
        '
        Me.btnCancelarDomicilio.BackColor = System.Drawing.Color.White
        Me.btnCancelarDomicilio.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnCancelarDomicilio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelarDomicilio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelarDomicilio.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelarDomicilio.ForeColor = System.Drawing.Color.Black
        Me.btnCancelarDomicilio.Location = New System.Drawing.Point(430, 10)
        Me.btnCancelarDomicilio.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelarDomicilio.Name = "btnCancelarDomicilio"
        Me.btnCancelarDomicilio.Size = New System.Drawing.Size(105, 25)
        Me.btnCancelarDomicilio.TabIndex = 551
        Me.btnCancelarDomicilio.Text = "Ocultar>>>>"
        Me.btnCancelarDomicilio.UseVisualStyleBackColor = False
        '
        'CboMetodoPago
        '
        Me.CboMetodoPago.BackColor = System.Drawing.Color.LightCyan
        Me.CboMetodoPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMetodoPago.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboMetodoPago.FormattingEnabled = True
        Me.CboMetodoPago.Location = New System.Drawing.Point(107, 123)
        Me.CboMetodoPago.Margin = New System.Windows.Forms.Padding(4)
        Me.CboMetodoPago.MaxLength = 4
        Me.CboMetodoPago.Name = "CboMetodoPago"
        Me.CboMetodoPago.Size = New System.Drawing.Size(279, 25)
        Me.CboMetodoPago.TabIndex = 5
        '
        'tabE
        '
        Me.tabE.Controls.Add(Me.Tab1)
        Me.tabE.Controls.Add(Me.Tab2)
        Me.tabE.Location = New System.Drawing.Point(546, 43)
        Me.tabE.Margin = New System.Windows.Forms.Padding(4)
        Me.tabE.Name = "tabE"
        Me.tabE.SelectedIndex = 0
        Me.tabE.Size = New System.Drawing.Size(688, 194)
        Me.tabE.TabIndex = 563
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.cboUsoCfdi)
        Me.Tab1.Controls.Add(Me.Label23)
        Me.Tab1.Controls.Add(Me.Label37)
        Me.Tab1.Controls.Add(Me.TxtSaldoCliente)
        Me.Tab1.Controls.Add(Me.CboMoneda)
        Me.Tab1.Controls.Add(Me.Label31)
        Me.Tab1.Controls.Add(Me.TxtLimiteCreditoCliente)
        Me.Tab1.Controls.Add(Me.Label29)
        Me.Tab1.Controls.Add(Me.cboSucursal)
        Me.Tab1.Controls.Add(Me.Label28)
        Me.Tab1.Controls.Add(Me.Label30)
        Me.Tab1.Controls.Add(Me.CmbTipoVenta)
        Me.Tab1.Controls.Add(Me.txtTipoCambio)
        Me.Tab1.Controls.Add(Me.txtPlazo)
        Me.Tab1.Controls.Add(Me.txtSaldoDisponible)
        Me.Tab1.Controls.Add(Me.Label38)
        Me.Tab1.Controls.Add(Me.Label27)
        Me.Tab1.Controls.Add(Me.Label40)
        Me.Tab1.Location = New System.Drawing.Point(4, 26)
        Me.Tab1.Margin = New System.Windows.Forms.Padding(4)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Windows.Forms.Padding(4)
        Me.Tab1.Size = New System.Drawing.Size(680, 164)
        Me.Tab1.TabIndex = 0
        Me.Tab1.Text = "General"
        Me.Tab1.UseVisualStyleBackColor = True
        '
        'cboUsoCfdi
        '
        Me.cboUsoCfdi.BackColor = System.Drawing.Color.LightCyan
        Me.cboUsoCfdi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUsoCfdi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboUsoCfdi.FormattingEnabled = True
        Me.cboUsoCfdi.Location = New System.Drawing.Point(98, 44)
        Me.cboUsoCfdi.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUsoCfdi.MaxLength = 4
        Me.cboUsoCfdi.Name = "cboUsoCfdi"
        Me.cboUsoCfdi.Size = New System.Drawing.Size(396, 25)
        Me.cboUsoCfdi.TabIndex = 554
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Green
        Me.Label23.Location = New System.Drawing.Point(41, 110)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(104, 17)
        Me.Label23.TabIndex = 528
        Me.Label23.Text = "Limite Credito"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label37.Location = New System.Drawing.Point(7, 46)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(76, 17)
        Me.Label37.TabIndex = 553
        Me.Label37.Text = "♦Uso CFDI "
        '
        'TxtSaldoCliente
        '
        Me.TxtSaldoCliente.BackColor = System.Drawing.Color.Maroon
        Me.TxtSaldoCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoCliente.ForeColor = System.Drawing.Color.White
        Me.TxtSaldoCliente.Location = New System.Drawing.Point(179, 130)
        Me.TxtSaldoCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSaldoCliente.Name = "TxtSaldoCliente"
        Me.TxtSaldoCliente.ReadOnly = True
        Me.TxtSaldoCliente.Size = New System.Drawing.Size(172, 24)
        Me.TxtSaldoCliente.TabIndex = 486
        Me.TxtSaldoCliente.TabStop = False
        Me.TxtSaldoCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CboMoneda
        '
        Me.CboMoneda.BackColor = System.Drawing.Color.LightCyan
        Me.CboMoneda.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMoneda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboMoneda.FormattingEnabled = True
        Me.CboMoneda.Location = New System.Drawing.Point(98, 73)
        Me.CboMoneda.Margin = New System.Windows.Forms.Padding(4)
        Me.CboMoneda.MaxLength = 4
        Me.CboMoneda.Name = "CboMoneda"
        Me.CboMoneda.Size = New System.Drawing.Size(240, 25)
        Me.CboMoneda.TabIndex = 12
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Green
        Me.Label31.Location = New System.Drawing.Point(217, -2)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(70, 17)
        Me.Label31.TabIndex = 495
        Me.Label31.Text = "Tipo Vta "
        '
        'TxtLimiteCreditoCliente
        '
        Me.TxtLimiteCreditoCliente.BackColor = System.Drawing.Color.Khaki
        Me.TxtLimiteCreditoCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLimiteCreditoCliente.Location = New System.Drawing.Point(2, 130)
        Me.TxtLimiteCreditoCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtLimiteCreditoCliente.Name = "TxtLimiteCreditoCliente"
        Me.TxtLimiteCreditoCliente.ReadOnly = True
        Me.TxtLimiteCreditoCliente.Size = New System.Drawing.Size(172, 24)
        Me.TxtLimiteCreditoCliente.TabIndex = 527
        Me.TxtLimiteCreditoCliente.TabStop = False
        Me.TxtLimiteCreditoCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label29.Location = New System.Drawing.Point(8, 75)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(67, 17)
        Me.Label29.TabIndex = 536
        Me.Label29.Text = "♦Moneda "
        '
        'cboSucursal
        '
        Me.cboSucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSucursal.FormattingEnabled = True
        Me.cboSucursal.Location = New System.Drawing.Point(7, 14)
        Me.cboSucursal.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSucursal.MaxLength = 4
        Me.cboSucursal.Name = "cboSucursal"
        Me.cboSucursal.Size = New System.Drawing.Size(172, 25)
        Me.cboSucursal.TabIndex = 10
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Green
        Me.Label28.Location = New System.Drawing.Point(379, -2)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(44, 17)
        Me.Label28.TabIndex = 495
        Me.Label28.Text = "Plazo"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Green
        Me.Label30.Location = New System.Drawing.Point(347, 78)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(65, 17)
        Me.Label30.TabIndex = 537
        Me.Label30.Text = "Tipo C  :"
        '
        'CmbTipoVenta
        '
        Me.CmbTipoVenta.BackColor = System.Drawing.Color.White
        Me.CmbTipoVenta.Enabled = False
        Me.CmbTipoVenta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTipoVenta.FormattingEnabled = True
        Me.CmbTipoVenta.Items.AddRange(New Object() {"CONTADO", "CREDITO"})
        Me.CmbTipoVenta.Location = New System.Drawing.Point(199, 14)
        Me.CmbTipoVenta.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbTipoVenta.MaxLength = 4
        Me.CmbTipoVenta.Name = "CmbTipoVenta"
        Me.CmbTipoVenta.Size = New System.Drawing.Size(140, 25)
        Me.CmbTipoVenta.TabIndex = 11
        '
        'txtTipoCambio
        '
        Me.txtTipoCambio.BackColor = System.Drawing.Color.White
        Me.txtTipoCambio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoCambio.Location = New System.Drawing.Point(418, 75)
        Me.txtTipoCambio.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTipoCambio.Name = "txtTipoCambio"
        Me.txtTipoCambio.Size = New System.Drawing.Size(79, 24)
        Me.txtTipoCambio.TabIndex = 13
        Me.txtTipoCambio.TabStop = False
        Me.txtTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPlazo
        '
        Me.txtPlazo.BackColor = System.Drawing.Color.White
        Me.txtPlazo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlazo.Location = New System.Drawing.Point(365, 14)
        Me.txtPlazo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPlazo.Name = "txtPlazo"
        Me.txtPlazo.Size = New System.Drawing.Size(79, 24)
        Me.txtPlazo.TabIndex = 14
        Me.txtPlazo.TabStop = False
        Me.txtPlazo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSaldoDisponible
        '
        Me.txtSaldoDisponible.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.txtSaldoDisponible.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoDisponible.Location = New System.Drawing.Point(354, 132)
        Me.txtSaldoDisponible.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSaldoDisponible.Name = "txtSaldoDisponible"
        Me.txtSaldoDisponible.ReadOnly = True
        Me.txtSaldoDisponible.Size = New System.Drawing.Size(172, 24)
        Me.txtSaldoDisponible.TabIndex = 541
        Me.txtSaldoDisponible.TabStop = False
        Me.txtSaldoDisponible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Green
        Me.Label38.Location = New System.Drawing.Point(217, 112)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(93, 17)
        Me.Label38.TabIndex = 542
        Me.Label38.Text = "Saldo Actual"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Green
        Me.Label27.Location = New System.Drawing.Point(40, -2)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(74, 17)
        Me.Label27.TabIndex = 534
        Me.Label27.Text = "Sucursal  "
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Green
        Me.Label40.Location = New System.Drawing.Point(379, 110)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(120, 17)
        Me.Label40.TabIndex = 487
        Me.Label40.Text = "Saldo Disponible"
        '
        'Tab2
        '
        Me.Tab2.Controls.Add(Me.listCfdiRelacionados)
        Me.Tab2.Controls.Add(Me.btnAdd)
        Me.Tab2.Controls.Add(Me.Label76)
        Me.Tab2.Controls.Add(Me.btnDel)
        Me.Tab2.Controls.Add(Me.cboTipoRelacionCFDI)
        Me.Tab2.Location = New System.Drawing.Point(4, 26)
        Me.Tab2.Margin = New System.Windows.Forms.Padding(4)
        Me.Tab2.Name = "Tab2"
        Me.Tab2.Padding = New System.Windows.Forms.Padding(4)
        Me.Tab2.Size = New System.Drawing.Size(680, 164)
        Me.Tab2.TabIndex = 1
        Me.Tab2.Text = "CFDI Relacionados"
        Me.Tab2.UseVisualStyleBackColor = True
        '
        'listCfdiRelacionados
        '
        Me.listCfdiRelacionados.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.listCfdiRelacionados.ForeColor = System.Drawing.Color.RoyalBlue
        Me.listCfdiRelacionados.FormattingEnabled = True
        Me.listCfdiRelacionados.ItemHeight = 17
        Me.listCfdiRelacionados.Location = New System.Drawing.Point(8, 50)
        Me.listCfdiRelacionados.Margin = New System.Windows.Forms.Padding(4)
        Me.listCfdiRelacionados.Name = "listCfdiRelacionados"
        Me.listCfdiRelacionados.Size = New System.Drawing.Size(383, 2)
        Me.listCfdiRelacionados.TabIndex = 562
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me.btnAdd.ForeColor = System.Drawing.Color.Blue
        Me.btnAdd.Location = New System.Drawing.Point(400, 50)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(99, 34)
        Me.btnAdd.TabIndex = 557
        Me.btnAdd.Text = "+ Agregar"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label76.Location = New System.Drawing.Point(8, 20)
        Me.Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label76.Size = New System.Drawing.Size(129, 17)
        Me.Label76.TabIndex = 561
        Me.Label76.Text = "♦Tipo Relacion CFDI"
        '
        'btnDel
        '
        Me.btnDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDel.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me.btnDel.ForeColor = System.Drawing.Color.Red
        Me.btnDel.Location = New System.Drawing.Point(400, 102)
        Me.btnDel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(99, 30)
        Me.btnDel.TabIndex = 558
        Me.btnDel.Text = "- Eliminar"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'cboTipoRelacionCFDI
        '
        Me.cboTipoRelacionCFDI.BackColor = System.Drawing.Color.LightCyan
        Me.cboTipoRelacionCFDI.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoRelacionCFDI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboTipoRelacionCFDI.FormattingEnabled = True
        Me.cboTipoRelacionCFDI.Location = New System.Drawing.Point(153, 14)
        Me.cboTipoRelacionCFDI.Margin = New System.Windows.Forms.Padding(4)
        Me.cboTipoRelacionCFDI.Name = "cboTipoRelacionCFDI"
        Me.cboTipoRelacionCFDI.Size = New System.Drawing.Size(344, 25)
        Me.cboTipoRelacionCFDI.TabIndex = 560
        '
        'DpFecha
        '
        Me.DpFecha.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFecha.Location = New System.Drawing.Point(1317, 54)
        Me.DpFecha.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFecha.Name = "DpFecha"
        Me.DpFecha.Size = New System.Drawing.Size(159, 24)
        Me.DpFecha.TabIndex = 15
        '
        'txtObservaciones
        '
        Me.txtObservaciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtObservaciones.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservaciones.Location = New System.Drawing.Point(121, 178)
        Me.txtObservaciones.Margin = New System.Windows.Forms.Padding(4)
        Me.txtObservaciones.MaxLength = 300
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(415, 24)
        Me.txtObservaciones.TabIndex = 552
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Green
        Me.Label61.Location = New System.Drawing.Point(3, 183)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label61.Size = New System.Drawing.Size(108, 17)
        Me.Label61.TabIndex = 551
        Me.Label61.Text = "Observaciones"
        '
        'BtnDomicilioF
        '
        Me.BtnDomicilioF.BackColor = System.Drawing.Color.LightGray
        Me.BtnDomicilioF.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnDomicilioF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnDomicilioF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDomicilioF.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDomicilioF.ForeColor = System.Drawing.Color.Black
        Me.BtnDomicilioF.Location = New System.Drawing.Point(413, 14)
        Me.BtnDomicilioF.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDomicilioF.Name = "BtnDomicilioF"
        Me.BtnDomicilioF.Size = New System.Drawing.Size(124, 25)
        Me.BtnDomicilioF.TabIndex = 549
        Me.BtnDomicilioF.Text = "Domicilio..."
        Me.BtnDomicilioF.UseVisualStyleBackColor = False
        '
        'TxtConcepto
        '
        Me.TxtConcepto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtConcepto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtConcepto.Location = New System.Drawing.Point(107, 71)
        Me.TxtConcepto.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtConcepto.MaxLength = 100
        Me.TxtConcepto.Name = "TxtConcepto"
        Me.TxtConcepto.Size = New System.Drawing.Size(432, 24)
        Me.TxtConcepto.TabIndex = 4
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Green
        Me.Label39.Location = New System.Drawing.Point(4, 155)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(76, 17)
        Me.Label39.TabIndex = 546
        Me.Label39.Text = "Vendedor"
        '
        'CboVendedor
        '
        Me.CboVendedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboVendedor.FormattingEnabled = True
        Me.CboVendedor.Location = New System.Drawing.Point(107, 150)
        Me.CboVendedor.Margin = New System.Windows.Forms.Padding(4)
        Me.CboVendedor.MaxLength = 4
        Me.CboVendedor.Name = "CboVendedor"
        Me.CboVendedor.Size = New System.Drawing.Size(432, 25)
        Me.CboVendedor.TabIndex = 9
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label33.Location = New System.Drawing.Point(3, 103)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(93, 17)
        Me.Label33.TabIndex = 471
        Me.Label33.Text = "♦Forma  Pago"
        '
        'txtOC
        '
        Me.txtOC.BackColor = System.Drawing.Color.White
        Me.txtOC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOC.Location = New System.Drawing.Point(123, 206)
        Me.txtOC.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOC.MaxLength = 25
        Me.txtOC.Name = "txtOC"
        Me.txtOC.Size = New System.Drawing.Size(156, 24)
        Me.txtOC.TabIndex = 548
        Me.txtOC.TabStop = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Green
        Me.Label36.Location = New System.Drawing.Point(4, 76)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(75, 17)
        Me.Label36.TabIndex = 539
        Me.Label36.Text = "Concepto"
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
        Me.btnCtaBancaria.Location = New System.Drawing.Point(504, 122)
        Me.btnCtaBancaria.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCtaBancaria.Name = "btnCtaBancaria"
        Me.btnCtaBancaria.Size = New System.Drawing.Size(34, 28)
        Me.btnCtaBancaria.TabIndex = 8
        Me.btnCtaBancaria.Text = " Articulo (Enter)"
        Me.btnCtaBancaria.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCtaBancaria.UseVisualStyleBackColor = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Green
        Me.Label41.Location = New System.Drawing.Point(3, 210)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(114, 17)
        Me.Label41.TabIndex = 547
        Me.Label41.Text = "Orden Compra "
        '
        'txtCtaBancaria
        '
        Me.txtCtaBancaria.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCtaBancaria.Enabled = False
        Me.txtCtaBancaria.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCtaBancaria.Location = New System.Drawing.Point(388, 123)
        Me.txtCtaBancaria.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCtaBancaria.Name = "txtCtaBancaria"
        Me.txtCtaBancaria.ReadOnly = True
        Me.txtCtaBancaria.Size = New System.Drawing.Size(112, 24)
        Me.txtCtaBancaria.TabIndex = 7
        Me.txtCtaBancaria.TabStop = False
        Me.txtCtaBancaria.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Green
        Me.Label32.Location = New System.Drawing.Point(388, 101)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(130, 17)
        Me.Label32.TabIndex = 497
        Me.Label32.Text = "Cuenta Bancaria :"
        '
        'CboFormaPago
        '
        Me.CboFormaPago.BackColor = System.Drawing.Color.LightCyan
        Me.CboFormaPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboFormaPago.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboFormaPago.FormattingEnabled = True
        Me.CboFormaPago.Location = New System.Drawing.Point(107, 98)
        Me.CboFormaPago.Margin = New System.Windows.Forms.Padding(4)
        Me.CboFormaPago.Name = "CboFormaPago"
        Me.CboFormaPago.Size = New System.Drawing.Size(279, 25)
        Me.CboFormaPago.TabIndex = 6
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label26.Location = New System.Drawing.Point(4, 126)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(96, 17)
        Me.Label26.TabIndex = 493
        Me.Label26.Text = "♦Metodo Pago"
        '
        'txtSerie
        '
        Me.txtSerie.BackColor = System.Drawing.Color.Azure
        Me.txtSerie.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSerie.Enabled = False
        Me.txtSerie.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.txtSerie.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSerie.Location = New System.Drawing.Point(1301, 31)
        Me.txtSerie.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.ReadOnly = True
        Me.txtSerie.Size = New System.Drawing.Size(59, 21)
        Me.txtSerie.TabIndex = 533
        Me.txtSerie.TabStop = False
        Me.txtSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEstatusCliente
        '
        Me.txtEstatusCliente.BackColor = System.Drawing.Color.White
        Me.txtEstatusCliente.Enabled = False
        Me.txtEstatusCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstatusCliente.Location = New System.Drawing.Point(407, 14)
        Me.txtEstatusCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEstatusCliente.Name = "txtEstatusCliente"
        Me.txtEstatusCliente.ReadOnly = True
        Me.txtEstatusCliente.Size = New System.Drawing.Size(132, 24)
        Me.txtEstatusCliente.TabIndex = 2
        Me.txtEstatusCliente.TabStop = False
        Me.txtEstatusCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtEstatusCliente.Visible = False
        '
        'txtFolio
        '
        Me.txtFolio.BackColor = System.Drawing.Color.Azure
        Me.txtFolio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFolio.Enabled = False
        Me.txtFolio.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.txtFolio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFolio.Location = New System.Drawing.Point(1367, 30)
        Me.txtFolio.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFolio.Name = "txtFolio"
        Me.txtFolio.ReadOnly = True
        Me.txtFolio.Size = New System.Drawing.Size(108, 21)
        Me.txtFolio.TabIndex = 531
        Me.txtFolio.TabStop = False
        Me.txtFolio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMovimiento
        '
        Me.txtMovimiento.BackColor = System.Drawing.Color.White
        Me.txtMovimiento.Enabled = False
        Me.txtMovimiento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMovimiento.Location = New System.Drawing.Point(1320, 10)
        Me.txtMovimiento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMovimiento.Name = "txtMovimiento"
        Me.txtMovimiento.ReadOnly = True
        Me.txtMovimiento.Size = New System.Drawing.Size(156, 24)
        Me.txtMovimiento.TabIndex = 529
        Me.txtMovimiento.TabStop = False
        Me.txtMovimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMovimiento.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Green
        Me.Label25.Location = New System.Drawing.Point(1234, 78)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(50, 17)
        Me.Label25.TabIndex = 499
        Me.Label25.Text = "Vence"
        '
        'txtFechaVence
        '
        Me.txtFechaVence.BackColor = System.Drawing.Color.White
        Me.txtFechaVence.Enabled = False
        Me.txtFechaVence.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFechaVence.Location = New System.Drawing.Point(1317, 78)
        Me.txtFechaVence.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFechaVence.Name = "txtFechaVence"
        Me.txtFechaVence.ReadOnly = True
        Me.txtFechaVence.Size = New System.Drawing.Size(164, 24)
        Me.txtFechaVence.TabIndex = 498
        Me.txtFechaVence.TabStop = False
        Me.txtFechaVence.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label21.Location = New System.Drawing.Point(220, 20)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(49, 17)
        Me.Label21.TabIndex = 480
        Me.Label21.Text = "♦RFC :"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Green
        Me.Label34.Location = New System.Drawing.Point(1232, 210)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(56, 17)
        Me.Label34.TabIndex = 105
        Me.Label34.Text = "$ Total"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Green
        Me.Label20.Location = New System.Drawing.Point(4, 50)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(68, 17)
        Me.Label20.TabIndex = 479
        Me.Label20.Text = "Nombre "
        '
        'txtTotImporte
        '
        Me.txtTotImporte.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotImporte.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotImporte.Location = New System.Drawing.Point(1320, 210)
        Me.txtTotImporte.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotImporte.Name = "txtTotImporte"
        Me.txtTotImporte.ReadOnly = True
        Me.txtTotImporte.Size = New System.Drawing.Size(161, 24)
        Me.txtTotImporte.TabIndex = 32
        Me.txtTotImporte.TabStop = False
        Me.txtTotImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Green
        Me.Label43.Location = New System.Drawing.Point(1232, 187)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(53, 17)
        Me.Label43.TabIndex = 103
        Me.Label43.Text = "$ Desc"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Green
        Me.Label19.Location = New System.Drawing.Point(5, 18)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(59, 17)
        Me.Label19.TabIndex = 478
        Me.Label19.Text = "Cliente "
        '
        'txtTotDescuentos
        '
        Me.txtTotDescuentos.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotDescuentos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDescuentos.Location = New System.Drawing.Point(1320, 183)
        Me.txtTotDescuentos.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotDescuentos.Name = "txtTotDescuentos"
        Me.txtTotDescuentos.ReadOnly = True
        Me.txtTotDescuentos.Size = New System.Drawing.Size(162, 24)
        Me.txtTotDescuentos.TabIndex = 31
        Me.txtTotDescuentos.TabStop = False
        Me.txtTotDescuentos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtRfcCliente
        '
        Me.TxtRfcCliente.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.TxtRfcCliente.Enabled = False
        Me.TxtRfcCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRfcCliente.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtRfcCliente.Location = New System.Drawing.Point(281, 14)
        Me.TxtRfcCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtRfcCliente.Name = "TxtRfcCliente"
        Me.TxtRfcCliente.ReadOnly = True
        Me.TxtRfcCliente.Size = New System.Drawing.Size(132, 24)
        Me.TxtRfcCliente.TabIndex = 109
        Me.TxtRfcCliente.TabStop = False
        Me.TxtRfcCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Green
        Me.Label44.Location = New System.Drawing.Point(1232, 158)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(44, 17)
        Me.Label44.TabIndex = 101
        Me.Label44.Text = "$ Iva"
        '
        'TxtNombreCliente
        '
        Me.TxtNombreCliente.BackColor = System.Drawing.Color.White
        Me.TxtNombreCliente.Enabled = False
        Me.TxtNombreCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreCliente.Location = New System.Drawing.Point(107, 44)
        Me.TxtNombreCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtNombreCliente.Name = "TxtNombreCliente"
        Me.TxtNombreCliente.ReadOnly = True
        Me.TxtNombreCliente.Size = New System.Drawing.Size(432, 24)
        Me.TxtNombreCliente.TabIndex = 3
        Me.TxtNombreCliente.TabStop = False
        '
        'TxtTotImpIva
        '
        Me.TxtTotImpIva.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtTotImpIva.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotImpIva.Location = New System.Drawing.Point(1320, 156)
        Me.TxtTotImpIva.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtTotImpIva.Name = "TxtTotImpIva"
        Me.TxtTotImpIva.ReadOnly = True
        Me.TxtTotImpIva.Size = New System.Drawing.Size(162, 24)
        Me.TxtTotImpIva.TabIndex = 30
        Me.TxtTotImpIva.TabStop = False
        Me.TxtTotImpIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.BtnBuscarCliente.Location = New System.Drawing.Point(184, 12)
        Me.BtnBuscarCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBuscarCliente.Name = "BtnBuscarCliente"
        Me.BtnBuscarCliente.Size = New System.Drawing.Size(34, 28)
        Me.BtnBuscarCliente.TabIndex = 1
        Me.BtnBuscarCliente.Text = " Articulo (Enter)"
        Me.BtnBuscarCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBuscarCliente.UseVisualStyleBackColor = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Green
        Me.Label45.Location = New System.Drawing.Point(1232, 137)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(80, 17)
        Me.Label45.TabIndex = 99
        Me.Label45.Text = "$ Subtotal"
        '
        'TxtCliente
        '
        Me.TxtCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCliente.Location = New System.Drawing.Point(107, 14)
        Me.TxtCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtCliente.MaxLength = 6
        Me.TxtCliente.Name = "TxtCliente"
        Me.TxtCliente.Size = New System.Drawing.Size(72, 24)
        Me.TxtCliente.TabIndex = 0
        Me.TxtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtTotSubTotal
        '
        Me.TxtTotSubTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtTotSubTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotSubTotal.Location = New System.Drawing.Point(1320, 130)
        Me.TxtTotSubTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtTotSubTotal.Name = "TxtTotSubTotal"
        Me.TxtTotSubTotal.ReadOnly = True
        Me.TxtTotSubTotal.Size = New System.Drawing.Size(162, 24)
        Me.TxtTotSubTotal.TabIndex = 29
        Me.TxtTotSubTotal.TabStop = False
        Me.TxtTotSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Green
        Me.Label46.Location = New System.Drawing.Point(1234, 106)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(69, 17)
        Me.Label46.TabIndex = 97
        Me.Label46.Text = "Art /Ren"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Green
        Me.Label9.Location = New System.Drawing.Point(1234, 53)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(52, 17)
        Me.Label9.TabIndex = 103
        Me.Label9.Text = "Fecha "
        '
        'TxtTotRenglones
        '
        Me.TxtTotRenglones.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtTotRenglones.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotRenglones.Location = New System.Drawing.Point(1320, 103)
        Me.TxtTotRenglones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtTotRenglones.Name = "TxtTotRenglones"
        Me.TxtTotRenglones.ReadOnly = True
        Me.TxtTotRenglones.Size = New System.Drawing.Size(56, 24)
        Me.TxtTotRenglones.TabIndex = 27
        Me.TxtTotRenglones.TabStop = False
        Me.TxtTotRenglones.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtTotArticulos
        '
        Me.TxtTotArticulos.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtTotArticulos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotArticulos.Location = New System.Drawing.Point(1385, 103)
        Me.TxtTotArticulos.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtTotArticulos.Name = "TxtTotArticulos"
        Me.TxtTotArticulos.ReadOnly = True
        Me.TxtTotArticulos.Size = New System.Drawing.Size(75, 24)
        Me.TxtTotArticulos.TabIndex = 28
        Me.TxtTotArticulos.TabStop = False
        Me.TxtTotArticulos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tabDetalle
        '
        Me.tabDetalle.Controls.Add(Me.tabRefacciones)
        Me.tabDetalle.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tabDetalle.Location = New System.Drawing.Point(4, 410)
        Me.tabDetalle.Margin = New System.Windows.Forms.Padding(4)
        Me.tabDetalle.Name = "tabDetalle"
        Me.tabDetalle.SelectedIndex = 0
        Me.tabDetalle.Size = New System.Drawing.Size(1693, 217)
        Me.tabDetalle.TabIndex = 553
        '
        'tabRefacciones
        '
        Me.tabRefacciones.BackColor = System.Drawing.Color.LightCyan
        Me.tabRefacciones.Controls.Add(Me.Label65)
        Me.tabRefacciones.Controls.Add(Me.Label78)
        Me.tabRefacciones.Controls.Add(Me.Label70)
        Me.tabRefacciones.Controls.Add(Me.Label67)
        Me.tabRefacciones.Controls.Add(Me.Label68)
        Me.tabRefacciones.Controls.Add(Me.Label69)
        Me.tabRefacciones.Controls.Add(Me.Label66)
        Me.tabRefacciones.Controls.Add(Me.CboTasaImpArt)
        Me.tabRefacciones.Controls.Add(Me.Label74)
        Me.tabRefacciones.Controls.Add(Me.txtMarca)
        Me.tabRefacciones.Controls.Add(Me.CboUnidadVta)
        Me.tabRefacciones.Controls.Add(Me.Label73)
        Me.tabRefacciones.Controls.Add(Me.txtCveProdServ)
        Me.tabRefacciones.Controls.Add(Me.txtCantidad)
        Me.tabRefacciones.Controls.Add(Me.Label72)
        Me.tabRefacciones.Controls.Add(Me.CboImpuestoArt)
        Me.tabRefacciones.Controls.Add(Me.Label71)
        Me.tabRefacciones.Controls.Add(Me.TxtCosto)
        Me.tabRefacciones.Controls.Add(Me.txtCostoMax)
        Me.tabRefacciones.Controls.Add(Me.txtCostoMin)
        Me.tabRefacciones.Controls.Add(Me.cboEmpleado)
        Me.tabRefacciones.Controls.Add(Me.txt_PorcSobrePedido)
        Me.tabRefacciones.Controls.Add(Me.CboTipoFletePedido)
        Me.tabRefacciones.Controls.Add(Me.Label52)
        Me.tabRefacciones.Controls.Add(Me.Label49)
        Me.tabRefacciones.Controls.Add(Me.Label50)
        Me.tabRefacciones.Controls.Add(Me.Label51)
        Me.tabRefacciones.Controls.Add(Me.txtFamilia)
        Me.tabRefacciones.Controls.Add(Me.txtDepto)
        Me.tabRefacciones.Controls.Add(Me.lblEmpleado)
        Me.tabRefacciones.Controls.Add(Me.txtDivision)
        Me.tabRefacciones.Controls.Add(Me.txtPrecioLista)
        Me.tabRefacciones.Controls.Add(Me.txtPedida)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.tabRefacciones.Controls.Add(Me.BtnBuscarArticulo)
        Me.tabRefacciones.Controls.Add(Me.CboTipoFactorArt)
        Me.tabRefacciones.Controls.Add(Me.Label10)
        Me.tabRefacciones.Controls.Add(Me.Label11)
        Me.tabRefacciones.Controls.Add(Me.Label12)
        Me.tabRefacciones.Controls.Add(Me.Label13)
        Me.tabRefacciones.Controls.Add(Me.Label15)
        Me.tabRefacciones.Controls.Add(Me.Label16)
        Me.tabRefacciones.Controls.Add(Me.Label17)
        Me.tabRefacciones.Controls.Add(Me.Label18)
        Me.tabRefacciones.Controls.Add(Me.Label22)
        Me.tabRefacciones.Controls.Add(Me.Label3)
        Me.tabRefacciones.Controls.Add(Me.Label35)
        Me.tabRefacciones.Controls.Add(Me.Label42)
        Me.tabRefacciones.Controls.Add(Me.Label7)
        Me.tabRefacciones.Controls.Add(Me.TxtCodigoArticulo)
        Me.tabRefacciones.Controls.Add(Me.TxtDescuento)
        Me.tabRefacciones.Controls.Add(Me.TxtExistencia)
        Me.tabRefacciones.Controls.Add(Me.TxtImpIva)
        Me.tabRefacciones.Controls.Add(Me.TxtImporte)
        Me.tabRefacciones.Controls.Add(Me.TxtNombreArticulo)
        Me.tabRefacciones.Controls.Add(Me.TxtPrecio)
        Me.tabRefacciones.Controls.Add(Me.TxtSubTotal)
        Me.tabRefacciones.Controls.Add(Me.chkSobrePedido)
        Me.tabRefacciones.Controls.Add(Me.cmdAgregaaArt)
        Me.tabRefacciones.Controls.Add(Me.cmdQuitarArt)
        Me.tabRefacciones.Controls.Add(Me.txtDisponible)
        Me.tabRefacciones.Controls.Add(Me.txtInventariable)
        Me.tabRefacciones.Controls.Add(Me.txtPorcDescuento)
        Me.tabRefacciones.Location = New System.Drawing.Point(4, 26)
        Me.tabRefacciones.Name = "tabRefacciones"
        Me.tabRefacciones.Size = New System.Drawing.Size(1685, 187)
        Me.tabRefacciones.TabIndex = 0
        Me.tabRefacciones.Text = "Refacciones"
        '
        'BtnBuscarArticulo
        '
        Me.BtnBuscarArticulo.Location = New System.Drawing.Point(180, 18)
        Me.BtnBuscarArticulo.Name = "BtnBuscarArticulo"
        Me.BtnBuscarArticulo.Size = New System.Drawing.Size(36, 26)
        Me.BtnBuscarArticulo.TabIndex = 0
        Me.BtnBuscarArticulo.Text = "..."
        '
        'CboImpuestoArt
        '
        Me.CboImpuestoArt.Location = New System.Drawing.Point(738, 92)
        Me.CboImpuestoArt.Name = "CboImpuestoArt"
        Me.CboImpuestoArt.Size = New System.Drawing.Size(102, 25)
        Me.CboImpuestoArt.TabIndex = 1
        '
        'CboTasaImpArt
        '
        Me.CboTasaImpArt.Location = New System.Drawing.Point(738, 148)
        Me.CboTasaImpArt.Name = "CboTasaImpArt"
        Me.CboTasaImpArt.Size = New System.Drawing.Size(86, 25)
        Me.CboTasaImpArt.TabIndex = 3
        '
        'CboTipoFactorArt
        '
        Me.CboTipoFactorArt.Location = New System.Drawing.Point(738, 120)
        Me.CboTipoFactorArt.Name = "CboTipoFactorArt"
        Me.CboTipoFactorArt.Size = New System.Drawing.Size(102, 25)
        Me.CboTipoFactorArt.TabIndex = 5
        '
        'CboTipoFletePedido
        '
        Me.CboTipoFletePedido.Location = New System.Drawing.Point(1050, 18)
        Me.CboTipoFletePedido.Name = "CboTipoFletePedido"
        Me.CboTipoFletePedido.Size = New System.Drawing.Size(138, 25)
        Me.CboTipoFletePedido.TabIndex = 7
        '
        'CboUnidadVta
        '
        Me.CboUnidadVta.Location = New System.Drawing.Point(508, 48)
        Me.CboUnidadVta.Name = "CboUnidadVta"
        Me.CboUnidadVta.Size = New System.Drawing.Size(102, 25)
        Me.CboUnidadVta.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(1161, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Importe $"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(1125, 144)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Sub Total Art $"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(1160, 91)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Imp IVA $"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(1144, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Descuento $"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(648, 124)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "Tipo Factor"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(680, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Precio"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(11, 2)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Articulo"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(451, 114)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "Pedidos"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(443, 88)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "Cantidad"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(436, 164)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Existencia"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(436, 141)
        Me.Label35.Name = "Label35"
        Me.Label35.TabIndex = 19
        Me.Label35.Text = "Disponible"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(439, 50)
        Me.Label42.Name = "Label42"
        Me.Label42.TabIndex = 20
        Me.Label42.Text = "Unid/Vta"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Location = New System.Drawing.Point(240, 114)
        Me.Label49.Name = "Label49"
        Me.Label49.TabIndex = 21
        Me.Label49.Text = "Familia"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Location = New System.Drawing.Point(136, 114)
        Me.Label50.Name = "Label50"
        Me.Label50.TabIndex = 22
        Me.Label50.Text = "Depto"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Location = New System.Drawing.Point(35, 114)
        Me.Label51.Name = "Label51"
        Me.Label51.TabIndex = 23
        Me.Label51.Text = "Division"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(856, 48)
        Me.Label52.Name = "Label52"
        Me.Label52.TabIndex = 24
        Me.Label52.Text = "% Extra S/Precio"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Location = New System.Drawing.Point(512, 2)
        Me.Label65.Name = "Label65"
        Me.Label65.TabIndex = 25
        Me.Label65.Text = "Ticket Dscto"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Location = New System.Drawing.Point(1164, 118)
        Me.Label66.Name = "Label66"
        Me.Label66.TabIndex = 26
        Me.Label66.Text = "Imp Ret $"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Location = New System.Drawing.Point(889, 152)
        Me.Label67.Name = "Label67"
        Me.Label67.TabIndex = 27
        Me.Label67.Text = "Tasa"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Location = New System.Drawing.Point(860, 96)
        Me.Label68.Name = "Label68"
        Me.Label68.TabIndex = 28
        Me.Label68.Text = "Impuesto"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Location = New System.Drawing.Point(850, 124)
        Me.Label69.Name = "Label69"
        Me.Label69.TabIndex = 29
        Me.Label69.Text = "Tipo Factor"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(680, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "% Dscto"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Location = New System.Drawing.Point(709, 70)
        Me.Label70.Name = "Label70"
        Me.Label70.TabIndex = 31
        Me.Label70.Text = "Impuesto Trasladado"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Location = New System.Drawing.Point(661, 96)
        Me.Label71.Name = "Label71"
        Me.Label71.TabIndex = 32
        Me.Label71.Text = "Impuesto"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Location = New System.Drawing.Point(690, 152)
        Me.Label72.Name = "Label72"
        Me.Label72.TabIndex = 33
        Me.Label72.Text = "Tasa"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Location = New System.Drawing.Point(221, 20)
        Me.Label73.Name = "Label73"
        Me.Label73.TabIndex = 34
        Me.Label73.Text = "CveProdServ"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Location = New System.Drawing.Point(347, 114)
        Me.Label74.Name = "Label74"
        Me.Label74.TabIndex = 35
        Me.Label74.Text = "Marca"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Location = New System.Drawing.Point(916, 72)
        Me.Label78.Name = "Label78"
        Me.Label78.TabIndex = 36
        Me.Label78.Text = "Impuesto Retenido"
        '
        'TxtCodigoArticulo
        '
        Me.TxtCodigoArticulo.Location = New System.Drawing.Point(13, 18)
        Me.TxtCodigoArticulo.Name = "TxtCodigoArticulo"
        Me.TxtCodigoArticulo.Size = New System.Drawing.Size(169, 24)
        Me.TxtCodigoArticulo.TabIndex = 38
        Me.TxtCodigoArticulo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TxtCodigoArticulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'TxtCosto
        '
        Me.TxtCosto.Location = New System.Drawing.Point(0, 0)
        Me.TxtCosto.Name = "TxtCosto"
        Me.TxtCosto.Size = New System.Drawing.Size(84, 24)
        Me.TxtCosto.TabIndex = 39
        Me.TxtCosto.ReadOnly = True
        Me.TxtCosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCosto.Visible = False
        '
        'TxtDescuento
        '
        Me.TxtDescuento.Location = New System.Drawing.Point(1245, 64)
        Me.TxtDescuento.Name = "TxtDescuento"
        Me.TxtDescuento.Size = New System.Drawing.Size(132, 24)
        Me.TxtDescuento.TabIndex = 40
        Me.TxtDescuento.ReadOnly = True
        Me.TxtDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtDescuento.BackColor = System.Drawing.Color.Moccasin
        '
        'TxtExistencia
        '
        Me.TxtExistencia.Location = New System.Drawing.Point(508, 159)
        Me.TxtExistencia.Name = "TxtExistencia"
        Me.TxtExistencia.Size = New System.Drawing.Size(63, 24)
        Me.TxtExistencia.TabIndex = 41
        Me.TxtExistencia.ReadOnly = True
        Me.TxtExistencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtExistencia.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'TxtImpIva
        '
        Me.TxtImpIva.Location = New System.Drawing.Point(1245, 91)
        Me.TxtImpIva.Name = "TxtImpIva"
        Me.TxtImpIva.Size = New System.Drawing.Size(132, 24)
        Me.TxtImpIva.TabIndex = 42
        Me.TxtImpIva.ReadOnly = True
        Me.TxtImpIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtImpIva.BackColor = System.Drawing.Color.Moccasin
        '
        'TxtImporte
        '
        Me.TxtImporte.Location = New System.Drawing.Point(1245, 38)
        Me.TxtImporte.Name = "TxtImporte"
        Me.TxtImporte.Size = New System.Drawing.Size(132, 24)
        Me.TxtImporte.TabIndex = 43
        Me.TxtImporte.ReadOnly = True
        Me.TxtImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtImporte.BackColor = System.Drawing.Color.Moccasin
        '
        'TxtNombreArticulo
        '
        Me.TxtNombreArticulo.Location = New System.Drawing.Point(9, 43)
        Me.TxtNombreArticulo.Name = "TxtNombreArticulo"
        Me.TxtNombreArticulo.Size = New System.Drawing.Size(417, 63)
        Me.TxtNombreArticulo.TabIndex = 44
        Me.TxtNombreArticulo.Multiline = True
        Me.TxtNombreArticulo.ReadOnly = True
        Me.TxtNombreArticulo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TxtNombreArticulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'TxtPrecio
        '
        Me.TxtPrecio.Location = New System.Drawing.Point(738, 20)
        Me.TxtPrecio.Name = "TxtPrecio"
        Me.TxtPrecio.Size = New System.Drawing.Size(103, 24)
        Me.TxtPrecio.TabIndex = 45
        Me.TxtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtPrecio.BackColor = System.Drawing.Color.Khaki
        '
        'TxtSubTotal
        '
        Me.TxtSubTotal.Location = New System.Drawing.Point(1245, 144)
        Me.TxtSubTotal.Name = "TxtSubTotal"
        Me.TxtSubTotal.Size = New System.Drawing.Size(132, 24)
        Me.TxtSubTotal.TabIndex = 46
        Me.TxtSubTotal.ReadOnly = True
        Me.TxtSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtSubTotal.BackColor = System.Drawing.Color.Moccasin
        '
        'cboEmpleado
        '
        Me.cboEmpleado.Location = New System.Drawing.Point(1040, 174)
        Me.cboEmpleado.Name = "cboEmpleado"
        Me.cboEmpleado.Size = New System.Drawing.Size(138, 25)
        Me.cboEmpleado.TabIndex = 47
        '
        'chkSobrePedido
        '
        Me.chkSobrePedido.Location = New System.Drawing.Point(933, 20)
        Me.chkSobrePedido.Name = "chkSobrePedido"
        Me.chkSobrePedido.Size = New System.Drawing.Size(111, 21)
        Me.chkSobrePedido.TabIndex = 48
        Me.chkSobrePedido.Text = "Sobre Pedido"
        '
        'cmdAgregaaArt
        '
        Me.cmdAgregaaArt.Location = New System.Drawing.Point(1186, 4)
        Me.cmdAgregaaArt.Name = "cmdAgregaaArt"
        Me.cmdAgregaaArt.Size = New System.Drawing.Size(94, 30)
        Me.cmdAgregaaArt.TabIndex = 49
        Me.cmdAgregaaArt.Text = "Agregar"
        Me.cmdAgregaaArt.BackColor = System.Drawing.Color.LightGreen
        '
        'cmdQuitarArt
        '
        Me.cmdQuitarArt.Location = New System.Drawing.Point(1284, 4)
        Me.cmdQuitarArt.Name = "cmdQuitarArt"
        Me.cmdQuitarArt.Size = New System.Drawing.Size(94, 30)
        Me.cmdQuitarArt.TabIndex = 50
        Me.cmdQuitarArt.Text = "Eliminar"
        '
        'lblEmpleado
        '
        Me.lblEmpleado.AutoSize = True
        Me.lblEmpleado.BackColor = System.Drawing.Color.Transparent
        Me.lblEmpleado.Location = New System.Drawing.Point(1040, 158)
        Me.lblEmpleado.Name = "lblEmpleado"
        Me.lblEmpleado.TabIndex = 51
        Me.lblEmpleado.Text = "Empleado"
        '
        'txtCantidad
        '
        Me.txtCantidad.Location = New System.Drawing.Point(508, 80)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(63, 24)
        Me.txtCantidad.TabIndex = 52
        Me.txtCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCantidad.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'txtCostoMax
        '
        Me.txtCostoMax.Location = New System.Drawing.Point(0, 0)
        Me.txtCostoMax.Name = "txtCostoMax"
        Me.txtCostoMax.Size = New System.Drawing.Size(84, 24)
        Me.txtCostoMax.TabIndex = 53
        Me.txtCostoMax.ReadOnly = True
        Me.txtCostoMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCostoMax.Visible = False
        '
        'txtCostoMin
        '
        Me.txtCostoMin.Location = New System.Drawing.Point(0, 0)
        Me.txtCostoMin.Name = "txtCostoMin"
        Me.txtCostoMin.Size = New System.Drawing.Size(84, 24)
        Me.txtCostoMin.TabIndex = 54
        Me.txtCostoMin.ReadOnly = True
        Me.txtCostoMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCostoMin.Visible = False
        '
        'txtCveProdServ
        '
        Me.txtCveProdServ.Location = New System.Drawing.Point(323, 18)
        Me.txtCveProdServ.Name = "txtCveProdServ"
        Me.txtCveProdServ.Size = New System.Drawing.Size(105, 24)
        Me.txtCveProdServ.TabIndex = 55
        Me.txtCveProdServ.ReadOnly = True
        Me.txtCveProdServ.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtCveProdServ.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'txtDepto
        '
        Me.txtDepto.Location = New System.Drawing.Point(112, 130)
        Me.txtDepto.Name = "txtDepto"
        Me.txtDepto.Size = New System.Drawing.Size(104, 25)
        Me.txtDepto.TabIndex = 56
        Me.txtDepto.ReadOnly = True
        Me.txtDepto.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtDepto.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'txtDisponible
        '
        Me.txtDisponible.Location = New System.Drawing.Point(508, 132)
        Me.txtDisponible.Name = "txtDisponible"
        Me.txtDisponible.Size = New System.Drawing.Size(63, 24)
        Me.txtDisponible.TabIndex = 57
        Me.txtDisponible.ReadOnly = True
        Me.txtDisponible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDivision
        '
        Me.txtDivision.Location = New System.Drawing.Point(8, 130)
        Me.txtDivision.Name = "txtDivision"
        Me.txtDivision.Size = New System.Drawing.Size(104, 25)
        Me.txtDivision.TabIndex = 58
        Me.txtDivision.ReadOnly = True
        Me.txtDivision.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtDivision.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'txtFamilia
        '
        Me.txtFamilia.Location = New System.Drawing.Point(216, 130)
        Me.txtFamilia.Name = "txtFamilia"
        Me.txtFamilia.Size = New System.Drawing.Size(104, 25)
        Me.txtFamilia.TabIndex = 59
        Me.txtFamilia.ReadOnly = True
        Me.txtFamilia.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFamilia.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'txtInventariable
        '
        Me.txtInventariable.Location = New System.Drawing.Point(0, 0)
        Me.txtInventariable.Name = "txtInventariable"
        Me.txtInventariable.Size = New System.Drawing.Size(40, 24)
        Me.txtInventariable.TabIndex = 60
        Me.txtInventariable.ReadOnly = True
        Me.txtInventariable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtInventariable.Visible = False
        '
        'txtMarca
        '
        Me.txtMarca.Location = New System.Drawing.Point(323, 130)
        Me.txtMarca.Name = "txtMarca"
        Me.txtMarca.Size = New System.Drawing.Size(104, 25)
        Me.txtMarca.TabIndex = 61
        Me.txtMarca.ReadOnly = True
        Me.txtMarca.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtMarca.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'txtPedida
        '
        Me.txtPedida.Location = New System.Drawing.Point(508, 106)
        Me.txtPedida.Name = "txtPedida"
        Me.txtPedida.Size = New System.Drawing.Size(63, 24)
        Me.txtPedida.TabIndex = 62
        Me.txtPedida.ReadOnly = True
        Me.txtPedida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPedida.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'txtPorcDescuento
        '
        Me.txtPorcDescuento.Location = New System.Drawing.Point(780, 45)
        Me.txtPorcDescuento.Name = "txtPorcDescuento"
        Me.txtPorcDescuento.Size = New System.Drawing.Size(63, 24)
        Me.txtPorcDescuento.TabIndex = 63
        Me.txtPorcDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPorcDescuento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'txtPrecioLista
        '
        Me.txtPrecioLista.Location = New System.Drawing.Point(850, 20)
        Me.txtPrecioLista.Name = "txtPrecioLista"
        Me.txtPrecioLista.Size = New System.Drawing.Size(84, 24)
        Me.txtPrecioLista.TabIndex = 65
        Me.txtPrecioLista.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrecioLista.BackColor = System.Drawing.Color.Khaki
        '
        'txt_PorcSobrePedido
        '
        Me.txt_PorcSobrePedido.Location = New System.Drawing.Point(972, 44)
        Me.txt_PorcSobrePedido.Name = "txt_PorcSobrePedido"
        Me.txt_PorcSobrePedido.Size = New System.Drawing.Size(63, 24)
        Me.txt_PorcSobrePedido.TabIndex = 69
        Me.txt_PorcSobrePedido.ReadOnly = True
        Me.txt_PorcSobrePedido.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_PorcSobrePedido.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'frmSGE
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1709, 734)
        Me.Controls.Add(Me.SSTab)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "frmSGE"
        Me.Text = "Pedidos SGE"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgQR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridArti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameAcciones.ResumeLayout(False)
        Me.SSTab.ResumeLayout(False)
        Me.TabConsulta.ResumeLayout(False)
        Me.FrameConsultas.ResumeLayout(False)
        Me.TabCaptura.ResumeLayout(False)
        Me.FrameVenta.ResumeLayout(False)
        Me.gBoxDomicilio.ResumeLayout(False)
        Me.tabE.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.Tab2.ResumeLayout(False)
        Me.tabDetalle.ResumeLayout(False)
        Me.tabRefacciones.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    ' The controls of frmSGE that frmRemisiones does not have.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.ColAutorizoCliente = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.BtnExportarAExcel = New System.Windows.Forms.Button()
        Me.txtServicio = New System.Windows.Forms.TextBox()
        Me.cmdEnviarEmailVendedor = New System.Windows.Forms.Button()
        Me.cmdRegenerarTXT = New System.Windows.Forms.Button()
        Me.lblTipoDocto = New System.Windows.Forms.Label()
        Me.CmbEstadocli = New System.Windows.Forms.ComboBox()
        Me.CboPaisCli = New System.Windows.Forms.ComboBox()
        Me.tabServiciosTaller = New System.Windows.Forms.TabPage()
        Me.CboTipoMaquinaria = New System.Windows.Forms.ComboBox()
        Me.CboMarca = New System.Windows.Forms.ComboBox()
        Me.CboModelo = New System.Windows.Forms.ComboBox()
        Me.cboServicio = New System.Windows.Forms.ComboBox()
        '
        'ColAutorizoCliente
        '
        Me.ColAutorizoCliente.HeaderText = "Autorizado"
        Me.ColAutorizoCliente.Name = "ColAutorizoCliente"
        Me.ColAutorizoCliente.Width = 90
        '
        'BtnExportarAExcel
        '
        Me.FrameConsultas.Controls.Add(Me.BtnExportarAExcel)
        Me.BtnExportarAExcel.Location = New System.Drawing.Point(1099, 123)
        Me.BtnExportarAExcel.Name = "BtnExportarAExcel"
        Me.BtnExportarAExcel.Size = New System.Drawing.Size(137, 55)
        Me.BtnExportarAExcel.Text = "&Exportar Excel"
        '
        'txtServicio
        '
        Me.FrameConsultas.Controls.Add(Me.txtServicio)
        Me.txtServicio.Location = New System.Drawing.Point(740, 170)
        Me.txtServicio.Name = "txtServicio"
        Me.txtServicio.Size = New System.Drawing.Size(169, 24)
        '
        'cmdEnviarEmailVendedor
        '
        Me.FrameAcciones.Controls.Add(Me.cmdEnviarEmailVendedor)
        Me.cmdEnviarEmailVendedor.Location = New System.Drawing.Point(582, 14)
        Me.cmdEnviarEmailVendedor.Name = "cmdEnviarEmailVendedor"
        Me.cmdEnviarEmailVendedor.Size = New System.Drawing.Size(149, 55)
        Me.cmdEnviarEmailVendedor.Text = "Email a Vendedor"
        '
        'cmdRegenerarTXT
        '
        Me.FrameAcciones.Controls.Add(Me.cmdRegenerarTXT)
        Me.cmdRegenerarTXT.Location = New System.Drawing.Point(1350, 14)
        Me.cmdRegenerarTXT.Name = "cmdRegenerarTXT"
        Me.cmdRegenerarTXT.Size = New System.Drawing.Size(126, 55)
        Me.cmdRegenerarTXT.Text = "Regenerar TXT"
        '
        'lblTipoDocto
        '
        Me.FrameVenta.Controls.Add(Me.lblTipoDocto)
        Me.lblTipoDocto.AutoSize = True
        Me.lblTipoDocto.Location = New System.Drawing.Point(1234, 14)
        Me.lblTipoDocto.Name = "lblTipoDocto"
        '
        'CmbEstadocli
        '
        Me.gBoxDomicilio.Controls.Add(Me.CmbEstadocli)
        Me.CmbEstadocli.Location = New System.Drawing.Point(249, 146)
        Me.CmbEstadocli.Name = "CmbEstadocli"
        Me.CmbEstadocli.Size = New System.Drawing.Size(170, 25)
        '
        'CboPaisCli
        '
        Me.gBoxDomicilio.Controls.Add(Me.CboPaisCli)
        Me.CboPaisCli.Location = New System.Drawing.Point(427, 146)
        Me.CboPaisCli.Name = "CboPaisCli"
        Me.CboPaisCli.Size = New System.Drawing.Size(105, 25)
        '
        'tabServiciosTaller
        '
        Me.tabDetalle.Controls.Add(Me.tabServiciosTaller)
        Me.tabServiciosTaller.Controls.Add(Me.CboTipoMaquinaria)
        Me.tabServiciosTaller.Controls.Add(Me.CboMarca)
        Me.tabServiciosTaller.Controls.Add(Me.CboModelo)
        Me.tabServiciosTaller.Controls.Add(Me.cboServicio)
        Me.tabServiciosTaller.Location = New System.Drawing.Point(4, 26)
        Me.tabServiciosTaller.Name = "tabServiciosTaller"
        Me.tabServiciosTaller.Size = New System.Drawing.Size(1685, 187)
        Me.tabServiciosTaller.Text = "Servicios Taller"
        Me.CboTipoMaquinaria.Location = New System.Drawing.Point(13, 18)
        Me.CboTipoMaquinaria.Name = "CboTipoMaquinaria"
        Me.CboTipoMaquinaria.Size = New System.Drawing.Size(250, 25)
        Me.CboMarca.Location = New System.Drawing.Point(13, 48)
        Me.CboMarca.Name = "CboMarca"
        Me.CboMarca.Size = New System.Drawing.Size(250, 25)
        Me.CboModelo.Location = New System.Drawing.Point(13, 78)
        Me.CboModelo.Name = "CboModelo"
        Me.CboModelo.Size = New System.Drawing.Size(250, 25)
        Me.cboServicio.Location = New System.Drawing.Point(13, 108)
        Me.cboServicio.Name = "cboServicio"
        Me.cboServicio.Size = New System.Drawing.Size(250, 25)
    End Sub

End Class
