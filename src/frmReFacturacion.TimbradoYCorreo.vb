' Supports the re-invoicing form: capture totals, article-grid highlighting, and actions on issued
' invoices. Those actions are re-stamping, fiscal cancellation, XML download and emailing the PDF
' and XML. Most actions read folio, client, UUID and acknowledgement cells from the selected Grid
' row and hand data to helper routines and dialogs through Glb_ globals. Emailing relies on
' DameReporteFactura filling dtRptCFDI_Factura and Glb_MailVendedor before the Crystal report is
' exported and recipients are added. Tab changes are gated: ResetTABS sets iSelectTab to 1 so that
' SSTab_Selecting lets one selection through and then closes again.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports System.IO
Imports System.Net.Mail
Imports System.Text
Imports System.Net.Mime.MediaTypeNames
Imports System.Data.OleDb
Imports torreVio.clsConexiones
Imports Newtonsoft.Json.Linq
Imports System.Drawing
Imports torreVio.clsConexiones.Conexiones
Imports torreVio.MailKitHTMLTemplate
Imports Microsoft.Office.Interop.Excel
Imports System.Web
Imports torreVio.CfdiTimbrar
Imports ThoughtWorks.QRCode.Codec
Imports System.Drawing.Imaging
Imports torreVio.NetVariables

