' Supports sales-order capture and quotation mailing on the sales form. A double-click on a line
' in GridArti can show stock by branch or unlock price and quantity cells, depending on
' AccionPedidoVenta and a supervisor check. The two mail buttons first store the selected order in
' the shared PedidoVenta and confirm its status is a quotation. They then call EnviarCotizacion,
' which fills dtReporte from SP_ReporteVentas, shows the Crystal report and mails it as a PDF. Tab
' changes go through a one-shot flag: ResetTABS sets iSelectTab to 1 before selecting a tab, and
' SSTab_Selecting consumes it.
Imports System.Net.Mail
Imports CrystalDecisions.Shared

Partial Public Class frmSGE
    Inherits System.Windows.Forms.Form

    'IMPORTANTE PARA LOS PEDIDOS DE VENTAS

    Private Sub GridArti_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridArti.CellDoubleClick

        'LLAMAR FORMULARIO PARA VER LAS EXISTENCIAS EN LAS DIFERENTES SUCURSALES
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        ' Double-clicking the availability column opens the branch-stock dialog, passing it the
        ' line's article code, the selected branch text and the description.
        If GridArti.Rows.Count > 0 And GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COLDISPONIBLE" Then
            frmArticulosFincados.TxtArticulo.Text = GridArti.Rows(e.RowIndex).Cells("CodigoArticulo").Value
            frmArticulosFincados.txt_Id_Sucursal.Text = Me.cboSucursal.Text
            frmArticulosFincados.txtNombreArticulo.Text = GridArti.Rows(e.RowIndex).Cells("Descripcion").Value
            frmArticulosFincados.ShowDialog()
        ElseIf GridArti.Rows.Count > 0 And GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "PRECIOVTA" Then
            ''SIN AUTORIZACION SOLO PERMITE EDICION DE PRECIO EN MANO DE OBRA 
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                ' Labour lines with the code "MO" are unlocked at once, with no approval step.
                If GridArti.Rows(e.RowIndex).Cells("CodigoArticulo").Value.ToString.Trim = "MO" Then
                    GridArti.CurrentCell = GridArti.Rows(e.RowIndex).Cells("PrecioVta")
                    GridArti.CurrentCell.ReadOnly = False
                    ' The green row shows the user which line now has an editable cell.
                    GridArti.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                Else
                    ' Other articles need a supervisor to grant the price-edit permission named
                    ' here. The dialog reports the result through the shared Supervisor flag.
                    frmSupervisor.txtPermisoAutorizacion.Text = "PRECIOVTA_FACTURAS"
                    frmSupervisor.ShowDialog()
                    If Supervisor = "SI" Then
                        ' The flag is reset right away, so one approval unlocks only this one cell
                        ' and the next double-click asks again.
                        Supervisor = "NO"
                        GridArti.CurrentCell = GridArti.Rows(e.RowIndex).Cells("PrecioVta")
                        GridArti.CurrentCell.ReadOnly = False
                        GridArti.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                    Else
                        MsgBox("No Tienes Permiso de Modificar el Precio de Venta de la Cotizacion", vbCritical, "Permiso Denegado")
                    End If
                End If

            End If
        ElseIf GridArti.Rows.Count > 0 And GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "CANTIDAD" Then
            ''SOLO PERMITE EDICION DE CANTIDAD EN MANO DE OBRA 
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                ' Quantity can be unlocked only on "MO" lines, and there is no supervisor route
                ' for other articles.
                If GridArti.Rows(e.RowIndex).Cells("CodigoArticulo").Value.ToString.Trim = "MO" Then
                    GridArti.CurrentCell = GridArti.Rows(e.RowIndex).Cells("Cantidad")
                    GridArti.CurrentCell.ReadOnly = False
                    GridArti.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                End If
            End If
        End If

    End Sub

    Public Sub TotalesCotizacion()
        If dtDetallePedidoVta.Rows.Count > 0 Then
            ' Compute's count skips null article codes, so this total can be lower than the row
            ' count shown in TxtTotRenglones.
            TxtTotArticulos.Text = FormatNumber(dtDetallePedidoVta.Compute("count(codigoArticulo)", ""), 0)
            txtTotDescuentos.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(dscto)", ""), 2)
            TxtTotImpIva.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(impiva)", ""), 2)
            TxtTotRenglones.Text = FormatNumber(dtDetallePedidoVta.Rows.Count, 0)

            TxtTotSubTotal.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(importe)", ""), 2)
            txtTotImporte.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(subtotal)", ""), 2)
        Else
            ' With no detail rows, every total box shows 0 rather than the blank result an
            ' aggregate would give.
            TxtTotArticulos.Text = 0
            txtTotDescuentos.Text = 0
            TxtTotImpIva.Text = 0
            TxtTotRenglones.Text = 0
            TxtTotSubTotal.Text = 0
            txtTotImporte.Text = 0
        End If
    End Sub

    Private Sub GridArti_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GridArti.RowsAdded
        ' Any conversion error in the loop jumps to Error_Renglon. The remaining new rows in this
        ' batch then go without colouring.
        On Error GoTo Error_Renglon
        For r As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            ' Cell values are converted to Integer, so a fractional quantity or stock value is
            ' rounded before the comparison.
            Dim iCantidad As Integer = GridArti.Rows(r).Cells("Cantidad").Value
            Dim disponible As Integer = GridArti.Rows(r).Cells("ColDisponible").Value
            Dim inventariable As Integer = GridArti.Rows(r).Cells("ColInventariable").Value

            Dim division As String = GridArti.Rows(r).Cells("ColDivision").Value
            Dim depto As String = GridArti.Rows(r).Cells("ColDepto").Value
            Dim familia As String = GridArti.Rows(r).Cells("ColFamilia").Value
            GridArti.Rows(r).Cells("Cantidad").Style.BackColor = Color.LightYellow
            ' The stock cell turns red only for stock-tracked articles that are short. For
            ' example, quantity 5 with 3 available is red when inventariable is 1, but green when
            ' it is 0.
            If iCantidad > disponible And inventariable = 1 Then
                GridArti.Rows(r).Cells("ColDisponible").Style.BackColor = Color.Red
            Else
                GridArti.Rows(r).Cells("ColDisponible").Style.BackColor = Color.GreenYellow
            End If
            ' A line missing any of division, department or family gets its code and description
            ' marked red.
            If division.Trim.Length <= 0 Or depto.Trim.Length <= 0 Or familia.Trim.Length <= 0 Then
                GridArti.Rows(r).Cells("CodigoArticulo").Style.BackColor = Color.Red
                GridArti.Rows(r).Cells("Descripcion").Style.BackColor = Color.Red
            End If
        Next
        Exit Sub
