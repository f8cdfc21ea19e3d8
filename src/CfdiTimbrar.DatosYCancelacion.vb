' Keeps the fiscal data of invoices in the CLI_EdoCta table, cancels a stamped CFDI through a PAC
' service and saves the result, and reads a stored XML back. CancelacionFiscalV4 loads the
' certificate and key files, sends the cancellation, and parses the returned acuse. Outside test
' mode it saves the acuse to disk and passes its path to GuardarInfoCFDI with option 0. That
' routine reads the acuse signature and switches to option 2, asks SAT for the current status
' through ActualizaEstatusFiscalDeFactura, and stores everything through CLI_SP_SetInfo_FiscalBD.
' Much of the input comes from shared NetVariables globals, which must be set before cancelling.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Xml
Imports System.IO

Partial Module CfdiTimbrar

#Region "Timbrado de Facturas Pago"

    ''' <summary>
    ''' Overwrites the UUID, the XML and the four SAT status columns of the CLI_EdoCta row whose
    ''' Cve_Documento matches, on the shared Glb_cnnServer connection.
    ''' </summary>
    Public Function ActualizaDatosFiscalesDeFactura(ByVal sCve_Documento As String, ByVal sUUID As String, ByVal sXML As String, ByVal sat_CodigoEstatus As String, ByVal sat_EsCancelable As String, ByVal sat_Estado As String, ByVal sat_EstatusCancelacion As String) As Boolean
        Dim sSql As String = ""
        sSql += " Update CLI_EdoCta            "
        sSql += " Set CFDI_UUID    = @CFDI_UUID,   "
        sSql += " CFDI_XML         = @CFDI_XML,"
        sSql += " sat_CodigoEstatus         = @sat_CodigoEstatus,"
        sSql += " sat_EsCancelable          = @sat_EsCancelable,"
        sSql += " sat_Estado                = @sat_Estado,"
        sSql += " sat_EstatusCancelacion    = @sat_EstatusCancelacion"
        sSql += " Where Cve_Documento = @Cve_Documento"

        Dim cmd_UpdFact As New SqlClient.SqlCommand(sSql, Glb_cnnServer)
        ' Every value except the XML is trimmed, so " Vigente " is stored as "Vigente" while the
        ' XML text is stored exactly as given.
        cmd_UpdFact.Parameters.AddWithValue("@CFDI_UUID", Trim(sUUID))
        cmd_UpdFact.Parameters.AddWithValue("@CFDI_XML", sXML.ToString())
        cmd_UpdFact.Parameters.AddWithValue("@sat_CodigoEstatus", Trim(sat_CodigoEstatus))
        cmd_UpdFact.Parameters.AddWithValue("@sat_EsCancelable", Trim(sat_EsCancelable))
        cmd_UpdFact.Parameters.AddWithValue("@sat_Estado", Trim(sat_Estado))
        cmd_UpdFact.Parameters.AddWithValue("@sat_EstatusCancelacion", Trim(sat_EstatusCancelacion))
        cmd_UpdFact.Parameters.AddWithValue("@Cve_Documento", Trim(sCve_Documento))

        ' True is returned even when no row matches and zero rows change; a database error is not
        ' caught and reaches the caller.
        cmd_UpdFact.ExecuteNonQuery()
        Return True
    End Function 'ActualizaDatosFiscalesDeFactura


    ''' <summary>
    ''' The total is formatted with the invariant culture, so 1160.5 is sent as "1160.5" on any
    ''' machine.
    ''' </summary>
    Public Function ActualizaEstatusFiscalDeFactura(ByVal sCve_Documento As String, ByVal sUUID As String, ByVal sRFCE As String, ByVal sRFCR As String, ByVal dTotal As Double) As SAT_ConsultaResult
        Dim resp As SAT_ConsultaResult = Nothing
        ' The SAT query expression is built from trimmed values: UUID " U1 ", issuer "E1",
        ' receiver "R1" and total 250 give "id=U1&re=E1&rr=R1&tt=250".
        resp = SAT_WSDL.ConsultarEstatusCFDI("" &
                                 "id=" & Trim(sUUID) & "&re=" & Trim(sRFCE) & "&rr=" & Trim(sRFCR) & "&tt=" & Trim(dTotal.ToString(System.Globalization.CultureInfo.InvariantCulture)))

        ' Only a ValidacionEFOS of "200" writes the four status columns; any other value leaves
        ' the row as it was. UUID and XML columns are never touched here.
        If resp.ValidacionEFOS = "200" Then
            Dim sSql As String = ""
            sSql += " Update CLI_EdoCta            "
            sSql += " Set "
            sSql += " sat_CodigoEstatus         = @sat_CodigoEstatus,"
            sSql += " sat_EsCancelable          = @sat_EsCancelable,"
            sSql += " sat_Estado                = @sat_Estado,"
            sSql += " sat_EstatusCancelacion    = @sat_EstatusCancelacion"
            sSql += " Where Cve_Documento = @Cve_Documento"

            Dim cmd_UpdFact As New SqlClient.SqlCommand(sSql, Glb_cnnServer)
            cmd_UpdFact.Parameters.AddWithValue("@sat_CodigoEstatus", Trim(resp.CodigoEstatus))
            cmd_UpdFact.Parameters.AddWithValue("@sat_EsCancelable", Trim(resp.EsCancelable))
            cmd_UpdFact.Parameters.AddWithValue("@sat_Estado", Trim(resp.Estado))
            cmd_UpdFact.Parameters.AddWithValue("@sat_EstatusCancelacion", Trim(resp.EstatusCancelacion))
            cmd_UpdFact.Parameters.AddWithValue("@Cve_Documento", Trim(sCve_Documento))

            cmd_UpdFact.ExecuteNonQuery()

        End If
        ' The SAT response is returned whether or not the row was updated, so callers can use its
        ' fields in either case.
        Return resp
    End Function


