' Turns a sale movement chosen in the grid into a report and emails it, and controls which tab the
' form may show. For an invoice, DameReporteFactura fills dtRptCFDI_Factura and
' dtRptCFDI_InfoBancaria from stored-procedure readers; EnviarFacturaConXML then binds both tables
' to a Crystal report, exports it as a PDF and attaches it with the downloaded XML.
' EnviarCotizacion follows the same pattern through dtReporte for quotations.
' cmdEnviarEmailContactos_Click picks the path from the selected row's status, after the contact
' dialog fills Glb_ContactosEmail and iContactosSeleccionados. Shared globals such as PedidoVenta
' and Glb_MailVendedor, and the Reporte object, carry data between these steps.
Imports System.Data.SqlClient
Imports System.Net.Mail


Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Imports itextsharp.text.pdf
Imports System.IO
Imports System.Drawing.Printing
Imports System.Text
Imports System.Xml
Imports ThoughtWorks.QRCode.Codec


Partial Public Class frmRemisiones
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' On Error Resume Next skips any failure, so the text boxes always receive whatever
    ''' Glb_IdCliente and Glb_NombreCliente hold after the dialog closes. If the dialog leaves them
    ''' untouched, those are the values set by an earlier selection.
    ''' </summary>
    Private Sub BtnBuscaClienteConsulta_Click(sender As System.Object, e As System.EventArgs) Handles BtnBuscaClienteConsulta.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
        cmdRefrescar.Focus()

    End Sub
    ''' <summary>
    ''' Rebuilds both report tables for one movement, with one invoice row per reader row and one
    ''' bank row per account. EnviarFacturaConXML relies on this fill, and on Glb_MailVendedor being
    ''' set here, before it binds the report.
    ''' </summary>
    Public Sub DameReporteFactura(ByVal sMovimiento As String)
        Dim rowArt As DataRow

        Dim rsAux As SqlDataReader
        Dim sMecanico As String = ""

        ' The historic checkbox only changes which stored procedure name is passed. Both branches
        ' return readers with the same columns.
        If chkhistorico.Checked = True Then
            rsAux = Conexiones.SP_ReporteCFDI_33_A(sMovimiento, "SP_ReporteCFDI_33_H")
        Else
            rsAux = Conexiones.SP_ReporteCFDI_33_A(sMovimiento)
        End If

        ' The table is cleared before reading, so rows from a previously reported movement never
        ' mix into this one.
        dtRptCFDI_Factura.Rows.Clear()
        Do While rsAux.Read
            rowArt = dtRptCFDI_Factura.NewRow
            rowArt.Item("versionCFDI") = rsAux.Item("version_cfdi").ToString
            rowArt.Item("uuid") = rsAux.Item("uuid").ToString
            rowArt.Item("fechatimbrado") = rsAux.Item("fechatimbrado").ToString
            rowArt.Item("sellocfd") = rsAux.Item("sellocfd").ToString
            rowArt.Item("sellosat") = rsAux.Item("sellosat").ToString
            rowArt.Item("nocertificado") = rsAux.Item("nocertificado").ToString
            rowArt.Item("nocertificadosat") = rsAux.Item("nocertificadosat").ToString
            rowArt.Item("cadenasat") = rsAux.Item("cadenasat").ToString


            rowArt.Item("nombreempresa") = rsAux.Item("nombreempresa").ToString
            rowArt.Item("detalle1") = rsAux.Item("detalle1").ToString
            rowArt.Item("telefonoempresa") = rsAux.Item("telefonoempresa").ToString
            rowArt.Item("detalle2") = RTrim(rsAux.Item("detalle2").ToString)
            rowArt.Item("rfcempresa") = rsAux.Item("rfcempresa").ToString
            rowArt.Item("lugarexpedicion") = rsAux.Item("lugarexpedicion").ToString

            rowArt.Item("regimenfiscal") = rsAux.Item("regimenfiscal").ToString
            rowArt.Item("usocfdi") = rsAux.Item("usocfdi").ToString
            rowArt.Item("metodopago") = rsAux.Item("metodopago").ToString
            rowArt.Item("formapago") = rsAux.Item("formapago").ToString
            rowArt.Item("noctapago") = rsAux.Item("noctapago").ToString


            rowArt.Item("moneda") = rsAux.Item("moneda").ToString
            rowArt.Item("tcambio") = rsAux.Item("tcambio").ToString
            rowArt.Item("observaciones") = rsAux.Item("observaciones").ToString
            rowArt.Item("tipodocto") = rsAux.Item("tipodocto").ToString
            rowArt.Item("seriefiscal") = rsAux.Item("seriefiscal").ToString
            rowArt.Item("folio") = rsAux.Item("folio").ToString
            ' Dates are formatted as text with the day first and a 24-hour clock, rather than
            ' stored as dates.
            rowArt.Item("fecha") = Format(rsAux.Item("fecha"), "dd/MM/yyyy HH:mm:ss")
            rowArt.Item("movimiento") = rsAux.Item("movimiento").ToString
            rowArt.Item("id_cliente") = rsAux.Item("id_cliente").ToString
            rowArt.Item("nombre") = rsAux.Item("nombre").ToString
            rowArt.Item("regimen_cliente") = rsAux.Item("cli_RegimenFiscal").ToString
            rowArt.Item("rfc") = rsAux.Item("rfc").ToString
            rowArt.Item("direccion") = rsAux.Item("direccion").ToString
            rowArt.Item("entrecalles") = rsAux.Item("entrecalles").ToString
            rowArt.Item("colonia") = rsAux.Item("colonia").ToString
            rowArt.Item("ciudad") = rsAux.Item("ciudad").ToString
            rowArt.Item("edo") = rsAux.Item("edo").ToString
            rowArt.Item("pais") = rsAux.Item("pais").ToString
            rowArt.Item("cp") = rsAux.Item("cp").ToString
            rowArt.Item("tipocredito") = rsAux.Item("tipocredito").ToString
            rowArt.Item("plazo") = rsAux.Item("plazo").ToString
            rowArt.Item("fechavence") = Format(rsAux.Item("fechavence"), "dd/MM/yyyy HH:mm:ss")
            rowArt.Item("concepto") = rsAux.Item("concepto").ToString
            rowArt.Item("id_vendedor") = rsAux.Item("id_vendedor").ToString
            rowArt.Item("nombrevendedor") = rsAux.Item("nombrevendedor").ToString
            rowArt.Item("emailvendedor") = rsAux.Item("emailvendedor").ToString
            ' The global is overwritten on every row, so it ends up holding the salesperson
            ' address from the last row read.
            Glb_MailVendedor = rsAux.Item("emailvendedor").ToString
            rowArt.Item("c_claveprodserv") = rsAux.Item("c_claveprodserv").ToString
            rowArt.Item("c_claveunidad") = rsAux.Item("c_claveunidad").ToString
            rowArt.Item("articulo") = rsAux.Item("articulo").ToString
            rowArt.Item("descripcion") = rsAux.Item("descripcion").ToString
            rowArt.Item("unidadvta") = rsAux.Item("unidadvta").ToString
            rowArt.Item("cantidad") = rsAux.Item("cantidad").ToString
            rowArt.Item("precioventa") = rsAux.Item("precioventa").ToString
            rowArt.Item("importeart") = rsAux.Item("importeart").ToString
            rowArt.Item("ivaart") = rsAux.Item("ivaart").ToString
            rowArt.Item("impuesto") = rsAux.Item("impuesto").ToString
            rowArt.Item("impuestoart") = rsAux.Item("impuestoart").ToString
            rowArt.Item("descuentoart") = rsAux.Item("descuentoart").ToString
            rowArt.Item("subtotalart") = rsAux.Item("subtotalart").ToString

            rowArt.Item("subtotal") = rsAux.Item("subtotal").ToString
            rowArt.Item("impuestos") = rsAux.Item("impuestos").ToString
            rowArt.Item("impuestosret") = rsAux.Item("impuestosret").ToString
            rowArt.Item("descuentos") = rsAux.Item("descuentos").ToString
            rowArt.Item("total") = rsAux.Item("total").ToString
            rowArt.Item("renglones") = rsAux.Item("renglones").ToString
            rowArt.Item("caso") = rsAux.Item("caso").ToString
            rowArt.Item("serviciotaller") = rsAux.Item("serviciotaller").ToString
            rowArt.Item("mecanico") = rsAux.Item("mecanico").ToString
            rowArt.Item("Cfdi_TipoRelacion") = rsAux.Item("Cfdi_TipoRelacion").ToString
            rowArt.Item("CFDI_Rel") = rsAux.Item("CFDI_Relacionados").ToString


            ' sMecanico is latched from the first row with a non-blank mechanic and then reused
            ' for every later row. Rows after that point therefore carry that first value, not
            ' their own.
            If Len(Trim(sMecanico)) <= 0 Then
                sMecanico = rsAux.Item("Mecanico").ToString
            End If

            rowArt.Item("Mecanico") = sMecanico
            rowArt.Item("Caso") = rsAux.Item("Caso")

            Dim sImporteLetra As String = ""

            ' The amount in words is built from the total and the currency code read in the same
            ' row, then trimmed before it is stored.
            sImporteLetra = NumeroaPesos(rsAux.Item("total"), rsAux.Item("c_Moneda").ToString)

            rowArt.Item("ImporteconLetra") = sImporteLetra.Trim
            Dim sCadena As String = rsAux.Item("cbb").ToString
            ' A new QR image is generated from the row's cbb string on every row. The previous
            ' image is disposed only after the PictureBox holds the new one, so the control never
            ' points at a disposed image.
            Dim imgAnterior As System.Drawing.Image = imgQR.Image
            imgQR.Image = GeneraQR(sCadena)
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
            ' The report receives the QR and the logo as byte arrays. The logo is converted again
            ' for each row, so every row carries its own copy.
            rowArt.Item("qr") = Conexiones.imgToByteConverter(imgQR.Image)

            rowArt.Item("logo") = Conexiones.imgToByteConverter(MdiPrincipal.PicLogo.Image)


            dtRptCFDI_Factura.Rows.Add(rowArt)
        Loop
        ' The first reader is closed before the bank-account procedure opens the next one.
        rsAux.Close()

        rsAux = CLI_SP_InfoCtaBancariasxMovto(sMovimiento)

        dtRptCFDI_InfoBancaria.Rows.Clear()

        Do While rsAux.Read

            rowArt = dtRptCFDI_InfoBancaria.NewRow
            rowArt.Item("Banco") = rsAux.Item("Banco").ToString
            rowArt.Item("Cuenta") = rsAux.Item("Cuenta").ToString
            rowArt.Item("Clabe") = rsAux.Item("Clabe").ToString
            ' Bank rows take the movement from the parameter rather than from the reader, which
            ' links them to the invoice rows in the report.
            rowArt.Item("Movimiento") = sMovimiento
            dtRptCFDI_InfoBancaria.Rows.Add(rowArt)

        Loop
        rsAux.Close()
    End Sub
    ''' <summary>
    ''' Returns the trimmed email of one client in the current company, using parameters; If(...,
    ''' "") sends an empty string instead of Nothing. With several matching rows the last one read
    ''' wins, and with no rows the result is empty. On error the message is shown and the function
    ''' returns Nothing.
    ''' </summary>
    Private Function DameCorreoCliente(ByVal id_cliente As String) As String
        On Error GoTo ErrDameCorreoCliente
        'Obtener el correo del cliente

        Dim sCadena As String = " select email from clientes where id_empresa = @id_empresa and id_cliente= @id_cliente"
        Dim rsAux As New SqlCommand(sCadena, glb_cnnServer)
        rsAux.Parameters.AddWithValue("@id_empresa", If(Glb_Id_Empresa, ""))
        rsAux.Parameters.AddWithValue("@id_cliente", If(id_cliente, ""))
        Dim dtrAux As SqlDataReader = rsAux.ExecuteReader
        If dtrAux.HasRows Then
            Do While dtrAux.Read
                DameCorreoCliente = Trim(dtrAux.Item("email"))
            Loop
        Else
            DameCorreoCliente = ""
        End If

        ' The cursor is reset on both the success path and the error path.
        Cursor = Cursors.Default
        dtrAux.Close()
        dtrAux = Nothing

        Exit Function

ErrDameCorreoCliente:
        Cursor = Cursors.Default
        If dtrAux IsNot Nothing Then dtrAux.Close()
        dtrAux = Nothing

        MsgBox(Err.Description, vbOKOnly, "Error ( Correo )")

    End Function
    ''' <summary>
    ''' Sends one stamped invoice: it checks the sender, fills the report data, gathers recipients
    ''' and asks for confirmation, then attaches the XML and the PDF and sends. Any exit before
    ''' SmtpC.Send leaves the message unsent.
    ''' </summary>
    Public Sub EnviarFacturaConXML(ByVal movimiento As String, ByVal Id_Cliente As String)
        On Error GoTo ErrTrap

        Dim sMailUsuario As String = ""
        Dim sMailVendedor As String = ""
        Dim sMailDestinatarios As String = ""

        Dim sTextoMail As String = "PDF y XML de Factura"
        Dim i As Integer = 0

        'Obtener el Correo del usuario loggeado desde la tabla de usuarios
        sMailUsuario = Glb_MailUsuario

        ' Without a mail address for the logged-in user there is no From address, so the method
        ' stops before building anything.
        If sMailUsuario.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la Factura y el XML por correo", vbCritical, "Imposible Continuar")
            Exit Sub
        End If

        sMailVendedor = Glb_MailUsuario

        ' The constructor needs a To address. RemoveAt(0) below drops it again, so the user's own
        ' address ends up only in CC and the selected contacts become the To list.
        Dim Fcontenido As New MailMessage(sMailUsuario, sMailVendedor)

        ' Sender is the account configured in sMailDWH, which is also the account whose
        ' credentials authenticate the SMTP session below.
        Fcontenido.Sender = New MailAddress(sMailDWH.Trim)

        ' PedidoVenta is the global set by cmdEnviarEmailContactos_Click from the selected grid
        ' row before this method runs.
        Fcontenido.Subject = sTextoMail & " " & PedidoVenta & ""

        Fcontenido.Body = "Envio de " & sTextoMail & " Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "

        Fcontenido.To.RemoveAt(0)
        Fcontenido.CC.Add(sMailVendedor)

        ' DameReporteFactura fills the invoice's rows first, so Glb_MailVendedor is this invoice's
        ' salesperson and not one left by an earlier report fill.
        DameReporteFactura(movimiento)
        If Len(Trim(Glb_MailVendedor)) > 0 Then
            Fcontenido.CC.Add(Glb_MailVendedor)
        End If

        ' Walks the first iContactosSeleccionados entries. Blank entries still show in the
        ' confirmation text but are not added as recipients; for example, the entries "a" and
        ' blank give the text "a;;" and only "a" in To.
        If iContactosSeleccionados > 0 Then
            Do While i <= iContactosSeleccionados - 1
                sMailDestinatarios = sMailDestinatarios & Glb_ContactosEmail(i).Trim & ";"

                If Len(Trim(Glb_ContactosEmail(i))) > 0 Then
                    Fcontenido.To.Add(Glb_ContactosEmail(i).Trim)
                End If

                i = i + 1
            Loop

            If iContactosSeleccionados > 0 Then
                If MsgBox("Se enviara el correo a los suiguientes destinatarios: " & sMailDestinatarios, vbYesNo + vbInformation, "Deseas Continuar?") = vbNo Then
                    Exit Sub
                End If
            End If
        Else
            ' With zero contacts, the user can confirm sending only to their own address, which is
            ' already in CC. A negative count exits without sending.
            If iContactosSeleccionados = 0 Then
                If MsgBox("No seleccionaste ningun contacto,deseas enviar la " & sTextoMail & " unicamente al usuario actual ?", vbQuestion + vbYesNo, "Envio de Correo Electronico") = vbNo Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        'XML
        Dim ArchivoXML As String = CfdiTimbrar.DescargarXML((movimiento.Trim & Id_Cliente.Trim).Trim)

        Dim byteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(ArchivoXML)
        Dim mStream As New MemoryStream(byteArray)
        Fcontenido.Attachments.Add(New Attachment(mStream, movimiento & ".XML"))

        'generar PDF
        Dim FrmReporte As FrmReporte
        FrmReporte = New FrmReporte

        ' The report path is the reports root, then the module folder, then the file name.
        ' Tables(0) and Tables(1) must match the order of the tables inside the report, so
        ' swapping them would bind the bank rows to the invoice section.
        NombreReporteCrystal = "CFDI33_A.rpt"
        Reporte.Load(Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        Reporte.Database.Tables(0).SetDataSource(dtRptCFDI_Factura)
        Reporte.Database.Tables(1).SetDataSource(dtRptCFDI_InfoBancaria)


        ' The report is exported straight to a PDF stream and attached, without being shown on
        ' screen.
        Fcontenido.Attachments.Add(New Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), sTextoMail & " " & PedidoVenta.Trim & ".pdf"))

        ' The SMTP host comes from sDominioMail and the session authenticates as sMailDWH over
        ' SSL. The body is marked as HTML, although it is plain text.
        Dim SmtpC As SmtpClient = New SmtpClient(sDominioMail)
        SmtpC.Port = 26
        Fcontenido.IsBodyHtml = True
        SmtpC.EnableSsl = True
        SmtpC.Credentials = New System.Net.NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
        SmtpC.Send(Fcontenido)
        ' sMailVendedor was set from Glb_MailUsuario, so the confirmation names the current user's
        ' address, not the contacts'.
        MsgBox("Se envió la factura y el XML al correo " & sMailVendedor, MsgBoxStyle.Information, "Correo enviado ")
        Exit Sub
' Any failure after On Error GoTo lands here, including a failed send, and is reported only
' through a message box.
ErrTrap:
        MsgBox(Err.Description, vbOKOnly, "Error al intentar enviar cotizacion por correo")
    End Sub

    ''' <summary>
    ''' Sends the quotation for PedidoVenta. It fills dtReporte, builds the message and recipients,
    ''' shows the report and exports it as a PDF attachment. Unlike the invoice path, no XML is
    ''' attached, and the report is also opened in a viewer.
    ''' </summary>
    Public Sub EnviarCotizacion()
        On Error GoTo ErrTrap

        Dim rs As SqlDataReader
        Dim row As DataRow


        Dim sMailUsuario As String = ""
        Dim sMailVendedor As String = ""
        Dim sMailDestinatarios As String = ""
        Dim sTexto As String = ""

        Dim i As Integer = 0

        'Creamos la informacion de la cotizacion
        rs = SP_ReporteVentas(PedidoVenta)
        dtReporte.Rows.Clear()
        Do While rs.Read
            row = dtReporte.NewRow
            row.Item("NombreEmpresa") = rs.Item("NombreEmpresa").ToString
            row.Item("Detalle1") = rs.Item("Detalle1").ToString
            row.Item("Detalle2") = rs.Item("Detalle2").ToString
            row.Item("RFCEmpresa") = rs.Item("RFCEmpresa").ToString
            row.Item("TelefonoEmpresa") = rs.Item("TelefonoEmpresa").ToString

            row.Item("tipodocto") = rs.Item("tipodocto").ToString
            ' sTexto takes the document type of the last row read and is used as the word in the
            ' subject, the body and the prompts.
            sTexto = rs.Item("tipodocto").ToString

            row.Item("folio") = rs.Item("folio").ToString
            row.Item("fecha") = rs.Item("fecha").ToString
            row.Item("movimiento") = rs.Item("movimiento").ToString
            row.Item("id_cliente") = rs.Item("id_cliente").ToString

            row.Item("direccion") = rs.Item("direccion").ToString
            row.Item("entrecalles") = rs.Item("entrecalles").ToString
            row.Item("colonia") = rs.Item("colonia").ToString
            row.Item("ciudad") = rs.Item("ciudad").ToString
            row.Item("edo") = rs.Item("edo").ToString
            row.Item("pais") = rs.Item("pais").ToString
            row.Item("cp") = rs.Item("cp").ToString
            row.Item("rfc") = rs.Item("rfc").ToString
            row.Item("moneda") = rs.Item("moneda").ToString
            row.Item("tcambio") = rs.Item("tcambio").ToString
            row.Item("tipocredito") = rs.Item("tipocredito").ToString
            row.Item("PLAZO") = rs.Item("PLAZO").ToString
            row.Item("fechavence") = rs.Item("fechavence").ToString
            row.Item("concepto") = rs.Item("concepto").ToString
            row.Item("ID_VENDEDOR") = rs.Item("ID_VENDEDOR").ToString
            row.Item("NombreVendedor") = rs.Item("NombreVendedor").ToString
            ' The salesperson address is trimmed here and overwritten per row, as in
            ' DameReporteFactura.
            Glb_MailVendedor = rs.Item("emailvendedor").ToString.Trim
            row.Item("articulo") = rs.Item("articulo").ToString
            row.Item("Descripcion") = rs.Item("Descripcion").ToString
            row.Item("unidadvta") = rs.Item("unidadvta").ToString
            row.Item("cantidad") = rs.Item("cantidad").ToString
            row.Item("precioventa") = rs.Item("precioventa").ToString
            row.Item("importeart") = rs.Item("importeart").ToString
            row.Item("ivaart") = rs.Item("ivaart").ToString
            row.Item("impuestoart") = rs.Item("impuestoart").ToString
            row.Item("descuentoart") = rs.Item("descuentoart").ToString
            row.Item("subtotalart") = rs.Item("subtotalart").ToString

            row.Item("subtotal") = rs.Item("subtotal").ToString
            row.Item("impuesto") = rs.Item("impuesto").ToString
            row.Item("total") = rs.Item("total").ToString

            dtReporte.Rows.Add(row)
        Loop
        rs.Close()

        'Obtener el Correo del usuario loggeado desde la tabla de usuarios
        sMailUsuario = Glb_MailUsuario

        If sMailUsuario.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", vbCritical, "Imposible Continuar")
            Exit Sub
        End If

        sMailVendedor = Glb_MailUsuario

        ' Built without a To address, so nothing needs removing. Recipients are added only inside
        ' the contact loop below.
        Dim Fcontenido As New MailMessage()
        Fcontenido.From = New MailAddress(sMailUsuario)

        Fcontenido.Sender = New MailAddress(sMailDWH.Trim)

        Fcontenido.Subject = sTexto & " " & PedidoVenta & ""

        Fcontenido.Body = "Envio de " & sTexto & " Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "

        If iContactosSeleccionados > 0 Then
            Do While i <= iContactosSeleccionados - 1
                sMailDestinatarios = sMailDestinatarios & Glb_ContactosEmail(i).Trim & ";"
                ' These CC adds run once per contact, so the CC list receives one copy of the
                ' user's address, and of the salesperson's address, for each contact selected.
                Fcontenido.CC.Add(sMailVendedor)

                If Len(Trim(Glb_MailVendedor)) > 0 Then
                    Fcontenido.CC.Add(Glb_MailVendedor)
                End If

                If Len(Trim(Glb_ContactosEmail(i))) > 0 Then
                    Fcontenido.To.Add(Glb_ContactosEmail(i).Trim)
                End If
                i = i + 1
            Loop
            If iContactosSeleccionados > 0 Then
                If MsgBox("Se enviara el correo a los suiguientes destinatarios: " & sMailDestinatarios, vbYesNo + vbInformation, "Deseas Continuar?") = vbNo Then
                    Exit Sub
                End If
            End If
        Else
            If iContactosSeleccionados = 0 Then
                If MsgBox("No seleccionaste ningun contacto,deseas enviar la " & sTexto & " unicamente al usuario actual ?", vbQuestion + vbYesNo, "Envio de Correo Electronico") = vbNo Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        Dim FrmReporte As FrmReporte
        FrmReporte = New FrmReporte

        ' The quotation layout depends on Glb_Prefijo_Reporte; for example, a prefix "X" loads
        ' rptCotizacion_X.rpt. The whole dtReporte is the source, with no table index.
        NombreReporteCrystal = "rptCotizacion_" & Glb_Prefijo_Reporte & ".rpt"
        Reporte.Load(Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        Reporte.SetDataSource(dtReporte)

        ' The same Reporte instance is shown in the viewer and then exported, so the PDF matches
        ' what appears on screen.
        FrmReporte.Visor.ReportSource = Reporte
        FrmReporte.WindowState = System.Windows.Forms.FormWindowState.Maximized
        FrmReporte.Show()

        Fcontenido.Attachments.Add(New Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), "Cotizacion" & PedidoVenta.Trim & ".pdf"))

        Dim SmtpC As SmtpClient = New SmtpClient(sDominioMail)
        SmtpC.Port = 26
        Fcontenido.IsBodyHtml = True
        SmtpC.EnableSsl = True
        SmtpC.Credentials = New System.Net.NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
        SmtpC.Send(Fcontenido)
        Exit Sub
