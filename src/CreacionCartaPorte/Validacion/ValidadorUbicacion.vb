' Validates one location of a transport document: the party's tax identity and name, fiscal regime
' and postal code, arrival or departure date and time, and the address. Which checks run depends
' on the esPersonaFisica, esPersonaMoral and esExtranjero flags, and on a tipo string that selects
' the date comparison. Patterns, limits, country lists and messages come from the parameter table
' given to the constructor. Every failure appends a line to the shared StringBuilder, and checking
' continues.
Namespace CreacionCartaPorte.Validacion
    Public Class ValidadorUbicacion
        Implements IValidador

        Dim _parametros As DataTable
        Dim _llave As Identificadores.Ubicacion

        Sub New(parametros As DataTable)
            _parametros = parametros
            ' _llave is created once here, so every Validar call on this instance shares it.
            _llave = New Identificadores.Ubicacion
        End Sub

        ''' <summary>
        ''' Linear scan that returns the valor of the first exact clave match. A missing key throws
        ''' and stops validation.
        ''' </summary>
        Private Function EncuentraParametroPorLlave(ByRef llave As String) As String
            For Each dtrow As DataRow In _parametros.Rows
                If dtrow("clave").ToString.Equals(llave) Then
                    Return dtrow("valor")
                End If
            Next
            Throw New Exception("No se pudo encontrar el parámetro " & llave)
        End Function

        Function Validar(ByRef diccionarioValores As Dictionary(Of String, String), ByRef sb As Text.StringBuilder) As Boolean Implements IValidador.Validar
            ' Boolean.Parse throws FormatException for anything but True or False, and a missing
            ' dictionary key throws KeyNotFoundException.
            Dim esPersonaMoral As Boolean = Boolean.Parse(diccionarioValores(_llave.EsPersonaMoral))
            Dim esPersonaFisica As Boolean = Boolean.Parse(diccionarioValores(_llave.EsPersonaFisica))
            Dim esExtranjero As Boolean = Boolean.Parse(diccionarioValores(_llave.EsExtranjero))

            Dim rfc As String = diccionarioValores(_llave.RFC)
            Dim numRegIdTrib As String = diccionarioValores(_llave.NumRegIdTrib)
            Dim regextRFC As String = Nothing

            'RFC
            If esPersonaFisica Then
                regextRFC = EncuentraParametroPorLlave("REGEXP_RFC_PERSONA_FISICA")
            ElseIf esPersonaMoral Then
                regextRFC = EncuentraParametroPorLlave("REGEXP_RFC_PERSONA_MORAL")
            End If

            If esPersonaFisica OrElse esPersonaMoral Then
                If Not System.Text.RegularExpressions.Regex.IsMatch(rfc, regextRFC) Then
                    sb.AppendLine(EncuentraParametroPorLlave("RFC_NO_VALIDO"))
                End If
            End If

            'Numero Registro de Identificacion Tributaria
            If esExtranjero AndAlso String.IsNullOrWhiteSpace(numRegIdTrib) Then
                sb.AppendLine(EncuentraParametroPorLlave("NUMREG_IDTRIB"))
            End If

            'NombreRazonSocial, ApellidoPaterno, ApellidoMaterno
            Dim maxLongNombre As Integer
            Dim maxLongApellidoPaterno As Integer
            Dim maxLongApellidoMaterno As Integer
            maxLongNombre = Integer.Parse(EncuentraParametroPorLlave("MAX_NOMRAZ"))
            maxLongApellidoPaterno = Integer.Parse(EncuentraParametroPorLlave("MAX_APPATERNO"))
            maxLongApellidoMaterno = Integer.Parse(EncuentraParametroPorLlave("MAX_APMATERNO"))

            Dim NombreRazonSocial, ApellidoPaterno, ApellidoMaterno As String

            NombreRazonSocial = diccionarioValores(_llave.NombreRazonSocial)
            ApellidoPaterno = diccionarioValores(_llave.ApellidoPaterno)
            ApellidoMaterno = diccionarioValores(_llave.ApellidoMaterno)

            ' The REGEXP_SA pattern is applied to every party type, so a name matching it adds
            ' INCORRECTO_SA whatever the flags are.
            If System.Text.RegularExpressions.Regex.IsMatch(NombreRazonSocial, EncuentraParametroPorLlave("REGEXP_SA")) Then
                sb.AppendLine(EncuentraParametroPorLlave("INCORRECTO_SA"))
            End If

            ' esPersonaFisica or esExtranjero needs a name and at least one surname, while
            ' esPersonaMoral needs only the name. The same INGRESE_NOMBRE line covers blank and
            ' overlong names.
            If esPersonaFisica OrElse esExtranjero Then
                If String.IsNullOrWhiteSpace(NombreRazonSocial) OrElse NombreRazonSocial.Length > maxLongNombre Then
                    sb.AppendLine(EncuentraParametroPorLlave("INGRESE_NOMBRE"))
                End If

                If String.IsNullOrWhiteSpace(ApellidoPaterno) AndAlso String.IsNullOrWhiteSpace(ApellidoMaterno) Then
                    sb.AppendLine(EncuentraParametroPorLlave("INGRESE_AL_MENOS_UN_APELLIDO"))
                End If

                ' A surname over its own limit adds the same text as two blank surnames, so both
                ' problems together add it twice.
                If ApellidoPaterno.Length > maxLongApellidoPaterno OrElse ApellidoMaterno.Length > maxLongApellidoMaterno Then
                    sb.AppendLine(EncuentraParametroPorLlave("INGRESE_AL_MENOS_UN_APELLIDO"))
                End If
            ElseIf esPersonaMoral Then
                If String.IsNullOrWhiteSpace(NombreRazonSocial) OrElse NombreRazonSocial.Length > maxLongNombre Then
                    sb.AppendLine(EncuentraParametroPorLlave("INGRESE_NOMBRE"))
                End If
            End If

            'Regimen fiscal y domicilio fiscal
            Dim descripcionRegimenFiscal As String
            Dim domicilioFiscal As String
            Dim regextCP As String

            descripcionRegimenFiscal = diccionarioValores(_llave.DescripcionRegimenFiscal)
            domicilioFiscal = diccionarioValores(_llave.DomicilioFiscal)
            regextCP = EncuentraParametroPorLlave("REGEXP_CP")

            ' Only null or empty counts as missing here, so a description made of spaces passes.
            If String.IsNullOrEmpty(descripcionRegimenFiscal) Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_REGFIS"))
            End If

            ' The postal code must be non-blank and match REGEXP_CP. OrElse tests blankness first,
            ' so IsMatch never receives Nothing.
            If String.IsNullOrWhiteSpace(domicilioFiscal) OrElse Not System.Text.RegularExpressions.Regex.IsMatch(domicilioFiscal, regextCP) Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_CPDOMFISC"))
            End If

            'Fecha y Hora
            Dim regexpHora As String
            Dim fechaLlegadaSalida As Date
            Dim horaLlegadaSalida As String

            regexpHora = EncuentraParametroPorLlave("REGEXP_HORA")
            ' Date.Parse uses the current culture and throws on unparseable text, before the time
            ' is checked.
            fechaLlegadaSalida = Date.Parse(diccionarioValores(_llave.FechaLlegadaSalida))

            horaLlegadaSalida = diccionarioValores(_llave.HoraLlegadaSalida)
            ' A time failing REGEXP_HORA is reported and replaced by "00:00" so that the Split and
            ' CInt below still get two numeric parts. For example, "abc" becomes midnight of the
            ' parsed date for the comparisons.
            If Not System.Text.RegularExpressions.Regex.IsMatch(horaLlegadaSalida, regexpHora) Then
                sb.AppendLine(EncuentraParametroPorLlave("HORA_INCORRECTA"))
                horaLlegadaSalida = "00:00"
            End If

            Dim tipo As String = diccionarioValores(_llave.Tipo)
            Dim mensajeFechaHora As String = String.Empty
            Dim fechaInicio As Date
            Dim horaInicio As String

            ' Only tipo "OR" skips the timing checks. For any other tipo the start date and time
            ' are parsed, taking the hour from part 0 and the minute from part 1 of the colon
            ' split: "08:30" gives 8 and 30, with seconds 0.
            If Not tipo.Equals("OR") Then
                fechaInicio = Date.Parse(diccionarioValores(_llave.FechaInicio))
                horaInicio = diccionarioValores(_llave.HoraInicio)

                Dim arrHoraInicio As String() = horaInicio.Split(":"c)
                Dim arrHoraLlegadaSalida As String() = horaLlegadaSalida.Split(":"c)

                Dim inicio As Date = New Date(fechaInicio.Year, fechaInicio.Month, fechaInicio.Day, CInt(arrHoraInicio(0)), CInt(arrHoraInicio(1)), 0)
                Dim destino As Date = New Date(fechaLlegadaSalida.Year, fechaLlegadaSalida.Month, fechaLlegadaSalida.Day, CInt(arrHoraLlegadaSalida(0)), CInt(arrHoraLlegadaSalida(1)), 0)

                ' For "DE" the arrival must be strictly after the start, so a start and an arrival
                ' both at 08:00 on the same day add the message. The message is formatted with the
                ' start date as argument 0 and the start time as argument 1.
                If tipo.Equals("DE") Then
                    If destino <= inicio Then
                        mensajeFechaHora = EncuentraParametroPorLlave("FECHAHORA_DESTINO_INCOR")
                        mensajeFechaHora = String.Format(mensajeFechaHora, fechaInicio.ToShortDateString, horaInicio)
                        sb.AppendLine(mensajeFechaHora)
                    End If
                ElseIf tipo.Equals("DI") Then
                    ' For "DI" the moment must lie strictly between start and end, and equal to
                    ' either bound fails. The message gets start date, start time, end date and
                    ' end time as arguments 0 to 3.
                    Dim fechaFin As Date = Date.Parse(diccionarioValores(_llave.FechaFin))
                    Dim horaFin As String = diccionarioValores(_llave.HoraFin)

                    Dim arrHoraFin As String() = horaFin.Split(":"c)

                    Dim fin As Date = New Date(fechaFin.Year, fechaFin.Month, fechaFin.Day, CInt(arrHoraFin(0)), CInt(arrHoraFin(1)), 0)
                    If destino >= fin OrElse destino <= inicio Then
                        mensajeFechaHora = EncuentraParametroPorLlave("FECHAHORA_DESTINOINTER_INCOR")
                        mensajeFechaHora = String.Format(mensajeFechaHora, fechaInicio.ToShortDateString, horaInicio,
                                                         fechaFin.ToShortDateString, horaFin)
                        sb.AppendLine(mensajeFechaHora)
                    End If

                    ' The dictionary strings convert to Integer implicitly, which throws on
                    ' non-numeric text. For example, 120 travelled against 100 available adds
                    ' EXCEDE_KM_DISPONIBLES formatted with 100.
                    Dim kmRecorridos As Integer = diccionarioValores(_llave.KmRecorridos)
                    Dim kmDisponibles As Integer = diccionarioValores(_llave.KmDisponible)

                    If kmRecorridos > kmDisponibles Then
                        mensajeFechaHora = EncuentraParametroPorLlave("EXCEDE_KM_DISPONIBLES")
                        mensajeFechaHora = String.Format(mensajeFechaHora, kmDisponibles)
                        sb.AppendLine(mensajeFechaHora)
                    End If
                End If
            End If

            'Localizacion
            Dim pais, estado, municipio, localidad, cp, colonia, noExt, noInt, calle, referencia As String
            Dim snext, sniInt As Boolean

            pais = diccionarioValores(_llave.Pais)
            estado = diccionarioValores(_llave.Estado)
            municipio = diccionarioValores(_llave.Municipio)
            localidad = diccionarioValores(_llave.Localidad)
            cp = diccionarioValores(_llave.CP)
            colonia = diccionarioValores(_llave.Colonia)
            noExt = diccionarioValores(_llave.noExt)
            noInt = diccionarioValores(_llave.noInt)
            snext = Boolean.Parse(diccionarioValores(_llave.SNExt))
            sniInt = Boolean.Parse(diccionarioValores(_llave.SNInt))
            calle = diccionarioValores(_llave.Calle)
            referencia = diccionarioValores(_llave.Referencia)

            ' Both lists are split on semicolons and matched exactly, so a list "A; B" yields "
            ' B", which does not match a pais of "B". A country in neither list skips the state
            ' check and the municipio, localidad, cp and colonia checks.
            Dim arrPaisesConEstados As String() = EncuentraParametroPorLlave("PAISES_CON_EDOS").Split(";"c)
            Dim arrPaisesConMunLoc As String() = EncuentraParametroPorLlave("PAISES_CON_MUN_LOC").Split(";"c)
            Dim tieneEstado As Boolean
            Dim tieneMunLoc As Boolean
            tieneEstado = arrPaisesConEstados.Contains(pais)
            tieneMunLoc = arrPaisesConMunLoc.Contains(pais)

            ' This check runs for every party, independent of both lists.
            If pais.Equals("-01") Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_PAIS"))
            End If
            If tieneEstado AndAlso estado.Equals("-01") Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_ESTADO"))
            End If

            If tieneMunLoc AndAlso municipio.Equals("-01") Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_MUNICIPIO"))
            End If
            If tieneMunLoc AndAlso localidad.Equals("-01") Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_LOCALIDAD"))
            End If
            If tieneMunLoc AndAlso cp.Equals("-01") Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_CP"))
            End If
            If tieneMunLoc AndAlso colonia.Equals("-01") Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_COLONIA"))
            End If

            ' A blank number is accepted only when the matching snext or sniInt flag is True.
            If String.IsNullOrWhiteSpace(noExt) Then
                If Not snext Then
                    sb.AppendLine(EncuentraParametroPorLlave("INGRESE_NO_EXT"))
                End If
            End If

            If String.IsNullOrWhiteSpace(noInt) AndAlso sniInt = False Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_NO_INT"))
            End If

            Dim maxCalle As Integer
            Dim maxReferencia As Integer
            maxCalle = Integer.Parse(EncuentraParametroPorLlave("MAX_CALLE"))
            maxReferencia = Integer.Parse(EncuentraParametroPorLlave("MAX_REFERENCIA"))

            If String.IsNullOrWhiteSpace(calle) OrElse calle.Length > maxCalle Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_CALLE"))
            End If

            ' Nothing skips the check; otherwise only the length is limited, so an empty reference
            ' passes.
            If Not referencia Is Nothing AndAlso referencia.Length > maxReferencia Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_REFERENCIA"))
            End If
            ' The result covers the whole builder, so text already present from the caller makes
            ' this return False.
            If sb.Length > 0 Then
                Return False
            Else
                Return True
            End If
        End Function
    End Class
End Namespace