Partial Public Class frmReFacturacion
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the totals boxes with DataTable.Compute aggregates over dtDetallePedidoVta. The
    ''' empty-table branch writes zeros directly, because a Compute sum over zero rows yields DBNull
    ''' rather than a number.
    ''' </summary>
    Sub TotalesCotizacion()

        If dtDetallePedidoVta.Rows.Count > 0 Then

            ' count(codigoArticulo) counts only non-null codes, while renglones counts every row;
            ' with 3 rows and one null code, articles shows 2 and renglones 3.
            TxtTotArticulos.Text = FormatNumber(dtDetallePedidoVta.Compute("count(codigoArticulo)", ""), 0)
            txtTotDescuentos.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(dscto)", ""), 2)
            TxtTotImpIva.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(impiva)", ""), 2)
            TxtTotRenglones.Text = FormatNumber(dtDetallePedidoVta.Rows.Count, 0)
            ' The sub-total box takes the sum of the importe column and the total box the sum of
            ' the subtotal column, so the table's columns, not the box names, decide what each box
            ' shows.
            TxtTotSubTotal.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(importe)", ""), 2)
            txtTotImporte.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(subtotal)", ""), 2)

        Else
            TxtTotArticulos.Text = 0
            txtTotDescuentos.Text = 0
            TxtTotImpIva.Text = 0
            TxtTotRenglones.Text = 0
            TxtTotSubTotal.Text = 0
            txtTotImporte.Text = 0
        End If

    End Sub


    ''' <summary>
    ''' Colors each newly added article row. The loop covers every row of the added block; with
    ''' RowIndex 5 and RowCount 3 it visits rows 5, 6 and 7.
    ''' </summary>
    Private Sub GridArti_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles GridArti.RowsAdded
        ' A cell that cannot convert to Integer or String, such as DBNull, jumps to the handler,
        ' and the rows after it in the block stay uncolored.
        On Error GoTo errHandler
        Dim iCant As Integer
        Dim iExis As Integer
        Dim iInv As Integer
        Dim sDivision As String
        Dim sDepto As String
        Dim sFamilia As String
        For r As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            iCant = GridArti.Rows(r).Cells("Cantidad").Value
            iExis = GridArti.Rows(r).Cells("ColDisponible").Value
            iInv = GridArti.Rows(r).Cells("ColInventariable").Value
            sDivision = GridArti.Rows(r).Cells("ColDivision").Value
            sDepto = GridArti.Rows(r).Cells("ColDepto").Value
            sFamilia = GridArti.Rows(r).Cells("ColFamilia").Value

            GridArti.Rows(r).Cells("Cantidad").Style.BackColor = Color.LightYellow

            ' Stock is flagged only for inventoried articles: quantity 5 against 3 available is
            ' red when ColInventariable is 1, and green when it is 0, whatever the quantities.
            If iCant > iExis And iInv = 1 Then
                GridArti.Rows(r).Cells("ColDisponible").Style.BackColor = Color.Red
            Else
                GridArti.Rows(r).Cells("ColDisponible").Style.BackColor = Color.GreenYellow
            End If

            ' A blank division, department or family, any one of them, marks both the code and the
            ' description red.
            If sDivision.Trim.Length <= 0 Or sDepto.Trim.Length <= 0 Or sFamilia.Trim.Length <= 0 Then
                GridArti.Rows(r).Cells("CodigoArticulo").Style.BackColor = Color.Red
                GridArti.Rows(r).Cells("Descripcion").Style.BackColor = Color.Red
            End If
        Next

        Exit Sub

errHandler:
        MsgBox(Err.Description, vbExclamation + vbOKOnly, Str(Err.Number) + "Error al Agregar el Renglon")

    End Sub

    ''' <summary>
    ''' The dialog's choice is read back from the globals after it closes; with On Error Resume
    ''' Next, a failure still copies whatever the globals hold.
    ''' </summary>
    Private Sub BtnBuscaClienteConsulta_Click(sender As Object, e As EventArgs) Handles BtnBuscaClienteConsulta.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    ''' <summary>
    ''' iSelectTab must be set before SelectTab, because SSTab_Selecting cancels any tab change
    ''' unless it is 1. Actions 1 to 4 open the capture tab and 0 the query tab; any other value
    ''' leaves the tab and flag unchanged.
    ''' </summary>
    Sub ResetTABS()
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Or AccionPedidoVenta = 3 Or AccionPedidoVenta = 4 Then
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)
            Exit Sub
        End If
        If AccionPedidoVenta = 0 Then
            iSelectTab = 1
            SSTab.SelectTab(TabConsulta)
        End If
    End Sub

    ''' <summary>
    ''' A blank client code is skipped; otherwise the lookup fills Glb_NombreCliente, and any error
    ''' is ignored, leaving the name box showing the global's current value.
    ''' </summary>
    Private Sub TxtClienteConsulta_LostFocus(sender As Object, e As EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length <= 0 Then
            Exit Sub
        End If
        CLI_SP_TraerDatosxCliente(Trim(TxtClienteConsulta.Text))
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
    End Sub

    Private Sub cmdEnviarEmailContactos_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmailContactos.Click

        ' An empty grid has no current cell to read, so the action stops here.
        If Grid.Rows.Count < 1 Then


            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        ' Folio, client and UUID come from the row of the current cell, and DameEstatusPedidoVenta
        ' runs for that folio before the other cells are read.
        Dim SFOLIO As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColVenta").Value.ToString()

        DameEstatusPedidoVenta(SFOLIO)

        Dim SidCliente As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColCliente").Value.ToString()
        Dim SUUID As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColUUID").Value.ToString()

        ' Only rows with a UUID, that is stamped invoices, can be emailed; the contacts dialog is
        ' opened in the mode set by chkTipo for this client.
        If SUUID <> "" Then
            FrmSelContactos.txtCodigoCliProv.Text = SidCliente.ToString().Trim()
            FrmSelContactos.chkTipo.Checked = True
            FrmSelContactos.ShowDialog()

            ' Sending starts only if the dialog left at least one address in Glb_ContactosEmail.
            If Glb_ContactosEmail.Count > 0 Then
                EnviarFacturaConXML(SFOLIO, SidCliente)
            End If

            Me.Cursor = Cursors.Default


            Exit Sub
        End If

        MsgBox("Solo se pueden enviar facturas timbradas.", vbInformation, "Error")
    End Sub

    ''' <summary>
    ''' Emails the invoice PDF and XML. The message is built with the user's address as both From
    ''' and To, then the To entry is removed so that only the selected contacts are recipients. The
    ''' user and the salesperson are copied, and the Sender header is the account whose credentials
    ''' authenticate with the SMTP server.
    ''' </summary>
    Sub EnviarFacturaConXML(movimiento As String, Id_Cliente As String)
        On Error GoTo errHandler

        Dim sDe As String = ""

        Dim sCC As String = ""

        Dim sSubject As String = ""
        Dim sMensaje As String = ""
        Dim sContactos As String = ""

        Dim i As Integer = 0

        Dim NombreArchivo As String

        Dim Facturado As String = "PDF y XML de Factura"
        NombreArchivo = " " & movimiento

        sDe = Glb_MailUsuario

        ' Without a user address there is no From, so the method stops before any report or
        ' download work.
        If sDe.ToString().Trim().Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la Factura y el XML por correo", vbCritical + vbOKOnly, "Imposible Continuar")
            Exit Sub
        End If


        sCC = Glb_MailUsuario


        Dim oMsg As New MailMessage(sDe, sDe)

        oMsg.Sender = New MailAddress(sMailDWH.Trim)

        sSubject = Facturado & NombreArchivo & ""

        sMensaje = "Envio de " & Facturado & " Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "

        oMsg.Subject = sSubject
        oMsg.Body = sMensaje

        ' Removes the To entry the constructor added, leaving To empty for the contacts.
        oMsg.To.RemoveAt(0)

        ' Fills dtRptCFDI_Factura for this folio. It must run before SetDataSource, or the PDF
        ' shows the previously loaded invoice, and before the contacts' loop reads
        ' Glb_MailVendedor, which it sets to this invoice's salesperson.
        DameReporteFactura(movimiento)

        If (iContactosSeleccionados > 0) Then


            While i <= iContactosSeleccionados - 1


                ' With contacts A and B, sContactos becomes "A;B;", the list shown in the
                ' confirmation below.
                sContactos = sContactos & Glb_ContactosEmail(i).Trim & ";"

                ' The CC additions repeat on each pass of the loop. A blank contact is skipped for
                ' To but still appears in the confirmation list.
                oMsg.CC.Add(sCC)
                If Len(Trim(Glb_MailVendedor)) > 0 Then oMsg.CC.Add(Glb_MailVendedor)
                If Len(Trim(Glb_ContactosEmail(i))) > 0 Then oMsg.To.Add(Glb_ContactosEmail(i).Trim)

                i = i + 1
            End While

            If iContactosSeleccionados > 0 Then
                If MsgBox("Se enviara el correo a los suiguientes destinatarios: " & sContactos, vbInformation + vbYesNo, "Deseas Continuar?") = vbNo Then
                    Exit Sub
                End If
            End If

        Else
            ' With zero contacts the user is asked whether to continue; a negative count exits
            ' without a message.
            If iContactosSeleccionados = 0 Then
                If MsgBox("No seleccionaste ningun contacto,deseas enviar la " & Facturado & " unicamente al usuario actual ?", vbQuestion + vbYesNo, "Envio de Correo Electronico") = vbNo Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If


        ' The XML key is folio then client, both trimmed, so folio F100 and client C7 give
        ' "F100C7", the same key BtnXML uses. The returned text is UTF-8 encoded and attached from
        ' memory, with no temporary file.
        Dim EstadoCfdi = DescargarXML((movimiento.Trim & Id_Cliente.Trim).Trim)

        Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(EstadoCfdi)
        Dim fileStream As New MemoryStream(bytes)
        oMsg.Attachments.Add(New Attachment(fileStream, movimiento & ".XML"))

        Dim Frm As New FrmReporte

        ' The report file name is built from Glb_Prefijo_Reporte and loaded from the module folder
        ' under GlbRutaAccesoReportes.
        NombreReporteCrystal = "CFDI33_A_" & Glb_Prefijo_Reporte & ".rpt"

        Reporte.Load(Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        Reporte.SetDataSource(dtRptCFDI_Factura)


        ' The loaded report is exported straight to a PDF stream and attached as "Factura" plus
        ' the folio.
        oMsg.Attachments.Add(New Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), "Factura" & movimiento.Trim() & ".pdf"))


        Dim oClientMail As New SmtpClient(sDominioMail)

        oClientMail.Port = 26

        ' The body is sent as HTML over SSL, authenticating with the same account that was set as
        ' Sender.
        oMsg.IsBodyHtml = True

        oClientMail.EnableSsl = True
        oClientMail.Credentials = New System.Net.NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
        oClientMail.Send(oMsg)

        ' The confirmation names only the user's own address, even when contacts received the
        ' message.
        MsgBox("Se envió la factura y el XML al correo " & sCC, vbInformation, "Correo enviado ")

        Exit Sub

