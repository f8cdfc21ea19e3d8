' Builds report data for an inter-company billing form and sends it by mail. Rows from
' stored-procedure readers are copied one by one into form-level DataTables, which Crystal Reports
' documents then read when exported to PDF. FormatoPromociones fills the gift-article table, and
' DameReporteFactura fills the CFDI invoice table and the customer bank table. EnviarCotizacion
' fills its own quote table. Both mail methods follow the same flow: check the user's address,
' fill the tables, gather CC and selected contacts, ask for confirmation, attach the exported PDF
' (plus the stamped XML for invoices) and send over SMTP with SSL.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmFacturacionInterCias
    Inherits Form

    ''' <summary>
    ''' Returns True only when the stored procedure yields at least one row. With zero rows, or
    ''' after any runtime error, the result stays False, and on error the table is also emptied so
    ''' no partial data reaches a report.
    ''' </summary>
    Function FormatoPromociones(sMovimiento As String) As Boolean
        On Error GoTo MalEstuvo
        Dim RegReporte As SqlClient.SqlDataReader
        Dim MesPromoLet As DateTime

        ' Set first so that every early exit, including the jump to MalEstuvo, reports failure.
        FormatoPromociones = False
        RegReporte = ALM_SP_FormatoEntregaArticulosRegalo(sMovimiento)
        ' Rows left from an earlier movement are dropped so the table holds only this movement's
        ' lines.
        dtRptFormatoArticulosPromo.Rows.Clear()

        Do While RegReporte.Read
            Dim Fila As DataRow = dtRptFormatoArticulosPromo.NewRow
            Fila("nombreempresa") = RegReporte("nombreempresa").ToString
            Fila("detalle1") = RegReporte("detalle1").ToString
            Fila("telefonoempresa") = RegReporte("telefonoempresa").ToString
            Fila("detalle2") = RTrim(RegReporte("detalle2").ToString)
            Fila("rfcempresa") = RegReporte("rfcempresa").ToString
            Fila("uuid") = RegReporte("uuid").ToString
            Fila("serie") = RegReporte("seriefiscal").ToString
            Fila("folio") = RegReporte("folio").ToString
            ' Shows the day, the full month name and the year separated by slashes, all in
            ' capitals, using the current culture's month names.
            Fila("fecha") = UCase(Format(RegReporte("fecha"), "dd/MMMM/yyyy"))
            Fila("movimiento") = RegReporte("movimiento").ToString
            Fila("id_cliente") = RegReporte("id_cliente").ToString
            Fila("nombre") = RegReporte("nombre").ToString
            Fila("rfc") = RegReporte("rfc").ToString
            Fila("Vendedor") = RegReporte("nombrevendedor").ToString
            Fila("idPromo") = RegReporte("idPromo").ToString
            Fila("clavePromo") = RegReporte("clavePromo").ToString
            Fila("opcionPromo") = RegReporte("opcionPromo").ToString
            ' Direct assignment with no null check, so a DBNull vigencia cannot convert and
            ' control goes to MalEstuvo.
            MesPromoLet = RegReporte("vigencia")
            ' Builds the spelled-out validity text from the day, NombreMes of the month number and
            ' the year; for day 7 of month 3 it gives "7 de " plus NombreMes(3) plus " de " plus
            ' the year.
            Fila("vigencia") = MesPromoLet.Day & " de " & NombreMes(MesPromoLet.Month) & " de " & MesPromoLet.Year
            Fila("articulo") = RegReporte("articulo").ToString
            Fila("descripcion") = RegReporte("descripcion").ToString
            Fila("unidadvta") = RegReporte("unidadvta").ToString
            Fila("cantidad") = RegReporte("cantidad").ToString
            ' The logo bytes are copied into every row, so the report can take the image from
            ' whichever row it reads.
            Fila("logo") = imgToByteConverter(MdiPrincipal.PicLogo.Image)
            dtRptFormatoArticulosPromo.Rows.Add(Fila)

        Loop
        ' Closed before the row count is checked so the reader is released on the normal path; the
        ' handler closes it on the error path.
        RegReporte.Close()

        If dtRptFormatoArticulosPromo.Rows.Count > 0 Then
            Return True
        End If
        Exit Function
MalEstuvo:
        If RegReporte IsNot Nothing Then RegReporte.Close()
        dtRptFormatoArticulosPromo.Rows.Clear()
        MsgBox(Err.Description, vbExclamation, "Error al intentar generar el reporte")
    End Function

    Private Sub BtnBuscarArticulo_Click_1(sender As Object, e As EventArgs) Handles BtnBuscarArticulo.Click
        ' Any failure in the dialog or the article lookup is skipped silently, leaving the fields
        ' as far as they were filled.
        On Error Resume Next

        ' Clears the current article's fields before the new selection is loaded into them.
        resetArticulo()

        Dim SeleccionArticulo As New frmSelArticulo
        ' Modal, so the lines below run only after the selection window closes, and they read
        ' Glb_Articulo as it stands at that moment.
        SeleccionArticulo.ShowDialog()
        ' Decargamos los datos del Articulo en la pantalla
        TxtCodigoArticulo.Text = Glb_Articulo
        TxtNombreArticulo.Text = TraeArticulo(TxtCodigoArticulo.Text, "")
        ' Calls the lost-focus handler directly so a code picked from the dialog goes through the
        ' same processing as one typed into the box.
        TxtCodigoArticulo_LostFocus(sender, e)
    End Sub

    Private Sub GridArti_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles GridArti.CellBeginEdit
    End Sub

    Private Sub GridArti_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GridArti.CellEndEdit
    End Sub

    Private Sub GridArti_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridArti.CellDoubleClick
    End Sub

    ''' <summary>
    ''' Recalculates the footer boxes from dtDetallePedidoVta with DataTable.Compute. Nothing here
    ''' watches the table, so callers must run it after every change to the detail rows.
    ''' </summary>
    Sub TotalesDocumentoVta()

        ' Totales Documento
        If dtDetallePedidoVta.Rows.Count > 0 Then
            ' count() counts only non-null article codes, while the renglones box counts all rows,
            ' so the two differ only when a row has no code.
            TxtTotArticulos.Text = FormatNumber(dtDetallePedidoVta.Compute("count(codigoArticulo)", ""), 0)
            ' Two decimals with group separators per the current culture; a sum of 1234.5 shows as
            ' 1,234.50 under an en-US style culture.
            txtTotDescuentos.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(dscto)", ""), 2)
            TxtTotImpIva.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(impiva)", ""), 2)
            TxtTotRenglones.Text = FormatNumber(dtDetallePedidoVta.Rows.Count, 0)
            TxtTotSubTotal.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(importe)", ""), 2)
            txtTotImporte.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(subtotal)", ""), 2)
        Else
            ' With no rows, Compute's sums would return DBNull, so each box is set to 0 directly
            ' and the integer is converted to the text "0".
            TxtTotArticulos.Text = 0
            txtTotDescuentos.Text = 0
            TxtTotImpIva.Text = 0
            TxtTotRenglones.Text = 0
            TxtTotSubTotal.Text = 0
            txtTotImporte.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Colours newly added grid rows. The quantity cell always turns light yellow, the availability
    ''' cell turns red or green-yellow, and the code and description turn red when the
    ''' classification is incomplete.
    ''' </summary>
    Private Sub GridArti_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles GridArti.RowsAdded
        On Error GoTo MalAgrego

        ' Visits every row of a multi-row add; RowIndex 3 with RowCount 2 visits rows 3 and 4.
        For r As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            Dim iCantidadArticulo As Integer = GridArti.Rows(r).Cells("Cantidad").Value
            Dim iCantidadDisponible As Integer = GridArti.Rows(r).Cells("ColDisponible").Value
            Dim iInventariable As Integer = GridArti.Rows(r).Cells("ColInventariable").Value
            Dim sDivision As String = GridArti.Rows(r).Cells("ColDivision").Value
            Dim sDepto As String = GridArti.Rows(r).Cells("ColDepto").Value
            Dim sFamilia As String = GridArti.Rows(r).Cells("ColFamilia").Value

            GridArti.Rows(r).Cells("Cantidad").Style.BackColor = Color.LightYellow

            ' Red only for inventoried articles short of stock. Quantity 5, available 3 and
            ' inventariable 1 give red, while the same numbers with inventariable 0 give
            ' green-yellow.
            If iCantidadArticulo > iCantidadDisponible And iInventariable = 1 Then
                GridArti.Rows(r).Cells("ColDisponible").Style.BackColor = Color.Red
            Else
                GridArti.Rows(r).Cells("ColDisponible").Style.BackColor = Color.GreenYellow
            End If

            ' Valida Division Depto y Familia, de tener algun valor " no " pintamos  la Clave del Articulo y la Descripcion de color rojo 
            If sDivision.Trim.Length <= 0 Or sDepto.Trim.Length <= 0 Or sFamilia.Trim.Length <= 0 Then
                GridArti.Rows(r).Cells("CodigoArticulo").Style.BackColor = Color.Red
                GridArti.Rows(r).Cells("Descripcion").Style.BackColor = Color.Red
            End If
        Next

        Exit Sub
