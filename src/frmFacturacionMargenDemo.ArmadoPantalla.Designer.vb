Partial Class frmFacturacionMargenDemo
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim clrAmarillo As System.Drawing.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Dim clrGris As System.Drawing.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Dim clrMargen As System.Drawing.Color = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.TabPrincipal = New System.Windows.Forms.TabControl()
        Me.TabConsulta = New System.Windows.Forms.TabPage()
        Me.TabCaptura = New System.Windows.Forms.TabPage()
        Me.FrameVenta = New System.Windows.Forms.GroupBox()
        Me.tabE = New System.Windows.Forms.TabControl()
        Me.Tab1 = New System.Windows.Forms.TabPage()
        Me.Tab2 = New System.Windows.Forms.TabPage()
        Me.GridArti = New System.Windows.Forms.DataGridView()
        Me.tabDetalle = New System.Windows.Forms.TabControl()
        Me.tabRefacciones = New System.Windows.Forms.TabPage()
        Me.gbMargen = New System.Windows.Forms.GroupBox()
        Me.gbPolitica = New System.Windows.Forms.GroupBox()
        Me.pnlDemo = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'TabPrincipal
        '
        Me.TabPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.TabPrincipal.Size = New System.Drawing.Size(1709, 698)
        Me.TabPrincipal.SelectedIndex = 1
        Me.TabPrincipal.Font = New System.Drawing.Font("Tahoma", 8.25!)
        '
        'TabConsulta
        '
        Me.TabConsulta.Text = "Consulta"
        Me.TabConsulta.UseVisualStyleBackColor = True
        '
        'TabCaptura
        '
        Me.TabCaptura.Text = "Captura de Informacion"
        Me.TabCaptura.UseVisualStyleBackColor = True
        '
        'TabPrincipal.Controls
        '
        Me.TabPrincipal.Controls.Add(Me.TabConsulta)
        Me.TabPrincipal.Controls.Add(Me.TabCaptura)
        '
        'lblConsultaNota
        '
        Me.lblConsultaNota = NewLb("La pestaña de consulta no forma parte de esta demo: requiere conexión a SQL." & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "El cambio de precio, descuento y margen vive en «Captura de Informacion».", 24, 24, 0, Nothing, False)
        Me.lblConsultaNota.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblConsultaNota.ForeColor = System.Drawing.Color.DimGray
        '
        'TabConsulta.Controls
        '
        Me.TabConsulta.Controls.Add(Me.lblConsultaNota)
        '
        'FrameVenta
        '
        Me.FrameVenta.Location = New System.Drawing.Point(4, 4)
        Me.FrameVenta.Size = New System.Drawing.Size(1693, 238)
        Me.FrameVenta.BackColor = System.Drawing.Color.White
        Me.FrameVenta.Text = ""
        '
        'Label19 (Cliente)
        '
        Me.Label19 = NewLb("Cliente", 5, 18, 0, Nothing, False)
        Me.TxtCliente = NewTb(107, 14, 72, 24, clrAmarillo, True, System.Windows.Forms.HorizontalAlignment.Left)
        Me.BtnBuscarCliente = NewBt("...", 184, 12, 34, 28, Nothing)
        Me.Label21 = NewLb("RFC :", 220, 20, 0, System.Drawing.Color.RoyalBlue, False)
        Me.TxtRfcCliente = NewTb(281, 14, 132, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Left)
        Me.BtnDomicilioF = NewBt("Domicilio...", 413, 14, 124, 25, Nothing)
        Me.Label63 = NewLb("Regimen Fiscal", 549, 12, 0, System.Drawing.Color.RoyalBlue, False)
        Me.txtc_RegimenFiscal = NewTb(659, 12, 67, 19, clrGris, True, System.Windows.Forms.HorizontalAlignment.Left)
        Me.txtRegimenFiscal = NewTb(725, 12, 504, 19, clrGris, True, System.Windows.Forms.HorizontalAlignment.Left)
        '
        'Nombre y Concepto
        '
        Me.Label20 = NewLb("Nombre", 4, 50, 0, Nothing, False)
        Me.TxtNombreCliente = NewTb(107, 44, 432, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Left)
        Me.Label36 = NewLb("Concepto", 4, 76, 0, Nothing, False)
        Me.TxtConcepto = NewTb(107, 71, 432, 24, clrAmarillo, True, System.Windows.Forms.HorizontalAlignment.Left)
        '
        'Forma / Cuenta / Metodo
        '
        Me.Label33 = NewLb("Forma  Pago", 3, 103, 0, System.Drawing.Color.RoyalBlue, False)
        Me.CboFormaPago = NewCb(107, 98, 279, 25, "99 - Por definir")
        Me.Label32 = NewLb("Cuenta Bancaria :", 388, 101, 0, Nothing, False)
        Me.txtCtaBancaria = NewTb(388, 123, 112, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Left)
        Me.btnCtaBancaria = NewBt("...", 504, 122, 34, 28, Nothing)
        Me.Label26 = NewLb("Metodo Pago", 4, 126, 0, System.Drawing.Color.RoyalBlue, False)
        Me.CboMetodoPago = NewCb(107, 123, 279, 25, "PPD - Pago en parcialidades")
        '
        'Vendedor / Obs / Oc
        '
        Me.Label39 = NewLb("Vendedor", 4, 155, 0, Nothing, False)
        Me.CboVendedor = NewCb(107, 150, 432, 25, VENDEDOR)
        Me.Label61 = NewLb("Observaciones", 3, 183, 0, Nothing, False)
        Me.txtObservaciones = NewTb(121, 178, 415, 24, clrAmarillo, False, System.Windows.Forms.HorizontalAlignment.Left)
        Me.Label41 = NewLb("Orden Compra", 3, 210, 0, Nothing, False)
        Me.txtOC = NewTb(123, 206, 156, 24, clrAmarillo, False, System.Windows.Forms.HorizontalAlignment.Left)
        '
        'Derecha: serie/folio, fechas, desglose
        '
        Me.cboTipoDocumento = NewCb(1291, 0, 192, 32, "FACTURA")
        Me.cboTipoDocumento.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtSerie = NewTb(1301, 31, 59, 21, clrGris, True, System.Windows.Forms.HorizontalAlignment.Center)
        Me.txtFolio = NewTb(1367, 30, 108, 21, clrGris, True, System.Windows.Forms.HorizontalAlignment.Center)
        '
        'Label9 (Fecha)
        '
        Me.Label9 = NewLb("Fecha", 1234, 53, 0, Nothing, False)
        Me.DpFecha = New System.Windows.Forms.DateTimePicker()
        Me.DpFecha.Location = New System.Drawing.Point(1317, 54)
        Me.DpFecha.Size = New System.Drawing.Size(159, 24)
        Me.DpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DpFecha.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label25 = NewLb("Vence", 1234, 78, 0, Nothing, False)
        Me.txtFechaVence = NewTb(1317, 78, 164, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Left)
        Me.Label46 = NewLb("Art /Ren", 1234, 106, 0, Nothing, False)
        Me.TxtTotRenglones = NewTb(1320, 103, 56, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Center)
        Me.TxtTotArticulos = NewTb(1385, 103, 75, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Center)
        Me.Label45 = NewLb("$ Subtotal", 1232, 137, 0, Nothing, False)
        Me.TxtTotSubTotal = NewTb(1320, 130, 162, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.Label44 = NewLb("$ Iva", 1232, 158, 0, Nothing, False)
        Me.TxtTotImpIva = NewTb(1320, 156, 162, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.Label43 = NewLb("$ Desc", 1232, 187, 0, Nothing, False)
        Me.txtTotDescuentos = NewTb(1320, 183, 162, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.Label34 = NewLb("$ Total", 1232, 210, 0, Nothing, False)
        Me.txtTotImporte = NewTb(1320, 210, 161, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.txtTotImporte.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'Tabs General / CFDI Relacionados
        '
        Me.tabE.Location = New System.Drawing.Point(546, 43)
        Me.tabE.Size = New System.Drawing.Size(688, 194)
        Me.tabE.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Tab1.Text = "General"
        Me.Tab1.UseVisualStyleBackColor = True
        Me.Tab2.Text = "CFDI Relacionados"
        Me.Tab2.UseVisualStyleBackColor = True
        Me.tabE.Controls.Add(Me.Tab1)
        Me.tabE.Controls.Add(Me.Tab2)
        '
        'Sucursal / TipoVta / Plazo
        '
        Me.Label27 = NewLb("Sucursal", 40, 2, 0, System.Drawing.Color.Empty, True)
        Me.cboSucursal = NewCb(7, 18, 172, 25, "GUADALAJARA")
        Me.Label31 = NewLb("Tipo Vta", 217, 2, 0, System.Drawing.Color.Empty, True)
        Me.CmbTipoVenta = NewCb(199, 18, 140, 25, "CREDITO")
        Me.Label28 = NewLb("Plazo", 379, 2, 0, System.Drawing.Color.Empty, True)
        Me.txtPlazo = NewTb(365, 18, 79, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Center)
        '
        'Uso CFDI / Moneda / Tipo C
        '
        Me.Label37 = NewLb("Uso CFDI", 7, 50, 0, System.Drawing.Color.RoyalBlue, False)
        Me.cboUsoCfdi = NewCb(98, 48, 396, 25, "G01 - Adquisición de mercancías")
        Me.Label29 = NewLb("Moneda", 8, 79, 0, System.Drawing.Color.RoyalBlue, False)
        Me.CboMoneda = NewCb(98, 77, 240, 25, "PESOS MEXICANOS")
        Me.Label30 = NewLb("Tipo C  :", 347, 82, 0, Nothing, False)
        Me.txtTipoCambio = NewTb(418, 79, 79, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Right)
        '
        'Limite / Saldos
        '
        Me.Label23 = NewLb("Limite Credito", 41, 114, 0, Nothing, False)
        Me.TxtLimiteCreditoCliente = NewTb(2, 134, 172, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.Label38 = NewLb("Saldo Actual", 217, 116, 0, Nothing, False)
        Me.TxtSaldoCliente = NewTb(179, 134, 172, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.Label40 = NewLb("Saldo Disponible", 379, 114, 0, Nothing, False)
        Me.txtSaldoDisponible = NewTb(354, 136, 172, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Right)
        '
        'Tab1.Controls
        '
        Me.Tab1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label27, Me.cboSucursal, Me.Label31, Me.CmbTipoVenta, Me.Label28, Me.txtPlazo, Me.Label37, Me.cboUsoCfdi, Me.Label29, Me.CboMoneda, Me.Label30, Me.txtTipoCambio, Me.Label23, Me.TxtLimiteCreditoCliente, Me.Label38, Me.TxtSaldoCliente, Me.Label40, Me.txtSaldoDisponible})
        '
        'FrameVenta.Controls (final)
        '
        Me.FrameVenta.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label19, Me.TxtCliente, Me.BtnBuscarCliente, Me.Label21, Me.TxtRfcCliente, Me.BtnDomicilioF, Me.Label63, Me.txtc_RegimenFiscal, Me.txtRegimenFiscal, Me.Label20, Me.TxtNombreCliente, Me.Label36, Me.TxtConcepto, Me.Label33, Me.CboFormaPago, Me.Label32, Me.txtCtaBancaria, Me.btnCtaBancaria, Me.Label26, Me.CboMetodoPago, Me.Label39, Me.CboVendedor, Me.Label61, Me.txtObservaciones, Me.Label41, Me.txtOC, Me.cboTipoDocumento, Me.txtSerie, Me.txtFolio, Me.Label9, Me.DpFecha, Me.Label25, Me.txtFechaVence, Me.Label46, Me.TxtTotRenglones, Me.TxtTotArticulos, Me.Label45, Me.TxtTotSubTotal, Me.Label44, Me.TxtTotImpIva, Me.Label43, Me.txtTotDescuentos, Me.Label34, Me.txtTotImporte, Me.tabE})
        '
        'Columnas del grid
        '
        Dim clrFiscal As System.Drawing.Color = System.Drawing.Color.LightCyan
        Me.CodigoArticulo = NewCol("CodigoArticulo", "Articulo", 84, System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft, Nothing, "")
        Me.Descripcion = NewCol("Descripcion", "Descripcion", 160, System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft, Nothing, "")
        Me.Cantidad = NewCol("Cantidad", "Cantidad", 70, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, System.Drawing.Color.Empty, "N2")
        Me.ColDisponible = NewCol("ColDisponible", "Disponible", 80, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, System.Drawing.Color.Empty, "N2")
        Me.ColPendiente = NewCol("ColPendiente", "BackOrder", 78, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, System.Drawing.Color.Empty, "N2")
        Me.UnidadVta = NewCol("UnidadVta", "UnidadVta", 80, System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter, Nothing, "")
        Me.PrecioLista = NewCol("PrecioLista", "PrecioLista", 88, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, clrMargen, "N2")
        Me.PrecioVta = NewCol("PrecioVta", "Precio_Uni", 88, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, System.Drawing.Color.Empty, "N2")
        Me.PorcDscto = NewCol("PorcDscto", "%Dto", 52, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, System.Drawing.Color.Empty, "N1")
        Me.Dscto = NewCol("Dscto", "Descuento", 84, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, System.Drawing.Color.Empty, "N2")
        Me.iva = NewCol("iva", "Iva", 40, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, Nothing, "")
        Me.ImpIVA = NewCol("ImpIVA", "Importe IVA", 84, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, System.Drawing.Color.Empty, "N2")
        Me.Importe = NewCol("Importe", "Importe", 88, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, System.Drawing.Color.Empty, "N2")
        Me.ColCosto = NewCol("ColCosto", "Costo", 80, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, clrMargen, "N2")
        Me.ColMargen = NewCol("ColMargen", "Margen", 66, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, clrMargen, "")
        Me.ColAutoriza = NewCol("ColAutoriza", "Autoriza", 118, System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft, clrMargen, "")
        Me.ret = NewCol("ret", "%Ret", 48, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, System.Drawing.Color.Empty, "N1")
        Me.impRet = NewCol("impRet", "Imp Retencion", 88, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, System.Drawing.Color.Empty, "N2")
        Me.subtotal = NewCol("subtotal", "Subtotal", 88, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, System.Drawing.Color.Empty, "N2")
        Me.Colc_ClaveProdServ = NewCol("Colc_ClaveProdServ", "c_ClaveProdServ", 110, System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter, clrFiscal, "")
        Me.Colc_ClaveUnidad = NewCol("Colc_ClaveUnidad", "c_ClaveUnidad", 98, System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter, clrFiscal, "")
        Me.Colc_Impuesto = NewCol("Colc_Impuesto", "c_Impuesto", 80, System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter, clrFiscal, "")
        Me.Colc_TipoFactor = NewCol("Colc_TipoFactor", "c_TipoFactor", 88, System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter, clrFiscal, "")
        Me.Colc_Tasa = NewCol("Colc_Tasa", "c_Tasa", 66, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, clrFiscal, "")
        '
        'GridArti
        '
        Me.GridArti.Location = New System.Drawing.Point(4, 242)
        Me.GridArti.Size = New System.Drawing.Size(1693, 139)
        Me.GridArti.AllowUserToAddRows = False
        Me.GridArti.AllowUserToDeleteRows = False
        Me.GridArti.AllowUserToResizeRows = False
        Me.GridArti.RowHeadersVisible = False
        Me.GridArti.MultiSelect = False
        Me.GridArti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridArti.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridArti.BackgroundColor = System.Drawing.Color.White
        Me.GridArti.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GridArti.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GridArti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridArti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodigoArticulo, Me.Descripcion, Me.Cantidad, Me.ColDisponible, Me.ColPendiente, Me.UnidadVta, Me.PrecioLista, Me.PrecioVta, Me.PorcDscto, Me.Dscto, Me.iva, Me.ImpIVA, Me.Importe, Me.ColCosto, Me.ColMargen, Me.ColAutoriza, Me.ret, Me.impRet, Me.subtotal, Me.Colc_ClaveProdServ, Me.Colc_ClaveUnidad, Me.Colc_Impuesto, Me.Colc_TipoFactor, Me.Colc_Tasa})
        '
        'tabDetalle y tabRefacciones
        '
        Me.tabDetalle.Location = New System.Drawing.Point(4, 410)
        Me.tabDetalle.Size = New System.Drawing.Size(1693, 217)
        Me.tabDetalle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tabRefacciones.Text = "Refacciones"
        Me.tabRefacciones.BackColor = System.Drawing.Color.LightCyan
        Me.tabDetalle.Controls.Add(Me.tabRefacciones)
        '
        ' Datos del renglón (Articulo / descripcion / desglose)
        '
        Me.Label17 = NewLb(" Articulo", 11, 2, 0, System.Drawing.Color.Empty, True)
        Me.TxtCodigoArticulo = NewTb(13, 18, 169, 24, clrAmarillo, True, System.Windows.Forms.HorizontalAlignment.Left)
        Me.BtnBuscarArticulo = NewBt("...", 180, 18, 36, 26, Nothing)
        Me.Label73 = NewLb("CveProdServ", 221, 20, 0, System.Drawing.Color.RoyalBlue, False)
        Me.txtCveProdServ = NewTb(323, 18, 105, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Left)
        Me.TxtNombreArticulo = NewTb(9, 43, 417, 63, clrAmarillo, True, System.Windows.Forms.HorizontalAlignment.Left)
        Me.TxtNombreArticulo.Multiline = True
        Me.Label51 = NewLb("Division", 35, 114, 0, Nothing, False)
        Me.Label50 = NewLb("Depto", 136, 114, 0, Nothing, False)
        Me.Label49 = NewLb("Familia", 240, 114, 0, Nothing, False)
        Me.Label74 = NewLb("Marca", 347, 114, 0, Nothing, False)
        Me.txtDivision = NewTb(8, 130, 104, 25, clrGris, True, System.Windows.Forms.HorizontalAlignment.Left)
        Me.txtDepto = NewTb(112, 130, 104, 25, clrGris, True, System.Windows.Forms.HorizontalAlignment.Left)
        Me.txtFamilia = NewTb(216, 130, 104, 25, clrGris, True, System.Windows.Forms.HorizontalAlignment.Left)
        Me.txtMarca = NewTb(323, 130, 104, 25, clrGris, True, System.Windows.Forms.HorizontalAlignment.Left)
        '
        'Ticket Dscto
        '
        Me.Label65 = NewLb("Ticket Dscto", 512, 2, 0, Nothing, False)
        Me.txtTicketDscto = NewTb(508, 16, 113, 24, clrAmarillo, False, System.Windows.Forms.HorizontalAlignment.Left)
        '
        'Unidad / Cantidad / Pedidos / Disponible / Existencia / Transito
        '
        Me.Label42 = NewLb("Unid/Vta", 439, 50, 0, System.Drawing.Color.RoyalBlue, False)
        Me.CboUnidadVta = NewCb(508, 48, 102, 25, "CUBETA")
        Me.Label22 = NewLb("Cantidad", 443, 88, 0, Nothing, False)
        Me.txtCantidad = NewTb(508, 80, 63, 24, clrAmarillo, False, System.Windows.Forms.HorizontalAlignment.Right)
        Me.txtCantidad.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtCantidad.ForeColor = System.Drawing.Color.Blue
        Me.Label18 = NewLb("Pedidos", 451, 114, 0, Nothing, False)
        Me.txtPedida = NewTb(508, 106, 63, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.Label35 = NewLb("Disponible", 436, 141, 0, Nothing, False)
        Me.txtDisponible = NewTb(508, 132, 63, 24, System.Drawing.Color.Empty, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.Transito = NewLb("Transito", 580, 139, 0, Nothing, False)
        Me.Label3 = NewLb("Existencia", 436, 164, 0, Nothing, False)
        Me.TxtExistencia = NewTb(508, 159, 63, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.txt_EnTransito = NewTb(579, 159, 63, 24, clrGris, True, System.Windows.Forms.HorizontalAlignment.Right)
        '
        'Precio / % Dscto
        '
        Me.Label16 = NewLb("Precio", 680, 20, 0, System.Drawing.Color.Empty, True)
        Me.TxtPrecio = NewTb(738, 20, 103, 24, System.Drawing.Color.Khaki, False, System.Windows.Forms.HorizontalAlignment.Right)
        Me.Label7 = NewLb("% Dscto", 680, 50, 0, Nothing, False)
        Me.txtPorcDescuento = NewTb(780, 45, 63, 24, clrAmarillo, False, System.Windows.Forms.HorizontalAlignment.Right)
        Me.Label52 = NewLb("% Extra S/Precio", 856, 48, 0, Nothing, False)
        Me.txt_PorcSobrePedido = NewTb(972, 44, 63, 24, clrAmarillo, True, System.Windows.Forms.HorizontalAlignment.Center)
        Me.txt_PorcSobrePedido.Enabled = False
        Me.txt_PorcSobrePedido.TabStop = False
        '
        'chkSobrePedido / CboTipoFletePedido
        '
        Me.chkSobrePedido = New System.Windows.Forms.CheckBox()
        Me.chkSobrePedido.Text = "Sobre Pedido"
        Me.chkSobrePedido.Location = New System.Drawing.Point(933, 20)
        Me.chkSobrePedido.Size = New System.Drawing.Size(111, 21)
        Me.chkSobrePedido.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkSobrePedido.BackColor = System.Drawing.Color.Transparent
        Me.CboTipoFletePedido = New System.Windows.Forms.ComboBox()
        Me.CboTipoFletePedido.Location = New System.Drawing.Point(1050, 18)
        Me.CboTipoFletePedido.Size = New System.Drawing.Size(138, 25)
        Me.CboTipoFletePedido.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CboTipoFletePedido.BackColor = clrAmarillo
        Me.CboTipoFletePedido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoFletePedido.Items.Add("STOCK / 11-20 DIAS HABILES")
        Me.CboTipoFletePedido.Items.Add("INTER / 6-10 DIAS HABILES")
        Me.CboTipoFletePedido.Items.Add("VOR / 4-5 DIAS HABILES")
        Me.CboTipoFletePedido.SelectedIndex = 0
        Me.CboTipoFletePedido.Enabled = False
        Me.CboTipoFletePedido.Visible = False
        '
        'Impuestos trasladado / retenido
        '
        Me.Label70 = NewLb("Impuesto Trasladado", 709, 70, 0, System.Drawing.Color.DarkBlue, True)
        Me.Label71 = NewLb("Impuesto", 661, 96, 0, System.Drawing.Color.RoyalBlue, False)
        Me.CboImpuestoArt = NewCb(738, 92, 102, 25, "002 IVA")
        Me.Label15 = NewLb("Tipo Factor", 648, 124, 0, System.Drawing.Color.RoyalBlue, False)
        Me.CboTipoFactorArt = NewCb(738, 120, 102, 25, "Tasa")
        Me.Label72 = NewLb("Tasa", 690, 152, 0, System.Drawing.Color.RoyalBlue, False)
        Me.CboTasaImpArt = NewCb(738, 148, 86, 25, "0.160000")
        Me.Label78 = NewLb("Impuesto Retenido", 916, 72, 0, System.Drawing.Color.OrangeRed, True)
        Me.Label68 = NewLb("Impuesto", 860, 96, 0, System.Drawing.Color.RoyalBlue, False)
        Me.CboImpuestoArtR = NewCb(937, 92, 102, 25, "")
        Me.Label69 = NewLb("Tipo Factor", 850, 124, 0, System.Drawing.Color.RoyalBlue, False)
        Me.CboTipoFactorArtR = NewCb(937, 120, 102, 25, "")
        Me.Label67 = NewLb("Tasa", 889, 152, 0, System.Drawing.Color.RoyalBlue, False)
        Me.CboTasaImpArtR = NewCb(937, 148, 86, 25, "")
        '
        'Subtotales del renglón
        '
        Me.Label10 = NewLb("Importe $", 1161, 41, 0, Nothing, False)
        Me.Label10.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TxtImporte = NewTb(1245, 38, 132, 24, System.Drawing.Color.Moccasin, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.Label13 = NewLb("Descuento $", 1144, 64, 0, Nothing, False)
        Me.Label13.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TxtDescuento = NewTb(1245, 64, 132, 24, System.Drawing.Color.Moccasin, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.Label12 = NewLb("Imp IVA $", 1160, 91, 0, Nothing, False)
        Me.Label12.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TxtImpIva = NewTb(1245, 91, 132, 24, System.Drawing.Color.Moccasin, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.Label66 = NewLb("Imp Ret $", 1164, 118, 0, Nothing, False)
        Me.Label66.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.txtRetencion = NewTb(1245, 116, 132, 24, System.Drawing.Color.Moccasin, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.Label11 = NewLb("Sub Total Art $", 1125, 144, 0, Nothing, False)
        Me.Label11.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TxtSubTotal = NewTb(1245, 144, 132, 24, System.Drawing.Color.Moccasin, True, System.Windows.Forms.HorizontalAlignment.Right)
        '
        'Botones agregar/quitar
        '
        Me.cmdAgregaaArt = NewBt("Agregar", 1186, 4, 94, 30, System.Drawing.Color.LightGreen)
        Me.cmdQuitarArt = NewBt("Eliminar", 1284, 4, 94, 30, Nothing)
        '
        'gbMargen  (precios, costo y margen)
        '
        Me.gbMargen.Location = New System.Drawing.Point(1390, 6)
        Me.gbMargen.Size = New System.Drawing.Size(296, 176)
        Me.gbMargen.Text = "Precio de referencia y margen"
        Me.gbMargen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbMargen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.gbMargen.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPL = NewLb("P. Lista", 8, 20, 0, Nothing, False)
        Me.txtPrecioLista = NewTb(68, 17, 84, 20, System.Drawing.Color.Khaki, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lblPE = NewLb("P. Especial", 8, 44, 0, Nothing, False)
        Me.txtPrecioEspecial = NewTb(68, 41, 84, 20, System.Drawing.Color.NavajoWhite, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lblCR = NewLb("Costo ref.", 8, 68, 0, Nothing, False)
        Me.TxtCosto = NewTb(68, 65, 84, 20, clrAmarillo, False, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lblCP = NewLb("Costo prom.", 8, 92, 0, Nothing, False)
        Me.txtCostoProm = NewTb(68, 89, 84, 20, clrGris, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lblOr = NewLb("Origen", 160, 20, 0, System.Drawing.Color.RoyalBlue, False)
        Me.lblOrigen = NewLb("", 160, 38, 128, System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(110, Byte), Integer)), False)
        Me.lblOrigen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblMM = NewLb("Costo min / max", 160, 62, 0, System.Drawing.Color.RoyalBlue, False)
        Me.txtCostoMin = NewTb(160, 80, 62, 20, clrGris, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.txtCostoMax = NewTb(226, 80, 62, 20, clrGris, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lblMg1 = NewLb("Margen", 8, 120, 0, Nothing, False)
        Me.txtMargenResultante = NewTb(62, 117, 66, 20, System.Drawing.Color.White, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.txtMargenResultante.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblUltD = NewLb("Ult. venta cliente", 140, 106, 148, System.Drawing.Color.RoyalBlue, False)
        Me.txtUltPrecioD = NewTb(196, 120, 90, 20, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(224, Byte), Integer)), True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.txtUltPrecioD.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblNivelAutoriza = NewLb("", 8, 145, 278, Nothing, False)
        Me.lblNivelAutoriza.Size = New System.Drawing.Size(278, 20)
        Me.lblNivelAutoriza.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNivelAutoriza.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNivelAutoriza.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblNivelAutoriza.BackColor = System.Drawing.Color.White
        '
        'gbMargen.Controls
        '
        Me.gbMargen.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPL, Me.txtPrecioLista, Me.lblPE, Me.txtPrecioEspecial, Me.lblCR, Me.TxtCosto, Me.lblCP, Me.txtCostoProm, Me.lblOr, Me.lblOrigen, Me.lblMM, Me.txtCostoMin, Me.txtCostoMax, Me.lblMg1, Me.txtMargenResultante, Me.lblUltD, Me.txtUltPrecioD, Me.lblNivelAutoriza})
        '
        'gbPolitica  (precio y politica de venta)
        '
        Me.gbPolitica.Location = New System.Drawing.Point(1390, 6)
        Me.gbPolitica.Size = New System.Drawing.Size(296, 176)
        Me.gbPolitica.Text = "Precio y politica de venta"
        Me.gbPolitica.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbPolitica.ForeColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.gbPolitica.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPolPL = NewLb("P. Lista", 8, 22, 0, Nothing, False)
        Me.txtPolPrecioLista = NewTb(76, 19, 84, 22, System.Drawing.Color.Khaki, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lblPolNv = NewLb("Nivel", 170, 22, 0, System.Drawing.Color.RoyalBlue, False)
        Me.txtNivel = NewTb(212, 19, 74, 22, System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(200, Byte), Integer)), True, System.Windows.Forms.HorizontalAlignment.Center)
        Me.txtNivel.Font = New System.Drawing.Font("Calibri", 10.5!, System.Drawing.FontStyle.Bold)
        Me.lblPolPE = NewLb("P. al cliente", 8, 48, 0, Nothing, False)
        Me.txtPolPrecioEspecial = NewTb(76, 45, 84, 22, System.Drawing.Color.NavajoWhite, True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lblPolOrigen = NewLb("", 170, 48, 118, System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(110, Byte), Integer)), False)
        Me.lblPolOrigen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblPolOr = NewLb("", 0, 0, 0, Nothing, False)
        Me.lblPolOr.Visible = False
        '
        'Precio minimo / descuento maximo del usuario
        '
        Me.lblPolDM = NewLb("Tu limite", 8, 74, 0, Nothing, False)
        Me.txtDsctoMax = NewTb(76, 71, 84, 22, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), True, System.Windows.Forms.HorizontalAlignment.Center)
        Me.txtDsctoMax.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtPrecioMin = NewTb(170, 71, 116, 22, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)), True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.txtPrecioMin.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblPolPM = NewLb("", 0, 0, 0, Nothing, False)
        Me.lblPolPM.Visible = False
        '
        'Ultima venta del cliente
        '
        Me.lblPolUlt = NewLb("Ult. venta", 8, 100, 0, Nothing, False)
        Me.txtUltPrecio = NewTb(76, 97, 84, 22, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(224, Byte), Integer)), True, System.Windows.Forms.HorizontalAlignment.Right)
        Me.txtUltPrecio.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtUltFecha = NewTb(170, 97, 116, 22, System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(224, Byte), Integer)), True, System.Windows.Forms.HorizontalAlignment.Center)
        Me.txtUltFecha.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblUltNota = NewLb("", 8, 122, 278, Nothing, False)
        Me.lblUltNota.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Regular)
        '
        'Semaforo de la politica (precio al cliente)
        '
        Me.lblEstadoPolitica = NewLb("", 8, 140, 280, Nothing, False)
        Me.lblEstadoPolitica.Size = New System.Drawing.Size(280, 22)
        Me.lblEstadoPolitica.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEstadoPolitica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEstadoPolitica.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblEstadoPolitica.BackColor = System.Drawing.Color.White
        '
        'gbPolitica.Controls
        '
        Me.gbPolitica.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPolPL, Me.txtPolPrecioLista, Me.lblPolNv, Me.txtNivel, Me.lblPolPE, Me.txtPolPrecioEspecial, Me.lblPolOrigen, Me.lblPolDM, Me.txtDsctoMax, Me.txtPrecioMin, Me.lblPolUlt, Me.txtUltPrecio, Me.txtUltFecha, Me.lblUltNota, Me.lblEstadoPolitica})
        '
        'tabRefacciones.Controls
        '
        Me.tabRefacciones.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label17, Me.TxtCodigoArticulo, Me.BtnBuscarArticulo, Me.Label73, Me.txtCveProdServ, Me.TxtNombreArticulo, Me.Label51, Me.Label50, Me.Label49, Me.Label74, Me.txtDivision, Me.txtDepto, Me.txtFamilia, Me.txtMarca, Me.Label65, Me.txtTicketDscto, Me.Label42, Me.CboUnidadVta, Me.Label22, Me.txtCantidad, Me.Label18, Me.txtPedida, Me.Label35, Me.txtDisponible, Me.Transito, Me.Label3, Me.TxtExistencia, Me.txt_EnTransito, Me.Label16, Me.TxtPrecio, Me.Label7, Me.txtPorcDescuento, Me.Label52, Me.txt_PorcSobrePedido, Me.chkSobrePedido, Me.CboTipoFletePedido, Me.Label70, Me.Label71, Me.CboImpuestoArt, Me.Label15, Me.CboTipoFactorArt, Me.Label72, Me.CboTasaImpArt, Me.Label78, Me.Label68, Me.CboImpuestoArtR, Me.Label69, Me.CboTipoFactorArtR, Me.Label67, Me.CboTasaImpArtR, Me.Label10, Me.TxtImporte, Me.Label13, Me.TxtDescuento, Me.Label12, Me.TxtImpIva, Me.Label66, Me.txtRetencion, Me.Label11, Me.TxtSubTotal, Me.cmdAgregaaArt, Me.cmdQuitarArt, Me.gbMargen, Me.gbPolitica})
        '
        'TabCaptura.Controls
        '
        Me.TabCaptura.Controls.AddRange(New System.Windows.Forms.Control() {Me.FrameVenta, Me.GridArti, Me.tabDetalle})
        '
        'pnlDemo
        '
        Me.pnlDemo.Location = New System.Drawing.Point(0, 698)
        Me.pnlDemo.Size = New System.Drawing.Size(1709, 36)
        Me.pnlDemo.BackColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.lblLeyenda = NewLb("", 10, 10, 0, Nothing, False)
        Me.lblLeyenda.AutoSize = False
        Me.lblLeyenda.Size = New System.Drawing.Size(860, 17)
        Me.lblLeyenda.AutoEllipsis = True
        Me.lblLeyenda.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblLeyenda.ForeColor = System.Drawing.Color.White
        Me.lblLeyenda.Text = "DEMO · busca un articulo con [...] o teclea su codigo y Enter"
        Me.lblVerComo = New System.Windows.Forms.Label()
        Me.lblVerComo.Text = "Ver como:"
        Me.lblVerComo.Location = New System.Drawing.Point(880, 11)
        Me.lblVerComo.AutoSize = True
        Me.lblVerComo.BackColor = System.Drawing.Color.Transparent
        Me.lblVerComo.ForeColor = System.Drawing.Color.White
        Me.lblVerComo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cboVerComo = New System.Windows.Forms.ComboBox()
        Me.cboVerComo.Location = New System.Drawing.Point(944, 7)
        Me.cboVerComo.Size = New System.Drawing.Size(200, 24)
        Me.cboVerComo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVerComo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cboVerComo.Items.Add("Vendedor (sin costo)")
        Me.cboVerComo.Items.Add("Direccion (costo y margen)")
        Me.cboVerComo.SelectedIndex = 0
        Me.chkVerNuevos = New System.Windows.Forms.CheckBox()
        Me.chkVerNuevos.Text = "Mostrar campos nuevos"
        Me.chkVerNuevos.Location = New System.Drawing.Point(1180, 9)
        Me.chkVerNuevos.Size = New System.Drawing.Size(170, 21)
        Me.chkVerNuevos.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkVerNuevos.ForeColor = System.Drawing.Color.White
        '
        'btnGenerarPDF
        '
        Me.btnGenerarPDF = NewBt("Generar PDF de la factura", 1400, 5, 290, 26, System.Drawing.Color.Gold)
        Me.btnGenerarPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.pnlDemo.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblLeyenda, Me.lblVerComo, Me.cboVerComo, Me.chkVerNuevos, Me.btnGenerarPDF})
        '
        'frmFacturacionMargenDemo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1709, 734)
        Me.Controls.Add(Me.TabPrincipal)
        Me.Controls.Add(Me.pnlDemo)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "frmFacturacionMargenDemo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Facturacion - DEMO Margen y Autorizacion (sin conexion a SQL)"
        Me.AutoScroll = True
        Me.MaximizeBox = False
        Me.NombrarControles()
        Me.ResumeLayout(False)

    End Sub

End Class
