' Validates the operator record of a transport document. It reads every field from a string
' dictionary, using key names from Identificadores.Operador, and then checks tax identifiers,
' names, location selections, street, house numbers, figure type and license in a fixed sequence.
' A failed check appends one line to the caller's StringBuilder and checking continues, so one
' call reports every problem. Patterns, limits and message texts are looked up by key in the
' constructor's DataTable, which must hold every key used here.
Namespace CreacionCartaPorte.Validacion
    Public Class ValidacionOperador
        Implements IValidador
        ''' <summary>
        ''' Holds rows with "clave" and "valor" columns and is the only source of regexes, limits
        ''' and message text; the constructor assigns it once.
        ''' </summary>
        Dim _parametros As DataTable
        ''' <summary>
        ''' Recreated at the start of each Validar call; only its key-name properties are read.
        ''' </summary>
        Dim _llave As Identificadores.Operador

        Sub New(parametros As DataTable)
            _parametros = parametros
        End Sub

        ''' <summary>
        ''' Walks the rows in order and returns the valor of the first row whose clave matches the
        ''' key exactly, case included, so when a key is duplicated the first row wins. An absent
        ''' key throws, which ends Validar with only the messages appended so far.
        ''' </summary>
        Private Function EncuentraParametroPorLlave(ByRef llave As String) As String
            For Each dtrow As DataRow In _parametros.Rows
                If dtrow("clave").ToString.Equals(llave) Then
                    Return dtrow("valor")
                End If
            Next
            Throw New Exception("No se pudo encontrar el parámetro " & llave)
        End Function

        Function Validar(ByRef diccionarioValores As Dictionary(Of String, String), ByRef sb As System.Text.StringBuilder) As Boolean Implements IValidador.Validar
            _llave = New Identificadores.Operador
            Dim regexRFC As String
            ' Boolean.Parse accepts only True or False, ignoring case and surrounding spaces, and
            ' throws FormatException for any other text. Every dictionary read uses the indexer,
            ' so a missing key throws KeyNotFoundException before any check has run.
            Dim esOperadorExtranjero As Boolean = Boolean.Parse(diccionarioValores(_llave.EsOperadorExtranjero))
            Dim esOperadorNacional As Boolean = Boolean.Parse(diccionarioValores(_llave.EsOperadorNacional))

            Dim rfc As String
            Dim numRegIdTrib As String
            Dim nombre As String
            Dim apPaterno As String
            Dim apMaterno As String

            Dim tipoFigura As String
            Dim licencia As String

            Dim pais As String
            Dim estado As String
            Dim municipio As String
            Dim localidad As String
            Dim cp As String
            Dim colonia As String
            Dim calle As String
            Dim referneica As String
            Dim numeroExterior As String
            Dim sinNumeroExterior As Boolean
            Dim numeroInterior As String
            Dim sinNumeroInterior As Boolean

            rfc = diccionarioValores(_llave.Rfc)
            numRegIdTrib = diccionarioValores(_llave.NumRegIdTrib)
            nombre = diccionarioValores(_llave.Nombre)
            apPaterno = diccionarioValores(_llave.ApPaterno)
            apMaterno = diccionarioValores(_llave.ApMaterno)

            tipoFigura = diccionarioValores(_llave.TipoFigura)
            licencia = diccionarioValores(_llave.Licencia)

            pais = diccionarioValores(_llave.Pais)
            estado = diccionarioValores(_llave.Estado)
            municipio = diccionarioValores(_llave.Municipio)
            localidad = diccionarioValores(_llave.Localidad)
            cp = diccionarioValores(_llave.CP)
            colonia = diccionarioValores(_llave.Colonia)
            calle = diccionarioValores(_llave.Calle)
            referneica = diccionarioValores(_llave.Referencia)

            numeroExterior = diccionarioValores(_llave.NumeroExterior)
            sinNumeroExterior = Boolean.Parse(diccionarioValores(_llave.SinNumeroExterior))

            numeroInterior = diccionarioValores(_llave.NumeroInterior)
            sinNumeroInterior = Boolean.Parse(diccionarioValores(_llave.SinNumeroInterior))

            'Verifica el RFC
            regexRFC = EncuentraParametroPorLlave("REGEXP_RFC")
            ' The tax-id checks form one ElseIf chain, so a national operator whose RFC fails the
            ' pattern gets only INGRESE_RFC. With both flags true, a matching RFC and a blank
            ' numRegIdTrib, the second branch adds INGRESE_NUMREGIDTRIB.
            If esOperadorNacional And Not System.Text.RegularExpressions.Regex.IsMatch(rfc, regexRFC) Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_RFC"))
            ElseIf esOperadorExtranjero And String.IsNullOrWhiteSpace(numRegIdTrib) Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_NUMREGIDTRIB"))
            End If

            'Verificar Nombre
            Dim maxNombre As Integer
            Dim maxPaternoMaterno As Integer
            Dim mensajeApellidos As String
            Dim mensajeApellidosIncorrecto As String
            Dim mensajeNombreIncorrecto As String

            ' Integer.Parse throws if a configured limit is not a whole number.
            maxNombre = Integer.Parse(EncuentraParametroPorLlave("MAXLON_NOMBRE"))
            maxPaternoMaterno = Integer.Parse(EncuentraParametroPorLlave("MAXLON_APPS"))

            mensajeApellidos = EncuentraParametroPorLlave("INGRESE_APELLIDOS")
            mensajeApellidosIncorrecto = EncuentraParametroPorLlave("INCORRECTO_APELLIDO")
            mensajeNombreIncorrecto = EncuentraParametroPorLlave("INCORRECTO_NOMBRE")

            ' Length is counted in characters: with MAXLON_NOMBRE set to 5, "Maria" passes, while
            ' "Mariana" and a blank name both add the message.
            If String.IsNullOrWhiteSpace(nombre) OrElse nombre.Length > maxNombre Then
                sb.AppendLine(mensajeNombreIncorrecto)
            End If

            ' At least one surname is required. The length checks below run independently, so an
            ' overlong surname is reported even when the other surname is filled.
            If String.IsNullOrWhiteSpace(apPaterno) AndAlso String.IsNullOrWhiteSpace(apMaterno) Then
                sb.AppendLine(mensajeApellidos)
            End If

            If apPaterno.Length > maxPaternoMaterno Then
                ' The template receives the side as argument 0 and the limit as argument 1, so two
                ' overlong surnames add two lines.
                sb.AppendLine(String.Format(mensajeApellidosIncorrecto, "paterno", maxPaternoMaterno))
            End If

            If apMaterno.Length > maxPaternoMaterno Then
                sb.AppendLine(String.Format(mensajeApellidosIncorrecto, "materno", maxPaternoMaterno))
            End If

            'Verificar ubicacion del operador
            If pais.Equals("-01") Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_PAIS"))
            End If
            If esOperadorNacional Then
                If estado.Equals("-01") Then
                    sb.AppendLine(EncuentraParametroPorLlave("INGRESE_ESTADO"))
                End If
                If municipio.Equals("-01") Then
                    sb.AppendLine(EncuentraParametroPorLlave("INGRESE_MUNLOC"))
                End If
                If localidad.Equals("-01") Then
                    sb.AppendLine(EncuentraParametroPorLlave("INGRESE_MUNLOC"))
                End If
                If cp.Equals("-01") Then
                    sb.AppendLine(EncuentraParametroPorLlave("INGRESE_CP"))
                End If
                If colonia.Equals("-01") Then
                    sb.AppendLine(EncuentraParametroPorLlave("INGRESE_COLONIA"))
                End If
            End If

            'Verificar Calle
            Dim maxCalle As Integer
            Dim maxReferencia As Integer
            Dim mensajeCalle As String
            Dim mensajeReferencia As String
            Dim mensajeFaltaNumExtInt As String

            maxCalle = Integer.Parse(EncuentraParametroPorLlave("MAXLON_CALLE"))
            maxReferencia = Integer.Parse(EncuentraParametroPorLlave("MAXLON_REFERENCIA"))

            mensajeCalle = EncuentraParametroPorLlave("INGRESE_CALLE")
            mensajeReferencia = EncuentraParametroPorLlave("INCORRECTO_REFERENCIA")
            mensajeFaltaNumExtInt = EncuentraParametroPorLlave("INGRESE_NOEXTINT")

            ' Blank and overlong streets produce the same line, formatted with maxCalle as
            ' argument 0.
            If String.IsNullOrWhiteSpace(calle) OrElse calle.Length > maxCalle Then
                sb.AppendLine(String.Format(mensajeCalle, maxCalle))
            End If

            If referneica.Length > maxReferencia Then
                sb.AppendLine(String.Format(mensajeReferencia, maxReferencia))
            End If

            'Verificar numeros exterior e interior
            If String.IsNullOrWhiteSpace(numeroExterior) AndAlso sinNumeroExterior = False Then
                sb.AppendLine(String.Format(mensajeFaltaNumExtInt, "exterior"))
            End If

            If String.IsNullOrWhiteSpace(numeroInterior) AndAlso sinNumeroInterior <> True Then
                sb.AppendLine(String.Format(mensajeFaltaNumExtInt, "interior"))
            End If

            'Tipo de Figura
            If tipoFigura.Equals("-01") Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_TIPOFIGURA"))
            End If

            'Verificar licencia
            If String.IsNullOrWhiteSpace(licencia) Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_NUMLICENCIA"))
            End If

            ' The result reflects the whole builder and not only this call's lines, so a builder
            ' that arrives non-empty makes this return False even when every operator field is
            ' valid.
            Return If(sb.Length = 0, True, False)
        End Function
    End Class
End Namespace
