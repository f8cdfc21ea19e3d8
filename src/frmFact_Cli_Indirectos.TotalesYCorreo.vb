' Supports the indirect-client quote form: unlocking grid cells for price or quantity edits,
' recomputing totals, styling newly added rows, looking up clients, emailing a quote as a PDF, and
' gating tab changes. Much of the state is shared through globals rather than parameters. Both
' email buttons store the selected folio in PedidoVenta before calling EnviarCotizacion, which
' rebuilds dtReporte from SP_ReporteVentas, renders it with Crystal Reports and sends it over
' SMTP. Tab switches work as a handshake: code sets iSelectTab to 1 just before SelectTab, and
' SSTab_Selecting lets that one switch through and clears the flag.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Mail
Imports torreVio.Conexiones

Partial Public Class frmFact_Cli_Indirectos
    Inherits System.Windows.Forms.Form

    Private Sub GridArti_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridArti.CellDoubleClick
        ' Clicks on header cells report an index of -1, which would fail the Rows and Columns
        ' lookups below, so they end the handler here.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        ' Column names are trimmed and upper-cased before comparison. A double-click on the
        ' availability column opens a modal dialog filled with the row's article code, description
        ' and the selected branch.
        If GridArti.Rows.Count > 0 And GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COLDISPONIBLE" Then
            frmArticulosFincados.TxtArticulo.Text = CStr(GridArti.Rows(e.RowIndex).Cells("CodigoArticulo").Value)
            frmArticulosFincados.txt_Id_Sucursal.Text = cboSucursal.Text
            frmArticulosFincados.txtNombreArticulo.Text = CStr(GridArti.Rows(e.RowIndex).Cells("Descripcion").Value)
            frmArticulosFincados.ShowDialog()
        ElseIf GridArti.Rows.Count > 0 And GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "PRECIOVTA" Then
            ' Price edits are allowed only while AccionPedidoVenta is 1 or 2; for any other value
            ' a double-click on the price column does nothing.
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                ' Rows whose article code is exactly "MO" become editable without asking for
                ' authorization; every other article goes through the supervisor dialog.
                If GridArti.Rows(e.RowIndex).Cells("CodigoArticulo").Value.ToString().Trim = "MO" Then
                    GridArti.CurrentCell = GridArti.Rows(e.RowIndex).Cells("PrecioVta")
                    GridArti.CurrentCell.ReadOnly = False
                    GridArti.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                Else
                    'Tiene permiso de modificar precio de venta?
                    frmSupervisor.txtPermisoAutorizacion.Text = "PRECIOVTA_FACTURAS"
                    ' The dialog is modal, so the shared Supervisor value is read only after it
                    ' closes.
                    frmSupervisor.ShowDialog()
                    If Supervisor = "SI" Then
                        ' The flag is set back to "NO" at once, so one authorization unlocks one
                        ' row; without this reset, later double-clicks would skip the prompt.
                        Supervisor = "NO"
                        GridArti.CurrentCell = GridArti.Rows(e.RowIndex).Cells("PrecioVta")
                        ' Only the current cell loses ReadOnly, and the light green row color
                        ' shows which rows were unlocked.
                        GridArti.CurrentCell.ReadOnly = False
                        GridArti.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                    Else
                        MsgBox("No Tienes Permiso de Modificar el Precio de Venta de la Cotizacion", MsgBoxStyle.Critical, "Permiso Denegado")
                    End If
                End If
            End If
        ElseIf GridArti.Rows.Count > 0 And GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "CANTIDAD" Then
            'Solo la mano de obra se puede incrementar
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                ' Quantity can be unlocked only on "MO" rows, and there is no supervisor path for
                ' any other article.
                If GridArti.Rows(e.RowIndex).Cells("CodigoArticulo").Value.ToString().Trim = "MO" Then
                    GridArti.CurrentCell = GridArti.Rows(e.RowIndex).Cells("Cantidad")
                    GridArti.CurrentCell.ReadOnly = False
                    GridArti.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the total boxes from DataTable.Compute aggregates over dtDetallePedidoVta. The sum of
    ''' the importe column goes to the subtotal box, and the sum of the subtotal column goes to the
    ''' total box.
    ''' </summary>
    Public Sub TotalesCotizacion()
        'TOTALES
        If dtDetallePedidoVta.Rows.Count > 0 Then
            ' count(codigoArticulo) skips rows whose code is null, while the line count below uses
            ' Rows.Count. For example, 3 rows with one null code give 2 articles and 3 lines.
            TxtTotArticulos.Text = FormatNumber(dtDetallePedidoVta.Compute("count(codigoArticulo)", ""), 0)
            txtTotDescuentos.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(dscto)", ""), 2)
            TxtTotImpIva.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(impiva)", ""), 2)
            TxtTotRenglones.Text = FormatNumber(dtDetallePedidoVta.Rows.Count, 0)
            TxtTotSubTotal.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(importe)", ""), 2)
            txtTotImporte.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(subtotal)", ""), 2)
        Else
            ' The empty branch avoids passing a sum to FormatNumber, since a sum over no rows
            ' comes back as DBNull. Under Option Strict Off the integer 0 becomes the text "0",
            ' with no decimal places.
            TxtTotArticulos.Text = 0
            txtTotDescuentos.Text = 0
            TxtTotImpIva.Text = 0
            TxtTotRenglones.Text = 0
            TxtTotSubTotal.Text = 0
            txtTotImporte.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' RowsAdded can report a batch, so the loop covers every added row. For example, RowIndex 5
    ''' with RowCount 3 processes rows 5, 6 and 7.
    ''' </summary>
    Private Sub GridArti_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GridArti.RowsAdded
        ' A failed conversion of any cell jumps to the handler, which shows the error and skips
        ' the remaining rows of the batch.
        On Error GoTo ErrAgregaLinea
        Dim iCantidad As Integer
        Dim existenciaarti As Integer
        Dim inventariable As Integer
        Dim columnaDivision As String, columnaDepto As String, columnaFamilia As String
        For r As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            iCantidad = CInt(GridArti.Rows(r).Cells("Cantidad").Value)
            existenciaarti = CInt(GridArti.Rows(r).Cells("ColDisponible").Value)
            inventariable = CInt(GridArti.Rows(r).Cells("ColInventariable").Value)
            columnaDivision = CStr(GridArti.Rows(r).Cells("ColDivision").Value)
            columnaDepto = CStr(GridArti.Rows(r).Cells("ColDepto").Value)
            columnaFamilia = CStr(GridArti.Rows(r).Cells("ColFamilia").Value)
            With Me.GridArti
                LiberarCelda(.Rows(r).Cells("Cantidad"), 1)
                ' Style 3 applies only to inventory-tracked items whose quantity exceeds
                ' availability. For example, quantity 10 with 4 available and inventariable 1
                ' gives style 3, while inventariable 0 gives style 2 whatever the stock.
                If iCantidad > existenciaarti And inventariable = 1 Then
                    LiberarCelda(.Rows(r).Cells("ColDisponible"), 3)
                Else
                    LiberarCelda(.Rows(r).Cells("ColDisponible"), 2)
                End If
                'validamos que cada linea del pedido de ventas este bien asignada
                If columnaDivision.Trim.Length <= 0 Or columnaDepto.Trim.Length <= 0 Or _
                   columnaFamilia.Trim.Length <= 0 Then
                    LiberarCelda(.Rows(r).Cells("CodigoArticulo"), 3)
                    LiberarCelda(.Rows(r).Cells("Descripcion"), 3)
                End If
            End With
        Next
        Exit Sub
ErrAgregaLinea:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, Str(Err.Number) & "Error al Agregar el Renglon")
    End Sub

    Private Sub BtnBuscaClienteConsulta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBuscaClienteConsulta.Click
        ' Errors are ignored here, and the boxes take whatever the client globals hold when the
        ' selection dialog closes.
        On Error Resume Next
        frmSelCliente.txtTipoCliente.Text = "INDIRECTO"
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    Private Sub cmdEnviarEmailVendedor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEnviarEmailVendedor.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        ' The folio of the current grid row is stored in the shared PedidoVenta, which
        ' EnviarCotizacion reads.
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString
        Dim DatosPedVta() As String
        DatosPedVta = DameEstatusPedidoVenta(PedidoVenta)
        Dim Cliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString
        'enviar cotizacion
        If DatosPedVta(2).Trim.ToUpper = "COTIZACION" Then
            ' Option 1 sends the quote with the salesperson's address as the CC recipient.
            EnviarCotizacion(1)
        End If
    End Sub

    ''' <summary>
    ''' Option 1 copies the salesperson; option 2 copies the contacts listed in Glb_ContactosEmail,
    ''' or falls back to the salesperson when none are selected. The user's own address is both
    ''' sender and main recipient. The report is shown on screen before it is exported as a PDF
    ''' attachment.
    ''' </summary>
    Sub EnviarCotizacion(ByVal iopc As Integer)
        On Error GoTo err_enviacot
        Dim rs As SqlDataReader
        Dim Row As DataRow
        Dim myFrm As FrmReporte
        Dim smail As String = ""
        Dim rmail As String = ""
        Dim vmail As String = ""
        Dim todestinatarios As String = ""
        Dim i As Integer = 0
        rs = SP_ReporteVentas(PedidoVenta)
        ' Clearing the table first keeps rows from an earlier quote out of this report.
        dtReporte.Rows.Clear()
        ' Each reader row becomes one report row with every field copied as text. vmail is
        ' overwritten on each row, so the salesperson address from the last row is the one used.
        While rs.Read()
            Row = dtReporte.NewRow
            Row.Item("NombreEmpresa") = rs.Item("NombreEmpresa").ToString
            Row.Item("Detalle1") = rs.Item("Detalle1").ToString
            Row.Item("Detalle2") = rs.Item("Detalle2").ToString
            Row.Item("RFCEmpresa") = rs.Item("RFCEmpresa").ToString
            Row.Item("TelefonoEmpresa") = rs.Item("TelefonoEmpresa").ToString
            Row.Item("tipodocto") = rs.Item("tipodocto").ToString
            Row.Item("folio") = rs.Item("folio").ToString
            Row.Item("fecha") = rs.Item("fecha").ToString
            Row.Item("movimiento") = rs.Item("movimiento").ToString
            Row.Item("id_cliente") = rs.Item("id_cliente").ToString
            Row.Item("direccion") = rs.Item("direccion").ToString
            Row.Item("entrecalles") = rs.Item("entrecalles").ToString
            Row.Item("colonia") = rs.Item("colonia").ToString
            Row.Item("ciudad") = rs.Item("ciudad").ToString
            Row.Item("edo") = rs.Item("edo").ToString
            Row.Item("pais") = rs.Item("pais").ToString
            Row.Item("cp") = rs.Item("cp").ToString
            Row.Item("rfc") = rs.Item("rfc").ToString
            Row.Item("moneda") = rs.Item("moneda").ToString
            Row.Item("tcambio") = rs.Item("tcambio").ToString
            Row.Item("tipocredito") = rs.Item("tipocredito").ToString
            Row.Item("PLAZO") = rs.Item("PLAZO").ToString
            Row.Item("fechavence") = rs.Item("fechavence").ToString
            Row.Item("concepto") = rs.Item("concepto").ToString
            Row.Item("ID_VENDEDOR") = rs.Item("ID_VENDEDOR").ToString
            Row.Item("NombreVendedor") = rs.Item("NombreVendedor").ToString
            vmail = rs.Item("emailvendedor").ToString.Trim
            Row.Item("articulo") = rs.Item("articulo").ToString
            Row.Item("Descripcion") = rs.Item("Descripcion").ToString
            Row.Item("unidadvta") = rs.Item("unidadvta").ToString
            Row.Item("cantidad") = rs.Item("cantidad").ToString
            Row.Item("precioventa") = rs.Item("precioventa").ToString
            Row.Item("importeart") = rs.Item("importeart").ToString
            Row.Item("ivaart") = rs.Item("ivaart").ToString
            Row.Item("impuestoart") = rs.Item("impuestoart").ToString
            Row.Item("descuentoart") = rs.Item("descuentoart").ToString
            Row.Item("subtotalart") = rs.Item("subtotalart").ToString
            Row.Item("subtotal") = rs.Item("subtotal").ToString
            Row.Item("impuesto") = rs.Item("impuesto").ToString
            Row.Item("total") = rs.Item("total").ToString
            dtReporte.Rows.Add(Row)
        End While
        ' The reader is closed before any further database or report work is done.
        rs.Close()

        smail = Glb_MailUsuario
        If smail.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", MsgBoxStyle.Critical, "Imposible Continuar")
            Exit Sub
        End If
        rmail = Glb_MailUsuario
        Dim EmailSender As New MailMessage(smail, rmail)
        ' The Sender header uses the account that authenticates to SMTP, while the From address
        ' stays the current user.
        EmailSender.Sender = New MailAddress(sMailDWH.Trim())
        EmailSender.Subject = "Cotizacion " & PedidoVenta & ""
        EmailSender.Body = "Envio de Cotizacion Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "
        If iopc = 1 Then
            ' With option 1 a salesperson address is required, and the user must confirm the
            ' recipient list before anything is sent.
            If vmail.ToString.Trim.Length <= 0 Then
                MsgBox("El Vendedor actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", MsgBoxStyle.Critical, "Imposible Continuar")
                Exit Sub
            End If
            todestinatarios = todestinatarios & vmail.Trim & ";"
            EmailSender.CC.Add(vmail.Trim)
            If MsgBox("Se enviara el correo a los suiguientes destinatarios: " & todestinatarios, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Deseas Continuar?") = MsgBoxResult.No Then
                Exit Sub
            End If
        ElseIf iopc = 2 Then
            If iContactosSeleccionados > 0 Then
                ' The loop runs over indices 0 to iContactosSeleccionados-1 and adds each address
                ' as CC and to the prompt text. For example, a count of 2 adds indices 0 and 1 and
                ' shows "a;b;". The count and the Glb_ContactosEmail list must agree.
                Do While i <= iContactosSeleccionados - 1
                    todestinatarios = todestinatarios & Glb_ContactosEmail(i).Trim & ";"
                    EmailSender.CC.Add(Glb_ContactosEmail(i).Trim)
                    i = i + 1
                Loop
                If iContactosSeleccionados > 0 Then
                    If MsgBox("Se enviara el correo a los suiguientes destinatarios: " & todestinatarios, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Deseas Continuar?") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
            ElseIf iContactosSeleccionados = 0 Then
                ' With no contacts selected the user can still send. If the salesperson also has
                ' no address, the mail goes only to the user.
                If MsgBox("No seleccionaste ningun contacto,deseas enviar la cotizacion unicamente al vendedor?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Envio de Correo Electronico") = MsgBoxResult.No Then
                    Exit Sub
                End If
                If vmail.Trim.Length > 0 Then EmailSender.CC.Add(vmail.Trim)
            Else
                ' A negative contact count sends nothing.
                Exit Sub
            End If
        End If
        'Preparar y mostrar el reporte Crystal Reports
        myFrm = New FrmReporte
        NombreReporteCrystal = "rptCotizacion_" & Glb_Prefijo_Reporte & ".rpt"
        ' The report file path combines the reports root, the module folder and a name built from
        ' the report prefix, so a missing file raises an error and lands in the handler.
        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        Reporte.SetDataSource(dtReporte)
        myFrm.Visor.ReportSource = Reporte
        myFrm.WindowState = FormWindowState.Maximized
        myFrm.Show()
        'adjuntamos el pdf
        EmailSender.Attachments.Add(New System.Net.Mail.Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), "Cotizacion" & PedidoVenta.Trim & ".pdf"))
        Dim smtp As SmtpClient = New SmtpClient(sDominioMail)
        ' SMTP runs on port 26 with SSL enabled, using the credentials stored for the sending
        ' account.
        smtp.Port = 26
        EmailSender.IsBodyHtml = True
        smtp.EnableSsl = True
        smtp.Credentials = New NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
        smtp.Send(EmailSender)
        smtp.Dispose()
        EmailSender.Dispose()
        Exit Sub
err_enviacot:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error al intentar enviar cotizacion por correo")
        ' smtp is Nothing when the error happens before the client is created, which is why both
        ' disposals are guarded.
        If smtp IsNot Nothing Then smtp.Dispose()
        If EmailSender IsNot Nothing Then EmailSender.Dispose()
    End Sub

    ''' <summary>
    ''' Actions 1 to 4 open the capture tab. Any other action opens the query tab only when
    ''' AccionPedidoVenta is 0. Otherwise the tab stays as it is and iSelectTab is not set.
    ''' </summary>
    Public Sub ResetTABS()
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Or _
           AccionPedidoVenta = 3 Or AccionPedidoVenta = 4 Then
            ' The flag must be set before SelectTab, or SSTab_Selecting cancels the switch.
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)
        Else
            If AccionPedidoVenta = 0 Then
                iSelectTab = 1
                SSTab.SelectTab(TabConsulta)
            End If
        End If
    End Sub

    Private Sub TxtClienteConsulta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length <= 0 Then
            Exit Sub
        End If
        ' Errors are ignored, so after a failed lookup the name box shows whatever
        ' Glb_NombreCliente already held.
        CLI_SP_TraerDatosxCliente(TxtClienteConsulta.Text)
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
    End Sub

    Private Sub cmdEnviarEmailContactos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEnviarEmailContactos.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString
        Dim DatosPedVta() As String
        DatosPedVta = DameEstatusPedidoVenta(PedidoVenta)
        Dim Cliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString
        'enviar cotizacion
        If DatosPedVta(2).Trim.ToUpper = "COTIZACION" Then
            ' The contact dialog is opened for the row's client with the type box checked. It is
            ' modal, so Glb_ContactosEmail is read only after it closes.
            frmSelContactos.txtCodigoCliProv.Text = Cliente.ToString.Trim()
            frmSelContactos.chkTipo.Checked = True
            frmSelContactos.ShowDialog()
            ' The quote is sent only when at least one address came back; EnviarCotizacion itself
            ' iterates by iContactosSeleccionados.
            If Glb_ContactosEmail.Count > 0 Then EnviarCotizacion(2)
        End If
    End Sub

    Private Sub SSTab_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles SSTab.Selecting
        'Se uso cuando se realizo e evento ValidatingEnabled la propiedad CausesValidation=True
        'al cambio de cada PAGINA O TAB
        'para que se validen los eventos validating wde cada control del tab saliente
        If iSelectTab = 1 Then
            e.Cancel = False : iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub CmdReporteResumido_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Rpts(1, "")
    End Sub
End Class
