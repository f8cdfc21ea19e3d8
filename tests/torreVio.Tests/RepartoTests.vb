Imports torreVio.RegistroReparto
Imports torreVio.RegistroReparto.Optimizacion
Imports torreVio.RegistroReparto.Autorizacion

''' <summary>Registro de reparto: its jobs are the public calls of RegistroReparto/, run against the
''' stand-in host on the program's own connection.</summary>
<Collection("Ventanas")>
Public Class RepartoTests
    Implements IDisposable

    Public Sub New()
        Servidor.OlvidarRespuestas()
        'The main window opens the program's connection, as at start.
        torreVio.My.MyProject.Forms.MdiPrincipal.Show()
        Servidor.LimpiarRegistro()
    End Sub

    ''' <summary>A table of the host: column names, then one array of values a row.</summary>
    Friend Shared Function Tabla(Columnas As String(), ParamArray Filas As Object()()) As DataTable
        Dim T As New DataTable
        For i = 0 To Columnas.Length - 1
            Dim Tipo = If(Filas.Length > 0 AndAlso Filas(0)(i) IsNot Nothing, Filas(0)(i).GetType(), GetType(String))
            T.Columns.Add(Columnas(i), Tipo)
        Next
        For Each F In Filas
            T.Rows.Add(F.Select(Function(V) If(V, DBNull.Value)).ToArray())
        Next
        Return T
    End Function

    Friend Shared Function Llamadas(Procedimiento As String) As List(Of String)
        Return Servidor.Registro().Where(Function(L) L.StartsWith("RPC " & Procedimiento & " ") OrElse L = "RPC " & Procedimiento).ToList()
    End Function

    Friend Shared Sub Exito(Procedimiento As String, Exitosa As Boolean, Mensaje As String)
        Servidor.ResponderSalida(Procedimiento, "@ParBitOpExitosa", Exitosa)
        Servidor.ResponderSalida(Procedimiento, "@ParCadMsg", Mensaje)
    End Sub

    <Fact>
    Public Sub UnaSolicitudSeCargaYSeGuardaConSusValores()
        Servidor.Responder("SolicitudOptimizacionCarga", Tabla(
            {"idSolicitud", "idEmpresa", "sucursal", "fechaSalida", "folio", "horaSalida", "optimizada", "aceptada", "idSalida", "usuarioAcepta", "solicitudJson", "Fum"},
            {"SOL-7", "1", "S01", New Date(2024, 5, 6), 7, "08:30", True, False, Nothing, Nothing, "{}", New Date(2024, 5, 5, 18, 0, 0)}))
        Exito("SolicitudOptimizacionActualiza", True, "Solicitud actualizada")
        Dim Repo As New OptimizacionRepo
        Dim S = Repo.SolicitudOptimizacionCarga("SOL-7")
        Assert.Equal(New Date(2024, 5, 6), S.FechaSalida)
        Assert.True(S.Optimizada)
        Assert.Equal("", S.IdSalida)
        S.Aceptada = True
        S.UsuarioAcepta = "SUPERVISOR"
        Dim Msg As String = Nothing
        Assert.True(Repo.SolicitudOptimizacionGuarda(S, Msg))
        Assert.Equal("Solicitud actualizada", Msg)
        Assert.Single(Llamadas("regrep.SolicitudOptimizacionCarga"), "RPC regrep.SolicitudOptimizacionCarga @ParCadIdSolicitud='SOL-7'")
        Dim Guarda = Assert.Single(Llamadas("regrep.SolicitudOptimizacionActualiza"))
        Assert.Contains("@ParCadIdSolicitud='SOL-7', @ParCadHoraSalida='08:30', @ParBitOptimizada=1, @ParBitAceptada=1, @ParCadUsuarioAcepta='SUPERVISOR', @ParCadSolicitudJson='{}', @ParDatFum='2024-05-05 18:00:00.000'", Guarda)
    End Sub

    ''' <summary>A request with no row is refused with the catalogue's CARGA_OPTIMIZACION text.</summary>
    <Fact>
    Public Sub UnaSolicitudQueNoExisteSeRechazaConSuMensaje()
        Servidor.ResponderSalida("ObtenMensaje", "@ParCadMensaje", "No se pudo cargar la solicitud")
        Dim Ex = Assert.Throws(Of Exception)(Sub() Call New OptimizacionRepo().SolicitudOptimizacionCarga("NO-HAY"))
        Assert.Equal("No se pudo cargar la solicitud", Ex.Message)
        Assert.Single(Llamadas("regrep.ObtenMensaje"), "RPC regrep.ObtenMensaje @ParCadCodigo='CARGA_OPTIMIZACION', @ParCadMensaje=NULL OUTPUT")
    End Sub

    ''' <summary>Each delivery row becomes a job: its renglon as id, [longitude, latitude], its
    ''' skills (none gives the unreachable skill 100) and one Unix-second window per "from,to".</summary>
    <Fact>
    Public Sub LasEntregasDeLaSolicitudSeVuelvenTareas()
        Servidor.Responder("APIRequestJobs", Tabla(
            {"renglon", "idFactura", "concepto", "longitud", "latitud", "skills", "prioridad", "fechaEntrega", "timeWindows"},
            {3, "FAC-10", "Entrega", "-100.3", "25.6", "1,4", 10, New Date(2024, 5, 6), "08:00,12:00;14:00,18:00"},
            {5, "FAC-11", "Entrega", "-100.1", "25.7", "", 0, New Date(2024, 5, 6), "09:00,10:30"}))
        Dim Tareas = New OptimizacionRepo().APIRequestJobsCarga("SOL-7")
        Assert.Equal(2, Tareas.Length)
        Assert.Equal(3, Tareas(0).id)
        Assert.Equal("FAC-10 - Entrega", Tareas(0).description)
        Assert.Equal({-100.3D, 25.6D}, Tareas(0).location)
        Assert.Equal({1, 4}, Tareas(0).skills)
        Assert.Equal({100}, Tareas(1).skills)
        Dim Dia = CLng((New Date(2024, 5, 6) - New Date(1970, 1, 1)).TotalSeconds)
        Assert.Equal({Dia + 28800, Dia + 43200}, Tareas(0).time_windows(0))
        Assert.Equal({Dia + 50400, Dia + 64800}, Tareas(0).time_windows(1))
        Assert.Equal({Dia + 32400, Dia + 37800}, Assert.Single(Tareas(1).time_windows))
        Assert.Single(Llamadas("regrep.APIRequestJobs"), "RPC regrep.APIRequestJobs @ParCadIdSolicitud='SOL-7'")
    End Sub

    ''' <summary>Vehicles take their skills from the second result set; one with no schedule stops
    ''' the whole load with a message naming its plate.</summary>
    <Fact>
    Public Sub LosVehiculosTomanSusSkillsYUnoSinHorarioSeRechaza()
        Dim Skills = Tabla({"ID_ActF", "renglonSkill"}, {21, 2}, {21, 4}, {30, 1})
        Dim Columnas = {"id", "profile", "modelo", "matricula", "longitud", "latitud", "fechaEntrega", "timeWindows"}
        Servidor.Responder("APIRequestVehicles", Tabla(Columnas,
            {21, "driving-car", "NP300", "ABC123", "-100.2", "25.65", New Date(2024, 5, 6), "07:00,19:00"},
            {22, "driving-car", "Hilux", "XYZ789", "-100.2", "25.65", New Date(2024, 5, 6), "07:00,19:00"}), Skills)
        Dim Vehiculos = New OptimizacionRepo().APIRequestVehicles("SOL-7", "1", "S01")
        Assert.Equal({2, 4}, Vehiculos(0).skills)
        Assert.Equal({100}, Vehiculos(1).skills)
        Assert.Equal("NP300 (Matrícula ABC123)", Vehiculos(0).description)
        Assert.Equal({-100.2D, 25.65D}, Vehiculos(0).endCoordinates)
        Assert.Single(Llamadas("regrep.APIRequestVehicles"), "RPC regrep.APIRequestVehicles @ParCadSolicitud='SOL-7', @ParCadEmpresa='1', @ParCadSucursal='S01'")

        Servidor.Responder("APIRequestVehicles", Tabla(Columnas,
            {22, "driving-car", "Hilux", "XYZ789", "-100.2", "25.65", New Date(2024, 5, 6), ""}), Skills)
        Servidor.ResponderSalida("ObtenMensaje", "@ParCadMensaje", "El vehículo {0} no tiene horario")
        Dim Ex = Assert.Throws(Of Exception)(Sub() Call New OptimizacionRepo().APIRequestVehicles("SOL-7", "1", "S01"))
        Assert.Equal("El vehículo XYZ789 no tiene horario", Ex.Message)
    End Sub

    ''' <summary>The optimiser's response is saved in one call: a summary row whose totals are
    ''' the routes' sums, one row a route, one a step (numbered again in each route) and the
    ''' unassigned jobs.</summary>
    <Fact>
    Public Sub LaRespuestaDelOptimizadorSeGuardaEnUnaLlamada()
        Exito("SolicitudResultadoGuarda", True, "Resultado guardado")
        Dim Json = "{""code"":0,""unassigned"":[{""id"":5,""description"":""FAC-11 - Entrega""}],""routes"":[" &
            "{""vehicle"":21,""cost"":900,""setup"":0,""service"":600,""duration"":900,""waiting_time"":0,""delivery"":[2],""steps"":[" &
            "{""type"":""start"",""location"":[-100.2,25.65],""arrival"":1000},{""type"":""job"",""id"":3,""service"":600,""location"":[-100.3,25.6],""arrival"":1500},{""type"":""end"",""location"":[-100.2,25.65],""arrival"":2500}]}," &
            "{""vehicle"":22,""cost"":100,""setup"":0,""service"":0,""duration"":100,""waiting_time"":0,""steps"":[{""type"":""start"",""location"":[-100.2,25.65],""arrival"":1000}]}]}"
        Dim Resp = Newtonsoft.Json.JsonConvert.DeserializeObject(Of APIResponse)(Json)
        Dim Msg As String = Nothing
        Assert.True(New OptimizacionRepo().OptimizacionGuarda(New SolicitudOptimizacion With {.IdSolicitud = "SOL-7"}, Json, Resp, Msg))
        Assert.Equal("Resultado guardado", Msg)
        Dim Linea = Assert.Single(Llamadas("regrep.SolicitudResultadoGuarda"))
        Assert.Contains("@ParTabSummary=[('SOL-7', 0, '" & Json.Replace("'", "''") & "', 1000, 0, 600, 1000, 0, 0)]", Linea)
        Assert.Contains("@ParTabRoute=[('SOL-7', 1, 21, 900, 0, 600, 900, 0, 0, '[2]', 'null', 'null'), ('SOL-7', 2, 22, 100, 0, 0, 100, 0, 0, 'null', 'null', 'null')]", Linea)
        Assert.Contains("('SOL-7', 1, 2, 'job', '1500', 0, 600, 0, 3, '25.6', '-100.3', 'null')", Linea)
        Assert.Contains("('SOL-7', 2, 1, 'start', '1000', 0, 0, 0, 0, '25.65', '-100.2', 'null')]", Linea)
        Assert.Contains("@ParTabUnassigned=[(5, 'FAC-11 - Entrega')]", Linea)
    End Sub

    ''' <summary>Blank keys are not sent; the company is the session's; the option goes as its
    ''' number.</summary>
    <Fact>
    Public Sub ElCatalogoMandaSoloLasClavesDadasYLaEmpresaDeLaSesion()
        Servidor.Responder("Catalogos", Tabla({"id", "descripcion"}, {"7", "JUAN PEREZ"}))
        Servidor.ResponderSalida("CatalogoClave", "@ParCadDescripcion", "NP300 ABC123")
        Dim Catalogo As New CatalogoController
        Dim T = Catalogo.Catalogo("ADMIN", CatalogosRegistroReparto.Repartidores, "S01", "", "", "JUAN")
        Assert.Equal("JUAN PEREZ", T.Rows(0)("descripcion"))
        Assert.Equal("NP300 ABC123", Catalogo.CatalogoClaveDescripcion("ADMIN", CatalogosRegistroReparto.Vehiculos, "21"))
        Dim Empresa = torreVio.NetVariables.Glb_Id_Empresa
        Assert.Single(Llamadas("regrep.Catalogos"), $"RPC regrep.Catalogos @ParCadUsuario='ADMIN', @ParNumOpcion=2, @ParCadClaveUno='S01', @ParCadSugerencia='JUAN', @ParCadEmpresa='{Empresa}'")
        Assert.Single(Llamadas("regrep.CatalogoClave"), "RPC regrep.CatalogoClave @ParCadUsuario='ADMIN', @ParCadOpcion=3, @ParCadClave='21', @ParCadDescripcion=NULL OUTPUT")
    End Sub

    ''' <summary>A problem is registered against a movement; one that does not exist is refused.</summary>
    <Fact>
    Public Sub UnProblemaSeRegistraYUnoQueNoExisteSeRechaza()
        Exito("ProblemaRegistra", True, "Problema registrado")
        Dim Repo As New ProblemaRepo
        Dim Msg As String = Nothing
        Assert.True(Repo.ProblemaGuarda("FAC-10", "Cliente cerrado", "ADMIN", Msg))
        Assert.Equal("Problema registrado", Msg)
        Assert.Single(Llamadas("regrep.ProblemaRegistra"), "RPC regrep.ProblemaRegistra @ParCadMovimiento='FAC-10', @ParCadComentarios='Cliente cerrado', @ParCadUsuario='ADMIN', @ParBitOpExitosa=NULL OUTPUT, @ParCadMsg=NULL OUTPUT")
        Dim Ex = Assert.Throws(Of Exception)(Sub() Repo.ProblemaCarga(9))
        Assert.Equal("CARGA_PROBLEMA", Ex.Message)
    End Sub
    'The main window is closed after each test, so the next test opens it anew.
    Public Sub Dispose() Implements IDisposable.Dispose
        torreVio.My.MyProject.Forms.MdiPrincipal.Close()
    End Sub
End Class
