' Stamps an invoice XML file held on disk by sending it to an external stamping web service and
' writing the returned stamp back into the same file. Each function picks the host and credentials
' for test or production mode, reads the file as text and calls the service. On success it parses
' the returned stamp XML, adds it to the document and saves the file. The host is kept in a
' module-level field that the functions set, so a mode that leaves it unset uses whatever value is
' already there.
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO
Imports System.Xml
Imports System.Drawing.Imaging
Imports System.Xml.Linq
Imports ComercioDigital
Imports System.Web.HttpUtility
Imports torreVio.Conexiones
Imports E_Conexiones

Partial Module CfdiTimbrar

    Private Xml As XmlDocument
    Public HostWebServices As String
    Public statusDescription As String
    Private Psi As New ProcessStartInfo
    Public User As String = "AAA010101AAA"
    Public Pwd As String = "PWD"
    Public server_path As String = ""
    Public UrlWebServices As String = ""

    Public Glb_CartaPorte_Jkr As String = ""

    Public Function TimbrarXmlv33(Pruebas As Boolean, RutaXml As String) As String

        Dim Timbre As String
        'WebServices
        Dim statusCode As Integer = 0
        ' This local hides the module-level statusDescription, so the service's description never
        ' reaches the shared field.
        Dim statusDescription As String = ""
        Dim xmlTimbre As String = ""
        Dim xmlNS As String = ""
        Dim xmlStatus As Integer = 0
        Dim xmlControlFolioTimbre As String = ""
        Dim xmlFecha As Date
        Dim xmlMsg As String = ""
        Dim cdrStatusCode As String = ""
        Dim cdrStatusDescription As String = ""

        ' In test mode the host is not assigned here, so the call below goes to the host left by
        ' earlier code. The status starts at 200 and the folio comes from a temporary UUID.
        If Pruebas = True Then
            'Pruebas
            xmlControlFolioTimbre = CLI_SP_UUID_Temp()
            statusCode = 200
            xmlMsg = ""
            cdrStatusCode = ""
        Else
            'Productivo
            HostWebServices = My.Settings.HostTimbradoPAC
            server_path = String.Format("/timbre/timbrarV5.aspx?rfc={0}&pwd={1}",
                                        Glb_Rfc_Empresa, Glb_pwd_PAC)
        End If

        Dim Xml As String = File.ReadAllText(RutaXml)

        ComercioDigitalCFDIv4.timbrarV52(HostWebServices, Glb_Rfc_Empresa, Glb_pwd_PAC, "TIMBRE", Xml,
                                         "facturacion@empresa.example", statusCode, statusDescription, xmlTimbre,
                                         xmlNS, xmlStatus, xmlControlFolioTimbre, xmlFecha, xmlMsg, cdrStatusCode,
                                         cdrStatusDescription)

        ' Success is taken as 200, or as 0, which is also the starting value of statusCode in
        ' production mode.
        If statusCode = 200 Or statusCode = 0 Then

            Timbre = xmlTimbre

            Dim x4 = XDocument.Load(RutaXml)

            ' Adds the stamp under the last child element of the root. This throws if the root has
            ' no child elements or if xmlTimbre is not well-formed XML.
            x4.Root.Elements().Last().Add(XElement.Parse(xmlTimbre))
            ' Overwrites the original file in place, so the path then holds the stamped document.
            x4.Save(RutaXml)

            MsgBox("Se Genero el Timbre Correctamente :" & xmlTimbre)
        Else
            Timbre = ""
            ' Trim turns the code into text. For example, code 401 gives "(401) ", then the text
            ' from Mensajestimbrado, then the service description.
            MsgBox("(" & Trim(statusCode) & ") " & Mensajestimbrado(statusCode) + statusDescription, MsgBoxStyle.Information, "El Timbre Fiscal Digital no pudo ser generado")
        End If

        ' Callers get an empty string on failure and the stamp XML on success.
        Return Timbre

    End Function

    Public Function TimbrarXmlv40(Pruebas As Boolean, RutaXml As String) As String

        Dim Timbre As String
        'WebServices
        Dim statusCode As Integer = 0
        Dim statusDescription As String = ""
        Dim xmlTimbre As String = ""
        Dim xmlNS As String = ""
        Dim xmlStatus As Integer = 0
        Dim xmlControlFolioTimbre As String = ""
        Dim xmlFecha As Date
        Dim xmlMsg As String = ""
        Dim cdrStatusCode As String = ""
        Dim cdrStatusDescription As String = ""

        Dim MiUser As String = ""
        Dim MiPwd As String = ""


        If Pruebas = True Then
            'Pruebas
            MiUser = "AAA010101AAA"
            MiPwd = "PWD"
            statusCode = 200
            xmlMsg = ""
            cdrStatusCode = ""
            HostWebServices = My.Settings.HostPruebasPAC
            ' The test path uses the module's fixed User and Pwd, which match MiUser and MiPwd
            ' above.
            server_path = String.Format("/timbre/timbrarV5.aspx?rfc={0}&pwd={1}", User, Pwd)
        Else
            'Productivo
            Glb_user_PAC = Glb_Rfc_Empresa
            MiUser = Glb_user_PAC
            MiPwd = Glb_pwd_PAC
            HostWebServices = My.Settings.HostTimbradoPAC
            ' Production stamping for this version goes through the /timbre4 path instead of
            ' /timbre.
            server_path = String.Format("/timbre4/timbrarV5.aspx?rfc={0}&pwd={1}", MiUser, MiPwd)
        End If

        Dim Xml As String = File.ReadAllText(RutaXml)

        ComercioDigitalCFDIv4.timbrarV52(HostWebServices, MiUser, MiPwd, "TIMBRE", Xml,
                                         "facturacion@empresa.example", statusCode, statusDescription, xmlTimbre,
                                         xmlNS, xmlStatus, xmlControlFolioTimbre, xmlFecha, xmlMsg, cdrStatusCode,
                                         cdrStatusDescription)


        If statusCode = 200 Or statusCode = 0 Then

            Timbre = xmlTimbre

            Dim x4 = XDocument.Load(RutaXml)

            x4.Root.Elements().Last().Add(XElement.Parse(xmlTimbre))
            x4.Save(RutaXml)

            MsgBox("Se Genero el Timbre Correctamente :" & xmlTimbre)
        Else
            Timbre = ""
            MsgBox("(" & Trim(statusCode) & ") " & Mensajestimbrado(statusCode) + statusDescription, MsgBoxStyle.Information, "El Timbre Fiscal Digital no pudo ser generado")
        End If

        Return Timbre

    End Function
End Module
