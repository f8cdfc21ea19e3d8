' Wraps a remote CFDI web service in shared methods for stamping, cancelling, checking the
' balance, looking up a UUID and fetching stored documents. Results come back through ByRef code
' and message arguments rather than exceptions. timbrarV52 delegates the HTTP post to
' timbrarV5Xml52 and then cross-checks the returned UUID and seal. getCfdiPorXML chains getUUID
' into getCfdiPorUUID, which goes through getTodo. Cancellation posts a line-based KEY=value text
' through ws2_V4 to c_host, while the balance, UUID and retrieval calls use g_host. In the HTTP
' calls, 0 means success, 998 a non-OK status and 991 a reply with no codigo header.
Imports System.IO
Imports System.Net
Imports System.Text
Imports lib_r
Imports lib_q

''' <summary>
''' Every member is Shared, so the two host fields are the only state kept between calls.
''' </summary>
Public Class ComercioDigitalCFDIv4
    ''' <summary>
    ''' Reloaded from NetVariables.Glb_host_PAC on each cancellation and then read at once to build
    ''' the cancellation URL. No scheme is added to it, so the configured value must carry one for
    ''' WebRequest.Create to accept it; otherwise the exception path in ws2_V4 returns "003".
    ''' </summary>
    Public Shared c_host As String
    ''' <summary>
    ''' Base address for getSaldo, getUUID and getTodo only. Stamping takes its host as an argument,
    ''' and cancellation uses c_host.
    ''' </summary>
    Public Shared g_host As String = "https://app2.comercio-digital.mx"

    ''' <summary>
    ''' Resets every output, then delegates the post to timbrarV5Xml52. On code 0 it fills the
    ''' timbre fields from the stamped XML and runs two consistency checks, so a 0 returned here
    ''' means the server reported success and both checks passed.
    ''' </summary>
    Public Shared Sub timbrarV52(host As String, usr_ws As String, pwd_ws As String, tipo2 As String, xml1 As String, email As String, ByRef codigo As Integer, ByRef errMsg As String, ByRef xml_tim As String, ByRef cadena As String, ByRef saldo As Integer,
                                      ByRef uuid As String, ByRef fecha_timbre As DateTime, ByRef sello_sat As String, ByRef serie_sat As String, ByRef errEmail As String)
        ' 16-Abr-2022  se importo de ws1_v4_CFDI 2019iin.vb
        ' una llamada que timbra y hace la validacion del uuud 16-abr-022
        ' prepara a obtener UUIS desde el cfdi_sin_timbrar
        ' 18/7/2022 se agrega validacion del sello original del cfdi vs el del timbre
        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12  ' 24-Jul-2022

        xml_tim = ""
        cadena = ""
        saldo = 0
        uuid = ""
        ' A date of 1900-01-01 is left in fecha_timbre whenever stamping does not return code 0.
        fecha_timbre = New DateTime(1900, 1, 1)
        sello_sat = ""
        serie_sat = ""
        codigo = 999 : errMsg = ""
        errEmail = ""

        Dim uuid_p As String = ""
        ' The text is sent as UTF-8 bytes. uuid_p receives the server's uuid response header,
        ' which is kept apart from the UUID read out of the stamped XML so the two can be compared
        ' below.
        timbrarV5Xml52(host, usr_ws, pwd_ws, tipo2, Encoding.UTF8.GetBytes(xml1), email, codigo, errMsg, xml_tim, uuid_p, saldo, errEmail)

        ' On any other code, only what timbrarV5Xml52 already filled (xml_tim, saldo, errMsg,
        ' errEmail) carries information. The remaining outputs keep their reset values.
        If codigo = 0 Then
            uuid = R.get_xml(xml_tim, "UUID")
            fecha_timbre = R.str_dt(R.get_xml(xml_tim, "FechaTimbrado"))
            sello_sat = R.get_xml(xml_tim, "SelloSAT") ' 22-may-2021
            serie_sat = R.get_xml(xml_tim, "NoCertificadoSAT") ' 22-may-2021
            ' prepara la cadena original del timbre como texto
            Dim sello1 As String = R.get_xml(xml1, "Sello")
            ' Mixes sources: UUID, date and certificate number come from the stamped XML, but the
            ' seal comes from the caller's unstamped xml1. It runs before the checks, so cadena
            ' and the other fields stay populated even when 766 or 767 is returned.
            cadena = R.gen_cadena_tim(uuid, fecha_timbre, sello1, serie_sat)
            ' If the server sent no uuid header, uuid_p stays "", so any non-empty UUID in the XML
            ' gives 766. For example, XML UUID "abc…" against an empty header fails.
            If uuid <> uuid_p Then
                codigo = 766
                errMsg = "766 UUID recibida es distina a " & uuid_p
                Exit Sub
            End If
            ' 11-jul-2022 valida sello de cfdi vs sello del timbre
            If tipo2 = "TIMBRE" Then
                ' Runs only when tipo2 is exactly "TIMBRE" (case-sensitive). It compares the seal
                ' stored in the stamped XML with the seal of the submitted XML. It does not exit,
                ' but it is the last step, so every output filled above stays set.
                If R.get_xml(xml_tim, "SelloCFD") <> sello1 Then
                    codigo = 767 '( # 765 "Sello Original en CFDI es distinto al Sello Original del Timbre"	SAT)
                    errMsg = "765 Sello Original en CFDI es distinto al Sello Original del Timbre"
                End If
            End If

        End If


    End Sub
    ''' <summary>
    ''' Checks run in a fixed order and each failure exits before any network traffic: user,
    ''' password, XML payload, then optional email. Only after all pass is the host resolved and the
    ''' request sent.
    ''' </summary>
    Public Shared Sub timbrarV5Xml52(host As String, usr_ws As String, pwd_ws As String, tipo2 As String, cfdi_sin_timbrar() As Byte,
                                    email As String,
                                 ByRef codigo As Integer, ByRef errMsg As String, ByRef xml_tim As String, ByRef uuid As String,
                                 ByRef saldo As Integer, ByRef errEmail As String)  ' 12-nov-2021
        'Modif: 12-nov-201 Obtiene header errmsgmai con error email
        ' timbra CFDI version 5 sin agregar addenda
        ' En codigo viene el error
        'Entradas
        '   tipo   es  CFDI   /   REFERENCIA   /   RECEPCION   /   TIMBRE   o tipos de recibo nomina    /  id de referecia
        'Salidas
        '   codigo: si timbro es cero, en caso de error: 701, 702 usuario/password, 711 xml vacio, 771 email invalido, 833 error txm, 998 error http (texto en msg)
        '   xml_tim  XML timbrado en formato texto
        '   errMsg texto de error si no fue 0 en codigo
        '   uuid   987-987-...

        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        codigo = 999
        errMsg = ""
        xml_tim = ""
        uuid = ""
        saldo = 0
        errEmail = ""

        ' Accepts users of 12 or 13 characters, the same range getTodo applies to rfc. Or
        ' evaluates all three operands even when the length already fails.
        If usr_ws.Length < 12 Or usr_ws.Length > 13 Or Q.checkForSQLInjection(usr_ws) Then
            codigo = 701
            errMsg = "701  Error Usuario/Password Invalido"
            Exit Sub
        End If
        If pwd_ws = "" Then
            codigo = 702
            errMsg = "702  Error usuario/password invalido"
            Exit Sub
        End If

        If cfdi_sin_timbrar Is Nothing Then
            codigo = 711
            errMsg = "711 Contenido XML vacio"
            Exit Sub
        End If
        ' Payloads under 200 bytes count as empty and get the same 711 as Nothing; for example, a
        ' 150-byte fragment is rejected here.
        If cfdi_sin_timbrar.Length < 200 Then
            codigo = 711
            errMsg = "711 Contenido XML vacio"
            Exit Sub
        End If
        ' Email is optional; it is validated and sent only when non-empty.
        If email <> "" Then
            If Not R.valida_email(email) Or Q.checkForSQLInjection(email) Then
                codigo = 771
                errMsg = "771  Error email Invalido"
                Exit Sub
            End If
        End If

        Dim postVar As HttpWebRequest = Nothing
        Dim wr As HttpWebResponse = Nothing
        Dim code As HttpStatusCode
        Dim post_url As String

        ' 18-abr-2021 maneja http para ip
        If host = "" Then
            ' An empty host falls back to a fixed test host name.
            host = "pruebas.comercio-digital.mx"
        End If
        Dim http1 As String = "https://"
        ' Three cases. A host containing "10.1.1." is used over plain http. A host that already
        ' has "://" is used exactly as given. Any other host gets https, and the service domain
        ' suffix is appended unless present, so "app2" becomes "app2" plus that suffix.
        If host.Contains("10.1.1.") Then
            http1 = "http://"
        ElseIf host.Contains("://") Then
            http1 = "" ' a host given with its scheme (the test host setting HostPruebasPAC)
        Else
            If Not host.Contains("comercio-digital.mx") Then
                host = host & ".comercio-digital.mx"
            End If
        End If

        ' post_url is also reused in the 833 error text, so the resolved address shows up in
        ' failures.
        post_url = http1 & host & "/timbre4/timbrarV5"
        Try


            postVar = DirectCast(WebRequest.Create(post_url), HttpWebRequest)
            postVar.Method = "POST"
            postVar.ContentType = "text/plain"
            ' A request taking longer than 15 seconds throws and is reported as 833.
            postVar.Timeout = 15000 ' 15 segundos
            ' Must equal the number of bytes written to the request stream below, or the write
            ' fails.
            postVar.ContentLength = cfdi_sin_timbrar.Length

            ' Credentials, tipo and email travel as custom request headers; the body carries only
            ' the XML bytes.
            postVar.Headers.Add("usrws", usr_ws)
            postVar.Headers.Add("pwdws", pwd_ws)

            postVar.Headers.Add("tipo", tipo2)
            If email <> "" Then
                ' Email is lowercased before it is sent.
                email = email.ToLower
                postVar.Headers.Add("email", email)
            End If

            Dim requestStream As Stream = postVar.GetRequestStream()
            requestStream.Write(cfdi_sin_timbrar, 0, cfdi_sin_timbrar.Length)
            requestStream.Close()

            ' GetResponse throws a WebException for 4xx and 5xx statuses, so those end in the 833
            ' branch. Only non-error statuses other than 200 reach the 998 check.
            wr = DirectCast(postVar.GetResponse(), HttpWebResponse)
            code = wr.StatusCode

            If code <> HttpStatusCode.OK Then
                codigo = 998
                errMsg = "998 Error HTTP " & code.ToString
                Exit Sub
            End If

            ' Reads the whole body as text, detecting UTF-8 by default; this is the stamped XML.
            Dim sr As StreamReader = New StreamReader(wr.GetResponseStream)
            xml_tim = sr.ReadToEnd()
            sr.Close()

            Dim cadena_saldo As String = ""
            ' If the saldo header is absent, saldo stays 0.
            If wr.GetResponseHeader("saldo") IsNot Nothing Then
                cadena_saldo = wr.GetResponseHeader("saldo")
                saldo = Q.toi(cadena_saldo)
            End If

            If wr.GetResponseHeader("uuid") IsNot Nothing Then
                uuid = wr.GetResponseHeader("uuid")
            End If
            ' errMsg and errEmail are copied whenever the headers exist, even if codigo later
            ' turns out to be 0.
            If wr.GetResponseHeader("errmsg") IsNot Nothing Then
                errMsg = wr.GetResponseHeader("errmsg")
            End If
            If wr.GetResponseHeader("erremail") IsNot Nothing Then
                errEmail = wr.GetResponseHeader("erremail")
            End If


            ' codigo is decided last, from the header alone. A missing header gives 991 even
            ' though xml_tim and uuid may already be filled.
            If wr.GetResponseHeader("codigo") Is Nothing Then
                codigo = 991
            Else
                cadena_saldo = wr.GetResponseHeader("codigo")
                codigo = Q.toi(cadena_saldo)
            End If
        Catch ex As Exception
            ' Any exception, including timeouts and protocol errors, lands here. Outputs set
            ' before the failure keep their values.
            codigo = 833
            errMsg = "833 Error TXM " & post_url & "   err=" & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Continues only when tipo2 is exactly "cfdi" or "reten". The request is a text body of
    ''' KEY=value lines sent through ws2_V4, and the acknowledgement comes back in acuse.
    ''' </summary>
    Public Shared Sub cancelarPorUUIDconCSD_V4(tipo2 As String, usr_ws As String, pwd_ws As String, rfcEmisor As String, uuid As String,
                                          pve As String, b64Key As String, b64Cert As String, emailE As String, emailR As String, rfcR As String,
                                          total As String, tipoC As String, motivo As String, uuidRel As String,
                                          ByRef codigo As Integer, ByRef mensaje As String, ByRef acuse As String)
        'Modif: 12-nov-2018  se agrega parametro tipoC complemento para cancelacion 01 =icom
        'Modif: 6 may-2019  se agrega rfcE para reten 20 y parametro tipo1 para cancel dif (reten o cfdi)
        ' motivo: 02 sin rel   01 con rel       parametro tipo como valor cfdi   ofreten
        'codigo: 999 desconocido  0 ok   866 error al cancelar     ( otros igual que timbrar )
        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        ' The host is re-read and trimmed on every call, so a change to the global setting takes
        ' effect on the next cancellation.
        c_host = Trim(NetVariables.Glb_host_PAC)

        codigo = 999
        mensaje = ""
        acuse = ""
        Dim codigoW As String = Nothing


        ' OrElse stops at the first failing condition, unlike the Or used in the stamping checks.
        If usr_ws.Length < 12 OrElse usr_ws.Length > 13 OrElse Q.checkForSQLInjection(usr_ws) Then
            codigo = 701
            mensaje = "701  Error Usuario/Password Invalido"
            Exit Sub
        End If
        If Equals(pwd_ws, "") Then
            codigo = 702
            mensaje = "802  Error usuario/password invalido"
            Exit Sub
        End If

        ' Object.Equals with Nothing is true only for a null tipo2, so an empty string passes this
        ' test and then fails the value check.
        If Not Equals(tipo2, Nothing) Then
            If (Equals(tipo2, "cfdi") OrElse Equals(tipo2, "reten")) Then


                ' Each field is one KEY=value line ending in a line feed. The fixed keys come
                ' first and always request the acknowledgement with ACUS=SI; the optional keys
                ' follow in a set order.
                Dim lf = vbLf
                Dim textC As String = "USER=" & usr_ws & lf & "PWDW=" & pwd_ws & lf & "RFCE=" & rfcEmisor & lf & "UUID=" & uuid & lf & "PWDK=" & pve & lf &
                                      "KEYF=" & b64Key & lf & "CERT=" & b64Cert & lf & "TIPO1=" & tipo2 & lf & "MOTIVO=" & motivo & lf & "ACUS=SI" & lf

                ' Optional fields are appended only when they differ from "". A Nothing value is
                ' not equal to "" under Object.Equals, so it still adds its key with an empty
                ' value; for example, uuidRel = Nothing yields "UUIDREL=" followed by a line feed.
                If Not Equals(uuidRel, "") Then
                    textC = textC & "UUIDREL=" & uuidRel & lf
                End If
                ' 15-jun-2020
                If Not Equals(emailE, "") Then
                    textC = textC & "EMAILE=" & emailE & lf
                End If
                If Not Equals(emailR, "") Then
                    textC = textC & "EMAILR=" & emailR & lf
                End If
                If Not Equals(rfcR, "") Then
                    textC = textC & "RFCR=" & rfcR & lf
                End If
                If Not Equals(total, "") Then
                    textC = textC & "TOTAL=" & total & lf
                End If
                If Not Equals(tipoC, "") Then
                    textC = textC & "TIPOC=" & tipoC & lf
                End If

                ' ws2_V4 fills mensaje and acuse directly. On False, only the string code is
                ' converted here; on True the code is 0 and acuse holds the response body.
                If Not ws2_V4(c_host & "/cancela4/cancelarUuid", textC, codigoW, mensaje, acuse) Then
                    codigo = Q.toi(codigoW)
                    Exit Sub
                End If
                codigo = 0
                Exit Sub
            End If
        End If

        ' Reached for a null tipo2 or any other value, including "CFDI" in upper case.
        codigo = 4
        mensaje = "004  tipo no es cfdi o reten"

    End Sub
    ''' <summary>
    ''' Posts a UTF-8 text body with a one-minute timeout. It returns True only when the codigo
    ''' response header converts to 0; the HTTP status alone never signals success.
    ''' </summary>
    Public Shared Function ws2_V4(url1 As String, txt As String, ByRef codigo As String, ByRef errMsg As String, ByRef acuse As String) As Boolean
        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        'codigo: 0 ok
        '        otro valor es error
        codigo = "999" ' desconocido
        errMsg = ""
        acuse = ""

        ' Prints the target URL to the console on every call.
        Console.WriteLine(url1)
        Try
            Dim par1 = Encoding.UTF8.GetBytes(txt)
            Dim postVar = DirectCast(System.Net.WebRequest.Create(url1), System.Net.HttpWebRequest)
            postVar.Method = "POST"
            postVar.ContentType = "text/plain"
            postVar.Timeout = 60000 ' 1 minuto

            postVar.ContentLength = par1.Length
            Dim requestStream As Stream = postVar.GetRequestStream()
            requestStream.Write(par1, 0, par1.Length)
            requestStream.Close()

            Dim wr = DirectCast(postVar.GetResponse(), System.Net.HttpWebResponse)
            Dim code = wr.StatusCode
            If code <> System.Net.HttpStatusCode.OK Then
                codigo = "998"
                ' Joining the status enum with & produces its number (for example "Error HTTP
                ' 201"), while the other methods use ToString, which gives the name.
                errMsg = "Error HTTP " & code
                Return False
            End If
            Dim sr As StreamReader = New StreamReader(wr.GetResponseStream)
            acuse = sr.ReadToEnd()
            sr.Close()
            ' The body is already in acuse before the header is checked, so it stays filled even
            ' when False is returned.
            If wr.GetResponseHeader("codigo") Is Nothing Then
                codigo = "991"
            Else
                codigo = wr.GetResponseHeader("codigo")
            End If
            If wr.GetResponseHeader("errmsg") IsNot Nothing Then errMsg = wr.GetResponseHeader("errmsg")
            If Q.toi(codigo) = 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            ' Exceptions produce the string "003", and acuse is cleared so no partial body is
            ' returned.
            codigo = "003"
            errMsg = "Error CANC TXM " & url1 & "   err=" & ex.Message
            acuse = ""
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fetches the stored XML through getTodo. The text body is re-encoded as UTF-8 bytes, and
    ''' codigo comes from Q.toi of getTodo's string code; a failure whose code reads as 0 gives 999.
    ''' </summary>
    Public Shared Sub getCfdiPorUUID(usr_ws As String, pwd_ws As String, rfcEmisor As String, uuid As String,
                                      ByRef codigo As Integer, ByRef mensaje As String,
                               ByRef cfdi_timbrado() As Byte)
        codigo = 999
        mensaje = ""
        cfdi_timbrado = Nothing

        Dim acuse = ""
        Dim codigoW As String = ""

        ' Requests the stored XML via the ARCH value "XML". Login, RFC and UUID checks happen
        ' inside getTodo, so 701, 798 and 799 come from there.
        If getTodo(usr_ws, pwd_ws, rfcEmisor, uuid, "XML", codigoW, mensaje, acuse) Then
            codigo = 0
            mensaje = "OK"
            cfdi_timbrado = Encoding.UTF8.GetBytes(acuse)
        Else
            codigo = Q.toi(codigoW)
            If codigo = 0 Then codigo = 999
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Uses a GET with the credentials in the query string against g_host, with a 9-second timeout.
    ''' The balance is read from the response body rather than from a header.
    ''' </summary>
    Public Shared Sub getSaldo(usr_ws As String, pwd_ws As String,
                                ByRef codigo As Integer, ByRef mensaje As String,
                         ByRef saldo As Integer)
        ' 11-jun-2019
        codigo = 999
        mensaje = ""
        saldo = 0

        If usr_ws.Length < 12 Or usr_ws.Length > 13 Or Q.checkForSQLInjection(usr_ws) Then
            codigo = 701
            mensaje = "701  Error Usuario/Password Invalido"
            Exit Sub
        End If
        If pwd_ws = "" Then
            codigo = 702
            mensaje = "702  Error usuario/password invalido"
            Exit Sub
        End If


        Dim code As HttpStatusCode
        Dim post_url As String
        Dim wr As HttpWebResponse = Nothing

        post_url = g_host & "/" & "x3/saldo"

        ' Encoding comes before upper-casing, so the letters of the user become upper case:
        ' "abc010101ab1" is sent as "ABC010101AB1". Characters such as "&" become percent escapes,
        ' for example "%26".
        usr_ws = System.Web.HttpUtility.UrlEncode(usr_ws).ToUpper
        pwd_ws = System.Web.HttpUtility.UrlEncode(pwd_ws)

        post_url = post_url & "?usr=" & usr_ws & "&pwd=" & pwd_ws

        Try


            Dim postVar = DirectCast(System.Net.WebRequest.Create(post_url), System.Net.HttpWebRequest)
            postVar.Method = "GET"
            postVar.ContentType = "text/plain"
            postVar.Timeout = 9000
            postVar.ContentLength = 0

            wr = DirectCast(postVar.GetResponse(), System.Net.HttpWebResponse)
            code = wr.StatusCode
            If code <> System.Net.HttpStatusCode.OK Then
                codigo = 998
                mensaje = "Error HTTP " & code.ToString
                Exit Sub
            End If

            Dim sr As StreamReader = New StreamReader(wr.GetResponseStream)
            mensaje = sr.ReadToEnd()
            sr.Close()

            ' The body is converted to saldo as soon as the header exists, before its value is
            ' checked. A non-"000" reply with a numeric body therefore still sets saldo.
            If wr.GetResponseHeader("codigo") Is Nothing Then
                codigo = 991
                mensaje = "No viene codigo error"
                Exit Sub
            Else
                saldo = Q.toi(mensaje)
            End If

            Dim cad1 As String = wr.GetResponseHeader("codigo")
            ' Only the literal text "000" counts as success here. Any other value goes through the
            ' numeric check, and then its integer value becomes codigo.
            If cad1 = "000" Then
                codigo = 0
                Exit Sub
            End If
            If Not Q.es_num(cad1) Then      ' 8-oct-2018  valida codigo numerico
                codigo = 994
                Exit Sub
            End If

            codigo = Q.toi(cad1)
        Catch ex As Exception
            ' Exceptions give the integer 3 here, not the "003" string used by ws2_V4 and getTodo.
            codigo = 3
            mensaje = "Error CANC TXM " & post_url & "   err=" & ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Posts the unstamped XML to g_host with the credentials in the query string. On success the
    ''' server returns the issuer RFC and UUID as response headers, which getCfdiPorXML then uses to
    ''' fetch the stored document.
    ''' </summary>
    Public Shared Sub getUUID(usr_ws As String, pwd_ws As String, cfdi_sin_timbrar() As Byte,
                              ByRef codigo As Integer, ByRef mensaje As String, ByRef rfcEmisor As String, ByRef uuid As String)
        ' 14-jun-2019
        'codigo  0=ok    701 acceso denegado   711 contenido del xml vacio
        '      3 ocurrio exception txm
        'modif 3-abr-2015  se alerto si no viene codigo en header
        ' 30-abr-2015 no permite codigo de error alfanumerico
        ' arma la URL con los campos como parametros
        codigo = 999
        mensaje = ""
        rfcEmisor = ""
        uuid = ""

        If usr_ws.Length < 12 OrElse usr_ws.Length > 13 OrElse Q.checkForSQLInjection(usr_ws) Then
            codigo = 701
            mensaje = "701  Error Usuario/Password Invalido"
            Exit Sub
        End If
        If pwd_ws = "" Then
            codigo = 702
            mensaje = "702  Error usuario/password invalido"
            Exit Sub
        End If
        ' OrElse makes the Nothing test guard the Length access.
        If cfdi_sin_timbrar Is Nothing OrElse cfdi_sin_timbrar.Length < 200 Then
            codigo = 711
            mensaje = "Contenido XML vacio"
            Exit Sub
        End If

        Dim wr As HttpWebResponse = Nothing
        Dim code As HttpStatusCode
        Dim post_url As String

        post_url = g_host & "/" & "x3/getUuid"

        usr_ws = System.Web.HttpUtility.UrlEncode(usr_ws).ToUpper
        pwd_ws = System.Web.HttpUtility.UrlEncode(pwd_ws)

        post_url = post_url & "?usr=" & usr_ws & "&pwd=" & pwd_ws
        Try


            Dim postVar = DirectCast(System.Net.WebRequest.Create(post_url), System.Net.HttpWebRequest)
            postVar.Method = "POST"
            postVar.ContentType = "text/plain"
            postVar.Timeout = 9000
            postVar.ContentLength = cfdi_sin_timbrar.Length

            Dim requestStream As Stream = postVar.GetRequestStream()
            requestStream.Write(cfdi_sin_timbrar, 0, cfdi_sin_timbrar.Length)
            requestStream.Close()

            wr = DirectCast(postVar.GetResponse(), System.Net.HttpWebResponse)
            code = wr.StatusCode
            If code <> System.Net.HttpStatusCode.OK Then
                codigo = 998
                mensaje = "Error HTTP " & code.ToString
                Exit Sub
            End If

            Dim sr As StreamReader = New StreamReader(wr.GetResponseStream)
            ' The body is kept in mensaje on every path after a 200 status, including success.
            mensaje = sr.ReadToEnd()
            sr.Close()

            If wr.GetResponseHeader("codigo") Is Nothing Then
                codigo = 991
                mensaje = "No viene codigo error"
                Exit Sub
            End If


            Dim cad1 As String = wr.GetResponseHeader("codigo")
            ' On "000", absent rfc or uuid headers leave "" and still return 0. getCfdiPorXML
            ' would then pass an empty UUID on, and getTodo rejects it with 798.
            If cad1 = "000" Then
                If wr.GetResponseHeader("rfc") IsNot Nothing Then
                    rfcEmisor = wr.GetResponseHeader("rfc")
                End If
                If wr.GetResponseHeader("uuid") IsNot Nothing Then
                    uuid = wr.GetResponseHeader("uuid")
                End If
                codigo = 0
                Exit Sub
            End If

            If Not Q.es_num(cad1) Then      ' 8-oct-2018  valida codigo numerico
                codigo = 994
                Exit Sub
            End If

            codigo = Q.toi(cad1)
        Catch ex As Exception
            codigo = 3
            mensaje = "Error CANC TXM " & post_url & "   err=" & ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Takes two round trips: getUUID resolves the RFC and UUID of the submitted XML, then
    ''' getCfdiPorUUID downloads the stored stamped XML for them.
    ''' </summary>
    Public Shared Sub getCfdiPorXML(usr_ws As String, pwd_ws As String, cfdi_sin_timbrar() As Byte,
                                      ByRef codigo As Integer, ByRef mensaje As String,
                               ByRef cfdi_timbrado() As Byte)
        codigo = 999
        mensaje = ""
        cfdi_timbrado = Nothing

        ' Repeats the login checks so a bad login returns before any request is made.
        If usr_ws.Length < 12 OrElse usr_ws.Length > 13 OrElse Q.checkForSQLInjection(usr_ws) Then
            codigo = 701
            mensaje = "701  Error Usuario/Password Invalido"
            Exit Sub
        End If
        If pwd_ws = "" Then
            codigo = 702
            mensaje = "702  Error usuario/password invalido"
            Exit Sub
        End If

        Dim uuid As String = ""
        Dim rfc As String = ""
        ' rfc and uuid come only from the server's response headers.
        getUUID(usr_ws, pwd_ws, cfdi_sin_timbrar, codigo, mensaje, rfc, uuid)
        If codigo <> 0 Then
            Exit Sub
        End If

        ' Overwrites codigo and mensaje with the result of the download.
        getCfdiPorUUID(usr_ws, pwd_ws, rfc, uuid, codigo, mensaje, cfdi_timbrado)


    End Sub
    ''' <summary>
    ''' Posts a KEY=value text to g_host and returns the response body in acuse on success. The
    ''' string codigo starts as "", not "999", and each failure path sets its own value.
    ''' </summary>
    Public Shared Function getTodo(usr As String, pwd As String, rfc As String, uuid As String, tipo As String,
                                     ByRef codigo As String, ByRef desc_err As String, ByRef acuse As String) As Boolean
        ' en caso de error en codigo viene el numero y en desc_err la descripcion
        ' 18-may-2016  se agrego la validacion del login

        'tipo=archivo a obtener
        '   PDF XML XMLTimbre CBBtext ACUSE


        codigo = "" : desc_err = "" : acuse = ""


        ' No injection check is applied here, unlike the other entry points. Only the 12–13 length
        ' and a non-empty password are required.
        If usr.Length < 12 OrElse usr.Length > 13 OrElse pwd = "" Then
            codigo = "701"
            desc_err = "usuario/password invalido"
            Return False
        End If

        ' An empty rfc is allowed and sent as "RFCE=" with no value; a non-empty one must be 12 or
        ' 13 characters.
        If rfc <> "" Then
            If rfc.Length < 12 OrElse rfc.Length > 13 Then
                codigo = "799"
                desc_err = "799 RFC invalido"
                Return False
            End If
        End If
        ' Only the length is tested. A hyphenated 8-4-4-4-12 UUID has exactly 36 characters, while
        ' any other length, including "", gives 798.
        If uuid.Length <> 36 Then
            codigo = "798"
            desc_err = "798 UUID invalida"
            Return False
        End If

        Dim code As HttpStatusCode
        Dim wr As HttpWebResponse = Nothing

        Dim url1 = g_host & "/" & "x3/getTodo"

        ' The user key here is USRW, while cancellation sends USER.
        Dim txt As String = "USRW=" & usr & vbLf & "PWDW=" & pwd & vbLf & "RFCE=" & rfc & vbLf & "UUID=" & uuid & vbLf & "ARCH=" & tipo & vbLf

        Try

            Dim par1 = Encoding.UTF8.GetBytes(txt)
            Dim postVar = DirectCast(System.Net.WebRequest.Create(url1), System.Net.HttpWebRequest)
            postVar.Method = "POST"
            postVar.ContentType = "text/plain"
            ' Allows 90 seconds, the longest timeout in this class.
            postVar.Timeout = 90000

            postVar.ContentLength = par1.Length

            Dim requestStream As Stream = postVar.GetRequestStream()
            requestStream.Write(par1, 0, par1.Length)
            requestStream.Close()

            wr = DirectCast(postVar.GetResponse(), System.Net.HttpWebResponse)
            code = wr.StatusCode
            If code <> System.Net.HttpStatusCode.OK Then
                codigo = "998"
                desc_err = "Error HTTP " & code.ToString
                Return False
            End If

            Dim sr As StreamReader = New StreamReader(wr.GetResponseStream)

            acuse = sr.ReadToEnd()
            sr.Close()

            If wr.GetResponseHeader("codigo") Is Nothing Then
                codigo = "991"
            Else
                codigo = wr.GetResponseHeader("codigo")
            End If
            ' An empty body fails even when codigo is "000", so a True result always comes with a
            ' non-empty acuse.
            If acuse = "" Then
                desc_err = "@@Error Respuesta vacia"
                Return False
            End If

            If Q.toi(codigo) = 0 Then
                Return True
            End If
            ' On a non-zero code the body is the server's error text. It moves to desc_err and
            ' acuse is cleared, so getCfdiPorUUID shows that text in mensaje.
            desc_err = acuse
            acuse = ""
            Return False
        Catch ex As Exception
            ' Any exception, including timeouts and HTTP error statuses raised by GetResponse, is
            ' reported as "003" with the URL and exception message.
            codigo = "003"
            desc_err = "Error TXM " & url1 & "   err=" & ex.Message
            Return False
        End Try


    End Function

End Class
