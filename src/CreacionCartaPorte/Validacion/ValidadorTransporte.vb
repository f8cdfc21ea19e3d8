' Validates the vehicle section of a transport document. Permit, vehicle, insurance, optional
' environmental insurance, up to two trailers and vehicle weight are read from a string dictionary
' by key names from Identificadores.Transporte and checked in that order. Each failure appends a
' message from the parameter table to the shared StringBuilder. The two private helpers format
' trailer messages with the trailer number. The parameter table must hold every key looked up, or
' the lookup throws and validation stops midway.
Namespace CreacionCartaPorte.Validacion
    Public Class ValidadorTransporte
        Implements IValidador
        ''' <summary>
        ''' Supplies all message text. _llave below is replaced at the start of each Validar call.
        ''' </summary>
        Dim _parametros As DataTable
        Dim _llave As Identificadores.Transporte

        Sub New(parametros As DataTable)
            _parametros = parametros
        End Sub

        ''' <summary>
        ''' Returns the valor of the first row whose clave matches exactly. An absent key throws,
        ''' ending Validar with only the messages appended so far.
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
            _llave = New Identificadores.Transporte
            Dim permisoSCT As String
            Dim tipoPermisoSCT As String
            Dim configuracionVehicular As String

            Dim anioModelo As String
            Dim placa As String
            Dim aseguradora As String
            Dim poliza As String
            Dim prima As String
            Dim aseguradoraMedioAmbiente As String
            Dim polizaMedioAmbiente As String

            Dim pesoVehicular As Decimal

            'Permiso SCT
            permisoSCT = diccionarioValores(_llave.NumPermSCT)
            tipoPermisoSCT = diccionarioValores(_llave.TipoPermSCT)
            configuracionVehicular = diccionarioValores(_llave.ConfVehicular)

            If String.IsNullOrWhiteSpace(permisoSCT) Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_NUMPERM"))
            End If

            If String.IsNullOrWhiteSpace(tipoPermisoSCT) Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_TIPOPERM"))
            End If

            If String.IsNullOrWhiteSpace(configuracionVehicular) Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_CONVEH"))
            End If

            'Vehiculo
            anioModelo = diccionarioValores(_llave.AnioModelo)
            placa = diccionarioValores(_llave.Placa)
            aseguradora = diccionarioValores(_llave.Aseguradora)
            poliza = diccionarioValores(_llave.Poliza)
            prima = diccionarioValores(_llave.Prima)

            If String.IsNullOrWhiteSpace(anioModelo) Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_ANIO"))
            End If
            ' A plate containing a hyphen is rejected like a blank one, so "ABC-12" adds
            ' INGRESE_PLACA.
            If String.IsNullOrWhiteSpace(placa) OrElse placa.Contains("-") Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_PLACA"))
            End If
            If String.IsNullOrWhiteSpace(aseguradora) Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_ASEGURADORA"))
            End If
            ' A one-character policy is rejected even when it is not blank; two characters or more
            ' pass.
            If String.IsNullOrWhiteSpace(poliza) OrElse poliza.Length <= 1 Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_POLIZA"))
            End If
            If String.IsNullOrWhiteSpace(prima) Then
                sb.AppendLine(EncuentraParametroPorLlave("INGRESE_PRIMA"))
            End If

            ' Integer.Parse throws on a non-integer count. The environmental insurer and policy
            ' are required together, and only when the count is above zero.
            Dim materialPeligroso As Integer = Integer.Parse(diccionarioValores(_llave.CantidadMaterialPeligroso))
            aseguradoraMedioAmbiente = diccionarioValores(_llave.AseguradoraMedioAmbiente)
            polizaMedioAmbiente = diccionarioValores(_llave.PolizaMedioAmbiente)

            If materialPeligroso > 0 Then
                If String.IsNullOrWhiteSpace(aseguradoraMedioAmbiente) OrElse String.IsNullOrWhiteSpace(polizaMedioAmbiente) Then
                    sb.AppendLine(EncuentraParametroPorLlave("INGRESE_DATOSMEDAMB"))
                End If
            End If

            'Autotransporte Federal
            Dim cantidadRemolques As Integer = Integer.Parse(diccionarioValores(_llave.NoRemolques))
            Dim propietario1 As String = diccionarioValores(_llave.PropRemolque1)
            Dim propietario2 As String = diccionarioValores(_llave.PropRemolque2)
            Dim tipoRemolque1 As String = diccionarioValores(_llave.SubtipoRemolque1)
            Dim tipoRemolque2 As String = diccionarioValores(_llave.SubtipoRemolque2)
            Dim placaRemolque1 As String = diccionarioValores(_llave.PlacaRemolque1)
            Dim placaRemolque2 As String = diccionarioValores(_llave.PlacaRemolque2)
            Dim mensajePropietarioRemolque As String = EncuentraParametroPorLlave("INGRESE_PROPREM")
            Dim mesajeTipoRemolque As String = EncuentraParametroPorLlave("INGRESE_TIPOREM")
            Dim mensajePlacaRemolque As String = EncuentraParametroPorLlave("INGRESE_PLACASREM")

            ' Trailer 1 is checked when there is at least one, and trailer 2 when there are two.
            If cantidadRemolques >= 1 Then
                VerificaPlaca(placaRemolque1, mensajePlacaRemolque, 1, sb)
                VerificaRemolques(propietario1, mensajePropietarioRemolque, 1, sb)
                VerificaRemolques(tipoRemolque1, mesajeTipoRemolque, 1, sb)
            End If

            ' A count of 0 or below skips both trailers, and a count above 2 checks only trailer
            ' 1.
            If cantidadRemolques = 2 Then
                VerificaPlaca(placaRemolque2, mensajePlacaRemolque, 2, sb)
                VerificaRemolques(propietario2, mensajePropietarioRemolque, 2, sb)
                VerificaRemolques(tipoRemolque2, mesajeTipoRemolque, 2, sb)
            End If

            'Peso Vehicular
            Dim pesoVehicularCadena = diccionarioValores(_llave.PesoVehicular)
            Dim esNumero As Boolean

            ' TryParse uses the current culture and leaves pesoVehicular at zero on failure. "0.5"
            ' and "abc" both add PESO_VEHICULAR, while "1" passes.
            esNumero = Decimal.TryParse(pesoVehicularCadena, pesoVehicular)

            If Not esNumero OrElse pesoVehicular < 1 Then
                sb.AppendLine(EncuentraParametroPorLlave("PESO_VEHICULAR"))
            End If

            ' Returns True only when the builder is empty, including any text the caller placed in
            ' it before this call.
            Return If(sb.Length = 0, True, False)
        End Function

        ''' <summary>
        ''' Applies the same hyphen rule as the vehicle plate. The template gets the trailer number
        ''' as argument 0, so the message for trailer 2 names 2.
        ''' </summary>
        Private Sub VerificaPlaca(ByRef placa As String, ByRef mensaje As String, ByRef numero As Integer, ByRef sb As Text.StringBuilder)
            If String.IsNullOrWhiteSpace(placa) OrElse placa.Contains("-") Then
                sb.AppendLine(String.Format(mensaje, numero))
            End If
        End Sub

        ''' <summary>
        ''' Used for both owner and subtype; only blankness is checked.
        ''' </summary>
        Private Sub VerificaRemolques(ByRef elemento As String, ByRef mensaje As String, ByRef numero As Integer, ByRef sb As Text.StringBuilder)
            If String.IsNullOrWhiteSpace(elemento) Then
                sb.AppendLine(String.Format(mensaje, numero))
            End If
        End Sub
    End Class
End Namespace
