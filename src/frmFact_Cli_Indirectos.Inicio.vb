' Sets up the invoicing form. On Load it formats both grids, fills the sucursal, vendor, employee,
' freight and SAT catalog combos, and builds the empty schemas of the detail, temporary-detail,
' related-CFDI and applications tables. Reset and resetArticulo clear the in-memory detail rows
' and return the header and article-entry fields to their defaults, so CrearDtDetalleArticulos
' must already have run. The Activa/DesActiva pairs switch between the toolbar and the
' Aceptar/Cancela buttons. ActivaControles unlocks fields according to AccionPedidoVenta and
' whether detail rows exist, and resizing stretches the tab and grids to the window height.
Imports lib_q
Imports lib_q.Catalogos

Partial Public Class frmFact_Cli_Indirectos
    Inherits System.Windows.Forms.Form

    'Guarda si el credito segun grupos de credito
    'Para saber cuando ya se han escriotito los saldos del cliente
    'Para controlar si hay precio por excepcion

    Private Sub FormateaGrid()
        ' Centers the identifier, date, count and status columns of the results grid and
        ' right-aligns the money columns so amounts line up. Each name must match an existing
        ' column, because an unknown name returns no column and setting its style then fails.
        Grid.Columns.Item("ColVenta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns.Item("ColCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns.Item("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns.Item("ColRenglones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns.Item("ColSubtotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns.Item("ColDescuento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns.Item("ColPedida").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns.Item("ColImporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns.Item("ColImpIva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns.Item("ColEstatus").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns.Item("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Tints the SAT catalog columns of the article grid light cyan so they stand apart from
        ' the sale values: unit, product/service key, tax, factor type and rate.
        GridArti.Columns.Item("Colc_ClaveUnidad").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns.Item("Colc_ClaveProdServ").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns.Item("Colc_Impuesto").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns.Item("Colc_TipoFactor").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns.Item("Colc_Tasa").DefaultCellStyle.BackColor = Color.LightCyan
        ' The Arial 8.25 font applies to the results grid only; GridArti keeps its own font.
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

    End Sub
    ''' <summary>
    ''' Defines the columns of the four in-memory tables. DataColumnCollection.Add throws
    ''' DuplicateNameException for a name already present, so this must run once per form instance,
    ''' as Load does, and before any Reset clears rows. The detail and temporary tables get the same
    ''' 42 columns with the same names, order and types, so a column added to one belongs in the
    ''' other too.
    ''' </summary>
    Sub CrearDtDetalleArticulos()

        'Se crea un datatable para guardar los detalles del pedido de Venta
        dtDetallePedidoVta.Columns.Add("Movimiento", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("Division", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("Depto", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("Familia", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("Inventariable", GetType(System.Int32))
        dtDetallePedidoVta.Columns.Add("SobrePedido", GetType(System.Int32))
        dtDetallePedidoVta.Columns.Add("Porc_Sobre_Pedido", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("CodigoArticulo", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("Descripcion", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("cantidad", GetType(System.Decimal))
        dtDetallePedidoVta.Columns.Add("CantPendiente", GetType(System.Decimal))
        dtDetallePedidoVta.Columns.Add("Disponible", GetType(System.Decimal))
        dtDetallePedidoVta.Columns.Add("unidadvta", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("preciovta", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("precio", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("iva", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("impiva", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("importe", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("porcdscto", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("dscto", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("ret", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("impret", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("subtotal", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("id_precio", GetType(System.Int32))
        dtDetallePedidoVta.Columns.Add("preciolista", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("id_empleado", GetType(System.Int32))
        dtDetallePedidoVta.Columns.Add("PedidoTaller", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("costo", GetType(System.Double))

        ' SAT catalog keys for the transferred tax of each line; the rate here is Decimal while
        ' the iva column above is Double.
        dtDetallePedidoVta.Columns.Add("c_ClaveUnidad", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("c_ClaveProdServ", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("c_Impuesto", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("c_TipoFactor", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("c_Tasa", GetType(System.Decimal))

        'Retencion
        dtDetallePedidoVta.Columns.Add("c_ImpuestoR", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("c_TipoFactorR", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("c_TasaR", GetType(System.Decimal))

        ' Promotion and discount-ticket data per line; iTienePromo and Id_Promo are Int32 and the
        ' rest are text.
        dtDetallePedidoVta.Columns.Add("TicketDscto", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("iTienePromo", GetType(System.Int32))
        dtDetallePedidoVta.Columns.Add("TipoPromo", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("ClavePromo", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("OpcionPromo", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("Id_Promo", GetType(System.Int32))

        'se crea Metdata para el data table temporal
        dtDetallePedidoVtaTempo.Columns.Add("Movimiento", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("Division", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("Depto", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("Familia", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("Inventariable", GetType(System.Int32))
        dtDetallePedidoVtaTempo.Columns.Add("SobrePedido", GetType(System.Int32))
        dtDetallePedidoVtaTempo.Columns.Add("Porc_Sobre_Pedido", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("CodigoArticulo", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("Descripcion", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("cantidad", GetType(System.Decimal))
        dtDetallePedidoVtaTempo.Columns.Add("CantPendiente", GetType(System.Decimal))
        dtDetallePedidoVtaTempo.Columns.Add("Disponible", GetType(System.Decimal))
        dtDetallePedidoVtaTempo.Columns.Add("unidadvta", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("preciovta", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("precio", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("iva", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("impiva", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("importe", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("porcdscto", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("dscto", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("ret", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("impret", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("subtotal", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("id_precio", GetType(System.Int32))
        dtDetallePedidoVtaTempo.Columns.Add("preciolista", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("id_empleado", GetType(System.Int32))
        dtDetallePedidoVtaTempo.Columns.Add("PedidoTaller", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("costo", GetType(System.Double))

        dtDetallePedidoVtaTempo.Columns.Add("c_ClaveUnidad", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("c_ClaveProdServ", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("c_Impuesto", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("c_TipoFactor", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("c_Tasa", GetType(System.Decimal))

        'Retencion
        dtDetallePedidoVtaTempo.Columns.Add("c_ImpuestoR", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("c_TipoFactorR", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("c_TasaR", GetType(System.Decimal))

        dtDetallePedidoVtaTempo.Columns.Add("TicketDscto", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("iTienePromo", GetType(System.Int32))
        dtDetallePedidoVtaTempo.Columns.Add("TipoPromo", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("ClavePromo", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("OpcionPromo", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("Id_Promo", GetType(System.Int32))


        'se crea Metdata para el data table Rel u Aplicaciones

        dtRelCfdi.Columns.Add("Cve_Documento", GetType(System.String))
        dtRelCfdi.Columns.Add("Cve_Documento_Rel", GetType(System.String))
        dtRelCfdi.Columns.Add("UUID_Rel", GetType(System.String))

        ' Applications rows store the balance and the applied amount as String, so any arithmetic
        ' on them needs an explicit conversion.
        dtAplicaciones.Columns.Add("Cve_Documento", GetType(System.String))
        dtAplicaciones.Columns.Add("Saldo_Docto", GetType(System.String))
        dtAplicaciones.Columns.Add("Aplicacon", GetType(System.String))

    End Sub

    ''' <summary>
    ''' Returns the form to a blank new-document state. Header and address fields are emptied,
    ''' credit figures show currency zero, the exchange rate shows 1, the domicile box is hidden,
    ''' and the credit, price and plazo flags are zeroed.
    ''' </summary>
    Private Sub Reset()

        DpFecha.Value = Date.Today
        iCambiaCliente = 0
        TxtNombreCliente.Text = ""
        TxtConcepto.Text = ""
        TxtCliente.Text = ""
        TxtRfcCliente.Text = ""
        txtEstatusCliente.Text = ""
        ' The integer 0 is converted by Visual Basic to the text "0".
        txtPlazo.Text = 0
        CmbTipoVenta.SelectedIndex = 0
        TxtSubTotal.Text = FormatCurrency(0, 2)
        TxtImpIva.Text = FormatCurrency(0, 2)
        TxtImporte.Text = FormatCurrency(0, 2)
        TxtDescuento.Text = FormatCurrency(0, 2)
        txtObservaciones.Text = ""
        txtOC.Text = ""

        txtDirCli.Text = ""
        txtEntreCallesCli.Text = ""
        txtColoniaCli.Text = ""
        txtNumDirCli.Text = ""
        txtCPCli.Text = ""
        txtCiudadCli.Text = ""
        CmbEstadocli.Text = ""
        CboPaisCli.Text = ""


        txtCtaBancaria.Text = ""
        txtTipoCambio.Text = FormatCurrency(1, 2)
        txtFolio.Text = ""
        txtSerie.Text = ""

        TxtLimiteCreditoCliente.Text = FormatCurrency(0, 2)
        TxtSaldoCliente.Text = FormatCurrency(0, 2)
        txtSaldoDisponible.Text = FormatCurrency(0, 2)
        ' Moves focus to the client code box so entry starts there; Focus has no effect while that
        ' control is disabled or hidden.
        TxtCliente.Focus()
        gBoxDomicilio.Visible = False

        iOpGpoCredito = 0
        iPrecioxCliente = 0
        iPlazo = 0
        ' iOpcEx1 is the one flag set to 1 rather than 0 here.
        iOpcEx1 = 1

        ' Clears rows but keeps the column schemas, so the tables can be refilled without building
        ' their columns again.
        dtDatosCredido.Rows.Clear()
        dtDetallePedidoVta.Rows.Clear()
        dtDetallePedidoVtaTempo.Rows.Clear()
        ' Setting SelectedValue chooses the item whose value equals the given code, so each
        ' default takes effect only if the catalog loaded in Load contains it.
        CboMoneda.SelectedValue = "MXN"
        CboMetodoPago.SelectedValue = "PUE"
        CboFormaPago.SelectedValue = "99"
        cboUsoCfdi.SelectedValue = "P01"

        ' resetArticulo runs last and sets TxtSubTotal, TxtImpIva, TxtImporte and TxtDescuento to
        ' empty text. After Reset those boxes are therefore blank rather than showing the currency
        ' zero assigned above.
        resetArticulo()

    End Sub

    ''' <summary>
    ''' Clears the article-entry fields and the per-article price state. The authorized, requested
    ''' and special price flags and amounts go to 0, over-order is unchecked, the employee picker
    ''' and its label are hidden, and the retention value Sretencion is zeroed.
    ''' </summary>
    Sub resetArticulo()
        TxtCodigoArticulo.Text = ""
        txtCantidad.Text = 1
        TxtNombreArticulo.Text = ""
        ' Setting DataSource to Nothing empties the sales-unit list until an article is chosen
        ' again.
        CboUnidadVta.DataSource = Nothing
        TxtExistencia.Text = ""
        TxtPrecio.Text = ""
        TxtSubTotal.Text = ""
        CboTipoFactorArt.Text = ""
        TxtImpIva.Text = ""
        txtPorcDescuento.Text = ""
        TxtDescuento.Text = ""
        TxtImporte.Text = ""
        cboEmpleado.Visible = False
        lblEmpleado.Visible = False
        iTienePrecioAutorizado = 0
        iTieneSolicitudPrecio = 0
        dPrecioSolicitudAutorizado = 0
        iTienePrecioEspecial = 0
        dPrecioEspecial = 0
        chkSobrePedido.Checked = False
        ' txtPorcDescuento ends as "0" because this assignment follows the earlier blank one.
        txtPorcDescuento.Text = 0
        txtCveProdServ.Text = ""
        'Retencion
        txtRet.Text = ""
        txtRetencion.Text = ""
        Sretencion = 0
    End Sub

    ''' <summary>
    ''' Runs setup in a fixed order. Grids are formatted first, then combos are filled and given
    ''' first selections while iOpcCbos is 0. iOpcCbos becomes 1 before the tables and SAT catalogs
    ''' are set up.
    ''' </summary>
    Private Sub frmFacturacion_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' For the INCLUYENTE profile, compared ignoring case and surrounding spaces, the form name
        ' and four toolbar buttons go to NetFunciones.EvaluarAcciones; the same call repeats at
        ' the end of Load.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        VOficina.btnMostrar(cmdRefrescar)

        FormateaGrid()

        iOpcCbos = 0

        pubRellenarCboSucursales(CboSucursalConsulta, True, {"RENNOVIA"})
        pubRellenarCboSucursales(cboSucursal, False, {"RENNOVIA"})
        pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")
        CargaEmpleadosTaller(cboEmpleado, False, "Mecanico")
        pubRellenarCboTipoFleteImportacion(CboTipoFletePedido)
        ' Selections are guarded by an item count because setting SelectedIndex to 0 on an empty
        ' list throws ArgumentOutOfRangeException. CboEstatusConsulta and cboTipoDoctoConsulta are
        ' set without a guard, so they need at least one item.
        If cboEmpleado.Items.Count > 0 Then cboEmpleado.SelectedIndex = 0
        ' Selects by value rather than position, choosing the vendor item whose value is 0.
        If CboVendedorConsulta.Items.Count > 0 Then CboVendedorConsulta.SelectedValue = 0
        CboEstatusConsulta.SelectedIndex = 0
        If CboSucursalConsulta.Items.Count > 0 Then CboSucursalConsulta.SelectedIndex = 0
        If cboSucursal.Items.Count > 0 Then cboSucursal.SelectedIndex = 0
        cboTipoDoctoConsulta.SelectedIndex = 0

        iOpcCbos = 1
        ' The table schemas are created here, after the combos, and only once per load; Reset and
        ' the detail handling depend on them.
        CrearDtDetalleArticulos()
        CatalogosSAT.pubRellenarCboCatalogos(CboMetodoPago, "METODOPAGO", False)
        CatalogosSAT.pubRellenarCboCatalogos(CboFormaPago, "FORMAPAGO", False)
        CatalogosSAT.pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        CatalogosSAT.pubRellenarCboCatalogos(cboMonedaConsulta, "MONEDA", True) 'Para que permita elegir la opcion vacia

        ' Article tax combos get the transferred-tax, factor-type and IVA-rate catalogs; the CFDI
        ' use combo gets the list named for legal persons.
        CatalogosSAT.pubRellenarCboCatalogos(CboImpuestoArt, "IMPUESTOS_TRASLADOS", False)
        CatalogosSAT.pubRellenarCboCatalogos(CboTipoFactorArt, "TIPOFACTOR", False)
        CatalogosSAT.pubRellenarCboCatalogos(CboTasaImpArt, "TASA_IVA", False)
        CatalogosSAT.pubRellenarCboCatalogos(cboUsoCfdi, "USO_CFDI_PMORAL", False)


        CatalogosSAT.pubRellenarCboCatalogos(CboPaisCli, "PAIS", False)
        CatalogosSAT.pubRellenarCboCatalogos(cboTipoRelacionCFDI, "TIPO_RELACION_CFDI_FACT", False)

        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)

    End Sub

    ''' <summary>
    ''' Sizes the tab and grids from the form height. For example, height 600 with FrameAcciones 80
    ''' gives SSTab 480, and with FrameConsultas 100 Grid gets 340. The article grid subtracts
    ''' FrameVenta and tabDetalle from the tab height.
    ''' </summary>
    Private Sub frmPedidosVentas_SizeChanged(sender As System.Object, e As System.EventArgs) Handles Me.SizeChanged
        ' On Error Resume Next moves to the next line after any error, so one failing assignment
        ' does not stop the remaining ones.
        On Error Resume Next
        Me.SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Me.Grid.Height = Me.SSTab.Height - Me.FrameConsultas.Height - 40

        Me.GridArti.Height = Me.SSTab.Height - Me.FrameVenta.Height - Me.tabDetalle.Height - 30

    End Sub

    ''' <summary>
    ''' Re-enables the toolbar, including refresh, report and Excel export; DesActivaAcciones
    ''' disables the same seven buttons.
    ''' </summary>
    Private Sub ActivaAcciones()
        cmdNuevo.Enabled = True
        cmdModificar.Enabled = True
        cmdConsultar.Enabled = True
        cmdEliminar.Enabled = True
        cmdRefrescar.Enabled = True
        CmdReporte.Enabled = True
        BtnExporta_a_Excel.Enabled = True
    End Sub

    ''' <summary>
    ''' Enables Aceptar and Cancela; DesActivaOpciones is its exact inverse.
    ''' </summary>
    Private Sub ActivaOpciones()
        CmdAceptar.Enabled = True
        CmdCancela.Enabled = True
    End Sub

    Private Sub DesActivaAcciones()
        cmdNuevo.Enabled = False
        cmdModificar.Enabled = False
        cmdConsultar.Enabled = False
        cmdEliminar.Enabled = False
        CmdReporte.Enabled = False
        cmdRefrescar.Enabled = False
        BtnExporta_a_Excel.Enabled = False
    End Sub

    Private Sub DesActivaOpciones()
        CmdAceptar.Enabled = False
        CmdCancela.Enabled = False
    End Sub

    ''' <summary>
    ''' Unlocks the capture frame, then fields by AccionPedidoVenta. A value of 1 keeps the detail
    ''' tabs closed and leaves sucursal, currency and exchange rate editable. A value of 2 opens the
    ''' header fields and tabs but fixes the sucursal. Any other value only enables FrameVenta.
    ''' </summary>
    Private Sub ActivaControles()
        FrameVenta.Enabled = True

        If AccionPedidoVenta = 1 Then
            tabDetalle.Enabled = False
            tabRefacciones.Enabled = False
            cboSucursal.Enabled = True
            CboMoneda.Enabled = True
            txtTipoCambio.Enabled = True

        ElseIf AccionPedidoVenta = 2 Then
            DpFecha.Enabled = True
            txtPlazo.Enabled = True
            TxtConcepto.Enabled = True
            CboFormaPago.Enabled = True
            CboMetodoPago.Enabled = True
            cboUsoCfdi.Enabled = True
            btnCtaBancaria.Enabled = True
            txtObservaciones.Enabled = True
            txtOC.Enabled = True
            cboSucursal.Enabled = False

            ' Once the detail has rows, currency and exchange rate are locked, and the client is
            ' locked as well only when iCambiaCliente is 1. With an empty detail, client, currency
            ' and rate are all editable.
            If dtDetallePedidoVta.Rows.Count > 0 Then
                CboMoneda.Enabled = False
                txtTipoCambio.Enabled = False

                If iCambiaCliente = 1 Then
                    TxtCliente.Enabled = False
                    BtnBuscarCliente.Enabled = False
                Else
                    TxtCliente.Enabled = True
                    BtnBuscarCliente.Enabled = True
                End If
            Else
                TxtCliente.Enabled = True
                BtnBuscarCliente.Enabled = True
                CboMoneda.Enabled = True
                txtTipoCambio.Enabled = True
            End If

            tabDetalle.Enabled = True
            tabRefacciones.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Only the frame is disabled, so the per-field states set by ActivaControles are kept and
    ''' return when the frame is enabled again.
    ''' </summary>
    Private Sub DesActivaControles()
        FrameVenta.Enabled = False
    End Sub

    ''' <summary>
    ''' Refresh reloads the results grid through RellenaGrid without touching the capture fields.
    ''' </summary>
    Private Sub CmdRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub


End Class
