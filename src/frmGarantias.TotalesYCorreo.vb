' Handles the item grid of a sale or quote, the footer totals, and sending a quotation PDF by
' email. Double-clicking a grid cell opens a stock dialog or unlocks the price or quantity cell,
' depending on the column, AccionPedidoVenta and supervisor approval. The two email buttons copy
' the selected row's sale number into the form-level PedidoVenta and check that the sale is a
' quotation. They then call EnviarCotizacion, which rebuilds dtReporte, renders the Crystal
' report, exports it as a PDF attachment and sends it over SMTP. Tab changes go through
' iSelectTab, which ResetTABS sets and SSTab_Selecting consumes.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Net.Mail

Partial Public Class frmGarantias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses an action by the name of the clicked column, trimmed and upper-cased. Header clicks
    ''' arrive with index -1 and are ignored.
    ''' </summary>
    Private Sub GridArti_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridArti.CellDoubleClick
        'Buscamos Articulos Rellenos
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        ' For the availability column, the item code, the branch text and the description are put
        ' into frmArticulosFincados before ShowDialog, so the dialog already has them when it
        ' opens modally.
        If GridArti.Rows.Count > 0 And GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COLDISPONIBLE" Then
            frmArticulosFincados.TxtArticulo.Text = GridArti.Rows(e.RowIndex).Cells("CodigoArticulo").Value
            frmArticulosFincados.txt_Id_Sucursal.Text = cboSucursal.Text

            frmArticulosFincados.txtNombreArticulo.Text = GridArti.Rows(e.RowIndex).Cells("Descripcion").Value
            frmArticulosFincados.ShowDialog()

        ElseIf GridArti.Rows.Count > 0 And GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "PRECIOVTA" Then    'Modifica Precio.
            ' Price editing is offered only when AccionPedidoVenta is 1 or 2. For any other value
            ' the double-click does nothing.
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then       'Si es una cotizacion, podemos editar el precio...
                'Recorremos el precio de venta
                If GridArti.Rows(e.RowIndex).Cells("CodigoArticulo").Value.ToString().Trim() = "MO" Then    'solo para Mano de OBra
                    ' Rows with item code "MO" get the price cell unlocked at once, with no
                    ' authorization. The light green row color marks the row as editable.
                    GridArti.CurrentCell = GridArti.Rows(e.RowIndex).Cells("PrecioVta")
                    GridArti.CurrentCell.ReadOnly = False
                    GridArti.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                Else
                    ' Every other item needs the supervisor dialog. The permission key goes in
                    ' through its textbox before the dialog is shown, and approval comes back
                    ' through the shared Supervisor flag.
                    frmSupervisor.txtPermisoAutorizacion.Text = "PRECIOVTA_FACTURAS"
                    frmSupervisor.ShowDialog()
                    If Supervisor = "SI" Then
                        ' The flag is set back to "NO" right away, so one approval unlocks only
                        ' this cell and the next double-click asks again.
                        Supervisor = "NO"
                        GridArti.CurrentCell = GridArti.Rows(e.RowIndex).Cells("PrecioVta")
                        GridArti.CurrentCell.ReadOnly = False
                        GridArti.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                    Else
                        MsgBox("No Tienes Permiso de Modificar el Precio de Venta de la Cotizacion", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Permiso Denegado")
                    End If
                End If
            End If

        ElseIf GridArti.Rows.Count > 0 And GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "CANTIDAD" Then
            'Recorremos la cantidad
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then       'Si es una cotizacion, podemos editar la cantidad...
                ' Quantity can be edited only on "MO" rows and there is no supervisor route. For
                ' other items the double-click is ignored.
                If GridArti.Rows(e.RowIndex).Cells("CodigoArticulo").Value.ToString().Trim() = "MO" Then    'solo para Mano de OBra
                    GridArti.CurrentCell = GridArti.Rows(e.RowIndex).Cells("Cantidad")
                    GridArti.CurrentCell.ReadOnly = False
                    GridArti.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Fills the footer from dtDetallePedidoVta with DataTable.Compute. Note that sum(importe) is
    ''' shown in TxtTotSubTotal and sum(subtotal) in txtTotImporte. The article count counts
    ''' non-null codes, while the row count counts every row. Example: importe values 100, 50 and 25
    ''' show "175.00" in TxtTotSubTotal.
    ''' </summary>
    Public Sub TotalesCotizacion()
        If dtDetallePedidoVta.Rows.Count > 0 Then
            TxtTotArticulos.Text = FormatNumber(dtDetallePedidoVta.Compute("count(codigoArticulo)", ""), 0)
            txtTotDescuentos.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(dscto)", ""), 2)
            TxtTotImpIva.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(impiva)", ""), 2)
            TxtTotRenglones.Text = FormatNumber(dtDetallePedidoVta.Rows.Count, 0)
            TxtTotSubTotal.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(importe)", ""), 2)
            txtTotImporte.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(subtotal)", ""), 2)
        Else
            ' With no rows, a Compute sum would give DBNull, so the boxes get the integer 0
            ' directly, which becomes the text "0" with no number formatting.
            TxtTotArticulos.Text = 0
            txtTotDescuentos.Text = 0
            TxtTotImpIva.Text = 0
            TxtTotRenglones.Text = 0
            TxtTotSubTotal.Text = 0
            txtTotImporte.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Colors only the newly added rows, from RowIndex to RowIndex+RowCount-1. For example,
    ''' RowIndex 4 and RowCount 3 cover rows 4, 5 and 6.
    ''' </summary>
    Private Sub GridArti_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GridArti.RowsAdded
        On Error GoTo errHandler
        Dim iCantidad As Integer
        Dim iDisponible As Integer
        Dim iInventario As Integer
        Dim codDivision As String
        Dim codDEpto As String
        Dim codFamilia As String

        For r As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            ' The cell values are converted implicitly to Integer or String. A value that cannot
            ' be converted jumps to errHandler, and the rows after it are left without color.
            iCantidad = GridArti.Rows(r).Cells("Cantidad").Value
            iDisponible = GridArti.Rows(r).Cells("ColDisponible").Value
            iInventario = GridArti.Rows(r).Cells("ColInventariable").Value
            codDivision = GridArti.Rows(r).Cells("ColDivision").Value
            codDEpto = GridArti.Rows(r).Cells("ColDepto").Value
            codFamilia = GridArti.Rows(r).Cells("ColFamilia").Value

            GridArti.Rows(r).Cells("Cantidad").Style.BackColor = Color.LightYellow
            ' Availability turns red only when the quantity is above the stock and the item is
            ' inventoried (ColInventariable = 1). Quantity 5 with 3 available shows red; the same
            ' numbers with ColInventariable 0 show green-yellow.
            If iCantidad > iDisponible And iInventario = 1 Then
                GridArti.Rows(r).Cells("ColDisponible").Style.BackColor = Color.Red
            Else
                GridArti.Rows(r).Cells("ColDisponible").Style.BackColor = Color.GreenYellow
            End If

            ' Or evaluates all three tests, so a blank division, department or family code colors
            ' both the code cell and the description cell red.
            If codDivision.Trim.Length <= 0 Or codDEpto.Trim.Length <= 0 Or codFamilia.Trim.Length <= 0 Then          'Cambiamos de Color el codigo de articulo y descripcion para que el depto lo detecte
                'cuando este grabando la factura
                GridArti.Rows(r).Cells("CodigoArticulo").Style.BackColor = Color.Red
                GridArti.Rows(r).Cells("Descripcion").Style.BackColor = Color.Red
            End If
        Next
        Exit Sub
errHandler:
        ' Str puts a leading space before positive error numbers, so the title reads like "
        ' 13Error al Agregar el Renglon".
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Str(Err.Number) + "Error al Agregar el Renglon")
    End Sub

    Private Sub BtnBuscaClienteConsulta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBuscaClienteConsulta.Click
        'Hace la Busqueda 
        On Error Resume Next

        ' Glb_IdCliente is read after the modal selector closes. Because of Resume Next, a failure
        ' in the selector or in TraeCliente does not stop the later lines.
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente                          'ID del Cliente Seleccionado
        ' The name box gets a leading space added in front of the looked-up name.
        TxtNombreClienteConsulta.Text = " " + TraeCliente(Trim(TxtClienteConsulta.Text))
        cmdRefrescar.Focus()
    End Sub

    Private Sub cmdEnviarEmailVendedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarEmailVendedor.Click
        'Envia la image de la cotizacion por correo
        Dim dRow As DataRow
        Dim SqlDr As SqlDataReader
        Dim Estado(2) As String
        Dim Subtotal As Double
        Dim ISubtotal As Double
        Dim Impuesto As Double
        Dim Total As Double
        Dim IvaArticulo As Double
        Dim Impuestoarticulo As Double
        Dim descuentoarticulo As Double
        Dim NombreCliente As String
        Dim EmailCliente As String
        Dim EmailVendedor As String

        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        ' PedidoVenta is form-level state and is the input EnviarCotizacion reads, so it must be
        ' set before that call.
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString()
        ' Only the element at index 2 of the status array decides the action. Any status other
        ' than "COTIZACION" ends the click silently.
        Estado = DameEstatusPedidoVenta(PedidoVenta)
        NombreCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString()

        If Estado(2).Trim.ToUpper = "COTIZACION" Then
            EnviarCotizacion(1)
        End If                           'Status del Pedido
    End Sub

    ''' <summary>
    ''' iopc 1 sends to the seller, and iopc 2 sends to the contacts chosen in FrmSelContactos. In
    ''' both modes the From and To are the current user's address, and the seller is added as CC.
    ''' </summary>
    Sub EnviarCotizacion(ByVal iopc As Integer)
        On Error GoTo errHandler
        Dim SQLDr As SqlDataReader
        Dim dRow As DataRow
        Dim sDestinarioCC As String = ""
        Dim sDestinarioPara As String = ""
        Dim sDestinarioEmail As String = ""
        Dim sDestinarioCheck As String = ""
        Dim i As Integer = 0


        SQLDr = SP_ReporteVentas(PedidoVenta)
        ' dtReporte is cleared first so rows from an earlier quotation do not reach the report.
        ' Each result row brings the header fields along with its item fields, and everything is
        ' stored as text.
        dtReporte.Rows.Clear()           'Borra la informacion almacenada en el datatable
        Do While SQLDr.Read
            dRow = dtReporte.NewRow          'Muestra el siguiente registro escrito 
            ' MOVE A LA ENTIDAD
            dRow("NombreEmpresa") = SQLDr("NombreEmpresa").ToString
            dRow("Detalle1") = SQLDr("Detalle1").ToString
            dRow("Detalle2") = SQLDr("Detalle2").ToString
            dRow("RFCEmpresa") = SQLDr("RFCEmpresa").ToString
            dRow("TelefonoEmpresa") = SQLDr("TelefonoEmpresa").ToString
            dRow("tipodocto") = SQLDr("tipodocto").ToString
            dRow("folio") = SQLDr("folio").ToString
            dRow("fecha") = SQLDr("fecha").ToString
            dRow("movimiento") = SQLDr("movimiento").ToString
            dRow("id_cliente") = SQLDr("id_cliente").ToString
            dRow("direccion") = SQLDr("direccion").ToString
            dRow("entrecalles") = SQLDr("entrecalles").ToString
            dRow("colonia") = SQLDr("colonia").ToString
            dRow("ciudad") = SQLDr("ciudad").ToString
            dRow("edo") = SQLDr("edo").ToString
            dRow("pais") = SQLDr("pais").ToString
            dRow("cp") = SQLDr("cp").ToString
            dRow("rfc") = SQLDr("rfc").ToString
            dRow("moneda") = SQLDr("moneda").ToString
            dRow("tcambio") = SQLDr("tcambio").ToString
            dRow("tipocredito") = SQLDr("tipocredito").ToString
            dRow("PLAZO") = SQLDr("PLAZO").ToString
            dRow("fechavence") = SQLDr("fechavence").ToString
            dRow("concepto") = SQLDr("concepto").ToString
            dRow("ID_VENDEDOR") = SQLDr("ID_VENDEDOR").ToString
            dRow("NombreVendedor") = SQLDr("NombreVendedor").ToString
            ' The seller's email is overwritten on every row, so the value from the last row read
            ' is the one used.
            sDestinarioCC = SQLDr("emailvendedor").ToString.Trim
            dRow("articulo") = SQLDr("articulo").ToString
            dRow("Descripcion") = SQLDr("Descripcion").ToString
            dRow("unidadvta") = SQLDr("unidadvta").ToString
            dRow("cantidad") = SQLDr("cantidad").ToString
            dRow("precioventa") = SQLDr("precioventa").ToString
            dRow("importeart") = SQLDr("importeart").ToString
            dRow("ivaart") = SQLDr("ivaart").ToString
            dRow("impuestoart") = SQLDr("impuestoart").ToString
            dRow("descuentoart") = SQLDr("descuentoart").ToString
            dRow("subtotalart") = SQLDr("subtotalart").ToString
            dRow("subtotal") = SQLDr("subtotal").ToString
            dRow("impuesto") = SQLDr("impuesto").ToString
            dRow("total") = SQLDr("total").ToString
            dtReporte.Rows.Add(dRow)          'Agrega la informacion al Data Table   
        Loop
        ' The reader is closed before the message is built and before any dialog is shown.
        SQLDr.Close()


        sDestinarioCheck = Glb_MailUsuario
        ' The user's address is both sender and recipient, so a blank address stops the method
        ' before a message object exists.
        If sDestinarioCheck.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", MsgBoxStyle.Critical, "Imposible Continuar")
            Exit Sub
        End If
        sDestinarioEmail = Glb_MailUsuario

        Dim mmMsg As New MailMessage(sDestinarioCheck, sDestinarioEmail) 'Create a new MailMessage
        ' The Sender header is the account whose credentials authenticate with SMTP, which is
        ' separate from the From address.
        mmMsg.Sender = New MailAddress(sMailDWH.Trim)
        mmMsg.Subject = "Cotizacion " + PedidoVenta + "" 'Asign Subject

        mmMsg.Body = "Envio de Cotizacion Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos " 'Set Body of email

        ' Seller mode needs a seller address. The confirmation shows it, and answering No ends
        ' without sending.
        If iopc = 1 Then
            sDestinarioCC = sDestinarioCC.Trim
            'Mandamos el correo al propio que esta enviando la cotizacion.
            If sDestinarioCC.ToString.Trim.Length <= 0 Then
                MsgBox("El Vendedor actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", MsgBoxStyle.Critical, "Imposible Continuar")
                Exit Sub
            End If
            sDestinarioPara = sDestinarioCC.Trim + ";"

            If MsgBox("Se enviara el correo a los suiguientes destinatarios: " + sDestinarioPara, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Deseas Continuar?") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If iopc = 2 Then
            ' Each selected address is appended to the confirmation text and added as CC.
            ' iContactosSeleccionados limits how far Glb_ContactosEmail is read, so contacts "a"
            ' and "b" give "a;b;". Zero contacts asks whether to send to the seller only.
            If iContactosSeleccionados > 0 Then
                Do While i <= iContactosSeleccionados - 1
                    sDestinarioPara += Glb_ContactosEmail(i).Trim + ";"
                    mmMsg.CC.Add(Glb_ContactosEmail(i).Trim)
                    i += 1
                Loop
                If iContactosSeleccionados > 0 Then
                    If MsgBox("Se enviara el correo a los suiguientes destinatarios: " + sDestinarioPara, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Deseas Continuar?") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
            ElseIf iContactosSeleccionados = 0 Then
                If MsgBox("No seleccionaste ningun contacto,deseas enviar la cotizacion unicamente al vendedor?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Envio de Correo Electronico") = MsgBoxResult.No Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        ' The seller CC is added in both modes whenever it is not blank. In contact mode with no
        ' contacts it is the only CC.
        If sDestinarioCC.Trim.Length > 0 Then mmMsg.CC.Add(sDestinarioCC.Trim)
        'Generamos el PDF y lo mandamos por correo
        Dim FrmNewApplication As New FrmReporte
        ' The report file name uses the global prefix, so prefix "X" gives "rptCotizacion_X.rpt"
        ' in the GlbRutaAccesoReportes folder.
        NombreReporteCrystal = "rptCotizacion_" + Glb_Prefijo_Reporte + ".rpt"
        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, NombreReporteCrystal))
        Reporte.SetDataSource(dtReporte)
        FrmNewApplication.Visor.ReportSource = Reporte
        FrmNewApplication.WindowState = FormWindowState.Maximized
        ' The viewer opens without blocking, and the same Reporte object is then exported to PDF
        ' for the attachment.
        FrmNewApplication.Show()

        'Genera PDF
        mmMsg.Attachments.Add(New Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), "Cotizacion" + PedidoVenta.Trim + ".pdf"))

        ' The host comes from sDominioMail, with SSL and the sMailDWH credentials. Send blocks
        ' until the server accepts or fails, and both objects are disposed afterwards.
        Dim smtp As New SmtpClient(sDominioMail) 'Create Smtp client to send mail
        smtp.Port = 26                                          'Set Smtp Port
        mmMsg.IsBodyHtml = True                                 'Set true if using HTML 
        smtp.EnableSsl = True
        smtp.Credentials = New System.Net.NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
        smtp.Send(mmMsg)                                        'Send Mail
        smtp.Dispose()
        mmMsg.Dispose()
        Exit Sub