#End Region

#Region "Cancelación CFDI"

    ''' <summary>
    ''' Returns True only once a Folios element has been found in the PAC acuse; every other path
    ''' returns False. The global cancelled flag and the saved acuse file are side effects of a True
    ''' result.
    ''' </summary>
    Public Function CancelacionFiscalV4(ByVal Pruebas As Boolean, ByVal Cve_Documento As String, ByVal sUUID As String) As Boolean
        Dim x_uuid As String = ""
        Dim x_pfx As String = ""
        Dim x_key As String = ""
        Dim dirbase64 As String = NetVariables.GlbRUTA_ARCHIVOS_SAT
        Dim x_pwd As String = ""
        Dim x_usr As String = ""
        Dim x_pwdC As String = ""
        CancelacionFiscalV4 = False
        ' Test mode uses a fixed sandbox identity and a fixed UUID, so sUUID is ignored, and reads
        ' the certificate and key files from the root of the SAT files folder.
        If Pruebas = True Then
            NetVariables.Glb_host_PAC = My.Settings.HostPruebasPAC
            x_usr = "AAA010101AAA"
            x_pwdC = "PWD"
            NetVariables.Glb_Rfc_E_Cfdi = "CACX7605101P8"

            x_uuid = "51ABA1C4-722A-4058-AED8-06BA0F2CF854"
            x_pwd = "12345678a"
            ' Both files are read whole and sent as Base64; x_pfx holds the .cer content. A
            ' missing file throws, and nothing in this method catches that.
            x_pfx = Convert.ToBase64String(File.ReadAllBytes(Path.Combine(dirbase64, "AAA010101AAA.cer")))
            x_key = Convert.ToBase64String(File.ReadAllBytes(Path.Combine(dirbase64, "AAA010101AAA.key")))
        Else
            'comercio digital con empresa Real
            NetVariables.Glb_host_PAC = My.Settings.HostCancelacionPAC
            ' Production uses the company RFC both as the PAC user and as the issuer RFC, and
            ' reads the files from a subfolder named by the company id, e.g.
            ' base\{Id_Empresa}\{Glb_Archivo_cer}.
            NetVariables.Glb_user_PAC = NetVariables.Glb_Rfc_Empresa.Trim
            x_usr = NetVariables.Glb_user_PAC.Trim
            x_pwdC = NetVariables.Glb_pwd_PAC.Trim
            NetVariables.Glb_Rfc_E_Cfdi = NetVariables.Glb_Rfc_Empresa.Trim

            x_uuid = sUUID.Trim
            x_pwd = NetVariables.Glb_pass_Key.Trim
            dirbase64 = Path.Combine(dirbase64.Trim, NetVariables.Glb_Id_Empresa.Trim)
            x_pfx = Convert.ToBase64String(File.ReadAllBytes(Path.Combine(dirbase64, NetVariables.Glb_Archivo_cer)))
            x_key = Convert.ToBase64String(File.ReadAllBytes(Path.Combine(dirbase64, NetVariables.Glb_Archivo_key)))
        End If
        ' The endpoint globals are rewritten on every call as the chosen host followed by
        ' "/cancela/uuid.aspx", so later code reading them sees the last mode used.
        NetVariables.Glb_server_path_PAC = "/cancela/uuid.aspx"
        NetVariables.Glb_Url_endpoint_SAT = NetVariables.Glb_host_PAC & NetVariables.Glb_server_path_PAC

        Dim httpcode As Integer
        Dim msg As String
        Dim response As String
        ' The receiver RFC, emails, total, CFDI type, cancellation motive and related UUID come
        ' from globals the caller must fill first. After the call, httpcode, msg and response hold
        ' the service outcome.
        ComercioDigitalCFDIv4.cancelarPorUUIDconCSD_V4("cfdi",
                    x_usr, x_pwdC, NetVariables.Glb_Rfc_E_Cfdi, x_uuid, x_pwd, x_key, x_pfx, NetVariables.Glb_Email_E_Cfdi, NetVariables.Glb_Email_R_Cfdi, NetVariables.Glb_Rfc_R_Cfdi, NetVariables.Glb_Total_Cfdi, NetVariables.Glb_Tipo_Cfdi, NetVariables.Glb_cMotivoCANC_CFDI, NetVariables.Glb_UUID_Rel_CFDI,
                    httpcode, msg, response)


        ' Both 200 and 0 count as a reply worth parsing; any other code shows msg and the method
        ' returns False.
        If (httpcode = 200) Or (httpcode = 0) Then
            Dim xml As XmlDocument = New XmlDocument()
            Try
                ' A response that is not XML raises XmlException, caught below: the raw response
                ' is shown and False is returned.
                xml.LoadXml(response)
                Dim namespaces As XmlNamespaceManager = New XmlNamespaceManager(xml.NameTable)
                namespaces.AddNamespace("cancela", "http://cancelacfd.sat.gob.mx")
                ' The path matches Folios elements either in no namespace or in the "cancela"
                ' namespace registered above.
                Dim foliosList As XmlNodeList = xml.DocumentElement.SelectNodes("//Folios | //cancela:Folios", namespaces)


                ' With no Folios element the failure is only written to the console; the user sees
                ' no message box.
                If foliosList.Count = 0 Then
                    Console.WriteLine("El acuse de cancelacion se encuentra incompleto")
                    Return False
                End If
                ' Only the first folio is read, even if the acuse lists more than one.
                Dim folioNode As XmlNode = foliosList(0)
                ' Each folio must carry UUID and EstatusUUID children in no namespace or in the
                ' "cancela" namespace. A missing
                ' one makes SelectSingleNode return Nothing, and the NullReferenceException that
                ' follows is not caught by the XmlException handler.
                Dim csduuid As String = folioNode.SelectSingleNode("UUID | cancela:UUID", namespaces).InnerXml
                Dim EstatusUUID As String = folioNode.SelectSingleNode("EstatusUUID | cancela:EstatusUUID", namespaces).InnerXml
                ' In test mode nothing is written to disk or to the database, yet the method still
                ' returns True.
                If Not Pruebas Then
                    'GUARDA EL COMPROBANTE PUEDE SER DE CFDI O NOMINA
                    Dim miDir As String = Path.Combine(NetVariables.Glb_URL_COMPROBANTES, "V4", NetVariables.Glb_Id_Empresa, DateTime.Now.Year.ToString(), DateTime.Now.Month.ToString(), DateTime.Now.Day.ToString())
                    If (Not System.IO.Directory.Exists(miDir)) Then
                        System.IO.Directory.CreateDirectory(miDir)
                    End If
                    Dim xmlD As XmlDocument = New XmlDocument()
                    xmlD.LoadXml(response.Trim())
                    ' For Cve_Documento "F123" the file is "ACUSE_CANCF123.XML"; a second
                    ' cancellation of the same document on the same day overwrites it.
                    Dim archivoXML As String = "ACUSE_CANC" & Cve_Documento & ".XML"
                    xmlD.Save(Path.Combine(miDir, archivoXML))

                    ' Option 0 makes GuardarInfoCFDI parse the acuse, query SAT with
                    ' Glb_Total_Cfdi as the total and store the status. Its Boolean result is not
                    ' checked, so the cancellation is still reported True if storing fails.
                    GuardarInfoCFDI(Path.Combine(miDir, archivoXML), Cve_Documento, 0, NetVariables.Glb_Rfc_E_Cfdi, NetVariables.Glb_Rfc_R_Cfdi, x_uuid, NetVariables.Glb_Total_Cfdi)
                End If
                ' The global flag is set in both modes, after the acuse has been parsed.
                NetVariables.Glb_iCFDI_Cancelado = 1
                CancelacionFiscalV4 = True
                ' The text shown to the user is derived from the folio's EstatusUUID value.
                MsgBox(Mensajestimbrado(EstatusUUID))


            Catch ex As XmlException
                MsgBox("El servicio encontro un error al cancelar el comprobante: " & response)
            End Try
        Else
            MsgBox("Error interno en el servicio, por favor intente de nuevo, " & msg)
        End If
        Return CancelacionFiscalV4
    End Function


    ''' <summary>
    ''' Reads a stamped CFDI (iOpc 1) or a cancellation acuse (iOpc 0) from a file and stores it
    ''' through CLI_SP_SetInfo_FiscalBD. Values found in the file replace the matching arguments. A
    ''' caller passing iOpc 2 skips parsing and goes straight to the status refresh and save.
    ''' </summary>
    Public Function GuardarInfoCFDI(
            ByVal ArchivoXml As String,
            ByVal sCve_Documento As String,
            ByVal iOpc As Integer,
            ByVal sRFCE As String,
            ByVal sRFCR As String,
            ByVal sUUID As String,
            ByVal dTOTAL As Double) As Boolean
        ' Any runtime error, such as an unreadable file, bad XML or a SQL failure, jumps to
        ' MError, which shows the error and returns False.
        On Error GoTo MError
        Dim bOk As Boolean = False
        Dim iAttribute As Integer = 0
        Dim iNodeChijo As Integer = 0
        Dim iAttributeChijo As Integer = 0
        Dim iNodeNieto As Integer = 0

        Dim sAcuseCANC As String = ""
        Dim dFechaTimbrado As Date
        Dim CmdGuardaInfoFiscal As System.Data.SqlClient.SqlCommand = Nothing
        Dim sat_defaul As New SAT_ConsultaResult


        Xml = New XmlDocument()
        Xml.Load(Trim(ArchivoXml))
        Dim NodePadre As XmlNode = Xml.DocumentElement

        Dim NomNode As String = ""
        Dim xmlNodoPadre As XmlNode

        Dim iNode As Integer = 0
        Dim iNodeHijo As Integer = 0
        Dim Emisor As Boolean = False
        Dim Receptor As Boolean = False




        iAttribute = 0
        iNodeChijo = 0
        iAttributeChijo = 0
        iNodeNieto = 0
        bOk = False
        ' Only the document's top-level nodes are walked (declaration, comments, root), so the
        ' root must have the expected name for anything to be read.
        While iNode < Xml.ChildNodes.Count
            If iOpc = 1 Then
                ' Names are uppercased before comparing, so the root must use the literal "cfdi"
                ' prefix in any case; another prefix bound to the same namespace is not matched.
                If Xml.ChildNodes(iNode).Name.Trim.ToUpper = "CFDI:COMPROBANTE" Then
                    ' The attribute counter is never reset for another root, which is enough
                    ' because a document has a single root element.
                    While iAttribute < Xml.ChildNodes(iNode).Attributes.Count
                        If Xml.ChildNodes(iNode).Attributes.Item(iAttribute).Name.Trim.ToUpper = ("FECHA") Then
                            Dim sFec As String = Xml.ChildNodes(iNode).Attributes.Item(iAttribute).Value

                        End If

                        If Xml.ChildNodes(iNode).Attributes.Item(iAttribute).Name.Trim.ToUpper = ("TIPOCAMBIO") Then
                            Dim dTipoCambio As Double = Xml.ChildNodes(iNode).Attributes.Item(iAttribute).Value
                        End If

                        If Xml.ChildNodes(iNode).Attributes.Item(iAttribute).Name.Trim.ToUpper = ("TOTAL") Then
                            ' The file's Total replaces the dTOTAL argument; the string is
                            ' converted to Double implicitly.
                            dTOTAL = Xml.ChildNodes(iNode).Attributes.Item(iAttribute).Value
                        End If
                        iAttribute += 1
                    End While

                    While iNodeChijo < Xml.ChildNodes(iNode).ChildNodes.Count
                        ' The counter is reset for each child, so Emisor and Receptor each scan
                        ' their own attributes from the first one.
                        iAttributeChijo = 0
                        If Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).Name.ToUpper.Trim = "CFDI:EMISOR" Then
                            While iAttributeChijo < Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).Attributes.Count
                                If Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).Attributes.Item(iAttributeChijo).Name.ToUpper.Trim = "RFC" Then
                                    sRFCE = Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).Attributes.Item(iAttributeChijo).Value
                                End If
                                iAttributeChijo += 1
                            End While
                        End If

                        If Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).Name.ToUpper.Trim = "CFDI:RECEPTOR" Then
                            While iAttributeChijo < Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).Attributes.Count
                                If Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).Attributes.Item(iAttributeChijo).Name.ToUpper.Trim = "RFC" Then
                                    sRFCR = Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).Attributes.Item(iAttributeChijo).Value
                                End If
                                iAttributeChijo += 1
                            End While
                        End If
                        If Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).Name.ToUpper.Trim = "CFDI:COMPLEMENTO" Then
                            iAttributeChijo = 0
                            While iAttributeChijo < Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).ChildNodes.Count
                                ' Unlike the other checks, this name comparison is case-sensitive
                                ' and needs the "tfd" prefix exactly.
                                If Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).ChildNodes(iAttributeChijo).Name = "tfd:TimbreFiscalDigital" Then
                                    Dim t As XmlElement = CType(Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).ChildNodes(iAttributeChijo), XmlElement)
                                    If (t.HasAttribute("UUID")) Then
                                        sUUID = Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).ChildNodes(iAttributeChijo).Attributes("UUID").InnerText
                                    End If
                                    If (t.HasAttribute("FechaTimbrado")) Then
                                        ' UUID and FechaTimbrado are each read only when present;
                                        ' otherwise sUUID keeps the caller's value and the date
                                        ' keeps its default.
                                        dFechaTimbrado = CDate(Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).ChildNodes(iAttributeChijo).Attributes("FechaTimbrado").InnerText)
                                    End If
                                End If
                                iAttributeChijo += 1
                            End While

                        End If
