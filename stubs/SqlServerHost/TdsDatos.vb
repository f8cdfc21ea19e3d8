' Part of the stand-in for the SQL Server host (see ServidorTds.vb): reading the values of a
' request and writing the tokens of an answer, in the TDS 7.4 encoding that SqlClient speaks.
Imports System.Globalization

''' <summary>One parameter of a remote procedure call, with its type as the client sent it.</summary>
Friend Class Parametro
    Public Nombre As String
    Public Salida As Boolean
    Public TipoBytes As Byte()
    Public Tipo As Byte
    Public Valor As Object
    Public Filas As List(Of Object())

    Public Function Describir() As String
        If Filas IsNot Nothing Then
            Return Nombre & "=[" & String.Join(", ", Filas.Select(Function(F) "(" & String.Join(", ", F.Select(AddressOf Literal)) & ")")) & "]"
        End If
        Return Nombre & "=" & Literal(Valor) & If(Salida, " OUTPUT", "")
    End Function

    Public Shared Function Literal(V As Object) As String
        If V Is Nothing OrElse TypeOf V Is DBNull Then Return "NULL"
        If TypeOf V Is String Then Return "'" & CStr(V).Replace("'", "''") & "'"
        If TypeOf V Is DateTime Then Return "'" & CDate(V).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture) & "'"
        If TypeOf V Is Boolean Then Return If(CBool(V), "1", "0")
        If TypeOf V Is Byte() Then Return "0x" & BitConverter.ToString(CType(V, Byte())).Replace("-", "")
        Return Convert.ToString(V, CultureInfo.InvariantCulture)
    End Function
End Class

Friend Class Lector
    Private ReadOnly D As Byte()
    Public Posicion As Integer

    Public Sub New(Datos As Byte())
        D = Datos
    End Sub

    Public Function Byte1() As Byte
        Posicion += 1
        Return D(Posicion - 1)
    End Function

    Public Function Entero16() As Integer
        Posicion += 2
        Return BitConverter.ToUInt16(D, Posicion - 2)
    End Function

    Public Function Entero32() As Integer
        Posicion += 4
        Return BitConverter.ToInt32(D, Posicion - 4)
    End Function

    Public Function Bytes(N As Integer) As Byte()
        Dim B(N - 1) As Byte
        Buffer.BlockCopy(D, Posicion, B, 0, N)
        Posicion += N
        Return B
    End Function

    Public Function Texto(Caracteres As Integer) As String
        Dim S = Encoding.Unicode.GetString(D, Posicion, Caracteres * 2)
        Posicion += Caracteres * 2
        Return S
    End Function

    ''' <summary>A string of the LOGIN7 record, whose offset and length stand at Lugar.</summary>
    Public Function TextoEn(Lugar As Integer) As String
        Dim Inicio = BitConverter.ToUInt16(D, Lugar)
        Dim Largo = BitConverter.ToUInt16(D, Lugar + 2)
        Return Encoding.Unicode.GetString(D, Inicio, Largo * 2)
    End Function

    Public Sub SaltarEncabezados()
        Dim Total = BitConverter.ToInt32(D, Posicion)
        Posicion += Total
    End Sub

    Public Function LeerParametro() As Parametro
        Dim P As New Parametro
        P.Nombre = Texto(Byte1())
        P.Salida = (Byte1() And 1) = 1
        Dim Inicio = Posicion
        P.Tipo = D(Posicion)
        If P.Tipo = &HF3 Then
            LeerTabla(P)
        Else
            Dim T = LeerTipo()
            Posicion = Inicio
            P.TipoBytes = Bytes(T.Fin - Inicio)
            P.Valor = LeerValor(T)
        End If
        Return P
    End Function

    ''' <summary>TYPE_INFO: the type, its length, precision and scale.</summary>
    Friend Structure InfoTipo
        Public Tipo As Byte
        Public Largo As Integer
        Public Escala As Integer
        Public Fin As Integer
    End Structure

    Private Function LeerTipo() As InfoTipo
        Dim T As New InfoTipo With {.Tipo = Byte1()}
        Select Case T.Tipo
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 'INTN BITN FLTN MONEYN DATETIMN GUID
                T.Largo = Byte1()
            Case &H6A, &H6C 'DECIMALN NUMERICN
                T.Largo = Byte1() : Byte1() : T.Escala = Byte1()
            Case &H29, &H2A, &H2B 'TIMEN DATETIME2N DATETIMEOFFSETN
                T.Escala = Byte1()
            Case &HE7, &HEF, &HA7, &HAF 'NVARCHAR NCHAR VARCHAR CHAR
                ' The five collation bytes are skipped unread, so VARCHAR and CHAR values are
                ' decoded later as code page 1252 whatever collation the client sent, whereas SQL
                ' Server reads them in the code page of that collation.
                T.Largo = Entero16() : Posicion += 5
            Case &HA5, &HAD 'VARBINARY BINARY
                T.Largo = Entero16()
            Case &H23, &H63 'TEXT NTEXT
                T.Largo = Entero32() : Posicion += 5
            Case &H22 'IMAGE
                T.Largo = Entero32()
            Case &HF1 'XML
                If Byte1() <> 0 Then Texto(Byte1()) : Texto(Byte1()) : Texto(Entero16())
                T.Largo = &HFFFF
            Case &H30 : T.Largo = -1
            Case &H34 : T.Largo = -2
            Case &H38 : T.Largo = -4
            Case &H7F : T.Largo = -8
            Case &H32 : T.Largo = -1
            Case &H3E : T.Largo = -8
            Case &H3B : T.Largo = -4
            Case &H28 'DATEN
        End Select
        T.Fin = Posicion
        Return T
    End Function

    Private Function LeerValor(T As InfoTipo) As Object
        Select Case T.Tipo
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD, &HF1
                Dim B As Byte()
                If T.Largo = &HFFFF Then
                    B = LeerPlp()
                Else
                    Dim N = Entero16()
                    If N = &HFFFF Then Return DBNull.Value
                    B = Bytes(N)
                End If
                If B Is Nothing Then Return DBNull.Value
                Select Case T.Tipo
                    Case &HA5, &HAD : Return B
                    Case &HA7, &HAF : Return Encoding.GetEncoding(1252).GetString(B)
                    Case Else : Return Encoding.Unicode.GetString(B)
                End Select
            Case &H23, &H63, &H22
                Dim Ptr = Byte1()
                If Ptr = 0 Then Return DBNull.Value
                Posicion += Ptr + 8
                Dim B = Bytes(Entero32())
                Return If(T.Tipo = &H63, CObj(Encoding.Unicode.GetString(B)), If(T.Tipo = &H23, CObj(Encoding.GetEncoding(1252).GetString(B)), B))
            Case &H30, &H34, &H38, &H7F, &H32, &H3E, &H3B
                Return Numero(T.Tipo, Bytes(-T.Largo))
            Case Else
                Dim N = Byte1()
                If N = 0 Then Return DBNull.Value
                Dim B = Bytes(N)
                Select Case T.Tipo
                    Case &H26 : Return If(N = 1, B(0), If(N = 2, BitConverter.ToInt16(B, 0), If(N = 4, CObj(BitConverter.ToInt32(B, 0)), BitConverter.ToInt64(B, 0))))
                    Case &H68 : Return B(0) <> 0
                    Case &H6D : Return If(N = 4, CDbl(BitConverter.ToSingle(B, 0)), BitConverter.ToDouble(B, 0))
                    Case &H6E
                        If N = 4 Then Return BitConverter.ToInt32(B, 0) / 10000D
                        Return ((CLng(BitConverter.ToInt32(B, 0)) << 32) Or BitConverter.ToUInt32(B, 4)) / 10000D
                    Case &H6F
                        If N = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(B, 0)).AddMinutes(BitConverter.ToUInt16(B, 2))
                        Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(B, 0)).AddMilliseconds(BitConverter.ToUInt32(B, 4) * 10 / 3)
                    Case &H24 : Return New Guid(B)
                    Case &H6A, &H6C
                        Dim Magnitud(15) As Byte
                        Buffer.BlockCopy(B, 1, Magnitud, 0, N - 1)
                        Return New Decimal(BitConverter.ToInt32(Magnitud, 0), BitConverter.ToInt32(Magnitud, 4), BitConverter.ToInt32(Magnitud, 8), B(0) = 0, CByte(T.Escala))
                    Case &H28 : Return New DateTime(1, 1, 1).AddDays(B(0) Or (CInt(B(1)) << 8) Or (CInt(B(2)) << 16))
                    Case &H2A
                        Dim L = N - 3
                        Dim Tiempo As Long = 0
                        For i = L - 1 To 0 Step -1
                            Tiempo = (Tiempo << 8) Or B(i)
                        Next
                        Dim Dias = B(L) Or (CInt(B(L + 1)) << 8) Or (CInt(B(L + 2)) << 16)
                        Return New DateTime(1, 1, 1).AddDays(Dias).AddTicks(Tiempo * CLng(Math.Pow(10, 7 - T.Escala)))
                    ' TIMEN (0x29) and DATETIMEOFFSETN (0x2B) values end here and come back as
                    ' their raw bytes, not as the time or date values that SQL Server would hand
                    ' the procedure.
                    Case Else : Return B
                End Select
        End Select
    End Function

    Private Shared Function Numero(Tipo As Byte, B As Byte()) As Object
        Select Case Tipo
            Case &H30 : Return B(0)
            Case &H34 : Return BitConverter.ToInt16(B, 0)
            Case &H38 : Return BitConverter.ToInt32(B, 0)
            Case &H7F : Return BitConverter.ToInt64(B, 0)
            Case &H32 : Return B(0) <> 0
            Case &H3E : Return BitConverter.ToDouble(B, 0)
            Case Else : Return BitConverter.ToSingle(B, 0)
        End Select
    End Function

    Private Function LeerPlp() As Byte()
        Dim Total = BitConverter.ToUInt64(D, Posicion)
        Posicion += 8
        If Total = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim M As New MemoryStream
        Do
            Dim Trozo = Entero32()
            If Trozo = 0 Then Exit Do
            M.Write(D, Posicion, Trozo)
            Posicion += Trozo
        Loop
        Return M.ToArray()
    End Function

    ''' <summary>A table-valued parameter: its type name, columns and rows.</summary>
    Private Sub LeerTabla(P As Parametro)
        Byte1()
        Texto(Byte1()) : Texto(Byte1())
        Dim NombreTipo = Texto(Byte1())
        Dim Columnas As New List(Of InfoTipo)
        Dim Omitidas As New List(Of Boolean)
        Dim Cuantas = Entero16()
        If Cuantas <> &HFFFF Then
            For i = 1 To Cuantas
                Entero32()
                Dim Banderas = Entero16()
                Columnas.Add(LeerTipo())
                Omitidas.Add((Banderas And &H200) <> 0)
                Texto(Byte1())
            Next
        End If
        Do
            Dim Ficha = Byte1()
            If Ficha = 0 Then Exit Do
            If Ficha = &H10 Then Posicion += Entero16() * 2
            If Ficha = &H11 Then Posicion += Entero16() * 3
        Loop
        P.Filas = New List(Of Object())
        While Byte1() = 1
            Dim Fila As New List(Of Object)
            For i = 0 To Columnas.Count - 1
                If Not Omitidas(i) Then Fila.Add(LeerValor(Columnas(i)))
            Next
            P.Filas.Add(Fila.ToArray())
        End While
        P.Valor = NombreTipo
    End Sub
