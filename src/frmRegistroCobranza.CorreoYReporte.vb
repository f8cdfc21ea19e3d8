' Emails a payment complement for the current collection movement as a PDF and an XML attachment,
' and fills the report table that the PDF is rendered from. EnviarPago drives the flow: it checks
' the user's mail account, calls DameReportePago to load dtRptCFDI_PAGO and the salesperson
' address, builds the recipient lists, attaches the downloaded XML and the Crystal Reports PDF,
' and sends over SMTP. The two methods share bErrorReportePago, Glb_MailVendedor and
' dtRptCFDI_PAGO. DameReportePago must therefore run before the report is bound and before the
' salesperson is copied.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports System.Net.Mail
Imports System.Text

Partial Public Class frmRegistroCobranza
    Inherits Form

    ''' <summary>
    ''' Set by DameReportePago when loading the report data fails, and read by EnviarPago right
    ''' after that call to abandon the send; it is reset at the start of each load.
    ''' </summary>
    Private bErrorReportePago As Boolean

#Region "Envio de Correo"
    ''' <summary>
    ''' Reads MovimientoCob, iContactosSeleccionados and Glb_ContactosEmail as already set, asks the
    ''' user to confirm the recipients, and ends with a single message for either success or
    ''' failure.
    ''' </summary>
    Sub EnviarPago()
        ' Any failure jumps to L1, which shows the error and releases the mail. Send is the last risky step, so an
        ' earlier failure means no mail goes out.
        On Error GoTo L1

        Dim sFrom As String = ""
        Dim sTo As String = ""
        Dim sCc As String = ""
        Dim sAsunto As String = "PDF y XML de Complemento Pago"
        Dim i As Integer = 0

        sFrom = Glb_MailUsuario
        ' An empty or blank user address stops here, before any report or mail work is done.
        If sFrom.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar el Complemento y el XML por correo", MsgBoxStyle.Critical, "Imposible Continuar")
            Exit Sub
        Else
            ' This is cleared so the salesperson address can only come from DameReportePago. If
            ' the report returns no rows, it stays empty and no salesperson is copied.
            ' DameReportePago handles its own errors; if it fails, this method stops without
            ' sending.
            Glb_MailVendedor = ""
        End If

        'generamos el reporte para acceder al email del vendedor
        DameReportePago()
        If bErrorReportePago Then Exit Sub

        sTo = Glb_MailUsuario

        ' The user is passed as the first To address only to build the message. Sender is the
        ' system account that also logs into SMTP, while From stays the user.
        Dim mensaje As New MailMessage(sFrom, sTo)
        mensaje.Sender = New Net.Mail.MailAddress(sMailDWH.Trim)
        mensaje.Subject = sAsunto + " " + MovimientoCob
        mensaje.Body = "Envio de " & sAsunto + " Solicitado, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "
        ' RemoveAt(0) drops the user from To and the next line re-adds them as CC, leaving To for
        ' the contacts only.
        mensaje.To.RemoveAt(0)
        mensaje.CC.Add(sTo)

        If Len(Trim(Glb_MailVendedor)) > 0 Then
            mensaje.CC.Add(Glb_MailVendedor)
        End If

        ' Every selected entry goes into the confirmation text, but only non-blank ones become To
        ' addresses. For contacts "a@x", "" and "c@x", sCc is "a@x;;c@x;" and To holds two
        ' addresses.
        If iContactosSeleccionados > 0 Then
            While i <= iContactosSeleccionados - 1
                sCc = sCc + Glb_ContactosEmail(i).Trim + ";"

                If Len(Trim(Glb_ContactosEmail(i))) > 0 Then
                    mensaje.To.Add(Glb_ContactosEmail(i).Trim)
                End If


                i = i + 1
            End While

            If iContactosSeleccionados > 0 Then
                If MsgBox("Se enviara el correo a los suiguientes destinatarios: " + sCc, vbYesNo + MsgBoxStyle.Information, "Deseas Continuar?") = vbNo Then
                    mensaje.Dispose()
                    Exit Sub
                End If
            End If
        Else
            ' A zero count asks whether to send only to the user, who stays in CC; a negative
            ' count exits with no prompt.
            If iContactosSeleccionados = 0 Then
                If MsgBox("No seleccionaste ningun contacto,deseas enviar la " + sAsunto + " unicamente al usuario actual ?", vbYesNo + MsgBoxStyle.Question, "Envio de Correo Electronico") = vbNo Then
                    mensaje.Dispose()
                    Exit Sub
                End If
            Else
                mensaje.Dispose()
                Exit Sub
            End If

        End If

        ' The XML text is encoded as UTF-8 into a memory stream, so nothing is written to disk.
        ' Disposing the message later also releases its attachments and their streams.
        Dim xml As String = CfdiTimbrar.DescargarXML(MovimientoCob.Trim)

        Dim bytes As Byte() = Encoding.UTF8.GetBytes(xml)
        Dim sm As New MemoryStream(bytes)
        mensaje.Attachments.Add(New Attachment(sm, MovimientoCob + ".XML"))


        Dim objArchivo As New FrmReporte
        NombreReporteCrystal = "CFDI33_C.rpt"

        ' The report file is read from the module's folder under the reports path and bound to the
        ' table DameReportePago just filled, so the PDF shows this movement's rows.
        Reporte.Load(Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        Reporte.SetDataSource(dtRptCFDI_PAGO)

        Dim attachment As Attachment
        ' The PDF is exported straight to a stream and attached without a temporary file.
        attachment = New Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), sAsunto + " " + MovimientoCob.Trim + ".pdf")
        mensaje.Attachments.Add(attachment)

        Dim smtp As New SmtpClient(sDominioMail)
        smtp.Port = 26

        ' The body is sent as HTML even though it holds plain text.
        mensaje.IsBodyHtml = True


        smtp.EnableSsl = True
        smtp.Credentials = New Net.NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
        ' On success the client and message are disposed before the confirmation is shown.
        smtp.Send(mensaje)
        smtp.Dispose()
        mensaje.Dispose()
        MsgBox("Se envió el Complemento de Pago y el XML al correo " + sTo, MsgBoxStyle.Information, "Correo enviado ")

        Exit Sub
L1:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error al intentar enviar Comnplemento de Pago por correo")
        ' smtp and mensaje are still Nothing when the failure happened before their declarations
        ' ran, which is why each is checked before disposing.
        If smtp IsNot Nothing Then smtp.Dispose()
        If mensaje IsNot Nothing Then mensaje.Dispose()

    End Sub
#End Region
#Region "Reportes Y Cruces"
    Sub DameReportePago()
        ' Reset first so that a failure on an earlier call does not block a later send.
        bErrorReportePago = False
        On Error GoTo L0
        Dim lComm As SqlClient.SqlDataReader
        Dim SQLstr As String

        lComm = SP_ReporteCFDI_33_C(MovimientoCob)
        ' Rows from any earlier movement are cleared so the report holds only this movement.
        dtRptCFDI_PAGO.Rows.Clear()

        Dim totalletra As String = ""
        Dim ImpLetras As String = ""

        ' Each reader row becomes one row of the report table.
        While lComm.Read
            Dim rowEnc As DataRow = dtRptCFDI_PAGO.NewRow
            rowEnc.Item("versionCFDI") = lComm("version_cfdi").ToString
            ' This is overwritten on every row, so the salesperson address from the last row is
            ' the one EnviarPago copies.
            Glb_MailVendedor = lComm("emailvendedor").ToString.Trim
            rowEnc.Item("uuid") = lComm("uuid").ToString()
            rowEnc.Item("fechatimbrado") = lComm("fechatimbrado").ToString()
            rowEnc.Item("sellocfd") = lComm("sellocfd").ToString()
            rowEnc.Item("sellosat") = lComm("sellosat").ToString()
            rowEnc.Item("nocertificado") = lComm("nocertificado").ToString()
            rowEnc.Item("nocertificadosat") = lComm("nocertificadosat").ToString()
            rowEnc.Item("cadenasat") = lComm("cadenasat").ToString()
            rowEnc.Item("nombreempresa") = lComm("nombreempresa").ToString()
            rowEnc.Item("detalle1") = lComm("detalle1").ToString()
            rowEnc.Item("telefonoempresa") = lComm("telefonoempresa").ToString()
            rowEnc.Item("detalle2") = lComm("detalle2").ToString()
            rowEnc.Item("rfcempresa") = lComm("rfcempresa").ToString()
            rowEnc.Item("lugarexpedicion") = lComm("lugarexpedicion").ToString()
            rowEnc.Item("regimenfiscal") = lComm("regimenfiscal").ToString()
            rowEnc.Item("usocfdi") = lComm("usocfdi").ToString()
            rowEnc.Item("metodopago") = lComm("metodopago").ToString()
            rowEnc.Item("formapago") = lComm("formapago").ToString()
            rowEnc.Item("noctapago") = lComm("noctapago").ToString()
            rowEnc.Item("moneda") = lComm("moneda").ToString()
            rowEnc.Item("tcambio") = lComm("tcambio").ToString()
            rowEnc.Item("observaciones") = ""
            rowEnc.Item("tipodocto") = lComm("tipodocto").ToString()
            rowEnc.Item("seriefiscal") = lComm("seriefiscal").ToString()
            rowEnc.Item("folio") = lComm("folio").ToString()
            ' Dates are stored as text. fecha keeps the time, while OperacionBanco drops it and
            ' uses a short month name.
            rowEnc.Item("fecha") = Format(lComm("fecha"), "dd/MM/yyyy HH:mm:ss")
            rowEnc.Item("movimiento") = MovimientoCob

            rowEnc.Item("id_cliente") = lComm("id_cliente").ToString()
            rowEnc.Item("nombre") = lComm("nombre").ToString()
            rowEnc.Item("regimen_cliente") = lComm("cli_RegimenFiscal").ToString()
            rowEnc.Item("rfc") = lComm("rfc").ToString()
            rowEnc.Item("direccion") = lComm("direccion").ToString()
            rowEnc.Item("entrecalles") = lComm("entrecalles").ToString()
            rowEnc.Item("colonia") = lComm("colonia").ToString()
            rowEnc.Item("ciudad") = lComm("ciudad").ToString()
            rowEnc.Item("edo") = lComm("edo").ToString()
            rowEnc.Item("pais") = lComm("pais").ToString()
            rowEnc.Item("cp") = lComm("cp").ToString()
            rowEnc.Item("bancoEmisor") = lComm("BancoOrigen").ToString()
            rowEnc.Item("rfcbancoE") = lComm("RfcBancoOrigen").ToString()
            rowEnc.Item("CtaEmisor") = lComm("NoCtaPago").ToString()
            rowEnc.Item("bancoReceptor") = lComm("BancoDestino").ToString()
            rowEnc.Item("rfcbancoR") = lComm("RfcBancoDestino").ToString()
            rowEnc.Item("CtaReceptor") = lComm("CtaDestino").ToString()
            rowEnc.Item("OperacionBanco") = Format(lComm("fechapago"), "dd/MMM/yyyy")
            rowEnc.Item("c_claveprodserv") = lComm("c_claveprodserv").ToString()
            rowEnc.Item("c_claveunidad") = lComm("c_claveunidad").ToString()
            rowEnc.Item("descripcion") = lComm("descripcion").ToString()
            rowEnc.Item("cantidad") = lComm("cantidad").ToString()
            rowEnc.Item("precioventa") = lComm("importe").ToString()
            rowEnc.Item("importeart") = lComm("importe").ToString()
            rowEnc.Item("total") = lComm("total").ToString()
            rowEnc.Item("uuid_Fact") = lComm("uuid_Fact").ToString()
            rowEnc.Item("seriefolio_Fact") = lComm("SerieFolio_Fact").ToString()
            rowEnc.Item("c_MetodoPago_Fact") = lComm("metodoDePago_Fact").ToString()
            ' These five columns take the raw field values rather than ToString text.
            rowEnc.Item("numParcialidad") = lComm("numParcialidad")
            rowEnc.Item("total_Fact") = lComm("total_Fact")
            rowEnc.Item("saldoAnt_Fact") = lComm("saldoant_Fact")
            rowEnc.Item("saldoAct_Fact") = lComm("saldoact_Fact")
            rowEnc.Item("MontoPago_Fact") = lComm("abono_Fact")
            rowEnc.Item("Cfdi_TipoRelacion") = lComm("Cfdi_TipoRelacion").ToString()
            rowEnc.Item("CFDI_Rel") = lComm("CFDI_Relacionados").ToString()


            totalletra = ""
            ImpLetras = ""
            'Convertir el importe total a CANTIDAD CON LETRA
            ImpLetras = NumeroaPesos(lComm("total"), lComm("c_Moneda").ToString)

            rowEnc.Item("ImporteconLetra") = ImpLetras.Trim

            SQLstr = lComm("cbb").ToString
            ' The previous image is kept until the new one is in the control and only then
            ' disposed, so the control never shows a disposed image and old QR images do not pile
            ' up.
            Dim imgAnterior As System.Drawing.Image = imgQR.Image
            imgQR.Image = GeneraQR(SQLstr)
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()

            ' The QR and the main window's logo are converted to bytes for the qr and logo
            ' columns.
            rowEnc.Item("qr") = imgToByteConverter(imgQR.Image)
            rowEnc.Item("logo") = imgToByteConverter(MdiPrincipal.PicLogo.Image)

            dtRptCFDI_PAGO.Rows.Add(rowEnc)
        End While
        ' The reader is closed here on success; the L0 handler closes it on failure.
        lComm.Close()
        Exit Sub
L0:
        ' Rows added before the failure stay in the table; the flag makes EnviarPago stop instead
        ' of sending them.
        bErrorReportePago = True
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar generar el reporte")
        If lComm IsNot Nothing Then lComm.Close()
    End Sub
#End Region


End Class
