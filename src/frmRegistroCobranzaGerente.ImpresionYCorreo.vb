' Prints and emails payment complements (document type PAGO) for the movement selected in Grid,
' and keeps the list of related invoices bound to dtRelCfdi. Both the print and the email path
' read the stored procedure SP_ReporteCFDI_33_C row by row into the shared table dtRptCFDI_PAGO.
' Each row gets a QR image and an amount in words, and the table then feeds the CFDI33_C.rpt
' Crystal report held in Reporte. Emailing runs in a fixed order: the click handler validates the
' row and sets the shared MovimientoCob, the contacts dialog fills Glb_ContactosEmail, then
' EnviarPago calls DameReportePago to refill the table before exporting the PDF and attaching the
' XML.
Imports System.Data.SqlClient
Imports System.IO
Imports CrystalDecisions.Shared
Imports System.Text

Partial Public Class frmRegistroCobranzaGerente
    Inherits System.Windows.Forms.Form


    Private Sub BtnPDF_Click(sender As Object, e As EventArgs) Handles BtnPDF.Click
        ' Any runtime error from here on jumps to errBtn, which shows the message and closes the
        ' reader if it was opened.
        On Error GoTo errBtn

        Dim RenglonF As Integer = Grid.CurrentRow.Index
        If RenglonF < 0 Then Exit Sub

        Dim RsReporte As SqlDataReader = Nothing
        Dim MontoLetras As String
        Dim Movimiento As String = Grid.Rows(RenglonF).Cells("ColMovimiento").Value
        Dim ClienteProveedor As String = Grid.Rows(RenglonF).Cells("ColId_Cliente").Value
        ' From how the result is used, index 1 holds the status and index 2 the document type of
        ' the movement. Movements whose type is not PAGO leave silently, with no message.
        Dim Coleccion = Conexiones.DameEstatusCLI_EdoCta(Movimiento)
        Dim Estatus As String

        Estatus = Coleccion(1)
        Dim sTipoDcto As String = Coleccion(2)

        If sTipoDcto.Trim.ToUpper <> "PAGO" Then Exit Sub

        ' The status is compared exactly as returned, with no trimming or case change, unlike the
        ' check in cmdEnviarEmailContactos.
        If Estatus = "ACTUALIZAD" Then
            ' Each row the procedure returns becomes one row of dtRptCFDI_PAGO, so the report
            ' shows as many detail lines as the procedure yields. The table is cleared first so
            ' rows from an earlier print do not carry over.
            RsReporte = Conexiones.SP_ReporteCFDI_33_C(Movimiento)
            dtRptCFDI_PAGO.Rows.Clear()
            Dim dr As DataRow
            While RsReporte.Read
                dr = dtRptCFDI_PAGO.NewRow
                dr("versionCFDI") = RsReporte.Item("version_cfdi").ToString
                dr("uuid") = RsReporte.Item("uuid").ToString
                dr("fechatimbrado") = RsReporte.Item("fechatimbrado").ToString
                dr("sellocfd") = RsReporte.Item("sellocfd").ToString
                dr("sellosat") = RsReporte.Item("sellosat").ToString
                dr("nocertificado") = RsReporte.Item("nocertificado").ToString
                dr("nocertificadosat") = RsReporte.Item("nocertificadosat").ToString
                dr("cadenasat") = RsReporte.Item("cadenasat").ToString
                dr("nombreempresa") = RsReporte.Item("nombreempresa").ToString
                dr("detalle1") = RsReporte.Item("detalle1").ToString
                dr("telefonoempresa") = RsReporte.Item("telefonoempresa").ToString
                dr("detalle2") = RsReporte.Item("detalle2").ToString
                dr("rfcempresa") = RsReporte.Item("rfcempresa").ToString
                dr("lugarexpedicion") = RsReporte.Item("lugarexpedicion").ToString
                dr("regimenfiscal") = RsReporte.Item("regimenfiscal").ToString
                dr("usocfdi") = RsReporte.Item("usocfdi").ToString
                dr("metodopago") = RsReporte.Item("metodopago").ToString
                dr("formapago") = RsReporte.Item("formapago").ToString
                dr("noctapago") = RsReporte.Item("noctapago").ToString
                dr("moneda") = RsReporte.Item("moneda").ToString
                dr("tcambio") = RsReporte.Item("tcambio").ToString
                dr("observaciones") = ""
                dr("tipodocto") = RsReporte.Item("tipodocto").ToString
                dr("seriefiscal") = RsReporte.Item("seriefiscal").ToString
                dr("folio") = RsReporte.Item("folio").ToString
                ' The emission date keeps day, month, year and 24-hour time. The payment date
                ' further down uses the MMM pattern, so its month appears as a culture-dependent
                ' abbreviation rather than a number.
                dr("fecha") = Format(RsReporte.Item("fecha"), "dd/MM/yyyy HH:mm:ss")
                dr("movimiento") = Movimiento
                dr("id_cliente") = RsReporte.Item("id_cliente").ToString
                dr("nombre") = RsReporte.Item("nombre").ToString
                dr("regimen_cliente") = RsReporte.Item("cli_RegimenFiscal").ToString
                dr("rfc") = RsReporte.Item("rfc").ToString
                dr("direccion") = RsReporte.Item("direccion").ToString
                dr("entrecalles") = RsReporte.Item("entrecalles").ToString
                dr("colonia") = RsReporte.Item("colonia").ToString
                dr("ciudad") = RsReporte.Item("ciudad").ToString
                dr("edo") = RsReporte.Item("edo").ToString
                dr("pais") = RsReporte.Item("pais").ToString
                dr("cp") = RsReporte.Item("cp").ToString
                dr("bancoEmisor") = RsReporte.Item("BancoOrigen").ToString
                dr("rfcbancoE") = RsReporte.Item("RfcBancoOrigen").ToString
                dr("CtaEmisor") = RsReporte.Item("NoCtaPago").ToString
                dr("bancoReceptor") = RsReporte.Item("BancoDestino").ToString
                dr("rfcbancoR") = RsReporte.Item("RfcBancoDestino").ToString
                dr("CtaReceptor") = RsReporte.Item("CtaDestino").ToString
                dr("OperacionBanco") = Format(RsReporte.Item("fechapago"), "dd/MMM/yyyy")
                dr("c_claveprodserv") = RsReporte.Item("c_claveprodserv").ToString
                dr("c_claveunidad") = RsReporte.Item("c_claveunidad").ToString
                dr("descripcion") = RsReporte.Item("descripcion").ToString
                dr("cantidad") = RsReporte.Item("cantidad").ToString
                ' Both the unit price and the line amount come from the same importe column.
                dr("precioventa") = RsReporte.Item("importe").ToString
                dr("importeart") = RsReporte.Item("importe").ToString
                dr("total") = RsReporte.Item("total").ToString
                dr("uuid_Fact") = RsReporte.Item("uuid_Fact").ToString
                dr("seriefolio_Fact") = RsReporte.Item("SerieFolio_Fact").ToString
                dr("c_MetodoPago_Fact") = RsReporte.Item("metodoDePago_Fact").ToString
                ' These invoice-balance fields are copied as raw values without ToString, so their
                ' database types, including DBNull, reach the DataTable unchanged.
                dr("numParcialidad") = RsReporte.Item("numParcialidad")
                dr("total_Fact") = RsReporte.Item("total_Fact")
                dr("saldoAnt_Fact") = RsReporte.Item("saldoant_Fact")
                dr("saldoAct_Fact") = RsReporte.Item("saldoact_Fact")
                dr("MontoPago_Fact") = RsReporte.Item("abono_Fact")
                dr("Cfdi_TipoRelacion") = RsReporte.Item("Cfdi_TipoRelacion").ToString
                dr("CFDI_Rel") = RsReporte.Item("CFDI_Relacionados").ToString

                Dim sCadena As String = ""
                Dim ImporteLetra As String = ""

                ' The amount in words is built from the total and the c_Moneda code, so the
                ' currency in the text follows that column rather than the display moneda field.
                ImporteLetra = Conexiones.NumeroaPesos(RsReporte.Item("total"), RsReporte.Item("c_Moneda").ToString)
                dr("ImporteconLetra") = ImporteLetra.Trim

                sCadena = RsReporte.Item("cbb").ToString
                ' The QR is drawn into the imgQR control and then converted back to bytes from
                ' that control. After the loop the control therefore still shows the QR of the
                ' last row read.
                imgQR.Image = Conexiones.GeneraQR(sCadena)
                dr("qr") = Conexiones.imgToByteConverter(imgQR.Image)
                ' The company logo is copied from the main MDI window's picture box into every
                ' row.
                dr("logo") = Conexiones.imgToByteConverter(MdiPrincipal.PicLogo.Image)
                dtRptCFDI_PAGO.Rows.Add(dr)
            End While
            RsReporte.Close()
        Else
            MsgBox("El registro no presenta un estatus Actualizado, imposible generar impresion", MsgBoxStyle.Information, "Impresion de Registro Cobranza")
            Exit Sub
        End If


        ' Reporte and NombreReporteCrystal are not declared here, so loading a new file replaces
        ' whatever report that shared object held before. The file is looked up under the reports
        ' root, then the module folder, then the report name.
        Dim Frm As New FrmReporte
        NombreReporteCrystal = "CFDI33_C.rpt"

        Reporte.Load(Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        Reporte.SetDataSource(dtRptCFDI_PAGO)
        Frm.Visor.ReportSource = Reporte
        Frm.WindowState = FormWindowState.Maximized
        Frm.Show()

        Exit Sub
errBtn:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar generar el reporte")
        ' Closing on error keeps the connection behind the reader from staying busy when the loop
        ' fails part way.
        If RsReporte IsNot Nothing AndAlso Not RsReporte.IsClosed Then RsReporte.Close()
    End Sub


    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click


        ' A client is required because the selection dialog lists invoices filtered by the client
        ' code passed to it.
        If Len(Trim(TxtCliente.Text)) <= 0 Then
            MsgBox("Debes Especificar el Cliente ", MsgBoxStyle.Exclamation, "Cliente no valido")
            Exit Sub
        End If

        frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
        frmSelCFDiaRelacionar.cboSucursal.Text = cboSucursal.Text
        frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
        ' The dialog receives both the displayed branch text and the selected values of currency
        ' and branch as defaults, and is limited to FACTURA documents.
        frmSelCFDiaRelacionar.txtMonedaDefault.Text = CboMoneda.SelectedValue
        frmSelCFDiaRelacionar.txtSucursalDefault.Text = cboSucursal.SelectedValue
        frmSelCFDiaRelacionar.txtTipoDoctoDefault.Text = "FACTURA"
        ' The modal dialog reports its choice through the globals Glb_sUUIDRel and
        ' Glb_sCveDocumentoFacturaRel, which are read once it closes.
        frmSelCFDiaRelacionar.ShowDialog()

        'esta asignacion se realiza mediante un form interno, para poder relacionar las facturas con
        'su alcance xml
        '1.- movimiento del complemento
        '2.- movimiento de la factura a relacionar
        '3.- Uuid de la Factura a relacionar

        If Len(Trim(Glb_sUUIDRel)) > 0 Then
            Dim fila As DataRow
            fila = dtRelCfdi.NewRow
            fila(0) = txtMovimiento.Text
            fila(1) = Glb_sCveDocumentoFacturaRel
            fila(2) = Glb_sUUIDRel
            dtRelCfdi.Rows.Add(fila)
            ' Rebinding after each add refreshes the list. It displays the related document key
            ' while each item's value is its UUID.
            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
            listCfdiRelacionados.ValueMember = "UUID_Rel"
        End If

    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        If listCfdiRelacionados.Items.Count > 0 Then
            ' The list is bound directly to dtRelCfdi, so the selected list index is also the row
            ' position in the table.
            dtRelCfdi.Rows.RemoveAt(listCfdiRelacionados.SelectedIndex)
            listCfdiRelacionados.DataSource = dtRelCfdi
        End If

    End Sub

    Private Sub cmdEnviarEmailContactos_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmailContactos.Click

        Dim Estatus As String
        ' When SinRenglonValido returns True for the movement column, the send stops before any
        ' grid cell is read.
        If SinRenglonValido("ColMovimiento") Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        ' MovimientoCob is shared state: EnviarPago and DameReportePago both read it, so it must
        ' be set before either runs.
        MovimientoCob = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString
        Dim Coleccion = Conexiones.DameEstatusCLI_EdoCta(MovimientoCob)

        Dim Id_Cliente As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColId_Cliente").Value.ToString

        Estatus = Coleccion(1)
        ' Here the status is trimmed and upper-cased before the comparison, so padded or
        ' lower-case values still pass.
        If Estatus.Trim.ToUpper <> "ACTUALIZAD" Then
            MsgBox("Solo se pueden enviar Complementos con estatus ACTUALIZAD.", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If

        ' A blank UUID cell means the complement has not been stamped, so there is no XML to
        ' attach and sending is refused.
        If Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColUUID").Value.ToString = "" Then
            MsgBox("Solo se pueden enviar Complementos timbrados.", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If

        'Cuarta Opcion Enviar Complemento de Pago
        FrmSelContactos.txtCodigoCliProv.Text = Id_Cliente.ToString.Trim
        ' The dialog gets the client code and has chkTipo checked, then fills Glb_ContactosEmail
        ' with the chosen addresses once it closes.
        FrmSelContactos.chkTipo.Checked = True
        FrmSelContactos.ShowDialog()

        Dim iCuantos As Integer = Glb_ContactosEmail.Count
        ' Nothing is sent when the dialog returns no addresses. The cursor is still reset to the
        ' default either way.
        If iCuantos > 0 Then
            EnviarPago()
        End If
        Me.Cursor = Cursors.Default
    End Sub


    Public Sub EnviarPago()
        On Error GoTo ErrEnviar
        Dim emailDe As String = ""
        Dim emailCC As String = ""
        Dim ListaDestinatarios As String = ""
        Dim Asunto As String = "PDF y XML de Complemento Pago"
        Dim x As Integer = 0
        emailDe = Glb_MailUsuario

        ' The current user's address is used as the sender, so a user without one cannot send at
        ' all.
        If emailDe.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar el Complemento y el XML por correo", MsgBoxStyle.Critical, "Imposible Continuar")
            Exit Sub
        End If

        ' The seller address is cleared so that only the value DameReportePago reads for this
        ' movement is added to CC.
        Glb_MailVendedor = ""
        DameReportePago()
        If bErrorDameReportePago Then Exit Sub

        emailCC = Glb_MailUsuario

        ' The constructor needs a To address, so the user's address is passed in, then removed
        ' from To and added to CC instead. The Sender header is the mail account that
        ' authenticates with the SMTP server.
        Dim Mensaje As New System.Net.Mail.MailMessage(emailDe, emailCC)
        Mensaje.Sender = New System.Net.Mail.MailAddress(sMailDWH.Trim)
        Mensaje.Subject = Asunto & " " & MovimientoCob & ""
        Mensaje.Body = "Envio de " & Asunto & " Solicitado, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "
        Mensaje.To.RemoveAt(0)
        Mensaje.CC.Add(emailCC)
        If Len(Trim(Glb_MailVendedor)) > 0 Then
            Mensaje.CC.Add(Glb_MailVendedor)
        End If

        ' Only the first iContactosSeleccionados entries of Glb_ContactosEmail are read. Blank
        ' entries still appear in the list shown to the user but are skipped for To. For example,
        ' three entries with a blank second one show an empty slot between separators, and only
        ' two addresses are added to To.
        If iContactosSeleccionados > 0 Then
            While x <= iContactosSeleccionados - 1
                ListaDestinatarios = ListaDestinatarios & Glb_ContactosEmail(x).Trim & ";"
                If Len(Trim(Glb_ContactosEmail(x))) > 0 Then
                    Mensaje.To.Add(Glb_ContactosEmail(x).Trim)
                End If
                x = x + 1
            End While
            If iContactosSeleccionados > 0 Then
                Dim respuesta As MsgBoxResult
                respuesta = MsgBox("Se enviara el correo a los suiguientes destinatarios: " & ListaDestinatarios, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Deseas Continuar?")
                If respuesta = MsgBoxResult.No Then
                    Mensaje.Dispose()
                    Exit Sub
                End If
            End If
        ElseIf iContactosSeleccionados = 0 Then
            ' With no contacts the user can still choose to continue, and the mail then goes only
            ' to the CC addresses.
            Dim respuesta = MsgBox("No seleccionaste ningun contacto,deseas enviar la " & Asunto & " unicamente al usuario actual ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Envio de Correo Electronico")
            If respuesta = MsgBoxResult.No Then
                Mensaje.Dispose()
                Exit Sub
            End If
        Else
            ' A negative count discards the message without sending.
            Mensaje.Dispose()
            Exit Sub
        End If


        'Aqui se hace el Attachment del XML
        Dim sXML As String = CfdiTimbrar.DescargarXML(MovimientoCob.Trim)
        ' The XML text is encoded as UTF-8 into an in-memory stream, so the attachment is built
        ' without writing a file, and it is named after the movement.
        Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(sXML)
        Dim stream As New MemoryStream(bytes)
        Mensaje.Attachments.Add(New System.Net.Mail.Attachment(stream, MovimientoCob & ".XML"))
        'Aqui empieza logica para enviar attachment el Reporte En PDF
        Dim Frm As New FrmReporte
        NombreReporteCrystal = "CFDI33_C.rpt"

        Reporte.Load(Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        ' dtRptCFDI_PAGO was just refilled by DameReportePago for MovimientoCob, so the exported
        ' PDF matches the attached XML.
        Reporte.SetDataSource(dtRptCFDI_PAGO)
        ''Aqui creamos el Attachment del reporte pdf
        Mensaje.Attachments.Add(New System.Net.Mail.Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), Asunto & " " & MovimientoCob.Trim & ".pdf"))
        Dim Smtp_Server As New System.Net.Mail.SmtpClient(sDominioMail)
        ' The SMTP host comes from sDominioMail, while the port, SSL setting and credentials are
        ' fixed here. The same DWH account used as Sender also authenticates.
        Smtp_Server.Port = 26
        Mensaje.IsBodyHtml = True
        Smtp_Server.EnableSsl = True
        Smtp_Server.Credentials = New System.Net.NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
        Smtp_Server.Send(Mensaje)
        ' Disposing the message after the send also releases its attachments and the streams they
        ' wrap.
        Smtp_Server.Dispose()
        Mensaje.Dispose()

        ' The confirmation names only the user's address, not the contacts the mail was sent to.
        MsgBox("Se envió el Complemento de Pago y el XML al correo " & emailCC, vbInformation, "Correo enviado ")

        Exit Sub
ErrEnviar:
        MsgBox(Err.Description, vbOKOnly, "Error al intentar enviar Comnplemento de Pago por correo")
        ' Both objects are released on error whether or not the send was reached.
        If Smtp_Server IsNot Nothing Then Smtp_Server.Dispose()
        If Mensaje IsNot Nothing Then Mensaje.Dispose()
    End Sub

    ''' <summary>
    ''' Set to True only by DameReportePago's error handler and reset at its start, so EnviarPago
    ''' can tell whether the last fill failed.
    ''' </summary>
    Private bErrorDameReportePago As Boolean

    ''' <summary>
    ''' This fills dtRptCFDI_PAGO for MovimientoCob with the same mapping as BtnPDF_Click, plus the
    ''' seller's email. It checks neither status nor document type, so callers do. An error is
    ''' reported here and flagged in bErrorDameReportePago, so the caller can stop.
    ''' </summary>
    Public Sub DameReportePago()
        On Error GoTo ErrDame
        bErrorDameReportePago = False
        Dim RsReporte As SqlDataReader = Nothing
        Dim MontoLetras As String

        ' If the procedure returns no rows, the table is left empty and the flag stays False, so
        ' the caller goes on to send a report with no data.
        RsReporte = Conexiones.SP_ReporteCFDI_33_C(MovimientoCob)
        dtRptCFDI_PAGO.Rows.Clear()
        Dim dr As DataRow
        While RsReporte.Read
            dr = dtRptCFDI_PAGO.NewRow
            dr("versionCFDI") = RsReporte.Item("version_cfdi").ToString
            ' The seller address is overwritten on each row, so the value from the last row read
            ' is the one added to CC.
            Glb_MailVendedor = RsReporte.Item("emailvendedor").ToString.Trim
            dr("uuid") = RsReporte.Item("uuid").ToString
            dr("fechatimbrado") = RsReporte.Item("fechatimbrado").ToString
            dr("sellocfd") = RsReporte.Item("sellocfd").ToString
            dr("sellosat") = RsReporte.Item("sellosat").ToString
            dr("nocertificado") = RsReporte.Item("nocertificado").ToString
            dr("nocertificadosat") = RsReporte.Item("nocertificadosat").ToString
            dr("cadenasat") = RsReporte.Item("cadenasat").ToString
            dr("nombreempresa") = RsReporte.Item("nombreempresa").ToString
            dr("detalle1") = RsReporte.Item("detalle1").ToString
            dr("telefonoempresa") = RsReporte.Item("telefonoempresa").ToString
            dr("detalle2") = RsReporte.Item("detalle2").ToString
            dr("rfcempresa") = RsReporte.Item("rfcempresa").ToString
            dr("lugarexpedicion") = RsReporte.Item("lugarexpedicion").ToString
            dr("regimenfiscal") = RsReporte.Item("regimenfiscal").ToString
            dr("usocfdi") = RsReporte.Item("usocfdi").ToString
            dr("metodopago") = RsReporte.Item("metodopago").ToString
            dr("formapago") = RsReporte.Item("formapago").ToString
            dr("noctapago") = RsReporte.Item("noctapago").ToString
            dr("moneda") = RsReporte.Item("moneda").ToString
            dr("tcambio") = RsReporte.Item("tcambio").ToString
            dr("observaciones") = ""
            dr("tipodocto") = RsReporte.Item("tipodocto").ToString
            dr("seriefiscal") = RsReporte.Item("seriefiscal").ToString
            dr("folio") = RsReporte.Item("folio").ToString
            dr("fecha") = Format(RsReporte.Item("fecha"), "dd/MM/yyyy HH:mm:ss")
            ' The movement comes from the shared MovimientoCob rather than from the reader, so
            ' every row carries the movement the caller requested.
            dr("movimiento") = MovimientoCob
            dr("id_cliente") = RsReporte.Item("id_cliente").ToString
            dr("nombre") = RsReporte.Item("nombre").ToString
            dr("regimen_cliente") = RsReporte.Item("cli_RegimenFiscal").ToString
            dr("rfc") = RsReporte.Item("rfc").ToString
            dr("direccion") = RsReporte.Item("direccion").ToString
            dr("entrecalles") = RsReporte.Item("entrecalles").ToString
            dr("colonia") = RsReporte.Item("colonia").ToString
            dr("ciudad") = RsReporte.Item("ciudad").ToString
            dr("edo") = RsReporte.Item("edo").ToString
            dr("pais") = RsReporte.Item("pais").ToString
            dr("cp") = RsReporte.Item("cp").ToString
            dr("bancoEmisor") = RsReporte.Item("BancoOrigen").ToString
            dr("rfcbancoE") = RsReporte.Item("RfcBancoOrigen").ToString
            dr("CtaEmisor") = RsReporte.Item("NoCtaPago").ToString
            dr("bancoReceptor") = RsReporte.Item("BancoDestino").ToString
            dr("rfcbancoR") = RsReporte.Item("RfcBancoDestino").ToString
            dr("CtaReceptor") = RsReporte.Item("CtaDestino").ToString
            dr("OperacionBanco") = Format(RsReporte.Item("fechapago"), "dd/MMM/yyyy")
            dr("c_claveprodserv") = RsReporte.Item("c_claveprodserv").ToString
            dr("c_claveunidad") = RsReporte.Item("c_claveunidad").ToString
            dr("descripcion") = RsReporte.Item("descripcion").ToString
            dr("cantidad") = RsReporte.Item("cantidad").ToString
            dr("precioventa") = RsReporte.Item("importe").ToString
            dr("importeart") = RsReporte.Item("importe").ToString
            dr("total") = RsReporte.Item("total").ToString
            dr("uuid_Fact") = RsReporte.Item("uuid_Fact").ToString
            dr("seriefolio_Fact") = RsReporte.Item("SerieFolio_Fact").ToString
            dr("c_MetodoPago_Fact") = RsReporte.Item("metodoDePago_Fact").ToString
            dr("numParcialidad") = RsReporte.Item("numParcialidad")
            dr("total_Fact") = RsReporte.Item("total_Fact")
            dr("saldoAnt_Fact") = RsReporte.Item("saldoant_Fact")
            dr("saldoAct_Fact") = RsReporte.Item("saldoact_Fact")
            dr("MontoPago_Fact") = RsReporte.Item("abono_Fact")
            dr("Cfdi_TipoRelacion") = RsReporte.Item("Cfdi_TipoRelacion").ToString
            dr("CFDI_Rel") = RsReporte.Item("CFDI_Relacionados").ToString

            Dim sCadena As String = ""
            Dim ImporteLetra As String = ""

            ImporteLetra = Conexiones.NumeroaPesos(RsReporte.Item("total"), RsReporte.Item("c_Moneda").ToString)
            dr("ImporteconLetra") = ImporteLetra.Trim

            sCadena = RsReporte.Item("cbb").ToString
            ' As in BtnPDF_Click, the QR goes through imgQR, so emailing also changes the image
            ' shown on the form.
            imgQR.Image = Conexiones.GeneraQR(sCadena)
            dr("qr") = Conexiones.imgToByteConverter(imgQR.Image)
            dr("logo") = Conexiones.imgToByteConverter(MdiPrincipal.PicLogo.Image)
            dtRptCFDI_PAGO.Rows.Add(dr)
        End While
        RsReporte.Close()
        Exit Sub
ErrDame:
        ' The flag is raised before the message box, so the caller sees the failure as soon as
        ' this method returns.
        bErrorDameReportePago = True
        MsgBox(Err.Description, vbExclamation, "Error al intentar generar el reporte")
        If RsReporte IsNot Nothing AndAlso Not RsReporte.IsClosed Then RsReporte.Close()
    End Sub
End Class
