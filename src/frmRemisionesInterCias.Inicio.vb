' Sets up the in-memory tables, defaults and control states for a sales document capture form with
' CFDI tax data. The load handler fills the branch, seller, employee and SAT catalog combos, then
' builds the DataTable schemas once through CrearDtDetalleArticulos, then decides whether the
' delivery controls appear for the current branch. Reset chains into resetCliente and
' resetArticulo, so a new document starts with empty client and article fields and with the detail
' tables emptied but still holding their columns. The enable and disable helpers switch the form
' between browsing and capturing, and ActivaControles reads AccionPedidoVenta, iCambiaCliente and
' the detail row count to decide what may be edited.
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System
Imports System.Web.UI
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Data
Imports torreVio.TallerProceso  'Se tiene que agregar el NameSpace como importación "NO COMENTAR"
Imports torreVio.CustomControls
Imports torreVio.CustomControls.DataGridViewNumericTextBox
Imports torreVio.NetFunciones
Imports torreVio.Conexiones
Imports torreVio.NetVariables
Imports torreVio.CnxBase
Imports torreVio.clsArticulos
Imports torreVio.MdlComboItem
Imports SIFV4_0.ProcesosCFDv33
Imports SIFV4_0.ProcesosCFDv40
Imports System.IO.Compression
Imports System.Net.Mail
Imports ThoughtWorks.QRCode.Codec
Imports System.Xml.XPath
Imports lib_r
Imports lib_q
Imports System.Web
Imports Newtonsoft.Json.Linq
Partial Public Class frmRemisionesInterCias
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Adds columns to tables the form already holds, so it must run exactly once, before any row
    ''' is added. A second call would try to add columns whose names already exist, and
    ''' DataColumnCollection.Add throws DuplicateNameException in that case, except for
    ''' dtInfoArticuloVenta, which is created anew further down.
    ''' </summary>
    Public Sub CrearDtDetalleArticulos()
        'tabla de detalle de pedido de ventas
        dtDetallePedidoVta.Columns.Add("Movimiento", System.Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("Division", System.Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("Depto", System.Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("Familia", System.Type.GetType("System.String"))
        ' Flags such as Inventariable and SobrePedido are stored as Int32 rather than Boolean, so
        ' code reading them compares against numbers, for example 1 for set and 0 for not set.
        dtDetallePedidoVta.Columns.Add("Inventariable", System.Type.GetType("System.Int32"))
        dtDetallePedidoVta.Columns.Add("SobrePedido", System.Type.GetType("System.Int32"))
        dtDetallePedidoVta.Columns.Add("Porc_Sobre_Pedido", System.Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("Id_EmpresaExistencia", System.Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("CodigoArticulo", System.Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("Descripcion", System.Type.GetType("System.String"))
        ' Quantity columns (cantidad, CantPendiente, Disponible) are Decimal while price, tax and
        ' amount columns are Double, so any expression mixing them converts between the two types.
        dtDetallePedidoVta.Columns.Add("cantidad", System.Type.GetType("System.Decimal"))
        dtDetallePedidoVta.Columns.Add("CantPendiente", System.Type.GetType("System.Decimal"))
        dtDetallePedidoVta.Columns.Add("Disponible", System.Type.GetType("System.Decimal"))
        dtDetallePedidoVta.Columns.Add("unidadvta", System.Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("preciovta", System.Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("precio", System.Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("iva", System.Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("impiva", System.Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("importe", System.Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("porcdscto", System.Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("dscto", System.Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("ret", System.Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("impret", System.Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("subtotal", System.Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("id_precio", System.Type.GetType("System.Int32"))
        dtDetallePedidoVta.Columns.Add("preciolista", System.Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("id_empleado", System.Type.GetType("System.Int32"))
        dtDetallePedidoVta.Columns.Add("PedidoTaller", System.Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("costo", System.Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("c_ClaveUnidad", System.Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("c_ClaveProdServ", System.Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("c_Impuesto", System.Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("c_TipoFactor", System.Type.GetType("System.String"))
        ' c_Tasa is Decimal here, while the matching rate columns in dtInfoArticuloVenta are
        ' String, so a rate copied from the article info into a detail row has to be converted on
        ' the way.
        dtDetallePedidoVta.Columns.Add("c_Tasa", System.Type.GetType("System.Decimal"))
        dtDetallePedidoVta.Columns.Add("c_ImpuestoR", System.Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("c_TipoFactorR", System.Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("c_TasaR", System.Type.GetType("System.Decimal"))
        dtDetallePedidoVta.Columns.Add("TicketDscto", System.Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("iTienePromo", System.Type.GetType("System.Int32"))
        dtDetallePedidoVta.Columns.Add("TipoPromo", System.Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("ClavePromo", System.Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("OpcionPromo", System.Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("Id_Promo", System.Type.GetType("System.Int32"))


        'tabla de detalle de pedido de ventas auxiliar para cuando se capturan articulos repetidos
        dtDetallePedidoVtaTempo.Columns.Add("Movimiento", System.Type.GetType("System.String"))
        ' This auxiliary table repeats dtDetallePedidoVta column for column, with the same names,
        ' types and order. Keeping both lists identical lets rows move between them by position or
        ' by column name, so any column added to one must be added to the other.
        dtDetallePedidoVtaTempo.Columns.Add("Division", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("Depto", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("Familia", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("Inventariable", System.Type.GetType("System.Int32"))
        dtDetallePedidoVtaTempo.Columns.Add("SobrePedido", System.Type.GetType("System.Int32"))
        dtDetallePedidoVtaTempo.Columns.Add("Porc_Sobre_Pedido", System.Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("Id_EmpresaExistencia", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("CodigoArticulo", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("Descripcion", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("cantidad", System.Type.GetType("System.Decimal"))
        dtDetallePedidoVtaTempo.Columns.Add("CantPendiente", System.Type.GetType("System.Decimal"))
        dtDetallePedidoVtaTempo.Columns.Add("Disponible", System.Type.GetType("System.Decimal"))
        dtDetallePedidoVtaTempo.Columns.Add("unidadvta", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("preciovta", System.Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("precio", System.Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("iva", System.Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("impiva", System.Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("importe", System.Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("porcdscto", System.Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("dscto", System.Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("ret", System.Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("impret", System.Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("subtotal", System.Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("id_precio", System.Type.GetType("System.Int32"))
        dtDetallePedidoVtaTempo.Columns.Add("preciolista", System.Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("id_empleado", System.Type.GetType("System.Int32"))
        dtDetallePedidoVtaTempo.Columns.Add("PedidoTaller", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("costo", System.Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("c_ClaveUnidad", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("c_ClaveProdServ", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("c_Impuesto", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("c_TipoFactor", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("c_Tasa", System.Type.GetType("System.Decimal"))
        dtDetallePedidoVtaTempo.Columns.Add("c_ImpuestoR", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("c_TipoFactorR", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("c_TasaR", System.Type.GetType("System.Decimal"))
        dtDetallePedidoVtaTempo.Columns.Add("TicketDscto", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("iTienePromo", System.Type.GetType("System.Int32"))
        dtDetallePedidoVtaTempo.Columns.Add("TipoPromo", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("ClavePromo", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("OpcionPromo", System.Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("Id_Promo", System.Type.GetType("System.Int32"))

        ' Each row links a document key to a related document key and its UUID, all held as
        ' strings.
        dtRelCfdi.Columns.Add("Cve_Documento", System.Type.GetType("System.String"))
        dtRelCfdi.Columns.Add("Cve_Documento_Rel", System.Type.GetType("System.String"))
        dtRelCfdi.Columns.Add("UUID_Rel", System.Type.GetType("System.String"))

        ' Saldo_Docto is a String column, so any total over it must parse the text first. The
        ' third column name is spelled Aplicacon, and lookups must use that exact spelling.
        dtAplicaciones.Columns.Add("Cve_Documento", System.Type.GetType("System.String"))
        dtAplicaciones.Columns.Add("Saldo_Docto", System.Type.GetType("System.String"))
        dtAplicaciones.Columns.Add("Aplicacon", System.Type.GetType("System.String"))

        ' Unlike the tables above, this one is replaced with a new DataTable named
        ' dtArticulosMenudeo on each call, so any earlier reference to the old instance stops
        ' seeing changes.
        dtInfoArticuloVenta = New DataTable("dtArticulosMenudeo")
        dtInfoArticuloVenta.Columns.Add("Id_EmpresaExistencia", System.Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("TipoSucursal", System.Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("Articulo", System.Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("Nombre", System.Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("Division", System.Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("Depto", System.Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("Familia", System.Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("Marca", System.Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("c_ClaveProdServ", System.Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("c_ClaveUnidad", System.Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("UnidadVenta", System.Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("c_TasaOcuotaIva", System.Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("c_tTasaOcuotaIvaFrontera", System.Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("c_ImpuestoR", System.Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("c_TipoFactorR", System.Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("c_TasaOcuotaIvaR", System.Type.GetType("System.String"))
        ' Existencia and CantPedida are Double here, while the detail tables use Decimal for
        ' quantities.
        dtInfoArticuloVenta.Columns.Add("Existencia", System.Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("CantPedida", System.Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("PrecioLista", System.Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("CostoPromedio", System.Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("CostoUltimo", System.Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("Inventariable", System.Type.GetType("System.Int32"))
        ' The authorization and special-price columns pair an Int32 flag with a Double price,
        ' which matches the iTieneSolicitudPrecio, iTienePrecioEspecial and dPrecio fields that
        ' resetArticulo clears.
        dtInfoArticuloVenta.Columns.Add("TieneSolicitud_AutorizacionPrecio", System.Type.GetType("System.Int32"))
        dtInfoArticuloVenta.Columns.Add("EstatusSolicitud_AutorizacionPrecio", System.Type.GetType("System.Int32"))
        dtInfoArticuloVenta.Columns.Add("PrecioSolicitud_Autorizacion", System.Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("TienePrecioEspecial", System.Type.GetType("System.Int32"))
        dtInfoArticuloVenta.Columns.Add("PrecioEspecial", System.Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("CostoMin", System.Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("CostoMax", System.Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("Es_ArtRegalo", System.Type.GetType("System.Int32"))
        dtInfoArticuloVenta.Columns.Add("PrecioRegalo", System.Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("DsctoRegalo", System.Type.GetType("System.Double"))
    End Sub
    ''' <summary>
    ''' Clears every client field and the client-derived counters, leaving focus on the client code
    ''' box ready for the next entry. Vendor choices are dropped by detaching the combo's data
    ''' source, so the vendor list is empty until other code binds it again.
    ''' </summary>
    Public Sub resetCliente()
        TxtNombreCliente.Text = ""
        TxtConcepto.Text = ""
        TxtCliente.Text = ""

        txtc_RegimenFiscal.Text = ""
        txtRegimenFiscal.Text = ""
        TxtRfcCliente.Text = ""
        txtEstatusCliente.Text = ""
        ' Assigning the number 0 to Text relies on VB's implicit conversion, so the box shows the
        ' text "0".
        txtPlazo.Text = 0
        ' Setting SelectedIndex to 0 throws ArgumentOutOfRangeException if the combo has no items,
        ' so CmbTipoVenta must be filled before this runs.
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
        ' FormatCurrency uses the current culture's currency symbol and separators with two
        ' decimals, so the zero balances display as that culture's money format.
        TxtLimiteCreditoCliente.Text = FormatCurrency(0, 2)
        TxtSaldoCliente.Text = FormatCurrency(0, 2)
        txtSaldoDisponible.Text = FormatCurrency(0, 2)
        TxtCliente.Focus()
        ' These counters carry credit-group, per-client price and payment-term values, and they
        ' must return to 0 here so settings from the previous client do not carry over.
        iOpGpoCredito = 0
        iPrecioxCliente = 0
        iPlazo = 0

        ' The border-IVA option is both unchecked and hidden, so it stays out of view until other
        ' code shows it again for a client that uses it.
        chk_UsaIvaFrontera.Checked = False
        chk_UsaIvaFrontera.Visible = False

    End Sub
    ''' <summary>
    ''' Resets the whole document: date, client, totals, header text, detail tables and SAT
    ''' defaults, then the article line, then the related-CFDI controls. The article reset runs
    ''' last, so its values win for any box both steps write.
    ''' </summary>
    Private Sub Reset()
        DpFecha.Value = Date.Today
        iCambiaCliente = 0
        resetCliente()

        ' resetArticulo, called below, writes 0 into these same total boxes, so the value left
        ' showing after Reset is the plain 0 and not this currency text.
        TxtSubTotal.Text = FormatCurrency(0, 2)
        TxtImpIva.Text = FormatCurrency(0, 2)
        txtRetencion.Text = FormatCurrency(0, 2)
        TxtImporte.Text = FormatCurrency(0, 2)
        TxtDescuento.Text = FormatCurrency(0, 2)

        txtObservaciones.Text = ""
        txtOC.Text = ""
        txtTipoCambio.Text = FormatCurrency(1, 2)
        txtFolio.Text = ""
        txtSerie.Text = ""
        gBoxDomicilio.Visible = False
        iOpcEx1 = 1

        ' Rows.Clear removes the data but keeps the schemas built by CrearDtDetalleArticulos, so
        ' the tables stay ready for new rows. dtDatosCredido is cleared too, so it must already
        ' exist when Reset runs.
        dtDatosCredido.Rows.Clear()
        dtDetallePedidoVta.Rows.Clear()
        dtDetallePedidoVtaTempo.Rows.Clear()

        ' The defaults are chosen by code value. If a catalog does not hold that value, the combo
        ' is left with no selection instead of raising an error.
        CboMoneda.SelectedValue = "MXN"

        CboMetodoPago.SelectedValue = "PUE"
        CboFormaPago.SelectedValue = "99"
        cboUsoCfdi.SelectedValue = "P01"
        resetArticulo()

        ' The handler is invoked directly with Nothing for sender and e so the related-CFDI
        ' controls match the current selection. That works only while the handler does not read
        ' either argument.
        cboTipoRelacionCFDI_SelectedIndexChanged(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Returns the article capture line to a blank state with quantity 1. It also clears the price
    ''' authorization, special price and gift flags, so values loaded for one article never apply to
    ''' the next one.
    ''' </summary>
    Public Sub resetArticulo()
        TxtCodigoArticulo.Text = ""
        txtCantidad.Text = 1
        txtId_EmpresaExistencia.Text = ""
        TxtNombreArticulo.Text = ""
        CboUnidadVta.DataSource = Nothing

        TxtExistencia.Text = ""
        txtDisponible.Text = ""
        TxtPrecio.Text = ""
        TxtSubTotal.Text = ""

        ' Choosing index 0 on an empty combo would throw, so when no tax-factor items are loaded
        ' the text is set to 0 instead.
        If CboTipoFactorArt.Items.Count > 0 Then
            CboTipoFactorArt.SelectedIndex = 0
        Else
            CboTipoFactorArt.Text = 0
        End If

        ' These boxes are shared with the document totals, so resetting the article also resets
        ' the totals shown on screen.
        TxtImpIva.Text = 0
        txtPorcDescuento.Text = 0
        TxtDescuento.Text = 0
        TxtImporte.Text = 0
        TxtSubTotal.Text = 0
        cboEmpleado.Visible = False
        lblEmpleado.Visible = False

        ' These three fields hold the price-authorization state of the current article, and
        ' clearing them stops an authorized price from being reused on a different article.
        iTienePrecioAutorizado = 0
        iTieneSolicitudPrecio = 0
        dPrecioSolicitudAutorizado = 0

        iTienePrecioEspecial = 0
        iEsArticuloRegalo = 0
        dPrecioEspecial = 0
        ' Assigning 0 to Checked converts implicitly to False.
        chkSobrePedido.Checked = 0


        txtPorcDescuento.Text = 0
        txtCveProdServ.Text = ""
        txtRetencion.Text = 0


    End Sub
    ''' <summary>
    ''' Prepares the form in a fixed order: toolbar permissions, grid format, combos filled while
    ''' iOpcCbos is 0, the in-memory tables, the SAT catalogs, then iOpcCbos set to 1, and last the
    ''' delivery options. iOpcCbos gives change handlers a flag that tells combo filling apart from
    ''' a user choice.
    ''' </summary>
    Private Sub frmFacturacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The permission check runs only for the INCLUYENTE profile; the comparison trims and
        ' upper-cases the profile, so " incluyente" also matches.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, Me.cmdNuevo, Me.cmdModificar, Me.cmdConsultar, Me.cmdEliminar)
        End If

        VOficina.btnMostrar(cmdRefrescar) 'refrescar
        FormateaGrid()
        iOpcCbos = 0
        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        pubRellenarCboSucursales(cboSucursal, False, Glb_TipoSucursales_Clientes)
        pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")
        CargaEmpleadosTaller(cboEmpleado, False, "Mecanico") 'llenar combo empleado expedidor
        pubRellenarCboTipoFleteImportacion(CboTipoFletePedido)

        ' The guard avoids the exception that SelectedIndex = 0 raises when no employees were
        ' loaded for the role passed to CargaEmpleadosTaller.
        If cboEmpleado.Items.Count > 0 Then
            Me.cboEmpleado.SelectedIndex = 0
        End If

        If CboVendedorConsulta.Items.Count > 0 Then
            ' This selects the seller entry whose value is 0, if the list holds one; otherwise the
            ' combo is left with no selection.
            CboVendedorConsulta.SelectedValue = 0
        End If
        CboEstatusConsulta.SelectedIndex = 0
        CboTipoCreditoConsulta.SelectedIndex = 0
        cboTipoDoctoConsulta.SelectedIndex = 0

        ' The table schemas are built here, once per form instance, and later code that adds
        ' detail rows depends on this step having run.
        CrearDtDetalleArticulos()

        CboTipoServicio.SelectedIndex = 0

        '--------------catalogos SAT
        pubRellenarCboCatalogos(CboMetodoPago, "METODOPAGO", False)
        pubRellenarCboCatalogos(CboFormaPago, "FORMAPAGO", False)

        pubRellenarCboCatalogos(cboFormaPagoConsulta, "FORMAPAGO", True)
        cboFormaPagoConsulta.SelectedValue = 0

        pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        pubRellenarCboCatalogos(cboMonedaConsulta, "MONEDA", True)


        pubRellenarCboCatalogos(CboImpuestoArt, "IMPUESTOS_TRASLADOS", False)
        pubRellenarCboCatalogos(CboTipoFactorArt, "TIPOFACTOR", False)
        pubRellenarCboCatalogos(CboTasaImpArt, "TASA_IVA", False)

        pubRellenarCboCatalogos(CboImpuestoArtR, "IMPUESTOS_TRASLADOS", False)
        pubRellenarCboCatalogos(CboTipoFactorArtR, "TIPOFACTOR", False)
        pubRellenarCboCatalogos(CboTasaImpArtR, "TASA_IVA", False)
        pubRellenarCboCatalogos(cboTipoRelacionCFDI, "TIPO_RELACION_CFDI_FACT", False)

        iOpcCbos = 1

        ' The same permission check runs again after all combos are filled, and the button states
        ' it sets are the ones left when loading ends.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, Me.cmdNuevo, Me.cmdModificar, Me.cmdConsultar, Me.cmdEliminar)
        End If
        ValidaEmpresasCartaPorte()

        ' A null, empty or blank branch list hides both delivery controls. The exact text TODAS
        ' shows both; any other text is treated as a comma-separated list of branch ids.
        If String.IsNullOrWhiteSpace(Glb_Sucursales_Reparto) Then
            pnlTipoEntrega.Visible = False
            btnDomicilioReparto.Visible = False
        Else
            ' Equals is case-sensitive, so "todas" is handled as a list; upper-cased it becomes
            ' TODAS and matches only a branch whose id is TODAS.
            If Glb_Sucursales_Reparto.Equals("TODAS") Then
                pnlTipoEntrega.Visible = True
                btnDomicilioReparto.Visible = True
            Else
                ' The branch id and each list entry are trimmed and upper-cased. With
                ' "S01, s02", both branch "s01 " and branch "S02" match.
                If Glb_Sucursales_Reparto.Split(","c).Select(Function(s) UCase(Trim(s))).Contains(UCase(Trim(Glb_Id_Sucursal))) Then
                    pnlTipoEntrega.Visible = True
                Else
                    pnlTipoEntrega.Visible = False
                End If
                ' This repeats the test above, so in this branch the panel and the button always
                ' end with the same visibility.
                If Glb_Sucursales_Reparto.Split(","c).Select(Function(s) UCase(Trim(s))).Contains(UCase(Trim(Glb_Id_Sucursal))) Then
                    btnDomicilioReparto.Visible = True
                Else
                    btnDomicilioReparto.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stacks the tab, the consultation grid and the article grid to fit the new form height. With
    ''' a form height of 700 and a FrameAcciones height of 60, SSTab becomes 600, and with
    ''' FrameConsultas at 100 the grid becomes 460.
    ''' </summary>
    Private Sub frmPedidosVentas_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Any step that raises an error is skipped and the next one still runs, so one failing
        ' assignment leaves the other heights updated.
        On Error Resume Next

        ' SSTab is sized first because both grid heights below are derived from its new height.
        SSTab.Height = Me.Height - FrameAcciones.Height - 40

        Grid.Height = SSTab.Height - FrameConsultas.Height - 40


        ' The article grid gets what is left after the capture frame, the detail tab and a
        ' 30-pixel margin.
        GridArti.Height = SSTab.Height - FrameVenta.Height - tabDetalle.Height - 30

    End Sub

    ''' <summary>
    ''' Enables the seven toolbar buttons that DesActivaAcciones disables, so the two methods mirror
    ''' each other.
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
    ''' Enables Accept and Cancel, the pair that DesActivaOpciones turns off.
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
    ''' Opens the capture frame and sets which fields may be edited according to AccionPedidoVenta.
    ''' With 1, the document type defaults to COTIZACION and the detail tabs stay closed while the
    ''' header, branch and client are editable. With 2, branch and document type are locked and the
    ''' detail tabs open. Any other value only enables the frame.
    ''' </summary>
    Private Sub ActivaControles()

        FrameVenta.Enabled = True

        ''Esta opcion es sólo para altas de ventas a credito y de contado

        If AccionPedidoVenta = 1 Then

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

            ' The client stays editable unless detail rows exist and iCambiaCliente is 1. With
            ' three rows and iCambiaCliente at 0, the client can still be changed.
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
    ''' Locks the capture frame and the parts tab but enables tabE; tabDetalle keeps whatever state
    ''' it had.
    ''' </summary>
    Private Sub DesActivaControles()
        FrameVenta.Enabled = False
        tabRefacciones.Enabled = False
        tabE.Enabled = True
    End Sub

    ''' <summary>
    ''' Reloads the consultation grid through RellenaGrid.
    ''' </summary>
    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Function EstableceSql() As String
    End Function


End Class
