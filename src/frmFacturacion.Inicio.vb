' Holds the setup and housekeeping part of the billing form. CrearDtDetalleArticulos defines the
' in-memory tables the form works with: sale detail lines, a temporary copy of the same shape,
' related CFDI documents, applications, and a per-article lookup row. The Load handler fills the
' combos, builds those tables once, and decides from Glb_Sucursales_Reparto whether the delivery
' controls appear. Reset, resetCliente and resetArticulo return the form to a blank sale, with
' Reset calling the other two in a fixed order. The Activa/DesActiva pairs switch the action
' buttons, the accept/cancel buttons and the editing frame between browsing and editing.
Imports System.Net.Mail
Imports Newtonsoft
Imports Newtonsoft.Json
Imports System.Console
Imports ThoughtWorks.QRCode.Codec
Imports System.Drawing.Imaging
Imports System.Linq
Imports PuppeteerSharp
Imports CrystalDecisions.Shared
Imports Azure.Storage.Blobs
Imports Azure.Storage.Blobs.Models
Imports Azure.Storage.Sas
Imports Microsoft.Extensions.Logging.Abstractions
Imports OfficeOpenXml.FormulaParsing.Excel.Functions.Math


Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

#End Region
#Region "Etiquetado Código en tabla dt*"
    Dim iEtiquetadoDt As Integer

#End Region

