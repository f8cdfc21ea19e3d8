''' <summary>Remisiones, pedidos SGE y precios: their forms are reached from the main window's menu,
''' and their jobs run against the stand-in host.</summary>
<Collection("Ventanas")>
Public Class RemisionesTests
    Implements IDisposable

    ''' <summary>The combos that the area's forms fill on opening read two columns (value, text);
    ''' the stand-in host answers a table it was not handed with one, so they are handed in empty.</summary>
    Public Sub New()
        Servidor.LimpiarRegistro()
        For Each Catalogo In {"Sucursales:Id,Id_Sucursal", "Nom_Empleados:Id_Empleado,Nombre",
                              "XmlTablas:Valor,Descripcion", "VtasListasPrecios:Id,Descripcion", "c_Moneda", "c_FormaPago", "c_MetodoPago",
                              "c_TipoFactor", "c_Impuesto", "c_TasaOCuota", "c_TipoRelacion", "c_UsoCFDI", "c_Pais", "c_RegimenFiscal"}
            Dim Partes = (Catalogo & ":Clave,Descripcion").Split(":"c)
            Servidor.Responder(Partes(0), Tabla(Partes(1).Split(","c)))
        Next
        ' No sellers; their key is text, as RTrim(Id_Vendedor) gives it.
        Servidor.Responder("Vendedores", Tabla({"Id_Vendedor", "Nombre"}))
    End Sub

    ''' <summary>Each test leaves the program as a fresh start finds it: the main window closed, no
    ''' pooled connection left and no answers handed to the host.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Hija In torreVio.My.MyProject.Forms.MdiPrincipal.MdiChildren
            Hija.Close()
        Next
        torreVio.My.MyProject.Forms.MdiPrincipal.Close()
        SqlClient.SqlConnection.ClearAllPools()
        Servidor.OlvidarRespuestas()
    End Sub

    ''' <summary>Hands each SAT catalogue ("c_Moneda:MXN") its one key, as key and text.</summary>
    Private Shared Sub ResponderClaves(ParamArray Catalogos As String())
        For Each Catalogo In Catalogos
            Dim Partes = Catalogo.Split(":"c)
            Servidor.Responder(Partes(0), Tabla({"Clave", "Descripcion"}, {Partes(1), Partes(1)}))
        Next
    End Sub

    ''' <summary>Opens the form of a menu entry of the main window and hands it back.</summary>
    Private Shared Function Abrir(Of T As Form)(Catalogos As Boolean, Texto As String) As T
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Principal.Show()
        Using A As New Avisos(DialogResult.OK)
            Opcion(If(Catalogos, Principal.MnuCatalogos, Principal.MnuFacturacion), Texto).PerformClick()
            Assert.Empty(A.Mensajes)
        End Using
        Return Principal.MdiChildren.OfType(Of T)().Last()
    End Function

    <Fact>
    Public Sub CadaOpcionDelAreaAbreSuForma()
        Dim Casos As New List(Of Tuple(Of Boolean, String, Type)) From {
            Tuple.Create(False, "Remisiones", GetType(torreVio.frmRemisiones)),
            Tuple.Create(False, "Remisiones InterCompañías", GetType(torreVio.frmRemisionesInterCias)),
            Tuple.Create(False, "Pedidos SGE", GetType(torreVio.frmSGE)),
            Tuple.Create(False, "Facturación - Demo Margen y Autorización", GetType(torreVio.frmFacturacionMargenDemo)),
            Tuple.Create(False, "Contratos de Servicios Taller", GetType(torreVio.FrmServiciosContrato)),
            Tuple.Create(True, "Precios de Venta", GetType(torreVio.frmPreciosArticulos)),
            Tuple.Create(True, "Autorización de Precios Especiales", GetType(torreVio.frmAutorizaPrecioCliente)),
            Tuple.Create(True, "Autorización de Precios de Ventas", GetType(torreVio.frmAutorizaPreciosVtas))}
        For Each Caso In Casos
            Dim Forma = Abrir(Of Form)(Caso.Item1, Caso.Item2)
            Assert.True(Forma.GetType() Is Caso.Item3 AndAlso Forma.Visible, Caso.Item2)
            Forma.Close()
        Next
    End Sub

    ''' <summary>A document row of CLI_SP_MostrarDoctosRemisiones, with the columns RellenaGrid reads.</summary>
    Private Shared Function Documento(Tipo As String, Estatus As String, Accion As String, Entrega As Integer, Movimiento As String) As Object()
        Return {Accion, Tipo, "NO", "GDL", Entrega, "", "", "0", Movimiento, "UUID-" & Movimiento, "", Estatus, "Vigente", "", New Date(2024, 3, 5),
                "", "", "", "C001", "CLIENTE UNO", "VENTA", "2", 3D, 100D, 16D, 0D, 116D, "MXN", "1", "CREDITO", New Date(2024, 3, 5), "ADMIN", "XAXX010101000",
                "", "", "", False}
    End Function

    Private Shared ReadOnly ColumnasDocumento As String() = {"Accion", "CveTipoDocto", "Sol. Autorizacion", "id_sucursal", "iTipoentrega", "TipoServicio",
        "MovimientoTaller", "Caso", "movimiento", "cfdi_uuid", "cfdi_canc_acuse", "Estatus", "EstadoSAT", "StatusCanc", "Fecha", "Cotizacion", "Poliza",
        "CPoliza", "Id_Cliente", "NombreCliente", "Concepto", "Renglones", "cantidad", "SubTotal", "impuestoart", "descuentoart", "neto", "Moneda",
        "Tcambio", "TipoCredito", "Fum", "id_Usuario", "RFC", "c_ClaveCancelacion", "MotivoCancelacion", "UUID_RelCANC", "iCliente"}

    ''' <summary>Refrescar asks CLI_SP_MostrarDoctosRemisiones for the filters (the client, the
    ''' dates as whole days) and lists each document with its amounts; the title counts them.</summary>
    <Fact>
    Public Sub RemisionesRefrescarListaLosDocumentosDelFiltro()
        Servidor.Responder("CLI_SP_MostrarDoctosRemisiones", Tabla(ColumnasDocumento, Documento("REMISION", "NORMAL", "Facturar", 1, "REM100")))
        Dim Forma = Abrir(Of torreVio.frmRemisiones)(False, "Remisiones")
        Forma.TxtClienteConsulta.Text = "C001"
        Forma.DpFechaIni.Value = New Date(2024, 3, 1)
        Forma.DpFechaFin.Value = New Date(2024, 3, 31)
        Servidor.LimpiarRegistro()
        Pulsar(Forma, "cmdRefrescar")
        Dim Llamada = LineasQueContienen("RPC CLI_SP_MostrarDoctosRemisiones").Single()
        Assert.Contains("@Id_Empresa='1'", Llamada)
        Assert.Contains("@Param5='C001'", Llamada)
        Assert.Contains("@Param10='2024/03/01 00:00:00', @Param11='2024/03/31 23:59:59'", Llamada)
        Assert.Equal(1, Forma.Grid.Rows.Count)
        Dim Fila = Forma.Grid.Rows(0)
        Assert.Equal("Facturar", Fila.Cells("ColAccion").Value)
        Assert.Equal("REM100", Fila.Cells("ColVenta").Value)
        Assert.Equal("CLIENTE", Fila.Cells("ColEntrega").Value)
        Assert.Equal(FormatNumber(116, 2), Fila.Cells("ColImporte").Value)
        Assert.Contains("(1) Documentos Encontrados", Forma.Text)
    End Sub

    ''' <summary>The action of each listed document follows its type and status: a quote becomes
    ''' an order, an order in capture is placed, a placed one is delivered (remisión); only invoices
    ''' show their UUID; delivery 2 is REPARTO.</summary>
    <Fact>
    Public Sub RemisionesLaAccionDeCadaDocumentoSigueSuTipoYEstatus()
        Servidor.Responder("CLI_SP_MostrarDoctosRemisiones", Tabla(ColumnasDocumento,
            Documento("COTIZACION", "NORMAL", "x", 1, "COT1"), Documento("PEDIDO_VTA", "CAPTURA", "x", 2, "PED1"),
            Documento("PEDIDO_VTA", "COLOCADO", "x", 0, "PED2"), Documento("PEDIDO_VTA", "CANCELADO", "x", 1, "PED3"),
            Documento("FACTURA", "NORMAL", "Timbrar", 1, "FAC1")))
        Dim Forma = Abrir(Of torreVio.frmRemisiones)(False, "Remisiones")
        Pulsar(Forma, "cmdRefrescar")
        Dim Accion = Function(i As Integer) CStr(Forma.Grid.Rows(i).Cells("ColAccion").Value)
        Assert.Equal({"Generar Pedido", "Colocar Pedido", "Generar Remision", "", "Timbrar"}, Enumerable.Range(0, 5).Select(Accion).ToArray())
        Assert.Equal("", Forma.Grid.Rows(0).Cells("ColUUID").Value)
        Assert.Equal("UUID-FAC1", Forma.Grid.Rows(4).Cells("ColUUID").Value)
        Assert.Equal({"CLIENTE", "REPARTO", "------"}, Enumerable.Range(0, 3).Select(Function(i) CStr(Forma.Grid.Rows(i).Cells("ColEntrega").Value)).ToArray())
    End Sub

    ''' <summary>A row the grid cannot take (a NULL status) stops the listing with the error in a
    ''' message; the rows read before it stay.</summary>
    <Fact>
    Public Sub RemisionesUnDocumentoIncompletoDetieneLaListaConAviso()
        Dim Malo = Documento("REMISION", "NORMAL", "Facturar", 1, "REM2")
        Malo(11) = Nothing
        Servidor.Responder("CLI_SP_MostrarDoctosRemisiones", Tabla(ColumnasDocumento, Documento("REMISION", "NORMAL", "Facturar", 1, "REM1"), Malo))
        Dim Forma = Abrir(Of torreVio.frmRemisiones)(False, "Remisiones")
        Using A As New Avisos(DialogResult.OK)
            Pulsar(Forma, "cmdRefrescar")
            Assert.Single(A.Mensajes)
        End Using
        Assert.Equal(1, Forma.Grid.Rows.Count)
        Assert.DoesNotContain("Documentos Encontrados", Forma.Text)
    End Sub

    ''' <summary>A new remission whose term box the user empties takes a change of date without
    ''' closing: the due date stays as it was.</summary>
    <Fact>
    Public Sub CambiarLaFechaDeUnaRemisionConElPlazoVacioNoLaCierra()
        Servidor.Responder("CLI_SP_TraerDatosxClientexSucursal", Tabla({"NombreCliente", "RfcCliente", "PlazoCliente"}, {"CLIENTE UNO", "CUN990101AAA", "30"}))
        Dim Forma = Abrir(Of torreVio.frmRemisiones)(False, "Remisiones")
        Using A As New Avisos(DialogResult.OK)
            Pulsar(Forma, "cmdNuevo")
            Forma.TxtCliente.Text = "C001"
            Salir(Forma.TxtCliente)
            Assert.True(Forma.txtPlazo.Enabled)
            Assert.Equal("30", Forma.txtPlazo.Text)
            Dim Vence = Forma.txtFechaVence.Text
            Forma.txtPlazo.Text = ""
            Forma.DpFecha.Value = Forma.DpFecha.Value.AddDays(1)
            Assert.Equal(Vence, Forma.txtFechaVence.Text)
            Assert.Empty(A.Mensajes)
        End Using
    End Sub

    ''' <summary>Email a Contactos on a stamped invoice, in Remisiones and in its intercompany twin,
    ''' mails its XML and PDF to the contact picked with the invoice's own seller in copy: after an
    ''' invoice of V01, one of another customer's seller V02 copies V02 and not V01.</summary>
    <Theory>
    <InlineData("Remisiones")>
    <InlineData("Remisiones InterCompañías")>
    Public Sub RemisionesUnaFacturaTimbradaSeEnviaConSuVendedorEnCopia(Menu As String)
        Servidor.Responder("NombresUsuarioWeb", Tabla({"nombre", "email"}, {"ADMINISTRADOR", "admin@torrevio.local"}))
        Servidor.Responder("CLI_Contactos", Tabla({"Nombre", "Puesto", "Email"}, {"ANA PEREZ", "COMPRAS", "compras@cliente.local"}))
        Dim Otra = Documento("FACTURA", "ACTUALIZAD", "", 1, "FAC2")
        Otra(18) = "C002"
        Servidor.Responder("CLI_SP_MostrarDoctosRemisiones", Tabla(ColumnasDocumento, Documento("FACTURA", "ACTUALIZAD", "", 1, "FAC1"), Otra))
        Servidor.Responder("DameEstatusPedidoVenta", Tabla({"Estatus", "TipoDocto"}, {"ACTUALIZAD", "FACTURA"}))
        Servidor.ResponderSalida("SP_GetXML", "@sXml", "<cfdi:Comprobante/>")
        Servidor.ResponderSalida("SP_GetXML", "@iError", 0)
        Dim Forma = Abrir(Of Form)(False, Menu)
        Pulsar(Forma, "cmdRefrescar")
        MandarDosFacturasConSuVendedor(Forma, "Se envió la factura y el XML al correo admin@torrevio.local", {"FAC1", "C001", "V01", "uno@torrevio.local"}, {"FAC2", "C002", "V02", "dos@torrevio.local"})
    End Sub

    ''' <summary>Aceptar on a document just saved, in Remisiones (which asks first) and in its
    ''' intercompany twin, modifies it; when the host updates its header but refuses its lines, the
    ''' host's reason and the lines' failure are shown, and the document stays in capture with its
    ''' movement, so its lines are not lost.</summary>
    <Theory>
    <InlineData("Remisiones", "CLI_SP_ModificaDetalleDoctoVta")>
    <InlineData("Remisiones InterCompañías", "CLI_SP_ModificaDetalleDoctoVtaInterCia")>
    Public Sub ModificarUnaRemisionCuyoDetalleNoSeGuardaLaDejaEnCaptura(Menu As String, Detalle As String)
        Servidor.Responder("Sucursales", Tabla({"Id", "Id_Sucursal"}, {1, "MTY"}))
        Servidor.Responder("Vendedores", Tabla({"Id_Vendedor", "Nombre"}, {"V01", "JUAN PEREZ GARZA"}))
        ResponderClaves("c_Moneda:MXN", "c_FormaPago:99", "c_MetodoPago:PPD", "c_UsoCFDI:G01")
        Servidor.Responder("CLI_SP_TraerDatosxClientexSucursal", Tabla(
            {"NombreCliente", "RfcCliente", "PlazoCliente", "c_FormaDePagoCliente", "c_UsoCFDI", "DireccionFCliente", "CiudadFCliente",
             "CodigoPostalFCliente", "PaisFCliente", "c_PaisFCliente", "c_RegimenFiscalCli", "Id_VendedorCliente", "Nom_VendedorCliente"},
            {"FERRETERA DEL NORTE SA DE CV", "FNO850101AB1", "30", "99", "G01", "AV. INDUSTRIALES 450", "MONTERREY", "64000", "MEXICO", "MEX", "601", "V01", "JUAN PEREZ GARZA"}))
        Servidor.ResponderSalida("CLI_SP_InsertaDoctoVta", "@MovimientoNuevo", "COT000103")
        Servidor.ResponderSalida("CLI_SP_InsertaDoctoVta", "@Folio", "103")
        Servidor.ResponderSalida("CLI_SP_InsertaDoctoVta", "@iError", 0)
        Servidor.ResponderSalida("CLI_SP_ModificaDoctoVta", "@iError", 0)
        Servidor.ResponderSalida(Detalle, "@iError", 1)
        Servidor.ResponderSalida(Detalle, "@msg", "Renglon bloqueado")
        Dim Forma = Abrir(Of Form)(False, Menu)
        Using A As New Avisos(DialogResult.OK)
            Pulsar(Forma, "cmdNuevo")
            Ctl(Of TextBox)(Forma, "TxtCliente").Text = "000101"
            Salir(Ctl(Of TextBox)(Forma, "TxtCliente"))
            Ctl(Of TextBox)(Forma, "TxtConcepto").Text = "PRUEBA"
            Pulsar(Forma, "CmdAceptar")
            Assert.Contains("COTIZACION - COT000103    Dado De Alta Correctamente", A.Mensajes)
        End Using
        Using A As New Avisos(DialogResult.Yes)
            Pulsar(Forma, "CmdAceptar")
            Dim Esperados = {"Deseas Modificar el Documento : COTIZACION COT000103 ?", "Renglon bloqueado", "El detalle del documento no se actualizo verifique informacion  "}
            Assert.Equal(Esperados.Skip(If(Menu = "Remisiones", 0, 1)), A.Mensajes)
        End Using
        Assert.Single(LineasQueContienen("RPC " & Detalle & " "))
        Assert.Equal("COT000103", Ctl(Of TextBox)(Forma, "txtMovimiento").Text)
        Assert.Equal("TabCaptura", Ctl(Of TabControl)(Forma, "SSTab").SelectedTab.Name)
    End Sub

    ''' <summary>Modificar Lista de Precios: the customer is picked with frmSelCliente and the form
    ''' shows him with the company and his current list; Guardar assigns the chosen list to him
    ''' through ActualizarListaPrecio, says so and closes.</summary>
    <Fact>
    Public Sub ModificarListaPrecioGuardaLaNuevaListaDelCliente()
        Dim Forma = AbrirListaDelCliente()
        Assert.EndsWith("| @Empresa='1', @Cliente='000012'", Assert.Single(Lineas("SQL Select Coalesce(RTrim(P.Descripcion)")))
        Assert.Equal({"1", "000012", "ACME SA", "PUBLICO"}, {Forma.txtid_empresa.Text, Forma.txtidClienteLista.Text, Forma.txtNombreClienteLista.Text, Forma.txtLpActual.Text})
        Forma.cmbListaPrecios.SelectedValue = 2
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(Forma, "btnGuardarDaos")
            Assert.Equal({"Se actualizo la información del cliente ACME SA"}, A.Mensajes)
        End Using
        Assert.Contains("RPC ActualizarListaPrecio @Id_Empresa='1', @Cliente='000012', @ListaPrecio=2, @Usuario=", LineasQueContienen("ActualizarListaPrecio").Single())
        Assert.True(Forma.IsDisposed)
    End Sub

    ''' <summary>The list the client already has is refused before anything is sent; a refusal of
    ''' the host is shown and the form stays open.</summary>
    <Fact>
    Public Sub ModificarListaPrecioRechazaLaMismaListaYAvisaElErrorDelServidor()
        Dim Forma = AbrirListaDelCliente()
        Forma.cmbListaPrecios.SelectedValue = 1
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(Forma, "btnGuardarDaos")
            Assert.Equal({"El cliente tiene asignada la misma lista de precios."}, A.Mensajes)
        End Using
        Assert.Empty(LineasQueContienen("ActualizarListaPrecio"))
        Servidor.ResponderSalida("ActualizarListaPrecio", "@iError", 1)
        Servidor.ResponderSalida("ActualizarListaPrecio", "@msg", "Cliente bloqueado")
        Forma.cmbListaPrecios.SelectedValue = 2
        Using A As New Avisos(DialogResult.OK)
            Pulsar(Forma, "btnGuardarDaos")
            Assert.Equal({"Cliente bloqueado", "No se pudo actualizar la información del cliente ACME SA"}, A.Mensajes)
        End Using
        Assert.False(Forma.IsDisposed)
    End Sub

    ''' <summary>Opens Modificar Lista de Precios from the Catálogos menu, picking the customer ACME SA
    ''' (list PUBLICO) by name with frmSelCliente.</summary>
    Private Shared Function AbrirListaDelCliente() As torreVio.frmModificarListaPrecio
        Servidor.Responder("VtasListasPrecios", Tabla({"Id", "Descripcion"}, {1, "PUBLICO"}, {2, "MAYOREO"}))
        Servidor.Responder("CLI_Rel_Suc_Ven_Cli", Tabla({"Id_Cliente", "Nombre", "Rfc", "Telefono", "Estatus", "ExisteOtraSuc", "ExisteEnSuc"},
                                                        {"000012", "ACME SA", "ACM990101XYZ", "", "NORMAL", 0, 0}))
        Servidor.Responder("Clientes", Tabla({""}, {"PUBLICO"}))
        Return AbrirConSelector(Of torreVio.frmModificarListaPrecio)(torreVio.My.MyProject.Forms.MdiPrincipal.MnuCatalogos, "Modificar Lista de Precios",
                                                                     Sub(Lista)
                                                                         Ctl(Of TextBox)(Lista, "txtFiltro").Text = "ACME"
                                                                         Pulsar(Lista, "cmdRefrescar")
                                                                         Dim Grid = Ctl(Of DataGridView)(Lista, "Grid")
                                                                         Grid.CurrentCell = Grid.Rows(0).Cells(0)
                                                                         GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Grid, {New DataGridViewCellEventArgs(0, 0)})
                                                                     End Sub)
    End Function

    ''' <summary>Searching one article sends it as a parameter; what is available is the stock less
    ''' what shop orders and quotes hold, shown maroon at zero or less; an article with no family
    ''' is marked red.</summary>
    <Fact>
    Public Sub PreciosDeVentaBuscaUnArticuloYCalculaLoDisponible()
        Dim Columnas = {"articulo", "Nombre", "Imagen", "Division", "Depto", "Familia", "nombrePrecio", "Precio", "id_sucursal", "Existencia", "PedidaTaller", "PedidaCotizacion"}
        Servidor.Responder("Divisiones", Tabla(Columnas,
            New Object() {"ART1", "BOMBA", New Byte() {}, "AGUA", "BOMBAS", "SUMERGIBLES", "PUBLICO", 150D, "GDL", 10D, 3D, 2D},
            New Object() {"ART1", "BOMBA", New Byte() {}, "AGUA", "BOMBAS", "", "MAYOREO", 120D, "MTY", 4D, 4D, 0D}))
        Dim Forma = Abrir(Of torreVio.frmPreciosArticulos)(True, "Precios de Venta")
        Forma.txtArticulo.Text = "ART1"
        Servidor.LimpiarRegistro()
        Pulsar(Forma, "cmdRefrescar")
        Dim Consulta = Servidor.Registro().Single(Function(L) L.StartsWith("SQL"))
        Assert.EndsWith("| @Id_Empresa='1', @Articulo='ART1'", Consulta)
        Assert.Equal(2, Forma.Grid.Rows.Count)
        Assert.Equal(5D, CDec(Forma.Grid.Rows(0).Cells("ColDisponible").Value))
        Assert.Equal(Drawing.Color.LightYellow, Forma.Grid.Rows(0).Cells("ColDisponible").Style.BackColor)
        Assert.Equal(0D, CDec(Forma.Grid.Rows(1).Cells("ColDisponible").Value))
        Assert.Equal(Drawing.Color.Maroon, Forma.Grid.Rows(1).Cells("ColDisponible").Style.BackColor)
        Assert.Equal(Drawing.Color.Red, Forma.Grid.Rows(1).DefaultCellStyle.BackColor)
        Assert.NotEqual(Drawing.Color.Red, Forma.Grid.Rows(0).DefaultCellStyle.BackColor)
    End Sub

    ''' <summary>A search with no article warns it may be slow and runs only when confirmed.</summary>
    <Fact>
    Public Sub PreciosDeVentaSinArticuloSoloConsultaSiSeConfirma()
        Dim Forma = Abrir(Of torreVio.frmPreciosArticulos)(True, "Precios de Venta")
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.No)
            Pulsar(Forma, "cmdRefrescar")
            Assert.Equal(2, A.Mensajes.Count)
            Assert.Equal("Deseas Continuar de todas maneras?", A.Mensajes(1))
        End Using
        Assert.Empty(Servidor.Registro())
    End Sub

    ''' <summary>Answers a picker dialog: types the filter, searches, takes the given row and accepts.</summary>
    Private Shared Function Elegir(Filtro As String, Fila As Integer, Visto As List(Of Form)) As Action(Of Form)
        Return Sub(F)
                   Visto.Add(F)
                   CType(F.Controls.Find("txtFiltro", True)(0), TextBox).Text = Filtro
                   Pulsar(F, "cmdRefrescar")
                   Dim Grid = CType(F.Controls.Find("Grid", True)(0), DataGridView)
                   Grid.CurrentCell = Grid.Rows(Fila).Cells(0)
                   Pulsar(F, "cmdAceptar")
               End Sub
    End Function

    ''' <summary>The price list's article finder looks the typed text up among the inventory
    ''' articles only; the chosen article comes back into the search box, named by TraeArticulo.</summary>
    <Fact>
    Public Sub PreciosDeVentaElBuscadorDevuelveElArticuloElegido()
        Servidor.Responder("Articulos", Tabla({"Articulo", "Nombre"}, {"ART1", "BOMBA 1HP"}, {"ART2", "BOMBA 2HP"}))
        Servidor.Responder("TraeArticulo", Tabla({"Nombre", "UnidadVta"}, {"BOMBA 2HP", "PZA"}))
        Dim Forma = Abrir(Of torreVio.frmPreciosArticulos)(True, "Precios de Venta")
        Servidor.LimpiarRegistro()
        Dim Visto As New List(Of Form)
        Using A As New Avisos(DialogResult.OK, Elegir("BOMBA", 1, Visto))
            Pulsar(Forma, "BtnBuscarArticulo")
            Assert.Empty(A.Mensajes)
        End Using
        Assert.IsType(Of torreVio.FrmSelArtTaldedex)(Visto.Single())
        Dim Consulta = LineasQueContienen("From Articulos").Single()
        Assert.Contains("A.Inventariable = 1", Consulta)
        Assert.Contains("@Filtro='BOMBA'", Consulta)
        Assert.Equal("ART2", Forma.txtArticulo.Text)
        Assert.Equal("BOMBA 2HP", Forma.TxtNombreArticulo.Text)
        Assert.Contains("@Articulo='ART2'", LineasQueContienen("RPC TraeArticulo").First())
    End Sub

    ''' <summary>A click on a listed article's thumbnail shows its picture whole in frmVerArticulo;
    ''' a click on the picture closes it.</summary>
    <Fact>
    Public Sub PreciosDeVentaLaMiniaturaAbreLaImagenDelArticulo()
        Dim Png As Byte()
        Using Foto As New Drawing.Bitmap(30, 40), M As New IO.MemoryStream
            Foto.Save(M, Drawing.Imaging.ImageFormat.Png)
            Png = M.ToArray()
        End Using
        Dim Columnas = {"articulo", "Nombre", "Imagen", "Division", "Depto", "Familia", "nombrePrecio", "Precio", "id_sucursal", "Existencia", "PedidaTaller", "PedidaCotizacion"}
        Servidor.Responder("Divisiones", Tabla(Columnas, New Object() {"ART1", "BOMBA", Png, "AGUA", "BOMBAS", "SUMERGIBLES", "PUBLICO", 150D, "GDL", 10D, 0D, 0D}))
        Dim Forma = Abrir(Of torreVio.frmPreciosArticulos)(True, "Precios de Venta")
        Forma.txtArticulo.Text = "ART1"
        Pulsar(Forma, "cmdRefrescar")
        Assert.Equal(New Drawing.Size(15, 20), CType(Forma.Grid.Rows(0).Cells("ColImagen").Value, Drawing.Image).Size)
        Forma.Grid.CurrentCell = Forma.Grid.Rows(0).Cells("ColImagen")
        Dim Visto As Form = Nothing, Tamano As Drawing.Size
        Using A As New Avisos(DialogResult.OK, Sub(F)
                                                   Visto = F
                                                   Dim Imagen = CType(F.Controls.Find("pictureBox1", True)(0), PictureBox)
                                                   Tamano = Imagen.Image.Size
                                                   GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Imagen, {EventArgs.Empty})
                                               End Sub)
            GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Forma.Grid, {New DataGridViewCellEventArgs(0, 0)})
            Assert.Empty(A.Mensajes)
        End Using
        Assert.IsType(Of torreVio.frmVerArticulo)(Visto)
        Assert.Equal(New Drawing.Size(30, 40), Tamano)
        Assert.False(Visto.Visible)
    End Sub

    ''' <summary>Opens a new service contract with a client, concept and contract number typed in.</summary>
    Private Shared Function NuevoContrato(Concepto As String) As torreVio.FrmServiciosContrato
        Dim Forma = Abrir(Of torreVio.FrmServiciosContrato)(False, "Contratos de Servicios Taller")
        Pulsar(Forma, "CmdNuevo")
        Forma.TxtId_Cliente.Text = "C001"
        Forma.txtContrato.Text = "CT-01"
        Forma.TxtConcepto.Text = Concepto
        Servidor.LimpiarRegistro()
        Return Forma
    End Function

    ''' <summary>Nuevo shows the contract's data tab with its boxes; Aceptar on a new contract sends it to
    ''' SP_InsertaServicioContrato (company, contract, client, concept in capitals, date, status) and
    ''' shows the movement the host gives it; its status is the data tab's ACTIVO, whatever status
    ''' the list is filtered by.</summary>
    <Fact>
    Public Sub ContratosDeServiciosGuardaUnContratoNuevo()
        Servidor.ResponderSalida("SP_InsertaServicioContrato", "@Movimiento", "SC0001")
        Servidor.ResponderSalida("SP_InsertaServicioContrato", "@iError", 0)
        Dim Forma = NuevoContrato("mantenimiento")
        Assert.True(Forma.TxtId_Cliente.Visible AndAlso Forma.TxtConcepto.Visible AndAlso Forma.txt_Id_Maquinaria.Visible)
        Using A As New Avisos(DialogResult.OK)
            Pulsar(Forma, "CmdAceptar")
            Assert.Equal({"El Movimiento SC0001   Ha Sido Dado De Alta Correctamente"}, A.Mensajes)
        End Using
        Dim Llamada = LineasQueContienen("RPC SP_InsertaServicioContrato").Single()
        Assert.Contains("@Param0='1', @Param1='CT-01', @Param2='C001', @Param3='MANTENIMIENTO'", Llamada)
        Assert.Contains("@Param5='ACTIVO'", Llamada)
        Assert.Equal("SC0001", Forma.Txt_Movto.Text)
        Assert.True(Forma.FrameArticulos.Enabled)

        ' Back on the list, which now shows every status, the next new contract is still ACTIVO.
        Using A As New Avisos(DialogResult.OK)
            Pulsar(Forma, "CmdCancela")
            Forma.CboEstatus.SelectedIndex = 0
            Pulsar(Forma, "CmdNuevo")
            Forma.TxtId_Cliente.Text = "C001"
            Forma.txtContrato.Text = "CT-02"
            Forma.TxtConcepto.Text = "REVISION"
            Pulsar(Forma, "CmdAceptar")
        End Using
        Assert.Equal("TODOS", Forma.CboEstatus.Text)
        Assert.Contains("@Param1='CT-02', @Param2='C001', @Param3='REVISION', @Param4=", LineasQueContienen("RPC SP_InsertaServicioContrato").Last())
        Assert.Contains("@Param5='ACTIVO'", LineasQueContienen("RPC SP_InsertaServicioContrato").Last())
    End Sub

    ''' <summary>A contract with no concept is refused before anything is sent; one the host
    ''' refuses is reported and gets no movement.</summary>
    <Fact>
    Public Sub ContratosDeServiciosSinConceptoNoSeEnviaYUnRechazoSeAvisa()
        Dim Forma = NuevoContrato("")
        Using A As New Avisos(DialogResult.OK)
            Pulsar(Forma, "CmdAceptar")
            Assert.Equal({"El Concepto no ha sido especificado , Verifica la informacion"}, A.Mensajes)
        End Using
        Assert.Empty(LineasQueContienen("SP_InsertaServicioContrato"))
        Servidor.ResponderSalida("SP_InsertaServicioContrato", "@iError", 1)
        Forma.TxtConcepto.Text = "MANTENIMIENTO"
        Using A As New Avisos(DialogResult.OK)
            Pulsar(Forma, "CmdAceptar")
            Assert.Equal({"El Movimiento no pudo registrarse Correctamente, verifique informacion e intente nuevamente "}, A.Mensajes)
        End Using
        Assert.Single(LineasQueContienen("SP_InsertaServicioContrato"))
        Assert.Equal("", Forma.Txt_Movto.Text)
    End Sub

    ''' <summary>The machine finder of a contract lists the client's machines matching the filter,
    ''' and the chosen one fills the contract's machine fields; once the contract is saved, Agregar
    ''' stores that machine under its movement and lists it.</summary>
    <Fact>
    Public Sub ContratosDeServiciosElBuscadorDeMaquinasLlenaLaElegida()
        Servidor.Responder("Maquinaria", Tabla({"Id_Maquinaria", "Marca", "Modelo", "Serie", "TipoMaquinaria"},
            {5, "JOHN DEERE", "5075E", "SER-5", "TRACTOR"}, {7, "CATERPILLAR", "320D", "SER-7", "EXCAVADORA"}))
        Dim Forma = NuevoContrato("MANTENIMIENTO")
        Dim Visto As New List(Of Form)
        Using A As New Avisos(DialogResult.OK, Elegir("CAT", 1, Visto))
            Pulsar(Forma, "Button1")
            Assert.Empty(A.Mensajes)
        End Using
        Assert.IsType(Of torreVio.frmSelMaquinaria)(Visto.Single())
        Assert.EndsWith("| @Id_Cliente='C001', @Filtro='CAT'", LineasQueContienen("From Maquinaria").Last())
        Assert.Equal({"7", "CATERPILLAR", "320D", "SER-7", "EXCAVADORA"},
                     {Forma.txt_Id_Maquinaria.Text, Forma.txtMarca.Text, Forma.txtModelo.Text, Forma.txtSerie.Text, Forma.txtTipoMaquinaria.Text})

        Servidor.ResponderSalida("SP_InsertaServicioContrato", "@Movimiento", "SC0001")
        Servidor.ResponderSalida("SP_InsertaServicioContrato", "@iError", 0)
        Servidor.Responder("ServiciosContratoMaq", Tabla({"Id_Maquinaria", "Serie", "Modelo", "TipoMaquinaria", "Marca", "id_usuario", "Fum", "Movimiento", "Estatus"},
            {7, "SER-7", "320D", "EXCAVADORA", "CATERPILLAR", "ADMIN", #12/15/2026#, "SC0001", "CAPTURA"}))
        Using A As New Avisos(DialogResult.OK)
            Pulsar(Forma, "CmdAceptar")
            Pulsar(Forma, "btnAgregarMaq")
            Assert.Single(A.Mensajes)
        End Using
        Assert.EndsWith("| @Movimiento='SC0001', @Id_Maquinaria=7, @Estatus='CAPTURA', @Usuario='ADMIN'", LineasQueContienen("Insert Into ServiciosContratoMaq").Single())
        Assert.Equal(7, Forma.GridMaquinaria.Rows(0).Cells("ColId_Maquinaria").Value)
    End Sub

    ''' <summary>The SGE consultation grid takes the 27 values of each row that RellenaGrid adds:
    ''' the action, who authorized, then the document's fields.</summary>
    <Fact>
    Public Sub LaConsultaDePedidosSGETieneLasColumnasQueLlenaRellenaGrid()
        Using Forma As New torreVio.frmSGE
            Dim Grid = CType(Forma.Controls.Find("Grid", True)(0), DataGridView)
            Assert.Equal(27, Grid.Columns.Count)
            Assert.Equal("ColAccion", Grid.Columns(0).Name)
            Assert.Equal("ColAutorizoCliente", Grid.Columns(1).Name)
            Assert.Equal("ColRFC", Grid.Columns(26).Name)
        End Using
    End Sub
    ''' <summary>Refrescar of the intercompany remissions sends the filters to CLI_SP_MostrarDoctosRemisiones
    ''' in their fixed slots (type, client, the pending-stamp flag, which clears the unacknowledged
    ''' one and stays checked) and lists the invoice with its UUID and its delivery.</summary>
    <Fact>
    Public Sub RemisionesInterCiasRefrescarListaConSusFiltros()
        Servidor.Responder("CLI_SP_MostrarDoctosRemisiones", Tabla(ColumnasDocumento, Documento("FACTURA", "NORMAL", "Timbrar", 2, "FAC9")))
        Dim Forma = Abrir(Of torreVio.frmRemisionesInterCias)(False, "Remisiones InterCompañías")
        Forma.cboTipoDoctoConsulta.SelectedIndex = 4
        Forma.TxtClienteConsulta.Text = "C001"
        Forma.chk_Fact_SinAcuse.Checked = True
        Forma.chkFactPendTimbrar.Checked = True
        Assert.True(Forma.chkFactPendTimbrar.Checked)
        Assert.False(Forma.chk_Fact_SinAcuse.Checked)
        Assert.False(Forma.DpFechaIni.Enabled)
        Servidor.LimpiarRegistro()
        Pulsar(Forma, "cmdRefrescar")
        Dim Llamada = LineasQueContienen("RPC CLI_SP_MostrarDoctosRemisiones").Single()
        Assert.Contains("@Param1='FACTURA'", Llamada)
        Assert.Contains("@Param5='C001'", Llamada)
        Assert.Contains("@Param12='1', @Param13='0'", Llamada)
        Dim Fila = Forma.Grid.Rows.Cast(Of DataGridViewRow).Single()
        Assert.Equal({"Timbrar", "FAC9", "UUID-FAC9", "REPARTO", "VIGENTE"},
                     {"ColAccion", "ColVenta", "ColUUID", "ColEntrega", "Col_SAT_Estado"}.Select(Function(C) CStr(Fila.Cells(C).Value)).ToArray())
        Assert.Contains("(1) Documentos Encontrados", Forma.Text)
    End Sub

    ''' <summary>Eliminar on a cancelable intercompany remission asks for its revocation: a pending
    ''' revocation request is looked up first and the user is asked before another is sent; No stops
    ''' there.</summary>
    <Fact>
    Public Sub RemisionesInterCiasUnaRevocacionPendienteSeAvisaAntesDeOtra()
        Dim Remision = Documento("REMISION", "NORMAL", "Facturar", 1, "REM7")
        Remision(13) = "CANCELABLE"
        Servidor.Responder("CLI_SP_MostrarDoctosRemisiones", Tabla(ColumnasDocumento, Remision))
        Servidor.Responder("DameEstatusPedidoVenta", Tabla({"Estatus", "TipoDocto", "Pedido_AV", "Autorizado", "Accion"}, {"NORMAL", "REMISION", "0", "NO", ""}))
        Servidor.ResponderSalida("ExisteCliSolicitudAutorizacion", "@iExiste", 1)
        Dim Forma = Abrir(Of torreVio.frmRemisionesInterCias)(False, "Remisiones InterCompañías")
        Pulsar(Forma, "cmdRefrescar")
        Forma.Grid.CurrentCell = Forma.Grid.Rows(0).Cells("ColVenta")
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.No)
            Pulsar(Forma, "cmdEliminar")
            Assert.Contains("Ya existe una Solicitud de Cancelacion previa", Assert.Single(A.Mensajes))
        End Using
        Assert.Contains("@Documento='REM7', @Tabla='FACTURAS', @TipoAutorizacion='REVOCAR'", LineasQueContienen("RPC ExisteCliSolicitudAutorizacion").Single())
    End Sub

    ''' <summary>Remisiones InterCompañías mails an updated quotation (the status lookup gives its
    ''' type second) to the contact picked, and says nothing of invoices after it.</summary>
    <Fact>
    Public Sub RemisionesInterCiasUnaCotizacionActualizadaSeEnviaPorCorreo()
        Servidor.Responder("NombresUsuarioWeb", Tabla({"nombre", "email"}, {"ADMINISTRADOR", "admin@torrevio.local"}))
        Servidor.Responder("CLI_Contactos", Tabla({"Nombre", "Puesto", "Email"}, {"ANA PEREZ", "COMPRAS", "compras@cliente.local"}))
        Servidor.Responder("CLI_SP_MostrarDoctosRemisiones", Tabla(ColumnasDocumento, Documento("COTIZACION", "ACTUALIZAD", "x", 1, "COT7")))
        Servidor.Responder("DameEstatusPedidoVenta", Tabla({"Estatus", "TipoDocto"}, {"ACTUALIZAD", "COTIZACION"}))
        Dim Forma = Abrir(Of torreVio.frmRemisionesInterCias)(False, "Remisiones InterCompañías")
        Pulsar(Forma, "cmdRefrescar")
        Forma.Grid.CurrentCell = Forma.Grid.Rows(0).Cells("ColVenta")
        Using Buzon As New BuzonSmtp(26)
            Dim Mensajes = CorreoAlPrimerContacto(Forma)
            Assert.DoesNotContain(Mensajes, Function(M) M.Contains("no es una factura"))
            Dim Correo = Buzon.Recibidos.Single()
            Assert.Contains("compras@cliente.local", Correo.Para)
            Assert.Contains("CotizacionCOT7.pdf", Correo.Texto)
        End Using
        Application.OpenForms.OfType(Of torreVio.FrmReporte).SingleOrDefault()?.Close()
    End Sub

    ''' <summary>Refrescar of the SGE orders reads the advance sales of the company with the typed
    ''' filters written into the SQL and lists each one, a captured one in gray.</summary>
    <Fact>
    Public Sub PedidosSGERefrescarListaLasVentasAnticipadasDelFiltro()
        Servidor.Responder("Facturas", Tabla({"Accion", "Autorizado", "TipoDocto", "id_sucursal", "TipoServicio", "MovimientoTaller", "Caso", "movimiento",
            "Estatus", "Fecha", "Poliza", "CPoliza", "Id_Cliente", "NombreCliente", "Concepto", "Renglones", "cantidad", "SubTotal", "impuestoart", "descuentoart",
            "neto", "Moneda", "Tcambio", "TipoCredito", "Fum", "id_Usuario", "RFC"},
            {"Autorizar", "NO", "VTA_ANTICIPADA", "GDL", "", "", "0", "SGE100", "CAPTURA", New Date(2024, 3, 5), "", "", "C001", "CLIENTE UNO", "VENTA", "1",
             2D, 100D, 16D, 0D, 116D, "MXN", "1", "CREDITO", New Date(2024, 3, 5), "ADMIN", "XAXX010101000"}))
        Dim Forma = Abrir(Of torreVio.frmSGE)(False, "Pedidos SGE")
        Forma.CboEstatusConsulta.Text = "CAPTURA"
        Forma.CboTipoCreditoConsulta.Text = "CREDITO"
        Forma.TxtClienteConsulta.Text = "C001"
        Forma.DpFechaIni.Value = New Date(2024, 3, 1)
        Forma.DpFechaFin.Value = New Date(2024, 3, 31)
        Servidor.LimpiarRegistro()
        Pulsar(Forma, "cmdRefrescar")
        Dim Consulta = LineasQueContienen("From Facturas Vta").Single()
        Assert.Contains("Where Vta.Id_Empresa ='1' AND Vta.TipoDocto = 'VTA_ANTICIPADA'", Consulta)
        Assert.Contains("And Vta.Estatus       = 'CAPTURA'", Consulta)
        Assert.Contains("And Vta.TipoCredito   = 'CREDITO'", Consulta)
        Assert.Contains("And Vta.id_cliente     = 'C001'", Consulta)
        Assert.Contains("And vta.Fecha >= '2024/03/01 00:00:00' And vta.Fecha <= '2024/03/31 23:59:59' ) X Order By", Consulta)
        Dim Fila = Forma.Grid.Rows.Cast(Of DataGridViewRow).Single()
        Assert.Equal({"Autorizar", "SGE100", "CLIENTE UNO", FormatNumber(116, 2)},
                     {"ColAccion", "ColVenta", "ColNombreCliente", "ColImporte"}.Select(Function(C) CStr(Fila.Cells(C).Value)).ToArray())
        Assert.Equal(Drawing.Color.LightGray, Fila.DefaultCellStyle.BackColor)
        Assert.Contains("(1) Documentos Encontrados", Forma.Text)
    End Sub

    ''' <summary>Opens Pedidos SGE with the answers of a new quotation of customer 000101 and of
    ''' its articles LUB-100 (list price 1,450) and FIL-200 (185).</summary>
    Private Shared Function PedidoSGEConSusRespuestas() As torreVio.frmSGE
        Servidor.Responder("Sucursales", Tabla({"Id", "Id_Sucursal"}, {1, "MTY"}))
        Servidor.Responder("Vendedores", Tabla({"Id_Vendedor", "Nombre"}, {"V01", "JUAN PEREZ GARZA"}))
        ResponderClaves("c_Moneda:MXN", "c_FormaPago:99", "c_MetodoPago:PPD", "c_UsoCFDI:P01", "c_TipoFactor:Tasa", "c_Impuesto:002", "c_Pais:MEX")
        Servidor.Responder("c_TasaOCuota", Tabla({"Clave", "Descripcion"}, {0D, 0}, {0.16D, 16}))
        Servidor.Responder("TraeDatosCliente", Tabla({"Nombre", "Rfc", "Estatus", "Direccion", "EntreCalles", "Colonia", "NoExterior", "Ciudad", "Estado", "CPostal",
            "Telefono", "Id_Vendedor", "Vendedor", "SaldoActual", "Plazo", "ListaPrecio", "Email", "DiasCredito", "Id_ListaPrecio", "LimiteCredito", "SaldoNormal",
            "SaldoVencido", "SaldoPorAplicar", "NumCtaPago", "PlazoCliente", "c_FormaPago", "c_Pais"},
            {"FERRETERA DEL NORTE SA DE CV", "FNO850101AB1", "NORMAL", "AV. INDUSTRIALES", "", "CENTRO", "450", "MONTERREY", "NUEVO LEON", "64000",
             "", "V01", "JUAN PEREZ GARZA", 0D, 30, 1, "", 30, 1, 150000D, 0D, 0D, 0D, "", "30", "99", "MEX"}))
        Servidor.ResponderSalida("CLI_SP_InsertaCotizacion", "@Movimiento", "COT000104")
        Servidor.ResponderSalida("CLI_SP_InsertaCotizacion", "@Folio", "104")
        Servidor.ResponderSalida("CLI_SP_InsertaCotizacion", "@iError", 0)
        Dim Columnas = {"Nombre", "Articulo", "iva", "UnidadVenta", "Familia", "Depto", "Division", "Existencia", "PrecioLista", "CantidadPedida", "CostoPromedio",
            "ivaFron", "Inventariable", "TieneSolicitud_AutorizacionPrecio", "EstatusSolicitud_AutorizacionPrecio", "PrecioSolicitud_Autorizacion", "TienePrecioEspecial",
            "PrecioEspecial", "CostoMin", "CostoMax", "c_ClaveProdServ", "c_ClaveUnidad", "Marca"}
        Servidor.Responder("@Articulo='LUB-100'", Tabla(Columnas, {"ACEITE MOTOR", "LUB-100", 16D, "CUBETA", "LU-10", "10", "LU", 24D, 1450D, 0D, 1100D, 8D, 1, 0, 0, 0D, 0, 0D, 1080D, 1120D, "15121501", "XBK", ""}))
        Servidor.Responder("@Articulo='FIL-200'", Tabla(Columnas, {"FILTRO DE ACEITE", "FIL-200", 16D, "PIEZA", "RE-20", "20", "RE", 40D, 185D, 0D, 120D, 8D, 1, 0, 0, 0D, 0, 0D, 115D, 125D, "40161504", "H87", ""}))
        Servidor.Responder("Sum(e.existencia) From existencias", Tabla({"Disponible"}, {20D}))
        Servidor.Responder("Select Tipo From Sucursales", Tabla({"Tipo"}, {"2"}))
        Return Abrir(Of torreVio.frmSGE)(False, "Pedidos SGE")
    End Function

    ''' <summary>Nuevo for customer 000101, saved with a concept, and LUB-100 typed as its article.</summary>
    Private Shared Sub NuevoConLub100(Forma As torreVio.frmSGE)
        Using New Avisos(DialogResult.OK)
            Pulsar(Forma, "cmdNuevo")
            Forma.TxtCliente.Text = "000101"
            Salir(Forma.TxtCliente)
            Forma.TxtConcepto.Text = "PRUEBA"
            Pulsar(Forma, "CmdAceptar")
            Forma.TxtCodigoArticulo.Text = "LUB-100"
            Salir(Forma.TxtCodigoArticulo)
        End Using
    End Sub

    ''' <summary>A new SGE quotation: the discount percentage typed on a line is taken off before
    ''' tax, and Eliminar in the grid sorted by article removes the line picked there.</summary>
    <Fact>
    Public Sub PedidosSGEElDescuentoSeAplicaYSeQuitaElRenglonElegidoEnLaRejillaOrdenada()
        Dim Forma = PedidoSGEConSusRespuestas()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(Forma, "cmdNuevo")
            Forma.TxtCliente.Text = "000101"
            Salir(Forma.TxtCliente)
            Forma.TxtConcepto.Text = "PRUEBA"
            Pulsar(Forma, "CmdAceptar")
            'The quantity left before any article is typed gives no line total
            Salir(Forma.txtCantidad)
            Assert.Equal("", Forma.TxtSubTotal.Text)
            For Each Articulo In {"LUB-100", "FIL-200"}
                Forma.TxtCodigoArticulo.Text = Articulo
                Salir(Forma.TxtCodigoArticulo)
                If Articulo = "LUB-100" Then Forma.txtPorcDescuento.Text = "10"
                Pulsar(Forma, "cmdAgregaaArt")
            Next
            Assert.Contains("Ha Sido Dado De Alta Correctamente", Assert.Single(A.Mensajes))
        End Using
        ' 1,450 less 10 % is 1,305, with 208.80 of IVA; the filter adds 185 and 29.60.
        Assert.Equal({"145.00", "238.40", "1,728.40"}, {Forma.txtTotDescuentos.Text, Forma.TxtTotImpIva.Text, Forma.txtTotImporte.Text})
        ClicEncabezado(Forma.GridArti, "CodigoArticulo")
        Forma.GridArti.CurrentCell = Forma.GridArti.Rows(0).Cells("CodigoArticulo")
        Assert.Equal("FIL-200", Forma.GridArti.CurrentCell.Value)
        Pulsar(Forma, "cmdQuitarArt")
        Assert.Equal({"LUB-100"}, Forma.GridArti.Rows.Cast(Of DataGridViewRow).Select(Function(F) CStr(F.Cells("CodigoArticulo").Value)).ToArray())
    End Sub

    ''' <summary>A new SGE quotation: a price typed under the list price, once the user asks for its
    ''' authorization with a concept, is stored as a request (VtasAutorizaPrecios), which the user is
    ''' told was made, and the list price is put back.</summary>
    <Fact>
    Public Sub PedidosSGEUnPrecioBajoListaSeSolicitaYSeAvisa()
        Dim Forma = PedidoSGEConSusRespuestas()
        'The article has no request yet, and the request's insert gives back no rows
        Servidor.Responder("from VtasAutorizaPrecios where", Tabla({"Estatus"}))
        Servidor.Responder("Insert into  VtasAutorizaPrecios", Tabla({"Estatus"}))
        NuevoConLub100(Forma)
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.Yes, Contestar("PRECIO DE CAMPAÑA"))
            Forma.TxtPrecio.Text = "1000"
            Salir(Forma.TxtPrecio)
            Assert.Equal({"El precio capturado esta por debajo del precio de lista, deseas solicitar una autorizacion de precio para esta cotizacion?",
                          "La Solicitud de precio ha sido realizada satisfactoriamente"}, A.Mensajes)
        End Using
        Assert.Contains("@articulo='LUB-100', @preciolista=1450, @preciosolicitado=1000, @concepto='PRECIO DE CAMPAÑA'", LineasQueContienen("Insert into  VtasAutorizaPrecios").Single())
        Assert.Equal("1,450.00", Forma.TxtPrecio.Text)
        'The price box emptied and left also gets the list price back
        Forma.TxtPrecio.Text = ""
        Salir(Forma.TxtPrecio)
        Assert.Equal("1,450.00", Forma.TxtPrecio.Text)
    End Sub

    ''' <summary>A new SGE quotation: a price under the list price, typed for an article whose request
    ''' was approved, is kept without asking for a new request.</summary>
    <Fact>
    Public Sub PedidosSGEUnPrecioBajoListaYaAutorizadoSeQueda()
        Dim Forma = PedidoSGEConSusRespuestas()
        Servidor.Responder("from VtasAutorizaPrecios where", Tabla({"Estatus"}, {1}))
        NuevoConLub100(Forma)
        Using A As New Avisos(DialogResult.No)
            Forma.TxtPrecio.Text = "1000"
            Salir(Forma.TxtPrecio)
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Equal({"1000", "1,000.00"}, {Forma.TxtPrecio.Text, Forma.TxtImporte.Text})
    End Sub

    ''' <summary>A new SGE quotation: a term typed above the customer's 30 days goes back to 30, and
    ''' the quotation stays on credit, as that term says.</summary>
    <Fact>
    Public Sub PedidosSGEUnPlazoMayorAlDelClienteVuelveASuPlazoACredito()
        Dim Forma = PedidoSGEConSusRespuestas()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(Forma, "cmdNuevo")
            Forma.TxtCliente.Text = "000101"
            Salir(Forma.TxtCliente)
            Forma.txtPlazo.Text = "45"
            Assert.Equal({"El plazo de 45 No puede ser mayor al establecido por el departamento de credito 30 dias."}, A.Mensajes)
        End Using
        Assert.Equal({"30", "CREDITO"}, {Forma.txtPlazo.Text, Forma.CmbTipoVenta.Text})
    End Sub

    ''' <summary>Demo of margin: an article code typed with Enter is looked up in the live catalog;
    ''' with no price list behind it the new line asks for authorization, and once the request
    ''' is sent to the manager the line joins the document.</summary>
    <Fact>
    Public Sub DemoMargenUnArticuloNuevoSinListaPideAutorizacionYSeAgrega()
        Servidor.Responder("Articulos", Tabla({"Articulo", "Nombre", "unidadvta", "c_ClaveUnidad", "c_ClaveProdServ", "division", "depto", "familia", "Marca",
            "iva", "PrecioLista", "CostoLista", "MargenObjetivo", "CostoProm", "Existencia", "CostoMin", "CostoMax", "PrecioEspecial"},
            {"LUB-900", "ACEITE 900", "CUBETA", "H87", "15121500", "LU", "10", "LU-10-10", "CHEVRON", 16D, 500D, 400D, 0.2D, 410D, 12D, 380D, 450D, 0D}))
        Dim Forma = Abrir(Of torreVio.frmFacturacionMargenDemo)(False, "Facturación - Demo Margen y Autorización")
        Dim Renglones = Forma.GridArti.Rows.Count
        Forma.TxtCodigoArticulo.Text = "LUB-900"
        Servidor.LimpiarRegistro()
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Forma.TxtCodigoArticulo, {New KeyEventArgs(Keys.Return)})
        Assert.EndsWith("@emp='EAGLE', @lista=1, @tienda='E1', @cli='005460', @q='%LUB-900%'", LineasQueContienen("FROM alm.Articulos A").Last())
        Assert.Equal("ACEITE 900", Forma.TxtNombreArticulo.Text)
        Assert.Equal("Solicitar Aut.", Forma.cmdAgregaaArt.Text)
        Dim Visto As String = ""
        Using A As New Avisos(DialogResult.OK, Luego(Sub(F)
                                                          Dim D = CType(F, torreVio.frmSolicitaAutMargenDemo)
                                                          Visto = D.txtMovimiento.Text & "|" & D.cmbCorreoPara.Text
                                                          D.cmdSend.PerformClick()
                                                      End Sub))
            Forma.cmdAgregaaArt.PerformClick()
            Application.DoEvents()
            Assert.Equal({"La Solicitud de Autorizacion  se ha registrado Correctamente"}, A.Mensajes)
            SinFallos()
        End Using
        Assert.Equal("LUB-900|D02 GERENTE DEMO - Gerente zona 17", Visto)
        Assert.Equal(Renglones + 1, Forma.GridArti.Rows.Count)
        Assert.Equal("LUB-900", Forma.GridArti.Rows(Renglones).Cells("CodigoArticulo").Value)
        Assert.Equal((Renglones + 1).ToString(), Forma.TxtTotRenglones.Text)
    End Sub

    ''' <summary>Demo of margin: Generar PDF prints the document with the proposed layout, whose
    ''' report file (CFDI33_A_Margen.rpt) the program ships, to a PDF on the desktop, and opens it
    ''' when asked.</summary>
    <Fact>
    Public Sub DemoMargenElPdfPropuestoSeGeneraConSuReporte()
        Dim Escritorio = IO.Path.Combine(IO.Path.GetTempPath(), "torreVio-escritorio")
        Dim Archivo = IO.Path.Combine(Escritorio, "DEMO_Factura_E111418_propuesto.pdf")
        IO.Directory.CreateDirectory(Escritorio)
        IO.File.Delete(Archivo)
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Escritorio)
        Dim Forma = Abrir(Of torreVio.frmFacturacionMargenDemo)(False, "Facturación - Demo Margen y Autorización")
        Forma.chkVerNuevos.Checked = True
        Using A As New Avisos(DialogResult.Yes)
            Forma.btnGenerarPDF.PerformClick()
            Assert.Equal({"PDF generado en:" & vbCrLf & Archivo & vbCrLf & vbCrLf & "¿Abrirlo?"}, A.Mensajes)
        End Using
        Abierto(Archivo)
        Assert.Contains("CFDI33_A_Margen.rpt", IO.File.ReadAllText(Archivo))
    End Sub

    ''' <summary>Columns of the special-price requests that RellenaGrid reads.</summary>
    Private Shared ReadOnly ColumnasSolicitudPrecio As String() = {"Id", "Id_Sucursal", "FechaSolicita", "Movimiento", "Id_Cliente", "nombre", "Articulo", "Concepto",
        "PrecioLista", "PrecioSolicitado", "Autorizado", "Solicita"}

    Private Shared Function SolicitudDePrecio(Id As Integer, Estado As String) As Object()
        Return {Id, "GDL", New Date(2024, 3, 5), "COT5", "C001", "CLIENTE UNO", "ART1", "VENTA", 150D, 120D, Estado, "VENDEDOR1"}
    End Function

    ''' <summary>Refrescar lists the special-price requests of the filters (the movement, client and
    ''' article as parameters, the days whole); only a pending one gets the Autorizar and Rechazar
    ''' buttons, an authorized one shows green.</summary>
    <Fact>
    Public Sub PreciosEspecialesRefrescarListaLasSolicitudesDelFiltro()
        Servidor.Responder("CLI_PrecioxArtxMov", Tabla(ColumnasSolicitudPrecio, SolicitudDePrecio(7, "PENDIENTE"), SolicitudDePrecio(8, "AUTORIZADO")))
        Dim Forma = Abrir(Of torreVio.frmAutorizaPrecioCliente)(True, "Autorización de Precios Especiales")
        Forma.txtCotizacion.Text = "COT5"
        Forma.txtIdCliente.Text = "C001"
        Forma.TxtArticulo.Text = "ART1"
        Forma.CboEstatusConsulta.Text = "TODOS"
        Forma.DpFechaIni.Value = New Date(2024, 3, 1)
        Forma.DpFechaFin.Value = New Date(2024, 3, 31)
        Servidor.LimpiarRegistro()
        Pulsar(Forma, "cmdRefrescar")
        Dim Consulta = LineasQueContienen("From CLI_PrecioxArtxMov").Single()
        Assert.Contains("And A.FechaSolicita >= '2024/03/01 00:00:00' And A.FechaSolicita <= '2024/03/31 23:59:59'", Consulta)
        Assert.DoesNotContain("And A.Autorizado", Consulta)
        Assert.EndsWith("| @Id_Empresa='1', @Movimiento='COT5', @Id_Cliente='C001', @Articulo='ART1'", Consulta)
        Assert.Equal(2, Forma.Grid.Rows.Count)
        Assert.Equal({"Autorizar", "Rechazar", "", ""}, {Forma.Grid.Rows(0).Cells("ColAutorizar").Value, Forma.Grid.Rows(0).Cells("ColRechazar").Value,
                                                         Forma.Grid.Rows(1).Cells("ColAutorizar").Value, Forma.Grid.Rows(1).Cells("ColRechazar").Value})
        Assert.Equal(FormatCurrency(120), Forma.Grid.Rows(0).Cells("ColPrecioSolicitado").Value)
        Assert.Equal(Drawing.Color.LightGreen, Forma.Grid.Rows(1).DefaultCellStyle.BackColor)
        Assert.Contains("(2) Registros Encontrados", Forma.Text)
    End Sub

    ''' <summary>Autorización de Precios de Ventas opens on the pending requests; Refrescar lists the
    ''' sales-price requests of the documents with the chosen status, customer and request days (as
    ''' parameters), each row in its status' colour; Salir closes it.</summary>
    <Fact>
    Public Sub PreciosDeVentasRefrescarListaLasSolicitudesDelFiltro()
        Servidor.Responder("VtasAutorizaPrecios", Tabla({"FechaSolicita", "Folio", "Concepto", "Neto", "Id_Cliente", "NomFac", "Rfc", "TipoDocto", "TipoCredito", "Movimiento", "Fecha", "Fum", "Id_Usuario", "Estatus"},
            {New Date(2024, 3, 5), "123", "PRECIO ESPECIAL", 116D, "C001", "CLIENTE UNO", "XAXX010101000", "VTA_ANTICIPADA", "CREDITO", "SGE100", New Date(2024, 3, 4), New Date(2024, 3, 5), "VENDEDOR1", 1}))
        Dim Forma = Abrir(Of torreVio.frmAutorizaPreciosVtas)(True, "Autorización de Precios de Ventas")
        Assert.Equal("PENDIENTE", Forma.CboEstatusConsulta.Text)
        Forma.CboEstatusConsulta.Text = "AUTORIZADO"
        Forma.txtIdCliente.Text = "C001"
        Forma.DpFechaIni.Value = New Date(2024, 3, 1)
        Forma.DpFechaFin.Value = New Date(2024, 3, 31)
        Servidor.LimpiarRegistro()
        Pulsar(Forma, "cmdRefrescar")
        Dim Consulta = LineasQueContienen("From VtasAutorizaPrecios A").Single()
        Assert.Contains("And A.Estatus Not In (0, -1)", Consulta)
        Assert.EndsWith("| @Id_Empresa='1', @FechaIni='20240301 00:00:00', @FechaFin='20240331 23:59:59', @Id_Cliente='C001'", Consulta)
        Dim Fila = Forma.Grid.Rows.Cast(Of DataGridViewRow).Single()
        Assert.Equal({"123", "PRECIO ESPECIAL", FormatCurrency(116), "C001", "CLIENTE UNO", "SGE100", "VENDEDOR1"},
                     {"ColFolio", "ColConcepto", "ColTotal", "ColCliente", "ColNombreCliente", "ColMovimiento", "Col_IdUsuario"}.Select(Function(C) CStr(Fila.Cells(C).Value)).ToArray())
        Assert.Equal(Drawing.Color.LightGreen, Fila.DefaultCellStyle.BackColor)
        Assert.Contains("(1) Registros Encontrados", Forma.Text)
        Pulsar(Forma, "CmdSalir")
        Assert.True(Forma.IsDisposed)
    End Sub

    ''' <summary>Autorizar, once confirmed, sends the request's id to CLI_Autorizar_PrecioxArtxMov,
    ''' says so and lists again; a rejection the host refuses is neither announced nor relisted.</summary>
    <Fact>
    Public Sub PreciosEspecialesAutorizarEnviaLaSolicitudYUnRechazoFallidoNoSeAnuncia()
        Servidor.Responder("CLI_PrecioxArtxMov", Tabla(ColumnasSolicitudPrecio, SolicitudDePrecio(7, "PENDIENTE")))
        Servidor.ResponderSalida("CLI_Autorizar_PrecioxArtxMov", "@iError", 0)
        Servidor.ResponderSalida("CLI_Rechazar_PrecioxArtxMov", "@iError", 1)
        Dim Forma = Abrir(Of torreVio.frmAutorizaPrecioCliente)(True, "Autorización de Precios Especiales")
        Pulsar(Forma, "cmdRefrescar")
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.Yes)
            ClicContenido(Forma.Grid, "ColAutorizar", 0)
            Assert.Equal(2, A.Mensajes.Count)
            Assert.StartsWith("El Precio para el articulo ART1 ha sido Autorizado para la Cotizacion COT5", A.Mensajes(1))
        End Using
        Assert.Contains("@Id_Empresa='1', @Id=7, @Usuario=", LineasQueContienen("RPC CLI_Autorizar_PrecioxArtxMov").Single())
        Assert.Single(LineasQueContienen("From CLI_PrecioxArtxMov"))
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.Yes)
            ClicContenido(Forma.Grid, "ColRechazar", 0)
            Assert.Single(A.Mensajes)
        End Using
        Assert.Contains("@Id=7", LineasQueContienen("RPC CLI_Rechazar_PrecioxArtxMov").Single())
        Assert.Empty(LineasQueContienen("From CLI_PrecioxArtxMov"))
    End Sub

    ''' <summary>The list's Contrato filter sends the text typed in its box; Consultar opens the chosen
    ''' contract on its data tab with its machines listed, each value under its column.</summary>
    <Fact>
    Public Sub ContratosDeServiciosFiltraPorContratoYConsultarListaSusMaquinas()
        Servidor.Responder("From ServiciosContrato S", Tabla({"Movimiento", "Id_Cliente", "Nombre", "Contrato", "FechaContrato", "Concepto", "NMaq", "Estatus", "Fum", "Id_Usuario"},
            {"SC0001", "C001", "CLIENTE UNO", "CT-01", #11/2/2026#, "MANTENIMIENTO", 1, "ACTIVO", #12/1/2026#, "ADMIN"}))
        Servidor.Responder("From  ServiciosContratoMaq S", Tabla({"Id_Maquinaria", "Serie", "Modelo", "TipoMaquinaria", "Marca", "id_usuario", "Fum", "Movimiento", "Estatus"},
            {7, "SER-7", "320D", "EXCAVADORA", "CATERPILLAR", "ADMIN", #12/15/2026 10:30:00 AM#, "SC0001", "Activo"}))
        Dim Forma = Abrir(Of torreVio.FrmServiciosContrato)(False, "Contratos de Servicios Taller")
        Forma.TxtContratoFiltro.Text = "CT-0"
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(Forma, "CmdRefrescar")
            Pulsar(Forma, "CmdConsultar")
            Assert.Empty(A.Mensajes)
        End Using
        Dim Lista = LineasQueContienen("From ServiciosContrato S").First()
        Assert.Contains("And S.Contrato like '%' + @Contrato + '%'", Lista)
        Assert.Contains("@Contrato='CT-0'", Lista)
        Assert.True(Forma.GridMaquinaria.Visible)
        Dim Fila = Forma.GridMaquinaria.Rows(0)
        Assert.Equal({"7", "SER-7", "", "", "15/12/2026 10:30:00", "ADMIN"},
                     {"ColId_Maquinaria", "ColSerie", "ColSerieMotor", "ColSerieTransmision", "ColFum", "ColUsuario"}.Select(Function(C) Convert.ToString(Fila.Cells(C).Value)).ToArray())
    End Sub

    ''' <summary>Eliminar on the list, authorised by a supervisor and confirmed, leaves the screen
    ''' open on its list, with the list's buttons.</summary>
    <Fact>
    Public Sub ContratosDeServiciosEliminarDejaLaListaAbierta()
        Servidor.Responder("From ServiciosContrato S", Tabla({"Movimiento", "Id_Cliente", "Nombre", "Contrato", "FechaContrato", "Concepto", "NMaq", "Estatus", "Fum", "Id_Usuario"},
            {"SC0001", "C001", "CLIENTE UNO", "CT-01", #11/2/2026#, "MANTENIMIENTO", 1, "ACTIVO", #12/1/2026#, "ADMIN"}))
        Servidor.Responder("Usuarios", Tabla({"n"}, {1}))
        Servidor.Responder("XmlParametros", Tabla({"n"}, {1}))
        Dim Forma = Abrir(Of torreVio.FrmServiciosContrato)(False, "Contratos de Servicios Taller")
        Pulsar(Forma, "CmdRefrescar")
        Using A As New Avisos(DialogResult.Yes, Sub(F)
                                                   Ctl(Of TextBox)(F, "txtUsuario").Text = "SUPER"
                                                   Ctl(Of TextBox)(F, "txtPassword").Text = "clave"
                                                   Pulsar(F, "cmdAceptar")
                                               End Sub)
            Pulsar(Forma, "CmdEliminar")
            Assert.Equal(2, A.Mensajes.Count)
        End Using
        Assert.False(Forma.IsDisposed)
        Assert.Same(Forma.TabServicios, Forma.SSTab.SelectedTab)
        Assert.True(Ctl(Of Button)(Forma, "CmdNuevo").Visible AndAlso Ctl(Of Button)(Forma, "CmdEliminar").Visible)
    End Sub

    ''' <summary>A new delivery note for customer 0025 (the host gives it COT000900) with article ART-01
    ''' (price 50, IVA 16) typed in its article tab, of the inventory or not; it may be billed in pesos
    ''' or dollars.</summary>
    Private Shared Function RemisionConArticulo(Inventariable As Integer) As torreVio.frmRemisiones
        Servidor.Responder("Sucursales", Tabla({"Id", "Descripcion"}, {"01", "UNO"}))
        Servidor.Responder("Vendedores", Tabla({"Id_Vendedor", "Nombre"}, {"7", "VENDEDOR"}))
        ResponderClaves("c_FormaPago:03", "c_MetodoPago:PPD", "c_UsoCFDI:G01", "c_TipoFactor:Tasa", "c_Impuesto:002")
        Servidor.Responder("c_Moneda", Tabla({"Clave", "Descripcion"}, {"MXN", "MXN"}, {"USD", "USD"}))
        Servidor.Responder("c_TasaOCuota", Tabla({"Clave", "Descripcion"}, {0D, 0.0}, {0.16D, 16.0}))
        Dim Forma = Abrir(Of torreVio.frmRemisiones)(False, "Remisiones")
        Using A As New Avisos(DialogResult.OK)
            Pulsar(Forma, "cmdNuevo")
            Servidor.Responder("CLI_SP_TraerDatosxClientexSucursal", Tabla(
                {"NombreCliente", "RfcCliente", "PlazoCliente", "ListaPrecioCliente", "c_FormaDePagoCliente", "c_UsoCFDI", "DireccionFCliente", "CiudadFCliente",
                 "CodigoPostalFCliente", "PaisFCliente", "c_PaisFCliente", "c_RegimenFiscalCli", "Id_VendedorCliente", "Nom_VendedorCliente"},
                {"CLIENTE DE PRUEBA", "CPR990101AAA", "30", "1", "03", "G01", "AV. UNO 100", "MONTERREY", "64000", "MEXICO", "MEX", "601", "7", "VENDEDOR"}))
            Forma.TxtCliente.Text = "0025"
            Salir(Forma.TxtCliente)
            Forma.TxtConcepto.Text = "REMISION DE PRUEBA"
            Servidor.ResponderSalida("CLI_SP_InsertaDoctoVta", "@MovimientoNuevo", "COT000900")
            Servidor.ResponderSalida("CLI_SP_InsertaDoctoVta", "@Folio", "900")
            Servidor.ResponderSalida("CLI_SP_InsertaDoctoVta", "@iError", 0)
            Servidor.ResponderSalida("CLI_SP_ActualizaCFDI_Relacionados", "@iError", 0)
            Pulsar(Forma, "CmdAceptar")
            Servidor.Responder("SPR_TraerDatosArticulo", Tabla(
                {"Nombre", "Es_ArtRegalo", "TipoSucursal", "Inventariable", "c_ClaveUnidad", "UnidadVenta", "Existencia", "PrecioLista", "CantidadPedida", "ivaFron", "iva",
                 "c_TasaOCuotaR", "c_ClaveProdServ", "Division", "Depto", "Familia", "Marca", "EstatusSolicitud_AutorizacionPrecio", "PrecioSolicitud_Autorizacion",
                 "TieneSolicitud_AutorizacionPrecio", "TienePrecioEspecial", "PrecioEspecial", "CostoPromedio", "CostoMin", "CostoMax"},
                {"FILTRO DE ACEITE", 0, 0, Inventariable, "H87", "PZA", 10D, 50D, 4D, 8D, 16D, 0D, "25174800", "REFACCIONES", "MOTOR", "FILTROS", "ACME", 0, 0D, 0, 0, 0D, 30D, 28D, 32D}))
            Servidor.Responder("SPR_TraerPedidosArticuloEnTransito", Tabla({"EnTransito"}, {0D}))
            Forma.TxtCodigoArticulo.Text = "ART-01"
            Salir(Forma.TxtCodigoArticulo)
            Assert.Equal({"COTIZACION - COT000900    Dado De Alta Correctamente"}, A.Mensajes)
        End Using
        Return Forma
    End Function

    ''' <summary>A price emptied on a new delivery note's article and left goes back to the article's
    ''' price, and the line is worked out again with it.</summary>
    <Fact>
    Public Sub RemisionesUnPrecioBorradoVuelveAlDelArticulo()
        Dim Forma = RemisionConArticulo(1)
        Assert.True(Forma.tabRefacciones.Enabled AndAlso Forma.TxtPrecio.Enabled)
        Assert.Equal("50.00", Forma.TxtPrecio.Text)
        Forma.TxtPrecio.Text = ""
        Salir(Forma.TxtPrecio)
        Assert.Equal("50.00", Forma.TxtPrecio.Text)
        Assert.Equal(58.0, Val(Forma.TxtSubTotal.Text))
    End Sub

    ''' <summary>A retail article in a delivery note takes the quantity that the retail check gives
    ''' back, a fraction as well: 2.5 stays 2.5.</summary>
    <Fact>
    Public Sub RemisionesUnArticuloDeMenudeoTomaSuCantidadConDecimales()
        Dim Forma = RemisionConArticulo(0)
        AgregarArticuloConMenudeo(Forma, "SI", 2.5D)
        Assert.Equal(2.5, CDbl(Forma.GridArti.Rows(0).Cells("cantidad").Value))
    End Sub

    ''' <summary>A delivery note in dollars: the lines are priced at the rate typed, and a rate corrected
    ''' afterwards prices them again (50 pesos: 2.5 dollars at 20, then 5 at 10).</summary>
    <Fact>
    Public Sub RemisionesElTipoDeCambioCorregidoVuelveAPreciarLosRenglones()
        Dim Forma = RemisionConArticulo(0)
        AgregarArticuloConMenudeo(Forma, "NO", 1D)
        Dim Precio = Function() CDbl(Forma.GridArti.Rows(0).Cells("preciovta").Value)
        Assert.Equal(50.0, Precio())
        Forma.CboMoneda.SelectedValue = "USD"
        Forma.txtTipoCambio.Text = "20"
        Salir(Forma.txtTipoCambio)
        Assert.Equal(2.5, Precio())
        Forma.txtTipoCambio.Text = "10"
        Salir(Forma.txtTipoCambio)
        Assert.Equal(5.0, Precio())
    End Sub

    ''' <summary>Demo of margin: the demo lines read their article, list price and level from the
    ''' price list the program ships (ListaPreciosDemo.tsv).</summary>
    <Fact>
    Public Sub DemoMargenSusRenglonesTomanLaListaDePrecios()
        Dim Forma = Abrir(Of torreVio.frmFacturacionMargenDemo)(False, "Facturación - Demo Margen y Autorización")
        Dim Fila = Forma.GridArti.Rows(0)
        Assert.Equal({"257012-408", "CHV DELO GOLD ULTRA X 15W40 CI4PLUS", "2157.2", "L8 - pasa directo"},
                     {"CodigoArticulo", "Descripcion", "PrecioLista", "ColAutoriza"}.Select(Function(C) Convert.ToString(Fila.Cells(C).Value, Globalization.CultureInfo.InvariantCulture)).ToArray())
    End Sub

End Class