End Class

Friend Class Escritor
    Private ReadOnly M As New MemoryStream

    Public Function ToArray() As Byte()
        Return M.ToArray()
    End Function

    Public Sub Byte1(B As Integer)
        M.WriteByte(CByte(B))
    End Sub

    Public Sub Bytes(B As Byte())
        M.Write(B, 0, B.Length)
    End Sub

    Public Sub Entero16(V As Integer)
        Bytes(BitConverter.GetBytes(CUShort(V)))
    End Sub

    Public Sub Entero32(V As Integer)
        Bytes(BitConverter.GetBytes(V))
    End Sub

    Public Sub TextoCorto(S As String)
        Byte1(S.Length) : Bytes(Encoding.Unicode.GetBytes(S))
    End Sub

    Public Sub Done(Ficha As Byte, Estado As Integer, Comando As Integer, Filas As Long)
        Byte1(Ficha) : Entero16(Estado) : Entero16(Comando) : Bytes(BitConverter.GetBytes(Filas))
    End Sub

    Public Sub EnvChange(Tipo As Byte, Texto As String, Anterior As String)
        Dim Nuevo = Encoding.Unicode.GetBytes(Texto)
        Dim Viejo = Encoding.Unicode.GetBytes(Anterior)
        Byte1(&HE3) : Entero16(3 + Nuevo.Length + Viejo.Length)
        Byte1(Tipo) : Byte1(Texto.Length) : Bytes(Nuevo) : Byte1(Anterior.Length) : Bytes(Viejo)
    End Sub

    Public Sub EnvChangeBytes(Tipo As Byte, Nuevo As Byte(), Viejo As Byte())
        Byte1(&HE3) : Entero16(3 + Nuevo.Length + Viejo.Length)
        Byte1(Tipo) : Byte1(Nuevo.Length) : Bytes(Nuevo) : Byte1(Viejo.Length) : Bytes(Viejo)
    End Sub

    ''' <summary>COLMETADATA and one ROW for each row of the table.</summary>
    Public Sub Tabla(T As DataTable)
        Byte1(&H81) : Entero16(T.Columns.Count)
        For Each C As DataColumn In T.Columns
            Entero32(0) : Entero16(1)
            Bytes(TipoDeColumna(C.DataType))
            TextoCorto(C.ColumnName)
        Next
        For Each R As DataRow In T.Rows
            Byte1(&HD1)
            For Each C As DataColumn In T.Columns
                Valor(TipoDeColumna(C.DataType), R(C))
            Next
        Next
    End Sub

    Private Shared Function TipoDeColumna(T As Type) As Byte()
        Select Case Type.GetTypeCode(T)
            Case TypeCode.Boolean : Return {&H68, 1}
            ' Byte and Int16 columns are widened to a 4-byte INTN here, where SQL Server describes
            ' tinyint and smallint columns with lengths 1 and 2, so the client reads such a column
            ' as Int32.
            Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32 : Return {&H26, 4}
            Case TypeCode.Int64 : Return {&H26, 8}
            Case TypeCode.Double, TypeCode.Single : Return {&H6D, 8}
            ' Every decimal column is described as DECIMAL(38,6), so Valor rounds each value to
            ' six places (1.2345678 goes out as 1.234568), whereas SQL Server sends each column's
            ' own precision and scale.
            Case TypeCode.Decimal : Return {&H6A, 17, 38, 6}
            Case TypeCode.DateTime : Return {&H6F, 8}
        End Select
        If T Is GetType(Byte()) Then Return {&HA5, &H40, &H1F}
        Return New Byte() {&HE7, &H40, &H1F}.Concat(ServidorTds.Colacion).ToArray()
    End Function

    ''' <summary>A value in the encoding of the TYPE_INFO given; Nothing or DBNull is NULL.</summary>
    Public Sub Valor(Tipo As Byte(), V As Object)
        Dim Nulo = V Is Nothing OrElse TypeOf V Is DBNull
        Select Case Tipo(0)
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD
                Dim Plp = BitConverter.ToUInt16(Tipo, 1) = &HFFFF
                Dim B As Byte() = Nothing
                If Not Nulo Then
                    B = If(TypeOf V Is Byte(), CType(V, Byte()), If(Tipo(0) = &HA7 OrElse Tipo(0) = &HAF, Encoding.GetEncoding(1252), Encoding.Unicode).GetBytes(Convert.ToString(V, CultureInfo.InvariantCulture)))
                End If
                If Plp Then
                    If Nulo Then Bytes(BitConverter.GetBytes(&HFFFFFFFFFFFFFFFFUL)) : Return
                    Bytes(BitConverter.GetBytes(CULng(B.Length)))
                    If B.Length > 0 Then Entero32(B.Length) : Bytes(B)
                    Entero32(0)
                ElseIf Nulo Then
                    Entero16(&HFFFF)
                Else
                    Entero16(B.Length) : Bytes(B)
                End If
            Case &H26
                If Nulo Then Byte1(0) : Return
                Dim N = Tipo(1)
                Byte1(N)
                Select Case N
                    Case 1 : Byte1(Convert.ToByte(V))
                    Case 2 : Bytes(BitConverter.GetBytes(Convert.ToInt16(V)))
                    Case 4 : Bytes(BitConverter.GetBytes(Convert.ToInt32(V)))
                    Case Else : Bytes(BitConverter.GetBytes(Convert.ToInt64(V)))
                End Select
            Case &H68
                If Nulo Then Byte1(0) : Return
                Byte1(1) : Byte1(If(Convert.ToBoolean(V), 1, 0))
            Case &H6D
                If Nulo Then Byte1(0) : Return
                If Tipo(1) = 4 Then Byte1(4) : Bytes(BitConverter.GetBytes(Convert.ToSingle(V))) : Return
                Byte1(8) : Bytes(BitConverter.GetBytes(Convert.ToDouble(V)))
            Case &H6F
                If Nulo Then Byte1(0) : Return
                Dim F = Convert.ToDateTime(V)
                Dim Base As New DateTime(1900, 1, 1)
                Byte1(8) : Entero32(CInt((F.Date - Base).TotalDays)) : Entero32(CInt(F.TimeOfDay.TotalMilliseconds * 3 / 10))
            Case &H6A, &H6C
                If Nulo Then Byte1(0) : Return
                Dim Escala = Tipo(3)
                Dim D = Math.Round(Convert.ToDecimal(V), Escala)
                Dim Partes = Decimal.GetBits(Decimal.Truncate(Math.Abs(D) * CDec(Math.Pow(10, Escala))))
                Byte1(17) : Byte1(If(D < 0, 0, 1))
                Entero32(Partes(0)) : Entero32(Partes(1)) : Entero32(Partes(2)) : Entero32(0)
            Case &H6E
                If Nulo Then Byte1(0) : Return
                Dim L = CLng(Convert.ToDecimal(V) * 10000D)
                If Tipo(1) = 4 Then Byte1(4) : Entero32(CInt(L)) : Return
                Byte1(8) : Entero32(CInt(L >> 32)) : Bytes(BitConverter.GetBytes(CUInt(L And &HFFFFFFFFL)))
            Case Else
                'Other types go back as NULL.
                If Tipo(0) = &HF1 Then Bytes(BitConverter.GetBytes(&HFFFFFFFFFFFFFFFFUL)) Else Byte1(0)
        End Select
    End Sub

    ''' <summary>RETURNVALUE of an output parameter, in the type that the client declared.</summary>
    Public Sub ValorRetorno(Ordinal As Integer, P As Parametro, V As Object)
        Byte1(&HAC) : Entero16(Ordinal) : TextoCorto(P.Nombre) : Byte1(1)
        Entero32(0) : Entero16(0)
        Bytes(P.TipoBytes)
        Valor(P.TipoBytes, V)
    End Sub
End Class
