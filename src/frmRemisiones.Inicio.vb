' Code-behind for the remission form: it builds the in-memory tables that hold sale lines and
' related data, clears the client, article and header inputs, loads the combos when the form
' opens, resizes the tabs, and switches buttons and input frames between browsing and editing. On
' load, the form fills its combos with iOpcCbos at 0, creates the table columns once, and then
' sets iOpcCbos to 1. Reset calls resetCliente first and resetArticulo last. Because of that
' order, the article reset decides the final text of the total boxes that both methods write.
' ActivaControles reads AccionPedidoVenta to choose which fields are editable, and
' DesActivaControles and the Acciones/Opciones pairs switch the same controls back.
Imports System.Data.SqlClient
Imports torreVio.CatalogosSAT
Imports eAccesoDatos
Imports eDocumentosElectronicos
Imports Newtonsoft.Json
Imports Guifreaks.NavigationBar
Imports System.Web.Security.AntiXss
Imports eFunciones.clFunciones
Imports eTraslado.ValidacionesCfdi
Imports CrystalDecisions.ReportSource
Imports eCreditos.clFuncionesCredito
Imports eInventarios.clFuncionesInventarios
Imports eLibCartaPorte.clFuncionesCartaPorte

Partial Public Class frmRemisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the column schema to the working tables. DataTable.Columns.Add throws when a column
    ''' name already exists, so this must run only once per table instance; the form load calls it a
    ''' single time. dtDetallePedidoVta, dtDetallePedidoVtaTempo, dtRelCfdi and dtAplicaciones must
    ''' already exist, because only dtInfoArticuloVenta is constructed here.
    ''' </summary>
    Public Sub CrearDtDetalleArticulos()
        ' Column order matters to any code that reads rows by index. The list below is repeated
        ' column for column on the temporary table, so when adding or moving a column here, make
        ' the same change there to keep the two schemas identical.
        dtDetallePedidoVta.Columns.Add("Movimiento", GetType(String))
        dtDetallePedidoVta.Columns.Add("Division", GetType(String))
        dtDetallePedidoVta.Columns.Add("Depto", GetType(String))
        dtDetallePedidoVta.Columns.Add("Familia", GetType(String))
        dtDetallePedidoVta.Columns.Add("Inventariable", GetType(Integer))
        dtDetallePedidoVta.Columns.Add("SobrePedido", GetType(Integer))
        dtDetallePedidoVta.Columns.Add("Porc_Sobre_Pedido", GetType(Double))
        dtDetallePedidoVta.Columns.Add("CodigoArticulo", GetType(String))
        dtDetallePedidoVta.Columns.Add("Descripcion", GetType(String))
        ' Quantities use Decimal while prices, taxes and amounts use Double. Code that mixes them
        ' in arithmetic needs a conversion.
        dtDetallePedidoVta.Columns.Add("cantidad", GetType(Decimal))
        dtDetallePedidoVta.Columns.Add("CantPendiente", GetType(Decimal))
        dtDetallePedidoVta.Columns.Add("Disponible", GetType(Decimal))
        dtDetallePedidoVta.Columns.Add("unidadvta", GetType(String))
        dtDetallePedidoVta.Columns.Add("preciovta", GetType(Double))
        dtDetallePedidoVta.Columns.Add("precio", GetType(Double))
        dtDetallePedidoVta.Columns.Add("iva", GetType(Double))
        dtDetallePedidoVta.Columns.Add("impiva", GetType(Double))
        dtDetallePedidoVta.Columns.Add("importe", GetType(Double))
        dtDetallePedidoVta.Columns.Add("porcdscto", GetType(Double))
        dtDetallePedidoVta.Columns.Add("dscto", GetType(Double))
        dtDetallePedidoVta.Columns.Add("ret", GetType(Double))
        dtDetallePedidoVta.Columns.Add("impret", GetType(Double))
        dtDetallePedidoVta.Columns.Add("subtotal", GetType(Double))
        dtDetallePedidoVta.Columns.Add("id_precio", GetType(Integer))
        dtDetallePedidoVta.Columns.Add("preciolista", GetType(Double))
        dtDetallePedidoVta.Columns.Add("id_empleado", GetType(Integer))
        dtDetallePedidoVta.Columns.Add("PedidoTaller", GetType(String))
        dtDetallePedidoVta.Columns.Add("costo", GetType(Double))
        dtDetallePedidoVta.Columns.Add("c_ClaveUnidad", GetType(String))
        dtDetallePedidoVta.Columns.Add("c_ClaveProdServ", GetType(String))
        dtDetallePedidoVta.Columns.Add("c_Impuesto", GetType(String))
        dtDetallePedidoVta.Columns.Add("c_TipoFactor", GetType(String))
        dtDetallePedidoVta.Columns.Add("c_Tasa", GetType(Decimal))
        dtDetallePedidoVta.Columns.Add("c_ImpuestoR", GetType(String))
        dtDetallePedidoVta.Columns.Add("c_TipoFactorR", GetType(String))
        dtDetallePedidoVta.Columns.Add("c_TasaR", GetType(Decimal))
        dtDetallePedidoVta.Columns.Add("TicketDscto", GetType(String))
        dtDetallePedidoVta.Columns.Add("iTienePromo", GetType(Integer))
        dtDetallePedidoVta.Columns.Add("TipoPromo", GetType(String))
        dtDetallePedidoVta.Columns.Add("ClavePromo", GetType(String))
        dtDetallePedidoVta.Columns.Add("OpcionPromo", GetType(String))
        dtDetallePedidoVta.Columns.Add("Id_Promo", GetType(Integer))

        ' Same names, types and order as the main detail table above.
        dtDetallePedidoVtaTempo.Columns.Add("Movimiento", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("Division", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("Depto", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("Familia", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("Inventariable", GetType(Integer))
        dtDetallePedidoVtaTempo.Columns.Add("SobrePedido", GetType(Integer))
        dtDetallePedidoVtaTempo.Columns.Add("Porc_Sobre_Pedido", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("CodigoArticulo", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("Descripcion", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("cantidad", GetType(Decimal))
        dtDetallePedidoVtaTempo.Columns.Add("CantPendiente", GetType(Decimal))
        dtDetallePedidoVtaTempo.Columns.Add("Disponible", GetType(Decimal))
        dtDetallePedidoVtaTempo.Columns.Add("unidadvta", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("preciovta", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("precio", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("iva", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("impiva", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("importe", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("porcdscto", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("dscto", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("ret", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("impret", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("subtotal", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("id_precio", GetType(Integer))
        dtDetallePedidoVtaTempo.Columns.Add("preciolista", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("id_empleado", GetType(Integer))
        dtDetallePedidoVtaTempo.Columns.Add("PedidoTaller", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("costo", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("c_ClaveUnidad", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("c_ClaveProdServ", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("c_Impuesto", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("c_TipoFactor", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("c_Tasa", GetType(Decimal))
        dtDetallePedidoVtaTempo.Columns.Add("c_ImpuestoR", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("c_TipoFactorR", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("c_TasaR", GetType(Decimal))
        dtDetallePedidoVtaTempo.Columns.Add("TicketDscto", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("iTienePromo", GetType(Integer))
        dtDetallePedidoVtaTempo.Columns.Add("TipoPromo", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("ClavePromo", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("OpcionPromo", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("Id_Promo", GetType(Integer))

        ' Each row links a document key to a related document key and its UUID, all stored as
        ' text.
        dtRelCfdi.Columns.Add("Cve_Documento", GetType(String))
        dtRelCfdi.Columns.Add("Cve_Documento_Rel", GetType(String))
        dtRelCfdi.Columns.Add("UUID_Rel", GetType(String))

        ' All three columns are typed String, so balances and applied amounts here are held as
        ' text and must be parsed before any arithmetic.
        dtAplicaciones.Columns.Add("Cve_Documento", GetType(String))
        dtAplicaciones.Columns.Add("Saldo_Docto", GetType(String))
        dtAplicaciones.Columns.Add("Aplicacon", GetType(String))

        ' This table is created anew on every call, unlike the tables above. Any earlier instance
        ' and its rows are replaced rather than extended.
        dtInfoArticuloVenta = New DataTable("dtArticulosMenudeo")
        dtInfoArticuloVenta.Columns.Add("TipoSucursal", GetType(String))
        dtInfoArticuloVenta.Columns.Add("Articulo", GetType(String))
        dtInfoArticuloVenta.Columns.Add("Nombre", GetType(String))
        dtInfoArticuloVenta.Columns.Add("Division", GetType(String))
        dtInfoArticuloVenta.Columns.Add("Depto", GetType(String))
        dtInfoArticuloVenta.Columns.Add("Familia", GetType(String))
        dtInfoArticuloVenta.Columns.Add("Marca", GetType(String))
        dtInfoArticuloVenta.Columns.Add("c_ClaveProdServ", GetType(String))
        dtInfoArticuloVenta.Columns.Add("c_ClaveUnidad", GetType(String))
        dtInfoArticuloVenta.Columns.Add("UnidadVenta", GetType(String))
        dtInfoArticuloVenta.Columns.Add("c_TasaOcuotaIva", GetType(String))
        dtInfoArticuloVenta.Columns.Add("c_tTasaOcuotaIvaFrontera", GetType(String))
        dtInfoArticuloVenta.Columns.Add("c_ImpuestoR", GetType(String))
        dtInfoArticuloVenta.Columns.Add("c_TipoFactorR", GetType(String))
        dtInfoArticuloVenta.Columns.Add("c_TasaOcuotaIvaR", GetType(String))
        dtInfoArticuloVenta.Columns.Add("Existencia", GetType(Double))
        dtInfoArticuloVenta.Columns.Add("CantPedida", GetType(Double))
        dtInfoArticuloVenta.Columns.Add("PrecioLista", GetType(Double))
        dtInfoArticuloVenta.Columns.Add("CostoPromedio", GetType(Double))
        dtInfoArticuloVenta.Columns.Add("CostoUltimo", GetType(Double))
        dtInfoArticuloVenta.Columns.Add("Inventariable", GetType(Integer))

        ' The columns from here on carry per-article price authorization, special price, cost
        ' bounds and gift-article values. They line up with the flags that resetArticulo clears.
        dtInfoArticuloVenta.Columns.Add("TieneSolicitud_AutorizacionPrecio", GetType(Integer))
        dtInfoArticuloVenta.Columns.Add("EstatusSolicitud_AutorizacionPrecio", GetType(Integer))
        dtInfoArticuloVenta.Columns.Add("PrecioSolicitud_Autorizacion", GetType(Double))

        dtInfoArticuloVenta.Columns.Add("TienePrecioEspecial", GetType(Integer))
        dtInfoArticuloVenta.Columns.Add("PrecioEspecial", GetType(Double))

        dtInfoArticuloVenta.Columns.Add("CostoMin", GetType(Double))
        dtInfoArticuloVenta.Columns.Add("CostoMax", GetType(Double))

        dtInfoArticuloVenta.Columns.Add("Es_ArtRegalo", GetType(Integer))
        dtInfoArticuloVenta.Columns.Add("PrecioRegalo", GetType(Double))
        dtInfoArticuloVenta.Columns.Add("DsctoRegalo", GetType(Double))

    End Sub

    ''' <summary>
    ''' Clears every client-related box and flag. This ensures credit, pricing and address data from
    ''' the previous client cannot carry into the next sale. The method ends by moving focus to the
    ''' client code box.
    ''' </summary>
    Public Sub resetCliente()
        TxtNombreCliente.Text = ""
        TxtConcepto.Text = ""
        TxtCliente.Text = ""
        txtc_RegimenFiscal.Text = ""
        txtRegimenFiscal.Text = ""
        TxtRfcCliente.Text = ""
        txtEstatusCliente.Text = ""
        ' VB converts the number to the text "0", so the term box shows 0 rather than an empty
        ' string.
        txtPlazo.Text = 0


        ' Setting SelectedIndex to 0 throws if the combo has no items, so its list must be filled
        ' before this runs.
        CmbTipoVenta.SelectedIndex = 0


        txtDirCli.Text = ""
        txtEntreCallesCli.Text = ""
        txtColoniaCli.Text = ""
        txtNumDirCli.Text = ""
        txtCPCli.Text = ""
        txtCiudadCli.Text = ""
        txtEdoCli.Text = ""
        txtPaisCli.Text = ""
        txtcPaisCli.Text = ""
        txtCtaBancaria.Text = ""


        ' Removing the data source empties the salesperson list. It is filled again only when a
        ' new client is chosen elsewhere.
        CboVendedor.DataSource = Nothing
        TxtLimiteCreditoCliente.Text = FormatCurrency(0)
        TxtSaldoCliente.Text = FormatCurrency(0)
        txtSaldoDisponible.Text = FormatCurrency(0)
        TxtCliente.Focus()
        ' These client-level flags are reset to 0 alongside the text boxes, so the pricing and
        ' credit logic that reads them starts from a neutral state.
        iOpGpoCredito = 0
        iPrecioxCliente = 0
        iPlazo = 0

        chk_UsaIvaFrontera.Checked = False
        chk_UsaIvaFrontera.Visible = False
    End Sub

    ''' <summary>
    ''' Returns the whole capture area to a new-document state. It sets the date to today, clears
    ''' the client, header, detail rows and article, and restores default catalog selections.
    ''' </summary>
    Private Sub Reset()
        DpFecha.Value = Date.Today

        iCambiaCliente = 0

        ' Runs before the totals are written below, so its own focus change and client flags come
        ' first.
        resetCliente()

        ' resetArticulo runs later in this method and sets TxtSubTotal, TxtImpIva, txtRetencion,
        ' TxtImporte and TxtDescuento to 0. As a result, these boxes end up showing 0, not the
        ' currency text written here.
        TxtSubTotal.Text = FormatCurrency(0)
        TxtImpIva.Text = FormatCurrency(0)
        txtRetencion.Text = FormatCurrency(0)
        TxtImporte.Text = FormatCurrency(0)
        TxtDescuento.Text = FormatCurrency(0)


        txtObservaciones.Text = ""
        txtOC.Text = ""
        txtTipoCambio.Text = FormatCurrency(1)
        txtFolio.Text = ""
        txtSerie.Text = ""

        gBoxDomicilio.Visible = False

        iOpcEx1 = 1

        ' Clearing the rows keeps the columns, so the schema built by CrearDtDetalleArticulos
        ' stays valid.
        dtDatosCredido.Rows.Clear()

        dtDetallePedidoVta.Rows.Clear()
        dtDetallePedidoVtaTempo.Rows.Clear()
        ' Each default takes effect only if the combo already holds a matching value; the form
        ' load fills these combos first.
        CboMoneda.SelectedValue = "MXN" 'MONEDA
        CboMetodoPago.SelectedValue = "PUE" 'METODOPAGO
        CboFormaPago.SelectedValue = "99" 'FORMA DE PAGO
        cboUsoCfdi.SelectedValue = "P01"

        resetArticulo()

        ' Calls the relation-type handler directly with no sender or event args, so that handler
        ' must not rely on either argument.
        cboTipoRelacionCFDI_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Clears the article entry fields and the per-article pricing flags before the next line is
    ''' captured. Quantity starts at 1, and the tax-factor combo goes back to its first entry when
    ''' it has one.
    ''' </summary>
    Public Sub resetArticulo()
        TxtCodigoArticulo.Text = ""
        txtCantidad.Text = 1
        TxtNombreArticulo.Text = ""

        CboUnidadVta.DataSource = Nothing

        TxtExistencia.Text = ""
        txtDisponible.Text = ""
        TxtPrecio.Text = ""
        TxtSubTotal.Text = ""


        ' Setting SelectedIndex on an empty combo would throw, so when there are no items only the
        ' visible text is set.
        If (CboTipoFactorArt.Items.Count > 0) Then
            CboTipoFactorArt.SelectedIndex = 0
        Else
            CboTipoFactorArt.Text = 0
        End If

        TxtImpIva.Text = 0
        txtPorcDescuento.Text = 0
        TxtDescuento.Text = 0
        TxtImporte.Text = 0
        TxtSubTotal.Text = 0

        cboEmpleado.Visible = False
        lblEmpleado.Visible = False

        ' The authorization, special-price and gift flags belong to a single article. Zeroing them
        ' stops the previous article's price rules from applying to the next one.
        iTienePrecioAutorizado = 0
        iTieneSolicitudPrecio = 0
        dPrecioSolicitudAutorizado = 0

        iTienePrecioEspecial = 0
        iEsArticuloRegalo = 0
        dPrecioEspecial = 0

        chkSobrePedido.Checked = False
        txtPorcDescuento.Text = 0

        txtCveProdServ.Text = ""
        txtRetencion.Text = 0
    End Sub

    ''' <summary>
    ''' Runs once when the form opens. It fills the filter and capture combos, builds the table
    ''' schemas and applies the delivery settings for the current branch.
    ''' </summary>
    Private Sub frmRemisionesNvo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

        ' Calls btnMostrar on the refresh button before any combo is filled.
        btnMostrar(cmdRefrescar)

        FormateaGrid()
        ' Stays 0 while the combos below are filled and is set to 1 only after all of them are
        ' loaded, so code that checks it can tell the loading phase apart.
        iOpcCbos = 0

        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        pubRellenarCboSucursales(cboSucursal, False, Glb_TipoSucursales_Clientes)


        pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")

        CargaEmpleadosTaller(cboEmpleado, False, "Mecanico")

        pubRellenarCboTipoFleteImportacion(CboTipoFletePedido)

        ' The employee and salesperson selections are guarded by an item count, because their
        ' lists can come back empty.
        If (cboEmpleado.Items.Count > 0) Then
            cboEmpleado.SelectedIndex = 0
        End If

        If CboVendedorConsulta.Items.Count > 0 Then
            CboVendedorConsulta.SelectedValue = 0
        End If

        ' These index assignments have no guard and throw if their combos have no items.
        CboEstatusConsulta.SelectedIndex = 0
        CboTipoCreditoConsulta.SelectedIndex = 0

        cboTipoDoctoConsulta.SelectedIndex = 0

        ' Must run before Reset or any code that adds or clears detail rows, since those tables
        ' have no columns until this call.
        CrearDtDetalleArticulos()

        CboTipoServicio.SelectedIndex = 0

        'CatalogosSAT
        pubRellenarCboCatalogos(CboMetodoPago, "METODOPAGO", False)
        pubRellenarCboCatalogos(CboFormaPago, "FORMAPAGO", False)


        pubRellenarCboCatalogos(cboFormaPagoConsulta, "FORMAPAGO", True)
        ' Unlike the vendor filter, this selection is set without checking the item count.
        cboFormaPagoConsulta.SelectedValue = 0

        pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        pubRellenarCboCatalogos(cboMonedaConsulta, "MONEDA", True)

        ' The retention combos (suffix R) are loaded from the same three catalogs as the
        ' transferred-tax combos.
        pubRellenarCboCatalogos(CboImpuestoArt, "IMPUESTOS_TRASLADOS", False)
        pubRellenarCboCatalogos(CboTipoFactorArt, "TIPOFACTOR", False)
        pubRellenarCboCatalogos(CboTasaImpArt, "TASA_IVA", False)

        pubRellenarCboCatalogos(CboImpuestoArtR, "IMPUESTOS_TRASLADOS", False)
        pubRellenarCboCatalogos(CboTipoFactorArtR, "TIPOFACTOR", False)
        pubRellenarCboCatalogos(CboTasaImpArtR, "TASA_IVA", False)

        pubRellenarCboCatalogos(cboTipoRelacionCFDI, "TIPO_RELACION_CFDI_FACT", False)

        iOpcCbos = 1

        ' The permission check is applied a second time, now after every combo has been filled.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

        ValidaEmpresasCartaPorte()

        ' An empty or blank setting hides both delivery controls. The value "TODAS" shows them for
        ' every branch.
        If String.IsNullOrWhiteSpace(Glb_Sucursales_Reparto) Then
            pnlTipoEntrega.Visible = False
            btnDomicilioReparto.Visible = False
        Else
            ' Equals is case-sensitive and does not trim, so "todas" or " TODAS" fall through to
            ' the list branch. There they match only a branch whose id is literally TODAS.
            If Glb_Sucursales_Reparto.Equals("TODAS") Then
                pnlTipoEntrega.Visible = True
                btnDomicilioReparto.Visible = True
            Else
                ' List entries are trimmed and upper-cased, as the branch id is. With "01,02" or
                ' "01, 02" and branch "02" the options show.
                Dim aSucursal() As String = Glb_Sucursales_Reparto.Split(","c).Select(Function(s) UCase(Trim(s))).ToArray()

                ' The panel and the button follow the same membership test, so both are shown or
                ' hidden together.
                If aSucursal.Contains(UCase(Trim(Glb_Id_Sucursal))) Then
                    pnlTipoEntrega.Visible = True
                Else
                    pnlTipoEntrega.Visible = False
                End If

                If aSucursal.Contains(UCase(Trim(Glb_Id_Sucursal))) Then
                    btnDomicilioReparto.Visible = True
                Else
                    btnDomicilioReparto.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the tab and grid heights from the current form height. With a form height of 700,
    ''' an actions frame of 60 and a query frame of 100, the tab becomes 600 and the query grid 460.
    ''' </summary>
    Private Sub frmPedidosVentas_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' With this statement, an error on any resize line is skipped and the following lines
        ' still run.
        On Error Resume Next

        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
        GridArti.Height = SSTab.Height - FrameVenta.Height - tabDetalle.Height - 30
    End Sub

    ''' <summary>
    ''' Enables the same seven toolbar buttons that DesActivaAcciones disables, so the two must be
    ''' kept in step.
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
    ''' Accept and Cancel are toggled separately from the toolbar. A caller typically switches one
    ''' group on and the other off.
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
    ''' Unlocks the capture frame, then sets field access by AccionPedidoVenta. Value 1 fixes the
    ''' document type and locks the detail tabs. Value 2 opens the header fields and detail tabs.
    ''' Any other value only enables the frame.
    ''' </summary>
    Private Sub ActivaControles()
        FrameVenta.Enabled = True


        If AccionPedidoVenta = 1 Then
            ' With value 1 the document type text is forced, and the detail tabs stay locked until
            ' value 2 is used.
            cboTipoDocumento.Text = "COTIZACION"
            tabDetalle.Enabled = False
            tabRefacciones.Enabled = False
            cboSucursal.Enabled = True
            CboMoneda.Enabled = True
            txtTipoCambio.Enabled = True

            TxtCliente.Enabled = True
            BtnBuscarCliente.Enabled = True
            cboTipoDocumento.Enabled = True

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
            CboMoneda.Enabled = True
            txtTipoCambio.Enabled = True
            cboTipoDocumento.Enabled = False

            ' The client can be changed freely while the detail is empty. Once rows exist, it is
            ' locked only when iCambiaCliente is 1; Reset sets that flag back to 0.
            If dtDetallePedidoVta.Rows.Count > 0 Then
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
            End If

            tabDetalle.Enabled = True
            tabRefacciones.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Locks the capture frame but explicitly enables tabE, so that tab stays usable while the
    ''' frame is locked.
    ''' </summary>
    Private Sub DesActivaControles()

        FrameVenta.Enabled = False
        tabE.Enabled = True

    End Sub

    ''' <summary>
    ''' Reloads the query grid through RellenaGrid, which applies the current filter selections.
    ''' </summary>
    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Function EstableceSql() As String

    End Function
End Class
