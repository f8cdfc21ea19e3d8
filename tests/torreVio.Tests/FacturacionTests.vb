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
        ' Numeric seller keys: under Mono a combo finds the row (0, TODAS) that Load selects with
        ' SelectedValue = 0 only when the key column is numeric (.NET converts the key; Mono does not).
        Servidor.Responder("Vendedores", Tabla({"Id_Vendedor", "Nombre"}, {7, "VENDEDOR"}))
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

    Private Shared Function Tabla(Columnas As String(), ParamArray Filas As Object()()) As DataTable
        Dim T As New DataTable
        For Each C In Columnas
            T.Columns.Add(C, If(Filas.Length > 0 AndAlso Filas(0)(Array.IndexOf(Columnas, C)) IsNot Nothing, Filas(0)(Array.IndexOf(Columnas, C)).GetType(), GetType(String)))
        Next
        For Each F In Filas
            T.Rows.Add(F)
        Next
        Return T
    End Function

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

    Private Shared Function Boton(Forma As Form, Nombre As String) As Button
        Return CType(Forma.Controls.Find(Nombre, True).Single(), Button)
    End Function

    ''' <summary>Clicks a button of the form and gives back the text of each message box it shows.</summary>
    Private Shared Function Pulsar(Forma As Form, Nombre As String) As List(Of String)
        Using A As New Avisos(DialogResult.OK)
            Boton(Forma, Nombre).PerformClick()
            Return A.Mensajes.ToList()
        End Using
    End Function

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
        Assert.Contains("@Id_Empresa='1'", Llamada)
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
                Boton(Forma, "btnTimbrar").PerformClick()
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
            Boton(Forma, "cmdEliminar").PerformClick()
            Assert.Empty(A.Mensajes)
        End Using
        Assert.NotNull(Visto)
        Assert.Equal("FAC000123|FACTURAS|0025|Cancelacion del Movimiento", Datos)
        Assert.Contains(Llamadas("DameEstatusPedidoVenta"), Function(L) L.Contains("@Movimiento='FAC000123'"))

        Servidor.Responder("DameEstatusPedidoVenta", Tabla(Columnas, {"CANCELADO", "COTIZACION", "0025", "0", "", "MXN", "116"}))
        Using A As New Avisos(DialogResult.OK, Sub(F) Throw New Xunit.Sdk.XunitException("Se abrió " & F.Name))
            Boton(Forma, "cmdEliminar").PerformClick()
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
End Class