MalAgrego:
        ' The message title puts the VB error number in front of the text.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, Str(Err.Number) & "Error al Agregar el Renglon")
    End Sub

    Private Sub BtnBuscaClienteConsulta_Click(sender As Object, e As EventArgs) Handles BtnBuscaClienteConsulta.Click

        ' Errors from the dialog are ignored, so the boxes take whatever the globals hold at that
        ' moment.
        On Error Resume Next

        ' Opens the default form instance modally; the customer id and name are read from the
        ' globals after it closes.
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
        ' Moves focus to the refresh button so the query can be run next.
        cmdRefrescar.Focus()
    End Sub


    ''' <summary>
    ''' Fills dtRptCFDI_Factura with one row per invoice line and dtRptCFDI_InfoBancaria with the
    ''' customer's bank accounts for the given movement. It also leaves Glb_MailVendedor holding the
    ''' seller address from the last row read. EnviarFacturaConXML binds both tables to the invoice
    ''' report right after calling it.
    ''' </summary>
    Sub DameReporteFactura(sMovimiento As String)
        Dim RegReporte As SqlClient.SqlDataReader
        Dim Fila As DataRow
        Dim AuxEmail As String = ""
        Dim AuxCbb As String

        ' A checked history box passes the name of the historical procedure; otherwise
        ' SP_ReporteCFDI_33_A uses its default.
        If chkhistorico.Checked = True Then
            RegReporte = SP_ReporteCFDI_33_A(sMovimiento, "SP_ReporteCFDI_33_H")
        Else
            RegReporte = SP_ReporteCFDI_33_A(sMovimiento)
        End If


        dtRptCFDI_Factura.Rows.Clear()
        ' Finally closes the reader even when a column read or conversion fails, while the
        ' exception itself still goes up to the caller.
        Try
        Do While RegReporte.Read
            Fila = dtRptCFDI_Factura.NewRow
            Fila("versionCFDI") = RegReporte("version_cfdi").ToString
            Fila("uuid") = RegReporte("uuid").ToString
            Fila("fechatimbrado") = RegReporte("fechatimbrado").ToString
            Fila("sellocfd") = RegReporte("sellocfd").ToString
            Fila("sellosat") = RegReporte("sellosat").ToString
            Fila("nocertificado") = RegReporte("nocertificado").ToString
            Fila("nocertificadosat") = RegReporte("nocertificadosat").ToString
            Fila("cadenasat") = RegReporte("cadenasat").ToString

            Fila("nombreempresa") = RegReporte("nombreempresa").ToString
            Fila("detalle1") = RegReporte("detalle1").ToString
            Fila("telefonoempresa") = RegReporte("telefonoempresa").ToString
            Fila("detalle2") = RTrim(RegReporte("detalle2").ToString)
            Fila("rfcempresa") = RegReporte("rfcempresa").ToString
            Fila("lugarexpedicion") = RegReporte("lugarexpedicion").ToString
            Fila("regimenfiscal") = RegReporte("regimenfiscal").ToString
            Fila("usocfdi") = RegReporte("usocfdi").ToString
            Fila("metodopago") = RegReporte("metodopago").ToString
            Fila("formapago") = RegReporte("formapago").ToString
            Fila("noctapago") = RegReporte("noctapago").ToString
            Fila("moneda") = RegReporte("moneda").ToString
            Fila("tcambio") = RegReporte("tcambio").ToString
            Fila("observaciones") = RegReporte("observaciones").ToString

            Fila("tipodocto") = RegReporte("tipodocto").ToString
            Fila("seriefiscal") = RegReporte("seriefiscal").ToString
            Fila("folio") = RegReporte("folio").ToString
            ' Day/month/year with a 24-hour time, the same pattern used for fechavence.
            Fila("fecha") = Format(RegReporte("fecha"), "dd/MM/yyyy HH:mm:ss")
            Fila("movimiento") = RegReporte("movimiento").ToString
            Fila("id_cliente") = RegReporte("id_cliente").ToString
            Fila("nombre") = RegReporte("nombre").ToString
            Fila("regimen_cliente") = RegReporte("cli_RegimenFiscal").ToString
            Fila("rfc") = RegReporte("rfc").ToString
            Fila("direccion") = RegReporte("direccion").ToString
            Fila("entrecalles") = RegReporte("entrecalles").ToString
            Fila("colonia") = RegReporte("colonia").ToString
            Fila("ciudad") = RegReporte("ciudad").ToString
            Fila("edo") = RegReporte("edo").ToString
            Fila("pais") = RegReporte("pais").ToString
            Fila("cp") = RegReporte("cp").ToString
            Fila("tipocredito") = RegReporte("tipocredito").ToString
            Fila("plazo") = RegReporte("plazo").ToString
            Fila("fechavence") = Format(RegReporte("fechavence"), "dd/MM/yyyy HH:mm:ss")
            Fila("concepto") = RegReporte("concepto").ToString
            Fila("id_vendedor") = RegReporte("id_vendedor").ToString
            Fila("nombrevendedor") = RegReporte("nombrevendedor").ToString
            Fila("emailvendedor") = RegReporte("emailvendedor").ToString
            Glb_MailVendedor = RegReporte("emailvendedor").ToString

            Fila("c_claveprodserv") = RegReporte("c_claveprodserv").ToString
            Fila("c_claveunidad") = RegReporte("c_claveunidad").ToString
            Fila("articulo") = RegReporte("articulo").ToString
            Fila("descripcion") = RegReporte("descripcion").ToString
            Fila("unidadvta") = RegReporte("unidadvta").ToString
            Fila("cantidad") = RegReporte("cantidad").ToString
            Fila("precioventa") = RegReporte("precioventa").ToString
            Fila("importeart") = RegReporte("importeart").ToString
            Fila("ivaart") = RegReporte("ivaart").ToString
            Fila("impuesto") = RegReporte("impuesto").ToString

            Fila("impuestoart") = RegReporte("impuestoart").ToString

            Fila("descuentoart") = RegReporte("descuentoart").ToString
            Fila("subtotalart") = RegReporte("subtotalart").ToString
            Fila("subtotal") = RegReporte("subtotal").ToString

            Fila("impuestos") = RegReporte("impuestos").ToString
            Fila("impuestosret") = RegReporte("impuestosret").ToString


            Fila("descuentos") = RegReporte("descuentos").ToString
            Fila("total") = RegReporte("total").ToString
            Fila("renglones") = RegReporte("renglones").ToString
            Fila("caso") = RegReporte("caso").ToString
            Fila("serviciotaller") = RegReporte("serviciotaller").ToString
            Fila("mecanico") = RegReporte("mecanico").ToString

            Fila("Cfdi_TipoRelacion") = RegReporte("Cfdi_TipoRelacion").ToString
            Fila("CFDI_Rel") = RegReporte("CFDI_Relacionados").ToString

            ' AuxEmail is set from the first row that has a non-blank mechanic and is then kept,
            ' so every later row carries that first value.
            If Len(Trim(AuxEmail)) <= 0 Then
                AuxEmail = RegReporte("Mecanico").ToString
            End If

            Fila("Mecanico") = AuxEmail

            ' Raw value rather than ToString, so a DBNull caso stays DBNull in the row.
            Fila("Caso") = RegReporte("Caso")

            Dim str_cantidad_Letra As String = ""
            ' Amount in words from the total and the currency code, trimmed before storing.
            str_cantidad_Letra = NumeroaPesos(RegReporte("total"), RegReporte("c_Moneda").ToString)
            Fila("ImporteconLetra") = str_cantidad_Letra.Trim

            ' Codigo para Generar QR
            AuxCbb = RegReporte("cbb").ToString
            ' The old image is disposed only after the picture box holds the new one, so the
            ' control never points at a disposed image.
            Dim imgAnterior As System.Drawing.Image = imgQR.Image
            imgQR.Image = GeneraQR(AuxCbb)
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
            ' The QR bytes are taken from the control on each row, so each line carries the QR
            ' built from its own cbb value.
            Fila("qr") = imgToByteConverter(imgQR.Image)

            Fila("logo") = imgToByteConverter(MdiPrincipal.PicLogo.Image)
            dtRptCFDI_Factura.Rows.Add(Fila)
        Loop
        Finally
            ' Closes the invoice reader before the same variable is reused for the bank query.
            RegReporte.Close()
        End Try


        ' Informacion Bancaria del Cliente
        RegReporte = CLI_SP_InfoCtaBancariasxMovto(sMovimiento)
        ' The bank rows are read outside the Try. Each one is tagged with the movement so the
        ' report can relate it to the invoice.
        dtRptCFDI_InfoBancaria.Rows.Clear()
        Do While RegReporte.Read
            Fila = dtRptCFDI_InfoBancaria.NewRow
            Fila("Banco") = RegReporte("Banco").ToString
            Fila("Cuenta") = RegReporte("Cuenta").ToString
            Fila("Clabe") = RegReporte("Clabe").ToString
            Fila("Movimiento") = sMovimiento
            dtRptCFDI_InfoBancaria.Rows.Add(Fila)
        Loop
        RegReporte.Close()
    End Sub

    ''' <summary>
    ''' Returns the trimmed email of the customer within the current company. With several matching
    ''' rows the last one read is kept, and with none the result is an empty string.
    ''' </summary>
    Private Function DameCorreoCliente(id_cliente As String) As String

        On Error GoTo MalCorreo

        Dim tsql As String

        tsql = " select email" _
        & " from clientes where id_empresa = @id_empresa and id_cliente= @id_cliente"

        Dim cmd = New SqlClient.SqlCommand(tsql, Glb_cnnServer())
        ' If() turns a Nothing value into an empty string so AddWithValue always receives a
        ' string.
        cmd.Parameters.AddWithValue("@id_empresa", If(Glb_Id_Empresa, ""))
        cmd.Parameters.AddWithValue("@id_cliente", If(id_cliente, ""))
        Dim regCorreo As SqlClient.SqlDataReader = cmd.ExecuteReader

        If regCorreo.HasRows Then
            While regCorreo.Read
                ' Trim on a DBNull email raises an error that MalCorreo handles.
                DameCorreoCliente = Trim(regCorreo("email"))
            End While
        Else
            DameCorreoCliente = ""
        End If

        ' Restores the default cursor on both the normal and the error exit.
        Me.Cursor = Cursors.Default
        regCorreo.Close()
        regCorreo = Nothing
        Exit Function