errHandler:
        ' Any failure in the method ends up here, including the stored procedure, report loading
        ' and sending. The objects are disposed before the message box is shown.
        If smtp IsNot Nothing Then smtp.Dispose()
        If mmMsg IsNot Nothing Then mmMsg.Dispose()
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error al intentar enviar cotizacion por correo")
    End Sub

    ''' <summary>
    ''' AccionPedidoVenta values 1 to 4 open the capture tab. Otherwise the consultation tab opens
    ''' only when AccionPedidoVenta is 0; in every other case no tab changes and iSelectTab stays as it
    ''' was.
    ''' </summary>
    Public Sub ResetTABS()
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Or AccionPedidoVenta = 3 Or AccionPedidoVenta = 4 Then
            ' Setting iSelectTab to 1 before SelectTab is needed because SSTab_Selecting cancels
            ' every tab change unless that flag is set.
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
        'Valida Si Existe el Cliente
        On Error Resume Next
        ' A blank code skips the lookup, so the name box keeps whatever it showed before.
        If TxtClienteConsulta.Text.Trim.Length <= 0 Then
            Exit Sub
        End If
        TxtNombreClienteConsulta.Text = TraeCliente(Trim(TxtClienteConsulta.Text))
    End Sub

    Private Sub cmdEnviarEmailContactos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarEmailContactos.Click
        'Envia la image de la cotizacion por correo
        Dim Estado(2) As String
        Dim NombreCliente As String

        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString()
        Estado = DameEstatusPedidoVenta(PedidoVenta)
        NombreCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString()
        If Estado(2).Trim.ToUpper = "COTIZACION" Then        'Status del Pedido

            ' The client value from ColCliente fills the selector's code box, and chkTipo is
            ' checked before the modal dialog opens.
            FrmSelContactos.txtCodigoCliProv.Text = NombreCliente.ToString.Trim
            FrmSelContactos.chkTipo.Checked = True
            FrmSelContactos.ShowDialog()
            ' The send goes ahead only when the dialog left addresses in Glb_ContactosEmail. The
            ' loop in contact mode still relies on iContactosSeleccionados.
            If Glb_ContactosEmail.Count > 0 Then
                Call EnviarCotizacion(2)
            End If
        End If                           'Status del Pedido
    End Sub

    Private Sub SSTab_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles SSTab.Selecting
        ' A flag of 1 allows exactly one tab change and then returns to 0. User clicks on tabs are
        ' therefore always cancelled, and only changes made by code get through.
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub btnTimbrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim iIndex As Integer = Grid.CurrentRow.Index
        If iIndex < 0 Then Exit Sub
        ' This local PedidoVenta hides the form-level field, so the value EnviarCotizacion reads
        ' stays unchanged.
        Dim PedidoVenta As String = Grid.Rows(iIndex).Cells("ColVenta").Value.ToString.Trim
        Dim Cliente As String = Grid.Rows(iIndex).Cells("ColCliente").Value.ToString.Trim

        ' A non-empty UUID means the document was already stamped, so the user is told and
        ' RellenaGrid is not called.
        If Grid.Rows(iIndex).Cells("ColUUID").Value.ToString.Trim.TrimEnd.Trim.Length > 0 Then
            MsgBox("El documento seleccionado ya ha sido timbrado anteriormente, favor de revizar su informacion", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Operacion Cancelada")
        Else
            RellenaGrid()
        End If
    End Sub

    Private Sub CmdReporteResumido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Rpts(1, "")    'Seguira el resumido 
    End Sub


End Class
