' Stand-in for the SQL Server host of torreVio (not SQL Server): a small TDS listener on this machine
' that Mono's System.Data.SqlClient connects to with an ordinary connection string. It takes
' pre-login (no encryption), login (with MARS or without), SQL batches, remote procedure calls (stored procedures and
' sp_executesql, with table-valued parameters), transaction requests and attention; it records each
' statement and call with its parameters, one line each, and answers each one plainly: one empty
' result set, or the rows and output values that whoever runs it handed in for that procedure or
' table name, or for a piece of the statement or call. It holds no data of its own.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Threading

Public Class ServidorTds

    Private ReadOnly Escucha As TcpListener
    Private ReadOnly Respuestas As New Dictionary(Of String, Respuesta)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Lineas As New List(Of String)
    Private Hilo As Thread
    Private Activo As Boolean
    Private SiguienteTransaccion As Long

    ''' <summary>Where each recorded line is also written (standard output unless set).</summary>
    Public Property Salida As TextWriter = Console.Out

    ''' <summary>What to answer for one procedure or table: result sets, output values, return status.</summary>
    Public Class Respuesta
        Public ReadOnly Tablas As New List(Of DataTable)
        Public ReadOnly ValoresSalida As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Public Retorno As Integer
    End Class

    Public Sub New(Optional Puerto As Integer = 0)
        Escucha = New TcpListener(IPAddress.Loopback, Puerto)
    End Sub

    Public ReadOnly Property Puerto As Integer
        Get
            Return CType(Escucha.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    ''' <summary>The lines recorded so far.</summary>
    Public Function Registro() As List(Of String)
        SyncLock Lineas
            Return New List(Of String)(Lineas)
        End SyncLock
    End Function

    Public Sub LimpiarRegistro()
        SyncLock Lineas
            Lineas.Clear()
        End SyncLock
    End Sub

    ''' <summary>The key of a name: a procedure or table name simplified; a piece of a statement
    ''' (any other text) as it is.</summary>
    Private Shared Function Clave(Nombre As String) As String
        Return If(EsNombre(Nombre), NombreSimple(Nombre), Nombre)
    End Function

    Private Shared Function EsNombre(Nombre As String) As Boolean
        Return Regex.IsMatch(Nombre, "^[\w\.\[\]#@]+$")
    End Function

    Private Function ObtenRespuesta(Nombre As String) As Respuesta
        SyncLock Respuestas
            Dim R As Respuesta = Nothing
            If Not Respuestas.TryGetValue(Nombre, R) Then
                R = New Respuesta
                Respuestas(Nombre) = R
            End If
            Return R
        End SyncLock
    End Function

    ''' <summary>Hands in the result sets to answer for a procedure or table name, or for the
    ''' statements and calls that hold a piece of text (see BuscarPieza).</summary>
    Public Sub Responder(Nombre As String, ParamArray Tablas() As DataTable)
        Dim R = ObtenRespuesta(Clave(Nombre))
        SyncLock Respuestas
            R.Tablas.Clear()
            R.Tablas.AddRange(Tablas)
        End SyncLock
    End Sub

    ''' <summary>Hands in the value of an output parameter of a procedure.</summary>
    Public Sub ResponderSalida(Nombre As String, Parametro As String, Valor As Object)
        Dim R = ObtenRespuesta(Clave(Nombre))
        SyncLock Respuestas
            R.ValoresSalida(Parametro) = Valor
        End SyncLock
    End Sub

    Public Sub OlvidarRespuestas()
        SyncLock Respuestas
            Respuestas.Clear()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Reads the host's data from a JSON file: { "name": { "filas": [ {col: value, ...} ],
    ''' "resultados": [ [rows], [rows] ], "salida": { "@Param": value }, "retorno": 0 } }.
    ''' A name that is no procedure or table name is a piece of a statement or call (see
    ''' BuscarPieza); a value { "base64": "..." } is binary.
    ''' </summary>
    Public Sub CargarDatos(Archivo As String)
        ' A number with a decimal point is read as SQL Server gives money and decimal columns.
        Dim Raiz = Newtonsoft.Json.Linq.JObject.Load(New Newtonsoft.Json.JsonTextReader(New StringReader(File.ReadAllText(Archivo))) With {.FloatParseHandling = Newtonsoft.Json.FloatParseHandling.Decimal})
        For Each Entrada In Raiz.Properties()
            ' An entry whose value is text is a note for the reader.
            If Entrada.Value.Type = Newtonsoft.Json.Linq.JTokenType.String Then Continue For
            Dim Cuerpo = CType(Entrada.Value, Newtonsoft.Json.Linq.JObject)
            Dim Conjuntos As New List(Of Newtonsoft.Json.Linq.JArray)
            If Cuerpo("filas") IsNot Nothing Then Conjuntos.Add(CType(Cuerpo("filas"), Newtonsoft.Json.Linq.JArray))
            If Cuerpo("resultados") IsNot Nothing Then
                For Each C In CType(Cuerpo("resultados"), Newtonsoft.Json.Linq.JArray)
                    Conjuntos.Add(CType(C, Newtonsoft.Json.Linq.JArray))
                Next
            End If
            Responder(Entrada.Name, Conjuntos.Select(AddressOf TablaDeJson).ToArray())
            Dim Sal = TryCast(Cuerpo("salida"), Newtonsoft.Json.Linq.JObject)
            If Sal IsNot Nothing Then
                For Each P In Sal.Properties()
                    ResponderSalida(Entrada.Name, P.Name, ValorDeJson(P.Value))
                Next
            End If
            If Cuerpo("retorno") IsNot Nothing Then ObtenRespuesta(Clave(Entrada.Name)).Retorno = CInt(Cuerpo("retorno"))
        Next
    End Sub

    Private Shared Function TablaDeJson(Filas As Newtonsoft.Json.Linq.JArray) As DataTable
        Dim T As New DataTable
        For Each Fila As Newtonsoft.Json.Linq.JObject In Filas
            For Each P In Fila.Properties()
                If Not T.Columns.Contains(P.Name) Then
                    Dim V = ValorDeJson(P.Value)
                    T.Columns.Add(P.Name, If(V Is Nothing, GetType(String), If(TypeOf V Is Long, GetType(Integer), V.GetType())))
                End If
            Next
        Next
        For Each Fila As Newtonsoft.Json.Linq.JObject In Filas
            Dim R = T.NewRow()
            For Each P In Fila.Properties()
                Dim V = ValorDeJson(P.Value)
                R(P.Name) = If(V Is Nothing, DBNull.Value, V)
            Next
            T.Rows.Add(R)
        Next
        Return T
    End Function

    ''' <summary>A JSON value as the host answers it: { "base64": "..." } as bytes.</summary>
    Private Shared Function ValorDeJson(V As Newtonsoft.Json.Linq.JToken) As Object
        Dim Binario = TryCast(V, Newtonsoft.Json.Linq.JObject)
        If Binario IsNot Nothing Then Return Convert.FromBase64String(CStr(Binario("base64")))
        Return CType(V, Newtonsoft.Json.Linq.JValue).Value
    End Function

    Public Sub Iniciar()
        Escucha.Start()
        Activo = True
        Hilo = New Thread(AddressOf Aceptar) With {.IsBackground = True, .Name = "ServidorTds"}
        Hilo.Start()
    End Sub

    Public Sub Detener()
        Activo = False
        Escucha.Stop()
    End Sub

    Private Sub Aceptar()
        While Activo
            Dim Cliente As TcpClient
            Try
                Cliente = Escucha.AcceptTcpClient()
            Catch ex As Exception
                Return
            End Try
            Dim H As New Thread(Sub() Atender(Cliente)) With {.IsBackground = True}
            H.Start()
        End While
    End Sub

    Private Sub Anotar(Linea As String)
        SyncLock Lineas
            Lineas.Add(Linea)
        End SyncLock
        Dim S = Salida
        If S IsNot Nothing Then
            SyncLock S
                S.WriteLine(Linea)
                S.Flush()
            End SyncLock
        End If
    End Sub

#Region "Paquetes"

    Private Const TipoLote As Byte = &H1
    Private Const TipoRpc As Byte = &H3
    Private Const TipoRespuesta As Byte = &H4
    Private Const TipoAtencion As Byte = &H6
    Private Const TipoTransaccion As Byte = &HE
    Private Const TipoLogin As Byte = &H10
    Private Const TipoPreLogin As Byte = &H12
    Private Const TamanoPaquete As Integer = 4096

    ''' <summary>Reads one whole message (all its packets); Nothing when the client has gone.</summary>
    Private Shared Function LeerMensaje(Flujo As Stream, ByRef Tipo As Byte) As Byte()
        Dim Datos As New MemoryStream
        Dim Encabezado(7) As Byte
        Do
            If Not LeerExacto(Flujo, Encabezado, 8) Then Return Nothing
            Tipo = Encabezado(0)
            Dim Largo = (CInt(Encabezado(2)) << 8) Or Encabezado(3)
            Dim Cuerpo(Largo - 9) As Byte
            If Not LeerExacto(Flujo, Cuerpo, Largo - 8) Then Return Nothing
            Datos.Write(Cuerpo, 0, Largo - 8)
            If (Encabezado(1) And 1) = 1 Then Exit Do
        Loop
        Return Datos.ToArray()
    End Function

    Private Shared Function LeerExacto(Flujo As Stream, Buffer As Byte(), Cuantos As Integer) As Boolean
        Dim Leidos = 0
        While Leidos < Cuantos
            Dim N = Flujo.Read(Buffer, Leidos, Cuantos - Leidos)
            If N <= 0 Then Return False
            Leidos += N
        End While
        Return True
    End Function

    Private Shared Sub EnviarMensaje(Flujo As Stream, Datos As Byte())
        For Each Paquete In Paquetes(Datos)
            Flujo.Write(Paquete, 0, Paquete.Length)
        Next
        Flujo.Flush()
    End Sub

    ''' <summary>A response message cut into TDS packets of at most the negotiated size.</summary>
    Private Shared Iterator Function Paquetes(Datos As Byte()) As IEnumerable(Of Byte())
        Dim Pos = 0
        Dim Id As Byte = 1
        Do
            Dim Parte = Math.Min(TamanoPaquete - 8, Datos.Length - Pos)
            Dim Paquete(Parte + 7) As Byte
            Paquete(0) = TipoRespuesta
            Paquete(1) = CByte(If(Pos + Parte >= Datos.Length, 1, 0))
            Paquete(2) = CByte((Parte + 8) >> 8)
            Paquete(3) = CByte((Parte + 8) And &HFF)
            Paquete(6) = Id
            Buffer.BlockCopy(Datos, Pos, Paquete, 8, Parte)
            Yield Paquete
            Pos += Parte
            Id = CByte((Id + 1) Mod 256)
        Loop While Pos < Datos.Length
    End Function

#End Region

#Region "Sesion"

    Private Sub Atender(Cliente As TcpClient)
        Using Cliente
            Dim Flujo = Cliente.GetStream()
            Dim Conexion As New EstadoConexion
            Try
                Dim Tipo As Byte
                Dim Datos = LeerMensaje(Flujo, Tipo)
                If Datos Is Nothing Then Return
                If Tipo = TipoPreLogin Then
                    Dim Mars = PideMars(Datos)
                    EnviarMensaje(Flujo, RespuestaPreLogin(Mars))
                    Datos = LeerMensaje(Flujo, Tipo)
                    If Mars AndAlso Datos IsNot Nothing Then
                        'The client turns MARS on once its login is answered.
                        EnviarMensaje(Flujo, Procesar(Tipo, Datos, Conexion))
                        AtenderMars(Flujo, Conexion)
                        Return
                    End If
                End If
                While Datos IsNot Nothing
                    EnviarMensaje(Flujo, Procesar(Tipo, Datos, Conexion))
                    Datos = LeerMensaje(Flujo, Tipo)
                End While
            Catch ex As IOException
            Catch ex As ObjectDisposedException
            End Try
        End Using
    End Sub

    ''' <summary>What one connection keeps between requests: its open transaction.</summary>
    Private Class EstadoConexion
        Public Transaccion As Long
    End Class

    ''' <summary>The answer to one request message.</summary>
    Private Function Procesar(Tipo As Byte, Datos As Byte(), Conexion As EstadoConexion) As Byte()
        Dim R As New Escritor
        Select Case Tipo
            Case TipoLogin
                ResponderLogin(Datos, R)
            Case TipoLote
                Dim Lector As New Lector(Datos)
                Lector.SaltarEncabezados()
                Dim Texto = Lector.Texto((Datos.Length - Lector.Posicion) \ 2)
                Anotar("SQL " & Texto.Trim())
                Dim Resp = BuscarTabla(Texto)
                EscribirResultados(R, Resp, False)
                R.Done(&HFD, 0, 0, 0)
            Case TipoRpc
                AtenderRpc(Datos, R)
            Case TipoTransaccion
                SyncLock Conexion
                    Conexion.Transaccion = AtenderTransaccion(Datos, R, Conexion.Transaccion)
                End SyncLock
            Case TipoAtencion
                Anotar("ATTENTION")
                R.Done(&HFD, &H20, 0, 0)
            Case Else
                Anotar("UNKNOWN message type " & Tipo)
                R.Done(&HFD, 0, 0, 0)
        End Select
        Return R.ToArray()
    End Function

    ''' <summary>Whether the client's PRELOGIN asks for MARS (option 4 set to 1).</summary>
    Private Shared Function PideMars(Datos As Byte()) As Boolean
        Dim i = 0
        While i + 4 < Datos.Length AndAlso Datos(i) <> &HFF
            If Datos(i) = 4 Then
                Dim Pos = (CInt(Datos(i + 1)) << 8) Or Datos(i + 2)
                Return Pos < Datos.Length AndAlso Datos(Pos) = 1
            End If
            i += 5
        End While
        Return False
    End Function

#Region "MARS"

    'Session Multiplex Protocol: each MARS session's TDS packets travel in SMP DATA packets.
    Private Const SmpAck As Byte = &H2
    Private Const SmpFin As Byte = &H4
    Private Const SmpDatos As Byte = &H8

    Private Class SesionMars
        Public Recibido As Integer
        Public Enviado As Integer
        Public ReadOnly Mensaje As New MemoryStream
    End Class

    Private Sub AtenderMars(Flujo As Stream, Conexion As EstadoConexion)
        Dim Sesiones As New Dictionary(Of Integer, SesionMars)
        Dim Encabezado(15) As Byte
        While LeerExacto(Flujo, Encabezado, 16)
            Dim Banderas = Encabezado(1)
            Dim Id As Integer = BitConverter.ToUInt16(Encabezado, 2)
            Dim Largo = BitConverter.ToInt32(Encabezado, 4)
            Dim Cuerpo(Math.Max(Largo - 17, 0)) As Byte
            If Largo > 16 AndAlso Not LeerExacto(Flujo, Cuerpo, Largo - 16) Then Return
            Dim Sesion As SesionMars = Nothing
            If Not Sesiones.TryGetValue(Id, Sesion) Then
                Sesion = New SesionMars
                Sesiones(Id) = Sesion
            End If
            If (Banderas And SmpFin) <> 0 Then
                Sesiones.Remove(Id)
                Continue While
            End If
            If (Banderas And SmpDatos) = 0 Then Continue While
            Sesion.Recibido = BitConverter.ToInt32(Encabezado, 8)
            EnviarSmp(Flujo, SmpAck, Id, Sesion, Nothing)
            Sesion.Mensaje.Write(Cuerpo, 8, Largo - 24)
            If (Cuerpo(1) And 1) = 0 Then Continue While
            Dim Datos = Sesion.Mensaje.ToArray()
            Sesion.Mensaje.SetLength(0)
            For Each Paquete In Paquetes(Procesar(Cuerpo(0), Datos, Conexion))
                Sesion.Enviado += 1
                EnviarSmp(Flujo, SmpDatos, Id, Sesion, Paquete)
            Next
        End While
    End Sub

    Private Shared Sub EnviarSmp(Flujo As Stream, Banderas As Byte, Id As Integer, Sesion As SesionMars, Datos As Byte())
        Dim Largo = 16 + If(Datos Is Nothing, 0, Datos.Length)
        Dim P(Largo - 1) As Byte
        P(0) = &H53 : P(1) = Banderas
        BitConverter.GetBytes(CUShort(Id)).CopyTo(P, 2)
        BitConverter.GetBytes(Largo).CopyTo(P, 4)
        BitConverter.GetBytes(Sesion.Enviado).CopyTo(P, 8)
        BitConverter.GetBytes(Sesion.Recibido + 1000).CopyTo(P, 12)
        If Datos IsNot Nothing Then Datos.CopyTo(P, 16)
        Flujo.Write(P, 0, P.Length)
        Flujo.Flush()
    End Sub

#End Region

    Private Shared Function RespuestaPreLogin(Mars As Boolean) As Byte()
        'VERSION (6 bytes), ENCRYPTION = not supported, INSTOPT, THREADID, MARS as the client asked.
        Dim Opciones As Byte()() = {New Byte() {15, 0, 0, 0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0, 0, 0, 0}, New Byte() {CByte(If(Mars, 1, 0))}}
        Dim Inicio = Opciones.Length * 5 + 1
        Dim M As New MemoryStream
        Dim Pos = Inicio
        For i = 0 To Opciones.Length - 1
            M.WriteByte(CByte(i))
            M.WriteByte(CByte(Pos >> 8)) : M.WriteByte(CByte(Pos And &HFF))
            M.WriteByte(0) : M.WriteByte(CByte(Opciones(i).Length))
            Pos += Opciones(i).Length
        Next
        M.WriteByte(&HFF)
        For Each O In Opciones
            M.Write(O, 0, O.Length)
        Next
        Return M.ToArray()
    End Function

    Private Sub ResponderLogin(Datos As Byte(), R As Escritor)
        Dim L As New Lector(Datos)
        Dim Usuario = L.TextoEn(40)
        Dim Base = L.TextoEn(68)
        Anotar("LOGIN " & Usuario & If(Base <> "", " database " & Base, ""))
        R.EnvChange(1, Texto:=If(Base = "", "master", Base), Anterior:="master")
        R.EnvChangeBytes(7, Colacion, New Byte() {})
        R.EnvChange(4, Texto:=TamanoPaquete.ToString(), Anterior:=TamanoPaquete.ToString())
        'LOGINACK: interface, TDS 7.4, program name, program version.
        Dim Nombre = Encoding.Unicode.GetBytes("SqlServerHost")
        R.Byte1(&HAD)
        R.Entero16(1 + 4 + 1 + Nombre.Length + 4)
        R.Byte1(1)
        R.Bytes(New Byte() {&H74, 0, 0, 4})
        R.Byte1(CByte(Nombre.Length \ 2)) : R.Bytes(Nombre)
        R.Bytes(New Byte() {15, 0, 0, 0})
        If (Datos(27) And &H10) <> 0 Then R.Byte1(&HAE) : R.Byte1(&HFF)
        R.Done(&HFD, 0, 0, 0)
    End Sub

    Private Function AtenderTransaccion(Datos As Byte(), R As Escritor, Actual As Long) As Long
        Dim L As New Lector(Datos)
        L.SaltarEncabezados()
        Dim Solicitud = L.Entero16()
        Select Case Solicitud
            Case 5
                Anotar("BEGIN TRANSACTION")
                Dim Nueva = Interlocked.Increment(SiguienteTransaccion)
                R.EnvChangeBytes(8, BitConverter.GetBytes(Nueva), New Byte() {})
                R.Done(&HFD, 0, 0, 0)
                Return Nueva
            Case 7, 8
                Anotar(If(Solicitud = 7, "COMMIT TRANSACTION", "ROLLBACK TRANSACTION"))
                R.EnvChangeBytes(CByte(If(Solicitud = 7, 9, 10)), New Byte() {}, BitConverter.GetBytes(Actual))
                R.Done(&HFD, 0, 0, 0)
                Return 0
            Case Else
                Anotar("TRANSACTION request " & Solicitud)
                R.Done(&HFD, 0, 0, 0)
                Return Actual
        End Select
    End Function

    Private Sub AtenderRpc(Datos As Byte(), R As Escritor)
        Dim L As New Lector(Datos)
        L.SaltarEncabezados()
        Do While L.Posicion < Datos.Length
            Dim Nombre As String
            Dim Largo = L.Entero16()
            If Largo = &HFFFF Then
                Dim Id = L.Entero16()
                Nombre = If(Id = 10, "sp_executesql", "sp#" & Id)
            Else
                Nombre = L.Texto(Largo)
            End If
            L.Entero16() 'option flags
            Dim Parametros As New List(Of Parametro)
            While L.Posicion < Datos.Length AndAlso Datos(L.Posicion) <> &HFF AndAlso Datos(L.Posicion) <> &H80
                Parametros.Add(L.LeerParametro())
            End While
            If L.Posicion < Datos.Length Then L.Posicion += 1
            Dim Resp As Respuesta
            Dim Llamada = String.Join(", ", Parametros.Where(Function(P) Not (Nombre = "sp_executesql" AndAlso (P.Nombre = "@stmt" OrElse P.Nombre = "@params" OrElse P.Nombre = ""))).Select(Function(P) P.Describir()))
            If Nombre = "sp_executesql" AndAlso Parametros.Count > 0 Then
                Dim Texto = Convert.ToString(Parametros(0).Valor)
                Anotar("SQL " & Texto.Trim() & If(Llamada = "", "", " | " & Llamada))
                Resp = BuscarTabla(Texto & If(Llamada = "", "", " | " & Llamada))
            Else
                Anotar("RPC " & Nombre & If(Llamada = "", "", " " & Llamada))
                Resp = If(Parametros.Select(Function(P) BuscarPieza(NombreSimple(Nombre) & " " & P.Describir())).FirstOrDefault(Function(Pieza) Pieza IsNot Nothing), BuscarRespuesta(NombreSimple(Nombre)))
            End If
            EscribirResultados(R, Resp, True)
            R.Byte1(&H79) : R.Entero32(If(Resp Is Nothing, 0, Resp.Retorno))
            For i = 0 To Parametros.Count - 1
                Dim P = Parametros(i)
                If Not P.Salida Then Continue For
                Dim Valor As Object = Nothing
                If Resp IsNot Nothing Then Resp.ValoresSalida.TryGetValue(P.Nombre, Valor)
                R.ValorRetorno(i, P, Valor)
            Next
            R.Done(&HFE, 0, &HE0, 0)
        Loop
    End Sub

    Private Function BuscarRespuesta(Nombre As String) As Respuesta
        SyncLock Respuestas
            Dim R As Respuesta = Nothing
            Respuestas.TryGetValue(Nombre, R)
            Return R
        End SyncLock
    End Function

    ''' <summary>The answer handed in for the longest piece that the statement holds (as recorded,
    ''' with its parameters' values), else for the first table that it reads, if any.</summary>
    Private Function BuscarTabla(Texto As String) As Respuesta
        Dim Pieza = BuscarPieza(Texto)
        If Pieza IsNot Nothing Then Return Pieza
        For Each M As Match In Regex.Matches(Texto, "\b(?:FROM|JOIN|EXEC(?:UTE)?|INTO|UPDATE)\s+([\[\]\w\.#@]+)", RegexOptions.IgnoreCase)
            Dim R = BuscarRespuesta(NombreSimple(M.Groups(1).Value))
            If R IsNot Nothing Then Return R
        Next
        Return Nothing
    End Function

    ''' <summary>The answer handed in for the longest piece of text that a statement holds, or a call
    ''' (the procedure's name, a space and one of its parameters as recorded), if any.</summary>
    Private Function BuscarPieza(Texto As String) As Respuesta
        Dim Piezas As List(Of String)
        SyncLock Respuestas
            Piezas = Respuestas.Keys.Where(Function(K) Not EsNombre(K) AndAlso Texto.IndexOf(K, StringComparison.OrdinalIgnoreCase) >= 0).ToList()
        End SyncLock
        Return If(Piezas.Count > 0, BuscarRespuesta(Piezas.OrderByDescending(Function(K) K.Length).First()), Nothing)
    End Function

    ''' <summary>A procedure or table name without brackets, database or schema.</summary>
    Public Shared Function NombreSimple(Nombre As String) As String
        Dim N = Nombre.Replace("[", "").Replace("]", "").Trim()
        Dim Punto = N.LastIndexOf("."c)
        Return If(Punto >= 0, N.Substring(Punto + 1), N)
    End Function

    Private Shared Sub EscribirResultados(R As Escritor, Resp As Respuesta, EnProcedimiento As Boolean)
        Dim Tablas As IEnumerable(Of DataTable) = If(Resp IsNot Nothing AndAlso Resp.Tablas.Count > 0, Resp.Tablas, Nothing)
        If Tablas Is Nothing Then
            Dim Vacia As New DataTable
            Vacia.Columns.Add("", GetType(String))
            Tablas = {Vacia}
        End If
        For Each T In Tablas
            R.Tabla(T)
            R.Done(CByte(If(EnProcedimiento, &HFF, &HFD)), &H11, &HC1, T.Rows.Count)
        Next
    End Sub

#End Region

    'Latin1_General_CI_AS
    Friend Shared ReadOnly Colacion As Byte() = {&H9, &H4, &HD0, &H0, &H34}

End Class
