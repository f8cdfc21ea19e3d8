' Sets up and clears the working state of an invoicing form. On load it checks profile
' permissions, fills the branch, vendor, employee and SAT catalog combos, builds the schemas of
' the in-memory tables for sale lines, related CFDI documents, applications and article data, and
' decides whether the delivery options show for the current branch. Reset starts a blank document
' by clearing customer, totals, detail rows and article entry in that order. Paired enable and
' disable helpers switch between the toolbar actions and the accept/cancel options, and
' ActivaControles unlocks fields according to AccionPedidoVenta.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class frmFacturacionInterCias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only adds columns, so each table must already exist, and it must run once per table
    ''' instance: adding a column name a table already has raises DuplicateNameException. The load
    ''' handler makes the only call, before any row is added.
    ''' </summary>
    Public Sub CrearDtDetalleArticulos()
        dtDetallePedidoVta.Columns.Add("Movimiento", GetType(String))
        dtDetallePedidoVta.Columns.Add("Division", GetType(String))
        dtDetallePedidoVta.Columns.Add("Depto", GetType(String))
        dtDetallePedidoVta.Columns.Add("Familia", GetType(String))
        dtDetallePedidoVta.Columns.Add("Inventariable", GetType(Integer))
        dtDetallePedidoVta.Columns.Add("SobrePedido", GetType(Integer))
        dtDetallePedidoVta.Columns.Add("Porc_Sobre_Pedido", GetType(Double))
        dtDetallePedidoVta.Columns.Add("Id_EmpresaExistencia", GetType(String))
        dtDetallePedidoVta.Columns.Add("CodigoArticulo", GetType(String))
        dtDetallePedidoVta.Columns.Add("Descripcion", GetType(String))
        ' Quantities are Decimal while prices and amounts are Double, so arithmetic that mixes
        ' them out of rows needs explicit conversions.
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


        ' The temporary table repeats the main detail schema column for column in the same order,
        ' so a column added to one list must be added to the other to keep rows interchangeable
        ' between them.
        dtDetallePedidoVtaTempo.Columns.Add("Movimiento", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("Division", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("Depto", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("Familia", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("Inventariable", GetType(Integer))
        dtDetallePedidoVtaTempo.Columns.Add("SobrePedido", GetType(Integer))
        dtDetallePedidoVtaTempo.Columns.Add("Porc_Sobre_Pedido", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("Id_EmpresaExistencia", GetType(String))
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

        ' Each row pairs a document key with a related document key and its UUID, all stored as
        ' text.
        dtRelCfdi.Columns.Add("Cve_Documento", GetType(String))
        dtRelCfdi.Columns.Add("Cve_Documento_Rel", GetType(String))
        dtRelCfdi.Columns.Add("UUID_Rel", GetType(String))

        ' All three columns are String, the balance included, so numeric use needs parsing, and
        ' lookups by name must use the exact spelling "Aplicacon".
        dtAplicaciones.Columns.Add("Cve_Documento", GetType(String))
        dtAplicaciones.Columns.Add("Saldo_Docto", GetType(String))
        dtAplicaciones.Columns.Add("Aplicacon", GetType(String))

        ' Unlike the tables above, this one is created anew on each call under the name
        ' "dtArticulosMenudeo", replacing any earlier instance and its rows.
        dtInfoArticuloVenta = New DataTable("dtArticulosMenudeo")
        dtInfoArticuloVenta.Columns.Add("Id_EmpresaExistencia", GetType(String))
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
        ' Tax rates here are String while the detail tables keep c_Tasa and c_TasaR as Decimal, so
        ' values moved across need conversion.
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
    ''' Clears every customer field and the customer-derived state (iOpGpoCredito, iPrecioxCliente,
    ''' iPlazo), so pricing and credit rules from the previous customer do not carry into the next
    ''' one.
    ''' </summary>
    Public Sub resetCliente()
        TxtNombreCliente.Text = ""
        TxtConcepto.Text = ""

        TxtCliente.Text = ""
        txtc_RegimenFiscal.Text = ""
        txtRegimenFiscal.Text = ""

        TxtRfcCliente.Text = ""
        txtEstatusCliente.Text = ""
        ' Assigning the number 0 to Text relies on implicit conversion, which gives "0".
        txtPlazo.Text = 0
        ' Setting SelectedIndex to 0 raises an exception if the combo holds no items, so the
        ' sale-type list must already be filled.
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
        CboVendedor.DataSource = Nothing
        ' FormatCurrency uses the current culture, so zero shows as e.g. "$0.00" under a Mexican
        ' culture.
        TxtLimiteCreditoCliente.Text = FormatCurrency(0, 2)
        TxtSaldoCliente.Text = FormatCurrency(0, 2)
        txtSaldoDisponible.Text = FormatCurrency(0, 2)
        TxtCliente.Focus()
        iOpGpoCredito = 0
        iPrecioxCliente = 0
        iPlazo = 0
        ' The frontier VAT box is unchecked and hidden, and stays hidden until other code shows it
        ' again.
        chk_UsaIvaFrontera.Checked = False
        chk_UsaIvaFrontera.Visible = False
    End Sub

    ''' <summary>
    ''' Starts a new document: date set to today, customer-change flag cleared, then customer,
    ''' totals, detail rows, payment defaults and article entry reset in that order.
    ''' </summary>
    Private Sub Reset()
        DpFecha.Value = Date.Today


        ' With iCambiaCliente at 0, ActivaControles leaves the customer fields editable even when
        ' detail rows exist.
        iCambiaCliente = 0
        resetCliente()

        ' resetArticulo, called further down, sets TxtSubTotal, TxtImpIva, txtRetencion,
        ' TxtImporte and TxtDescuento to plain 0, so after Reset those boxes show "0" rather than
        ' these currency strings.
        TxtSubTotal.Text = FormatCurrency(0, 2)
        TxtImpIva.Text = FormatCurrency(0, 2)
        txtRetencion.Text = FormatCurrency(0, 2)
        TxtImporte.Text = FormatCurrency(0, 2)
        TxtDescuento.Text = FormatCurrency(0, 2)
        txtObservaciones.Text = ""
        txtOC.Text = ""
        ' The exchange rate goes back to 1, shown as currency, matching the MXN default set below.
        txtTipoCambio.Text = FormatCurrency(1, 2)
        txtFolio.Text = ""
        txtSerie.Text = ""

        gBoxDomicilio.Visible = False
        iOpcEx1 = 1

        ' Clearing rows keeps the column schemas, so CrearDtDetalleArticulos is not needed again.
        dtDatosCredido.Rows.Clear()
        dtDetallePedidoVta.Rows.Clear()
        dtDetallePedidoVtaTempo.Rows.Clear()

        ' These defaults are SAT catalog keys and depend on the load handler having filled the
        ' four combos first.
        CboMoneda.SelectedValue = "MXN"
        CboMetodoPago.SelectedValue = "PUE"
        CboFormaPago.SelectedValue = "99"
        cboUsoCfdi.SelectedValue = "P01"

        resetArticulo()

        ' Reuses the relation-type handler to refresh the controls that depend on it; since it is
        ' passed Nothing, that handler cannot rely on sender or e.
        cboTipoRelacionCFDI_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Clears the article entry area so the next line starts from quantity 1 and no inherited price
    ''' authorization, special price or gift flag.
    ''' </summary>
    Public Sub resetArticulo()

        TxtCodigoArticulo.Text = ""

        ' Quantity defaults to 1 so a scanned or typed code can be added without entering an
        ' amount.
        txtCantidad.Text = 1
        txtId_EmpresaExistencia.Text = ""

        TxtNombreArticulo.Text = ""
        ' Removing the data source also empties the unit list, which has to be bound again for the
        ' next article.
        CboUnidadVta.DataSource = Nothing


        TxtExistencia.Text = ""
        txtDisponible.Text = ""
        TxtPrecio.Text = ""
        TxtSubTotal.Text = ""

        ' Guarded because SelectedIndex 0 fails on an empty list; with no items the text is set to
        ' "0" instead.
        If CboTipoFactorArt.Items.Count > 0 Then
            CboTipoFactorArt.SelectedIndex = 0
        Else
            CboTipoFactorArt.Text = 0
        End If

        ' These are the same boxes Reset formats as currency, so they end at plain 0 after a full
        ' reset.
        TxtImpIva.Text = 0
        txtPorcDescuento.Text = 0
        TxtDescuento.Text = 0
        TxtImporte.Text = 0
        TxtSubTotal.Text = 0

        cboEmpleado.Visible = False
        lblEmpleado.Visible = False
        ' Zeroing these flags keeps an authorized, special or gift price from the previous article
        ' from applying to the next one.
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
    ''' Load order matters: the grid is formatted, combos are filled while iOpcCbos is 0, the detail
    ''' schemas are built, then iOpcCbos is set to 1, leaving a shared flag other code in the class
    ''' can read to tell the loading phase apart.
    ''' </summary>
    Private Sub frmFacturacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Button permissions are checked only for the "INCLUYENTE" profile, compared after
        ' trimming and uppercasing.
        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

        VOficina.btnMostrar(cmdRefrescar)

        FormateaGrid()
        iOpcCbos = 0


        ' Consultation combos pass True and editing combos False in the same fill calls, here and
        ' for the SAT catalogs below.
        Conexiones.pubRellenarCboSucursales(CboSucursalConsulta, True, NetVariables.Glb_TipoSucursales_Clientes)
        Conexiones.pubRellenarCboSucursales(cboSucursal, False, NetVariables.Glb_TipoSucursales_Clientes)
        Conexiones.pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")


        Conexiones.CargaEmpleadosTaller(cboEmpleado, False, "Mecanico")
        Conexiones.pubRellenarCboTipoFleteImportacion(CboTipoFletePedido)

        ' Guarded so an empty mechanics list does not raise on SelectedIndex.
        If cboEmpleado.Items.Count > 0 Then
            cboEmpleado.SelectedIndex = 0
        End If

        If CboVendedorConsulta.Items.Count > 0 Then
            ' Selects the vendor entry whose value is 0 in the consultation list.
            CboVendedorConsulta.SelectedValue = 0
        End If
        ' These three consultation combos are set without a guard, so they must hold items before
        ' load.
        CboEstatusConsulta.SelectedIndex = 0
        CboTipoCreditoConsulta.SelectedIndex = 0
        cboTipoDoctoConsulta.SelectedIndex = 0

        ' The only call that builds the table schemas; it must come before any code adds rows.
        CrearDtDetalleArticulos()
        CboTipoServicio.SelectedIndex = 0
        CatalogosSAT.pubRellenarCboCatalogos(CboMetodoPago, "METODOPAGO", False)
        CatalogosSAT.pubRellenarCboCatalogos(CboFormaPago, "FORMAPAGO", False)
        CatalogosSAT.pubRellenarCboCatalogos(cboFormaPagoConsulta, "FORMAPAGO", True)
        cboFormaPagoConsulta.SelectedValue = 0
        CatalogosSAT.pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        CatalogosSAT.pubRellenarCboCatalogos(cboMonedaConsulta, "MONEDA", True)
        CatalogosSAT.pubRellenarCboCatalogos(CboImpuestoArt, "IMPUESTOS_TRASLADOS", False)
        CatalogosSAT.pubRellenarCboCatalogos(CboTipoFactorArt, "TIPOFACTOR", False)
        CatalogosSAT.pubRellenarCboCatalogos(CboTasaImpArt, "TASA_IVA", False)
        CatalogosSAT.pubRellenarCboCatalogos(CboImpuestoArtR, "IMPUESTOS_TRASLADOS", False)
        CatalogosSAT.pubRellenarCboCatalogos(CboTipoFactorArtR, "TIPOFACTOR", False)
        CatalogosSAT.pubRellenarCboCatalogos(CboTasaImpArtR, "TASA_IVA", False)


        ' The CFDI relation types are loaded here, before Reset calls their change handler.
        CatalogosSAT.pubRellenarCboCatalogos(cboTipoRelacionCFDI, "TIPO_RELACION_CFDI_FACT", False)


        iOpcCbos = 1

        ' Evaluated again after every combo is filled, so whatever it sets on the four buttons is
        ' what remains once loading ends.
        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

        ValidaEmpresasCartaPorte()

        ' Three cases: empty or blank hides both delivery controls; exactly "TODAS" shows both,
        ' compared case-sensitively, so "todas" falls to the list case; otherwise the value is
        ' read as a comma list of branch ids.
        If String.IsNullOrWhiteSpace(NetVariables.Glb_Sucursales_Reparto) = True Then
            pnlTipoEntrega.Visible = False
            btnDomicilioReparto.Visible = False
        Else
            If NetVariables.Glb_Sucursales_Reparto.Equals("TODAS") Then
                pnlTipoEntrega.Visible = True

                btnDomicilioReparto.Visible = True
            Else
                ' The current branch id and the list items are trimmed and uppercased. For example,
                ' with "S01,S02" or "S01, S02" branch "s02" matches.
                Dim todas As String() = NetVariables.Glb_Sucursales_Reparto.Split(","c).Select(Function(s) UCase(Trim(s))).ToArray()
                Dim strSucursal As String = UCase(Trim(NetVariables.Glb_Id_Sucursal))
                Dim contiene As Boolean = todas.Contains(strSucursal)

                ' Both the delivery panel and the delivery-address button follow the same match
                ' result.
                If contiene = True Then
                    pnlTipoEntrega.Visible = True
                Else
                    pnlTipoEntrega.Visible = False
                End If

                If contiene = True Then
                    btnDomicilioReparto.Visible = True
                Else
                    btnDomicilioReparto.Visible = False
                End If


            End If
        End If


    End Sub

    ''' <summary>
    ''' Errors raised while resizing are skipped and the next line runs. With a form 700 high and
    ''' FrameAcciones 60, SSTab becomes 600; with FrameConsultas 100, Grid becomes 460.
    ''' </summary>
    Private Sub frmPedidosVentas_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next

        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
        GridArti.Height = SSTab.Height - FrameVenta.Height - tabDetalle.Height - 30
    End Sub

    ''' <summary>
    ''' Turns the toolbar back on; paired with DesActivaOpciones when an edit ends, as the
    ''' accept/cancel options and toolbar actions are not meant to be active together.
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
    ''' Accept and cancel are enabled while a document is being entered or modified.
    ''' </summary>
    Private Sub ActivaOpciones()
        CmdAceptar.Enabled = True
        CmdCancela.Enabled = True
    End Sub

    ''' <summary>
    ''' Disables every toolbar action, including refresh and export, so no other operation starts
    ''' during an edit.
    ''' </summary>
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
    ''' Unlocks fields by AccionPedidoVenta: a new document allows choosing branch, currency,
    ''' customer and document type, with the detail tabs off; a modification locks branch and type
    ''' and opens the header and detail tabs. Any other value only enables FrameVenta.
    ''' </summary>
    Private Sub ActivaControles()

        FrameVenta.Enabled = True

        If AccionPedidoVenta = AccionesFacturasVta.Nueva Then
            ' A new document always starts as "COTIZACION".
            cboTipoDocumento.Text = "COTIZACION"
            tabDetalle.Enabled = False
            tabRefacciones.Enabled = False
            cboSucursal.Enabled = True
            CboMoneda.Enabled = True
            txtTipoCambio.Enabled = True
            TxtCliente.Enabled = True
            BtnBuscarCliente.Enabled = True
            cboTipoDocumento.Enabled = True
        ElseIf AccionPedidoVenta = AccionesFacturasVta.Modifica Then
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
            ' The customer is locked only when lines exist and iCambiaCliente is 1; with 3 rows
            ' and the flag at 1 it is locked, while with 0 rows it is editable whatever the flag.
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
    ''' Locks the entry frame and the parts tab but enables tabE, so that tab stays usable outside
    ''' editing.
    ''' </summary>
    Private Sub DesActivaControles()
        FrameVenta.Enabled = False
        tabRefacciones.Enabled = False
        tabE.Enabled = True
    End Sub

    ''' <summary>
    ''' Refresh reloads the grid through RellenaGrid.
    ''' </summary>
    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Function EstableceSql() As String

        Dim sqlStatus As String

        Return sqlStatus
    End Function

End Class