ErrTrap:
        MsgBox(Err.Description, vbOKOnly, "Error al intentar enviar cotizacion por correo")
    End Sub
    ''' <summary>
    ''' Before switching tabs it sets iSelectTab to 1, which SSTab_Selecting requires in order to
    ''' let the switch through. Actions 1 to 4 go to the capture tab and 0 goes to the query tab.
    ''' Any other value changes nothing.
    ''' </summary>
    Public Sub ResetTABS()
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Or AccionPedidoVenta = 3 Or AccionPedidoVenta = 4 Then
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)
        Else
            If AccionPedidoVenta = 0 Then
                iSelectTab = 1
                SSTab.SelectTab(TabConsulta)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Decides what to email from the current grid row. A quotation is sent only when its status is
    ''' ACTUALIZAD, and an invoice only when its UUID cell is not empty. In either case the contact
    ''' dialog runs first, and sending happens only if it left at least one entry in
    ''' Glb_ContactosEmail.
    ''' </summary>
    Private Sub cmdEnviarEmailContactos_Click(sender As System.Object, e As System.EventArgs) Handles cmdEnviarEmailContactos.Click
        Dim EstatusDocto() As String
        Dim idcliente As String

        ' Guards the grid lookups below, which read the row of CurrentCell.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString()

        ' dame el estatus
        EstatusDocto = DameEstatusPedidoVenta(PedidoVenta)

        idcliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString()

        ' A quotation with any other status falls through to the final message about invoices.
        If EstatusDocto(1).Trim.ToUpper = "ACTUALIZAD" And EstatusDocto(2).Trim.ToUpper = "COTIZACION" Then
            FrmSelContactos.txtCodigoCliProv.Text = idcliente.ToString.Trim
            FrmSelContactos.chkTipo.Checked = True
            FrmSelContactos.ShowDialog()

            ' Sending is gated on Glb_ContactosEmail.Count, while the send methods loop over
            ' iContactosSeleccionados.
            If Glb_ContactosEmail.Count > 0 Then
                EnviarCotizacion()
            End If
        ElseIf EstatusDocto(2).Trim.ToUpper = "FACTURA" Then
            ' A non-empty UUID is the test for a stamped invoice; only those reach
            ' EnviarFacturaConXML.
            If Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColUUID").Value.ToString() <> "" Then
                FrmSelContactos.txtCodigoCliProv.Text = idcliente.ToString.Trim
                FrmSelContactos.chkTipo.Checked = True

                FrmSelContactos.ShowDialog()

                If Glb_ContactosEmail.Count > 0 Then
                    EnviarFacturaConXML(PedidoVenta, idcliente)
                End If
                Cursor = Cursors.Default
                Exit Sub
            Else
                MsgBox("Solo se pueden enviar facturas timbradas.", vbInformation, "Error")
            End If

        Else
            MsgBox("Solo se pueden enviar Facturas y el documento seleccionado no es una factura.", vbInformation, "Error")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' TabCCP is always selectable. Every other tab change is allowed only while iSelectTab is 1,
    ''' and the flag is reset right away, so one code-driven switch passes and the user's next click
    ''' is cancelled.
    ''' </summary>
    Private Sub SSTab_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SSTab.Selecting
        If e.TabPage.Name = "TabCCP" Then
            e.Cancel = False

        Else

            If iSelectTab = 1 Then
                e.Cancel = False
                iSelectTab = 0
            Else
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' The two filters exclude each other and both disable the date range. The other box is
    ''' unchecked first, because its handler re-enables the dates, and the lines that follow then
    ''' disable them again.
    ''' </summary>
    Private Sub chkFactPendTimbrar_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkFactPendTimbrar.CheckedChanged
        If chkFactPendTimbrar.Checked = True Then
            chk_Fact_SinAcuse.Checked = False
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False
        Else
            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the handler above with the roles swapped, with the same ordering of uncheck first
    ''' and disable second.
    ''' </summary>
    Private Sub chk_Fact_SinAcuse_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_Fact_SinAcuse.CheckedChanged
        If chk_Fact_SinAcuse.Checked = True Then
            chkFactPendTimbrar.Checked = False
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False
        Else
            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True
        End If
    End Sub

    Private Sub CmdReporteResumido_Click(sender As Object, e As EventArgs)
        Rpts(1, "")
    End Sub


End Class