Error_Renglon:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, Str(Err.Number) + "Error al Agregar el Renglon")
    End Sub

    Private Sub BtnBuscaClienteConsulta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscaClienteConsulta.Click
        ' Errors from the dialog or the lookup are ignored, and the controls keep whatever they
        ' were last given.
        On Error Resume Next
        frmSelCliente.ShowDialog()
        ' The chosen client is read from the shared Glb_IdCliente once the dialog closes.
        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = " " + TraeCliente(Trim(TxtClienteConsulta.Text))
        cmdRefrescar.Focus()
    End Sub

    Private Sub cmdEnviarEmailVendedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarEmailVendedor.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        ' PedidoVenta is a shared field that EnviarCotizacion reads, so it must be set before that
        ' call.
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString()
        Dim statusPedido() As String = DameEstatusPedidoVenta(PedidoVenta)
        Dim sCliente As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString()

        ' Only orders whose status (third element of the status array) is "COTIZACION" are mailed.
        ' Any other status silently does nothing.
        If statusPedido(2).Trim.ToUpper() = "COTIZACION" Then
            EnviarCotizacion(1)
        End If
    End Sub

    ''' <summary>
    ''' iopc 1 copies the salesperson. iopc 2 copies the contacts held in Glb_ContactosEmail, or
    ''' falls back to the salesperson after asking.
    ''' </summary>
    Public Sub EnviarCotizacion(ByVal iopc As Integer)
        On Error GoTo Show_Error
        Dim Rentrada As SqlClient.SqlDataReader
        Dim Rwfila As DataRow
        Dim sMailRemitente As String = "", sMailReceptor As String = "", sMailVendedor As String = "", sContactosAdicionales As String = ""
        Dim iContactos As Integer = 0
        Rentrada = SP_ReporteVentas(PedidoVenta)

        ' The report table is cleared so that the PDF holds only this order's rows.
        dtReporte.Rows.Clear()
        ' Each reader row is one quotation line with the header fields repeated. The salesperson
        ' email is overwritten on every row, so the last row's value is used.
        While Rentrada.Read

            Rwfila = dtReporte.NewRow()
            Rwfila("NombreEmpresa") = Rentrada("NombreEmpresa").ToString
            Rwfila("Detalle1") = Rentrada("Detalle1").ToString
            Rwfila("Detalle2") = Rentrada("Detalle2").ToString
            Rwfila("RFCEmpresa") = Rentrada("RFCEmpresa").ToString
            Rwfila("TelefonoEmpresa") = Rentrada("TelefonoEmpresa").ToString
            Rwfila("tipodocto") = Rentrada("tipodocto").ToString
            Rwfila("folio") = Rentrada("folio").ToString
            Rwfila("fecha") = Rentrada("fecha").ToString
            Rwfila("movimiento") = Rentrada("movimiento").ToString
            Rwfila("id_cliente") = Rentrada("id_cliente").ToString
            Rwfila("direccion") = Rentrada("direccion").ToString
            Rwfila("entrecalles") = Rentrada("entrecalles").ToString
            Rwfila("colonia") = Rentrada("colonia").ToString
            Rwfila("ciudad") = Rentrada("ciudad").ToString
            Rwfila("edo") = Rentrada("edo").ToString
            Rwfila("pais") = Rentrada("pais").ToString
            Rwfila("cp") = Rentrada("cp").ToString
            Rwfila("rfc") = Rentrada("rfc").ToString
            Rwfila("moneda") = Rentrada("moneda").ToString
            Rwfila("tcambio") = Rentrada("tcambio").ToString
            Rwfila("tipocredito") = Rentrada("tipocredito").ToString
            Rwfila("PLAZO") = Rentrada("PLAZO").ToString
            Rwfila("fechavence") = Rentrada("fechavence").ToString
            Rwfila("concepto") = Rentrada("concepto").ToString
            Rwfila("ID_VENDEDOR") = Rentrada("ID_VENDEDOR").ToString
            Rwfila("NombreVendedor") = Rentrada("NombreVendedor").ToString
            sMailVendedor = Rentrada("emailvendedor").ToString.Trim

            Rwfila("articulo") = Rentrada("articulo").ToString
            Rwfila("Descripcion") = Rentrada("Descripcion").ToString
            Rwfila("unidadvta") = Rentrada("unidadvta").ToString
            Rwfila("cantidad") = Rentrada("cantidad").ToString
            Rwfila("precioventa") = Rentrada("precioventa").ToString
            Rwfila("importeart") = Rentrada("importeart").ToString
            Rwfila("ivaart") = Rentrada("ivaart").ToString
            Rwfila("impuestoart") = Rentrada("impuestoart").ToString
            Rwfila("descuentoart") = Rentrada("descuentoart").ToString
            Rwfila("subtotalart") = Rentrada("subtotalart").ToString
            Rwfila("subtotal") = Rentrada("subtotal").ToString
            Rwfila("impuesto") = Rentrada("impuesto").ToString
            Rwfila("total") = Rentrada("total").ToString

            dtReporte.Rows.Add(Rwfila)
        End While
        ' The reader is closed before any dialog or mail step, because an early Exit Sub below
        ' would otherwise leave it open.
        Rentrada.Close()

        sMailRemitente = Glb_MailUsuario

        ' Without a mail account for the current user nothing is built or sent.
        If sMailRemitente.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", MsgBoxStyle.Critical, "Imposible Continuar")
            Exit Sub
        End If

        ' The To address is the current user's own address, so the sender also receives the
        ' quotation. Customers and the salesperson are added only as CC.
        sMailReceptor = Glb_MailUsuario
        Dim Mensaje As New System.Net.Mail.MailMessage(sMailRemitente, sMailReceptor)
        ' The Sender header uses the same account that logs in to the SMTP server further down.
        Mensaje.Sender = New System.Net.Mail.MailAddress(sMailDWH.Trim())
        Mensaje.Subject = "Cotizacion " + PedidoVenta + ""
        Mensaje.Body = "Envio de Cotizacion Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "
        If iopc = 1 Then
            If sMailVendedor.ToString.Trim.Length <= 0 Then
                MsgBox("El Vendedor actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", MsgBoxStyle.Critical, "Imposible Continuar")
                Exit Sub
            End If

            ' sContactosAdicionales exists only to list the recipients in the confirmation prompt.
            sContactosAdicionales = sContactosAdicionales + sMailVendedor.Trim + ";"
            Mensaje.CC.Add(sMailVendedor.Trim)
            If MsgBox("Se enviara el correo a los suiguientes destinatarios: " + sContactosAdicionales, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Deseas Continuar?") = MsgBoxResult.No Then
                Exit Sub
            End If
        ElseIf iopc = 2 Then
            If iContactosSeleccionados > 0 Then
                ' The loop copies the first iContactosSeleccionados entries. For example, a count
                ' of 2 adds indices 0 and 1 to CC.
                While iContactos <= iContactosSeleccionados - 1
                    sContactosAdicionales = sContactosAdicionales + Glb_ContactosEmail(iContactos).Trim + ";"
                    Mensaje.CC.Add(Glb_ContactosEmail(iContactos).Trim)
                    iContactos = iContactos + 1
                End While
                If iContactosSeleccionados > 0 Then
                    If MsgBox("Se enviara el correo a los suiguientes destinatarios: " + sContactosAdicionales, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Deseas Continuar?") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
            Else
                ' With zero contacts the user may send to the salesperson alone. If the
                ' salesperson has no email, the message then reaches only the sender's own
                ' address. A negative count exits without sending.
                If iContactosSeleccionados = 0 Then
                    If MsgBox("No seleccionaste ningun contacto,deseas enviar la cotizacion unicamente al vendedor?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Question, "Envio de Correo Electronico") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                    If sMailVendedor.Trim.Length > 0 Then Mensaje.CC.Add(sMailVendedor.Trim)
                Else
                    Exit Sub
                End If
            End If

        End If

        Dim FrmReporte As New FrmReporte
        ' The report file name carries the prefix in Glb_Prefijo_Reporte, so each setup can use
        ' its own layout from GlbRutaAccesoReportes.
        NombreReporteCrystal = "rptCotizacion_" + Glb_Prefijo_Reporte + ".rpt"
        ' The shared Reporte object is reloaded and rebound on every call, so the preview and the
        ' attachment both show this order.
        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, NombreReporteCrystal))
        Reporte.SetDataSource(dtReporte)
        FrmReporte.Visor.ReportSource = Reporte
        FrmReporte.WindowState = FormWindowState.Maximized
        ' The preview opens without waiting, and the mail is sent while the preview stays open.
        FrmReporte.Show()

        ' The attachment name is built from the order number, for example "Cotizacion123.pdf" for
        ' order 123.
        Mensaje.Attachments.Add(New System.Net.Mail.Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), "Cotizacion" + PedidoVenta.Trim() + ".pdf"))
        ' The SMTP host comes from sDominioMail, with SSL, and the login uses the same account as
        ' the Sender header.
        Dim SmtpMail As New System.Net.Mail.SmtpClient(sDominioMail)
        SmtpMail.Port = 26

        Mensaje.IsBodyHtml = True
        SmtpMail.EnableSsl = True
        SmtpMail.Credentials = New System.Net.NetworkCredential(sMailDWH.Trim(), sPassDWHMail.Trim())
        SmtpMail.Send(Mensaje)
        ' The message and client are disposed after a successful send, which also releases the
        ' attached PDF stream.
        Mensaje.Dispose()
        SmtpMail.Dispose()
        Exit Sub
