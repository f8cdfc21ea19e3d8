' Fills typed report tables from stored-procedure readers, renders them through the shared Crystal
' `Reporte` object and mails the PDF, plus the stamped XML for invoices, through SMTP, and also
' gates tab changes and starts CFDI stamping for the selected grid row. The send button reads the
' selected row's `PedidoVenta`, status and type, opens the contact picker, then calls
' `EnviarCotizacion` or `EnviarFacturaConXML`. Both send routines read the picker's results from
' `iContactosSeleccionados` and `Glb_ContactosEmail`. `DameReporteFactura` must run before the
' invoice report is exported, because it loads both report tables and sets `Glb_MailVendedor`. Tab
' changes are allowed only when `iSelectTab` is 1 or the target is the carta porte tab.
Imports System.Net
Imports System.Net.Mail
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Math
Imports Newtonsoft.Json
Imports torreVio.CreacionCartaPorte


Partial Public Class frmRemisionesInterCias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the printable CFDI for one movement into `dtRptCFDI_Factura` (one row per reader row,
    ''' so one per invoice line) and its bank accounts into `dtRptCFDI_InfoBancaria`. It has no
    ''' error handler, so a failing query or column lookup propagates to the caller;
    ''' `EnviarFacturaConXML` catches it in its own `ErrHnd`.
    ''' </summary>
    Public Sub DameReporteFactura(ByVal sMovimiento As String)

        Dim rsReporte As SqlDataReader
        Dim rsEmpresa As SqlDataReader

        Dim row As dsClientes.RptCFDI_33ARow
        Dim rowInfo As dsClientes.RptCFDI_InfoBancariaRow

        Dim sImporteLetra As String = ""
        Dim sCBB_QR As String = ""

        Dim CFDI_Rel As String = ""

        ' The history checkbox picks which stored procedure supplies the data; both calls must
        ' return the same column names read below.
        If chkhistorico.Checked Then
            rsReporte = Conexiones.SP_ReporteCFDI_33_A(sMovimiento, "SP_ReporteCFDI_33_H")
        Else
            rsReporte = Conexiones.SP_ReporteCFDI_33_A(sMovimiento)
        End If


        ' Clearing first keeps lines from a previously loaded movement out of this report.
        dtRptCFDI_Factura.Rows.Clear()
        Do While rsReporte.Read

            row = dtRptCFDI_Factura.NewRow

            row.Item("versionCFDI") = rsReporte.Item("version_cfdi").ToString
            row.Item("uuid") = rsReporte.Item("uuid").ToString
            row.Item("fechatimbrado") = rsReporte.Item("fechatimbrado").ToString
            row.Item("sellocfd") = rsReporte.Item("sellocfd").ToString
            row.Item("sellosat") = rsReporte.Item("sellosat").ToString
            row.Item("nocertificado") = rsReporte.Item("nocertificado").ToString
            row.Item("nocertificadosat") = rsReporte.Item("nocertificadosat").ToString
            row.Item("cadenasat") = rsReporte.Item("cadenasat").ToString
            row.Item("nombreempresa") = rsReporte.Item("nombreempresa").ToString
            row.Item("detalle1") = rsReporte.Item("detalle1").ToString
            row.Item("telefonoempresa") = rsReporte.Item("telefonoempresa").ToString
            ' `RTrim` removes only trailing spaces from this column; the other text columns are
            ' copied as returned.
            row.Item("detalle2") = RTrim(rsReporte.Item("detalle2").ToString)
            row.Item("rfcempresa") = rsReporte.Item("rfcempresa").ToString
            row.Item("lugarexpedicion") = rsReporte.Item("lugarexpedicion").ToString
            row.Item("regimenfiscal") = rsReporte.Item("regimenfiscal").ToString
            row.Item("usocfdi") = rsReporte.Item("usocfdi").ToString
            row.Item("metodopago") = rsReporte.Item("metodopago").ToString
            row.Item("formapago") = rsReporte.Item("formapago").ToString
            row.Item("noctapago") = rsReporte.Item("noctapago").ToString
            row.Item("moneda") = rsReporte.Item("moneda").ToString
            row.Item("tcambio") = rsReporte.Item("tcambio").ToString
            row.Item("observaciones") = rsReporte.Item("observaciones").ToString
            row.Item("tipodocto") = rsReporte.Item("tipodocto").ToString
            row.Item("seriefiscal") = rsReporte.Item("seriefiscal").ToString
            row.Item("folio") = rsReporte.Item("folio").ToString
            ' Dates are stored as day-first text, e.g. a value of 5 March 2024 14:07:09 becomes
            ' "05/03/2024 14:07:09", so the report shows them without further formatting.
            row.Item("fecha") = Format(rsReporte.Item("fecha"), "dd/MM/yyyy HH:mm:ss")
            row.Item("movimiento") = rsReporte.Item("movimiento").ToString
            row.Item("id_cliente") = rsReporte.Item("id_cliente").ToString
            row.Item("nombre") = rsReporte.Item("nombre").ToString
            row.Item("regimen_cliente") = rsReporte.Item("cli_RegimenFiscal").ToString
            row.Item("rfc") = rsReporte.Item("rfc").ToString
            row.Item("direccion") = rsReporte.Item("direccion").ToString
            row.Item("entrecalles") = rsReporte.Item("entrecalles").ToString
            row.Item("colonia") = rsReporte.Item("colonia").ToString
            row.Item("ciudad") = rsReporte.Item("ciudad").ToString
            row.Item("edo") = rsReporte.Item("edo").ToString
            row.Item("pais") = rsReporte.Item("pais").ToString
            row.Item("cp") = rsReporte.Item("cp").ToString
            row.Item("tipocredito") = rsReporte.Item("tipocredito").ToString
            row.Item("plazo") = rsReporte.Item("plazo").ToString
            row.Item("fechavence") = Format(rsReporte.Item("fechavence"), "dd/MM/yyyy HH:mm:ss")
            row.Item("concepto") = rsReporte.Item("concepto").ToString
            row.Item("id_vendedor") = rsReporte.Item("id_vendedor").ToString
            row.Item("nombrevendedor") = rsReporte.Item("nombrevendedor").ToString
            row.Item("emailvendedor") = rsReporte.Item("emailvendedor").ToString
            ' Overwritten on every row, so the global ends up holding the salesperson email of the
            ' last row read; the send routines later copy it into CC.
            Glb_MailVendedor = rsReporte.Item("emailvendedor").ToString
            row.Item("c_claveprodserv") = rsReporte.Item("c_claveprodserv").ToString
            row.Item("c_claveunidad") = rsReporte.Item("c_claveunidad").ToString
            row.Item("articulo") = rsReporte.Item("articulo").ToString
            row.Item("descripcion") = rsReporte.Item("descripcion").ToString
            row.Item("unidadvta") = rsReporte.Item("unidadvta").ToString
            row.Item("cantidad") = rsReporte.Item("cantidad").ToString
            row.Item("precioventa") = rsReporte.Item("precioventa").ToString
            row.Item("importeart") = rsReporte.Item("importeart").ToString
            row.Item("ivaart") = rsReporte.Item("ivaart").ToString
            row.Item("impuesto") = rsReporte.Item("impuesto").ToString
            row.Item("impuestoart") = rsReporte.Item("impuestoart").ToString
            row.Item("descuentoart") = rsReporte.Item("descuentoart").ToString
            row.Item("subtotalart") = rsReporte.Item("subtotalart").ToString
            row.Item("subtotal") = rsReporte.Item("subtotal").ToString
            row.Item("impuestos") = rsReporte.Item("impuestos").ToString
            row.Item("impuestosret") = rsReporte.Item("impuestosret").ToString
            row.Item("descuentos") = rsReporte.Item("descuentos").ToString
            row.Item("total") = rsReporte.Item("total").ToString
            row.Item("renglones") = rsReporte.Item("renglones").ToString
            row.Item("caso") = rsReporte.Item("caso").ToString
            row.Item("serviciotaller") = rsReporte.Item("serviciotaller").ToString
            row.Item("mecanico") = rsReporte.Item("mecanico").ToString
            row.Item("Cfdi_TipoRelacion") = rsReporte.Item("Cfdi_TipoRelacion").ToString
            row.Item("CFDI_Rel") = rsReporte.Item("CFDI_Relacionados").ToString

            ' `CFDI_Rel` keeps its value across rows, so the `Mecanico` column receives the first
            ' non-blank `Mecanico` value read so far. Once that value is set, later rows repeat it
            ' instead of their own.
            If Len(Trim(CFDI_Rel)) <= 0 Then
                CFDI_Rel = rsReporte.Item("Mecanico").ToString
            End If

            row.Item("Mecanico") = CFDI_Rel
            row.Item("Caso") = rsReporte.Item("Caso")

            sImporteLetra = ""
            ' Converts the row's total to words, using the currency code column, for the report's
            ' "amount in letters" field.
            sImporteLetra = Conexiones.NumeroaPesos(CStr(rsReporte.Item("total")), rsReporte.Item("c_Moneda").ToString)
            row.Item("ImporteconLetra") = sImporteLetra.Trim

            sCBB_QR = ""
            sCBB_QR = rsReporte.Item("cbb").ToString
            ' The QR is drawn into the form's `imgQR` picture box and then converted to bytes, so
            ' every row carries its own copy of the QR and logo images for the report.
            imgQR.Image = Conexiones.GeneraQR(sCBB_QR)
            row.Item("qr") = Conexiones.imgToByteConverter(imgQR.Image)
            row.Item("logo") = Conexiones.imgToByteConverter(My.Forms.MdiPrincipal.PicLogo.Image)

            dtRptCFDI_Factura.Rows.Add(row)
        Loop
        rsReporte.Close()

        ' The bank reader is opened only after the invoice reader is closed above, so the two
        ' readers are never open at the same time.
        rsEmpresa = Conexiones.CLI_SP_InfoCtaBancariasxMovto(sMovimiento)
        dtRptCFDI_InfoBancaria.Rows.Clear()

        Do While rsEmpresa.Read
            rowInfo = dtRptCFDI_InfoBancaria.NewRow

            rowInfo.Item("Banco") = rsEmpresa.Item("Banco").ToString
            rowInfo.Item("Cuenta") = rsEmpresa.Item("Cuenta").ToString
            rowInfo.Item("Clabe") = rsEmpresa.Item("Clabe").ToString
            ' Each bank row is tagged with the movement so the report can relate it to the invoice
            ' rows.
            rowInfo.Item("Movimiento") = sMovimiento

            dtRptCFDI_InfoBancaria.Rows.Add(rowInfo)
        Loop

        rsEmpresa.Close()

    End Sub

    ''' <summary>
    ''' Returns the trimmed email of a client of the current company. With several matching rows the
    ''' last one read wins. With no rows it returns an empty string. On any error, for example a
    ''' null email column in `CStr`, it shows the message and returns Nothing.
    ''' </summary>
    Private Function DameCorreoCliente(ByVal id_cliente As String) As String

        On Error GoTo ErrHnd

        ' The company and client ids are passed as parameters; a Nothing id is sent as an empty
        ' string.
        Dim sSql As String = " select email from clientes where id_empresa = @id_empresa and id_cliente= @id_cliente"
        Dim cmdCorreo As New SqlCommand(sSql, Conexiones.Glb_cnnServer())
        cmdCorreo.Parameters.AddWithValue("@id_empresa", If(Glb_Id_Empresa, ""))
        cmdCorreo.Parameters.AddWithValue("@id_cliente", If(id_cliente, ""))
        Dim rsCorreo As SqlDataReader = cmdCorreo.ExecuteReader()

        If rsCorreo.HasRows Then
            Do While rsCorreo.Read
                DameCorreoCliente = Trim(CStr(rsCorreo.Item("email")))
            Loop
        Else
            DameCorreoCliente = ""
        End If

        ' The cursor is reset on both the success and the error path, so callers that set a wait
        ' cursor get it back either way.
        Me.Cursor = Cursors.Default
        rsCorreo.Close()
        rsCorreo = Nothing
        Exit Function
ErrHnd:
        Me.Cursor = Cursors.Default
        If rsCorreo IsNot Nothing Then rsCorreo.Close()
        rsCorreo = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Correo )")
    End Function

    ''' <summary>
    ''' Decides which mail to send for the selected grid row. A quotation needs status ACTUALIZAD,
    ''' and an invoice needs a non-empty UUID, meaning it has been stamped. In both cases the
    ''' contact dialog is shown modally for the row's client first.
    ''' </summary>
    Private Sub cmdEnviarEmailContactos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarEmailContactos.Click

        Dim EstatusDocto() As String
        Dim UltimoCliente As String

        ' Stops when the grid is empty, before any cell is read.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        ' Stored in the form-level `PedidoVenta`, which `EnviarCotizacion` reads and both send
        ' routines use in the subject.
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString

        ' Element 1 of the returned array is compared with the status text, element 2 with the
        ' document type (COTIZACION or FACTURA).
        EstatusDocto = Conexiones.DameEstatusPedidoVenta(PedidoVenta)
        UltimoCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString()

        If EstatusDocto(1).Trim.ToUpper = "ACTUALIZAD" And EstatusDocto(2).Trim().ToUpper() = "COTIZACION" Then
            FrmSelContactos.txtCodigoCliProv.Text = UltimoCliente.ToString.Trim
            FrmSelContactos.chkTipo.Checked = True
            FrmSelContactos.ShowDialog()
            ' Nothing is sent unless the dialog left at least one email in `Glb_ContactosEmail`.
            If Glb_ContactosEmail.Count > 0 Then EnviarCotizacion()
        ElseIf EstatusDocto(2).Trim().ToUpper() = "FACTURA" Then
            ' An empty UUID means the invoice was never stamped, so there is no XML to attach.
            If Not Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColUUID").Value.ToString() = "" Then
                FrmSelContactos.txtCodigoCliProv.Text = UltimoCliente.ToString.Trim
                FrmSelContactos.chkTipo.Checked = True
                FrmSelContactos.ShowDialog()
                If Glb_ContactosEmail.Count > 0 Then EnviarFacturaConXML(PedidoVenta, UltimoCliente)
                Me.Cursor = Cursors.Default
            Else
                MsgBox("Solo se pueden enviar facturas timbradas.", MsgBoxStyle.Information, "Error")
            End If
        Else
            MsgBox("Solo se pueden enviar Facturas y el documento seleccionado no es una factura.", MsgBoxStyle.Information, "Error")
        End If

    End Sub

    ''' <summary>
    ''' Builds the quotation PDF for `PedidoVenta` from `SP_ReporteVentas`, shows it in a report
    ''' window and emails it. The From address is the current user's. The SMTP login and `Sender`
    ''' use the shared mailbox. Any failure, including the SMTP send, is caught by `ErrHnd` and
    ''' shown as a message box.
    ''' </summary>
    Public Sub EnviarCotizacion()

        On Error GoTo ErrHnd

        Dim rsCotizacion As SqlDataReader
        Dim RegistroCotizacion As dsClientes.RptCotizacionRow

        Dim Vendedor As String
        Dim Renglon As String
        Dim MailOrigen As String
        Dim SwitchEmail As Boolean = False
        Dim MailContactos As String = ""
        Dim MailDestinatarios As String
        Dim Ciclo As Integer = 0

        Dim TipoDocto As String = ""

        'Consultamos la Cotizacion
        rsCotizacion = Conexiones.SP_ReporteVentas(PedidoVenta)
        dtReporte.Rows.Clear()
        Do While rsCotizacion.Read

            RegistroCotizacion = dtReporte.NewRow

            RegistroCotizacion.Item("NombreEmpresa") = rsCotizacion.Item("NombreEmpresa").ToString
            RegistroCotizacion.Item("Detalle1") = rsCotizacion.Item("Detalle1").ToString
            RegistroCotizacion.Item("Detalle2") = rsCotizacion.Item("Detalle2").ToString
            RegistroCotizacion.Item("RFCEmpresa") = rsCotizacion.Item("RFCEmpresa").ToString
            RegistroCotizacion.Item("TelefonoEmpresa") = rsCotizacion.Item("TelefonoEmpresa").ToString
            RegistroCotizacion.Item("tipodocto") = rsCotizacion.Item("tipodocto").ToString
            ' The document type comes from the data, so subject and body name whatever type the
            ' procedure returns; with several rows the last one decides.
            TipoDocto = rsCotizacion.Item("tipodocto").ToString
            RegistroCotizacion.Item("folio") = rsCotizacion.Item("folio").ToString
            RegistroCotizacion.Item("fecha") = rsCotizacion.Item("fecha").ToString
            RegistroCotizacion.Item("movimiento") = rsCotizacion.Item("movimiento").ToString
            RegistroCotizacion.Item("id_cliente") = rsCotizacion.Item("id_cliente").ToString
            RegistroCotizacion.Item("direccion") = rsCotizacion.Item("direccion").ToString
            RegistroCotizacion.Item("entrecalles") = rsCotizacion.Item("entrecalles").ToString
            RegistroCotizacion.Item("colonia") = rsCotizacion.Item("colonia").ToString
            RegistroCotizacion.Item("ciudad") = rsCotizacion.Item("ciudad").ToString
            RegistroCotizacion.Item("edo") = rsCotizacion.Item("edo").ToString
            RegistroCotizacion.Item("pais") = rsCotizacion.Item("pais").ToString
            RegistroCotizacion.Item("cp") = rsCotizacion.Item("cp").ToString
            RegistroCotizacion.Item("rfc") = rsCotizacion.Item("rfc").ToString
            RegistroCotizacion.Item("moneda") = rsCotizacion.Item("moneda").ToString
            RegistroCotizacion.Item("tcambio") = rsCotizacion.Item("tcambio").ToString
            RegistroCotizacion.Item("tipocredito") = rsCotizacion.Item("tipocredito").ToString
            RegistroCotizacion.Item("PLAZO") = rsCotizacion.Item("PLAZO").ToString
            RegistroCotizacion.Item("fechavence") = rsCotizacion.Item("fechavence").ToString
            RegistroCotizacion.Item("concepto") = rsCotizacion.Item("concepto").ToString
            RegistroCotizacion.Item("ID_VENDEDOR") = rsCotizacion.Item("ID_VENDEDOR").ToString
            RegistroCotizacion.Item("NombreVendedor") = rsCotizacion.Item("NombreVendedor").ToString

            Glb_MailVendedor = rsCotizacion.Item("emailvendedor").ToString.Trim

            RegistroCotizacion.Item("articulo") = rsCotizacion.Item("articulo").ToString
            RegistroCotizacion.Item("Descripcion") = rsCotizacion.Item("Descripcion").ToString
            RegistroCotizacion.Item("unidadvta") = rsCotizacion.Item("unidadvta").ToString
            RegistroCotizacion.Item("cantidad") = rsCotizacion.Item("cantidad").ToString
            RegistroCotizacion.Item("precioventa") = rsCotizacion.Item("precioventa").ToString
            RegistroCotizacion.Item("importeart") = rsCotizacion.Item("importeart").ToString
            RegistroCotizacion.Item("ivaart") = rsCotizacion.Item("ivaart").ToString
            RegistroCotizacion.Item("impuestoart") = rsCotizacion.Item("impuestoart").ToString
            RegistroCotizacion.Item("descuentoart") = rsCotizacion.Item("descuentoart").ToString
            RegistroCotizacion.Item("subtotalart") = rsCotizacion.Item("subtotalart").ToString
            RegistroCotizacion.Item("subtotal") = rsCotizacion.Item("subtotal").ToString
            RegistroCotizacion.Item("impuesto") = rsCotizacion.Item("impuesto").ToString
            RegistroCotizacion.Item("total") = rsCotizacion.Item("total").ToString

            dtReporte.Rows.Add(RegistroCotizacion)
        Loop
        rsCotizacion.Close()

        ' Checked after the report table is filled, so a user without an email still pays for the
        ' query before being stopped here.
        MailOrigen = Glb_MailUsuario
        If MailOrigen.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", MsgBoxStyle.Critical, "Imposible Continuar")
            Exit Sub
        End If

        Vendedor = Glb_MailUsuario
        Dim mailmessage As New MailMessage()
        mailmessage.From = New MailAddress(MailOrigen)
        ' `Sender` is the shared mailbox that also authenticates with the server below, while
        ' `From` stays the user's address.
        mailmessage.Sender = New MailAddress(sMailDWH.Trim) 'INDICA EL NOMBRE DEL REMITENTE QUE VERAN EN EL DESTINO
        mailmessage.Subject = TipoDocto & " " & PedidoVenta
        mailmessage.Body = "Envio de " & TipoDocto & " Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "

        '--Si se tiene contactos seleccionados para enviar la cotizacion
        If iContactosSeleccionados > 0 Then
            Do While Ciclo <= iContactosSeleccionados - 1
                MailContactos = MailContactos & Glb_ContactosEmail(Ciclo).Trim & ";"
                ' The user and the salesperson are added to CC on every pass, once per selected
                ' contact.
                mailmessage.CC.Add(Vendedor)
                If Len(Trim(Glb_MailVendedor)) > 0 Then mailmessage.CC.Add(Glb_MailVendedor)
                If Len(Trim(Glb_ContactosEmail(Ciclo))) > 0 Then mailmessage.To.Add(Glb_ContactosEmail(Ciclo).Trim)

                Ciclo = Ciclo + 1
            Loop

            If iContactosSeleccionados > 0 Then
                ' Answering No abandons the send after the recipient list has been built, with
                ' nothing sent.
                Select Case MsgBox("Se enviara el correo a los suiguientes destinatarios: " & MailContactos, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Deseas Continuar?")
                    Case vbNo
                        Exit Sub
                End Select
            End If

            '--No se tienen Contactos asociados
        Else
            If iContactosSeleccionados = 0 Then
                ' With zero contacts the user must confirm; this branch adds no To recipients.
                Select Case MsgBox("No seleccionaste ningun contacto,deseas enviar la " & TipoDocto & " unicamente al usuario actual ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Envio de Correo Electronico")
                    Case vbNo
                        Exit Sub
                End Select
            End If
        End If

        Dim fr As New FrmReporte
        ' The report file name varies with `Glb_Prefijo_Reporte`, e.g. prefix "A" loads
        ' "rptCotizacion_A.rpt" from the module folder under `GlbRutaAccesoReportes`.
        NombreReporteCrystal = "rptCotizacion_" & Glb_Prefijo_Reporte & ".rpt"

        Reporte.Load(Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        Reporte.SetDataSource(dtReporte)
        fr.Visor.ReportSource = Reporte
        fr.WindowState = FormWindowState.Maximized
        ' The window is shown non-modally, so execution continues straight to the export and send
        ' below while the viewer stays open.
        fr.Show()

        'REDIRECCIONA EL CORREO AL USUARIO QUE ENVIA
        mailmessage.Attachments.Add(New Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), "Cotizacion" & PedidoVenta.Trim & ".pdf"))
        Dim smtpMail As New SmtpClient(sDominioMail) With {.Port = 26}  'smtp.ionos.es -- Agrego puerto 26
        mailmessage.IsBodyHtml = True
        smtpMail.EnableSsl = True
        ' Authenticates as the shared mailbox with its stored password, whatever the From address
        ' is.
        smtpMail.Credentials = New NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
        smtpMail.Send(mailmessage)

        Exit Sub
' The `Exit Sub` above keeps normal runs out of this block; any error shows only its description
' and is not rethrown.
ErrHnd:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error al intentar enviar cotizacion por correo")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Emails the stamped XML and the invoice PDF of `movimiento`. Unlike the quotation mail, the
    ''' current user is always the first To recipient through the constructor, so the user receives
    ''' a copy even when no contact is chosen. Errors anywhere, including inside
    ''' `DameReporteFactura`, end in `ErrHnd`.
    ''' </summary>
    Public Sub EnviarFacturaConXML(ByVal movimiento As String, ByVal Id_Cliente As String)

        On Error GoTo ErrHnd

        Dim Vendedor As String

        Dim MailOrigen As String
        Dim SwitchEmail As Boolean = False
        Dim MailContactos As String = ""
        Dim MailDestinatarios As String
        Dim Ciclo As Integer = 0
        Dim TipoDocto As String = "PDF y XML de Factura"

        MailOrigen = Glb_MailUsuario
        If MailOrigen.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la Factura y el XML por correo", MsgBoxStyle.Critical, "Imposible Continuar")
            Exit Sub
        End If


        Vendedor = Glb_MailUsuario
        ' Both `From` and the first `To` are the user's address.
        Dim mailmessage As New MailMessage(MailOrigen, Vendedor)
        mailmessage.Sender = New MailAddress(sMailDWH.Trim) 'INDICA EL NOMBRE DEL REMITENTE QUE VERAN EN EL DESTINO
        mailmessage.Subject = TipoDocto & " " & PedidoVenta
        mailmessage.Body = "Envio de " & TipoDocto & " Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "

        ' The invoice's rows are filled before the contacts are read, so the salesperson copied
        ' below (Glb_MailVendedor) is this invoice's and not one left by an earlier report fill.
        DameReporteFactura(movimiento)

        '--Si se tiene contactos seleccionados para enviar la cotizacion
        If iContactosSeleccionados > 0 Then
            ' Same recipient loop as the quotation: selected contacts go to To, and the user plus
            ' the invoice's salesperson go to CC on each pass.
            Do While Ciclo <= iContactosSeleccionados - 1
                MailContactos = MailContactos & Glb_ContactosEmail(Ciclo).Trim & ";"
                mailmessage.CC.Add(Vendedor)
                If Len(Trim(Glb_MailVendedor)) > 0 Then mailmessage.CC.Add(Glb_MailVendedor)
                If Len(Trim(Glb_ContactosEmail(Ciclo))) > 0 Then mailmessage.To.Add(Glb_ContactosEmail(Ciclo).Trim)
                Ciclo = Ciclo + 1
            Loop

            If iContactosSeleccionados > 0 Then
                Select Case MsgBox("Se enviara el correo a los suiguientes destinatarios: " & MailContactos, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Deseas Continuar?")
                    Case vbNo
                        Exit Sub
                End Select
            End If

            '--No se tienen Contactos asociados
        Else
            If iContactosSeleccionados = 0 Then
                Select Case MsgBox("No seleccionaste ningun contacto,deseas enviar la " & TipoDocto & " unicamente al usuario actual ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Envio de Correo Electronico")
                    Case vbNo
                        Exit Sub
                End Select
            End If
        End If

        'ENVIO DE XML
        Dim Xml As String = CfdiTimbrar.DescargarXML(movimiento.Trim() & Id_Cliente.Trim).Trim
        Dim coding As System.Text.Encoding = System.Text.Encoding.UTF8
        ' The XML text is encoded as UTF-8 bytes and attached from memory, named after the
        ' untrimmed movement with an ".XML" extension.
        Dim bytes() As Byte = coding.GetBytes(Xml)
        Dim attachmentsStream As MemoryStream
        attachmentsStream = New MemoryStream(bytes)

        mailmessage.Attachments.Add(New Attachment(attachmentsStream, movimiento & ".XML"))

        'ENVIO DE FACTURA EN PDF
        Dim fr As New FrmReporte
        ' The invoice layout has a fixed name, unlike the quotation's prefixed one.
        NombreReporteCrystal = "CFDI33_A.rpt"
        Reporte.Load(Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        ' Table 0 must receive the invoice rows and table 1 the bank rows; swapping them would
        ' feed each report section the wrong table.
        Reporte.Database.Tables(0).SetDataSource(dtRptCFDI_Factura)
        Reporte.Database.Tables(1).SetDataSource(dtRptCFDI_InfoBancaria)

        'REDIRECCIONA EL CORREO AL USUARIO QUE ENVIA
        mailmessage.Attachments.Add(New Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), TipoDocto & " " & PedidoVenta.Trim & ".pdf"))
        Dim smtpMail As New SmtpClient(sDominioMail) With {.Port = 26}  'smtp.ionos.es -- Agrego puerto 26
        mailmessage.IsBodyHtml = True
        smtpMail.EnableSsl = True
        smtpMail.Credentials = New NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
        smtpMail.Send(mailmessage)

        'AVISO FINAL DE CORREO ENVIADO
        MsgBox("Se envió la factura y el XML al correo " & Vendedor, MsgBoxStyle.Information, "Correo enviado ")

        Exit Sub
ErrHnd:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error al intentar enviar cotizacion por correo")
        Exit Sub
    End Sub

#Region "Formulario"

    ''' <summary>
    ''' Switches to the capture tab for actions 1 to 4 and to the query tab for action 0; any other
    ''' value leaves the current tab. `iSelectTab` is set before `SelectTab` so the `Selecting`
    ''' handler lets this programmatic change through.
    ''' </summary>
    Public Sub ResetTABS()
        '=================================
        ' DESCRIPCION  : Selecciona el TAB segun la accion actual
        ' ENTRADAS     : Ninguna
        ' SALIDAS      : Ninguna
        '--------------------------------------------------------------------------------
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Or AccionPedidoVenta = 3 Or AccionPedidoVenta = 4 Then
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)
        ElseIf AccionPedidoVenta = 0 Then
            iSelectTab = 1
            SSTab.SelectTab(TabConsulta)
        End If
    End Sub

    ''' <summary>
    ''' Cancels tab changes started by the user. The carta porte tab is always allowed. Any other
    ''' tab is allowed once when `iSelectTab` is 1, and the flag is then cleared so the next click
    ''' is refused again.
    ''' </summary>
    Private Sub SSTab_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles SSTab.Selecting

        If e.TabPage.Name = "TabCCP" Then
            e.Cancel = False
        ElseIf iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Stamps the selected row. An order of type PEDIDO_VTA is first checked, then converted into
    ''' an invoice whose XML is generated. Any other document must have status ACTUALIZAD, and its
    ''' own XML is generated followed by the advance-payment credit-note update. Both paths refuse
    ''' rows that already carry a UUID and need the carta porte check to pass.
    ''' </summary>
    Private Sub btnTimbrar_Click(sender As Object, e As EventArgs)

        Dim MovimientoTimbrar As String = ""
        Dim r As Integer
        Dim Cliente As String
        Dim UUID As String
        Dim Estatus As String
        Dim TipoDocto As String

        'Obtenemos el numero de fila seleccionado
        r = If(Grid.CurrentRow Is Nothing, -1, Grid.CurrentRow.Index)
        'Si este renglon es Mayor o igual a cero
        If r >= 0 Then
            MovimientoTimbrar = Grid.Rows(r).Cells("ColVenta").Value.ToString().Trim()
            Cliente = Grid.Rows(r).Cells("ColCliente").Value.ToString().Trim()
            UUID = Grid.Rows(r).Cells("ColUUID").Value.ToString().Trim()
            Estatus = Grid.Rows(r).Cells("ColEstatus").Value.ToString().Trim()
            TipoDocto = Grid.Rows(r).Cells("ColTipoDocto").Value.ToString().Trim()

            'Si el documento tiene un UUID
            If UUID.TrimEnd().Trim().Length > 0 And Trim(UUID) <> "*" Then
                MsgBox("El documento seleccionado ya ha sido timbrado anteriormente, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                Exit Sub
            End If
            'Si el documento seleccionado es un pedido
            If TipoDocto = "PEDIDO_VTA" Then

                Dim resultado(2) As String
                resultado = Conexiones.CLI_SP_Cotizacion_Timbrable(MovimientoTimbrar)


                ' The checking procedure returns "1" in element 0 when the order can be invoiced;
                ' otherwise element 1 holds the message shown.
                If resultado(0) <> 1 Then
                    MsgBox(resultado(1), vbExclamation, "Atencion")
                    Exit Sub
                End If

                Dim resultado_Timbrar(3) As String
                'GENERAMOS LA FACTURA
                resultado_Timbrar = Conexiones.CLI_SP_GeneraFactura_Cot(MovimientoTimbrar)

                ' Here success is "0", the opposite of the previous check; element 1 carries the
                ' error text and element 2 the new invoice movement.
                If resultado_Timbrar(0) <> 0 Then
                    MsgBox(resultado_Timbrar(1), vbExclamation, "Atencion")
                    Exit Sub
                End If

                Dim movimientoFactura As String = resultado_Timbrar(2)

                ' Continua normalmente con lo actual.
                movimientoFactura = resultado_Timbrar(2)

                Dim controller As New OperacionesController()
                Dim mensaje As String = Nothing

                ' Validación directa antes del timbrado
                If Not controller.PuedeTimbrar(MovimientoTimbrar, NetVariables.Glb_Id_Empresa) Then
                    MsgBox("No es posible timbrar, debido a que no se ha incorporado el movimiento carta porte", MsgBoxStyle.Exclamation, "Error (Timbrar)")
                    Exit Sub
                End If

                ' The XML is generated for the new invoice movement, not for the order selected in
                ' the grid.
                CfdiTimbrar.GeneraXML_Factura_v40(movimientoFactura, Cliente.Trim(), False)

                Me.Cursor = Cursors.WaitCursor

            Else
                ' Only documents with status ACTUALIZAD may be stamped on this path.
                If Estatus.TrimEnd().Trim() <> "ACTUALIZAD" Then
                    MsgBox("El documento seleccionado no cuenta con Estatus ACTUALIZAD", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                    Exit Sub
                End If

                Dim controller As New OperacionesController()
                Dim mensaje As String = Nothing

                ' Validación directa antes del timbrado
                If Not controller.PuedeTimbrar(MovimientoTimbrar, NetVariables.Glb_Id_Empresa) Then
                    MsgBox("No es posible timbrar, debido a que no se ha incorporado el movimiento carta porte", MsgBoxStyle.Exclamation, "Error (Timbrar)")
                    Exit Sub
                End If

                CfdiTimbrar.GeneraXML_Factura_v40(MovimientoTimbrar.Trim(), Cliente.Trim(), False)

                Me.Cursor = Cursors.WaitCursor

                Dim SerieFact As String = ""

                ' Runs after the XML is generated, with an empty series passed in.
                Conexiones.CLI_SP_Actualiza_NCRXANTICIPO(MovimientoTimbrar, SerieFact)

            End If

            Me.Cursor = Cursors.Default

            ' Reloads the grid so the row shows its new UUID and status.
            RellenaGrid()
        End If
    End Sub

#End Region

End Class