#Region "Procedimientos"
    ''' <summary>
    ''' Adds columns to tables that must already exist, except dtInfoArticuloVenta, which is created
    ''' here. It must run only once per form instance, because a second Columns.Add with the same
    ''' name on the detail tables raises a DuplicateNameException.
    ''' </summary>
    Public Sub CrearDtDetalleArticulos()

        ' Column order fixes the ordinals, as the trailing '0 and '8 marks show: Movimiento is 0
        ' and Descripcion is 8, so code that reads cells by index depends on this order.
        ' Quantities and the tax rate are Decimal while money columns are Double, so arithmetic
        ' mixing them needs an explicit conversion.
        dtDetallePedidoVta.Columns.Add("Movimiento", Type.GetType("System.String"))      '0
        dtDetallePedidoVta.Columns.Add("Division", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("Depto", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("Familia", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("Inventariable", Type.GetType("System.Int32"))
        dtDetallePedidoVta.Columns.Add("SobrePedido", Type.GetType("System.Int32"))
        dtDetallePedidoVta.Columns.Add("Porc_Sobre_Pedido", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("CodigoArticulo", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("Descripcion", Type.GetType("System.String"))     '8
        dtDetallePedidoVta.Columns.Add("cantidad", Type.GetType("System.Decimal"))
        dtDetallePedidoVta.Columns.Add("CantPendiente", Type.GetType("System.Decimal"))
        dtDetallePedidoVta.Columns.Add("Disponible", Type.GetType("System.Decimal"))
        dtDetallePedidoVta.Columns.Add("unidadvta", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("preciovta", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("precio", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("iva", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("impiva", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("importe", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("porcdscto", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("dscto", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("ret", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("impret", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("subtotal", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("id_precio", Type.GetType("System.Int32"))
        dtDetallePedidoVta.Columns.Add("preciolista", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("id_empleado", Type.GetType("System.Int32"))
        dtDetallePedidoVta.Columns.Add("PedidoTaller", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("costo", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("c_ClaveUnidad", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("c_ClaveProdServ", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("c_Impuesto", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("c_TipoFactor", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("c_Tasa", Type.GetType("System.Decimal"))
        'Ret
        dtDetallePedidoVta.Columns.Add("c_ImpuestoR", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("c_TipoFactorR", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("c_TasaR", Type.GetType("System.Decimal"))
        dtDetallePedidoVta.Columns.Add("TicketDscto", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("iTienePromo", Type.GetType("System.Int32"))
        dtDetallePedidoVta.Columns.Add("TipoPromo", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("ClavePromo", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("OpcionPromo", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("Id_Promo", Type.GetType("System.Int32"))

        'Temporal
        dtDetallePedidoVtaTempo.Columns.Add("Movimiento", Type.GetType("System.String"))   '0
        ' The temporary table repeats the detail schema exactly: the same 42 columns, in the same
        ' order, with the same types. A column added to one table must go into the other at the
        ' same position, or rows copied by position between them will misalign.
        dtDetallePedidoVtaTempo.Columns.Add("Division", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("Depto", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("Familia", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("Inventariable", Type.GetType("System.Int32"))
        dtDetallePedidoVtaTempo.Columns.Add("SobrePedido", Type.GetType("System.Int32"))
        dtDetallePedidoVtaTempo.Columns.Add("Porc_Sobre_Pedido", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("CodigoArticulo", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("Descripcion", Type.GetType("System.String"))   '8
        dtDetallePedidoVtaTempo.Columns.Add("cantidad", Type.GetType("System.Decimal"))
        dtDetallePedidoVtaTempo.Columns.Add("CantPendiente", Type.GetType("System.Decimal"))
        dtDetallePedidoVtaTempo.Columns.Add("Disponible", Type.GetType("System.Decimal"))
        dtDetallePedidoVtaTempo.Columns.Add("unidadvta", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("preciovta", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("precio", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("iva", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("impiva", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("importe", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("porcdscto", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("dscto", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("ret", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("impret", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("subtotal", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("id_precio", Type.GetType("System.Int32"))
        dtDetallePedidoVtaTempo.Columns.Add("preciolista", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("id_empleado", Type.GetType("System.Int32"))
        dtDetallePedidoVtaTempo.Columns.Add("PedidoTaller", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("costo", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("c_ClaveUnidad", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("c_ClaveProdServ", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("c_Impuesto", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("c_TipoFactor", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("c_Tasa", Type.GetType("System.Decimal"))
        'Ret
        dtDetallePedidoVtaTempo.Columns.Add("c_ImpuestoR", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("c_TipoFactorR", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("c_TasaR", Type.GetType("System.Decimal"))
        dtDetallePedidoVtaTempo.Columns.Add("TicketDscto", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("iTienePromo", Type.GetType("System.Int32"))
        dtDetallePedidoVtaTempo.Columns.Add("TipoPromo", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("ClavePromo", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("OpcionPromo", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("Id_Promo", Type.GetType("System.Int32"))


        'Carga Cbo RelCfdi
        dtRelCfdi.Columns.Add("Cve_Documento", Type.GetType("System.String"))
        ' Each related-document row pairs a document key with the related document's key and its
        ' UUID, all stored as strings.
        dtRelCfdi.Columns.Add("Cve_Documento_Rel", Type.GetType("System.String"))
        dtRelCfdi.Columns.Add("UUID_Rel", Type.GetType("System.String"))
        'Carga Cbo Aplicaciones
        dtAplicaciones.Columns.Add("Cve_Documento", Type.GetType("System.String"))
        ' Saldo_Docto is a String column, so any code summing balances must parse it first.
        dtAplicaciones.Columns.Add("Saldo_Docto", Type.GetType("System.String"))
        dtAplicaciones.Columns.Add("Aplicacon", Type.GetType("System.String"))

        '''''''''''''''''''''''''''''''DATATABLE BUSCA ART

        dtInfoArticuloVenta = New DataTable("dtArticulosMenudeo")
        ' Unlike the detail tables, this lookup table is rebuilt from scratch on every call, so it
        ' never collects duplicate columns. Its tax-rate columns are strings, while the matching
        ' detail columns are Decimal.
        dtInfoArticuloVenta.Columns.Add("TipoSucursal", Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("Articulo", Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("Nombre", Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("Division", Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("Depto", Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("Familia", Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("Marca", Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("c_ClaveProdServ", Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("c_ClaveUnidad", Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("UnidadVenta", Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("c_TasaOcuotaIva", Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("c_tTasaOcuotaIvaFrontera", Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("c_ImpuestoR", Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("c_TipoFactorR", Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("c_TasaOcuotaIvaR", Type.GetType("System.String"))
        dtInfoArticuloVenta.Columns.Add("Existencia", Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("CantPedida", Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("PrecioLista", Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("CostoPromedio", Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("CostoUltimo", Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("Inventariable", Type.GetType("System.Int32"))
        dtInfoArticuloVenta.Columns.Add("TieneSolicitud_AutorizacionPrecio", Type.GetType("System.Int32"))
        dtInfoArticuloVenta.Columns.Add("EstatusSolicitud_AutorizacionPrecio", Type.GetType("System.Int32"))
        dtInfoArticuloVenta.Columns.Add("PrecioSolicitud_Autorizacion", Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("TienePrecioEspecial", Type.GetType("System.Int32"))
        dtInfoArticuloVenta.Columns.Add("PrecioEspecial", Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("CostoMin", Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("CostoMax", Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("Es_ArtRegalo", Type.GetType("System.Int32"))
        dtInfoArticuloVenta.Columns.Add("PrecioRegalo", Type.GetType("System.Double"))
        dtInfoArticuloVenta.Columns.Add("DsctoRegalo", Type.GetType("System.Double"))

    End Sub

    ''' <summary>
    ''' Clears only the customer part of the sale: identity, fiscal regime, address, credit figures
    ''' and the salesperson list. It also zeroes the credit group, per-customer price and term
    ''' flags, so the next customer starts without the previous one's terms.
    ''' </summary>
    Public Sub resetCliente()
        TxtNombreCliente.Text = ""
        TxtConcepto.Text = ""
        TxtCliente.Text = ""
        txtc_RegimenFiscal.Text = ""
        txtRegimenFiscal.Text = ""
        TxtRfcCliente.Text = ""
        txtEstatusCliente.Text = ""
        ' Assigning the Integer 0 to Text relies on implicit conversion and shows "0".
        txtPlazo.Text = 0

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
        ' FormatCurrency uses the current culture's currency symbol and separators, with two
        ' decimals.
        TxtLimiteCreditoCliente.Text = FormatCurrency(0, 2)
        TxtSaldoCliente.Text = FormatCurrency(0, 2)
        txtSaldoDisponible.Text = FormatCurrency(0, 2)
        ' Focus is left on the customer code box, ready for the next entry.
        TxtCliente.Focus()
        iOpGpoCredito = 0
        iPrecioxCliente = 0
        iPlazo = 0
        chk_UsaIvaFrontera.Checked = False
        chk_UsaIvaFrontera.Visible = False
    End Sub

    ''' <summary>
    ''' Fully resets the sale: clears the customer, the totals, the document fields and the three
    ''' detail tables, sets default catalog values, then clears the article fields. The catalog
    ''' defaults can only match after Load has filled those combos.
    ''' </summary>
    Private Sub Reset()

        DpFecha.Value = Date.Today
        iCambiaCliente = 0

        ' Runs before the totals are cleared. Because resetArticulo runs later, the totals boxes
        ' end up showing 0 rather than the currency text set just below.
        resetCliente()

        TxtSubTotal.Text = FormatCurrency(0, 2)
        TxtImpIva.Text = FormatCurrency(0, 2)
        txtRetencion.Text = FormatCurrency(0, 2)
        TxtImporte.Text = FormatCurrency(0, 2)
        TxtDescuento.Text = FormatCurrency(0, 2)

        txtObservaciones.Text = String.Empty
        txtOC.Text = String.Empty
        txtTipoCambio.Text = FormatCurrency(1, 2)
        txtFolio.Text = ""
        txtSerie.Text = ""

        gBoxDomicilio.Visible = False
        iOpcEx1 = 1

        ' Rows.Clear keeps each table's columns, so CrearDtDetalleArticulos does not need to run
        ' again after a reset.
        dtDatosCredido.Rows.Clear()
        dtDetallePedidoVta.Rows.Clear()
        dtDetallePedidoVtaTempo.Rows.Clear()

        ' SelectedValue picks the combo entry by its bound value, not by its display text.
        CboMoneda.SelectedValue = "MXN"
        CboMetodoPago.SelectedValue = "PUE"
        CboFormaPago.SelectedValue = "99"
        cboUsoCfdi.SelectedValue = "P01"

        resetArticulo()

        ' Calls the relation-type handler directly, with Nothing for the sender and event
        ' arguments, so the controls that depend on it follow the current selection. That handler
        ' must therefore cope with null arguments.
        cboTipoRelacionCFDI_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Clears the article being entered. The quantity starts at 1, and the authorized-price,
    ''' special-price and gift flags are zeroed, so the next article cannot inherit the previous
    ''' article's pricing.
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
        ' Index 0 is selected when items exist; only an empty list shows 0.
        If CboTipoFactorArt.Items.Count > 0 Then CboTipoFactorArt.SelectedIndex = 0 Else CboTipoFactorArt.Text = 0 '01/06/2021
        TxtImpIva.Text = 0
        txtPorcDescuento.Text = 0
        TxtDescuento.Text = 0
        TxtImporte.Text = 0
        TxtSubTotal.Text = 0
        ' The employee picker stays hidden until something later makes it visible again.
        cboEmpleado.Visible = False
        lblEmpleado.Visible = False

        iTienePrecioAutorizado = 0
        iTieneSolicitudPrecio = 0
        dPrecioSolicitudAutorizado = 0.0
        iTienePrecioEspecial = 0
        iEsArticuloRegalo = 0
        dPrecioEspecial = 0.0
        chkSobrePedido.Checked = False

        txtPorcDescuento.Text = 0
        txtCveProdServ.Text = ""
        txtRetencion.Text = 0
    End Sub

    ''' <summary>
    ''' Fills all the combos and builds the tables before the form is used. The combos must be
    ''' filled before any Reset can select catalog values in them.
    ''' </summary>
    Private Sub frmFacturacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Runs only when the profile, trimmed and upper-cased, is INCLUYENTE, and passes the form
        ' name together with the four action buttons.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)

        btnMostrar(cmdRefrescar)
        FormateaGrid()
        ' iOpcCbos stays 0 for the whole block of combo filling below and is set to 1 only after
        ' it ends.
        iOpcCbos = 0

        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        pubRellenarCboSucursales(cboSucursal, False, Glb_TipoSucursales_Clientes)

        pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")
        CargaEmpleadosTaller(cboEmpleado, False, "Mecanico")
        pubRellenarCboTipoFleteImportacion(CboTipoFletePedido)


        ' Setting SelectedIndex to 0 on an empty combo would throw an ArgumentOutOfRangeException,
        ' so the index is set only when the combo has items.
        If cboEmpleado.Items.Count > 0 Then
            cboEmpleado.SelectedIndex = 0
        End If
        If CboVendedorConsulta.Items.Count > 0 Then
            ' Selects the entry whose bound value is 0.
            CboVendedorConsulta.SelectedValue = 0
        End If

        CboEstatusConsulta.SelectedIndex = 0
        CboTipoCreditoConsulta.SelectedIndex = 0
        cboTipoDoctoConsulta.SelectedIndex = 0

        ' This is the only call to CrearDtDetalleArticulos in this file. It comes after the combos
        ' above and before the catalog combos below.
        CrearDtDetalleArticulos()
        CboTipoServicio.SelectedIndex = 0

        pubRellenarCboCatalogos(CboMetodoPago, "METODOPAGO", False)
        pubRellenarCboCatalogos(CboFormaPago, "FORMAPAGO", False)
        pubRellenarCboCatalogos(cboFormaPagoConsulta, "FORMAPAGO", 1)
        cboFormaPagoConsulta.SelectedValue = 0

        pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        pubRellenarCboCatalogos(cboMonedaConsulta, "MONEDA", 1)

        pubRellenarCboCatalogos(CboImpuestoArt, "IMPUESTOS_TRASLADOS", False)
        pubRellenarCboCatalogos(CboTipoFactorArt, "TIPOFACTOR", False)
        pubRellenarCboCatalogos(CboTasaImpArt, "TASA_IVA", False)
        pubRellenarCboCatalogos(CboImpuestoArtR, "IMPUESTOS_TRASLADOS", False)
        pubRellenarCboCatalogos(CboTipoFactorArtR, "TIPOFACTOR", False)
        pubRellenarCboCatalogos(CboTasaImpArtR, "TASA_IVA", False)

        pubRellenarCboCatalogos(cboTipoRelacionCFDI, "TIPO_RELACION_CFDI_FACT", False)

        iOpcCbos = 1

        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        ' Runs after the combos are filled and the flag is set to 1.
        ValidaEmpresasCartaPorte()


        ' Rules for Glb_Sucursales_Reparto: blank hides both delivery controls, and the exact,
        ' case-sensitive "TODAS" shows both. Any other value is read as a comma list whose
        ' trimmed, upper-cased entries are matched against the trimmed, upper-cased branch id.
        ' For example, "01,05" and "01, 05" both show the controls for branch "05".
        If String.IsNullOrWhiteSpace(Glb_Sucursales_Reparto) Then
            pnlTipoEntrega.Visible = False
            btnDomicilioReparto.Visible = False
        Else
            ' The Equals test is ordinal and case-sensitive, so "todas" falls through to the list
            ' check, where it matches only a branch id of TODAS.
            If Glb_Sucursales_Reparto.Equals("TODAS") Then
                pnlTipoEntrega.Visible = True
                btnDomicilioReparto.Visible = True
            Else
                ' Split on commas gives entries such as "01" and " 05". Each is trimmed and
                ' upper-cased before Contains compares it with the branch id normalized the same
                ' way.
                If Glb_Sucursales_Reparto.Split(","c).Select(Function(s) UCase(Trim(s))).Contains(UCase(Trim(Glb_Id_Sucursal))) Then
                    pnlTipoEntrega.Visible = True
                Else
                    pnlTipoEntrega.Visible = False
                End If

                ' Repeats the same membership test as the panel, so the panel and the delivery
                ' button always end with the same visibility.
                If Glb_Sucursales_Reparto.Split(","c).Select(Function(s) UCase(Trim(s))).Contains(UCase(Trim(Glb_Id_Sucursal))) Then
                    btnDomicilioReparto.Visible = True
                Else
                    btnDomicilioReparto.Visible = False

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lays out the tab and grids from the form height. For example, a height of 600 with
    ''' FrameAcciones at 80 gives an SSTab height of 480. With FrameConsultas at 100, Grid becomes
    ''' 340. With FrameVenta at 200 and tabDetalle at 150, GridArti becomes 100.
    ''' </summary>
    Private Sub frmPedidosVentas_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' On Error Resume Next lets any assignment that fails be skipped while the remaining lines
        ' still run.
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
        GridArti.Height = SSTab.Height - FrameVenta.Height - tabDetalle.Height - 30
    End Sub

    ''' <summary>
    ''' Turns on the same seven browsing buttons that DesActivaAcciones turns off.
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
    ''' Accept and cancel are switched together, as a pair separate from the browsing buttons.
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
    ''' Only FrameVenta is enabled for every action. The rest depends on AccionPedidoVenta, and
    ''' controls not named in a branch keep whatever state they already had.
    ''' </summary>
    Private Sub ActivaControles()

        FrameVenta.Enabled = True
        ' A new sale starts as COTIZACION, with the detail and parts tabs disabled, while the
        ' branch, currency, exchange rate, customer and document type stay editable.
        If AccionPedidoVenta = eTipoAccionVta.NuevaVenta Then
            cboTipoDocumento.Text = "COTIZACION"
            tabDetalle.Enabled = False
            tabRefacciones.Enabled = False
            cboSucursal.Enabled = True
            CboMoneda.Enabled = True
            txtTipoCambio.Enabled = True

            TxtCliente.Enabled = True
            BtnBuscarCliente.Enabled = True

            cboTipoDocumento.Enabled = True
        End If
        ' Editing locks the branch and the document type, and opens the payment, date and notes
        ' fields along with both detail tabs.
        If AccionPedidoVenta = eTipoAccionVta.ModificaVenta Then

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

            ' There are three cases for the customer. With no detail lines, it can always be
            ' changed. With lines and iCambiaCliente = 1, it is locked. With lines and
            ' iCambiaCliente = 0, it stays editable.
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
    ''' Closes the sale frame and the parts tab, but enables tabE, so tabE is usable while browsing.
    ''' </summary>
    Private Sub DesActivaControles()

        FrameVenta.Enabled = False
        tabRefacciones.Enabled = False
        tabE.Enabled = True

    End Sub

#End Region

#Region "Botones"


    ''' <summary>
    ''' Refresh only rebuilds the grid through RellenaGrid. It changes no filters or form state.
    ''' </summary>
    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Function EstableceSql() As String

    End Function


#End Region

End Class
