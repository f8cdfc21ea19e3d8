' Handles the sales form's totals, new-row highlighting, tab switching and the emailing of quotes
' and stamped invoices. The send path starts in cmdEnviarEmailContactos_Click, which sets
' PedidoVenta from the selected grid row and checks the document's status and type. It then opens
' the contact picker and calls EnviarCotizacion or EnviarFacturaConXML, which fill report tables,
' export a Crystal report to PDF and send it over SMTP. These parts share globals: PedidoVenta,
' Glb_ContactosEmail with iContactosSeleccionados, and Glb_MailVendedor, which the report loaders
' set before the mail's CC list reads it. Tab changes are gated by iSelectTab, which must be set
' to 1 just before any programmatic SelectTab.
Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Mail
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports PuppeteerSharp
Imports System.Text
Imports Newtonsoft.Json
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared

Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    Private Sub GridArti_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridArti.CellDoubleClick

    End Sub
    ''' <summary>
    ''' Fills the totals boxes from dtDetallePedidoVta using DataTable.Compute aggregates. The
    ''' article count uses count(codigoArticulo), which skips rows whose code is null, while the
    ''' lines box uses the raw row count. For two rows with importe 100 and 50, TxtTotSubTotal shows
    ''' 150.00; txtTotImporte instead shows the sum of the subtotal column.
    ''' </summary>
    Sub TotalesDocumentoVta()
        If dtDetallePedidoVta.Rows.Count > 0 Then
            TxtTotArticulos.Text = FormatNumber(dtDetallePedidoVta.Compute("count(codigoArticulo)", ""), 0)
            txtTotDescuentos.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(dscto)", ""), 2)
            TxtTotImpIva.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(impiva)", ""), 2)

            TxtTotRenglones.Text = FormatNumber(dtDetallePedidoVta.Rows.Count, 0)

            TxtTotSubTotal.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(importe)", ""), 2)

            txtTotImporte.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(subtotal)", ""), 2)
        Else

            ' With no detail rows each box receives the integer 0, which the Text property turns
            ' into "0" with no decimals, unlike the formatted branch.
            TxtTotArticulos.Text = 0
            txtTotDescuentos.Text = 0
            TxtTotImpIva.Text = 0
            TxtTotRenglones.Text = 0
            TxtTotSubTotal.Text = 0
            txtTotImporte.Text = 0

        End If
    End Sub
    ''' <summary>
    ''' Runs for each batch of rows added to GridArti and colors every new row to flag stock and
    ''' classification problems. The red on code and description is only ever set here, never reset.
    ''' </summary>
    Private Sub GridArti_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles GridArti.RowsAdded
        Dim iCantidad As Integer
        Dim iDisponible As Integer
        Dim iInventariable As Integer
        Dim sDivision As String
        Dim sDepto As String
        Dim sFamilia As String

        ' Any conversion or access error in the loop jumps to MalAgregado, which shows the message
        ' and leaves the rest of that batch unchecked.
        On Error GoTo MalAgregado

        For r As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            iCantidad = GridArti.Rows(r).Cells("Cantidad").Value
            iDisponible = GridArti.Rows(r).Cells("ColDisponible").Value
            iInventariable = GridArti.Rows(r).Cells("ColInventariable").Value

            sDivision = GridArti.Rows(r).Cells("ColDivision").Value
            sDepto = GridArti.Rows(r).Cells("ColDepto").Value
            sFamilia = GridArti.Rows(r).Cells("ColFamilia").Value   'agrege esta linea para obtener la familia

            GridArti.Rows(r).Cells("Cantidad").Style.BackColor = Color.LightYellow

            ' The stock warning applies only to inventoried articles. With Cantidad 5 and
            ' ColDisponible 3, the cell turns red when ColInventariable is 1 and green when it is
            ' 0.
            If iCantidad > iDisponible And iInventariable = 1 Then
                GridArti.Rows(r).Cells("ColDisponible").Style.BackColor = Color.Red
            Else
                GridArti.Rows(r).Cells("ColDisponible").Style.BackColor = Color.GreenYellow
            End If

            'Modifique el codigo para dejar la familiacomo opcional y que no marque en rojo el codigo de articulo 
            If sDivision.Trim.Length <= 0 Or sDepto.Trim.Length <= 0 Then
                ' A division or department that is blank after trimming marks both the code and
                ' the description red; the family is read but not tested here.
                GridArti.Rows(r).Cells("CodigoArticulo").Style.BackColor = Color.Red
                GridArti.Rows(r).Cells("Descripcion").Style.BackColor = Color.Red
            End If
        Next


        Exit Sub