' Any failure in the method ends up here. The message is shown, and whichever mail objects exist
' are disposed.
Show_Error:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error al intentar enviar cotizacion por correo")
        If Mensaje IsNot Nothing Then Mensaje.Dispose()
        If SmtpMail IsNot Nothing Then SmtpMail.Dispose()
    End Sub

    Sub ResetTABS()
        ' Capture modes 1 to 4 switch to the capture tab. iSelectTab is raised first so that
        ' SSTab_Selecting lets this change through.
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Or AccionPedidoVenta = 3 Or AccionPedidoVenta = 4 Then
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)
        Else
            ' Outside actions 1 to 4, the query tab is selected only when AccionPedidoVenta is 0.
            ' Otherwise the current tab stays.
            If AccionPedidoVenta = 0 Then
                iSelectTab = 1
                SSTab.SelectTab(TabConsulta)
            End If
        End If
    End Sub

    Private Sub TxtClienteConsulta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtClienteConsulta.LostFocus
        ' Lookup errors are ignored, and a blank client code leaves the name box as it was.
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            TxtNombreClienteConsulta.Text = TraeCliente(Trim(TxtClienteConsulta.Text))
        End If
    End Sub

    Private Sub cmdEnviarEmailContactos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarEmailContactos.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString()
        Dim statusPedido() As String = DameEstatusPedidoVenta(PedidoVenta)
        Dim sCliente As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString()

        If statusPedido(2).Trim.ToUpper() = "COTIZACION" Then
            'Obtener los contactos del cliente
            frmSelContactos.txtCodigoCliProv.Text = sCliente.ToString().Trim()
            frmSelContactos.chkTipo.Checked = True
            frmSelContactos.ShowDialog()

            ' The contact dialog fills Glb_ContactosEmail. If it comes back empty, no mail is
            ' attempted.
            If Glb_ContactosEmail.Count > 0 Then
                EnviarCotizacion(2)
            End If

        End If
    End Sub

    Private Sub SSTab_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles SSTab.Selecting
        ' Only a change that code has flagged is allowed, and the flag is cleared so the
        ' permission covers a single change. Tab clicks by the user are always cancelled.
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub btnTimbrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The handler works on the grid's current row, and all steps below depend on that row.
        Dim iFila As Integer = Grid.CurrentRow.Index

        If iFila >= 0 Then
            Dim DocNumber As String = Grid.Rows(iFila).Cells("ColVenta").Value.ToString().Trim
            Dim sDocCliente As String = Grid.Rows(iFila).Cells("ColCliente").Value.ToString().Trim
            ' A non-blank UUID ends the action with a warning. Otherwise RellenaGrid is called.
            If Grid.Rows(iFila).Cells("ColUUID").Value.ToString().Trim.TrimEnd.Trim.Length > 0 Then
                MsgBox("El documento seleccionado ya ha sido timbrado anteriormente, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                Exit Sub
            Else
                RellenaGrid()
            End If
        End If

    End Sub

    'REPORTE RESUMIDO
    Private Sub CmdReporteResumido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The summary report is requested through Rpts with option 1 and an empty second argument.
        Rpts(1, "")
        Exit Sub
    End Sub
End Class
