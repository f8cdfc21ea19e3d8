''' <summary>
''' Facturación: its forms are opened from MnuFacturacion and their jobs (the document list, the
''' stamping checks, the cancellation request) run through the forms' own code against the stand-in
''' host, which answers with the rows each test hands in.
''' </summary>
<Collection("Ventanas")>
Public Class FacturacionTests
    Implements IDisposable

    ''' <summary>The catalogue tables that the forms' Load fills its combos from (value, text).</summary>
    Private Shared ReadOnly TablasDeCombos As String() = {"Sucursales", "Nom_Empleados", "XmlTablas", "c_Moneda", "c_FormaPago",
        "c_MetodoPago", "c_TipoFactor", "c_Impuesto", "c_TasaOCuota", "c_TipoRelacion", "c_UsoCFDI", "c_Pais"}

    ''' <summary>The columns of CLI_SP_MostrarDoctosFacturacion that frmFacturacion's list reads.</summary>
    Private Shared ReadOnly ColumnasDoctos As String() = {"Accion", "CveTipoDocto", "Sol. Autorizacion", "id_sucursal", "TipoServicio", "MovimientoTaller",
        "Caso", "movimiento", "cfdi_uuid", "cfdi_canc_acuse", "Estatus", "EstadoSAT", "StatusCanc", "Cotizacion", "Poliza", "CPoliza", "Id_Cliente",
        "NombreCliente", "Concepto", "Renglones", "Moneda", "Tcambio", "TipoCredito", "id_Usuario", "RFC", "c_ClaveCancelacion", "MotivoCancelacion", "UUID_RelCANC"}

    Public Sub New()
        Servidor.OlvidarRespuestas()
        For Each Nombre In TablasDeCombos
            Servidor.Responder(Nombre, Tabla({"Id", "Descripcion"}, {"01", "UNO"}))
        Next
        ' The sellers' keys are text, as RTrim(Id_Vendedor) gives them.
        Servidor.Responder("Vendedores", Tabla({"Id_Vendedor", "Nombre"}, {"7", "VENDEDOR"}))
        Servidor.LimpiarRegistro()
    End Sub

    ''' <summary>Each test leaves the program as a fresh start finds it.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Hija In torreVio.My.MyProject.Forms.MdiPrincipal.MdiChildren
            Hija.Close()
        Next
        torreVio.My.MyProject.Forms.MdiPrincipal.Close()
        Servidor.OlvidarRespuestas()
        SqlClient.SqlConnection.ClearAllPools()
    End Sub

    ''' <summary>Opens a form from the Facturación menu, answering any message box it shows.</summary>
    Private Shared Function Abrir(Titulo As String, Optional Mensajes As List(Of String) = Nothing) As Form
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Principal.Show()
        Using A As New Avisos(DialogResult.OK)
            Principal.MnuFacturacion.DropDownItems.Cast(Of ToolStripItem)().Single(Function(O) O.Text = Titulo).PerformClick()
            Application.DoEvents()
            If Mensajes IsNot Nothing Then Mensajes.AddRange(A.Mensajes)
        End Using
        Return Principal.ActiveMdiChild
    End Function

    Private Shared Function Llamadas(Procedimiento As String) As List(Of String)
        Return Servidor.Registro().Where(Function(L) L.StartsWith("RPC " & Procedimiento)).ToList()
    End Function

    ''' <summary>One document of the list: the given type, status and UUID, the rest plain values.</summary>
    Private Shared Function Documento(Tipo As String, Estatus As String, UUID As String) As DataTable
        Dim T As New DataTable
        For Each C In ColumnasDoctos
            T.Columns.Add(C, GetType(String))
        Next
        T.Columns.Add("iTipoentrega", GetType(Integer))
        T.Columns.Add("iCliente", GetType(Boolean))
        For Each C In {"cantidad", "SubTotal", "impuestoart", "descuentoart", "neto"}
            T.Columns.Add(C, GetType(Decimal))
        Next
        T.Columns.Add("Fecha", GetType(Date))
        T.Columns.Add("Fum", GetType(Date))
        Dim R = T.NewRow()
        For Each C In ColumnasDoctos
            R(C) = ""
        Next
        R("Accion") = "Timbrar" : R("CveTipoDocto") = Tipo : R("Estatus") = Estatus : R("cfdi_uuid") = UUID
        R("movimiento") = "FAC000123" : R("Id_Cliente") = "0025" : R("NombreCliente") = "CLIENTE DE PRUEBA" : R("id_sucursal") = "01"
        R("iTipoentrega") = 1 : R("iCliente") = False
        R("cantidad") = 2D : R("SubTotal") = 100D : R("impuestoart") = 16D : R("descuentoart") = 0D : R("neto") = 116D
        R("Fecha") = #3/15/2024# : R("Fum") = #3/15/2024#
        T.Rows.Add(R)
        Return T
    End Function

    ''' <summary>Clicks a button of the form and gives back the text of each message box it shows.</summary>
    Private Shared Function Pulsar(Forma As Form, Nombre As String) As List(Of String)
        Using A As New Avisos(DialogResult.OK)
            Ctl(Of Button)(Forma, Nombre).PerformClick()
            Return A.Mensajes.ToList()
        End Using
    End Function


    ''' <summary>Types into the box key by key as a user does: each key goes through the box's
    ''' KeyPress, and a key it lets through takes the place of the selection.</summary>
    Private Shared Sub Teclear(Caja As TextBox, Texto As String)
        For Each Tecla In Texto
            Dim Pulso As New KeyPressEventArgs(Tecla)
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Caja, {Pulso})
            If Not Pulso.Handled Then Caja.SelectedText = Tecla
        Next
    End Sub

    ''' <summary>frmFacturacion listing one document of the given type and status, and the status
    ''' that DameEstatusPedidoVenta gives for it (status, type, delivered, authorized, action).</summary>
    Private Shared Function FacturacionCon(Tipo As String, Estatus As String, Optional Poliza As String = "") As torreVio.frmFacturacion
        Dim Forma = CType(Abrir("Facturación"), torreVio.frmFacturacion)
        Dim Doc = Documento(Tipo, Estatus, "")
        Doc.Rows(0)("Poliza") = Poliza
        Servidor.Responder("CLI_SP_MostrarDoctosFacturacion", Doc)
        Servidor.Responder("DameEstatusPedidoVenta", Tabla({"Estatus", "TipoDocto", "Pedido_AV", "Autorizado", "Accion"}, {Estatus, Tipo, "0", "NO", ""}))
        Assert.Empty(Pulsar(Forma, "cmdRefrescar"))
        Forma.Grid.CurrentCell = Forma.Grid.Rows(0).Cells("ColVenta")
        Servidor.LimpiarRegistro()
        Return Forma
    End Function

    ''' <summary>The order that frmColocarPedidoVta shows: its header, no line with stock and one
    ''' line without it (10 ordered, 6 available, 5 in transit).</summary>
    Private Shared Sub ResponderPedido(Optional SinETA As Boolean = False)
        Dim Encabezado = Tabla({"Id_Cliente", "Nombre", "Vendedor", "Concepto", "OC", "Observaciones", "Sucursal", "TipoVenta", "FormaPago", "MetodoPago", "UsoCFDI",
                                "Moneda", "TC", "RenArt", "Subtotal", "Impuestos", "Retenciones", "Descto", "Total", "facturaUnica", "Fecha", "FechaVence"},
                               {"0025", "CLIENTE DE PRUEBA", "VENDEDOR", "PEDIDO", "", "", "01", "CREDITO", "99", "PPD", "G01", "MXN", "1", "1/10", "100", "16", "0", "0", "116", True, #3/15/2024#, #4/14/2024#})
        Dim Columnas = {"Movimiento", "EmpresaExistencia", "Renglon", "Articulo", "Descripcion", "UnidadVta", "Pedida", "Existencia", "Disponible", "EnTransito", "Apartada"}
        Dim ConExistencia = Tabla(Columnas, {"FAC000123", "1", "1", "ART-00", "OTRO", "PZA", 1D, 5D, 5D, 0D, 0D})
        ConExistencia.Rows.Clear()
        Dim SinExistencia = Tabla(Columnas.Concat({"ETA", "DiasETA"}).ToArray(), {"FAC000123", "1", "2", "ART-01", "FILTRO DE ACEITE", "PZA", 10D, 6D, 6D, 5D, 0D, If(SinETA, Nothing, CObj(#3/20/2024#)), 5})
        Servidor.Responder("CLI_SP_TraerInfoPedidoVta", Encabezado, ConExistencia, SinExistencia)
    End Sub

    ''' <summary>Answers the service SRV-01 (price 100, IVA 16, the retention rate given) and types its
    ''' code in the saved quotation's line.</summary>
    Private Shared Sub TeclearServicio(Forma As torreVio.frmFacturacion, Retencion As Decimal)
        Servidor.Responder("SPR_TraerDatosArticulo", Tabla({"Es_ArtRegalo", "TipoSucursal", "Inventariable", "Nombre", "c_ClaveUnidad", "UnidadVenta", "Existencia",
            "PrecioLista", "CantidadPedida", "ivaFron", "iva", "c_TasaOCuotaR", "c_ClaveProdServ", "Division", "Depto", "Familia", "Marca", "EstatusSolicitud_AutorizacionPrecio",
            "PrecioSolicitud_Autorizacion", "TieneSolicitud_AutorizacionPrecio", "TienePrecioEspecial", "PrecioEspecial", "CostoPromedio", "CostoMin", "CostoMax"},
            {0, 2, 0, "SERVICIO DE MANTENIMIENTO", "E48", "SERVICIO", 0D, 100D, 0D, 8D, 16D, Retencion, "72101500", "SE", "10", "10", "", 0, 0D, 0, 0, 0D, 50D, 40D, 60D}))
        Servidor.Responder("SPR_TraerPedidosArticuloEnTransito", Tabla({"EnTransito"}, {0D}))
        Servidor.ResponderSalida("SPR_EsArticuloMenudeo", "@msg", "NO")
        Servidor.ResponderSalida("SPR_EsArticuloMenudeo", "@iCantidadN", 1D)
        Forma.TxtCodigoArticulo.Text = "SRV-01"
    End Sub

    ''' <summary>Adds the typed line, saves the quotation and returns its one detail call.</summary>
    Private Shared Function AgregarYGuardar(Forma As torreVio.frmFacturacion) As String
        Assert.Empty(Pulsar(Forma, "cmdAgregaaArt"))
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.Yes)
            Ctl(Of Button)(Forma, "CmdAceptar").PerformClick()
            Assert.Contains(A.Mensajes, Function(M) M.Contains("COT000900  modificado satisfactoriamente"))
        End Using
        Return Assert.Single(Lineas("RPC CLI_SP_ModificaDetalleDoctoVta"))
    End Function

    ''' <summary>The SAT catalogues that a new quotation's combos read, and customer 0025's lookup.</summary>
    Private Shared Sub ResponderCatalogosYCliente()
        Servidor.Responder("c_MetodoPago", Tabla({"Id", "Descripcion"}, {"PUE", "PAGO EN UNA EXHIBICION"}, {"PPD", "PAGO EN PARCIALIDADES"}))
        Servidor.Responder("c_FormaPago", Tabla({"Id", "Descripcion"}, {"03", "TRANSFERENCIA"}, {"99", "POR DEFINIR"}))
        Servidor.Responder("c_UsoCFDI", Tabla({"Id", "Descripcion"}, {"G01", "ADQUISICION DE MERCANCIAS"}, {"G03", "GASTOS EN GENERAL"}))
        Servidor.Responder("c_Moneda", Tabla({"Id", "Descripcion"}, {"MXN", "MXN"}, {"USD", "USD"}))
        Servidor.Responder("CLI_SP_TraerDatosxClientexSucursal", Tabla(
            {"NombreCliente", "RfcCliente", "PlazoCliente", "ListaPrecioCliente", "c_FormaDePagoCliente", "c_UsoCFDI", "DireccionFCliente", "CiudadFCliente",
             "CodigoPostalFCliente", "PaisFCliente", "c_PaisFCliente", "c_RegimenFiscalCli", "Id_VendedorCliente", "Nom_VendedorCliente"},
            {"CLIENTE DE PRUEBA", "CPR990101AAA", "30", "1", "03", "G01", "AV. UNO 100", "MONTERREY", "64000", "MEXICO", "MEX", "601", "7", "VENDEDOR"}))
    End Sub

    ''' <summary>A new quotation whose header is captured as the customer's lookup leaves it, saved
    ''' with Aceptar; the host gives it movement COT000900. The boxes shown are handed back.</summary>
    Private Shared Function CotizacionGuardada(Mensajes As List(Of String)) As torreVio.frmFacturacion
        ResponderCatalogosYCliente()
        Dim Forma = CType(Abrir("Facturación"), torreVio.frmFacturacion)
        Assert.Empty(Pulsar(Forma, "cmdNuevo"))
        Using A As New Avisos(DialogResult.OK)
            Forma.DpFecha.Value = #3/15/2024#
            Forma.TxtCliente.Text = "0025"
            Salir(Forma.TxtCliente)
            Forma.TxtConcepto.Text = "Cotizacion de prueba"
            Mensajes.AddRange(A.Mensajes)
        End Using
        Servidor.ResponderSalida("CLI_SP_InsertaDoctoVta", "@MovimientoNuevo", "COT000900")
        Servidor.ResponderSalida("CLI_SP_InsertaDoctoVta", "@Folio", "900")
        Servidor.ResponderSalida("CLI_SP_InsertaDoctoVta", "@iError", 0)
        Servidor.ResponderSalida("CLI_SP_ActualizaCFDI_Relacionados", "@iError", 0)
        Servidor.LimpiarRegistro()
        Mensajes.AddRange(Pulsar(Forma, "CmdAceptar"))
        Return Forma
    End Function

    ''' <summary>An article with 16 % IVA is added to a saved quotation and the quotation saved again:
    ''' the rate combo shows the article's percentage, and its line reaches
    ''' CLI_SP_ModificaDetalleDoctoVta with the tax factor Tasa, the rate as 16 and as 0.16.</summary>
    <Fact>
    Public Sub UnRenglonConIvaDel16SeAgregaYSeGuarda()
        ' The rates as the server gives them: the key a decimal, the percentage shown a float.
        Servidor.Responder("c_TasaOCuota", Tabla({"Clave", "Descripcion"}, {0D, 0.0}, {0.08D, 8.0}, {0.16D, 16.0}))
        ' The tax factors by their key, and in the SAT's order where the statement asks for it.
        Servidor.Responder("c_TipoFactor", Tabla({"Clave", "Descripcion"}, {"Cuota", "Cuota - Cuota"}, {"Exento", "Exento - Exento"}, {"Tasa", "Tasa - Tasa"}))
        Servidor.Responder("When 'Tasa' Then 1 When 'Cuota' Then 2", Tabla({"Clave", "Descripcion"}, {"Tasa", "Tasa - Tasa"}, {"Cuota", "Cuota - Cuota"}, {"Exento", "Exento - Exento"}))
        Dim Forma = CotizacionGuardada(New List(Of String))
        TeclearServicio(Forma, 0D)
        Using A As New Avisos(DialogResult.OK)
            Salir(Forma.TxtCodigoArticulo)
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Equal("16", Forma.CboTasaImpArt.Text)
        Assert.Equal("16.00", Forma.TxtImpIva.Text)
        Dim Detalle = AgregarYGuardar(Forma)
        ' The article, its unit, quantity, prices, the rate 16 and its IVA, and its c_Tasa 0.16.
        Assert.Contains("'SRV-01', 'SERVICIO DE MANTENIMIENTO', 1, 0, 1, 'SERVICIO', 100, 100, 16, 16, 100, 0, 0, 0, 0, 116, ", Detalle)
        Assert.Contains("'E48', '72101500', '01', 'Tasa', 0.16, ", Detalle)
    End Sub

    ''' <summary>A line with a 10 % discount and a 4 % retention: the retention, like the IVA, is
    ''' taken on the discounted amount (4 % of 90), so the CFDI's base and amount agree.</summary>
    <Fact>
    Public Sub UnRenglonConDescuentoRetieneSobreElImporteDescontado()
        Servidor.Responder("c_TasaOCuota", Tabla({"Clave", "Descripcion"}, {0D, 0.0}, {0.04D, 4.0}, {0.16D, 16.0}))
        Dim Forma = CotizacionGuardada(New List(Of String))
        TeclearServicio(Forma, 0.04D)
        Using A As New Avisos(DialogResult.OK)
            Salir(Forma.TxtCodigoArticulo)
            Forma.txtPorcDescuento.Text = "10"
            Salir(Forma.txtPorcDescuento)
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Equal("14.40", Forma.TxtImpIva.Text)
        Assert.Equal("3.60", Forma.txtRetencion.Text)
        Dim Detalle = AgregarYGuardar(Forma)
        ' Price 100 less 10, IVA 16 % of 90, retention 4 % of 90, total 90 + 14.40 - 3.60.
        Assert.Contains("'SRV-01', 'SERVICIO DE MANTENIMIENTO', 1, 0, 1, 'SERVICIO', 100, 100, 16, 14.4, 100, 10, 10, 4, 3.6, 100.8, ", Detalle)
    End Sub

    <Fact>
    Public Sub CadaOpcionDeFacturacionAbreSuForma()
        Dim Casos As New Dictionary(Of String, Type) From {
            {"Facturación", GetType(torreVio.frmFacturacion)},
            {"Facturación Inter Compañías", GetType(torreVio.frmFacturacionInterCias)},
            {"Facturación Clientes Indirectos", GetType(torreVio.frmFact_Cli_Indirectos)},
            {"Refacturación", GetType(torreVio.frmReFacturacion)},
            {"Facturas con artículos en tránsito", GetType(torreVio.FrmFacturasConArticulosTransito)}}
        For Each Caso In Casos
            Dim Mensajes As New List(Of String)
            Dim Forma = Abrir(Caso.Key, Mensajes)
            Assert.IsType(Caso.Value, Forma)
            Assert.True(Forma.Visible, Caso.Key)
            Assert.Empty(Mensajes)
            Forma.Close()
        Next
    End Sub

    <Fact>
    Public Sub LaConsultaDeFacturacionEnviaSusFiltrosYMuestraLosDocumentos()
        Dim Forma = CType(Abrir("Facturación"), torreVio.frmFacturacion)
        Servidor.Responder("CLI_SP_MostrarDoctosFacturacion", Documento("COTIZACION", "CAPTURA", ""))
        Forma.DpFechaIni.Value = #3/1/2024#
        Forma.DpFechaFin.Value = #3/31/2024#
        Forma.chkFactPendTimbrar.Checked = True
        Assert.Empty(Pulsar(Forma, "cmdRefrescar"))

        Dim Llamada = Llamadas("CLI_SP_MostrarDoctosFacturacion").Last()
        ' The opening filters: all branches, types, statuses and sellers (TODOS), all payment forms.
        Assert.Contains("@Id_Empresa='1', @Param0='', @Param1='', @Param2='', @Param3='', ", Llamada)
        Assert.Contains("@Param7='', ", Llamada)
        Assert.Contains("'2024/03/01 00:00:00'", Llamada)
        Assert.Contains("'2024/03/31 23:59:59'", Llamada)
        ' The two flags travel as text, pending stamping first.
        Assert.EndsWith("@Param12='1', @Param13='0'", Llamada)
        Assert.Equal(1, Forma.Grid.Rows.Count)
        Assert.Equal("FAC000123", Forma.Grid.Rows(0).Cells("ColVenta").Value)
        ' A quotation's suggested action is to generate the order, whatever the procedure says.
        Assert.Equal("Generar Pedido", Forma.Grid.Rows(0).Cells("ColAccion").Value)
        Assert.Equal("CLIENTE", Forma.Grid.Rows(0).Cells("ColEntrega").Value)
        Assert.Contains("(1) Documentos Encontrados", Forma.Text)
    End Sub

    ''' <summary>Stamping an invoice stops before CfdiTimbrar when the document is already stamped,
    ''' is not ACTUALIZAD, or lacks its carta porte.</summary>
    <Fact>
    Public Sub TimbrarSeDetieneAntesDelTimbreCuandoElDocumentoNoLoPermite()
        Dim Forma = CType(Abrir("Facturación"), torreVio.frmFacturacion)
        Dim Casos = {
            Tuple.Create("NORMAL", "6F9A3C1E-0000-4000-8000-000000000001", "ya ha sido timbrado"),
            Tuple.Create("NORMAL", "", "no cuenta con Estatus ACTUALIZAD"),
            Tuple.Create("ACTUALIZAD", "", "no se ha incorporado el movimiento carta porte")}
        Servidor.ResponderSalida("FacturaPuedeTimbrar", "@ParBitPuedeTimbrar", False)
        For Each Caso In Casos
            Servidor.Responder("CLI_SP_MostrarDoctosFacturacion", Documento("FACTURA", Caso.Item1, Caso.Item2))
            Assert.Empty(Pulsar(Forma, "cmdRefrescar"))
            Forma.Grid.CurrentCell = Forma.Grid.Rows(0).Cells("ColVenta")
            Servidor.LimpiarRegistro()
            Using A As New Avisos(DialogResult.OK)
                Ctl(Of Button)(Forma, "btnTimbrar").PerformClick()
                Assert.Single(A.Mensajes)
                Assert.Contains(Caso.Item3, A.Mensajes(0))
            End Using
            Assert.Equal(Caso.Item1 = "ACTUALIZAD", Llamadas("ccp.FacturaPuedeTimbrar").Any(Function(L) L.Contains("@ParCadMovimiento='FAC000123'")))
            Assert.Empty(Llamadas("CLI_SP_Actualiza_NCRXANTICIPO"))
        Next
    End Sub

    ''' <summary>Cancelling a quotation in capture opens the cancellation request with the
    ''' document's data; a cancelled one is refused.</summary>
    <Fact>
    Public Sub CancelarUnaCotizacionAbreLaSolicitudDeCancelacion()
        Dim Forma = CType(Abrir("Facturación"), torreVio.frmFacturacion)
        Servidor.Responder("CLI_SP_MostrarDoctosFacturacion", Documento("COTIZACION", "CAPTURA", ""))
        Assert.Empty(Pulsar(Forma, "cmdRefrescar"))
        Forma.Grid.CurrentCell = Forma.Grid.Rows(0).Cells("ColVenta")
        Dim Columnas = {"Estatus", "TipoDocto", "Cliente", "Autorizado", "Accion", "Moneda", "Total"}

        Servidor.Responder("DameEstatusPedidoVenta", Tabla(Columnas, {"CAPTURA", "COTIZACION", "0025", "0", "", "MXN", "116"}))
        Dim Visto As torreVio.frmCliCancelacionDoctoVta = Nothing
        Dim Datos As String = ""
        Using A As New Avisos(DialogResult.OK, Sub(F)
                                              Visto = TryCast(F, torreVio.frmCliCancelacionDoctoVta)
                                              If Visto IsNot Nothing Then Datos = Visto.txtMovimiento.Text & "|" & Visto.txtTabla.Text & "|" & Visto.txtId_Cliente.Text & "|" & Visto.lbl_Titulo.Text
                                              F.DialogResult = DialogResult.Cancel
                                          End Sub)
            Ctl(Of Button)(Forma, "cmdEliminar").PerformClick()
            Assert.Empty(A.Mensajes)
        End Using
        Assert.NotNull(Visto)
        Assert.Equal("FAC000123|FACTURAS|0025|Cancelacion del Movimiento", Datos)
        Assert.Contains(Llamadas("DameEstatusPedidoVenta"), Function(L) L.Contains("@Movimiento='FAC000123'"))

        Servidor.Responder("DameEstatusPedidoVenta", Tabla(Columnas, {"CANCELADO", "COTIZACION", "0025", "0", "", "MXN", "116"}))
        Using A As New Avisos(DialogResult.OK, Sub(F) Throw New Xunit.Sdk.XunitException("Se abrió " & F.Name))
            Ctl(Of Button)(Forma, "cmdEliminar").PerformClick()
            Assert.Contains(A.Mensajes, Function(M) M.Contains("ya ha sido  CANCELADO"))
        End Using
    End Sub

    ''' <summary>The list of the other invoicing forms: the inter-company one through the listing
    ''' procedure, the indirect-clients and re-invoicing ones through their own statement.</summary>
    <Fact>
    Public Sub LasConsultasDeLasOtrasFacturacionesLleganAlAnfitrion()
        Dim Casos As New Dictionary(Of String, String) From {
            {"Facturación Inter Compañías", "RPC CLI_SP_MostrarDoctosFacturacion @Id_Empresa='1'"},
            {"Facturación Clientes Indirectos", "Vta.Movimiento"},
            {"Refacturación", "Vta.Movimiento"}}
        For Each Caso In Casos
            Dim Forma = Abrir(Caso.Key)
            Servidor.LimpiarRegistro()
            Assert.Empty(Pulsar(Forma, "cmdRefrescar"))
            Assert.Contains(Servidor.Registro(), Function(L) L.Contains(Caso.Value))
            Assert.Contains("(0) Documentos Encontrados", Forma.Text)
            Forma.Close()
        Next
    End Sub

    <Fact>
    Public Sub LasFacturasConArticulosEnTransitoSeListanConSuEstado()
        ' This form compares the seller's key with text ("0", "TODOS"): its keys are text.
        Servidor.Responder("Vendedores", Tabla({"Id_Vendedor", "Nombre"}, {"07", "VENDEDOR"}))
        Dim Forma = CType(Abrir("Facturas con artículos en tránsito"), torreVio.FrmFacturasConArticulosTransito)
        Servidor.Responder("ALM_SP_Rpt_Facturas_Reparto_Transito", Tabla(
            {"Tipo entrega", "Estado", "Artículos tránsito", "Id_Sucursal", "Fecha", "Movimiento", "Serie", "Folio", "Id_Cliente", "Cliente", "Vendedor", "total"},
            {"REPARTO", "CANCELADA", "3", "01", #3/15/2024#, "FAC000123", "A", "123", "0025", "CLIENTE DE PRUEBA", "VENDEDOR", 116D}))
        Forma.txtFactura.Text = "123"
        Forma.chkTipoReparto.Checked = True
        Forma.cmbEstatus.SelectedIndex = 0
        Assert.Empty(Pulsar(Forma, "cmdRefrescar"))

        Dim Llamada = Llamadas("ALM_SP_Rpt_Facturas_Reparto_Transito").Single()
        Assert.Contains("@Factura='123'", Llamada)
        Assert.Contains("@TipoReparto=1", Llamada)
        Assert.Contains("@Estatus='" & Forma.cmbEstatus.Text & "'", Llamada)
        Assert.Equal(1, Forma.Grid.Rows.Count)
        Assert.Equal("15/03/2024", Forma.Grid.Rows(0).Cells(4).Value)
        Assert.Equal(Drawing.Color.Crimson, Forma.Grid.Rows(0).DefaultCellStyle.ForeColor)
        Assert.Contains("(1) Registros Encontrados", Forma.Text)
    End Sub
    ''' <summary>The delivery address of an order in capture: FrmSelDomicilioReparto lists the
    ''' customer's addresses and writes the one picked to the order; a quotation is refused first.</summary>
    <Fact>
    Public Sub ElDomicilioDeRepartoElegidoQuedaEnElPedido()
        Dim Forma = FacturacionCon("PEDIDO_VTA", "CAPTURA")
        Servidor.Responder("CLI_DomiciliosReparto", Tabla({"Id_Domicilio", "Domicilio", "Colonia", "Ciudad", "CPostal", "Referencias"},
                                                         {11, "AV. UNO 100", "CENTRO", "MONTERREY", "64000", ""}, {12, "CALLE DOS 200", "OBISPADO", "MONTERREY", "64060", "PORTON AZUL"}))
        Dim Visto As String = ""
        Using A As New Avisos(DialogResult.OK, Luego(Sub(F)
                                                         Dim D = CType(F, torreVio.FrmSelDomicilioReparto)
                                                         Visto = D.txtId_Cliente.Text & "|" & D.txtMovimiento.Text & "|" & D.Grid.Rows.Count
                                                         D.Grid.CurrentCell = D.Grid.Rows(1).Cells("ColDomicilio")
                                                         D.cmdAceptar.PerformClick()
                                                     End Sub))
            Ctl(Of Button)(Forma, "btnDomicilioReparto").PerformClick()
            Application.DoEvents()
            SinFallos()
            Assert.Equal({"Domicilio de entrega asignado al movimiento FAC000123"}, A.Mensajes)
        End Using
        Assert.Equal("0025|FAC000123|2", Visto)
        Assert.EndsWith("| @Id_Empresa='1', @Id_Cliente='0025', @Filtro=''", Assert.Single(Lineas("SQL Select Id_Domicilio")))
        Assert.EndsWith("| @Id_Domicilio=12, @Id_Empresa='1', @Movimiento='FAC000123'", Assert.Single(Lineas("SQL Update Facturas Set Id_DomicilioReparto")))

        Servidor.Responder("DameEstatusPedidoVenta", Tabla({"Estatus", "TipoDocto"}, {"CAPTURA", "COTIZACION"}))
        Using A As New Avisos(DialogResult.OK, Sub(F) Throw New Xunit.Sdk.XunitException("Se abrió " & F.Name))
            Ctl(Of Button)(Forma, "btnDomicilioReparto").PerformClick()
            Assert.Contains(A.Mensajes, Function(M) M.Contains("está en estatus cotización"))
        End Using
    End Sub

    ''' <summary>frmSelArticulo, opened from the article tab of a quotation just saved, looks the
    ''' articles up by the filter and hands the one picked back: the code box takes it, its name is
    ''' read and its price is asked for this customer and document; a price with a decimal point is
    ''' then typed.</summary>
    <Fact>
    Public Sub ElArticuloElegidoLlegaALaCapturaDelDocumento()
        Dim Forma = CotizacionGuardada(New List(Of String))
        Servidor.Responder("Articulos", Tabla({"Articulo", "Nombre"}, {"ART-01", "FILTRO DE ACEITE"}, {"ART-02", "FILTRO DE AIRE"}))
        Servidor.Responder("TraeArticulo", Tabla({"Nombre", "UnidadVta"}, {"FILTRO DE ACEITE", "PZA"}))
        Servidor.Responder("SPR_TraerDatosArticulo", Tabla(
            {"Nombre", "Es_ArtRegalo", "TipoSucursal", "Inventariable", "c_ClaveUnidad", "UnidadVenta", "Existencia", "PrecioLista", "CantidadPedida", "ivaFron", "iva",
             "c_TasaOCuotaR", "c_ClaveProdServ", "Division", "Depto", "Familia", "Marca", "EstatusSolicitud_AutorizacionPrecio", "PrecioSolicitud_Autorizacion",
             "TieneSolicitud_AutorizacionPrecio", "TienePrecioEspecial", "PrecioEspecial", "CostoPromedio", "CostoMin", "CostoMax"},
            {"FILTRO DE ACEITE", 0, 0, 1, "H87", "PZA", 10D, 50D, 4D, 8D, 16D, 0D, "25174800", "REFACCIONES", "MOTOR", "FILTROS", "ACME", 0, 0D, 0, 0, 0D, 30D, 28D, 32D}))
        Servidor.Responder("SPR_TraerPedidosArticuloEnTransito", Tabla({"Transito"}, {2D}))
        Servidor.LimpiarRegistro()
        Dim Titulo As String = ""
        Using A As New Avisos(DialogResult.OK, Luego(Sub(F)
                                                         Dim D = CType(F, torreVio.frmSelArticulo)
                                                         D.txtFiltro.Text = "FILTRO"
                                                         D.cmdRefrescar.PerformClick()
                                                         Titulo = D.Text
                                                         D.Grid.CurrentCell = D.Grid.Rows(0).Cells("ColNombre")
                                                         D.cmdAceptar.PerformClick()
                                                     End Sub))
            Ctl(Of Button)(Forma, "BtnBuscarArticulo").PerformClick()
            SinFallos()
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Equal("2 Articulos Encontrados", Titulo)
        Assert.EndsWith("| @Filtro='FILTRO', @Id_Empresa='1'", Assert.Single(Lineas("SQL Select Top 500 A.Articulo")))
        Assert.Equal("ART-01", torreVio.NetVariables.Glb_Articulo)
        Assert.Equal("ART-01", Forma.TxtCodigoArticulo.Text)
        Assert.Equal("RPC TraeArticulo @Id_Empresa='1', @Articulo='ART-01', @Sinonimo=''", Assert.Single(Lineas("RPC TraeArticulo")))
        Assert.Equal("FILTRO DE ACEITE", Forma.TxtNombreArticulo.Text)
        Assert.Equal("RPC vtas.SPR_TraerDatosArticulo @Id_Empresa='1', @Cliente='0025', @Articulo='ART-01', @Sucursal='UNO', @Movimiento='COT000900', @ListaPrecio=1, @Moneda='MXN'",
                     Assert.Single(Lineas("RPC vtas.SPR_TraerDatosArticulo")))
        Assert.Equal("50.00", Forma.TxtPrecio.Text)
        Assert.Equal(6.0, Val(Forma.txtDisponible.Text))
        ' The price is typed anew: its decimal point goes in with nothing selected, a second one is refused.
        Assert.True(Forma.TxtPrecio.Enabled)
        Forma.TxtPrecio.SelectAll()
        Teclear(Forma.TxtPrecio, "45.5.0")
        Assert.Equal("45.50", Forma.TxtPrecio.Text)
    End Sub

    ''' <summary>Clicking a document's policy opens frmVerCtbPoliza on that policy of the session's
    ''' company: its header, its lines and their sums; a row without policy opens nothing.</summary>
    <Fact>
    Public Sub LaPolizaDelDocumentoSeMuestraConSusRenglones()
        Dim Forma = FacturacionCon("FACTURA", "ACTUALIZAD", "P000045")
        Servidor.Responder("Polizas", Tabla({"Fecha", "Serie", "NombreSerie", "Numero", "Estatus", "Concepto"}, {#3/15/2024#, "VT", "VENTAS", "45", "ACTUALIZAD", "VENTA FAC000123"}))
        Servidor.Responder("PolizasDet", Tabla({"Renglon", "Id_CuentaCtb", "NomCuenta", "Debe", "Haber", "Referencia", "Concepto"},
                                               {1, "1105", "CLIENTES", 116D, 0D, "FAC000123", ""}, {2, "4101", "VENTAS", 0D, 100D, "FAC000123", ""}, {3, "2108", "IVA", 0D, 16D, "FAC000123", ""}))
        Dim Visto As String = ""
        Using A As New Avisos(DialogResult.OK, Luego(Sub(F)
                                                         Dim D = CType(F, torreVio.frmVerCtbPoliza)
                                                         Visto = String.Join("|", D.Text, D.txtFecha.Text, D.txtSerie.Text, D.txtConcepto.Text, D.Grid.Rows(2).Cells("ColNombreCuenta").Value, D.txtDebe.Text, D.txtHaber.Text)
                                                         D.CmdSalir.PerformClick()
                                                     End Sub))
            ClicContenido(Forma.Grid, "ColPoliza", 0)
            SinFallos()
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Equal("Poliza P000045 (3) Renglones|15/03/2024|VT 45 - VENTAS|VENTA FAC000123|IVA|116.00|116.00", Visto)
        Assert.EndsWith("| @Id_Empresa='1', @Poliza='P000045'", Assert.Single(Lineas("SQL Select P.Fecha")))
        Assert.EndsWith("| @Id_Empresa='1', @Poliza='P000045'", Assert.Single(Lineas("SQL Select PD.Renglon")))

        Forma.Grid.Rows(0).Cells("ColPoliza").Value = ""
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK, Sub(F) Throw New Xunit.Sdk.XunitException("Se abrió " & F.Name))
            ClicContenido(Forma.Grid, "ColPoliza", 0)
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Empty(Lineas("SQL Select P.Fecha"))
    End Sub

    ''' <summary>Placing an order in capture (frmColocarPedidoVta from the document's action): the
    ''' order is placed with its single-invoice flag, and the backorder the host creates is told
    ''' in frmCliMostrarMsg; the list is read again.</summary>
    <Fact>
    Public Sub AlColocarElPedidoSeAvisaDelPedidoEnBackOrder()
        Dim Forma = FacturacionCon("PEDIDO_VTA", "CAPTURA")
        ResponderPedido()
        Servidor.ResponderSalida("CLI_SP_ColocarPedidoVta", "@iError", 0)
        Servidor.ResponderSalida("CLI_SP_ColocarPedidoVta", "@Movimiento", "PED000777")
        Dim Pedido As String = "", Aviso As String = ""
        Using A As New Avisos(DialogResult.Yes, Luego(Sub(F)
                                                          If TypeOf F Is torreVio.frmCliMostrarMsg Then
                                                              Dim M = CType(F, torreVio.frmCliMostrarMsg)
                                                              Aviso = M.lbl_Titulo.Text & "|" & M.lblSubTitulo.Text
                                                              M.cmdAceptar.PerformClick()
                                                          Else
                                                              Dim C = CType(F, torreVio.frmColocarPedidoVta)
                                                              Pedido = C.lblPedido.Text & "|" & C.lblNombre.Text & "|" & C.GridArtiSinExistencia.Rows.Count & "|" & C.chkfacturaUnica.Checked
                                                              Ctl(Of Button)(C, "btnColocar").PerformClick()
                                                          End If
                                                      End Sub))
            ClicContenido(Forma.Grid, "ColAccion", 0)
            SinFallos()
            Assert.Equal(2, A.Mensajes.Count)
            Assert.StartsWith("¿Deseas colocar el Pedido de Venta FAC000123?", A.Mensajes(0))
            Assert.Equal("Pedido de Venta Colocado satisfactoriamente ", A.Mensajes(1))
        End Using
        Assert.Equal("FAC000123|CLIENTE DE PRUEBA|1|True", Pedido)
        Assert.Equal("Nuevo Pedido Venta en BackOrder |PED000777", Aviso)
        Assert.Equal("RPC CLI_SP_TraerInfoPedidoVta @Id_Empresa='1', @Movimiento='FAC000123'", Lineas("RPC CLI_SP_TraerInfoPedidoVta").First())
        Assert.Equal("RPC CLI_SP_ColocarPedidoVta @Id_Empresa='1', @Movimiento='FAC000123' OUTPUT, @FacturaUnica=1, @Usuario='ADMIN', @iError=NULL OUTPUT, @msg=NULL OUTPUT",
                     Assert.Single(Lineas("RPC CLI_SP_ColocarPedidoVta")))
        Assert.Single(Lineas("RPC CLI_SP_MostrarDoctosFacturacion"))
    End Sub

    ''' <summary>A line without stock whose ETA the host gives as NULL shows an empty ETA.</summary>
    <Fact>
    Public Sub UnaLineaSinEtaSeMuestraSinFecha()
        Dim Forma = FacturacionCon("PEDIDO_VTA", "CAPTURA")
        ResponderPedido(SinETA:=True)
        Dim Eta As Object = Nothing
        Using A As New Avisos(DialogResult.OK, Luego(Sub(F)
                                                         Dim C = CType(F, torreVio.frmColocarPedidoVta)
                                                         Eta = C.GridArtiSinExistencia.Rows(0).Cells("Col_ETA").FormattedValue
                                                         Ctl(Of Button)(C, "cmdRegresar").PerformClick()
                                                     End Sub))
            ClicContenido(Forma.Grid, "ColAccion", 0)
            SinFallos()
        End Using
        Assert.Equal("", Eta)
    End Sub

    ''' <summary>Stock in transit for a line without stock (frm_AplicaArtTransito from frmColocarPedidoVta):
    ''' the transfers of the branch are listed, an assignment beyond what the order still lacks is
    ''' refused, a fitting one is stored and the order is read again.</summary>
    <Fact>
    Public Sub ElArticuloEnTransitoSeAsignaAlPedidoHastaLoQueFalta()
        Dim Forma = FacturacionCon("PEDIDO_VTA", "CAPTURA")
        ResponderPedido()
        Servidor.Responder("MovtosInvent", Tabla({"Movimiento", "Fecha", "Origen", "Estatus", "Cantidad", "Asignada"}, {"TRA000050", #3/10/2024#, "02", "TRANSITO", 6D, 1D}))
        Dim Datos As String = ""
        Dim Lecturas As Integer = 0
        Using A As New Avisos(DialogResult.OK, Luego(Sub(F)
                                                         If TypeOf F Is torreVio.frm_AplicaArtTransito Then
                                                             Dim T = CType(F, torreVio.frm_AplicaArtTransito)
                                                             Datos = String.Join("|", T.txtSucursal.Text, T.txtArticulo.Text, Val(T.txtPorCubrir.Text), T.Grid.Rows.Count, T.Grid.Rows(0).Cells("ColMovimiento").Value)
                                                             T.Grid.Rows(0).Cells("ColAsignar").Value = "5"
                                                             T.cmdAplicar.PerformClick()
                                                             T.Grid.Rows(0).Cells("ColAsignar").Value = "3"
                                                             T.cmdAplicar.PerformClick()
                                                         Else
                                                             Dim C = CType(F, torreVio.frmColocarPedidoVta)
                                                             ClicContenido(C.GridArtiSinExistencia, "ColEnTransito2", 0)
                                                             Lecturas = Lineas("RPC CLI_SP_TraerInfoPedidoVta").Count
                                                             Ctl(Of Button)(C, "cmdRegresar").PerformClick()
                                                         End If
                                                     End Sub))
            ClicContenido(Forma.Grid, "ColAccion", 0)
            SinFallos()
            Assert.Equal(2, A.Mensajes.Count)
            Assert.StartsWith("La cantidad asignada (5.00) excede la cantidad por cubrir (4", A.Mensajes(0))
            Assert.Equal("Se asignaron 3.00 del articulo ART-01 al pedido FAC000123", A.Mensajes(1))
        End Using
        Assert.StartsWith("01|ART-01|4|1|TRA000050", Datos)
        Assert.EndsWith("| @Id_Empresa='1', @Id_Sucursal='01', @Articulo='ART-01'", Assert.Single(Lineas("SQL Select M.Movimiento")))
        Dim Alta = Assert.Single(Lineas("SQL Insert Into ALM_AsignaArtTransito"))
        Assert.Contains("@Id_Sucursal='01', @Pedido='FAC000123', @Articulo='ART-01', @MovTransito='TRA000050', @Cantidad=3", Alta)
        Assert.Equal(2, Lecturas)
    End Sub
    ''' <summary>The two lines of quotation FAC000123 as SP_ReporteVentas gives them: ART-01 ordered on
    ''' demand (2 days, 5 %), ART-02 in stock.</summary>
    Private Shared Function LineasDeCotizacion() As DataTable
        Dim Columnas = {"NombreEmpresa", "Detalle1", "Detalle2", "RFCEmpresa", "TelefonoEmpresa", "TiempoEntrega", "tipodocto", "folio", "fecha", "movimiento",
            "id_cliente", "Nombre", "direccion", "entrecalles", "colonia", "ciudad", "edo", "pais", "cp", "rfc", "moneda", "tcambio", "observaciones", "oc",
            "tipocredito", "PLAZO", "fechavence", "concepto", "ID_VENDEDOR", "NombreVendedor", "SobrePedido", "Porc_Sobre_Pedido", "articulo", "Descripcion",
            "unidadvta", "cantidad", "precioventa", "importeart", "ivaart", "impuestoart", "descuentoart", "subtotalart", "subtotal", "impuesto", "descuento",
            "total", "Caso", "ServicioTaller", "Mecanico", "emailvendedor"}
        Dim Renglon = Function(Articulo As String, SobrePedido As String, Porc As String) Columnas.Select(Function(C)
                                                                                                        Select Case C
                                                                                                            Case "fecha" : Return CObj(#3/15/2024 2:05:00 PM#)
                                                                                                            Case "TiempoEntrega" : Return "5"
                                                                                                            Case "tipodocto" : Return "COTIZACION"
                                                                                                            Case "SobrePedido" : Return SobrePedido
                                                                                                            Case "Porc_Sobre_Pedido" : Return Porc
                                                                                                            Case "articulo" : Return Articulo
                                                                                                            Case "movimiento" : Return "FAC000123"
                                                                                                            Case "Nombre" : Return "CLIENTE DE PRUEBA"
                                                                                                            Case "cantidad", "precioventa", "importeart", "ivaart", "impuestoart", "descuentoart", "subtotalart", "subtotal", "impuesto", "descuento", "total", "tcambio", "PLAZO" : Return "1"
                                                                                                            Case Else : Return ""
                                                                                                        End Select
                                                                                                    End Function).ToArray()
        Return Tabla(Columnas, Renglon("ART-01", "2", "5"), Renglon("ART-02", "0", "0"))
    End Function

    ''' <summary>Printing a quotation in capture: its lines from SP_ReporteVentas go to rptCotizacion in
    ''' FrmReporte with the delivery time and the freight flag of the lines ordered on demand; a
    ''' quotation no longer in capture is not printed.</summary>
    <Fact>
    Public Sub LaCotizacionEnCapturaSeImprimeEnFrmReporte()
        Dim Forma = FacturacionCon("COTIZACION", "CAPTURA")
        Servidor.Responder("SP_ReporteVentas", LineasDeCotizacion())
        Assert.Empty(Pulsar(Forma, "CmdReporte"))
        Assert.Equal("RPC SP_ReporteVentas @Id_Empresa='1', @Movimiento='FAC000123'", Assert.Single(Lineas("RPC SP_ReporteVentas")))
        Dim Visor = Application.OpenForms.OfType(Of torreVio.FrmReporte).Single()
        Dim Texto = New IO.StreamReader(CType(Visor.Visor.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).ExportToStream(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat)).ReadToEnd()
        Visor.Close()
        Assert.Contains("Reporte: rptCotizacion.rpt", Texto)
        Assert.Contains("TiempoEntrega = 5", Texto)
        Assert.Contains("ConFlete = 1", Texto)
        Assert.Contains(", 2 renglones):", Texto)
        Assert.Contains("FAC000123", Texto)
        Assert.Contains("ART-02", Texto)

        Servidor.Responder("DameEstatusPedidoVenta", Tabla({"Estatus", "TipoDocto"}, {"CANCELADO", "COTIZACION"}))
        Assert.Equal({"La cotizacion no presenta un estatus Captura, imposible generar impresion"}, Pulsar(Forma, "CmdReporte"))
        Assert.Empty(Application.OpenForms.OfType(Of torreVio.FrmReporte))
    End Sub
    ''' <summary>Saving a new quotation: its header reaches CLI_SP_InsertaDoctoVta in order, the new
    ''' movement is shown and its related CFDIs are saved under it; the form stays on the document
    ''' with the article tab open for its lines. Aceptar again modifies it: when the host takes the
    ''' header but refuses the lines, the failure is shown and the quotation stays in capture.</summary>
    <Fact>
    Public Sub UnaCotizacionNuevaSeGuardaYQuedaAbiertaParaSusArticulos()
        Dim Mensajes As New List(Of String)
        Dim Forma = CotizacionGuardada(Mensajes)
        Assert.Equal({"COTIZACION - COT000900    Dado De Alta Correctamente"}, Mensajes)
        Dim Alta = Assert.Single(Lineas("RPC CLI_SP_InsertaDoctoVta"))
        ' The header in the procedure's order, the customer's terms as its lookup left them: 30 days
        ' of credit from the document's date, PPD, the customer's payment form, use and address.
        Assert.StartsWith("RPC CLI_SP_InsertaDoctoVta @id_empresa='1', @id_sucursal='UNO', @tipodocto='COTIZACION', @cliente='0025', @concepto='COTIZACION DE PRUEBA', " &
                          "@id_vendedor='7', @fecha='2024/03/15', @FechaVencimiento='2024/04/14', @PlazoCredito='30', @TipoVenta='CREDITO', @Moneda='MXN', ", Alta)
        Assert.Contains("@c_UsoCFDI='G01', @c_MetPago='PPD', @c_FormaPago='03', @CtaBancaria='', @dirDireccion='AV. UNO 100', ", Alta)
        Assert.Contains("@dirc_Pais='MEX', @dirc_CodigoPostal='64000', @OrdenCompra='', @Observaciones='', @Movimiento='', @TipoCliente='1', @Renglon='0', @Usuario='ADMIN', @MovimientoNuevo=NULL OUTPUT", Alta)
        Assert.StartsWith("RPC CLI_SP_ActualizaCFDI_Relacionados @Id_Empresa='1', @dtCfdiRelacionados=[], @Movimiento='COT000900' OUTPUT", Assert.Single(Lineas("RPC CLI_SP_ActualizaCFDI_Relacionados")))
        Assert.Equal("COT000900", Forma.txtMovimiento.Text)
        Assert.Equal("900", Forma.txtFolio.Text)
        Assert.True(Forma.tabRefacciones.Enabled)
        Assert.True(Ctl(Of Button)(Forma, "CmdAceptar").Enabled)
        Servidor.ResponderSalida("CLI_SP_ModificaDetalleDoctoVta", "@iError", 1)
        Servidor.ResponderSalida("CLI_SP_ModificaDetalleDoctoVta", "@msg", "Renglon bloqueado")
        Using A As New Avisos(DialogResult.Yes)
            Ctl(Of Button)(Forma, "CmdAceptar").PerformClick()
            Assert.Equal({"Deseas Modificar el Documento : COTIZACION COT000900 ?", "Renglon bloqueado", "El detalle del documento no se actualizo verifique informacion  "}, A.Mensajes)
        End Using
        Assert.Equal("COT000900", Forma.txtMovimiento.Text)
        Assert.True(Forma.tabRefacciones.Enabled)
    End Sub

    ''' <summary>Facturación Inter Compañías saves a new quotation with Aceptar and modifies it with
    ''' Aceptar again: when the host takes the header but refuses the lines, the failure is shown and
    ''' the quotation stays in capture with its movement and its article tab.</summary>
    <Fact>
    Public Sub UnaCotizacionInterCompaniasCuyoDetalleNoSeGuardaQuedaEnCaptura()
        Dim Forma = CotizacionInterCompanias()
        Servidor.ResponderSalida("CLI_SP_ModificaDetalleDoctoVtaInterCia", "@iError", 1)
        Servidor.ResponderSalida("CLI_SP_ModificaDetalleDoctoVtaInterCia", "@msg", "Renglon bloqueado")
        Assert.Equal({"Renglon bloqueado", "El detalle del documento no se actualizo verifique informacion  "}, Pulsar(Forma, "CmdAceptar"))
        Assert.Equal("COT000900", Ctl(Of TextBox)(Forma, "txtMovimiento").Text)
        Assert.True(Ctl(Of TabPage)(Forma, "tabRefacciones").Enabled)
    End Sub

    ''' <summary>A new Facturación Inter Compañías quotation for customer 0025, saved with Aceptar; the
    ''' host gives it movement COT000900. Its rate combos offer IVA 0 and 16.</summary>
    Private Shared Function CotizacionInterCompanias() As Form
        ResponderCatalogosYCliente()
        Servidor.Responder("c_TasaOCuota", Tabla({"Clave", "Descripcion"}, {0D, 0.0}, {0.16D, 16.0}))
        Dim Forma = Abrir("Facturación Inter Compañías")
        Assert.Empty(Pulsar(Forma, "cmdNuevo"))
        Using A As New Avisos(DialogResult.OK)
            Ctl(Of TextBox)(Forma, "TxtCliente").Text = "0025"
            Salir(Ctl(Of TextBox)(Forma, "TxtCliente"))
            Ctl(Of TextBox)(Forma, "TxtConcepto").Text = "Cotizacion de prueba"
        End Using
        Servidor.ResponderSalida("CLI_SP_InsertaDoctoVta", "@MovimientoNuevo", "COT000900")
        Servidor.ResponderSalida("CLI_SP_InsertaDoctoVta", "@Folio", "900")
        Servidor.ResponderSalida("CLI_SP_InsertaDoctoVta", "@iError", 0)
        Assert.Equal({"COTIZACION - COT000900    Dado De Alta Correctamente"}, Pulsar(Forma, "CmdAceptar"))
        Return Forma
    End Function

    ''' <summary>Types service SRV-01 (price 100, IVA 16) in the Inter Compañías quotation and adds it;
    ''' the retail check answers whether it is retail and the quantity to take.</summary>
    Private Shared Sub AgregarServicioInterCompanias(Forma As Form, Menudeo As String, Cantidad As Decimal)
        Servidor.Responder("SPR_TraerDatosArticuloInterCia", Tabla({"Id_EmpresaExistencia", "Es_ArtRegalo", "TipoSucursal", "Inventariable", "Nombre", "c_ClaveUnidad", "UnidadVenta", "Existencia",
            "PrecioLista", "CantidadPedida", "ivaFron", "iva", "c_TasaOCuotaR", "c_ClaveProdServ", "Division", "Depto", "Familia", "Marca", "EstatusSolicitud_AutorizacionPrecio",
            "PrecioSolicitud_Autorizacion", "TieneSolicitud_AutorizacionPrecio", "TienePrecioEspecial", "PrecioEspecial", "CostoPromedio", "CostoMin", "CostoMax"},
            {"1", 0, 2, 0, "SERVICIO DE MANTENIMIENTO", "E48", "SERVICIO", 0D, 100D, 0D, 8D, 16D, 0D, "72101500", "SE", "10", "10", "", 0, 0D, 0, 0, 0D, 50D, 40D, 60D}))
        Servidor.Responder("SPR_TraerPedidosArticuloEnTransito", Tabla({"EnTransito"}, {0D}))
        Dim Codigo = Ctl(Of TextBox)(Forma, "TxtCodigoArticulo")
        Codigo.Text = "SRV-01"
        Using A As New Avisos(DialogResult.OK)
            Salir(Codigo)
            Assert.Empty(A.Mensajes)
        End Using
        AgregarArticuloConMenudeo(Forma, Menudeo, Cantidad)
    End Sub

    ''' <summary>A retail article in Facturación Inter Compañías takes the quantity that the retail
    ''' check gives back, a fraction as well: 2.5 stays 2.5.</summary>
    <Fact>
    Public Sub UnArticuloDeMenudeoInterCompaniasTomaSuCantidadConDecimales()
        Dim Forma = CotizacionInterCompanias()
        AgregarServicioInterCompanias(Forma, "SI", 2.5D)
        Assert.Equal(2.5, CDbl(Ctl(Of DataGridView)(Forma, "GridArti").Rows(0).Cells("cantidad").Value))
    End Sub

    ''' <summary>Facturación Inter Compañías in dollars: the lines are priced at the rate typed, and a
    ''' rate corrected afterwards prices them again (100 pesos: 5 dollars at 20, then 10 at 10).</summary>
    <Fact>
    Public Sub ElTipoDeCambioCorregidoInterCompaniasVuelveAPreciarLosRenglones()
        Dim Forma = CotizacionInterCompanias()
        AgregarServicioInterCompanias(Forma, "NO", 1D)
        Dim Precio = Function() CDbl(Ctl(Of DataGridView)(Forma, "GridArti").Rows(0).Cells("preciovta").Value)
        Assert.Equal(100.0, Precio())
        Dim Cambio = Ctl(Of TextBox)(Forma, "txtTipoCambio")
        Ctl(Of ComboBox)(Forma, "CboMoneda").SelectedValue = "USD"
        Cambio.Text = "20"
        Salir(Cambio)
        Assert.Equal(5.0, Precio())
        Cambio.Text = "10"
        Salir(Cambio)
        Assert.Equal(10.0, Precio())
    End Sub

    ''' <summary>The user's and the contact's addresses and the quotation's lines that mailing it reads.</summary>
    Private Shared Sub CorreoDeCotizacion()
        torreVio.My.MyProject.Forms.MdiPrincipal.Close() ' the start reads the user's address
        Servidor.Responder("NombresUsuarioWeb", Tabla({"nombre", "email"}, {"ADMINISTRADOR", "admin@torrevio.local"}))
        Servidor.Responder("CLI_Contactos", Tabla({"Nombre", "Puesto", "Email"}, {"ANA PEREZ", "COMPRAS", "compras@cliente.local"}))
        Servidor.Responder("SP_ReporteVentas", LineasDeCotizacion())
    End Sub

    ''' <summary>An updated quotation goes by mail (the status lookup gives its type second): to the
    ''' contact picked in FrmSelContactos, with its lines printed to rptCotizacion and attached.</summary>
    <Fact>
    Public Sub UnaCotizacionActualizadaSeEnviaPorCorreoAlContactoElegido()
        CorreoDeCotizacion()
        Dim Forma = FacturacionCon("COTIZACION", "ACTUALIZAD")
        Using Buzon As New BuzonSmtp(26)
            Dim Mensajes = CorreoAlPrimerContacto(Forma)
            Assert.Equal(2, Mensajes.Count)
            Assert.Equal("Se enviara el correo a los suiguientes destinatarios: compras@cliente.local;", Mensajes(0))
            Assert.Contains("Correo enviado correctamente", Mensajes(1))
            Dim Correo = Buzon.Recibidos.Single()
            Assert.Contains("compras@cliente.local", Correo.Para)
            Assert.Contains("Subject: COTIZACION FAC000123", Correo.Texto)
            Assert.Contains("CotizacionFAC000123.pdf", Correo.Texto)
        End Using
        Assert.Contains(Servidor.Registro(), Function(L) L.Contains("From CLI_Contactos") AndAlso L.Contains("@Codigo='0025', @Tipo='CLIENTE'"))
        Application.OpenForms.OfType(Of torreVio.FrmReporte).Single().Close()
    End Sub

    ''' <summary>Inter Compañías mails an updated quotation in the same way, and says nothing of invoices
    ''' after it (the type is the status lookup's second value).</summary>
    <Fact>
    Public Sub UnaCotizacionInterCompaniasActualizadaSeEnviaPorCorreo()
        CorreoDeCotizacion()
        Dim Forma = CType(Abrir("Facturación Inter Compañías"), torreVio.frmFacturacionInterCias)
        Servidor.Responder("CLI_SP_MostrarDoctosFacturacion", Documento("COTIZACION", "ACTUALIZAD", ""))
        Servidor.Responder("DameEstatusPedidoVenta", Tabla({"Estatus", "TipoDocto", "Pedido_AV", "Autorizado", "Accion"}, {"ACTUALIZAD", "COTIZACION", "0", "NO", ""}))
        Assert.Empty(Pulsar(Forma, "cmdRefrescar"))
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        Grid.CurrentCell = Grid.Rows(0).Cells("ColVenta")
        Using Buzon As New BuzonSmtp(26)
            Dim Mensajes = CorreoAlPrimerContacto(Forma)
            Assert.DoesNotContain(Mensajes, Function(M) M.Contains("no es una factura"))
            Dim Correo = Buzon.Recibidos.Single()
            Assert.Contains("compras@cliente.local", Correo.Para)
            Assert.Contains("Subject: COTIZACION FAC000123", Correo.Texto)
        End Using
        Application.OpenForms.OfType(Of torreVio.FrmReporte).SingleOrDefault()?.Close()
    End Sub

    ''' <summary>Email a Contactos on a stamped invoice, in Facturación, Facturación Inter Compañías and
    ''' Refacturación, mails it to the contact picked with the invoice's own seller in copy: after an
    ''' invoice of V01, one of another customer's seller V02 copies V02 and not V01.</summary>
    <Theory>
    <InlineData("Facturación")>
    <InlineData("Facturación Inter Compañías")>
    <InlineData("Refacturación")>
    Public Sub UnaFacturaTimbradaSeEnviaConSuVendedorEnCopia(Menu As String)
        CorreoDeCotizacion()
        If Menu = "Refacturación" Then
            Servidor.Responder("RecepcionMaquinaria", Tabla({"Accion", "Autorizado", "TipoDocto", "id_sucursal", "TipoServicio", "MovimientoTaller", "Caso", "movimiento",
                "cfdi_uuid", "Estatus", "cfdi_canc_acuse", "Fecha", "Cotizacion", "cfdi_uuid_Fact", "cfdi_canc_acuse_Fact", "Poliza", "CPoliza", "Id_Cliente", "NombreCliente",
                "Concepto", "Renglones", "cantidad", "SubTotal", "impuestoart", "descuentoart", "neto", "Moneda", "Tcambio", "TipoCredito", "Fum", "id_Usuario", "RFC"},
                {"", "SI", "REFACTURA", "01", "", "", 0, "FAC000123", "6F9A3C1E-0000-4000-8000-000000000001", "ACTUALIZAD", "", #3/15/2024#, "", "", "", "", "",
                 "0025", "CLIENTE DE PRUEBA", "REFACTURA", 1, 2D, 100D, 16D, 0D, 116D, "MXN", 1D, "CREDITO", #3/15/2024#, "ADMIN", "CPR990101AAA"},
                {"", "SI", "REFACTURA", "01", "", "", 0, "FAC000124", "6F9A3C1E-0000-4000-8000-000000000002", "ACTUALIZAD", "", #3/15/2024#, "", "", "", "", "",
                 "0026", "OTRO CLIENTE", "REFACTURA", 1, 2D, 100D, 16D, 0D, 116D, "MXN", 1D, "CREDITO", #3/15/2024#, "ADMIN", "OCL990101AAA"}))
        Else
            Dim Docs = Documento("FACTURA", "ACTUALIZAD", "6F9A3C1E-0000-4000-8000-000000000001")
            Docs.Rows.Add(Docs.Rows(0).ItemArray)
            Docs.Rows(1)("movimiento") = "FAC000124" : Docs.Rows(1)("Id_Cliente") = "0026" : Docs.Rows(1)("cfdi_uuid") = "6F9A3C1E-0000-4000-8000-000000000002"
            Servidor.Responder("CLI_SP_MostrarDoctosFacturacion", Docs)
        End If
        Servidor.Responder("DameEstatusPedidoVenta", Tabla({"Estatus", "TipoDocto", "Pedido_AV", "Autorizado", "Accion"}, {"ACTUALIZAD", "FACTURA", "0", "NO", ""}))
        Servidor.ResponderSalida("SP_GetXML", "@sXml", "<cfdi:Comprobante/>")
        Servidor.ResponderSalida("SP_GetXML", "@iError", 0)
        Dim Forma = Abrir(Menu)
        Assert.Empty(Pulsar(Forma, "cmdRefrescar"))
        MandarDosFacturasConSuVendedor(Forma, "Correo enviado correctamente|Se envió la factura y el XML", {"FAC000123", "0025", "V01", "uno@torrevio.local"}, {"FAC000124", "0026", "V02", "dos@torrevio.local"})
    End Sub

    ''' <summary>Refacturación shows each re-invoice's values under their own headers, so a row's
    ''' action reads that row's movement: Eliminar asks to cancel it by its number. XML, Timbrar and
    ''' the stamp's cancellation on the list before it is filled do nothing.</summary>
    <Fact>
    Public Sub LasAccionesDeUnaRefacturacionTomanElMovimientoDeSuRenglon()
        Dim Forma = CType(Abrir("Refacturación"), torreVio.frmReFacturacion)
        Servidor.Responder("RecepcionMaquinaria", Tabla({"Accion", "Autorizado", "TipoDocto", "id_sucursal", "TipoServicio", "MovimientoTaller", "Caso", "movimiento",
            "cfdi_uuid", "Estatus", "cfdi_canc_acuse", "Fecha", "Cotizacion", "cfdi_uuid_Fact", "cfdi_canc_acuse_Fact", "Poliza", "CPoliza", "Id_Cliente", "NombreCliente",
            "Concepto", "Renglones", "cantidad", "SubTotal", "impuestoart", "descuentoart", "neto", "Moneda", "Tcambio", "TipoCredito", "Fum", "id_Usuario", "RFC"},
            {"Timbrar", "SI", "REFACTURA", "01", "", "", 0, "REF000010", "", "CAPTURA", "", #3/15/2024#, "FAC000123", "6F9A3C1E-0000-4000-8000-000000000001", "", "", "",
             "0025", "CLIENTE DE PRUEBA", "REFACTURA DE PRUEBA", 1, 2D, 100D, 16D, 0D, 116D, "MXN", 1D, "CREDITO", #3/15/2024#, "ADMIN", "CPR990101AAA"}))
        Assert.Empty(Pulsar(Forma, "BtnXML")) ' the list is empty until Refrescar: XML does nothing
        Assert.Empty(Pulsar(Forma, "btnTimbrar")) ' nor do stamping and its cancellation
        Assert.Empty(Pulsar(Forma, "btnCancelaTimbre"))
        Assert.Empty(Pulsar(Forma, "cmdRefrescar"))
        Dim Fila = Forma.Grid.Rows(0)
        Assert.Equal({"REF000010", "0025", "SI", "6F9A3C1E-0000-4000-8000-000000000001", "CPR990101AAA"},
                     {"ColVenta", "ColCliente", "ColAutorizoCliente", "ColUUID_Fact", "ColRFC"}.Select(Function(C) CStr(Fila.Cells(C).Value)))
        Forma.Grid.CurrentCell = Fila.Cells("ColVenta")
        Servidor.Responder("DameEstatusPedidoVenta", Tabla({"Estatus", "TipoDocto"}, {"CAPTURA", "REFACTURA"}))
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.No)
            Ctl(Of Button)(Forma, "cmdEliminar").PerformClick()
            Assert.Equal({"Deseas Cancelar  el Documento : REF000010 ?"}, A.Mensajes)
        End Using
        Assert.Equal("RPC DameEstatusPedidoVenta @Id_Empresa='1', @Movimiento='REF000010'", Assert.Single(Lineas("RPC DameEstatusPedidoVenta")))
    End Sub

    ''' <summary>A re-invoice's due date follows its date while the term is a number: with the term
    ''' box emptied, changing the date keeps the form open and the due date as it was.</summary>
    <Fact>
    Public Sub CambiarLaFechaDeUnaRefacturaConElPlazoVacioNoLaCierra()
        Servidor.Responder("CLI_SP_TraerDatosxClientexSucursal", Tabla({"NombreCliente", "RfcCliente", "PlazoCliente"}, {"CLIENTE DE PRUEBA", "CPR990101AAA", "30"}))
        Dim Forma = CType(Abrir("Refacturación"), torreVio.frmReFacturacion)
        Assert.Empty(Pulsar(Forma, "cmdNuevo"))
        Dim Cliente = Ctl(Of TextBox)(Forma, "TxtCliente")
        Cliente.Text = "0025"
        Salir(Cliente)
        Dim Plazo = Ctl(Of TextBox)(Forma, "txtPlazo")
        Assert.True(Plazo.Enabled)
        Assert.Equal("30", Plazo.Text)
        Dim Vence = Ctl(Of TextBox)(Forma, "txtFechaVence").Text
        Plazo.Text = ""
        Dim Fecha = Ctl(Of DateTimePicker)(Forma, "DpFecha")
        Fecha.Value = Fecha.Value.AddDays(1)
        Assert.Equal(Vence, Ctl(Of TextBox)(Forma, "txtFechaVence").Text)
    End Sub

    ''' <summary>The article panels of Facturación Inter Compañías, Facturación and Facturación Clientes
    ''' Indirectos label their boxes as the sister forms' article panel does, each label just before its
    ''' box, and their buttons (..., Agregar, Quitar) show their captions.</summary>
    <Fact>
    Public Sub LosPanelesDeArticulosRotulanSusCajasYBotones()
        For Each Titulo In {"Facturación Inter Compañías", "Facturación", "Facturación Clientes Indirectos"}
            Dim Forma = Abrir(Titulo)
            Dim Panel = Ctl(Of TabPage)(Forma, "tabRefacciones")
            Assert.DoesNotContain(Panel.Controls.OfType(Of Label)(), Function(L) L.Text = "")
            For Each Par In {"Articulo:TxtCodigoArticulo", "Cantidad:txtCantidad", "Precio:TxtPrecio", "Importe $:TxtImporte"}.Select(Function(P) P.Split(":"c))
                Dim Rotulo = Panel.Controls.OfType(Of Label)().Single(Function(L) L.Text = Par(0))
                Dim Caja = Ctl(Of Control)(Panel, Par(1))
                Assert.Equal(Caja.Top, Rotulo.Top)
                Assert.True(Rotulo.Left < Caja.Left AndAlso Not Panel.Controls.Cast(Of Control)().Any(Function(C) C.Top = Caja.Top AndAlso C.Left > Rotulo.Left AndAlso C.Left < Caja.Left), Titulo & ": " & Par(0))
            Next
            ' Each button, drawn as the screen shows it, has its caption's ink in its middle.
            For Each Boton In Panel.Controls.OfType(Of Button)()
                Using Imagen As New Drawing.Bitmap(Boton.Width, Boton.Height)
                    Boton.DrawToBitmap(Imagen, New Drawing.Rectangle(0, 0, Boton.Width, Boton.Height))
                    Assert.True(Enumerable.Range(Boton.Width \ 4, Boton.Width \ 2).Any(Function(X) Enumerable.Range(Boton.Height \ 3, Boton.Height \ 3).Any(Function(Y) Imagen.GetPixel(X, Y).ToArgb() <> Boton.BackColor.ToArgb())), Titulo & ": " & Boton.Text)
                End Using
            Next
            Forma.Close()
        Next
    End Sub

    ''' <summary>XML in Facturación Inter Compañías with no document listed has nothing to save, nor
    ''' the stamp's cancellation anything to cancel: they do nothing and the form stays.</summary>
    <Fact>
    Public Sub ElXmlInterCompaniasSinDocumentosNoHaceNada()
        Dim Forma = Abrir("Facturación Inter Compañías")
        Assert.Equal(0, Ctl(Of DataGridView)(Forma, "Grid").Rows.Count)
        Assert.Empty(Pulsar(Forma, "BtnXML"))
        Assert.Empty(Pulsar(Forma, "btnCancelaTimbre"))
        Assert.True(Forma.Visible)
    End Sub

    ''' <summary>Facturación Inter Compañías prints a quotation in capture as a web page of its lines
    ''' (with the company's logo), handed to the desktop's browser.</summary>
    <Fact>
    Public Sub LaCotizacionInterCompaniasSeAbreEnElNavegador()
        Dim Forma = CType(Abrir("Facturación Inter Compañías"), torreVio.frmFacturacionInterCias)
        Servidor.Responder("CLI_SP_MostrarDoctosFacturacion", Documento("COTIZACION", "CAPTURA", ""))
        Servidor.Responder("DameEstatusPedidoVenta", Tabla({"Estatus", "TipoDocto"}, {"CAPTURA", "COTIZACION"}))
        Dim Lineas = LineasDeCotizacion()
        Lineas.Columns.Add("logo", GetType(Byte()))
        For Each Linea As DataRow In Lineas.Rows
            Linea("logo") = New Byte() {66, 77, 0, 0}
        Next
        Servidor.Responder("SP_ReporteVentas", Lineas)
        Assert.Empty(Pulsar(Forma, "cmdRefrescar"))
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        Grid.CurrentCell = Grid.Rows(0).Cells("ColVenta")
        Assert.Empty(Pulsar(Forma, "CmdReporte"))
        Dim Pagina = Abierto(IO.Path.Combine(IO.Path.GetTempPath(), "temp_vbnet.html"))
        Assert.Contains("ART-02", IO.File.ReadAllText(Pagina))
    End Sub
End Class