' Any failure shows the error and ends the method; a failure before Send means nothing is sent.
errHandler:
        MsgBox(Err.Description, vbOKOnly, "Error al intentar enviar cotizacion por correo")
        Exit Sub

    End Sub

    ''' <summary>
    ''' Rebuilds dtRptCFDI_Factura from SP_ReporteCFDI_33_A with one DataRow per reader row. Each
    ''' row carries the stamp, issuer, customer, salesperson and line columns together, the flat
    ''' shape the report binds to.
    ''' </summary>
    Sub DameReporteFactura(sMovimiento As String)

        Dim dr1 As SqlDataReader = SP_ReporteCFDI_33_A(sMovimiento)
        Dim dRow1 As DataRow

        ' Clearing first keeps rows of a previously loaded invoice out of this report.
        dtRptCFDI_Factura.Rows.Clear()
        While dr1.Read
            dRow1 = dtRptCFDI_Factura.NewRow

            dRow1("uuid") = dr1.Item("uuid").ToString()
            dRow1("fechatimbrado") = dr1.Item("fechatimbrado").ToString()
            dRow1("sellocfd") = dr1.Item("sellocfd").ToString()
            dRow1("sellosat") = dr1.Item("sellosat").ToString()
            dRow1("nocertificado") = dr1.Item("nocertificado").ToString()
            dRow1("nocertificadosat") = dr1.Item("nocertificadosat").ToString()
            dRow1("cadenasat") = dr1.Item("cadenasat").ToString()

            'datos del emisor
            dRow1("nombreempresa") = dr1.Item("nombreempresa").ToString()
            dRow1("detalle1") = dr1.Item("detalle1").ToString()
            dRow1("telefonoempresa") = dr1.Item("telefonoempresa").ToString()
            dRow1("detalle2") = RTrim(dr1.Item("detalle2").ToString())
            dRow1("rfcempresa") = dr1.Item("rfcempresa").ToString()
            dRow1("lugarexpedicion") = dr1.Item("lugarexpedicion").ToString()
            dRow1("regimenfiscal") = dr1.Item("regimenfiscal").ToString()
            dRow1("usocfdi") = dr1.Item("usocfdi").ToString()

            dRow1("metodopago") = dr1.Item("metodopago").ToString()
            dRow1("formapago") = dr1.Item("formapago").ToString()
            dRow1("noctapago") = dr1.Item("noctapago").ToString()
            dRow1("moneda") = dr1.Item("moneda").ToString()
            dRow1("tcambio") = dr1.Item("tcambio").ToString()
            dRow1("observaciones") = dr1.Item("observaciones").ToString()
            dRow1("tipodocto") = dr1.Item("tipodocto").ToString()
            dRow1("seriefiscal") = dr1.Item("seriefiscal").ToString()


            dRow1("folio") = dr1.Item("folio").ToString()
            ' Both dates are written as text in the fixed pattern day/month/four-digit year with
            ' 24-hour time.
            dRow1("fecha") = Format(dr1.Item("fecha"), "dd/MM/yyyy HH:mm:ss")
            dRow1("movimiento") = dr1.Item("movimiento").ToString()

            dRow1("id_cliente") = dr1.Item("id_cliente").ToString()
            dRow1("nombre") = dr1.Item("nombre").ToString()
            dRow1("rfc") = dr1.Item("rfc").ToString()
            dRow1("direccion") = dr1.Item("direccion").ToString()
            dRow1("entrecalles") = dr1.Item("entrecalles").ToString()
            dRow1("colonia") = dr1.Item("colonia").ToString()
            dRow1("ciudad") = dr1.Item("ciudad").ToString()
            dRow1("edo") = dr1.Item("edo").ToString()
            dRow1("pais") = dr1.Item("pais").ToString()
            dRow1("cp") = dr1.Item("cp").ToString()
            dRow1("tipocredito") = dr1.Item("tipocredito").ToString()
            dRow1("plazo") = dr1.Item("plazo").ToString()
            dRow1("fechavence") = Format(dr1.Item("fechavence"), "dd/MM/yyyy HH:mm:ss")
            dRow1("concepto") = dr1.Item("concepto").ToString()

            'datos del vendedor
            dRow1("id_vendedor") = dr1.Item("id_vendedor").ToString()
            dRow1("nombrevendedor") = dr1.Item("nombrevendedor").ToString()
            dRow1("emailvendedor") = dr1.Item("emailvendedor").ToString()
            ' Overwritten on every row, so it ends with the last row's salesperson address; if the
            ' reader returns no rows, the earlier value remains.
            Glb_MailVendedor = dr1.Item("emailvendedor").ToString()

            'partidas
            dRow1("c_claveprodserv") = dr1.Item("c_claveprodserv").ToString()
            dRow1("c_claveunidad") = dr1.Item("c_claveunidad").ToString()
            dRow1("articulo") = dr1.Item("articulo").ToString()
            dRow1("descripcion") = dr1.Item("descripcion").ToString()
            dRow1("unidadvta") = dr1.Item("unidadvta").ToString()
            dRow1("cantidad") = dr1.Item("cantidad").ToString()
            dRow1("precioventa") = dr1.Item("precioventa").ToString()
            dRow1("importeart") = dr1.Item("importeart").ToString()
            dRow1("ivaart") = dr1.Item("ivaart").ToString()
            dRow1("impuesto") = dr1.Item("impuesto").ToString()
            dRow1("impuestoart") = dr1.Item("impuestoart").ToString()
            dRow1("descuentoart") = dr1.Item("descuentoart").ToString()
            dRow1("subtotalart") = dr1.Item("subtotalart").ToString()

            dRow1("subtotal") = dr1.Item("subtotal").ToString()
            dRow1("impuestos") = dr1.Item("impuestos").ToString()
            dRow1("impuestos") = dr1.Item("impuestos").ToString()
            dRow1("descuentos") = dr1.Item("descuentos").ToString()
            dRow1("total") = dr1.Item("total").ToString()
            dRow1("renglones") = dr1.Item("renglones").ToString()

            dRow1("caso") = dr1.Item("caso").ToString()
            dRow1("serviciotaller") = dr1.Item("serviciotaller").ToString()
            dRow1("mecanico") = dr1.Item("mecanico").ToString()

            dRow1("Cfdi_TipoRelacion") = dr1.Item("Cfdi_TipoRelacion").ToString()

            dRow1("CFDI_Rel") = dr1.Item("CFDI_Relacionados").ToString()
            dRow1("Caso") = dr1.Item("Caso")

            Dim Importe_Letra As String = ""
            Dim Importe_Letra2 As String = ""
            ' The total is written out in words from the total and the c_Moneda currency code.
            Importe_Letra2 = NumeroaPesos(dr1("total"), dr1("c_Moneda").ToString())
            dRow1("ImporteconLetra") = Importe_Letra2.Trim


            Dim DatosQR As String
            DatosQR = dr1("cbb").ToString()
            ' The new QR image replaces the old one before the old one is disposed, so the picture
            ' box never holds a disposed image. The report bytes are taken from the current image.
            Dim imgAnterior As System.Drawing.Image = imgQR.Image
            imgQR.Image = GeneraQR(DatosQR)
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
            dRow1("qr") = Conexiones.imgToByteConverter(imgQR.Image)

            dtRptCFDI_Factura.Rows.Add(dRow1)

        End While

        dr1.Close()

    End Sub

    ''' <summary>
    ''' One-shot gate: a selection passes only when iSelectTab is 1, which is then reset to 0 so
    ''' that later clicks on tabs are cancelled.
    ''' </summary>
    Private Sub SSTab_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SSTab.Selecting

        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Re-stamps a row whose previous invoice UUID exists. If that UUID has no cancellation
    ''' acknowledgement, a fiscal cancellation is requested first. A new invoice XML is generated
    ''' only when the cancelled flag is 1, and the grid is refreshed either way.
    ''' </summary>
    Private Sub btnTimbrar_Click(sender As Object, e As EventArgs) Handles btnTimbrar.Click

        Dim cUUID As String = ""
        Dim cUUID_Fact As String = ""

        Dim CCANCELADO As String = ""

        ' With no current row the index is -1 and the click does nothing.
        Dim index As Integer = If(Grid.CurrentRow Is Nothing, -1, Grid.CurrentRow.Index)
        If index >= 0 Then
            Dim row_value = Grid.Rows(index).Cells.Item("ColVenta").Value.ToString().Trim()

            Dim row_value2 = Grid.Rows(index).Cells.Item("ColCliente").Value.ToString().Trim()

            Dim serieAGenerar As String = row_value.Trim

            Dim idClienteAGenerarFactura As String = row_value2.Trim

            cUUID = Grid.Rows(index).Cells.Item("ColUUID").Value.ToString().Trim()

            Dim cId_Cotizacion_Unico = Grid.Rows(index).Cells.Item("ColCotizacion").Value.ToString().Trim()
            cUUID_Fact = Grid.Rows(index).Cells.Item("ColUUID_Fact").Value.ToString().Trim()

            ' These globals pass the receiver's RFC, the total and the document type "I" to the
            ' fiscal routines called below.
            Glb_Rfc_R_Cfdi = Grid.Rows(index).Cells.Item("ColRFC").Value.ToString().Trim()
            Glb_Total_Cfdi = Grid.Rows(index).Cells.Item("ColImporte").Value.ToString().Trim()
            Glb_Tipo_Cfdi = "I"

            CCANCELADO = Grid.Rows(index).Cells.Item("Col_Acuse_Canc_Fact").Value.ToString().Trim()

            If cUUID_Fact.TrimEnd.Trim.Length > 0 Then

                ' An acknowledgement already present sets the flag to 1. Otherwise the flag is set
                ' to 0 and cancellation is requested with the quotation-plus-client key.
                If CCANCELADO.TrimEnd.Trim.Length > 0 Then
                    Glb_iCFDI_Cancelado = 1
                Else
                    Glb_iCFDI_Cancelado = 0
                    CancelacionFiscalV4(False, cId_Cotizacion_Unico.Trim & row_value2.Trim, cUUID_Fact)
                End If


                ' This check comes after the cancellation request, so a row that already has its
                ' own UUID still gets the previous invoice's cancellation requested before
                ' stopping.
                If cUUID.TrimEnd.Trim.Length > 0 Then
                    MsgBox("El documento seleccionado ya ha sido timbrado anteriormente, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
                    Exit Sub
                End If

                ' The flag is read after CancelacionFiscalV4 has run, so the value left in the
                ' global decides. With an acknowledgement present and no new UUID, the flag is 1
                ' and the XML is generated.
                If Glb_iCFDI_Cancelado = 1 Then
                    GeneraXML_Factura_v40(serieAGenerar.Trim, idClienteAGenerarFactura.Trim, False)
                End If

            Else
                MsgBox("El documento seleccionado no tiene timbre fiscal, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
            End If

            RellenaGrid()

        End If
    End Sub

    ''' <summary>
    ''' Requests fiscal cancellation of the selected row's stamp. It is refused when there is no
    ''' UUID or an acknowledgement already exists, and the cancellation motive and any related UUID
    ''' are set in globals before the call.
    ''' </summary>
    Private Sub btnCancelaTimbre_Click(sender As Object, e As EventArgs) Handles btnCancelaTimbre.Click

        Dim cUUID As String = ""
        Dim CACUSE_CAnc As String = ""

        Dim index As Integer = If(Grid.CurrentRow Is Nothing, -1, Grid.CurrentRow.Index)
        If index >= 0 Then
            Dim row_value = Grid.Rows(index).Cells.Item("Colventa").Value.ToString().Trim()

            Dim row_value2 = Grid.Rows(index).Cells.Item("ColCliente").Value.ToString().Trim()


            cUUID = Grid.Rows(index).Cells.Item("ColUUID").Value.ToString().Trim()

            CACUSE_CAnc = Grid.Rows(index).Cells.Item("ColAcuseCANC").Value.ToString().Trim()

            Glb_Rfc_R_Cfdi = Grid.Rows(index).Cells.Item("ColRFC").Value.ToString().Trim()
            Glb_Total_Cfdi = Grid.Rows(index).Cells.Item("ColImporte").Value.ToString().Trim()
            Glb_Tipo_Cfdi = "I"

            ' The related UUID is read only for motive "01", which needs a replacement CFDI
            ' stamped beforehand; for any other motive it is cleared so that no earlier value is
            ' passed on.
            Glb_cMotivoCANC_CFDI = "03"
            If Glb_cMotivoCANC_CFDI = "01" Then

                Glb_UUID_Rel_CFDI = Grid.Rows(index).Cells.Item("ColUUID_RelCANC").Value.ToString().Trim()

                If Len(Trim(Glb_UUID_Rel_CFDI)) <= 0 Then
                    MsgBox("El UUID Relacionado del nuevo CFDI no es Valido para el motivo de Cancelacion 01 Comprobante Emitido con Errores con Relacion", vbExclamation, "Operacion Cancelada")
                    Exit Sub
                End If

                ' El motivo 01 Comprobante emitido con errores con relacion Requiere Relacionar el CFDI Nuevo,el cual se debera timbrar previamente
            Else
                Glb_UUID_Rel_CFDI = ""
            End If

            If cUUID.TrimEnd.Trim.Length > 0 Then


                If CACUSE_CAnc.TrimEnd.Trim.Length > 0 Then

                    MsgBox("El documento seleccionado ya tiene una cancelacion fiscal, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
                    Exit Sub
                End If

                ' The cancellation key is folio plus client, both trimmed, with this row's own
                ' UUID.
                CancelacionFiscalV4(False, row_value.Trim + row_value2.Trim, cUUID)
            Else
                MsgBox("El documento seleccionado no tiene timbre fiscal, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' The two filters are mutually exclusive. Unchecking the other box first fires its handler,
    ''' which re-enables the dates, so the dates are disabled only after that.
    ''' </summary>
    Private Sub chkFactPendTimbrar_CheckedChanged(sender As Object, e As EventArgs) Handles chkFactPendTimbrar.CheckedChanged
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
    ''' Mirrors chkFactPendTimbrar: the other box is unchecked before the date pickers are disabled,
    ''' so its handler's re-enable does not win.
    ''' </summary>
    Private Sub chk_Fact_SinAcuse_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Fact_SinAcuse.CheckedChanged

        If chk_Fact_SinAcuse.Checked = True Then
            chkFactPendTimbrar.Checked = False

            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False
        Else

            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Downloads the stamped XML for the selected row by the folio-plus-client key and offers to
    ''' save it. Nothing is offered when the download returns empty text.
    ''' </summary>
    Private Sub BtnXML_Click(sender As Object, e As EventArgs) Handles BtnXML.Click

        Dim index As Integer = If(Grid.CurrentRow Is Nothing, -1, Grid.CurrentRow.Index)
        If index >= 0 Then
            Dim row_value As String = Grid.Rows(index).Cells.Item("ColVenta").Value
            Dim row_value2 As String = Grid.Rows(index).Cells.Item("ColCliente").Value
            Dim seriealGenerar As String = row_value.Trim + row_value2.Trim

            Dim EstadoCfdi = DescargarXML(seriealGenerar.Trim)

            If Len(EstadoCfdi) > 0 Then
                With SaveFileDialog1
                    .Reset()
                    .Filter = "Ficheros de texto (*.xml)|*.xml"
                    .FileName = seriealGenerar.Trim + ".xml"

                    If .ShowDialog() = DialogResult.OK Then
                        ' The existing file is deleted before writing because WriteAllText is
                        ' called in append mode; without the delete, the XML would be appended to
                        ' the old content.
                        If My.Computer.FileSystem.FileExists(.FileName) Then
                            My.Computer.FileSystem.DeleteFile(.FileName)
                            My.Computer.FileSystem.WriteAllText(.FileName, EstadoCfdi, True)
                        Else
                            My.Computer.FileSystem.WriteAllText(.FileName, EstadoCfdi, True)
                        End If
                    End If
                End With
            End If
        End If
    End Sub


    ''' <summary>
    ''' Shows the fiscal-address panel; btnCancelarDomicilio hides it again without saving.
    ''' </summary>
    Private Sub BtnDomicilioF_Click(sender As Object, e As EventArgs) Handles BtnDomicilioF.Click
        gBoxDomicilio.Visible = True

    End Sub

    Private Sub btnCancelarDomicilio_Click(sender As Object, e As EventArgs) Handles btnCancelarDomicilio.Click

        gBoxDomicilio.Visible = False

    End Sub

    ''' <summary>
    ''' Updates the client's fiscal address with a parameterized statement on Glb_cnnServer inside
    ''' the Transa transaction. The client comes from TxtCliente on the capture tab, and the postal
    ''' code is upper-cased but not trimmed.
    ''' </summary>
    Private Sub btnActualizarDomicilioCliente_Click(sender As Object, e As EventArgs) Handles btnActualizarDomicilioCliente.Click
        On Error GoTo errHandler

        Dim sSQL As String = ""

        sSQL = sSQL & " Update clientes "

        sSQL = sSQL & " set direccion =@direccion,colonia=@colonia,entrecalles=@entrecalles,ciudad =@ciudad,edo=@edo,pais=@pais,cpostal =@cpostal"

        sSQL = sSQL & " where id_cliente =@id_cliente"

        Dim cmd As New SqlCommand(sSQL, Glb_cnnServer(), Transa)
        cmd.Parameters.AddWithValue("@direccion", txtDirCli.Text.Trim)
        cmd.Parameters.AddWithValue("@colonia", txtColoniaCli.Text.Trim)
        cmd.Parameters.AddWithValue("@entrecalles", txtEntreCallesCli.Text.Trim)
        cmd.Parameters.AddWithValue("@ciudad", txtCiudadCli.Text.Trim)
        cmd.Parameters.AddWithValue("@edo", CmbEstadocli.Text.Trim)
        cmd.Parameters.AddWithValue("@pais", CboPaisCli.Text.Trim)
        cmd.Parameters.AddWithValue("@cpostal", txtCPCli.Text.ToUpper)
        cmd.Parameters.AddWithValue("@id_cliente", TxtCliente.Text.Trim)
        cmd.ExecuteNonQuery()


        Exit Sub

' The message is fixed text; the error's own description is not shown.
errHandler:
        MsgBox("Error al intentar actualizar domicilio fiscal en Clientes  ", vbCritical, "Error en Actualizacion ")
    End Sub

    ''' <summary>
    ''' Only for actions 1 and 2: the dialog receives the capture client's code, and the chosen
    ''' account is read back from Glb_CliCtaBancaria after it closes.
    ''' </summary>
    Private Sub btnCtaBancaria_Click(sender As Object, e As EventArgs) Handles btnCtaBancaria.Click
        If iAccion = 1 Or iAccion = 2 Then
            FrmSelCliCtasBancarias.txtId_Cliente.Text = TxtCliente.Text.Trim
            FrmSelCliCtasBancarias.ShowDialog()
            txtCtaBancaria.Text = Glb_CliCtaBancaria
        End If
    End Sub


End Class
