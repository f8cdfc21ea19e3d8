Imports System.Net
Imports System.Xml

''' <summary>
''' Respuesta del servicio de consulta de estatus de CFDI del SAT (ConsultaCFDIService, operación
''' Consulta). ValidacionEFOS "200" indica una consulta válida.
''' </summary>
Public Class SAT_ConsultaResult
    Public Property CodigoEstatus As String = ""
    Public Property EsCancelable As String = ""
    Public Property Estado As String = ""
    Public Property EstatusCancelacion As String = ""
    Public Property ValidacionEFOS As String = ""
End Class

''' <summary>
''' Llamada SOAP al servicio de consulta de estatus de CFDI del SAT. La dirección la da el ajuste
''' My.Settings.UrlConsultaCFDI_SAT.
''' </summary>
Public Class SAT_WSDL

    Private Const NsTempuri As String = "http://tempuri.org/"
    Private Const NsRespuesta As String = "http://schemas.datacontract.org/2004/07/Sat.Cfdi.Negocio.ConsultaCfdi.Servicio"

    ''' <summary>
    ''' expresionImpresa: "id=UUID&amp;re=RFC emisor&amp;rr=RFC receptor&amp;tt=total". Si la
    ''' llamada falla, CodigoEstatus lleva el mensaje y ValidacionEFOS queda vacío.
    ''' </summary>
    Public Shared Function ConsultarEstatusCFDI(expresionImpresa As String) As SAT_ConsultaResult
        Dim res As New SAT_ConsultaResult
        Try
            Dim expresion As String = expresionImpresa
            If Not expresion.StartsWith("?") Then expresion = "?" & expresion
            Dim sobre As String =
                "<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/"">" &
                "<s:Body><Consulta xmlns=""" & NsTempuri & """><expresionImpresa>" &
                SecurityElement_Escape(expresion) &
                "</expresionImpresa></Consulta></s:Body></s:Envelope>"

            Dim req As HttpWebRequest = CType(WebRequest.Create(My.Settings.UrlConsultaCFDI_SAT), HttpWebRequest)
            req.Method = "POST"
            req.ContentType = "text/xml; charset=utf-8"
            req.Headers.Add("SOAPAction", """http://tempuri.org/IConsultaCFDIService/Consulta""")
            Dim datos As Byte() = System.Text.Encoding.UTF8.GetBytes(sobre)
            req.ContentLength = datos.Length
            Using s = req.GetRequestStream()
                s.Write(datos, 0, datos.Length)
            End Using

            Dim doc As New XmlDocument
            Using resp = req.GetResponse(), rs = resp.GetResponseStream()
                doc.Load(rs)
            End Using
            res.CodigoEstatus = LeeNodo(doc, "CodigoEstatus")
            res.EsCancelable = LeeNodo(doc, "EsCancelable")
            res.Estado = LeeNodo(doc, "Estado")
            res.EstatusCancelacion = LeeNodo(doc, "EstatusCancelacion")
            res.ValidacionEFOS = LeeNodo(doc, "ValidacionEFOS")
        Catch ex As Exception
            ' A refused call still holds its response open: close it so the connection is freed.
            If TypeOf ex Is WebException AndAlso CType(ex, WebException).Response IsNot Nothing Then CType(ex, WebException).Response.Close()
            res.CodigoEstatus = ex.Message
        End Try
        Return res
    End Function

    Private Shared Function LeeNodo(doc As XmlDocument, nombre As String) As String
        Dim nodos As XmlNodeList = doc.GetElementsByTagName(nombre, NsRespuesta)
        If nodos.Count = 0 Then Return ""
        Return nodos(0).InnerText
    End Function

    Private Shared Function SecurityElement_Escape(texto As String) As String
        Return System.Security.SecurityElement.Escape(texto)
    End Function
End Class

Namespace My
    Partial Friend NotInheritable Class MySettings
        ''' <summary>Dirección del servicio de consulta de estatus de CFDI (el SAT, o su sustituto local).</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:14380/ConsultaCFDIService.svc")>
        Public ReadOnly Property UrlConsultaCFDI_SAT() As String
            Get
                Return CType(Me("UrlConsultaCFDI_SAT"), String)
            End Get
        End Property
    End Class
End Namespace