CompComp:
                        iNodeChijo += 1
                    End While
                End If
            End If
            If iOpc = 0 Then

                ' An acuse root named "Acuse" in any case and without a prefix is expected; the
                ' acuse carries no stamping date, so the current time is stored instead.
                If Xml.ChildNodes(iNode).Name.Trim.ToUpper = "ACUSE" Then
                    iNodeChijo = 0
                    iAttributeChijo = 0
                    dFechaTimbrado = DateTime.Now
                    While iNodeChijo < Xml.ChildNodes(iNode).ChildNodes.Count
                        If Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).Name.Trim.ToUpper = "SIGNATURE" Then
                            While iAttributeChijo < Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).ChildNodes.Count
                                If Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).ChildNodes(iAttributeChijo).Name.Trim.ToUpper = "SIGNATUREVALUE" Then
                                    sAcuseCANC = Xml.ChildNodes(iNode).ChildNodes(iNodeChijo).ChildNodes(iAttributeChijo).InnerText
                                    ' Finding SignatureValue switches the flow to option 2. If it
                                    ' is absent, iOpc stays 0, neither save branch runs and False
                                    ' is returned.
                                    iOpc = 2
                                End If
                                iAttributeChijo += 1
                            End While

                        End If
                        iNodeChijo += 1
                    End While
                End If
            End If
            iNode += 1
        End While
