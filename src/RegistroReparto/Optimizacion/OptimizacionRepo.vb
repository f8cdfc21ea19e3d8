' Prepares the data for a delivery route optimization and stores its result, all through stored
' procedures run with helpers inherited from RegRepConexiones. Request headers and detail lines
' are created, loaded, authorized and saved. APIRequestJobsCarga and APIRequestVehicles turn
' database rows into Job and Vehicle arrays, converting time windows to epoch seconds and skills
' to integer lists. OptimizacionGuarda flattens an APIResponse into summary, route, step and
' unassigned tables, and the route, GeoJSON and map HTML methods read the stored result back. Each
' method names a procedure with CreaSp, adds parameters, then reads a result table, reads an
' output parameter from the inherited command Cm, or returns the Boolean and message from
' EjecutaObtenSalida.
Imports System.Data.SqlClient
Imports Newtonsoft.Json

Namespace RegistroReparto.Optimizacion
Public Class OptimizacionRepo
    Inherits RegRepConexiones

    ''' <summary>
    ''' Placeholder skill number, held per instance. SkillsJob gives it to jobs whose skills text is
    ''' blank, and Skills gives it to vehicles with no configuration rows, so both sides carry 100
    ''' in those cases.
    ''' </summary>
    Private SKILL_SIN_USO As Integer = 100

    ''' <summary>
    ''' The filters go unchanged to regrep.OptimizacionAbc. Only the first table of its result is
    ''' returned, and any further tables are ignored.
    ''' </summary>
    Public Function SolicitudAbc(ByRef empresa As String, ByRef sucursal As String,
                                 ByRef fechaInicioBusqueda As Date, ByRef fechaFinBusqueda As Date,
                                 ByVal esperandoAutorizaciones As Boolean,
                                 ByRef usuario As String) As DataTable
        ' As in every method here, the procedure is named before any parameter is added and before
        ' the command runs.
        CreaSp("regrep.OptimizacionAbc")
        AnadeParametroInput("@ParCadEmpresa", empresa)
        AnadeParametroInput("@ParCadSucursal", sucursal)
        AnadeParametroInput("@ParDatFechaInicio", fechaInicioBusqueda)
        AnadeParametroInput("@ParDatFechaFin", fechaFinBusqueda)
        AnadeParametroInput("@ParBitEsperandoAutorizacion", esperandoAutorizaciones)
        AnadeParametroInput("@ParCadUsuario", usuario)
        Return ObtenDataSet().Tables(0)
    End Function

    ''' <summary>
    ''' Lists the movements of one request as the first result table.
    ''' </summary>
    Public Function SolicitudMovimientos(ByRef idSolicitud As String)
        CreaSp("regrep.SolicitudMovimientosCombo")
        AnadeParametroInput("@ParCadIdSolicitud", idSolicitud)
        Return ObtenDataSet().Tables(0)
    End Function

    ''' <summary>
    ''' Records a reviewer's decision on a request. Authorized and rejected travel as two separate
    ''' bits, so the caller sets the combination. The Boolean result and msgSalida come from
    ''' EjecutaObtenSalida after the output parameters from AnadeParametrosSalida are in place.
    ''' </summary>
    Public Function SolicitudAutorizaRechaza(ByRef idSolicitud As String, ByVal autorizada As Boolean, ByVal rechazada As Boolean,
                                             ByRef usuarioRevisa As String,
                                             ByRef msgSalida As String) As Boolean
        CreaSp("regrep.EntregaParcialAutorizacionAceptaRechaza")
        AnadeParametroInput("@ParCadIdSolicitud", idSolicitud)
        AnadeParametroInput("@ParBitAutorizada", autorizada)
        AnadeParametroInput("@ParBitRechazada", rechazada)
        AnadeParametroInput("@ParCadUsuarioRevisa", usuarioRevisa)
        AnadeParametrosSalida()
        Return EjecutaObtenSalida(msgSalida)
    End Function

    ''' <summary>
    ''' Reloads the optimization for a company, branch and departure date. Success and the message
    ''' return through the same output pair as the other save methods.
    ''' </summary>
    Public Function SolicitudOptimizacionRecarga(ByRef empresa As String, ByRef sucursal As String, ByRef fechaSalida As Date,
                                                 ByRef msgSalida As String) As Boolean
        CreaSp("regrep.OptimizacionRecarga")
        AnadeParametroInput("@ParCadEmpresa", empresa)
        AnadeParametroInput("@ParCadSucursal", sucursal)
        AnadeParametroInput("@ParDatFechaSalida", fechaSalida)
        AnadeParametrosSalida()
        Return EjecutaObtenSalida(msgSalida)
    End Function

    ''' <summary>
    ''' Creates a new optimization request for a departure date and time. The hour is passed as
    ''' text, so its format is whatever the procedure accepts.
    ''' </summary>
    Public Function SolicitudOptimizacionCrea(ByRef empresa As String, ByRef sucursal As String, ByRef fecha As Date,
                                               ByRef hora As String,
                                               ByRef msgSalida As String) As Boolean
        CreaSp("regrep.OptimizacionNueva")
        AnadeParametroInput("@ParCadEmpresa", empresa)
        AnadeParametroInput("@ParCadSucursal", sucursal)
        AnadeParametroInput("@ParDatFechaSalida", fecha)
        AnadeParametroInput("@ParCadHoraSalida", hora)
        AnadeParametrosSalida()
        Return EjecutaObtenSalida(msgSalida)
    End Function

    ''' <summary>
    ''' The request ID comes back through a 30-character output parameter, read from Cm after
    ''' ExecuteNonQuery, not from a result set.
    ''' </summary>
    Public Function SolicitudOptimizacionDia(ByRef idEmpresa As String, ByRef sucursal As String, ByRef fecha As Date) As String
        CreaSp("regrep.SolicitudOptimizacionActivaDia")
        AnadeParametroInput("@ParCadEmpresa", idEmpresa)
        AnadeParametroInput("@ParCadSucursal", sucursal)
        AnadeParametroInput("@ParDatFecha", fecha)
        AnadeParametroOutput("@ParCadSolicitud", SqlDbType.NVarChar, 30)
        Cm.ExecuteNonQuery()
        Return Cm.Parameters("@ParCadSolicitud").Value.ToString
    End Function

    Public Function SolicitudOptimizacionDetalle(ByRef idSolicitud As String) As DataTable
        CreaSp("regrep.SolicitudOptimizacionDetalle")
        AnadeParametroInput("@ParCadIdSolicitud", idSolicitud)
        Return ObtenDataSet().Tables(0)
    End Function

    ''' <summary>
    ''' Loads the header of one request from the first row only. Date, folio and flag columns go
    ''' through Parse, so a null or unparsable value raises an exception instead of giving a
    ''' default.
    ''' </summary>
    Public Function SolicitudOptimizacionCarga(ByRef idSolicitud As String) As SolicitudOptimizacion
        CreaSp("regrep.SolicitudOptimizacionCarga")
        AnadeParametroInput("@ParCadIdSolicitud", idSolicitud)

        Dim dt As DataTable = ObtenDataSet().Tables(0)
        Dim dr As DataRow = Nothing
        ' No row means the request cannot be loaded, and the exception text is the
        ' CARGA_OPTIMIZACION message.
        If dt.Rows.Count = 0 Then
            Throw New Exception(RegistroReparto.Reparto.Helpers.Mensajes.ObtenerMensaje("CARGA_OPTIMIZACION"))
        Else
            dr = dt.Rows(0)
        End If

        Return New SolicitudOptimizacion With {
            .IdSolicitud = dr("idSolicitud").ToString,
            .IdEmpresa = dr("idEmpresa").ToString,
            .Sucursal = dr("sucursal").ToString,
            .FechaSalida = Date.Parse(dr("fechaSalida")),
            .Folio = Integer.Parse(dr("folio")),
            .HoraSalida = dr("horaSalida").ToString,
            .Optimizada = Boolean.Parse(dr("optimizada")),
            .Aceptada = Boolean.Parse(dr("aceptada")),
            .IdSalida = dr("idSalida").ToString,
            .UsuarioAcepta = dr("usuarioAcepta").ToString,
            .SolicitudJson = dr("solicitudJson").ToString,
            .Fum = Date.Parse(dr("Fum"))
        }
    End Function

    ''' <summary>
    ''' Writes back only hour, flags, accepting user, JSON and Fum. IdEmpresa, Sucursal,
    ''' FechaSalida, Folio and IdSalida are not sent, so changes to them on the object are not saved
    ''' here. Fum is sent as SolicitudOptimizacionCarga loaded it unless the caller replaced it.
    ''' </summary>
    Public Function SolicitudOptimizacionGuarda(ByRef solicitud As SolicitudOptimizacion, ByRef msgSalida As String) As Boolean
        CreaSp("regrep.SolicitudOptimizacionActualiza")
        AnadeParametroInput("@ParCadIdSolicitud", solicitud.IdSolicitud)
        AnadeParametroInput("@ParCadHoraSalida", solicitud.HoraSalida)
        AnadeParametroInput("@ParBitOptimizada", solicitud.Optimizada)
        AnadeParametroInput("@ParBitAceptada", solicitud.Aceptada)
        AnadeParametroInput("@ParCadUsuarioAcepta", solicitud.UsuarioAcepta)
        AnadeParametroInput("@ParCadSolicitudJson", solicitud.SolicitudJson)
        AnadeParametroInput("@ParDatFum", solicitud.Fum)
        AnadeParametrosSalida()
        Return EjecutaObtenSalida(msgSalida)
    End Function

    ''' <summary>
    ''' Returns the whole DataSet, not one table, so the caller picks the result sets for the line
    ''' given by renglonMovimiento.
    ''' </summary>
    Public Function SolicitudDiariaDetalleCarga(ByRef idSolicitud As String, ByRef renglonMovimiento As Long) As DataSet
        CreaSp("regrep.SolicitudOptimizacionDetalleCarga")
        AnadeParametroInput("@ParCadIdSolicitud", idSolicitud)
        AnadeParametroInput("@ParIntRenglonMovimiento", renglonMovimiento)
        Return ObtenDataSet()
    End Function

    Public Function SolicitudDiariaDetalleGuarda(ByRef idSolicitud As String, ByRef renglon As Integer, ByRef setup As String, ByRef service As String,
                                                 ByRef entregaParcial As Boolean,
                                                 ByRef dtSkills As DataTable, ByRef dtArticulos As DataTable,
                                                 ByRef msgSalida As String) As Boolean
        CreaSp("regrep.SolicitudOptimizacionDetalleActualiza")
        AnadeParametroInput("@ParCadMovimiento", idSolicitud)
        AnadeParametroInput("@ParIntRenglon", renglon)
        AnadeParametroInput("@ParIntSetup", setup)
        AnadeParametroInput("@ParIntService", service)
        AnadeParametroInput("@ParBitEntregaParcial", entregaParcial)
        AnadeParametroInput("@ParTabConfSkills", dtSkills)
        AnadeParametroInput("@ParTabDetalleArticulos", dtArticulos)

        AnadeParametrosSalida()
        Return EjecutaObtenSalida(msgSalida)
    End Function

    ''' <summary>
    ''' Turns each row into a Job, in row order. The id is the line number renglon, and location is
    ''' [longitude, latitude], the same order OptimizacionGuarda reads back from step locations.
    ''' </summary>
    Public Function APIRequestJobsCarga(ByRef idSolicitud As String) As Job()
        CreaSp("regrep.APIRequestJobs")
        AnadeParametroInput("@ParCadIdSolicitud", idSolicitud)

        Dim dt As DataTable = ObtenDataSet().Tables(0)
        Dim dr As DataRow = Nothing
        ' An empty result aborts the whole load rather than returning an empty array.
        If dt.Rows.Count = 0 Then
            Throw New Exception(RegistroReparto.Reparto.Helpers.Mensajes.ObtenerMensaje("CARGA_OPTIMIZACION"))
        End If

        Dim jobs As New List(Of Job)
        Dim jobActual As Job
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            jobActual = New Job
            jobActual.id = Integer.Parse(dr("renglon"))
            ' For example, idFactura F10 with concepto Sofa gives "F10 - Sofa".
            jobActual.description = String.Format("{0} - {1}", dr("idFactura").ToString, dr("concepto").ToString)
            jobActual.location = {Decimal.Parse(dr("longitud").ToString), Decimal.Parse(dr("latitud").ToString)}
            jobActual.skills = SkillsJob(dr("skills").ToString)
            jobActual.priority = dr("prioridad")
            ' The row must also carry fechaEntrega and timeWindows, which TimeWindows turns into
            ' pairs of epoch seconds.
            jobActual.time_windows = TimeWindows(dr)
            jobs.Add(jobActual)
        Next
        Return jobs.ToArray()
    End Function

    ''' <summary>
    ''' Splits a comma list such as "2,5" into {2, 5}, and blank or whitespace-only text yields
    ''' {SKILL_SIN_USO}. Integer.Parse accepts surrounding spaces, so "2, 5" also works, but an
    ''' empty piece such as the middle of "2,,5" throws.
    ''' </summary>
    Private Function SkillsJob(ByRef skillsCad As String) As Integer()
        Dim lista As New List(Of Integer)
        'En tareas que no requieren vehículo se guarda un skill inalcanzable
        If String.IsNullOrWhiteSpace(skillsCad) Then
            lista.Add(SKILL_SIN_USO)
        Else
            For Each sk As String In skillsCad.Split(",")
                lista.Add(Integer.Parse(sk))
            Next
        End If

        Return lista.ToArray()
    End Function

    ''' <summary>
    ''' Builds one Vehicle per row of the first result table. The second table holds skill
    ''' configuration rows matched to vehicles by ID_ActF, and an empty first table throws the
    ''' CARGA_VEHICULOS message.
    ''' </summary>
    Public Function APIRequestVehicles(ByRef idSolicitud As String, ByRef idEmpresa As String, ByRef sucursal As String) As Vehicle()
        CreaSp("regrep.APIRequestVehicles")
        AnadeParametroInput("@ParCadSolicitud", idSolicitud)
        AnadeParametroInput("@ParCadEmpresa", idEmpresa)
        AnadeParametroInput("@ParCadSucursal", sucursal)

        Dim ds As DataSet = ObtenDataSet()
        Dim dt As DataTable = ds.Tables(0)
        Dim dtConfSkills As DataTable = ds.Tables(1)
        Dim dr As DataRow = Nothing
        If dt.Rows.Count = 0 Then
            Throw New Exception(RegistroReparto.Reparto.Helpers.Mensajes.ObtenerMensaje("CARGA_VEHICULOS"))
        End If

        Dim vehicles As New List(Of Vehicle)
        Dim vehiculoActual As Vehicle
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            vehiculoActual = New Vehicle
            vehiculoActual.id = dr("id")
            vehiculoActual.profile = dr("profile")
            vehiculoActual.description = String.Format("{0} (Matrícula {1})", dr("modelo").ToString, dr("matricula").ToString)
            ' One array instance serves as both start and end, so each route is set to end where
            ' it started.
            Dim coordendas As Decimal() = {Decimal.Parse(dr("longitud").ToString), Decimal.Parse(dr("latitud").ToString)}
            vehiculoActual.startCoordinates = coordendas
            vehiculoActual.endCoordinates = coordendas

            ' A vehicle without hours stops the whole load, and the message names it by its
            ' matricula.
            If String.IsNullOrWhiteSpace(dr("timeWindows")) Then
                Throw New Exception(String.Format(
                                    RegistroReparto.Reparto.Helpers.Mensajes.ObtenerMensaje("VEHICULOS_NOHORARIO"),
                                    dr("matricula").ToString))
            End If
            ' TimeWindows also reads fechaEntrega, so vehicle rows need that column too.
            vehiculoActual.time_windows = TimeWindows(dr)
            ' Skills is matched on the id just set, so id must hold an integer comparable with
            ' ID_ActF.
            vehiculoActual.skills = Skills(vehiculoActual.id, dtConfSkills)

            vehicles.Add(vehiculoActual)
        Next
        Return vehicles.ToArray()
    End Function

    ''' <summary>
    ''' Returns vehicle capacities as the first result table. CapacidadesArticulos does the same for
    ''' articles with the same three keys.
    ''' </summary>
    Public Function CapacidadesVehiculos(ByRef idSolicitud As String, ByRef empresa As String, ByRef sucursal As String) As DataTable
        CreaSp("regrep.APIRequestVehiclesCapacity")
        AnadeParametroInput("@ParCadIdSolicitud", idSolicitud)
        AnadeParametroInput("@ParCadEmpresa", empresa)
        AnadeParametroInput("@ParCadSucursal", sucursal)
        Return ObtenDataSet().Tables(0)
    End Function

    Public Function CapacidadesArticulos(ByRef idSolicitud As String, ByRef empresa As String, ByRef sucursal As String) As DataTable
        CreaSp("regrep.APIRequestArticlesCapacity")
        AnadeParametroInput("@ParCadIdSolicitud", idSolicitud)
        AnadeParametroInput("@ParCadEmpresa", empresa)
        AnadeParametroInput("@ParCadSucursal", sucursal)
        Return ObtenDataSet().Tables(0)
    End Function

    ''' <summary>
    ''' Collects renglonSkill from every row whose ID_ActF equals idActF, scanning the whole table
    ''' once per vehicle. For example, rows (7,1), (7,3) and (9,2) give vehicle 7 {1, 3}, vehicle 9
    ''' {2} and any other vehicle {SKILL_SIN_USO}.
    ''' </summary>
    Private Function Skills(ByVal idActF As Integer, ByRef dtSkills As DataTable) As Integer()
        Dim lista As New List(Of Integer)
        Dim dr As DataRow = Nothing
        For i As Integer = 0 To dtSkills.Rows.Count - 1
            dr = dtSkills.Rows(i)
            If Integer.Parse(dr("ID_ActF")) = idActF Then
                lista.Add(Integer.Parse(dr("renglonSkill")))
            End If
        Next i

        If lista.Count = 0 Then
            lista.Add(SKILL_SIN_USO)
        End If
        Return lista.ToArray()
    End Function

    Private Function Medidas(ByVal idActF As Integer, ByRef dtMedidas As DataTable) As Integer()
        Dim lista As New List(Of Integer)
        Dim dr As DataRow = Nothing
        For i As Integer = 0 To dtMedidas.Rows.Count - 1
            dr = dtMedidas.Rows(i)
        Next i
        Return lista.ToArray()
    End Function

    Private Function TodosLosVehiculosLoTienen() As Boolean

    End Function

    ''' <summary>
    ''' Flattens the response into one summary row, one row per route, one row per step and one row
    ''' per unassigned job, then saves all four with a single procedure call. resp.routes and
    ''' resp.unassigned must be arrays, though either may be empty. With no routes, the summary row
    ''' holds zero totals.
    ''' </summary>
    Public Function OptimizacionGuarda(ByRef req As SolicitudOptimizacion, ByRef respJson As String, ByRef resp As APIResponse, ByRef msgSalida As String) As Boolean
        Dim dtSummary As DataTable = ORSSummary()
        Dim dtJob As DataTable = ORSJob()
        Dim dtRoute As DataTable = ORSRoute()
        Dim dtStep As DataTable = ORSStep()
        Dim dr As DataRow = Nothing
        Dim drStep As DataRow = Nothing

        Dim totalCosto As Integer = 0
        Dim totalSetup As Integer = 0
        Dim totalService As Integer = 0
        Dim totalDuration As Integer = 0
        Dim totalWaitingTime As Integer = 0
        Dim totalPriority As Integer = 0

        ' Routes are numbered from 1 in response order, and steps restart at 1 inside each route,
        ' so a step is keyed by (renglonRuta, renglonStep). For example, routes with 3 and 2 steps
        ' give (1,1), (1,2), (1,3), (2,1), (2,2).
        Dim renglonRuta As Integer = 1
        Dim renglonStep As Integer = 1

        Dim rutaActual As Route = Nothing
        Dim stepActual As StepRoute = Nothing
        For i As Integer = 0 To resp.routes.Length - 1
            rutaActual = resp.routes(i)

            ' The route row stays in dr while the inner loop fills drStep. It is added to dtRoute
            ' only after its steps.
            dr = dtRoute.NewRow
            dr("idSolicitud") = req.IdSolicitud
            dr("renglon") = renglonRuta
            dr("idVehiculo") = rutaActual.vehicle
            dr("cost") = rutaActual.cost
            dr("setup") = rutaActual.setup
            dr("service") = rutaActual.service
            dr("duration") = rutaActual.duration
            dr("waitingTime") = rutaActual.waiting_time
            dr("priority") = 0
            ' delivery, amount and pickup are kept as JSON text, not as columns per dimension.
            dr("delivery") = JsonConvert.SerializeObject(rutaActual.delivery)
            dr("amount") = JsonConvert.SerializeObject(rutaActual.amount)
            dr("pickup") = JsonConvert.SerializeObject(rutaActual.pickup)

            renglonStep = 1
            For j As Integer = 0 To rutaActual.steps.Length - 1

                stepActual = rutaActual.steps(j)

                drStep = dtStep.NewRow
                drStep("idSolicitud") = req.IdSolicitud
                drStep("renglonRuta") = renglonRuta
                drStep("renglonStep") = renglonStep

                drStep("type") = stepActual.type
                drStep("arrivalTimestamp") = stepActual.arrival
                ' Step setup is stored as 0. Service, waiting time and job id become 0 when the
                ' response leaves them as Nothing.
                drStep("setup") = 0
                drStep("service") = IIf(stepActual.service Is Nothing, 0, stepActual.service)
                drStep("waitingTime") = IIf(stepActual.waiting_time Is Nothing, 0, stepActual.waiting_time)
                drStep("idRenglonMovto") = IIf(stepActual.id Is Nothing, 0, stepActual.id)
                ' Locations come as [longitude, latitude], so index 1 goes to latitud and index 0
                ' to longitud.
                drStep("latitud") = stepActual.location(1)
                drStep("longitud") = stepActual.location(0)
                drStep("load") = JsonConvert.SerializeObject(stepActual.load)

                renglonStep += 1
                dtStep.Rows.Add(drStep)
            Next
            ' The summary totals are the sums over the routes, once a route.
            totalCosto += rutaActual.cost
            totalSetup += rutaActual.setup
            totalService += rutaActual.service
            totalDuration += rutaActual.duration
            totalWaitingTime += rutaActual.waiting_time

            ' Reset on each route, so the summary priority is 0, matching the per-route priority
            ' column.
            totalPriority = 0
            dtRoute.Rows.Add(dr)
            renglonRuta += 1
        Next

        ' Besides the totals, the summary keeps the response code and the raw response text
        ' respJson.
        dr = dtSummary.NewRow
        dr("idSolicitud") = req.IdSolicitud
        dr("code") = resp.code
        dr("respuesta") = respJson
        dr("costo") = totalCosto
        dr("setup") = totalSetup
        dr("service") = totalService
        dr("duration") = totalDuration
        dr("waitingTime") = totalWaitingTime
        dr("priority") = totalPriority
        dtSummary.Rows.Add(dr)

        dr = Nothing
        ' Only the id and description of each unassigned job are kept.
        For i As Integer = 0 To resp.unassigned.Length - 1
            dr = dtJob.NewRow
            dr("id") = resp.unassigned(i).id
            dr("description") = resp.unassigned(i).description
            dtJob.Rows.Add(dr)
        Next

        ' Inserta los datos capturados por la optimización de la solicitud
        CreaSp("regrep.SolicitudResultadoGuarda")
        AnadeParametroInput("@ParCadIdSolicitud", req.IdSolicitud)
        AnadeParametroInput("@ParTabSummary", dtSummary)
        AnadeParametroInput("@ParTabRoute", dtRoute)
        AnadeParametroInput("@ParTabStep", dtStep)
        AnadeParametroInput("@ParTabUnassigned", dtJob)
        AnadeParametrosSalida()
        Return EjecutaObtenSalida(msgSalida)
    End Function

    Public Function CargaRutasSolicitud(ByRef idSolicitud As String) As DataTable
        CreaSp("regrep.RutasSolicitud")
        AnadeParametroInput("@ParCadIdSolicitud", idSolicitud)
        Return ObtenDataSet.Tables(0)
    End Function

    ''' <summary>
    ''' Loads one route: the first table gives its totals and the second its steps. Either table
    ''' being empty throws, with a different message for each. Only the first summary row is read,
    ''' and Steps keeps the step table as returned.
    ''' </summary>
    Public Function CargaRutaDetalle(ByRef idSolicitud As String, ByVal renglonRuta As Integer) As StepInfo
        CreaSp("regrep.RutasSolicitudDetalle")
        AnadeParametroInput("@ParCadIdSolicitud", idSolicitud)
        AnadeParametroInput("@ParIntRenglon", renglonRuta)

        Dim ds As DataSet = ObtenDataSet()
        Dim dtSumaryRuta As DataTable = ds.Tables(0)
        Dim dtSteps As DataTable = ds.Tables(1)

        Dim dr As DataRow = Nothing
        If dtSumaryRuta.Rows.Count = 0 Then
            Throw New Exception(RegistroReparto.Reparto.Helpers.Mensajes.ObtenerMensaje("CARGA_INFOENTREGASUM"))
        End If

        If dtSteps.Rows.Count = 0 Then
            Throw New Exception(RegistroReparto.Reparto.Helpers.Mensajes.ObtenerMensaje("CARGA_INFOENTREGAST"))
        End If

        dr = dtSumaryRuta.Rows(0)
        Return New StepInfo With {
            .IdSolicitud = dr("idSolicitud").ToString,
            .Renglon = Integer.Parse(dr("renglon")),
            .IdVehiculo = Integer.Parse(dr("idVehiculo")),
            .DescripcionVehiculo = dr("descripcionVehiculo").ToString,
            .Cost = Integer.Parse(dr("cost")),
            .Setup = Integer.Parse(dr("setup")),
            .Service = Integer.Parse(dr("service")),
            .Duration = Integer.Parse(dr("duration")),
            .WaitingTime = Integer.Parse(dr("waitingTime")),
            .Priority = Integer.Parse(dr("priority")),
            .GeoJson = dr("geoJson").ToString,
            .Steps = dtSteps
        }
    End Function

    ''' <summary>
    ''' Reads the stored GeoJSON for one route from an output parameter whose declared size caps the
    ''' text at 16000 characters.
    ''' </summary>
    Public Function SolicitudGeoJson(ByRef idSolicitud As String, ByVal ruta As Integer) As String
        CreaSp("regrep.ObtenSolicitudGeoJson")
        AnadeParametroInput("@ParCadIdSolicitud", idSolicitud)
        AnadeParametroInput("@ParIntRuta", ruta)
        AnadeParametroOutput("@ParCadGeoJsonRequest", SqlDbType.NVarChar, 16000)
        Cm.ExecuteNonQuery()

        Return Cm.Parameters("@ParCadGeoJsonRequest").Value.ToString
    End Function

    Public Function SolicitudGeoJsonGuarda(ByRef idSolicitud As String, ByVal ruta As Integer, ByRef geoJson As String, ByRef msgSalida As String) As Boolean
        CreaSp("regrep.GuardaSolicitudGeoJson")
        AnadeParametroInput("@ParCadSolicitud", idSolicitud)
        AnadeParametroInput("@ParIntRenglon", ruta)
        AnadeParametroInput("@ParCadGeoJson", geoJson)
        AnadeParametrosSalida()
        Return EjecutaObtenSalida(msgSalida)
    End Function

    ''' <summary>
    ''' Returns map HTML for one route through an output parameter capped at 20000 characters.
    ''' </summary>
    Public Function HtmlMapa(ByRef idSolicitud As String, ByVal ruta As Integer) As String
        CreaSp("regrep.ORSCargaHtmlMapa")
        AnadeParametroInput("@ParCadIdSolicitud", idSolicitud)
        AnadeParametroInput("@ParIntRuta", ruta)
        AnadeParametroOutput("@ParCadHtml", SqlDbType.NVarChar, 20000)
        Cm.ExecuteNonQuery()
        Return Cm.Parameters("@ParCadHtml").Value.ToString()
    End Function

    Private Function TimeWindow(ByRef dr As DataRow) As String()
        Dim tw As String() = dr("timeWindows").ToString.Split(",")

        Dim inicio As New Date(Date.Today.Year, Date.Today.Month, Date.Today.Day, tw(0).Split(":")(0), tw(0).Split(":")(1), 0)
        Dim fin As New Date(Date.Today.Year, Date.Today.Month, Date.Today.Day, tw(1).Split(":")(0), tw(1).Split(":")(1), 0)
        Dim dtInicioTimestamp As New Date(1970, 1, 1, 0, 0, 0)
        Return New String() {(inicio - dtInicioTimestamp).TotalSeconds.ToString, (fin - dtInicioTimestamp).TotalSeconds.ToString}
    End Function

    ''' <summary>
    ''' Parses timeWindows as ranges separated by ";", with start and end separated by ",", each
    ''' HH:mm on the fechaEntrega day. The result is one [start, end] pair of epoch seconds per
    ''' range. For example, "08:00,12:00;15:00,18:00" gives two pairs, the first 28800 and 43200
    ''' seconds after that day's midnight count. A range without a comma throws when its second part
    ''' is read.
    ''' </summary>
    Private Function TimeWindows(ByRef dr As DataRow) As Long()()
        'Formato de timeWindows <HoraInicio1>,<HoraFin1>;<HoraInicio2>,<HoraFin2>
        Dim fechaEntrega As Date = Date.Parse(dr("fechaEntrega"))
        Dim horarios As String() = dr("timeWindows").ToString.Split(";")
        Dim horario As Long()
        Dim ventanas As Long()() = New Long(horarios.Length - 1)() {}
        For i As Integer = 0 To horarios.Length - 1
            horario = {FechaHoraTimestamp(fechaEntrega, horarios(i).Split(",")(0)),
                       FechaHoraTimestamp(fechaEntrega, horarios(i).Split(",")(1))}
            ventanas(i) = horario
        Next
        Return ventanas
    End Function

    ''' <summary>
    ''' Counts seconds from the Unix epoch to the given day at hour:minute. DateTime subtraction
    ''' ignores Kind, so the wall-clock time is counted as if it were UTC. For example, "08:30" adds
    ''' 8*3600 + 30*60 = 30600 to the count for that day's midnight.
    ''' </summary>
    Private Function FechaHoraTimestamp(ByRef fecha As Date, ByRef horaInicio As String) As Long
        ' The time part of fecha is dropped before hours and minutes are added.
        Dim momento As New Date(fecha.Year, fecha.Month, fecha.Day, 0, 0, 0)
        Dim hora As Integer = Integer.Parse(horaInicio.Split(":")(0))
        Dim minuto As Integer = Integer.Parse(horaInicio.Split(":")(1))

        momento = momento.AddHours(hora)
        momento = momento.AddMinutes(minuto)

        Dim dtInicioTimestamp As New Date(1970, 1, 1, 0, 0, 0)
        Return Long.Parse(Math.Ceiling((momento - dtInicioTimestamp).TotalSeconds))
    End Function

    ''' <summary>
    ''' The next four functions define the column layouts of the tables sent to
    ''' regrep.SolicitudResultadoGuarda. OptimizacionGuarda fills these exact names, so a change to
    ''' a column here must be matched there.
    ''' </summary>
    Private Function ORSSummary() As DataTable
        Dim dt As New DataTable()
        dt.Columns.Add("idSolicitud", GetType(String))
        dt.Columns.Add("code", GetType(Integer))
        dt.Columns.Add("respuesta", GetType(String))
        dt.Columns.Add("costo", GetType(Integer))
        dt.Columns.Add("setup", GetType(Integer))
        dt.Columns.Add("service", GetType(Integer))
        dt.Columns.Add("duration", GetType(Integer))
        dt.Columns.Add("waitingTime", GetType(Integer))
        dt.Columns.Add("priority", GetType(Integer))
        Return dt
    End Function

    Private Function ORSRoute() As DataTable
        Dim dt As New DataTable()
        dt.Columns.Add("idSolicitud", GetType(String))
        dt.Columns.Add("renglon", GetType(Integer))
        dt.Columns.Add("idVehiculo", GetType(Integer))
        dt.Columns.Add("cost", GetType(Integer))
        dt.Columns.Add("setup", GetType(Integer))
        dt.Columns.Add("service", GetType(Integer))
        dt.Columns.Add("duration", GetType(Integer))
        dt.Columns.Add("waitingTime", GetType(Integer))
        dt.Columns.Add("priority", GetType(Integer))
        dt.Columns.Add("delivery", GetType(String))
        dt.Columns.Add("amount", GetType(String))
        dt.Columns.Add("pickup", GetType(String))
        Return dt
    End Function

    ''' <summary>
    ''' arrivalTimestamp, latitud and longitud are text columns, so the numeric values from the
    ''' response are stored in their string form.
    ''' </summary>
    Private Function ORSStep() As DataTable
        Dim dt As New DataTable()
        dt.Columns.Add("idSolicitud", GetType(String))
        dt.Columns.Add("renglonRuta", GetType(Integer))
        dt.Columns.Add("renglonStep", GetType(Integer))
        dt.Columns.Add("type", GetType(String))
        dt.Columns.Add("arrivalTimestamp", GetType(String))
        dt.Columns.Add("setup", GetType(Integer))
        dt.Columns.Add("service", GetType(Integer))
        dt.Columns.Add("waitingTime", GetType(Integer))
        dt.Columns.Add("idRenglonMovto", GetType(Long))
        dt.Columns.Add("latitud", GetType(String))
        dt.Columns.Add("longitud", GetType(String))
        dt.Columns.Add("load", GetType(String))
        Return dt
    End Function

    Private Function ORSJob() As DataTable
        Dim dt As New DataTable()
        dt.Columns.Add("id", GetType(Long))
        dt.Columns.Add("description", GetType(String))
        Return dt
    End Function

End Class


End Namespace
