' Stand-in for the PAC (the stamping service that ComercioDigitalCFDIv4 calls) and for the SAT's CFDI
' status service (ConsultaCFDIService, operation Consulta): a plain HTTP service on this machine, not
' either of them. It answers the requests the program sends, worked out from the code that sends them:
'   POST .../timbre4/timbrarV5   (headers usrws, pwdws, tipo, email; body the sealed CFDI) stamps it:
'        a TimbreFiscalDigital 1.1 with a new UUID, the time, the CFDI's own Sello as SelloCFD, and
'        this stand-in's certificate number and seal (a SHA-256 hash of the stamp's original chain,
'        not a SAT key). tipo TIMBRE answers the stamp alone, any other tipo the whole CFDI with the
'        stamp in its Complemento. Answer headers: codigo, uuid, saldo, errmsg.
'   POST .../cancela4/cancelarUuid  (body KEY=value lines) cancels a UUID it stamped; answers a receipt
'        (Acuse with Folios/UUID/EstatusUUID and a Signature) and header codigo; an unknown UUID is
'        refused with 205, a UUID of another issuer with 203.
'   GET  .../x3/saldo?usr=&pwd=, POST .../x3/getUuid?usr=&pwd= (body a CFDI), POST .../x3/getTodo
'        (body KEY=value lines, ARCH=XML|XMLTimbre|ACUSE): balance, UUID of a CFDI, stored files.
'   POST a SOAP envelope with Consulta/expresionImpresa (?re=&rr=&tt=&id=): answers ConsultaResult
'        with CodigoEstatus, Estado (Vigente, Cancelado, No Encontrado), EsCancelable,
'        EstatusCancelacion and ValidacionEFOS from what it stamped and cancelled.
' It stands in too for the report server's page that the program opens in the browser:
'   GET  .../DWH/Reportes.aspx?Id=&sMT=  answers a plain HTML page naming the report (Id) and the
'        movement (sMT) it was asked for.
' The seals of the CFDIs it receives are not verified. Each request is recorded, one line each, on
' standard output.
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Threading
Imports System.Xml

Public Class ServicioPac

    Private Shared ReadOnly NsTfd As XNamespace = "http://www.sat.gob.mx/TimbreFiscalDigital"
    Private Shared ReadOnly NsXsi As XNamespace = "http://www.w3.org/2001/XMLSchema-instance"
    Private Shared ReadOnly NsSoap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Shared ReadOnly NsTempuri As XNamespace = "http://tempuri.org/"
    Private Shared ReadOnly NsConsulta As XNamespace = "http://schemas.datacontract.org/2004/07/Sat.Cfdi.Negocio.ConsultaCfdi.Servicio"
    Private Shared ReadOnly Utf8 As New UTF8Encoding(False)

    Private ReadOnly Escucha As New HttpListener
    Private Hilo As Thread
    Private Activo As Boolean

    Public ReadOnly Property Puerto As Integer
    Public ReadOnly Property Comprobantes As Comprobantes

    ''' <summary>RFC of the certifying provider written in each stamp (RfcProvCertif).</summary>
    Public Property RfcProveedor As String = "AAA010101AAA"
    ''' <summary>Certificate number of this stand-in written in each stamp (NoCertificadoSAT).</summary>
    Public Property NoCertificado As String = "00000000000000000001"

    ''' <summary>Where each recorded line is written (standard output unless set).</summary>
    Public Property Salida As TextWriter = Console.Out

    ''' <param name="Puerto">0 takes a free port of this machine.</param>
    ''' <param name="Archivo">File that keeps what was stamped and cancelled; Nothing keeps it in memory only.</param>
    Public Sub New(Optional Puerto As Integer = 0, Optional Archivo As String = Nothing)
        If Puerto = 0 Then
            Dim Libre As New TcpListener(IPAddress.Loopback, 0)
            Libre.Start()
            Puerto = CType(Libre.LocalEndpoint, IPEndPoint).Port
            Libre.Stop()
        End If
        Me.Puerto = Puerto
        Comprobantes = New Comprobantes(Archivo)
        Escucha.Prefixes.Add("http://127.0.0.1:" & Puerto & "/")
        Escucha.Prefixes.Add("http://localhost:" & Puerto & "/")
    End Sub

    Public Sub Iniciar()
        Escucha.Start()
        Activo = True
        Hilo = New Thread(AddressOf Atender) With {.IsBackground = True}
        Hilo.Start()
    End Sub

    Public Sub Detener()
        Activo = False
        Escucha.Close()
    End Sub

    Private Sub Atender()
        While Activo
            Dim Contexto As HttpListenerContext
            Try
                Contexto = Escucha.GetContext()
            Catch When Not Activo
                Exit While
            End Try
            ThreadPool.QueueUserWorkItem(Sub(o) Responder(Contexto))
        End While
    End Sub

    ''' <summary>One answer: status 200, a body and the headers the caller reads.</summary>
    Private Class Respuesta
        Public Cuerpo As String = ""
        Public Tipo As String = "text/plain; charset=utf-8"
        Public ReadOnly Encabezados As New List(Of KeyValuePair(Of String, String))
        Public Estado As Integer = 200
        Public Sub Encabezado(Nombre As String, Valor As String)
            Encabezados.Add(New KeyValuePair(Of String, String)(Nombre, Valor))
        End Sub
    End Class

    Private Sub Responder(Contexto As HttpListenerContext)
        Dim Peticion = Contexto.Request
        Dim Linea As New StringBuilder
        Linea.Append(Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)).Append(" ").
              Append(Peticion.HttpMethod).Append(" ").Append(Peticion.Url.AbsolutePath)
        Dim R As Respuesta
        Try
            Dim Cuerpo As String
            Using Lector As New StreamReader(Peticion.InputStream, Utf8)
                Cuerpo = Lector.ReadToEnd()
            End Using
            Dim Ruta = Peticion.Url.AbsolutePath.ToLowerInvariant()
            SyncLock Comprobantes
                If Ruta.EndsWith("/timbrarv5") AndAlso Peticion.HttpMethod = "POST" Then
                    R = Timbrar(Peticion.Headers, Cuerpo, Linea)
                ElseIf Ruta.EndsWith("/cancelaruuid") AndAlso Peticion.HttpMethod = "POST" Then
                    R = Cancelar(Campos(Cuerpo), Linea)
                ElseIf Ruta.EndsWith("/x3/saldo") Then
                    R = DaSaldo(Peticion.QueryString, Linea)
                ElseIf Ruta.EndsWith("/x3/getuuid") AndAlso Peticion.HttpMethod = "POST" Then
                    R = DaUuid(Peticion.QueryString, Cuerpo, Linea)
                ElseIf Ruta.EndsWith("/x3/gettodo") AndAlso Peticion.HttpMethod = "POST" Then
                    R = DaArchivo(Campos(Cuerpo), Linea)
                ElseIf Peticion.HttpMethod = "POST" AndAlso Cuerpo.Contains("expresionImpresa") Then
                    R = ConsultaSat(Cuerpo, Linea)
                ElseIf Ruta.EndsWith("/dwh/reportes.aspx") Then
                    R = Reporte(Peticion.QueryString, Linea)
                Else
                    R = New Respuesta With {.Estado = 404, .Cuerpo = "404 La pagina del servicio web no esta disponible"}
                    Linea.Append(" -> 404")
                End If
            End SyncLock
        Catch ex As Exception
            R = New Respuesta With {.Estado = 500, .Cuerpo = "500 Error interno en el servicio. " & ex.Message}
            Linea.Append(" -> 500 ").Append(ex.Message)
        End Try
        Try
            Dim Salir = Contexto.Response
            Salir.StatusCode = R.Estado
            Salir.ContentType = R.Tipo
            For Each E In R.Encabezados
                Salir.Headers.Add(E.Key, E.Value)
            Next
            Dim Bytes = Utf8.GetBytes(R.Cuerpo)
            Salir.ContentLength64 = Bytes.Length
            Salir.OutputStream.Write(Bytes, 0, Bytes.Length)
            Salir.Close()
        Catch ex As Exception
            Linea.Append(" (answer not sent: ").Append(ex.Message).Append(")")
        End Try
        SyncLock Salida
            Salida.WriteLine(Linea.ToString())
            Salida.Flush()
        End SyncLock
    End Sub

    ''' <summary>Body of KEY=value lines, each ended by LF, as the program writes them.</summary>
    Private Shared Function Campos(Cuerpo As String) As Dictionary(Of String, String)
        Dim D As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each Renglon In Cuerpo.Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            Dim i = Renglon.IndexOf("="c)
            If i > 0 Then D(Renglon.Substring(0, i).Trim()) = Renglon.Substring(i + 1).TrimEnd(ControlChars.Cr)
        Next
        Return D
    End Function

    Private Shared Function Campo(D As Dictionary(Of String, String), Nombre As String) As String
        Dim V As String = Nothing
        If D.TryGetValue(Nombre, V) Then Return V.Trim()
        Return ""
    End Function

    Private Shared Function ConCodigo(Codigo As String, Mensaje As String, Linea As StringBuilder) As Respuesta
        Dim R As New Respuesta With {.Cuerpo = Mensaje}
        R.Encabezado("codigo", Codigo)
        R.Encabezado("errmsg", Mensaje)
        Linea.Append(" -> codigo ").Append(Codigo).Append(" ").Append(Mensaje)
        Return R
    End Function

    Private Shared Function Atributo(E As XElement, Nombre As String) As String
        If E Is Nothing Then Return ""
        Dim A = E.Attribute(Nombre)
        Return If(A Is Nothing, "", A.Value)
    End Function

    Private Shared Function Hijo(E As XElement, Nombre As String) As XElement
        Return E.Elements().FirstOrDefault(Function(H) H.Name.LocalName = Nombre)
    End Function

    Private Shared Function ATexto(Documento As XDocument) As String
        Using Flujo As New MemoryStream
            Using Escritor = XmlWriter.Create(Flujo, New XmlWriterSettings With {.Encoding = Utf8})
                Documento.Save(Escritor)
            End Using
            Return Utf8.GetString(Flujo.ToArray())
        End Using
    End Function

    Private Shared Function Hash(Texto As String) As String
        Using S = SHA256.Create()
            Return Convert.ToBase64String(S.ComputeHash(Utf8.GetBytes(Texto)))
        End Using
    End Function

    ' ---------------------------------------------------------------- stamping

    Private Function Timbrar(Encabezados As Specialized.NameValueCollection, Cuerpo As String, Linea As StringBuilder) As Respuesta
        Dim Usuario = If(Encabezados("usrws"), "")
        Dim Tipo = If(Encabezados("tipo"), "")
        Linea.Append(" usrws=").Append(Usuario).Append(" tipo=").Append(Tipo)
        If Encabezados("email") IsNot Nothing Then Linea.Append(" email=").Append(Encabezados("email")).Append(" (not sent)")
        ' Any non-empty usrws and pwdws are accepted, and the same holds for USER/PWDW, usr/pwd
        ' and USRW/PWDW further down; the real PAC checks them against the account and refuses a
        ' wrong pair with 702.
        If Usuario.Trim() = "" OrElse If(Encabezados("pwdws"), "").Trim() = "" Then
            Return ConCodigo("702", "702 Combinacion de usuario/contrasena invalida", Linea)
        End If
        If Cuerpo.Trim() = "" Then Return ConCodigo("711", "711 Contenido XML vacio", Linea)

        Dim Documento As XDocument
        Try
            Documento = XDocument.Parse(Cuerpo, LoadOptions.PreserveWhitespace)
        Catch ex As XmlException
            Return ConCodigo("301", "301 XML mal formado", Linea)
        End Try
        Dim Raiz = Documento.Root
        If Raiz.Name.LocalName <> "Comprobante" OrElse Not Raiz.Name.NamespaceName.StartsWith("http://www.sat.gob.mx/cfd/") Then
            Return ConCodigo("301", "301 XML mal formado", Linea)
        End If
        If Raiz.Descendants(NsTfd + "TimbreFiscalDigital").Any() Then
            Return ConCodigo("307", "307 CFDI contiene timbre previo", Linea)
        End If
        Dim Sello = Atributo(Raiz, "Sello")
        If Sello = "" OrElse Atributo(Raiz, "NoCertificado") = "" OrElse Atributo(Raiz, "Certificado") = "" Then
            Return ConCodigo("302", "302 Sello mal formado o Invalido", Linea)
        End If
        Dim Fecha As Date
        If Not Date.TryParseExact(Atributo(Raiz, "Fecha"), "yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, Fecha) Then
            Return ConCodigo("301", "301 XML mal formado", Linea)
        End If
        If Fecha < Date.Now.AddHours(-72) Then
            Return ConCodigo("401", "401 Fecha y hora de generacion fuera de rango (72 horas)", Linea)
        End If

        ' The same sealed CFDI sent again gets the stamp it already has.
        Dim C = Comprobantes.BuscaPorSello(Sello)
        If C IsNot Nothing Then
            Linea.Append(" (timbrado antes)")
        Else
            If Comprobantes.Saldo <= 0 Then Return ConCodigo("703", "703 Saldo insuficiente", Linea)
            C = Sellar(Documento, Sello)
            Comprobantes.Saldo -= 1
            Comprobantes.Agrega(C)
        End If

        Dim R As New Respuesta With {.Tipo = "text/xml; charset=utf-8"}
        R.Cuerpo = If(Tipo.Trim().ToUpperInvariant() = "TIMBRE", C.Timbre, C.XmlTimbrado)
        R.Encabezado("codigo", "0")
        R.Encabezado("uuid", C.UUID)
        R.Encabezado("saldo", Comprobantes.Saldo.ToString(CultureInfo.InvariantCulture))
        Linea.Append(" rfc=").Append(C.RfcEmisor).Append(" -> codigo 0 uuid=").Append(C.UUID).Append(" saldo=").Append(Comprobantes.Saldo)
        Return R
    End Function

    ''' <summary>Makes the TimbreFiscalDigital and puts it in the CFDI's Complemento.</summary>
    Private Function Sellar(Documento As XDocument, Sello As String) As CfdiTimbrado
        Dim Raiz = Documento.Root
        Dim Ns = Raiz.Name.Namespace
        Dim C As New CfdiTimbrado With {
            .UUID = Guid.NewGuid().ToString().ToUpperInvariant(),
            .FechaTimbrado = Date.Now.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture),
            .Sello = Sello,
            .RfcEmisor = Atributo(Hijo(Raiz, "Emisor"), "Rfc"),
            .RfcReceptor = Atributo(Hijo(Raiz, "Receptor"), "Rfc"),
            .Serie = Atributo(Raiz, "Serie"),
            .Folio = Atributo(Raiz, "Folio")}
        Decimal.TryParse(Atributo(Raiz, "Total"), NumberStyles.Number, CultureInfo.InvariantCulture, C.Total)
        For Each E In Raiz.Descendants()
            If E.Name.LocalName = "CfdiRelacionado" Then C.Relacionados.Add(Atributo(E, "UUID"))
            If E.Name.LocalName = "DoctoRelacionado" Then C.Relacionados.Add(Atributo(E, "IdDocumento"))
        Next

        ' Original chain of the stamp (TimbreFiscalDigital 1.1); its hash stands for the SAT seal.
        Dim Cadena = "||1.1|" & C.UUID & "|" & C.FechaTimbrado & "|" & RfcProveedor & "|" & Sello & "|" & NoCertificado & "||"
        Dim Tfd As New XElement(NsTfd + "TimbreFiscalDigital",
            New XAttribute(XNamespace.Xmlns + "tfd", NsTfd.NamespaceName),
            New XAttribute(XNamespace.Xmlns + "xsi", NsXsi.NamespaceName),
            New XAttribute(NsXsi + "schemaLocation", "http://www.sat.gob.mx/TimbreFiscalDigital http://www.sat.gob.mx/sitio_internet/cfd/TimbreFiscalDigital/TimbreFiscalDigitalv11.xsd"),
            New XAttribute("Version", "1.1"),
            New XAttribute("UUID", C.UUID),
            New XAttribute("FechaTimbrado", C.FechaTimbrado),
            New XAttribute("RfcProvCertif", RfcProveedor),
            New XAttribute("SelloCFD", Sello),
            New XAttribute("NoCertificadoSAT", NoCertificado),
            New XAttribute("SelloSAT", Hash(Cadena)))
        C.Timbre = Tfd.ToString(SaveOptions.DisableFormatting)

        ' Complemento goes before any Addenda, the last place the CFDI schema gives it.
        Dim Complemento = Raiz.Element(Ns + "Complemento")
        If Complemento Is Nothing Then
            Complemento = New XElement(Ns + "Complemento")
            Dim Addenda = Raiz.Element(Ns + "Addenda")
            If Addenda Is Nothing Then Raiz.Add(Complemento) Else Addenda.AddBeforeSelf(Complemento)
        End If
        Complemento.Add(XElement.Parse(C.Timbre))
        C.XmlTimbrado = ATexto(Documento)
        Return C
    End Function

    ' ---------------------------------------------------------------- cancellation

    Private Function Cancelar(D As Dictionary(Of String, String), Linea As StringBuilder) As Respuesta
        Dim UUID = Campo(D, "UUID")
        Dim RfcE = Campo(D, "RFCE")
        Linea.Append(" USER=").Append(Campo(D, "USER")).Append(" RFCE=").Append(RfcE).Append(" UUID=").Append(UUID).
              Append(" TIPO1=").Append(Campo(D, "TIPO1")).Append(" MOTIVO=").Append(Campo(D, "MOTIVO"))
        If Campo(D, "UUIDREL") <> "" Then Linea.Append(" UUIDREL=").Append(Campo(D, "UUIDREL"))
        Linea.Append(" KEYF=").Append(Campo(D, "KEYF").Length).Append(" chars CERT=").Append(Campo(D, "CERT").Length).Append(" chars")
        If Campo(D, "USER") = "" OrElse Campo(D, "PWDW") = "" Then
            Return ConCodigo("702", "702 Combinacion de usuario/contrasena invalida", Linea)
        End If
        If UUID = "" OrElse RfcE = "" OrElse Campo(D, "KEYF") = "" OrElse Campo(D, "CERT") = "" OrElse Campo(D, "MOTIVO") = "" Then
            Return ConCodigo("903", "903 Solicitud no contiene los parametros requeridos", Linea)
        End If
        Dim C = Comprobantes.Busca(UUID)
        If C Is Nothing Then Return ConCodigo("205", "205 Folio Fiscal inexistente", Linea)
        If Not String.Equals(C.RfcEmisor, RfcE, StringComparison.OrdinalIgnoreCase) Then
            Return ConCodigo("203", "203 Folio Fiscal no fue emitido por el RFC que solicito la cancelacion", Linea)
        End If

        ' The UUID is cancelled at once, with no acceptance by the receiver and no check for CFDIs
        ' still in force that name it as related. The SAT refuses to cancel a CFDI that related
        ' documents in force still point to. So this stub cancels even a CFDI that ConsultaSat
        ' reports as No cancelable.
        Dim EstatusUUID = "202"
        If C.Estado <> "Cancelado" Then
            EstatusUUID = "201"
            C.Estado = "Cancelado"
            C.FechaCancelacion = Date.Now.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture)
            C.Motivo = Campo(D, "MOTIVO")
            C.UUIDRelacionado = Campo(D, "UUIDREL")
            C.Acuse = Acuse(C, EstatusUUID)
            Comprobantes.Guardar()
        End If

        Dim R As New Respuesta With {.Tipo = "text/xml; charset=utf-8"}
        R.Cuerpo = If(EstatusUUID = "201", C.Acuse, Acuse(C, EstatusUUID))
        R.Encabezado("codigo", "0")
        Linea.Append(" -> codigo 0 EstatusUUID ").Append(EstatusUUID)
        Return R
    End Function

    ''' <summary>Cancellation receipt: Folios with UUID and EstatusUUID, and a stand-in Signature.</summary>
    Private Function Acuse(C As CfdiTimbrado, EstatusUUID As String) As String
        Dim NsDsig As XNamespace = "http://www.w3.org/2000/09/xmldsig#"
        Dim Folios As New XElement("Folios", New XElement("UUID", C.UUID), New XElement("EstatusUUID", EstatusUUID))
        Dim Firma = Hash("||" & C.UUID & "|" & EstatusUUID & "|" & C.FechaCancelacion & "|" & C.RfcEmisor & "|" & NoCertificado & "||")
        Dim Documento As New XDocument(
            New XElement("Acuse",
                New XAttribute(XNamespace.Xmlns + "cancela", "http://cancelacfd.sat.gob.mx"),
                New XAttribute("Fecha", C.FechaCancelacion), New XAttribute("RfcEmisor", C.RfcEmisor),
                Folios,
                New XElement(NsDsig + "Signature", New XAttribute("Id", "SelloSAT"),
                    New XElement(NsDsig + "SignatureValue", Firma))))
        Return ATexto(Documento)
    End Function

    ' ---------------------------------------------------------------- balance, UUID, stored files

    Private Function DaSaldo(Consulta As Specialized.NameValueCollection, Linea As StringBuilder) As Respuesta
        Linea.Append(" usr=").Append(Consulta("usr"))
        If If(Consulta("usr"), "") = "" OrElse If(Consulta("pwd"), "") = "" Then
            Return ConCodigo("702", "702 Combinacion de usuario/contrasena invalida", Linea)
        End If
        Dim R As New Respuesta With {.Cuerpo = Comprobantes.Saldo.ToString(CultureInfo.InvariantCulture)}
        R.Encabezado("codigo", "000")
        Linea.Append(" -> codigo 000 saldo=").Append(R.Cuerpo)
        Return R
    End Function

    Private Function DaUuid(Consulta As Specialized.NameValueCollection, Cuerpo As String, Linea As StringBuilder) As Respuesta
        Linea.Append(" usr=").Append(Consulta("usr"))
        If If(Consulta("usr"), "") = "" OrElse If(Consulta("pwd"), "") = "" Then
            Return ConCodigo("702", "702 Combinacion de usuario/contrasena invalida", Linea)
        End If
        If Cuerpo.Trim() = "" Then Return ConCodigo("711", "711 Contenido XML vacio", Linea)
        Dim Raiz As XElement
        Try
            Raiz = XDocument.Parse(Cuerpo).Root
        Catch ex As XmlException
            Return ConCodigo("301", "301 XML mal formado", Linea)
        End Try
        Dim Sello = Atributo(Raiz, "Sello")
        Dim C = Comprobantes.BuscaPorSello(Sello)
        If C Is Nothing AndAlso Sello = "" Then
            C = Comprobantes.BuscaPorFolio(Atributo(Hijo(Raiz, "Emisor"), "Rfc"), Atributo(Raiz, "Serie"), Atributo(Raiz, "Folio"))
        End If
        If C Is Nothing Then Return ConCodigo("205", "205 Folio Fiscal inexistente", Linea)
        Dim R As New Respuesta With {.Cuerpo = C.UUID}
        R.Encabezado("codigo", "000")
        R.Encabezado("rfc", C.RfcEmisor)
        R.Encabezado("uuid", C.UUID)
        Linea.Append(" -> codigo 000 rfc=").Append(C.RfcEmisor).Append(" uuid=").Append(C.UUID)
        Return R
    End Function

    Private Function DaArchivo(D As Dictionary(Of String, String), Linea As StringBuilder) As Respuesta
        Dim UUID = Campo(D, "UUID")
        Dim RfcE = Campo(D, "RFCE")
        Dim Arch = Campo(D, "ARCH")
        Linea.Append(" USRW=").Append(Campo(D, "USRW")).Append(" RFCE=").Append(RfcE).Append(" UUID=").Append(UUID).Append(" ARCH=").Append(Arch)
        If Campo(D, "USRW") = "" OrElse Campo(D, "PWDW") = "" Then
            Return ConCodigo("702", "702 Combinacion de usuario/contrasena invalida", Linea)
        End If
        Dim C = Comprobantes.Busca(UUID)
        If C Is Nothing Then Return ConCodigo("205", "205 Folio Fiscal inexistente", Linea)
        If RfcE <> "" AndAlso Not String.Equals(C.RfcEmisor, RfcE, StringComparison.OrdinalIgnoreCase) Then
            Return ConCodigo("203", "203 Folio Fiscal no fue emitido por el RFC que lo solicita", Linea)
        End If
        Dim R As New Respuesta With {.Tipo = "text/xml; charset=utf-8"}
        Select Case Arch.ToUpperInvariant()
            Case "XML" : R.Cuerpo = C.XmlTimbrado
            Case "XMLTIMBRE" : R.Cuerpo = C.Timbre
            Case "ACUSE"
                If C.Acuse = "" Then Return ConCodigo("205", "205 El folio fiscal no tiene acuse de cancelacion", Linea)
                R.Cuerpo = C.Acuse
            Case Else
                Return ConCodigo("903", "903 ARCH " & Arch & " no disponible en este servicio", Linea)
        End Select
        R.Encabezado("codigo", "000")
        Linea.Append(" -> codigo 000 ").Append(R.Cuerpo.Length).Append(" chars")
        Return R
    End Function

    ' ---------------------------------------------------------------- SAT status query

    Private Function ConsultaSat(Cuerpo As String, Linea As StringBuilder) As Respuesta
        Dim Expresion = ""
        Try
            Dim E = XDocument.Parse(Cuerpo).Descendants().FirstOrDefault(Function(X) X.Name.LocalName = "expresionImpresa")
            If E IsNot Nothing Then Expresion = E.Value.Trim()
        Catch ex As XmlException
        End Try
        Linea.Append(" Consulta expresionImpresa=").Append(Expresion)

        Dim Codigo = "N - 601: La expresión impresa proporcionada no es válida."
        Dim Estado = "", EsCancelable = "", EstatusCancelacion = "", Efos = ""
        Dim Valores As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim Texto = If(Expresion.Contains("?"), Expresion.Substring(Expresion.IndexOf("?"c) + 1), Expresion)
        For Each Par In Texto.Split("&"c)
            Dim i = Par.IndexOf("="c)
            If i > 0 Then Valores(Par.Substring(0, i).Trim()) = Uri.UnescapeDataString(Par.Substring(i + 1).Trim())
        Next
        Dim Total As Decimal
        If Valores.ContainsKey("id") AndAlso Valores.ContainsKey("re") AndAlso Valores.ContainsKey("rr") AndAlso Valores.ContainsKey("tt") AndAlso
           Decimal.TryParse(Valores("tt"), NumberStyles.Number, CultureInfo.InvariantCulture, Total) Then
            Dim C = Comprobantes.Busca(Valores("id"))
            If C Is Nothing OrElse Not String.Equals(C.RfcEmisor, Valores("re"), StringComparison.OrdinalIgnoreCase) OrElse
               Not String.Equals(C.RfcReceptor, Valores("rr"), StringComparison.OrdinalIgnoreCase) OrElse
               Math.Abs(C.Total - Total) >= 0.005D Then
                Codigo = "N - 602: Comprobante no encontrado."
                Estado = "No Encontrado"
            Else
                Codigo = "S - Comprobante obtenido satisfactoriamente."
                Estado = C.Estado
                ' Only two values come out of this stub: No cancelable, or Cancelable sin
                ' aceptación. The SAT also answers Cancelable con aceptación, which this stub
                ' never gives.
                EsCancelable = If(C.Estado = "Vigente" AndAlso Comprobantes.TieneRelacionadosVigentes(C.UUID), "No cancelable", "Cancelable sin aceptación")
                ' Here a cancelled CFDI always shows Cancelado sin aceptación. The SAT can also
                ' report cancellations that wait for or were refused by the receiver, such as En
                ' proceso or Solicitud rechazada, and this stub never gives those.
                EstatusCancelacion = If(C.Estado = "Cancelado", "Cancelado sin aceptación", "")
                Efos = "200"
            End If
        End If

        Dim Resultado As New XElement(NsTempuri + "ConsultaResult",
            New XAttribute(XNamespace.Xmlns + "a", NsConsulta.NamespaceName),
            New XAttribute(XNamespace.Xmlns + "i", NsXsi.NamespaceName),
            New XElement(NsConsulta + "CodigoEstatus", Codigo),
            New XElement(NsConsulta + "EsCancelable", EsCancelable),
            New XElement(NsConsulta + "Estado", Estado),
            New XElement(NsConsulta + "EstatusCancelacion", EstatusCancelacion),
            New XElement(NsConsulta + "ValidacionEFOS", Efos))
        Dim Sobre As New XDocument(
            New XElement(NsSoap + "Envelope", New XAttribute(XNamespace.Xmlns + "s", NsSoap.NamespaceName),
                New XElement(NsSoap + "Body",
                    New XElement(NsTempuri + "ConsultaResponse", New XAttribute("xmlns", NsTempuri.NamespaceName), Resultado))))
        Linea.Append(" -> ").Append(Codigo).Append(" Estado=").Append(Estado)
        Return New Respuesta With {.Tipo = "text/xml; charset=utf-8", .Cuerpo = ATexto(Sobre)}
    End Function

    ' ---------------------------------------------------------------- report server's page

    Private Shared Function Reporte(Consulta As Specialized.NameValueCollection, Linea As StringBuilder) As Respuesta
        Dim Id = WebUtility.HtmlEncode(If(Consulta("Id"), ""))
        Dim Movimiento = WebUtility.HtmlEncode(If(Consulta("sMT"), ""))
        Linea.Append(" Id=").Append(Consulta("Id")).Append(" sMT=").Append(Consulta("sMT")).Append(" -> 200")
        Return New Respuesta With {.Tipo = "text/html; charset=utf-8", .Cuerpo =
            "<!DOCTYPE html><html><head><meta charset=""utf-8""><title>Reporte " & Id & " - Movimiento " & Movimiento & "</title></head>" &
            "<body><h1>Reporte " & Id & "</h1><p>Movimiento: <b>" & Movimiento & "</b></p>" &
            "<p><small>Servidor de reportes sustituto (stubs/PacService)</small></p></body></html>"}
    End Function

End Class
