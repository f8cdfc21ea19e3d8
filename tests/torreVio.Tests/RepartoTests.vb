Imports torreVio.RegistroReparto
Imports torreVio.RegistroReparto.Optimizacion
Imports torreVio.RegistroReparto.Autorizacion

''' <summary>Registro de reparto: its jobs are the public calls of RegistroReparto/, run against the
''' stand-in host on the program's own connection.</summary>
<Collection("Ventanas")>
Public Class RepartoTests
    Implements IDisposable

    ''' <summary>
    ''' Replies set by earlier tests are forgotten before anything else runs, so each reply a test
    ''' relies on is one it sets itself.
    ''' </summary>
    Public Sub New()
        Servidor.OlvidarRespuestas()
        'The main window opens the program's connection, as at start.
        torreVio.My.MyProject.Forms.MdiPrincipal.Show()
        ' The log is cleared after Show, not before it, so calls the window makes while opening
        ' are dropped and cannot upset the exact counts checked with Assert.Single.
        Servidor.LimpiarRegistro()
    End Sub

    ''' <summary>
    ''' Gets the logged calls to one procedure. The trailing space in the prefix keeps names that
    ''' only start alike apart: asking for "regrep.Salida" does not pick up "RPC regrep.SalidaCrea
    ''' ...". The exact "RPC name" form matches a call sent with no parameters.
    ''' </summary>
    Friend Shared Function Llamadas(Procedimiento As String) As List(Of String)
        Return Servidor.Registro().Where(Function(L) L.StartsWith("RPC " & Procedimiento & " ") OrElse L = "RPC " & Procedimiento).ToList()
    End Function

    ''' <summary>
    ''' Sets both outputs the regrep save procedures report through: the success bit and the message
    ''' text. Callers then expect the repository's Boolean result and its ByRef message to echo
    ''' these two values.
    ''' </summary>
    Friend Shared Sub Exito(Procedimiento As String, Exitosa As Boolean, Mensaje As String)
        Servidor.ResponderSalida(Procedimiento, "@ParBitOpExitosa", Exitosa)
        Servidor.ResponderSalida(Procedimiento, "@ParCadMsg", Mensaje)
    End Sub

    <Fact>
    Public Sub UnaSolicitudSeCargaYSeGuardaConSusValores()
        ' One result row in which idSalida and usuarioAcepta are Nothing, so the test can check
        ' how null columns come back on the loaded object.
        Servidor.Responder("SolicitudOptimizacionCarga", Tabla(
            {"idSolicitud", "idEmpresa", "sucursal", "fechaSalida", "folio", "horaSalida", "optimizada", "aceptada", "idSalida", "usuarioAcepta", "solicitudJson", "Fum"},
            {"SOL-7", "1", "S01", New Date(2024, 5, 6), 7, "08:30", True, False, Nothing, Nothing, "{}", New Date(2024, 5, 5, 18, 0, 0)}))
        Exito("SolicitudOptimizacionActualiza", True, "Solicitud actualizada")
        Dim Repo As New OptimizacionRepo
        Dim S = Repo.SolicitudOptimizacionCarga("SOL-7")
        Assert.Equal(New Date(2024, 5, 6), S.FechaSalida)
        Assert.True(S.Optimizada)
        ' The null idSalida column is read back as an empty string, not Nothing.
        Assert.Equal("", S.IdSalida)
        ' Acceptance and user are changed before saving. The log then shows @ParBitAceptada=1
        ' although the row said False, so the save sends the object's current values, not the
        ' loaded row.
        S.Aceptada = True
        S.UsuarioAcepta = "SUPERVISOR"
        Dim Msg As String = Nothing
        ' Msg is passed ByRef and must come back holding the text set by Exito.
        Assert.True(Repo.SolicitudOptimizacionGuarda(S, Msg))
        Assert.Equal("Solicitud actualizada", Msg)
        ' With an expected value, Assert.Single passes only if exactly one logged call exists and
        ' it equals this text. The load therefore sends just the request id.
        Assert.Single(Llamadas("regrep.SolicitudOptimizacionCarga"), "RPC regrep.SolicitudOptimizacionCarga @ParCadIdSolicitud='SOL-7'")
        Dim Guarda = Assert.Single(Llamadas("regrep.SolicitudOptimizacionActualiza"))
        ' Booleans go as 1, text in single quotes, and Fum as year-month-day
        ' hours:minutes:seconds.milliseconds. Fum comes from the loaded row, because the test
        ' never changes it.
        Assert.Contains("@ParCadIdSolicitud='SOL-7', @ParCadHoraSalida='08:30', @ParBitOptimizada=1, @ParBitAceptada=1, @ParCadUsuarioAcepta='SUPERVISOR', @ParCadSolicitudJson='{}', @ParDatFum='2024-05-05 18:00:00.000'", Guarda)
    End Sub

    ''' <summary>A request with no row is refused with the catalogue's CARGA_OPTIMIZACION text.</summary>
    <Fact>
    Public Sub UnaSolicitudQueNoExisteSeRechazaConSuMensaje()
        ' No load reply is set, so the procedure gives no row; only the catalogue text is
        ' scripted.
        Servidor.ResponderSalida("ObtenMensaje", "@ParCadMensaje", "No se pudo cargar la solicitud")
        ' Call is needed because a VB statement cannot begin with a New expression.
        Dim Ex = Assert.Throws(Of Exception)(Sub() Call New OptimizacionRepo().SolicitudOptimizacionCarga("NO-HAY"))
        Assert.Equal("No se pudo cargar la solicitud", Ex.Message)
        ' The text is fetched by code through an OUTPUT parameter sent as NULL. The exception's
        ' message is exactly what that output returned.
        Assert.Single(Llamadas("regrep.ObtenMensaje"), "RPC regrep.ObtenMensaje @ParCadCodigo='CARGA_OPTIMIZACION', @ParCadMensaje=NULL OUTPUT")
    End Sub

    ''' <summary>Each delivery row becomes a job: its renglon as id, [longitude, latitude], its
    ''' skills (none gives the unreachable skill 100) and one Unix-second window per "from,to".</summary>
    <Fact>
    Public Sub LasEntregasDeLaSolicitudSeVuelvenTareas()
        ' The first row has skills "1,4" and two windows split by ";". The second has empty skills
        ' and one window ending on a half hour.
        Servidor.Responder("APIRequestJobs", Tabla(
            {"renglon", "idFactura", "concepto", "longitud", "latitud", "skills", "prioridad", "fechaEntrega", "timeWindows"},
            {3, "FAC-10", "Entrega", "-100.3", "25.6", "1,4", 10, New Date(2024, 5, 6), "08:00,12:00;14:00,18:00"},
            {5, "FAC-11", "Entrega", "-100.1", "25.7", "", 0, New Date(2024, 5, 6), "09:00,10:30"}))
        Dim Tareas = New OptimizacionRepo().APIRequestJobsCarga("SOL-7")
        Assert.Equal(2, Tareas.Length)
        Assert.Equal(3, Tareas(0).id)
        Assert.Equal("FAC-10 - Entrega", Tareas(0).description)
        ' Location is [longitud, latitud], parsed from the text columns into Decimals.
        Assert.Equal({-100.3D, 25.6D}, Tareas(0).location)
        Assert.Equal({1, 4}, Tareas(0).skills)
        Assert.Equal({100}, Tareas(1).skills)
        ' Dia is the delivery day in seconds since the Unix epoch. Each window bound is Dia plus
        ' the clock time in seconds.
        Dim Dia = CLng((New Date(2024, 5, 6) - New Date(1970, 1, 1)).TotalSeconds)
        ' 08:00 is 8×3600 = 28800 and 12:00 is 43200, so "08:00,12:00" becomes {Dia+28800,
        ' Dia+43200}.
        Assert.Equal({Dia + 28800, Dia + 43200}, Tareas(0).time_windows(0))
        ' The pair after ";", "14:00,18:00", gives 50400 and 64800.
        Assert.Equal({Dia + 50400, Dia + 64800}, Tareas(0).time_windows(1))
        ' "09:00,10:30" gives 32400 and 10.5×3600 = 37800. Being the only pair, it yields a single
        ' window.
        Assert.Equal({Dia + 32400, Dia + 37800}, Assert.Single(Tareas(1).time_windows))
        Assert.Single(Llamadas("regrep.APIRequestJobs"), "RPC regrep.APIRequestJobs @ParCadIdSolicitud='SOL-7'")
    End Sub

    ''' <summary>Vehicles take their skills from the second result set; one with no schedule stops
    ''' the whole load with a message naming its plate.</summary>
    <Fact>
    Public Sub LosVehiculosTomanSusSkillsYUnoSinHorarioSeRechaza()
        ' The second result set maps ID_ActF to skill renglones. Vehicle 21 has 2 and 4, vehicle
        ' 22 has none, and 30 matches no vehicle row.
        Dim Skills = Tabla({"ID_ActF", "renglonSkill"}, {21, 2}, {21, 4}, {30, 1})
        Dim Columnas = {"id", "profile", "modelo", "matricula", "longitud", "latitud", "fechaEntrega", "timeWindows"}
        ' Responder takes the vehicle table, then the skills table, as the procedure's two result
        ' sets.
        Servidor.Responder("APIRequestVehicles", Tabla(Columnas,
            {21, "driving-car", "NP300", "ABC123", "-100.2", "25.65", New Date(2024, 5, 6), "07:00,19:00"},
            {22, "driving-car", "Hilux", "XYZ789", "-100.2", "25.65", New Date(2024, 5, 6), "07:00,19:00"}), Skills)
        Dim Vehiculos = New OptimizacionRepo().APIRequestVehicles("SOL-7", "1", "S01")
        ' Skills are gathered by vehicle id, in row order, so 21 gets {2, 4}.
        Assert.Equal({2, 4}, Vehiculos(0).skills)
        ' Vehicle 22 has no skill rows and gets {100}, the same value a job with no skills gets.
        Assert.Equal({100}, Vehiculos(1).skills)
        Assert.Equal("NP300 (Matrícula ABC123)", Vehiculos(0).description)
        Assert.Equal({-100.2D, 25.65D}, Vehiculos(0).endCoordinates)
        ' The request id goes here as @ParCadSolicitud, not @ParCadIdSolicitud as in the jobs
        ' call.
        Assert.Single(Llamadas("regrep.APIRequestVehicles"), "RPC regrep.APIRequestVehicles @ParCadSolicitud='SOL-7', @ParCadEmpresa='1', @ParCadSucursal='S01'")

        ' A new reply for the same procedure replaces the first; this vehicle's timeWindows is
        ' empty.
        Servidor.Responder("APIRequestVehicles", Tabla(Columnas,
            {22, "driving-car", "Hilux", "XYZ789", "-100.2", "25.65", New Date(2024, 5, 6), ""}), Skills)
        ' The catalogue text holds a {0} placeholder. As the message below shows, it is filled
        ' with the plate of the vehicle that has no window.
        Servidor.ResponderSalida("ObtenMensaje", "@ParCadMensaje", "El vehículo {0} no tiene horario")
        Dim Ex = Assert.Throws(Of Exception)(Sub() Call New OptimizacionRepo().APIRequestVehicles("SOL-7", "1", "S01"))
        Assert.Equal("El vehículo XYZ789 no tiene horario", Ex.Message)
    End Sub

    ''' <summary>The optimiser's response is saved in one call: a summary row whose totals are
    ''' the routes' sums, one row a route, one a step (numbered again in each route) and the
    ''' unassigned jobs.</summary>
    <Fact>
    Public Sub LaRespuestaDelOptimizadorSeGuardaEnUnaLlamada()
        ' Summary, routes, steps and unassigned jobs all travel in this one call as table
        ' parameters.
        Exito("SolicitudResultadoGuarda", True, "Resultado guardado")
        ' Route 21 has cost 900, service 600, duration 900 and three steps. Route 22 has cost 100,
        ' duration 100, no delivery and only a start step. Job 5 is unassigned.
        Dim Json = "{""code"":0,""unassigned"":[{""id"":5,""description"":""FAC-11 - Entrega""}],""routes"":[" &
            "{""vehicle"":21,""cost"":900,""setup"":0,""service"":600,""duration"":900,""waiting_time"":0,""delivery"":[2],""steps"":[" &
            "{""type"":""start"",""location"":[-100.2,25.65],""arrival"":1000},{""type"":""job"",""id"":3,""service"":600,""location"":[-100.3,25.6],""arrival"":1500},{""type"":""end"",""location"":[-100.2,25.65],""arrival"":2500}]}," &
            "{""vehicle"":22,""cost"":100,""setup"":0,""service"":0,""duration"":100,""waiting_time"":0,""steps"":[{""type"":""start"",""location"":[-100.2,25.65],""arrival"":1000}]}]}"
        ' The same JSON is parsed here and also passed raw to the save, which stores the raw text
        ' in the summary row.
        Dim Resp = Newtonsoft.Json.JsonConvert.DeserializeObject(Of APIResponse)(Json)
        Dim Msg As String = Nothing
        Assert.True(New OptimizacionRepo().OptimizacionGuarda(New SolicitudOptimizacion With {.IdSolicitud = "SOL-7"}, Json, Resp, Msg))
        Assert.Equal("Resultado guardado", Msg)
        Dim Linea = Assert.Single(Llamadas("regrep.SolicitudResultadoGuarda"))
        ' The summary row holds the id, code 0, and the JSON with single quotes doubled; there are
        ' none here, so the JSON is unchanged. Then come the sums, cost 900+100 = 1000, setup 0,
        ' service 600+0 = 600 and duration 900+100 = 1000, followed by two zeros.
        Assert.Contains("@ParTabSummary=[('SOL-7', 0, '" & Json.Replace("'", "''") & "', 1000, 0, 600, 1000, 0, 0)]", Linea)
        ' Routes are numbered from 1 in response order. Delivery [2] is stored as its JSON text
        ' '[2]', and absent arrays as 'null'.
        Assert.Contains("@ParTabRoute=[('SOL-7', 1, 21, 900, 0, 600, 900, 0, 0, '[2]', 'null', 'null'), ('SOL-7', 2, 22, 100, 0, 0, 100, 0, 0, 'null', 'null', 'null')]", Linea)
        ' A step row has the route number, the step number within the route, the type, the arrival
        ' as text, then job id 3. The location comes latitude first, so [-100.3, 25.6] becomes
        ' '25.6', '-100.3'.
        Assert.Contains("('SOL-7', 1, 2, 'job', '1500', 0, 600, 0, 3, '25.6', '-100.3', 'null')", Linea)
        ' Route 22's start is step 1 again, so step numbering restarts in each route; a start step
        ' carries job id 0.
        Assert.Contains("('SOL-7', 2, 1, 'start', '1000', 0, 0, 0, 0, '25.65', '-100.2', 'null')]", Linea)
        Assert.Contains("@ParTabUnassigned=[(5, 'FAC-11 - Entrega')]", Linea)
    End Sub

    ''' <summary>Blank keys are not sent; the company is the session's; the option goes as its
    ''' number.</summary>
    <Fact>
    Public Sub ElCatalogoMandaSoloLasClavesDadasYLaEmpresaDeLaSesion()
        ' Catalogos answers with a table. CatalogoClave answers only through its
        ' @ParCadDescripcion output.
        Servidor.Responder("Catalogos", Tabla({"id", "descripcion"}, {"7", "JUAN PEREZ"}))
        Servidor.ResponderSalida("CatalogoClave", "@ParCadDescripcion", "NP300 ABC123")
        Dim Catalogo As New CatalogoController
        ' The two blank keys between the branch and the suggestion are left out of the call
        ' altogether, as the logged parameter list shows.
        Dim T = Catalogo.Catalogo("ADMIN", CatalogosRegistroReparto.Repartidores, "S01", "", "", "JUAN")
        Assert.Equal("JUAN PEREZ", T.Rows(0)("descripcion"))
        Assert.Equal("NP300 ABC123", Catalogo.CatalogoClaveDescripcion("ADMIN", CatalogosRegistroReparto.Vehiculos, "21"))
        Dim Empresa = torreVio.NetVariables.Glb_Id_Empresa
        ' Repartidores goes as option 2. @ParCadEmpresa comes from NetVariables.Glb_Id_Empresa,
        ' though the caller passed no company.
        Assert.Single(Llamadas("regrep.Catalogos"), $"RPC regrep.Catalogos @ParCadUsuario='ADMIN', @ParNumOpcion=2, @ParCadClaveUno='S01', @ParCadSugerencia='JUAN', @ParCadEmpresa='{Empresa}'")
        ' Vehiculos goes as 3, under @ParCadOpcion here; the description is read back from the
        ' NULL OUTPUT parameter.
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
        ' No load reply and no catalogue text are scripted here, and the expected message is the
        ' bare code.
        Dim Ex = Assert.Throws(Of Exception)(Sub() Repo.ProblemaCarga(9))
        Assert.Equal("CARGA_PROBLEMA", Ex.Message)
    End Sub
    ''' <summary>A departure is created from a request only when the authorisation check allows
    ''' it; a refused one carries the check's reason and creates nothing.</summary>
    <Fact>
    Public Sub UnaSalidaSeCreaDeUnaSolicitudSoloSiSeAutoriza()
        ' The check answers success with an empty message; the caller receives the create
        ' procedure's message.
        Exito("PuedeConvertirSolicitudSalida", True, "")
        Exito("SalidaCrea", True, "Salida SAL-3 creada")
        Dim Salidas As New torreVio.RegistroReparto.Salida.SalidaController
        Dim Msg As String = Nothing
        Assert.True(Salidas.ConvierteOptimizacionEnSalida("SOL-7", "ADMIN", Msg))
        Assert.Equal("Salida SAL-3 creada", Msg)
        ' All logged RPC lines, in order: the check first, then the create, and no other call
        ' reaches the server.
        Assert.Equal({"RPC regrep.PuedeConvertirSolicitudSalida @ParCadSolicitud='SOL-7', @ParBitOpExitosa=NULL OUTPUT, @ParCadMsg=NULL OUTPUT",
                      "RPC regrep.SalidaCrea @ParCadIdSolicitud='SOL-7', @ParCadUsuario='ADMIN', @ParBitOpExitosa=NULL OUTPUT, @ParCadMsg=NULL OUTPUT"},
                     Servidor.Registro().Where(Function(L) L.StartsWith("RPC ")).ToArray())

        ' Clearing the log keeps the refused case from seeing the first conversion's SalidaCrea
        ' call. Exito then replaces the earlier success reply.
        Servidor.LimpiarRegistro()
        Exito("PuedeConvertirSolicitudSalida", False, "Hay entregas parciales sin autorizar")
        ' A refused check makes the method return False with the check's own message, and
        ' SalidaCrea is never called.
        Assert.False(Salidas.ConvierteOptimizacionEnSalida("SOL-8", "ADMIN", Msg))
        Assert.Equal("Hay entregas parciales sin autorizar", Msg)
        Assert.Empty(Llamadas("regrep.SalidaCrea"))
    End Sub

    ''' <summary>A manual departure needs a branch, an operator and a vehicle, and a return not
    ''' before it leaves; each refusal is the catalogue's message and nothing is saved.</summary>
    <Fact>
    Public Sub UnaSalidaManualSinSucursalOConRegresoAntesSeRechaza()
        Dim Salidas As New torreVio.RegistroReparto.Salida.SalidaController
        Dim Id As String = Nothing, Msg As String = Nothing
        ' Sucursal "-01" is refused. No catalogue text is scripted, and the expected message is
        ' the bare code.
        Dim Ex = Assert.Throws(Of Exception)(Sub() Salidas.SalidaCreaManual("1", "-01", "7", "21", "08:00", #5/6/2024#, #5/6/2024#, "ADMIN", Id, Msg))
        Assert.Equal("SUC_NOLOC", Ex.Message)
        ' A return date one day before the departure is refused with SALIDA_FECHAHORA.
        Ex = Assert.Throws(Of Exception)(Sub() Salidas.SalidaCreaManual("1", "S01", "7", "21", "08:00", #5/6/2024#, #5/5/2024#, "ADMIN", Id, Msg))
        Assert.Equal("SALIDA_FECHAHORA", Ex.Message)
        ' Neither refusal reached any procedure whose name starts with regrep.Salida.
        Assert.Empty(Servidor.Registro().Where(Function(L) L.StartsWith("RPC regrep.Salida")))

        'A seller's departure with no vehicle chosen (-01) is refused before the odometer is read.
        Servidor.ResponderSalida("ObtenMensaje", "@ParCadMensaje", "^\d{2}:\d{2}$")
        ' Vehicle -1 is the "-01" case. The scripted catalogue text is not checked; only the
        ' lookup by code is.
        Assert.Throws(Of Exception)(Sub() Salidas.EntregaVendedorCreaSalida("S01", #5/6/2024#, "08:00", "7", -1, "100", "ADMIN", New List(Of String) From {"FAC-1"}, Msg))
        Assert.Contains("RPC regrep.ObtenMensaje @ParCadCodigo='VEH_NOSELECCIONADO', @ParCadMensaje=NULL OUTPUT", Servidor.Registro())
        Assert.Empty(Llamadas("regrep.VehiculosKilometraje"))
    End Sub

    ''' <summary>The branch's delivery window comes back in its output parameter; a vehicle is
    ''' saved with its schedules, measures and skills in one call, as the session's user.</summary>
    <Fact>
    Public Sub LaConfiguracionDeRepartoSeLeeYSeGuarda()
        ' The window comes back only through the @ParIntCantidadHoras output, 48 here.
        Servidor.ResponderSalida("PeriodoEntregaSucursal", "@ParIntCantidadHoras", 48)
        Exito("RepartoVehiculoActualiza", True, "Vehículo actualizado")
        Dim Repo As New torreVio.RegistroReparto.Configuracion.ConfiguracionRepo
        Assert.Equal(48, Repo.PeriodoEntregaActivo("1", "S01"))
        Assert.Single(Llamadas("regrep.PeriodoEntregaSucursal"), "RPC regrep.PeriodoEntregaSucursal @ParCadEmpresa='1', @ParCadSucursal='S01', @ParIntCantidadHoras=NULL OUTPUT")
        Dim V As New torreVio.RegistroReparto.Reparto.VehiculoReparto With {.Id = 21, .Rendimiento = 8.5D, .IdDomicilio = 40, .EsVehiculoReparto = True}
        V.AnadeHorario(New torreVio.RegistroReparto.Reparto.VentanaTiempo With {.HoraInicio = "07:00", .HoraFin = "19:00"})
        ' The skill carries "ADMIN" as its user, yet the call is made as the session's user, as
        ' the last check shows.
        V.AnadeSkill(New torreVio.RegistroReparto.Reparto.Skill With {.Renglon = 2, .Activo = True, .Fum = #5/1/2024#, .Usuario = "ADMIN"})
        Dim Msg As String = Nothing
        Assert.True(Repo.VehiculoActualiza(V, Msg))
        ' This procedure is in the acf schema, not regrep, so Llamadas is asked for the acf name.
        Dim Linea = Assert.Single(Llamadas("acf.RepartoVehiculoActualiza"))
        ' Each schedule goes as a (start, end) tuple. No measure was added, so @ParTabMedida is an
        ' empty list.
        Assert.StartsWith("RPC acf.RepartoVehiculoActualiza @ParIntId=21, @ParNumRendimiento=8.5, @ParIntDomicilio=40, @ParBitReparto=1, @ParTabHorarios=[('07:00', '19:00')], @ParTabMedida=[]", Linea)
        Assert.Contains($"@ParCadUsuario='{torreVio.NetVariables.Glb_Id_Usuario}'", Linea)
    End Sub

    ''' <summary>A new delivery address takes the id the procedure hands back.</summary>
    <Fact>
    Public Sub UnDomicilioDeClienteSeCreaYTomaSuFolio()
        Exito("DomiciliosCrea", True, "Domicilio creado")
        ' The new id comes back as text in @ParCadColumnaValor; the bit and message come from
        ' Exito.
        Servidor.ResponderSalida("DomiciliosCrea", "@ParCadColumnaValor", "915")
        Dim D As New torreVio.RegistroReparto.Configuracion.Domicilio With {
            .IdEmpresa = "1", .Sucursal = "S01", .Usuario = "ADMIN", .EsCliente = True, .Pais = "MEX", .Estado = "NLE",
            .Municipio = "039", .CodigoPostal = "64000", .IdColonia = "12", .Calle = "HIDALGO", .Numero = "100",
            .IdCliente = 3051, .Rfc = "XAXX010101000", .Nombre = "CLIENTE", .Latitud = "25.67", .Longitud = "-100.31"}
        Dim Msg As String = Nothing
        Assert.True(New DomicilioControllerCli().Crea(D, Msg))
        ' The text "915" ends up as the Long 915 in IdDomicilio.
        Assert.Equal(915L, D.IdDomicilio)
        Dim Linea = Assert.Single(Llamadas("regrep.DomiciliosCrea"))
        Assert.Contains("@ParCadCalle='HIDALGO', @ParCadNumero='100'", Linea)
        Assert.Contains("@ParIntCliente=3051, @ParCadRfc='XAXX010101000'", Linea)

        'A refused address keeps no id and its refusal reaches the caller.
        Exito("DomiciliosCrea", False, "La colonia no corresponde al código postal")
        ' The output is Nothing and the id is reset to 0 below, so the final check shows a refused
        ' call writes no id back.
        Servidor.ResponderSalida("DomiciliosCrea", "@ParCadColumnaValor", Nothing)
        D.IdDomicilio = 0
        Assert.False(New DomicilioControllerCli().Crea(D, Msg))
        Assert.Equal("La colonia no corresponde al código postal", Msg)
        Assert.Equal(0L, D.IdDomicilio)
    End Sub

    ''' <summary>The address filters send each level in its own place, down to the postal code.</summary>
    <Fact>
    Public Sub LosFiltrosDeDomicilioMandanCadaNivelEnSuLugar()
        ' Eight result sets of one row each; set i has Clave "C" & i, so the code can tell which
        ' set was read.
        Servidor.Responder("DomiciliosFiltros", Enumerable.Range(0, 8).Select(Function(i) Tabla({"Clave", "Descripcion"}, {"C" & i, "D" & i})).ToArray())
        Dim Domicilios As New DomicilioControllerCli
        Domicilios.FiltrosDomicilio("ADMIN", "MEX", "NLE", "039", "64000")
        ' The colonias list comes from the seventh set (index 6), so its first cell is "C6".
        Assert.Equal("C6", Domicilios.FiltrosColonias("ADMIN", "MEX", "NLE", "039", "64000").Rows(0)(0))
        ' Both calls send the levels given, with colonia as "-01" since none is passed. A count of
        ' 2 means the filters call and the colonias call both used this exact list.
        Assert.Equal(2, Llamadas("regrep.DomiciliosFiltros").Where(Function(L) L.Contains("@ParCadPais='MEX', @ParCadEstado='NLE', @ParCadMunicipio='039', @ParCadColonia='-01', @ParCadCodigoPostal='64000'")).Count())
    End Sub

    ''' <summary>An invoice is handed to the warehouse by a user with the billing permission, as the
    ''' given user; once handed, it cannot be handed again.</summary>
    <Fact>
    Public Sub UnaFacturaSeEntregaAlAlmacenSoloUnaVez()
        'The control document: each step's flag, user and time, none done yet.
        Dim Documento As New DataTable
        ' Each of the six steps gets a Boolean flag, a user and a date-time column named after it.
        Documento.Columns.Add("idSalida")
        For Each Paso In {"entregaFacturistaAlmacen", "recibeFacturistaAlmacen", "entregaAlmacenReparto", "entregaRepartoCliente", "entregaAlmacenFactura", "recibeAlmacenFactura"}
            Documento.Columns.Add(Paso, GetType(Boolean))
            Documento.Columns.Add(Paso & "Usuario")
            Documento.Columns.Add(Paso & "FechaHora", GetType(Date))
        Next
        ' Rows.Add("") fills only idSalida; every flag, user and time stays DBNull, which counts
        ' as not done.
        Documento.Rows.Add("")
        Servidor.Responder("DocumentoControlCarga", Documento)
        ' XmlParametros answers with one row; the check below shows it is asked for
        ' REPARTO_FACTURISTA.
        Servidor.Responder("XmlParametros", Tabla({"n"}, {1}))
        Exito("DocumentoControlGuarda", True, "Documento actualizado")
        Dim Control As New torreVio.RegistroReparto.DocumentoControl.FacturaDocumentoControlController
        Assert.True(Control.RealizaOperacion("FAC-10", torreVio.RegistroReparto.Factura.DocumentoControlOperaciones.EntregaFactAlmacen, "FACTURISTA"))
        Dim Linea = Assert.Single(Llamadas("regrep.DocumentoControlGuarda"))
        ' The test does not fix the time, so the check stops at the opening quote of that value.
        Assert.StartsWith("RPC regrep.DocumentoControlGuarda @ParCadMovimiento='FAC-10', @ParBitEntregaFacturistaAlmacen=1, @ParCadEntregaFacturistaAlmacenUsuario='FACTURISTA', @ParDatEntregaFacturistaAlmacenFechaHora='", Linea)
        ' Steps not done go as bit 0 with a NULL user.
        Assert.Contains("@ParBitRecibeFacturistaAlmacen=0, @ParCadRecibeFacturistaAlmacenUsuario=NULL", Linea)
        Assert.Contains(Servidor.Registro(), Function(L) L.Contains("XmlParametros") AndAlso L.Contains("@Parametro='REPARTO_FACTURISTA'"))

        Servidor.LimpiarRegistro()
        ' The same table is changed to mark the first step done and given again as the reply, so
        ' the next operation finds that step taken.
        Documento.Rows(0)("entregaFacturistaAlmacen") = True
        Documento.Rows(0)("entregaFacturistaAlmacenUsuario") = "FACTURISTA"
        Servidor.Responder("DocumentoControlCarga", Documento)
        Dim Ex = Assert.Throws(Of Exception)(Sub() Control.RealizaOperacion("FAC-10", torreVio.RegistroReparto.Factura.DocumentoControlOperaciones.EntregaFactAlmacen, "ADMIN"))
        ' The refusal is the bare code FACT_NOENTALM, and no save follows.
        Assert.Equal("FACT_NOENTALM", Ex.Message)
        Assert.Empty(Llamadas("regrep.DocumentoControlGuarda"))
    End Sub

    ''' <summary>frmFacturasReparto, from the menu: the search lists the invoices with their delivery
    ''' kind and count; an invoice still in the warehouse is registered as its printed document
    ''' handed over; a delivered one is refused that step; the ticked delivered ones are released.</summary>
    <Fact>
    Public Sub LasFacturasDeRepartoSeListanRegistranYLiberan()
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        'Its filters: branches, salespeople and couriers.
        Servidor.Responder("Sucursales", Tabla({"Id", "Id_Sucursal"}, {1, "S01"}))
        Servidor.Responder("Vendedores", Tabla({"Id_Vendedor", "Nombre"}, {"V1", "VENDEDOR"}))
        Servidor.Responder("Nom_Empleados", Tabla({"Id_Empleado", "Nombre"}, {"7", "JUAN"}))
        Using A As New Avisos(DialogResult.OK)
            ' The menu item, found by its text, opens the form as an MDI child; no message may be
            ' shown while it opens.
            Principal.MnuReparto.DropDownItems.Cast(Of ToolStripItem)().Single(Function(I) I.Text = "Facturas de reparto").PerformClick()
            Assert.Empty(A.Mensajes)
        End Using
        Dim F = Principal.MdiChildren.OfType(Of torreVio.frmFacturasReparto)().Single()
        Dim Columnas = {"iTipoentrega", "iAlmacen", "iReparto", "iCliente", "Id_Sucursal", "Fecha", "Movimiento", "Serie", "Folio", "iE_Fac_Alm", "iR_Fac_Alm", "iE_Alm_Fac", "iR_Alm_Fac", "OrdenReparto", "Repartidor", "Id_Cliente", "Cliente", "Vendedor", "total"}
        ' FAC-10 has iTipoentrega 2 and only the warehouse flag set. FAC-11 has iTipoentrega 1
        ' with the warehouse, delivery and customer flags all set.
        Servidor.Responder("ALM_SP_Rpt_Facturas_Reparto", Tabla(Columnas,
            {2, True, False, False, "S01", #5/6/2024#, "FAC-10", "A", "10", False, False, False, False, "", "", "3051", "CLIENTE UNO", "VENDEDOR", 1160D},
            {1, True, True, True, "S01", #5/6/2024#, "FAC-11", "A", "11", False, False, False, False, "OR-2", "JUAN", "3052", "CLIENTE DOS", "VENDEDOR", 580D}))
        ' @iError 0 is scripted as the answer of both the register and the release procedure.
        Servidor.ResponderSalida("ALM_SP_Registra_Rel_Doc_Fact_Alm", "@iError", 0)
        Servidor.ResponderSalida("CLI_SP_LiberarFacturaReparto", "@iError", 0)
        ' CartaPorteTests.Ctl looks up a control of the form by name.
        Dim Grid = CartaPorteTests.Ctl(Of DataGridView)(F, "Grid")
        CartaPorteTests.Ctl(Of Button)(F, "cmdRefrescar").PerformClick()
        Assert.Equal(2, Grid.Rows.Count)
        ' iTipoentrega 2 shows as REPARTO and 1 as CLIENTE.
        Assert.Equal({"REPARTO", "CLIENTE"}, Grid.Rows.Cast(Of DataGridViewRow)().Select(Function(R) CStr(R.Cells("ColTipo").Value)))
        Assert.EndsWith("(2) Registros Encontrados ", F.Text)
        ' The search sends the session's company, the branch, blank text filters, every kind and
        ' state flag as 1, and @PorFechas=0.
        Assert.Contains($"@Id_Empresa='{torreVio.NetVariables.Glb_Id_Empresa}', @Sucursal='S01', @Cliente='', @Vendedor='', @Repartidor='', @Orden='', @Factura='', @TipoCliente=1, @TipoReparto=1, @PorEntregar=1, @EnTransito=1, @Entregado=1, @PorFechas=0", Assert.Single(Llamadas("ALM_SP_Rpt_Facturas_Reparto")))

        'The printed document of FAC-10 (still in the warehouse) is handed over: status 1.
        Dim Clic = Sub(Fila As Integer) ClicContenido(Grid, "Col_E_Fac_Alm", Fila)
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Clic(0)
            ' The confirmation names the movement and is answered with OK.
            Assert.Equal({"Se marcara el registro FAC-10 como entregado el documento impreso al Almacenista, Deseas continuar ?"}, A.Mensajes)
        End Using
        ' Movement goes as an OUTPUT parameter, and Opcion and Estatus both go as the text '1'.
        ' The user is NetVariables.Glb_Usuario, not the Glb_Id_Usuario of the vehicle save.
        Assert.Equal($"RPC ALM_SP_Registra_Rel_Doc_Fact_Alm @Id_Empresa='{torreVio.NetVariables.Glb_Id_Empresa}', @Movimiento='FAC-10' OUTPUT, @Opcion='1', @Estatus='1', @Usuario='{torreVio.NetVariables.Glb_Usuario}', @iError=NULL OUTPUT, @msg=NULL OUTPUT",
                     Assert.Single(Llamadas("ALM_SP_Registra_Rel_Doc_Fact_Alm")))
        ' The log was cleared before the click, so this one search call shows the grid is reloaded
        ' once after registering.
        Assert.Single(Llamadas("ALM_SP_Rpt_Facturas_Reparto"))

        'FAC-11 is already delivered: its hand-over is refused and nothing is registered.
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Clic(1)
            ' The confirmation comes before the refusal, so the status is checked only after the
            ' user agrees.
            Assert.Equal({"Se marcara el registro FAC-11 como entregado el documento impreso al Almacenista, Deseas continuar ?",
                          "No es posible cambiar el estatus de entrega de documento impreso , una vez en Reparto la mercancia"}, A.Mensajes)
        End Using
        Assert.Empty(Llamadas("ALM_SP_Registra_Rel_Doc_Fact_Alm"))

        'The delivered invoice, ticked, is released for collection.
        Grid.Rows(1).Cells("ColSel").Value = True
        Using New Avisos(DialogResult.OK)
            CartaPorteTests.Ctl(Of Button)(F, "cmdLiberar").PerformClick()
        End Using
        ' Only the ticked row is sent, as a one-column table of movements.
        Assert.Contains("@dtMovimientos=[('FAC-11')]", Assert.Single(Llamadas("CLI_SP_LiberarFacturaReparto")))
        F.Close()
    End Sub
    ''' <summary>frmFacturasReparto: "select all" ticks only the delivered invoices, so the pending and
    ''' in-transit ones are not released for collection.</summary>
    <Fact>
    Public Sub SeleccionarTodasLiberaSoloLasEntregadas()
        Servidor.Responder("Sucursales", Tabla({"Id", "Id_Sucursal"}, {1, "S01"}))
        Servidor.Responder("Vendedores", Tabla({"Id_Vendedor", "Nombre"}, {"V1", "VENDEDOR"}))
        Servidor.Responder("Nom_Empleados", Tabla({"Id_Empleado", "Nombre"}, {"7", "JUAN"}))
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Using New Avisos(DialogResult.OK)
            Principal.MnuReparto.DropDownItems.Cast(Of ToolStripItem)().Single(Function(I) I.Text = "Facturas de reparto").PerformClick()
        End Using
        Dim F = Principal.MdiChildren.OfType(Of torreVio.frmFacturasReparto)().Single()
        ' FAC-10 has only the warehouse flag, FAC-12 has warehouse and delivery, and FAC-11 has
        ' all three.
        Servidor.Responder("ALM_SP_Rpt_Facturas_Reparto", Tabla({"iTipoentrega", "iAlmacen", "iReparto", "iCliente", "Id_Sucursal", "Fecha", "Movimiento", "Serie", "Folio", "iE_Fac_Alm", "iR_Fac_Alm", "iE_Alm_Fac", "iR_Alm_Fac", "OrdenReparto", "Repartidor", "Id_Cliente", "Cliente", "Vendedor", "total"},
            {2, True, False, False, "S01", #5/6/2024#, "FAC-10", "A", "10", False, False, False, False, "", "", "3051", "CLIENTE UNO", "VENDEDOR", 1160D},
            {2, True, True, False, "S01", #5/6/2024#, "FAC-12", "A", "12", True, False, False, False, "OR-3", "JUAN", "3053", "CLIENTE TRES", "VENDEDOR", 232D},
            {1, True, True, True, "S01", #5/6/2024#, "FAC-11", "A", "11", False, False, False, False, "OR-2", "JUAN", "3052", "CLIENTE DOS", "VENDEDOR", 580D}))
        Servidor.ResponderSalida("CLI_SP_LiberarFacturaReparto", "@iError", 0)
        CartaPorteTests.Ctl(Of Button)(F, "cmdRefrescar").PerformClick()
        ' Only chkSelect does the ticking here; no row is ticked by hand.
        CartaPorteTests.Ctl(Of CheckBox)(F, "chkSelect").Checked = True
        Servidor.LimpiarRegistro()
        Using New Avisos(DialogResult.OK)
            CartaPorteTests.Ctl(Of Button)(F, "cmdLiberar").PerformClick()
        End Using
        ' Only FAC-11 reaches the release list, so select all skipped the rows without the
        ' customer flag.
        Assert.Contains("@dtMovimientos=[('FAC-11')]", Assert.Single(Llamadas("CLI_SP_LiberarFacturaReparto")))
        F.Close()
    End Sub
    'The main window is closed after each test, so the next test opens it anew.
    Public Sub Dispose() Implements IDisposable.Dispose
        torreVio.My.MyProject.Forms.MdiPrincipal.Close()
    End Sub
End Class