MalAgregado:
        ' Str puts a leading space before a positive number, so error 13 gives the caption "
        ' 13Error al Agregar el Renglon".
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, Str(Err.Number) & "Error al Agregar el Renglon")
        Exit Sub
    End Sub

    Private Sub BtnBuscaClienteConsulta_Click(sender As Object, e As EventArgs) Handles BtnBuscaClienteConsulta.Click
        ' Errors from the dialog or the assignments are skipped, so focus still reaches
        ' cmdRefrescar.
        On Error Resume Next

        frmSelCliente.ShowDialog()

        ' Copies whatever Glb_IdCliente and Glb_NombreCliente hold once the modal frmSelCliente
        ' closes; if they were not changed, the previous values show again.
        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente

        Me.cmdRefrescar.Focus()
    End Sub
    ''' <summary>
    ''' Loads one invoice movement into dtRptCFDI_Factura, one row per reader row with the header
    ''' fields repeated on each, and then loads the company's bank accounts into
    ''' dtRptCFDI_InfoBancaria. Both are the data sources that EnviarFacturaConXML binds to the CFDI
    ''' report.
    ''' </summary>
    Sub DameReporteFactura(sMovimiento As String)
        Dim dtrFactura As SqlDataReader
        Dim Row As DataRow


        Dim sMec As String = ""

        ' The historic checkbox picks the SP_ReporteCFDI_33_H procedure name; otherwise
        ' SP_ReporteCFDI_33_A is called with its default.
        If chkhistorico.Checked Then
            dtrFactura = SP_ReporteCFDI_33_A(sMovimiento, "SP_ReporteCFDI_33_H")
        Else
            dtrFactura = SP_ReporteCFDI_33_A(sMovimiento)
        End If


        ' Clearing first keeps rows from an earlier movement out of this report.
        dtRptCFDI_Factura.Rows.Clear()
        While dtrFactura.Read
            Row = dtRptCFDI_Factura.NewRow
            Row("versionCFDI") = dtrFactura("version_cfdi").ToString
            Row("uuid") = dtrFactura("uuid").ToString
            Row("fechatimbrado") = dtrFactura("fechatimbrado").ToString
            Row("sellocfd") = dtrFactura("sellocfd").ToString
            Row("sellosat") = dtrFactura("sellosat").ToString
            Row("nocertificado") = dtrFactura("nocertificado").ToString
            Row("nocertificadosat") = dtrFactura("nocertificadosat").ToString
            Row("cadenasat") = dtrFactura("cadenasat").ToString

            Row("nombreempresa") = dtrFactura("nombreempresa").ToString
            Row("detalle1") = dtrFactura("detalle1").ToString
            Row("telefonoempresa") = dtrFactura("telefonoempresa").ToString
            Row("detalle2") = RTrim(dtrFactura("detalle2").ToString)
            Row("rfcempresa") = dtrFactura("rfcempresa").ToString
            Row("lugarexpedicion") = dtrFactura("lugarexpedicion").ToString
            Row("regimenfiscal") = dtrFactura("regimenfiscal").ToString
            Row("usocfdi") = dtrFactura("usocfdi").ToString
            Row("metodopago") = dtrFactura("metodopago").ToString
            Row("formapago") = dtrFactura("formapago").ToString
            Row("noctapago") = dtrFactura("noctapago").ToString


            Row("moneda") = dtrFactura("moneda").ToString
            Row("tcambio") = dtrFactura("tcambio").ToString
            Row("observaciones") = dtrFactura("observaciones").ToString

            Row("tipodocto") = dtrFactura("tipodocto").ToString
            Row("seriefiscal") = dtrFactura("seriefiscal").ToString
            Row("folio") = dtrFactura("folio").ToString
            ' Dates become text in a fixed day-first format with a 24-hour time, whatever the
            ' machine's culture.
            Row("fecha") = Format(dtrFactura("fecha"), "dd/MM/yyyy HH:mm:ss")
            Row("movimiento") = dtrFactura("movimiento").ToString
            Row("id_cliente") = dtrFactura("id_cliente").ToString
            Row("nombre") = dtrFactura("nombre").ToString
            Row("regimen_cliente") = dtrFactura("cli_RegimenFiscal").ToString
            Row("rfc") = dtrFactura("rfc").ToString

            Row("direccion") = dtrFactura("direccion").ToString
            Row("entrecalles") = dtrFactura("entrecalles").ToString
            Row("colonia") = dtrFactura("colonia").ToString
            Row("ciudad") = dtrFactura("ciudad").ToString
            Row("edo") = dtrFactura("edo").ToString
            Row("pais") = dtrFactura("pais").ToString
            Row("cp") = dtrFactura("cp").ToString


            Row("tipocredito") = dtrFactura("tipocredito").ToString
            Row("plazo") = dtrFactura("plazo").ToString
            Row("fechavence") = Format(dtrFactura("fechavence"), "dd/MM/yyyy HH:mm:ss")
            Row("concepto") = dtrFactura("concepto").ToString
            Row("id_vendedor") = dtrFactura("id_vendedor").ToString
            Row("nombrevendedor") = dtrFactura("nombrevendedor").ToString

            Row("emailvendedor") = dtrFactura("emailvendedor").ToString
            ' Overwritten on each row, so after the loop it holds the last row's salesperson
            ' address, which EnviarFacturaConXML then adds to CC.
            Glb_MailVendedor = dtrFactura("emailvendedor").ToString

            Row("c_claveprodserv") = dtrFactura("c_claveprodserv").ToString
            Row("c_claveunidad") = dtrFactura("c_claveunidad").ToString
            Row("articulo") = dtrFactura("articulo").ToString
            Row("descripcion") = dtrFactura("descripcion").ToString
            Row("unidadvta") = dtrFactura("unidadvta").ToString
            Row("cantidad") = dtrFactura("cantidad").ToString
            Row("precioventa") = dtrFactura("precioventa").ToString
            Row("importeart") = dtrFactura("importeart").ToString

            Row("ivaart") = dtrFactura("ivaart").ToString
            Row("impuesto") = dtrFactura("impuesto").ToString
            Row("impuestoart") = dtrFactura("impuestoart").ToString
            Row("descuentoart") = dtrFactura("descuentoart").ToString
            Row("subtotalart") = dtrFactura("subtotalart").ToString

            Row("subtotal") = dtrFactura("subtotal").ToString
            Row("impuestos") = dtrFactura("impuestos").ToString
            Row("impuestosret") = dtrFactura("impuestosret").ToString
            Row("descuentos") = dtrFactura("descuentos").ToString
            Row("total") = dtrFactura("total").ToString
            Row("renglones") = dtrFactura("renglones").ToString

            Row("caso") = dtrFactura("caso").ToString
            Row("serviciotaller") = dtrFactura("serviciotaller").ToString
            Row("mecanico") = dtrFactura("mecanico").ToString
            Row("Cfdi_TipoRelacion") = dtrFactura("Cfdi_TipoRelacion").ToString
            Row("CFDI_Rel") = dtrFactura("CFDI_Relacionados").ToString

            ' sMec keeps the first non-blank Mecanico, so every later row carries that value even
            ' when its own is blank.
            If Len(Trim(sMec)) <= 0 Then
                sMec = dtrFactura("Mecanico").ToString
            End If
            Row("Mecanico") = sMec
            Row("Caso") = dtrFactura("Caso")


            'para obtener el cbb
            Dim sCadSat As String = ""
            Dim ImpLetra As String = ""

            ' The amount in words is built from the total and the c_Moneda code, then trimmed
            ' before storing.
            ImpLetra = NumeroaPesos(dtrFactura("total"), dtrFactura("c_Moneda").ToString)

            Row("ImporteconLetra") = ImpLetra.Trim

            sCadSat = dtrFactura("cbb").ToString
            ' The previous QR image is kept and disposed only after imgQR holds the new one, so
            ' the PictureBox never points at a disposed image. The new image is stored as bytes in
            ' the qr column.
            Dim imgAnterior As System.Drawing.Image = imgQR.Image
            imgQR.Image = GeneraQR(sCadSat)
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
            Row("qr") = imgToByteConverter(imgQR.Image)

            ' The logo from the main MDI form is copied as bytes into every row.
            Row("logo") = imgToByteConverter(MdiPrincipal.PicLogo.Image)

            dtRptCFDI_Factura.Rows.Add(Row)

        End While
        ' Closed before the variable is reused for the bank query.
        dtrFactura.Close()

        'TRAER LOS DATOS BANCARIOS DE LA EMPRESA
        dtrFactura = CLI_SP_InfoCtaBancariasxMovto(sMovimiento)
        ' Each bank row is tagged with sMovimiento and becomes the report's second table.
        dtRptCFDI_InfoBancaria.Rows.Clear()
        While dtrFactura.Read = True
            Row = dtRptCFDI_InfoBancaria.NewRow
            Row("Banco") = dtrFactura("Banco").ToString
            Row("Cuenta") = dtrFactura("Cuenta").ToString
            Row("Clabe") = dtrFactura("Clabe").ToString
            Row("Movimiento") = sMovimiento
            dtRptCFDI_InfoBancaria.Rows.Add(Row)
        End While
        dtrFactura.Close()

    End Sub

    ''' <summary>
    ''' Returns the trimmed email of a client within Glb_Id_Empresa, using query parameters. When
    ''' several rows match, the last one read wins, and no match gives "". The error path closes the
    ''' reader, restores the cursor and shows the message.
    ''' </summary>
    Private Function DameCorreoCliente(id_cliente As String) As String
        On Error GoTo mError

        Dim sqlSentencia = " select email from clientes where id_empresa = @id_empresa and id_cliente= @id_cliente"
        Dim cmd As SqlCommand = New SqlCommand(sqlSentencia, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@id_empresa", Glb_Id_Empresa)
        ' A Nothing id is sent as "" rather than as a null parameter.
        cmd.Parameters.AddWithValue("@id_cliente", If(id_cliente, ""))
        Dim dr As SqlDataReader = cmd.ExecuteReader()
        Dim Correocliente As String

        If dr.HasRows Then
            While dr.Read
                Correocliente = Trim(dr("email"))
            End While
        Else
            Correocliente = ""
        End If

        Me.Cursor = Cursors.Default
        dr.Close()
        dr = Nothing

        Return Correocliente

mError:
        Me.Cursor = Cursors.Default
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Correo )")
        Return Correocliente


    End Function

    ''' <summary>
    ''' Sends a stamped invoice as PDF plus XML. It checks the user's address, builds the message,
    ''' loads report data, confirms recipients, attaches the XML text, exports the Crystal report to
    ''' PDF and sends through SMTP.
    ''' </summary>
    Sub EnviarFacturaConXML(movimiento As String, Id_Cliente As String)
        On Error GoTo MalEnvio
        Dim MailOrigen As String = ""
        Dim sCopiaVendedor As String = ""
        Dim ListaDestinosText = ""
        Dim TipoDoc As String = "PDF y XML de Factura"
        Dim i As Integer = 0


        ' The user's address is both From and CC; a blank one stops everything with a message.
        MailOrigen = Glb_MailUsuario

        If MailOrigen.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la Factura y el XML por correo", MsgBoxStyle.Critical, "Imposible Continuar")
            Exit Sub
        End If

        sCopiaVendedor = Glb_MailUsuario


        ' This MailMessage constructor needs a To address, so the user's address fills it and
        ' RemoveAt(0) drops it, leaving the user only in CC.
        Dim mail As New MailMessage(MailOrigen, sCopiaVendedor)
        ' The Sender header is the account that authenticates to SMTP, while From stays the user's
        ' address.
        mail.Sender = New MailAddress(sMailDWH.Trim)
        mail.Subject = TipoDoc & " " & PedidoVenta & ""
        mail.Body = "Envio de " & TipoDoc & " Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "
        mail.To.RemoveAt(0) 'Para borrar la casilla vacia

        mail.CC.Add(sCopiaVendedor) 'Aqui se agrega el mail de la persona a la que se dirige

        ' Must run before the report is loaded, since it fills both tables bound below, and before
        ' the CC reads Glb_MailVendedor, which it sets to this invoice's salesperson.
        Call DameReporteFactura(movimiento)
        If Len(Trim(Glb_MailVendedor)) > 0 Then
            mail.CC.Add(Glb_MailVendedor)  'aqui se agrega el mail del Vendedor
        End If

        If iContactosSeleccionados > 0 Then
            While i <= iContactosSeleccionados - 1
                ListaDestinosText = ListaDestinosText & Glb_ContactosEmail(i).Trim & ";"
                If Len(Trim(Glb_ContactosEmail(i))) > 0 Then
                    mail.To.Add(Glb_ContactosEmail(i).Trim)
                End If
                i = i + 1
            End While
            If (iContactosSeleccionados > 0) Then
                If MsgBox("Se enviara el correo a los suiguientes destinatarios: " & ListaDestinosText, MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Deseas Continuar?") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        Else
            ' Accepting here sends with an empty To list, so only the CC recipients, the user and
            ' the salesperson, receive it.
            If MsgBox("No seleccionaste ningun contacto,deseas enviar la " & TipoDoc & " unicamente al usuario actual ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Envio de Correo Electronico") = vbNo Then
                Exit Sub
            End If
        End If

        ' The XML is fetched by DescargarXML using the movement and client joined and trimmed. It
        ' is then encoded as UTF-8 and attached from memory as the movement name plus ".XML".
        Dim archivoXML As String = DescargarXML(movimiento.Trim & Id_Cliente.Trim).Trim
        Dim buffer As Byte() = System.Text.Encoding.UTF8.GetBytes(archivoXML)

        Dim memoryStream As MemoryStream = New MemoryStream(buffer)

        Dim Anexos As Mail.Attachment

        Anexos = New Mail.Attachment(memoryStream, movimiento & ".XML")
        mail.Attachments.Add(Anexos)

        'Esto es para obtener el pdf

        Dim Frm As New FrmReporte

        ' Loads CFDI33_A.rpt from GlbRutaAccesoReportes and Glb_Modulo. Table 0 is bound to the
        ' invoice rows and table 1 to the bank rows, matching what DameReporteFactura fills.
        NombreReporteCrystal = "CFDI33_A.rpt"
        Reporte.Load(Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        Reporte.Database.Tables(0).SetDataSource(dtRptCFDI_Factura)
        Reporte.Database.Tables(1).SetDataSource(dtRptCFDI_InfoBancaria)


        ' The subject and the PDF name use the global PedidoVenta rather than the movimiento
        ' argument, so the caller must have set PedidoVenta to the same document.
        mail.Attachments.Add(New Mail.Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), TipoDoc & " " & PedidoVenta.Trim & ".pdf"))
        ' Sends through sDominioMail on port 26 with SSL, logging in with the sMailDWH account.
        Dim smtp As New SmtpClient(sDominioMail)
        smtp.Port = 26
        mail.IsBodyHtml = True
        smtp.EnableSsl = True
        smtp.Credentials = New NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
        smtp.Send(mail)

        ' Mensaje de confirmación bonito :)
        MessageBox.Show("📤 ¡Correo enviado correctamente al cliente! 🎉 " & vbNewLine & "Gracias por usar el sistema. 😊", "Confirmación de Envío", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub

MalEnvio:
        ' Any failure from the report, the attachments or Send ends here with the error text;
        ' nothing is retried.
        MsgBox(Err().Description, MsgBoxStyle.OkOnly, "Error al intentar enviar cotizacion por correo")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Builds the quote report for the global PedidoVenta, shows it in a viewer, and mails it as a
    ''' PDF to the selected contacts.
    ''' </summary>
    Sub EnviarCotizacion()
        Dim dtrMyBase As SqlDataReader
        Dim Row As DataRow
        Dim MailOrigen As String = ""
        Dim sCopiaVendedor As String = ""
        Dim ListaDestinosText = ""
        Dim TipoDoc As String
        Dim i As Integer = 0

        On Error GoTo MalEnvio

        dtrMyBase = SP_ReporteVentas(PedidoVenta)
        ' TipoDoc is reassigned on each row, so the last row wins. With no rows it stays Nothing,
        ' and the subject and body simply leave it out.
        dtReporte.Rows.Clear()
        While dtrMyBase.Read
            Row = dtReporte.NewRow
            Row("NombreEmpresa") = dtrMyBase("NombreEmpresa").ToString
            Row("Detalle1") = dtrMyBase("Detalle1").ToString
            Row("Detalle2") = dtrMyBase("Detalle2").ToString
            Row("RFCEmpresa") = dtrMyBase("RFCEmpresa").ToString
            Row("TelefonoEmpresa") = dtrMyBase("TelefonoEmpresa").ToString
            Row("tipodocto") = dtrMyBase("tipodocto").ToString
            TipoDoc = dtrMyBase("tipodocto").ToString

            Row("folio") = dtrMyBase("folio").ToString
            Row("fecha") = dtrMyBase("fecha").ToString
            Row("movimiento") = dtrMyBase("movimiento").ToString
            Row("id_cliente") = dtrMyBase("id_cliente").ToString

            Row("direccion") = dtrMyBase("direccion").ToString
            Row("entrecalles") = dtrMyBase("entrecalles").ToString
            Row("colonia") = dtrMyBase("colonia").ToString
            Row("ciudad") = dtrMyBase("ciudad").ToString
            Row("edo") = dtrMyBase("edo").ToString
            Row("pais") = dtrMyBase("pais").ToString
            Row("cp") = dtrMyBase("cp").ToString

            Row("rfc") = dtrMyBase("rfc").ToString
            Row("moneda") = dtrMyBase("moneda").ToString
            Row("tcambio") = dtrMyBase("tcambio").ToString

            Row("tipocredito") = dtrMyBase("tipocredito").ToString
            Row("PLAZO") = dtrMyBase("PLAZO").ToString
            Row("fechavence") = dtrMyBase("fechavence").ToString
            Row("concepto") = dtrMyBase("concepto").ToString
            Row("ID_VENDEDOR") = dtrMyBase("ID_VENDEDOR").ToString
            Row("NombreVendedor") = dtrMyBase("NombreVendedor").ToString

            ' The salesperson address from the last row is what gets added to CC below.
            Glb_MailVendedor = dtrMyBase("emailvendedor").ToString.Trim

            Row("articulo") = dtrMyBase("articulo").ToString
            Row("Descripcion") = dtrMyBase("Descripcion").ToString
            Row("unidadvta") = dtrMyBase("unidadvta").ToString
            Row("cantidad") = dtrMyBase("cantidad").ToString
            Row("precioventa") = dtrMyBase("precioventa").ToString
            Row("importeart") = dtrMyBase("importeart").ToString

            Row("ivaart") = dtrMyBase("ivaart").ToString
            Row("impuestoart") = dtrMyBase("impuestoart").ToString
            Row("descuentoart") = dtrMyBase("descuentoart").ToString
            Row("subtotalart") = dtrMyBase("subtotalart").ToString

            Row("subtotal") = dtrMyBase("subtotal").ToString
            Row("impuesto") = dtrMyBase("impuesto").ToString
            Row("total") = dtrMyBase("total").ToString

            dtReporte.Rows.Add(Row)

        End While
        dtrMyBase.Close()


        ' Unlike the invoice path, the report data is loaded before this check, so a blank user
        ' address stops after dtReporte is already filled.
        MailOrigen = Glb_MailUsuario

        If MailOrigen.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", MsgBoxStyle.Critical, "Imposible Continuar")
            Exit Sub
        End If

        sCopiaVendedor = Glb_MailUsuario

        ' Built empty and From is set directly, so there is no placeholder To to remove.
        Dim mail As New MailMessage()
        mail.From = New MailAddress(MailOrigen)
        mail.Sender = New MailAddress(sMailDWH.Trim)
        mail.Subject = TipoDoc & " " & PedidoVenta & ""
        mail.Body = "Envio de " & TipoDoc & " Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "

        mail.CC.Add(sCopiaVendedor)
        If Len(Trim(Glb_MailVendedor)) > 0 Then
            mail.CC.Add(Glb_MailVendedor)  'aqui se agrega el mail del Vendedor
        End If

        If iContactosSeleccionados > 0 Then
            While i <= iContactosSeleccionados - 1
                ListaDestinosText = ListaDestinosText & Glb_ContactosEmail(i).Trim & ";"
                If Len(Trim(Glb_ContactosEmail(i))) > 0 Then
                    mail.To.Add(Glb_ContactosEmail(i).Trim)
                End If
                i = i + 1
            End While
            If (iContactosSeleccionados > 0) Then
                If MsgBox("Se enviara el correo a los suiguientes destinatarios: " & ListaDestinosText, MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Deseas Continuar?") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        Else
            If MsgBox("No seleccionaste ningun contacto,deseas enviar la " & TipoDoc & " unicamente al usuario actual ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Envio de Correo Electronico") = vbNo Then
                Exit Sub
            End If
        End If

        Dim Frm As New FrmReporte

        ' The file name includes Glb_Prefijo_Reporte; a prefix of "A" loads rptCotizacion_A.rpt.
        NombreReporteCrystal = "rptCotizacion_" + Glb_Prefijo_Reporte + ".rpt"
        Reporte.Load(Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        Reporte.SetDataSource(dtReporte)
        ' The same Reporte instance is shown in a maximized, non-modal viewer and then exported,
        ' so the viewer opens before the email goes out.
        Frm.Visor.ReportSource = Reporte
        Frm.WindowState = FormWindowState.Maximized
        Frm.Show()

        mail.Attachments.Add(New Mail.Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), "Cotizacion" & PedidoVenta.Trim & ".pdf"))

        Dim smtp As New SmtpClient(sDominioMail)
        smtp.Port = 26
        mail.IsBodyHtml = True
        smtp.EnableSsl = True
        smtp.Credentials = New NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
        smtp.Send(mail)

        ' Mensaje de confirmación bonito :)
        MessageBox.Show("📤 ¡Correo enviado correctamente al cliente! 🎉 " & vbNewLine & "Gracias por usar el sistema. 😊", "Confirmación de Envío", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Exit Sub

MalEnvio:
        MsgBox(Err().Description, MsgBoxStyle.OkOnly, "Error al intentar enviar cotizacion por correo")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Moves SSTab to the capture tab for new, modify, consult or cancel actions, and to the
    ''' consult tab when the action is Nada; any other action leaves the tab unchanged.
    ''' </summary>
    Sub ResetTABS()
        If AccionPedidoVenta = eTipoAccionVta.NuevaVenta Or AccionPedidoVenta = eTipoAccionVta.ModificaVenta Or AccionPedidoVenta = eTipoAccionVta.ConsultaVenta Or AccionPedidoVenta = eTipoAccionVta.CancelaVenta Then
            ' Setting iSelectTab to 1 right before SelectTab is required, because SSTab_Selecting
            ' cancels any switch unless that flag is 1.
            iSelectTab = 1

            SSTab.SelectTab(TabCaptura)

        Else
            If AccionPedidoVenta = eTipoAccionVta.Nada Then
                iSelectTab = 1
                SSTab.SelectTab(TabConsulta)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Decides which send routine applies to the selected grid row, opens the contact picker for
    ''' that row's client and sends only when the picker leaves entries in Glb_ContactosEmail.
    ''' </summary>
    Private Sub cmdEnviarEmailContactos_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmailContactos.Click
        Dim DoctoLogin() As String
        Dim TipoDocSelect As String
        Dim IdCliente As String

        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString
        ' The returned array is read at index 1 as the status and at index 2 as the document type.
        DoctoLogin = DameEstatusPedidoVenta(PedidoVenta)

        IdCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString


        ' Quotes need status ACTUALIZAD. The picker is preloaded with the client and chkTipo
        ' checked, and the count of Glb_ContactosEmail decides whether to send, while the send
        ' routines use iContactosSeleccionados to know how many entries to read.
        If DoctoLogin(1).Trim.ToUpper = "ACTUALIZAD" And DoctoLogin(2).Trim.ToUpper = "COTIZACION" Then
            frmSelContactos.txtCodigoCliProv.Text = IdCliente.ToString.Trim
            frmSelContactos.chkTipo.Checked = True
            frmSelContactos.ShowDialog()
            If Glb_ContactosEmail.Count > 0 Then
                Call EnviarCotizacion()
            End If
        ElseIf DoctoLogin(2).Trim.ToUpper = "FACTURA" Then 'se quito la condicion de estatus ACTUALIZAD para que permitiera enviar facturas con estatus Finalizada
            ' An invoice qualifies only when ColUUID is non-empty, that is, when it has been
            ' stamped.
            If Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColUUID").Value.ToString <> "" Then
                frmSelContactos.txtCodigoCliProv.Text = IdCliente.ToString.Trim
                frmSelContactos.chkTipo.Checked = True
                frmSelContactos.ShowDialog()
                If Glb_ContactosEmail.Count > 0 Then
                    Call EnviarFacturaConXML(PedidoVenta, IdCliente)
                End If
            Else
                MsgBox("Solo se pueden enviar facturas timbradas.", MsgBoxStyle.Information, "Error")
                Exit Sub
            End If

            ' Restores the cursor after the invoice branch, whatever the outcome.
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            ' Anything else lands here, including quotes whose status is not ACTUALIZAD.
            MsgBox("Solo se pueden enviar Facturas y el documento seleccionado no es una factura.", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    ''' <summary>
    ''' Blocks tab changes that code did not request. A call such as ResetTABS sets iSelectTab to 1
    ''' and then calls SelectTab, which passes here and resets the flag, so a later click on a tab
    ''' header is cancelled.
    ''' </summary>
    Private Sub SSTab_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SSTab.Selecting
        ' TabCCP can always be selected, and the flag is left untouched.
        If e.TabPage.Name = "TabCCP" Then
            e.Cancel = False
            Exit Sub
        End If

        ' The permission is one-shot: it is consumed by the first selection that uses it.
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If

    End Sub

End Class