SGTE:
        ' A stamped CFDI is saved only if a UUID was found or passed in; it starts with default
        ' status values rather than a SAT query.
        If iOpc = 1 Then
            If Len(Trim(sUUID)) > 0 Then
                ' This text is exactly 25 characters counting its trailing space, the full size of
                ' the @sat_CodigoEstatus parameter.
                sat_defaul.CodigoEstatus = "S - Comprobante obtenido "
                sat_defaul.Estado = "Vigente"
                sat_defaul.EsCancelable = ""
                sat_defaul.EstatusCancelacion = ""
                ' The SqlXml value reads from this open reader, so the reader is closed only after
                ' ExecuteNonQuery has consumed the file.
                Dim xmlRead As New XmlTextReader(ArchivoXml)
                Dim xmlValue As New Data.SqlTypes.SqlXml(xmlRead)

                ' Both save branches call the same procedure, which tells them apart by @iOpc (1
                ' or 2); @iError and @msg come back as outputs.
                CmdGuardaInfoFiscal = New System.Data.SqlClient.SqlCommand("CLI_SP_SetInfo_FiscalBD", Glb_cnnServer())
                CmdGuardaInfoFiscal.CommandType = CommandType.StoredProcedure

                With CmdGuardaInfoFiscal.Parameters.Add("@iOpc", SqlDbType.Int)
                    .Value = iOpc
                    .Direction = ParameterDirection.Input
                End With

                With CmdGuardaInfoFiscal.Parameters.Add("@sCve_Documento", SqlDbType.NVarChar, 60)
                    .Value = sCve_Documento
                    .Direction = ParameterDirection.Input
                End With

                With CmdGuardaInfoFiscal.Parameters.Add("@sXml", SqlDbType.Xml)
                    .Value = xmlValue
                    .Direction = ParameterDirection.Input
                End With


                With CmdGuardaInfoFiscal.Parameters.Add("@dFechaTimbrado", SqlDbType.DateTime)
                    .Value = dFechaTimbrado
                    .Direction = ParameterDirection.Input
                End With

                With CmdGuardaInfoFiscal.Parameters.Add("@sUUID", SqlDbType.NVarChar, 60)
                    .Value = sUUID
                    .Direction = ParameterDirection.Input
                End With

                With CmdGuardaInfoFiscal.Parameters.Add("@sAcuseCANC", SqlDbType.NVarChar, 500)
                    .Value = sAcuseCANC
                    .Direction = ParameterDirection.Input
                End With

                'Guardar datos defuault
                With CmdGuardaInfoFiscal.Parameters.Add("@sat_CodigoEstatus", SqlDbType.NVarChar, 25)
                    .Value = sat_defaul.CodigoEstatus
                    .Direction = ParameterDirection.Input
                End With

                With CmdGuardaInfoFiscal.Parameters.Add("@sat_EsCancelable", SqlDbType.NVarChar, 25)
                    .Value = sat_defaul.EsCancelable
                    .Direction = ParameterDirection.Input
                End With

                With CmdGuardaInfoFiscal.Parameters.Add("@sat_Estado", SqlDbType.NVarChar, 50)
                    .Value = sat_defaul.Estado
                    .Direction = ParameterDirection.Input
                End With

                With CmdGuardaInfoFiscal.Parameters.Add("@sat_EstatusCancelacion", SqlDbType.NVarChar, 100)
                    .Value = sat_defaul.EstatusCancelacion
                    .Direction = ParameterDirection.Input
                End With

                'Fin guardar datos defuault

                With CmdGuardaInfoFiscal.Parameters.Add("@iError", SqlDbType.Int)
                    .Direction = ParameterDirection.Output
                End With

                With CmdGuardaInfoFiscal.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
                    .Direction = ParameterDirection.Output
                End With

                CmdGuardaInfoFiscal.ExecuteNonQuery()
                xmlRead.Close()

                ' Any non-zero @iError shows the procedure's message and makes the result False;
                ' zero makes it True.
                If Not CmdGuardaInfoFiscal.Parameters("@iError").Value = 0 Then
                    MsgBox("Error al Intentar Guardar informacion  [" + CmdGuardaInfoFiscal.Parameters("@msg").Value + "]", MsgBoxStyle.Exclamation, "SP_Aplicar_Teso")
                    bOk = False
                Else
                    bOk = True
                End If
                CmdGuardaInfoFiscal = Nothing
            End If 'Validacion UUID

        End If

        If iOpc = 2 Then
            ' An acuse with a signature value is enough to continue even without a UUID. In that
            ' case the SAT query goes out with an empty id. The SAT response replaces the default
            ' status values used in the option 1 branch.
            If (Len(Trim(sUUID)) > 0 Or Len(Trim(sAcuseCANC)) > 0) Then
                'Actualizamos estatus fiscal de la Factura

                sat_defaul = ActualizaEstatusFiscalDeFactura(Trim(sCve_Documento), Trim(sUUID), Trim(sRFCE), Trim(sRFCR), dTOTAL)

                Dim xmlRead As New XmlTextReader(ArchivoXml)
                Dim xmlValue As New Data.SqlTypes.SqlXml(xmlRead)

                ' Parameters match the option 1 branch, except that the status columns carry the
                ' values returned by SAT.
                CmdGuardaInfoFiscal = New System.Data.SqlClient.SqlCommand("CLI_SP_SetInfo_FiscalBD", Glb_cnnServer())
                CmdGuardaInfoFiscal.CommandType = CommandType.StoredProcedure

                With CmdGuardaInfoFiscal.Parameters.Add("@iOpc", SqlDbType.Int)
                    .Value = iOpc
                    .Direction = ParameterDirection.Input
                End With

                With CmdGuardaInfoFiscal.Parameters.Add("@sCve_Documento", SqlDbType.NVarChar, 60)
                    .Value = sCve_Documento
                    .Direction = ParameterDirection.Input
                End With

                With CmdGuardaInfoFiscal.Parameters.Add("@sXml", SqlDbType.Xml)
                    .Value = xmlValue
                    .Direction = ParameterDirection.Input
                End With


                With CmdGuardaInfoFiscal.Parameters.Add("@dFechaTimbrado", SqlDbType.DateTime)
                    .Value = dFechaTimbrado
                    .Direction = ParameterDirection.Input
                End With

                With CmdGuardaInfoFiscal.Parameters.Add("@sUUID", SqlDbType.NVarChar, 60)
                    .Value = sUUID
                    .Direction = ParameterDirection.Input
                End With

                With CmdGuardaInfoFiscal.Parameters.Add("@sAcuseCANC", SqlDbType.NVarChar, 500)
                    .Value = sAcuseCANC
                    .Direction = ParameterDirection.Input
                End With

                'Guardar datos defuault
                With CmdGuardaInfoFiscal.Parameters.Add("@sat_CodigoEstatus", SqlDbType.NVarChar, 25)
                    .Value = sat_defaul.CodigoEstatus
                    .Direction = ParameterDirection.Input
                End With

                With CmdGuardaInfoFiscal.Parameters.Add("@sat_EsCancelable", SqlDbType.NVarChar, 25)
                    .Value = sat_defaul.EsCancelable
                    .Direction = ParameterDirection.Input
                End With

                With CmdGuardaInfoFiscal.Parameters.Add("@sat_Estado", SqlDbType.NVarChar, 50)
                    .Value = sat_defaul.Estado
                    .Direction = ParameterDirection.Input
                End With

                With CmdGuardaInfoFiscal.Parameters.Add("@sat_EstatusCancelacion", SqlDbType.NVarChar, 100)
                    .Value = sat_defaul.EstatusCancelacion
                    .Direction = ParameterDirection.Input
                End With

                'Fin guardar datos defuault

                With CmdGuardaInfoFiscal.Parameters.Add("@iError", SqlDbType.Int)
                    .Direction = ParameterDirection.Output
                End With

                With CmdGuardaInfoFiscal.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
                    .Direction = ParameterDirection.Output
                End With

                CmdGuardaInfoFiscal.ExecuteNonQuery()
                xmlRead.Close()

                If Not CmdGuardaInfoFiscal.Parameters("@iError").Value = 0 Then
                    MsgBox("Error al Intentar Guardar informacion  [" + CmdGuardaInfoFiscal.Parameters("@msg").Value + "]", MsgBoxStyle.Exclamation, "SP_Aplicar_Teso")
                    bOk = False
                Else
                    bOk = True
                End If
                CmdGuardaInfoFiscal = Nothing
            End If

        End If

        Return bOk
        Exit Function
