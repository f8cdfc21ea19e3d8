' Sits between the screens and the two repositories, checking input before handing it to
' SalidaRepo, which does the database work. Validation failures are thrown as exceptions carrying
' text from Mensajes, while database outcomes come back as a boolean with a message in msgSalida.
' A departure moves through stages: it is created from an optimization or by hand, saved while no
' return is recorded, marked as departed, then marked as returned. Each stage reloads the stored
' record and checks its OcurreSalida and OcurreRetorno flags, so the order is enforced against the
' database rather than the caller's copy.
Imports torreVio.RegistroReparto.Autorizacion
Imports torreVio.RegistroReparto.Reparto.Helpers
Imports System.Text.RegularExpressions
Namespace RegistroReparto.Salida
    Public Class SalidaController
        Private _salidaRepo As SalidaRepo
        Private _autorizacion As torreVio.RegistroReparto.Autorizacion.AutorizacionRepo
        ''' <summary>
        ''' Indexes meant for the tables of the DataSet returned by Filtros. They are public
        ''' instance fields, not constants.
        ''' </summary>
        Public INDICE_SUCURSALES As Integer = 0
        Public INDICE_OPERADORES As Integer = 1
        Public INDICE_VEHICULOS As Integer = 2
        Public INDICE_ESTADOS As Integer = 3
        Public Sub New()
            _salidaRepo = New SalidaRepo
            _autorizacion = New torreVio.RegistroReparto.Autorizacion.AutorizacionRepo
        End Sub

        ''' <summary>
        ''' A departure is created only when the authorization check passes. If the check fails,
        ''' msgSalida already holds its message and SalidaCrea is never called.
        ''' </summary>
        Public Function ConvierteOptimizacionEnSalida(ByRef movimiento As String, ByRef usuario As String, ByRef msgSalida As String) As Boolean
            Dim puedeConvertir As Boolean
            puedeConvertir = _autorizacion.PuedeConvertirSolicitudEnSalida(movimiento, msgSalida)
            If Not puedeConvertir Then
                Return False
            End If
            Return _salidaRepo.SalidaCrea(movimiento, usuario, msgSalida)
        End Function

        Public Function VehiculoKilometraje(ByVal idActf As Integer) As Decimal
            Return _salidaRepo.VehiculoKilometraje(idActf)
        End Function

        Public Function Filtros(ByRef empresa As String, ByRef usuario As String) As DataSet
            Return _salidaRepo.SalidaFiltros(empresa, usuario)
        End Function

        Public Function Abc(ByRef empresa As String, ByRef sucursal As String, ByRef operador As Integer, ByRef vehiculo As Integer, ByRef busquedaFechas As Boolean, ByRef fechaInicio As Date, ByRef fechaFin As Date, ByRef factura As String, ByRef usuario As String) As DataTable
            Return _salidaRepo.SalidaAbc(empresa, sucursal, operador, vehiculo, busquedaFechas, fechaInicio, fechaFin, factura, usuario)
        End Function
        ''' <summary>
        ''' Validates the manual input, builds a Salida with only the header fields set, and lets
        ''' the repository create it. The new id comes back through idSalida.
        ''' </summary>
        Public Function SalidaCreaManual(ByRef empresa As String, ByRef sucursal As String, ByRef operador As String, ByRef vehiculo As String, ByRef horaSalida As String, ByRef fechaSalida As Date, ByRef fechaRegreso As Date, ByRef usuario As String, ByRef idSalida As String, ByRef msgSalida As String) As Boolean
            Dim s As Salida
            Dim cadena As String
            ' "-01" is treated like a blank choice, so an unselected branch or operator is
            ' rejected before any parsing.
            If String.IsNullOrWhiteSpace(sucursal) OrElse sucursal.Equals("-01") Then
                cadena = "SUC_NOLOC"
                Throw New Exception(Mensajes.ObtenerMensaje(cadena))
            End If
            If String.IsNullOrWhiteSpace(operador) OrElse operador.Equals("-01") Then
                cadena = "OPERADOR_NOLOC"
                Throw New Exception(Mensajes.ObtenerMensaje(cadena))
            End If
            ' The vehicle has no "-01" check. Any non-blank text goes on to Integer.Parse, which
            ' throws on non-numeric input.
            If String.IsNullOrWhiteSpace(vehiculo) Then
                cadena = "VEH_NOSELECCIONADO"
                Throw New Exception(Mensajes.ObtenerMensaje(cadena))
            End If
            ' Equal values pass. Only a return strictly earlier than the departure is refused.
            If fechaRegreso < fechaSalida Then
                cadena = "SALIDA_FECHAHORA"
                Throw New Exception(Mensajes.ObtenerMensaje(cadena))
            End If
            s = New Salida
            s.IdEmpresa = empresa
            s.Sucursal = sucursal
            s.IdEmpleado = Integer.Parse(operador)
            s.IdVehiculo = Integer.Parse(vehiculo)
            s.HoraSalida = horaSalida
            s.FechaSalida = fechaSalida
            s.FechaLlegada = fechaRegreso
            s.Usuario = usuario
            Return _salidaRepo.SalidaCreaManual(s, idSalida, msgSalida)
        End Function
        ''' <summary>
        ''' Replaces the detail list entirely with one line per invoice id, each with an empty type
        ''' and row 0. A Nothing list leaves the departure with no lines, and modificaFacturas is
        ''' passed on unchanged.
        ''' </summary>
        Public Function SalidaModificaManual(ByRef s As Salida, ByRef facturas As List(Of String), ByRef modificaFacturas As Boolean, ByRef msgSalida As String) As Boolean
            Dim detalle As SalidaDetalle
            s.Detalle.Clear()
            If facturas IsNot Nothing Then
                detalle = Nothing
                For Each idMovimiento As String In facturas
                    ' All lines share row 0, so two equal ids would compare equal. They are still
                    ' both kept, because adding straight to the list skips DetalleAnade's check.
                    detalle = New SalidaDetalle(idMovimiento, String.Empty, 0)
                    s.Detalle.Add(detalle)
                Next
            End If
            Return _salidaRepo.SalidaManualModifica(s, modificaFacturas, msgSalida)
        End Function
        Public Function SalidaEliminaFactura(ByRef salida As String, ByRef movimiento As String, ByRef msgSalida As String) As Boolean
            Return _salidaRepo.SalidaManualEliminaFactura(salida, movimiento, msgSalida)
        End Function
        ''' <summary>
        ''' No return type is declared, so callers receive the repository's result as Object.
        ''' </summary>
        Public Function SalidaManualCargaDetalleArticulos(ByRef idSalida As String, ByRef factura As String)
            Return _salidaRepo.SalidaCargaDetalleFacturaArticulos(idSalida, factura)
        End Function
        Public Function SalidaManualCargaDetalleArticulosModifica(ByRef idSalida As String, ByRef dtCantidades As DataTable, ByRef msgSalida As String) As Boolean
            Return _salidaRepo.SalidaCargaDetalleFacturaArticulosModifica(idSalida, dtCantidades, msgSalida)
        End Function

        Public Function SalidaCargaDetalle(ByRef salida As String) As DataTable
            Return _salidaRepo.SalidaCargaDetalleFactura(salida)
        End Function
        Public Function SalidaReabre(ByRef idSalida As String, ByRef usuario As String, ByRef msgSalida As String) As Boolean
            Return _salidaRepo.SalidaReabre(idSalida, usuario, msgSalida)
        End Function
        ''' <summary>
        ''' Reloads the stored departure and refuses the save once a return is recorded. Having
        ''' already departed does not block it.
        ''' </summary>
        Public Function Guarda(ByRef s As Salida, ByRef msgSalida As String) As Boolean
            Dim salida As Salida
            salida = _salidaRepo.SalidaCarga(s.IdSalida)
            If salida.OcurreRetorno Then
                Dim cadena = "SALIDA_NOMOD"
                Throw New Exception(Mensajes.ObtenerMensaje(cadena))
            End If
            Return _salidaRepo.SalidaGuarda(s, msgSalida)
        End Function
        ''' <summary>
        ''' Checks run in a fixed order: stored flags, reading above zero, time format, reading not
        ''' below the vehicle's current value, and no uncommented delay. Only then does it stamp and
        ''' save.
        ''' </summary>
        Public Function RegistraOcurrioSalida(ByRef s As Salida, ByRef usuario As String, ByRef msgSalida As String) As Boolean
            Dim salida As Salida
            Dim cadena As String
            Dim kilometrajeActual As Decimal
            salida = _salidaRepo.SalidaCarga(s.IdSalida)
            ' The flags come from the stored record, not from s, so editing the caller's copy
            ' cannot bypass them.
            If salida.OcurreSalida Then
                cadena = "SALIDA_OCUSALIDA"
                Throw New Exception(Mensajes.ObtenerMensaje(cadena))
            End If
            If salida.OcurreRetorno Then
                cadena = "SALIDA_OCURETORNO"
                Throw New Exception(Mensajes.ObtenerMensaje(cadena))
            End If
            ' Zero and negative readings are rejected, and the message placeholder receives
            ' "PREVIO".
            If s.KmPrevio <= 0 Then
                cadena = "SALIDA_KMCERO"
                Throw New Exception(String.Format(Mensajes.ObtenerMensaje(cadena), "PREVIO"))
            End If
            'VALIDA FORMATO SALIDA
            cadena = "^(0[0-9]{1}|1[0-9]{1}|2[0-3]{1}):(0[0-9]{1}|[1-5]{1}[0-9]{1})$"
            ' The pattern accepts 00:00 through 23:59 with two-digit hours and minutes. For
            ' example, "07:05" passes, while "7:05" and "24:00" fail.
            If Not Regex.IsMatch(s.HoraSalida, cadena) Then
                cadena = "TD_HORA"
                Throw New Exception(String.Format(Mensajes.ObtenerMensaje(cadena), "HORA SALIDA"))
            End If
            kilometrajeActual = _salidaRepo.VehiculoKilometraje(s.IdVehiculo)
            ' A reading lower than the vehicle's current one is allowed only when the global user
            ' has EDITAR_SALIDAS; the usuario argument is not used for this check. For example,
            ' with a current reading of 1500 and an entered 1480, the value is refused without the
            ' permission and accepted with it.
            If s.KmPrevio < kilometrajeActual AndAlso Not Conexiones.ChecaPermisoDeUsuario(NetVariables.Glb_Usuario, "EDITAR_SALIDAS") Then
                cadena = "SALIDA_KMPREVIO"
                Throw New Exception(String.Format(Mensajes.ObtenerMensaje(cadena), kilometrajeActual.ToString))
            End If
            ' Registration stops while the repository reports a delay on this departure that has
            ' no comment.
            If _salidaRepo.SalidaExisteRetrasoSinComentar(s.IdSalida) Then
                cadena = "SALIDA_RETRASO_COM"
                Throw New Exception(Mensajes.ObtenerMensaje(cadena))
            End If
            ' Flag, timestamp and user are written onto the caller's object before saving, so s
            ' shows them even when the save returns False.
            s.OcurreSalida = True
            s.Fum = DateTime.Now
            s.Usuario = usuario
            Return _salidaRepo.SalidaGuarda(s, msgSalida)
        End Function

        Public Function SalidaGeoJson(ByRef idsalida As String) As String
            Return _salidaRepo.SalidaGeoJson(idsalida)
        End Function

        Public Function SalidaCarga(ByRef idSalida As String) As Salida
            Return _salidaRepo.SalidaCarga(idSalida)
        End Function

        Public Function SalidaMotivoRetardo(ByRef movimiento As String) As String
            Return _salidaRepo.SalidaCargaMotivoRetraso(movimiento)
        End Function

        Public Function SalidaMotivoRetardo(ByRef movimiento As String, ByRef motivo As String, ByRef msgSalida As String) As Boolean
            ' The reason must be 10 to 300 characters inclusive. A Nothing motivo throws on Length
            ' before this message is reached.
            If motivo.Length < 10 OrElse motivo.Length > 300 Then
                Dim cadena = "NO_EN_LONG"
                Throw New Exception(String.Format(Mensajes.ObtenerMensaje(cadena), "MOTIVO RETARDO", "10", "300"))
            End If
            Return _salidaRepo.SalidaGuardaMotivoRetraso(movimiento, motivo, msgSalida)
        End Function
        Public Function GastoFiltros(ByRef empresa As String, ByRef sucursal As String, ByRef usuario As String) As DataSet
            Return _salidaRepo.GastoFiltro(empresa, sucursal, usuario)
        End Function

        Public Function GastoBusca(ByRef idEmpresa As String, ByRef idSucursal As String, ByRef idSolicita As String, ByRef fechaInicio As Date, ByRef fechaFin As Date, ByRef sugerencia As String, ByRef usuario As String) As DataTable
            ' Suggestion text longer than 100 characters is refused; exactly 100 passes.
            If sugerencia.Length > 100 Then
                Dim cadena = "EXCEDE_LONG"
                Throw New Exception(String.Format(Mensajes.ObtenerMensaje(cadena), "SUGERENCIA", "100"))
            End If
            Return _salidaRepo.GastoBusca(idEmpresa, idSucursal, idSolicita, fechaInicio, fechaFin, sugerencia, usuario)
        End Function

        Public Function GastoCarga(ByRef idSolicitud As String) As SalidaGasto
            ' A blank or Nothing id is rejected before the repository is queried.
            If String.IsNullOrWhiteSpace(idSolicitud) Then
                Dim cadena = "TD_CADENA"
                Throw New Exception(String.Format(Mensajes.ObtenerMensaje(cadena), "SOLICITUD DE GASTO"))
            End If
            Return _salidaRepo.CargaGasto(idSolicitud)
        End Function

        ''' <summary>
        ''' Registers the return only after a recorded departure and before any earlier return. It
        ''' then checks the time format, the fuel order, the chronology and the odometer before
        ''' stamping and saving.
        ''' </summary>
        Public Function RegistraOcurrioRetorno(ByRef s As Salida, ByRef usuario As String, ByRef msgSalida As String) As Boolean
            Dim salida As Salida
            Dim cadena As String
            Dim fechaSalidaCompleta As Date
            Dim fechaRetornoCompleta As Date
            salida = _salidaRepo.SalidaCarga(s.IdSalida)
            If Not salida.OcurreSalida Then
                cadena = "SALIDA_NOOCUSALIDA"
                Throw New Exception(Mensajes.ObtenerMensaje(cadena))
            End If
            If salida.OcurreRetorno Then
                cadena = "SALIDA_OCURETORNO"
                Throw New Exception(Mensajes.ObtenerMensaje(cadena))
            End If
            'VALIDA FORMATO RETORNO
            cadena = "^(0[0-9]{1}|1[0-9]{1}|2[0-3]{1}):(0[0-9]{1}|[1-5]{1}[0-9]{1})$"
            If Not Regex.IsMatch(s.HoraLlegada, cadena) Then
                cadena = "TD_HORA"
                Throw New Exception(String.Format(Mensajes.ObtenerMensaje(cadena), "HORA RETORNO"))
            End If
            ' When fuel use is marked, an order reference is required.
            If s.UsoPedidoGasolina AndAlso String.IsNullOrWhiteSpace(s.Pedido) Then
                cadena = "SALIDA_PEDIDO"
                Throw New Exception(Mensajes.ObtenerMensaje(cadena))
            End If
            'Valida fechas y hora de la salida
            fechaSalidaCompleta = New Date(salida.FechaSalida.Year, salida.FechaSalida.Month, salida.FechaSalida.Day, 0, 0, 0)
            ' Builds the full departure moment from the stored date at midnight plus the stored
            ' HH:mm. For example, day 10 with "22:30" gives day 10 at 22:30.
            fechaSalidaCompleta = fechaSalidaCompleta.AddHours(salida.HoraSalida.Split(":")(0))
            fechaSalidaCompleta = fechaSalidaCompleta.AddMinutes(salida.HoraSalida.Split(":")(1))
            'Valida fechas y hora de retorno
            fechaRetornoCompleta = New Date(s.FechaLlegada.Year, s.FechaLlegada.Month, s.FechaLlegada.Day, 0, 0, 0)
            ' The return moment uses the caller's FechaLlegada and the HoraLlegada already checked
            ' above.
            fechaRetornoCompleta = fechaRetornoCompleta.AddHours(s.HoraLlegada.Split(":")(0))
            fechaRetornoCompleta = fechaRetornoCompleta.AddMinutes(s.HoraLlegada.Split(":")(1))
            ' The return must be strictly later. Departing day 10 at 22:30 and returning day 11 at
            ' 06:15 passes, while returning in the same minute fails.
            If fechaRetornoCompleta <= fechaSalidaCompleta Then
                cadena = "SALIDA_FECHAHORA"
                Throw New Exception(Mensajes.ObtenerMensaje(cadena))
            End If
            ' Compared with the stored KmPrevio, not the caller's. The final reading must be
            ' strictly greater, so an equal reading is refused.
            If s.KmFinal <= salida.KmPrevio Then
                cadena = "SALIDA_KMINCORRECTO"
                Throw New Exception(Mensajes.ObtenerMensaje(cadena))
            End If
            s.OcurreRetorno = True
            s.Fum = DateTime.Now
            s.Usuario = usuario
            Return _salidaRepo.SalidaGuarda(s, msgSalida)
        End Function

        ''' <summary>
        ''' "-01" means no branch was chosen. With no declared return type, the result reaches
        ''' callers as Object.
        ''' </summary>
        Public Function EntregaVendedorCarga(ByRef sucursal As String, ByVal fecha As Date)
            If sucursal.Equals("-01") Then
                Dim cadena = "SUC_NOLOC"
                Throw New Exception(Mensajes.ObtenerMensaje(cadena))
            End If
            Return _salidaRepo.EntregasVendedorCarga(sucursal, fecha)
        End Function

        Public Function EntregaVendedorFiltros(ByRef sucursal As String, ByRef vendedor As String) As DataSet
            Return _salidaRepo.EntregaVendedorFiltros(sucursal, vendedor)
        End Function

        ''' <summary>
        ''' Creates a departure for a seller's deliveries after checking the time, the vehicle, the
        ''' odometer and that at least one movement is given. The movements are sent to the
        ''' repository as a one-column table.
        ''' </summary>
        Public Function EntregaVendedorCreaSalida(ByRef sucursal As String, ByRef fecha As Date, ByRef hora As String, ByRef idVendedor As String, ByRef idVehiculo As Integer, ByRef kmInicial As String, ByRef usuario As String, ByRef movtos As List(Of String), ByRef msgSalida As String) As Boolean
            Dim cadena As String
            Dim kmTxT As Decimal
            Dim kmActual As Decimal
            Dim dt As DataTable
            Dim dr As DataRow
            'VALIDA FORMATO DE HORA
            cadena = "REGEXP_HORA"
            ' Here the time pattern is read from Mensajes under REGEXP_HORA rather than written
            ' inline, so the accepted format depends on that stored text.
            cadena = Mensajes.ObtenerMensaje(cadena)
            If Not Regex.IsMatch(hora, cadena) Then
                cadena = "TD_HORA"
                Throw New Exception(String.Format(Mensajes.ObtenerMensaje(cadena), "HORA SALIDA"))
            End If
            ' -1 marks that no vehicle was selected.
            If idVehiculo = -1 Then
                cadena = "VEH_NOSELECCIONADO"
                Throw New Exception(Mensajes.ObtenerMensaje(cadena))
            End If
            kmTxT = 0.0D
            ' There is no permission bypass here, so a reading below the current one is always
            ' refused.
            kmActual = _salidaRepo.VehiculoKilometraje(idVehiculo)
            ' TryParse uses the current culture. The parsed value is used only for the comparison;
            ' the original kmInicial text is what reaches the repository.
            If Not Decimal.TryParse(kmInicial, kmTxT) Then
                cadena = "TD_DECIMAL"
                Throw New Exception(String.Format(Mensajes.ObtenerMensaje(cadena), "KILOMETRAJE"))
            End If
            If kmTxT < kmActual Then
                cadena = "SALIDA_KMPREVIO"
                Throw New Exception(String.Format(Mensajes.ObtenerMensaje(cadena), kmActual.ToString))
            End If
            ' An empty movement list is refused.
            If movtos.Count = 0 Then
                cadena = "INCLUYA_MOVTOS"
                Throw New Exception(Mensajes.ObtenerMensaje(cadena))
            End If
            dt = DataTableSalida()
            dr = Nothing
            ' Each movement id becomes one row in column VAL, in list order.
            For i As Integer = 0 To movtos.Count - 1
                dr = dt.NewRow
                dr("VAL") = movtos(i)
                dt.Rows.Add(dr)
            Next
            Return _salidaRepo.EntregaVendedorCreaSalida(sucursal, fecha, hora, idVendedor, idVehiculo, kmInicial, usuario, dt, msgSalida)
        End Function

        ''' <summary>
        ''' Builds the single-column VAL table that EntregaVendedorCreaSalida fills. With no
        ''' declared return type, it returns Object.
        ''' </summary>
        Private Function DataTableSalida()
            Dim dt As DataTable
            dt = New DataTable
            dt.Columns.Add("VAL", GetType(String))
            Return dt
        End Function
    End Class
End Namespace