' After an error the result is whatever was assigned before the fault, or Nothing if no value was
' assigned.
MalCorreo:
        Me.Cursor = Cursors.Default
        If regCorreo IsNot Nothing Then regCorreo.Close()
        regCorreo = Nothing
        MsgBox(Err.Description, vbOKOnly, "Error ( Correo )")
    End Function

    ''' <summary>
    ''' Mails the invoice PDF and the stamped XML to the selected contacts, with the current user
    ''' and the seller in CC. It stops without sending when the user has no address or declines the
    ''' confirmation.
    ''' </summary>
    Sub EnviarFacturaConXML(movimiento As String, Id_Cliente As String)
        Dim AuxXML As String

        On Error GoTo MalEnvio
        Dim Mail_Usuario As String = ""
        Dim Mail_Emisor As String = ""
        Dim Mail_Destinatarios As String = ""
        Dim Mail_Encabezado As String = ""
        Dim I As Integer = 0

        Mail_Encabezado = "PDF y XML de Factura"
        Mail_Usuario = NetVariables.Glb_MailUsuario

        ' Exits before any message or report data is built when the user has no mail address.
        If Mail_Usuario.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la Factura y el XML por correo", MsgBoxStyle.Critical, "Imposible Continuar")
            Exit Sub
        End If

        Mail_Emisor = NetVariables.Glb_MailUsuario

        ' The constructor puts the user's address in To; the removal below leaves the user in CC
        ' only.
        Dim Correo As New MailMessage(Mail_Usuario, Mail_Emisor)
        Correo.Sender = New MailAddress(sMailDWH.Trim)
        Correo.Subject = Mail_Encabezado & " " & PedidoVenta & ""
        Correo.Body = "Envio de " & Mail_Encabezado & " Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "

        ' Index 0 is the address the constructor placed in To, so from here on To holds only the
        ' selected contacts.
        Correo.To.RemoveAt(0)
        Correo.CC.Add(Mail_Emisor)
        ' The invoice's rows are filled before the seller is read, so the seller copied below
        ' (Glb_MailVendedor) is this invoice's and not one left by an earlier report fill.
        DameReporteFactura(movimiento)
        If Len(Trim(NetVariables.Glb_MailVendedor)) > 0 Then
            Correo.CC.Add(NetVariables.Glb_MailVendedor) ' Mandamos Copia al Correo del Vendedor
        End If

        ' A positive count puts every non-blank contact in To and shows the full list for
        ' confirmation. A count of zero sends only to CC after the user agrees, and a negative
        ' count exits without sending.
        If NetVariables.iContactosSeleccionados > 0 Then

            For I = 0 To NetVariables.iContactosSeleccionados - 1
                ' Blank addresses still appear in the confirmation text but are not added; three
                ' contacts with the second blank give two recipients while the text lists three
                ' slots.
                Mail_Destinatarios = Mail_Destinatarios & NetVariables.Glb_ContactosEmail(I).Trim & ";"
                If Len(Trim(NetVariables.Glb_ContactosEmail(I))) > 0 Then
                    Correo.To.Add(NetVariables.Glb_ContactosEmail(I).Trim)
                End If
            Next

            If MsgBox("Se enviara el correo a los suiguientes destinatarios: " & Mail_Destinatarios, vbYesNo + vbInformation, "Deseas Continuar?") = vbNo Then Exit Sub
        ElseIf NetVariables.iContactosSeleccionados = 0 Then
            If MsgBox("No seleccionaste ningun contacto,deseas enviar la " & Mail_Encabezado & " unicamente al usuario actual ?", vbYesNo + vbQuestion, "Envio de Correo Electronico") = vbNo Then
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        ' Descargamos el XML timbrado
        AuxXML = CfdiTimbrar.DescargarXML((movimiento.Trim & Id_Cliente.Trim).Trim)
        ' The XML text is turned into UTF-8 bytes in a memory stream, so it is attached without a
        ' temporary file.
        Dim Byte_Array() As Byte = System.Text.Encoding.UTF8.GetBytes(AuxXML)
        Dim Archivo_mem As New MemoryStream(Byte_Array)
        Correo.Attachments.Add(New System.Net.Mail.Attachment(Archivo_mem, movimiento & ".XML"))

        ' Descargamos el PDF y lo enviamos adjunto
        Dim FormaReporte As New FrmReporte

        NetVariables.NombreReporteCrystal = "CFDI33_A.rpt"
        ' The report file is loaded from the reports root joined with the module folder.
        Reporte.Load(Path.Combine(NetVariables.GlbRutaAccesoReportes, NetVariables.Glb_Modulo, NetVariables.NombreReporteCrystal))

        ' The table order must match the report: index 0 takes the invoice lines and index 1 the
        ' bank data, both filled by DameReporteFactura above.
        Reporte.Database.Tables(0).SetDataSource(dtRptCFDI_Factura)
        Reporte.Database.Tables(1).SetDataSource(dtRptCFDI_InfoBancaria)

        ' The PDF is exported in memory and attached under the header text and the order number.
        Correo.Attachments.Add(New System.Net.Mail.Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), Mail_Encabezado & " " & PedidoVenta.Trim & ".pdf"))
        Dim Smtp = New SmtpClient(NetVariables.sDominioMail)
        Smtp.Port = 26
        With Correo
            .IsBodyHtml = True
        End With

        Smtp.EnableSsl = True
        Smtp.Credentials = New NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
        ' Send blocks until the server accepts or rejects the message. Any failure jumps to
        ' MalEnvio and skips the success box.
        Smtp.Send(Correo)
        MessageBox.Show(
            "📤 ¡Correo enviado correctamente al cliente! 🎉 " & vbCrLf & "Gracias por usar el sistema. 😊",
            "Confirmación de Envío",
            MessageBoxButtons.OK,
            MessageBoxIcon.Information
            )
        Exit Sub
MalEnvio:
        MsgBox(Err.Description, vbOKOnly, "Error al intentar enviar cotizacion por correo")
    End Sub

    ''' <summary>
    ''' Loads the quote for PedidoVenta from SP_ReporteVentas into dtReporte, shows it in a report
    ''' window and mails it as a PDF to the selected contacts, with the user and the seller in CC.
    ''' </summary>
    Sub EnviarCotizacion()
        On Error GoTo MalEnvio
        Dim RegReporte As SqlClient.SqlDataReader
        Dim Fila As DataRow


        Dim Mail_Usuario As String = ""
        Dim Mail_Emisor As String = ""
        Dim Mail_Destinatarios As String = ""
        Dim Mail_Encabezado As String = ""
        Dim I As Integer = 0

        ' DESCARGAMOS INFO DE LA FCATURA 
        RegReporte = SP_ReporteVentas(PedidoVenta)
        dtReporte.Rows.Clear()
        Do While RegReporte.Read
            Fila = dtReporte.NewRow

            Fila("NombreEmpresa") = RegReporte("NombreEmpresa").ToString
            Fila("Detalle1") = RegReporte("Detalle1").ToString
            Fila("Detalle2") = RegReporte("Detalle2").ToString
            Fila("RFCEmpresa") = RegReporte("RFCEmpresa").ToString
            Fila("TelefonoEmpresa") = RegReporte("TelefonoEmpresa").ToString

            Fila("tipodocto") = RegReporte("tipodocto").ToString
            ' The subject word comes from tipodocto of the last row read; with no rows it stays
            ' empty.
            Mail_Encabezado = RegReporte("tipodocto").ToString
            Fila("folio") = RegReporte("folio").ToString
            Fila("fecha") = RegReporte("fecha").ToString
            Fila("movimiento") = RegReporte("movimiento").ToString
            Fila("id_cliente") = RegReporte("id_cliente").ToString
            Fila("direccion") = RegReporte("direccion").ToString
            Fila("entrecalles") = RegReporte("entrecalles").ToString
            Fila("colonia") = RegReporte("colonia").ToString
            Fila("ciudad") = RegReporte("ciudad").ToString
            Fila("edo") = RegReporte("edo").ToString
            Fila("pais") = RegReporte("pais").ToString
            Fila("cp") = RegReporte("cp").ToString
            Fila("rfc") = RegReporte("rfc").ToString
            Fila("moneda") = RegReporte("moneda").ToString
            Fila("tcambio") = RegReporte("tcambio").ToString
            Fila("tipocredito") = RegReporte("tipocredito").ToString
            Fila("PLAZO") = RegReporte("PLAZO").ToString
            Fila("fechavence") = RegReporte("fechavence").ToString
            Fila("concepto") = RegReporte("concepto").ToString
            Fila("ID_VENDEDOR") = RegReporte("ID_VENDEDOR").ToString
            Fila("NombreVendedor") = RegReporte("NombreVendedor").ToString
            ' The seller address is also taken from the last row, trimmed, and is later used for
            ' CC.
            NetVariables.Glb_MailVendedor = RegReporte("emailvendedor").ToString.Trim

            Fila("articulo") = RegReporte("articulo").ToString
            Fila("Descripcion") = RegReporte("Descripcion").ToString
            Fila("unidadvta") = RegReporte("unidadvta").ToString
            Fila("cantidad") = RegReporte("cantidad").ToString
            Fila("precioventa") = RegReporte("precioventa").ToString
            Fila("importeart") = RegReporte("importeart").ToString
            Fila("ivaart") = RegReporte("ivaart").ToString
            Fila("impuestoart") = RegReporte("impuestoart").ToString
            Fila("descuentoart") = RegReporte("descuentoart").ToString
            Fila("subtotalart") = RegReporte("subtotalart").ToString
            Fila("subtotal") = RegReporte("subtotal").ToString
            Fila("impuesto") = RegReporte("impuesto").ToString
            Fila("total") = RegReporte("total").ToString

            dtReporte.Rows.Add(Fila)
        Loop
        RegReporte.Close()

        Mail_Usuario = NetVariables.Glb_MailUsuario

        If Mail_Usuario.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", MsgBoxStyle.Critical, "Imposible Continuar")
            Exit Sub
        End If

        Mail_Emisor = NetVariables.Glb_MailUsuario

        ' To starts empty and From is set directly, so unlike the invoice path nothing needs
        ' removing.
        Dim Correo As New MailMessage()
        Correo.From = New MailAddress(Mail_Usuario)
        Correo.Sender = New MailAddress(sMailDWH.Trim)
        Correo.Subject = Mail_Encabezado & " " & PedidoVenta & ""
        Correo.Body = "Envio de " & Mail_Encabezado & " Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "

        ' The user and the seller are added to CC once, before the contacts.
        Correo.CC.Add(Mail_Emisor)
        If Len(Trim(NetVariables.Glb_MailVendedor)) > 0 Then
            Correo.CC.Add(NetVariables.Glb_MailVendedor) ' Mandamos Copia al Correo del Vendedor
        End If

        If NetVariables.iContactosSeleccionados > 0 Then

            For I = 0 To NetVariables.iContactosSeleccionados - 1
                Mail_Destinatarios = Mail_Destinatarios & NetVariables.Glb_ContactosEmail(I).Trim & ";"
                If Len(Trim(NetVariables.Glb_ContactosEmail(I))) > 0 Then
                    Correo.To.Add(NetVariables.Glb_ContactosEmail(I).Trim)
                End If
            Next

            If MsgBox("Se enviara el correo a los suiguientes destinatarios: " & Mail_Destinatarios, vbYesNo + vbInformation, "Deseas Continuar?") = vbNo Then Exit Sub
        ElseIf NetVariables.iContactosSeleccionados = 0 Then
            If MsgBox("No seleccionaste ningun contacto,deseas enviar la " & Mail_Encabezado & " unicamente al usuario actual ?", vbYesNo + vbQuestion, "Envio de Correo Electronico") = vbNo Then
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        Dim FormaReporte As New FrmReporte

        ' The file name includes Glb_Prefijo_Reporte, so each prefix selects its own layout.
        NetVariables.NombreReporteCrystal = "rptCotizacion_" & NetVariables.Glb_Prefijo_Reporte & ".rpt"


        'Mostramos el reporte 
        Reporte.Load(Path.Combine(NetVariables.GlbRutaAccesoReportes, NetVariables.Glb_Modulo, NetVariables.NombreReporteCrystal))

        ' A single data source feeds the whole quote layout.
        Reporte.SetDataSource(dtReporte)

        FormaReporte.Visor.ReportSource = Reporte
        FormaReporte.WindowState = FormWindowState.Maximized

        ' Shown modelessly, so sending goes on while the viewer stays open; the same Reporte
        ' object feeds both the viewer and the PDF export.
        FormaReporte.Show()

        Correo.Attachments.Add(New System.Net.Mail.Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), "Cotizacion" & PedidoVenta.Trim & ".pdf"))
        Dim Smtp = New SmtpClient(NetVariables.sDominioMail)
        Smtp.Port = 26
        With Correo
            .IsBodyHtml = True
        End With

        Smtp.EnableSsl = True
        Smtp.Credentials = New NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
        Smtp.Send(Correo)
        MessageBox.Show(
            "📤 ¡Correo enviado correctamente al cliente! 🎉 " & vbCrLf & "Gracias por usar el sistema. 😊",
            "Confirmación de Envío",
            MessageBoxButtons.OK,
            MessageBoxIcon.Information
            )
        Exit Sub


MalEnvio:
        MsgBox(Err.Description, vbOKOnly, "Error al intentar enviar cotizacion por correo")
    End Sub


    ''' <summary>
    ''' Chooses the tab from AccionPedidoVenta. New, modify, view and cancel open TabCaptura, Nada
    ''' opens TabConsulta, and any other value leaves the tab as it is; iSelectTab becomes 1 in both
    ''' handled cases.
    ''' </summary>
    Public Sub ResetTABS()
        If AccionPedidoVenta = AccionesFacturasVta.Nueva Or AccionPedidoVenta = AccionesFacturasVta.Modifica Or AccionPedidoVenta = AccionesFacturasVta.Consulta Or AccionPedidoVenta = AccionesFacturasVta.Cancela Then
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)
        End If

        If AccionPedidoVenta = AccionesFacturasVta.Nada Then
            iSelectTab = 1
            SSTab.SelectTab(TabConsulta)
        End If
    End Sub

End Class