' The command reference is dropped and the error text shown; the caller only sees False.
MError:
        CmdGuardaInfoFiscal = Nothing
        MsgBox("Error: " & Err.Description, MsgBoxStyle.Exclamation, "GuardarInfoCFDI")
        Return False
    End Function

    ''' <summary>
    ''' Fetches the stored XML of a document through SP_GetXML. It returns an empty string when the
    ''' procedure reports an error or the stored value is null, so callers cannot tell those cases
    ''' apart from the result.
    ''' </summary>
    Public Function DescargarXML(ByVal sCve_Documento As String) As String
        Dim xmlVacio As New Data.SqlTypes.SqlXml
        Dim sXml As String
        Dim CmdXml As System.Data.SqlClient.SqlCommand = Nothing

        CmdXml = New System.Data.SqlClient.SqlCommand("SP_GetXML", Glb_cnnServer())
        CmdXml.CommandType = CommandType.StoredProcedure

        With CmdXml.Parameters.Add("@sCve_Documento", SqlDbType.NVarChar, 60)
            .Value = sCve_Documento
            .Direction = ParameterDirection.Input
        End With

        ' Size -1 declares NVARCHAR(MAX), so the output is not cut at a fixed length.
        With CmdXml.Parameters.Add("@sXml", SqlDbType.NVarChar, -1)
            .Direction = ParameterDirection.Output
        End With

        With CmdXml.Parameters.Add("@iError", SqlDbType.Int)
            .Direction = ParameterDirection.Output
        End With

        With CmdXml.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
            .Direction = ParameterDirection.Output
        End With

        CmdXml.ExecuteNonQuery()

        If Not CmdXml.Parameters("@iError").Value = 0 Then
            MsgBox("Error al Intentar Guardar informacion  [" + CmdXml.Parameters("@msg").Value + "]", MsgBoxStyle.Exclamation, "SP_Aplicar_Teso")
            ' An empty string is returned when the procedure reports an error.
            DescargarXML = ""
        Else
            ' A null XML column comes back as DBNull, which is turned into an empty string after
            ' telling the user.
            If IsDBNull(CmdXml.Parameters("@sXml").Value) Then
                sXml = ""
                MsgBox("El xml no existe en la BD ", MsgBoxStyle.Exclamation, "Informacion no encontrada")
            Else
                sXml = CmdXml.Parameters("@sXml").Value
            End If
            DescargarXML = sXml
        End If
        CmdXml = Nothing
    End Function

    Public Function ReGeneraXML(ByVal iOpc As Integer, ByVal sMovmiento As String, ByVal sCliente As String) As Boolean
    End Function

#End Region
End Module
