''' <summary>
''' Shows a sales order and lets the user turn it into an invoice or a remission. On load the grid
''' is styled for the current Glb_Modulo, then CargarPedido fills the header labels from the first
''' table the order lookup returns and binds the second table to GridArtiConExistencia. While the
''' grid paints, stock columns are coloured row by row, using form-level decimal fields as scratch
''' state. Double-clicking an available-quantity cell opens frmArticulosFincados for that article.
''' Both action buttons confirm first, call a generating function and act on its status code: close
''' on success, open the overdue-account authorization form, or report an error.
''' </summary>
Public Class frmFacturarPedidoVtaTaldedex
    ''' <summary>
    ''' Filled with columns by CrearDtDetalleArticulos, then repointed by CargarPedido to the detail
    ''' table returned for the order, which is what the grid actually shows.
    ''' </summary>
    Dim dtDetallePedidoVtaCE As New DataTable("DetallePedidoVtaCE")
    Dim dtDetallePedidoVtaSE As New DataTable("DetallePedidoVtaSE")

    Dim Articulo As String = ""
    Dim Descripcion As String = ""
    ''' <summary>
    ''' Pedida, Disponible, EnTransito and Apartado are overwritten by
    ''' GridArtiConExistencia_CellPainting for every cell it paints, so at any moment they hold the
    ''' last painted row's values, not the selected row's.
    ''' </summary>
    Dim Pedida As Decimal = 0.0
    Dim Disponible As Decimal = 0.0
    Dim EnTransito As Decimal = 0.0
    Dim Apartado As Decimal = 0.0


    ''' <summary>
    ''' Order matters: columns are styled and the ETA handler attached before data is bound, and
    ''' CargarPedido reads lblPedido and chk_InterCia, so the caller must set both before the form
    ''' is shown.
    ''' </summary>
    Private Sub frmFacturarPedidoVtaTaldedex_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormateaGrid()
        CrearDtDetalleArticulos()
        CargarPedido()
    End Sub

    ''' <summary>
    ''' Column visibility depends on Glb_Modulo compared in upper case: TORREVIO and ENETPUNTOVENTA
    ''' show existence and available but hide in-transit and reserved, ENETVENTAS and ENETPRUEBAS
    ''' hide all four, and any other module keeps the designer's setting for those four. ETA and its
    ''' day count are shown in every module.
    ''' </summary>
    Private Sub FormateaGrid()
        GridArtiConExistencia.Columns("ColExistencia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiConExistencia.Columns("ColPedida").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiConExistencia.Columns("ColDisponible").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiConExistencia.Columns("ColEnTransito").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiConExistencia.Columns("ColApartada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        GridArtiConExistencia.Columns("Col_ETA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridArtiConExistencia.Columns("Col_DiasETA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridArtiConExistencia.Columns("Col_ETA").DefaultCellStyle.Format = "dd MMMM yyyy"

        If UCase(Glb_Modulo) = "TORREVIO" Or UCase(Glb_Modulo) = "ENETPUNTOVENTA" Then
            GridArtiConExistencia.Columns("ColExistencia").Visible = True
            GridArtiConExistencia.Columns("ColDisponible").Visible = True
            GridArtiConExistencia.Columns("ColEnTransito").Visible = False
            GridArtiConExistencia.Columns("ColApartada").Visible = False
        End If

        If UCase(Glb_Modulo) = "ENETVENTAS" Or UCase(Glb_Modulo) = "ENETPRUEBAS" Then
            GridArtiConExistencia.Columns("ColExistencia").Visible = False
            GridArtiConExistencia.Columns("ColDisponible").Visible = False
            GridArtiConExistencia.Columns("ColEnTransito").Visible = False
            GridArtiConExistencia.Columns("ColApartada").Visible = False
        End If

        GridArtiConExistencia.Columns("Col_ETA").Visible = True
        GridArtiConExistencia.Columns("Col_DiasETA").Visible = True

        ' The handler replaces each ETA cell's value with an upper-cased "dd MMM yyyy" string, so
        ' the grid shows an abbreviated month instead of the full month from the Format set above;
        ' Nothing and DBNull values are left as they are. FormateaGrid is only called from Load;
        ' calling it again would attach a second handler.
        AddHandler GridArtiConExistencia.CellFormatting, _
            Sub(sender2, e2)
                If e2.ColumnIndex = GridArtiConExistencia.Columns("Col_ETA").Index AndAlso e2.Value IsNot Nothing AndAlso Not IsDBNull(e2.Value) Then
                    Dim fecha As Date = CDate(e2.Value)

                    e2.Value = fecha.ToString("dd MMM yyyy").ToUpper()

                End If
            End Sub
    End Sub


    ''' <summary>
    ''' Defines 13 columns for the detail table: text identifiers, decimal quantities for ordered,
    ''' existence, available, in-transit and reserved stock, a DateTime ETA and an Int32 day count.
    ''' </summary>
    Sub CrearDtDetalleArticulos()

        dtDetallePedidoVtaCE.Columns.Add("Movimiento", Type.GetType("System.String"))
        dtDetallePedidoVtaCE.Columns.Add("EmpresaExistencia", Type.GetType("System.String"))
        dtDetallePedidoVtaCE.Columns.Add("Renglon", Type.GetType("System.String"))
        dtDetallePedidoVtaCE.Columns.Add("Articulo", Type.GetType("System.String"))
        dtDetallePedidoVtaCE.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtDetallePedidoVtaCE.Columns.Add("UnidadVta", Type.GetType("System.String"))
        dtDetallePedidoVtaCE.Columns.Add("Pedida", Type.GetType("System.Decimal"))
        dtDetallePedidoVtaCE.Columns.Add("Existencia", Type.GetType("System.Decimal"))
        dtDetallePedidoVtaCE.Columns.Add("Disponible", Type.GetType("System.Decimal"))
        dtDetallePedidoVtaCE.Columns.Add("EnTransito", Type.GetType("System.Decimal"))
        dtDetallePedidoVtaCE.Columns.Add("Apartada", Type.GetType("System.Decimal"))

        dtDetallePedidoVtaCE.Columns.Add("ETA", Type.GetType("System.DateTime"))
        dtDetallePedidoVtaCE.Columns.Add("DiasETA", Type.GetType("System.Int32"))


    End Sub

    ''' <summary>
    ''' The intercompany checkbox picks which lookup runs; either way Tables(0) is read as the order
    ''' header and Tables(1) as the article detail.
    ''' </summary>
    Public Sub CargarPedido()

        Dim dtsPedidoVta As DataSet

        If chk_InterCia.Checked = True Then
            dtsPedidoVta = CLI_SP_TraerInfoPedidoVtaInterCia(lblPedido.Text)
        Else
            dtsPedidoVta = CLI_SP_TraerInfoPedidoVta(lblPedido.Text)
        End If

        ' Each header row overwrites every label, so with several rows the last one wins, and with
        ' none the labels keep their earlier text.
        For Each PedVtaRow As DataRow In dtsPedidoVta.Tables(0).Rows

            lblID_Cliente.Text = PedVtaRow("Id_Cliente")
            lblNombre.Text = PedVtaRow("Nombre")
            lblVendedor.Text = PedVtaRow("Vendedor")
            lblConcepto.Text = PedVtaRow("Concepto")
            lblOC.Text = PedVtaRow("OC")
            lblObservaciones.Text = PedVtaRow("Observaciones")
            lblSucursal.Text = PedVtaRow("Sucursal")

            lblTipoVenta.Text = PedVtaRow("TipoVenta")

            lblFormaPago.Text = PedVtaRow("FormaPago")
            lblMetodoPago.Text = PedVtaRow("MetodoPago")
            lblUsoCFDI.Text = PedVtaRow("UsoCFDI")
            lblMoneda.Text = PedVtaRow("Moneda")
            lblTC.Text = PedVtaRow("TC")
            lblArtRen.Text = PedVtaRow("RenArt")
            lblSubtotal.Text = PedVtaRow("Subtotal")
            lblImpuestos.Text = PedVtaRow("Impuestos")
            lblRetenciones.Text = PedVtaRow("Retenciones")
            lblDescuento.Text = PedVtaRow("Descto")
            lblTotal.Text = PedVtaRow("Total")
            chkfacturaUnica.Checked = PedVtaRow("facturaUnica")
            lblFecha.Text = Pub_Muestra_Fecha(PedVtaRow("Fecha"), 0)
            lblVence.Text = Pub_Muestra_Fecha(PedVtaRow("FechaVence"), 0)

        Next

        ' Runs after the loop so the checkbox colours reflect the facturaUnica value just loaded.
        RemarcarCheck()

        dtDetallePedidoVtaCE.Rows.Clear()
        ' From here the field refers to the detail table returned by the lookup, not the one built
        ' in CrearDtDetalleArticulos.
        dtDetallePedidoVtaCE = dtsPedidoVta.Tables(1)
        GridArtiConExistencia.DataSource = dtDetallePedidoVtaCE
    End Sub

    Private Sub cmdRegresar_Click(sender As Object, e As EventArgs) Handles cmdRegresar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' For every body cell the four quantities of its row are reread, then a colour is chosen by
    ''' column name. Available is green when available plus reserved covers the ordered amount:
    ''' ordered 10, available 6, reserved 4 gives 10 &gt;= 10, green; with reserved 3 it is 9, pink.
    ''' Reserved is lemon chiffon only above zero. Convert.ToDecimal turns a Nothing value into 0.
    ''' Header cells (index -1) keep default painting.
    ''' </summary>
    Private Sub GridArtiConExistencia_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles GridArtiConExistencia.CellPainting
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Pedida = Convert.ToDecimal(GridArtiConExistencia.Rows(e.RowIndex).Cells("ColPedida").Value)
            Disponible = Convert.ToDecimal(GridArtiConExistencia.Rows(e.RowIndex).Cells("ColDisponible").Value)
            EnTransito = Convert.ToDecimal(GridArtiConExistencia.Rows(e.RowIndex).Cells("ColEnTransito").Value)
            Apartado = Convert.ToDecimal(GridArtiConExistencia.Rows(e.RowIndex).Cells("ColApartada").Value)

            ' Diccionario de reglas
            Dim reglasDeColor As New Dictionary(Of String, Color) From {
                {"ColPedida", Color.LightYellow},
                {"ColEnTransito", Color.Plum},
                {"ColApartada", If(Apartado > 0, Color.LemonChiffon, Color.White)},
                {"ColDisponible", If((Disponible + Apartado) >= Pedida, Color.LightGreen, Color.LightPink)}
            }

            ' Verifica si la columna actual está en el diccionario de reglas
            If reglasDeColor.ContainsKey(GridArtiConExistencia.Columns(e.ColumnIndex).Name) Then
                ' Order is required: the background (with selection) is painted first, then
                ' covered by the rule colour, then the text is drawn on top; setting Handled stops
                ' the grid from repainting the cell over this.
                e.PaintBackground(e.ClipBounds, True)

                Using brush As New SolidBrush(reglasDeColor(GridArtiConExistencia.Columns(e.ColumnIndex).Name))
                    e.Graphics.FillRectangle(brush, e.CellBounds)
                End Using

                e.PaintContent(e.ClipBounds)
                e.Handled = True
            End If

            ' Dibuja el borde si la celda está seleccionada
            If GridArtiConExistencia.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected Then
                ' The navy border is drawn for any selected cell, whether or not its column has a
                ' colour rule.
                Using highlightPen As New Pen(Color.Navy, 2)
                    e.Graphics.DrawRectangle(highlightPen, e.CellBounds)
                End Using
            End If
        End If

    End Sub

    ''' <summary>
    ''' A blank or whitespace-only order number is rejected before confirmation; answering No leaves
    ''' without calling GeneraFactura.
    ''' </summary>
    Private Sub btnFacturar_Click(sender As Object, e As EventArgs) Handles btnFacturar.Click
        Dim resp As Integer

        If Len(Trim(lblPedido.Text)) <= 0 Then
            MsgBox("El Pedido no  es Valido", MsgBoxStyle.Information, "Actualizar Estatus Documento de Venta")
            Exit Sub
        End If

        resp = MsgBox("¿Deseas Facturar el Pedido " & lblPedido.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Generar Factura")

        If resp = vbNo Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        GeneraFactura()

    End Sub

    ''' <summary>
    ''' Public, so it can run without the confirmation done in btnFacturar_Click. The intercompany
    ''' checkbox selects which generating function runs; both return a string array whose first
    ''' element is the status code, and the invoice number is read from the second element only when
    ''' the status is "0".
    ''' </summary>
    Public Sub GeneraFactura()
        Dim rst As String()

        Glb_cnnServer.Dispose()

        If chk_InterCia.Checked = True Then
            rst = CLI_SP_GeneraFactura_InterCia(lblPedido.Text.Trim)
        Else
            rst = CLI_SP_GeneraFactura(lblPedido.Text.Trim)
        End If


        ' Status "0" returns the new invoice number in rst(1); "3", and "2" answered No, leave the
        ' form open; "5", and "2" answered Yes, open the authorization request; any other value is
        ' reported as an error.
        If rst(0) = "0" Then
            MsgBox("Se ha generado la Factura " & rst(1) & " satisfactoriamente ", MsgBoxStyle.Information, "Cotizacion Facturada ")
            Me.Close()
        ElseIf rst(0) = "5" Or rst(0) = "2" Or rst(0) = "3" Then

            'Si el Cliente tiene Cartera Vencida Para Autorizacion
            If rst(0) = "2" AndAlso MsgBox("¿Deseas enviar una nueva solicitud de autorizacion para el pedido" & lblPedido.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud por Cartera Vencida") = MsgBoxResult.No Then
                ' Status "2" shows this question and, when answered No, returns without opening
                ' the request form.

                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf rst(0) = "3" Then
                Me.Cursor = Cursors.Default
                Exit Sub
            Else

                ' Fills the default instance of FrmCliSolicitaAutorizacion with the loaded client,
                ' branch, total and order number, an empty document, table "FACTURAS", department
                ' "COBRANZA" and the current time as "dd/MM/yyyy HH:mm:ss".
                FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "CARTERA_VENCIDA"
                FrmCliSolicitaAutorizacion.txtDocumento.Text = ""
                FrmCliSolicitaAutorizacion.txtId_Cliente.Text = lblID_Cliente.Text
                FrmCliSolicitaAutorizacion.TxtCliente.Text = lblNombre.Text
                FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = lblSucursal.Text
                FrmCliSolicitaAutorizacion.txtTotal.Text = lblTotal.Text
                FrmCliSolicitaAutorizacion.txtTabla.Text = "FACTURAS"
                FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "COBRANZA"
                FrmCliSolicitaAutorizacion.txtMovimiento.Text = lblPedido.Text.Trim
                FrmCliSolicitaAutorizacion.txtConcepto.Text = lblConcepto.Text
                FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                FrmCliSolicitaAutorizacion.BackColor = System.Drawing.Color.Maroon
                FrmCliSolicitaAutorizacion.Opacity = 0.9
                FrmCliSolicitaAutorizacion.ShowDialog()

                ' Closes this form once the modal request returns, whatever the dialog's result.
                Me.Close()
            End If

        Else
            ' Any status other than "0", "2", "3" or "5" ends here and leaves the form open.
            MsgBox("Ha ocurrido un error al intentar Facturar el Pedido de Venta :" & lblPedido.Text.Trim, MsgBoxStyle.Exclamation, "Operacion Cancelada ")
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same validation, confirmation and status handling as invoicing, but the confirmation is done
    ''' here rather than in a separate method.
    ''' </summary>
    Private Sub btnRemisionar_Click(sender As Object, e As EventArgs) Handles btnRemisionar.Click
        Dim rst As String()
        Dim resp As Integer

        If Len(Trim(lblPedido.Text)) <= 0 Then
            MsgBox("El Pedido no  es Valido", MsgBoxStyle.Information, "Actualizar Estatus Documento de Venta")
            Exit Sub
        End If

        resp = MsgBox("¿Deseas Remisionar el Pedido " & lblPedido.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Generar Remision")

        If resp = vbNo Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Glb_cnnServer.Dispose()

        ' Always calls the intercompany remission function, regardless of chk_InterCia.
        rst = CLI_SP_GeneraRemision_InterCia(lblPedido.Text.Trim)

        If rst(0) = "0" Then
            MsgBox("Se ha generado la Remision " & rst(1) & " satisfactoriamente ", MsgBoxStyle.Information, "Cotizacion Remisionada ")
            Me.Close()
        ElseIf rst(0) = "5" Or rst(0) = "2" Or rst(0) = "3" Then
            'Si el Cliente tiene Cartera Vencida Para Autorizacion
            If rst(0) = "2" AndAlso MsgBox("¿Deseas enviar una nueva solicitud de autorizacion para el pedido" & lblPedido.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud por Cartera Vencida") = MsgBoxResult.No Then

                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf rst(0) = "3" Then
                Me.Cursor = Cursors.Default
                Exit Sub
            Else

                ' The authorization request gets the same values as the invoice path, including
                ' table "FACTURAS".
                FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "CARTERA_VENCIDA"
                FrmCliSolicitaAutorizacion.txtDocumento.Text = ""
                FrmCliSolicitaAutorizacion.txtId_Cliente.Text = lblID_Cliente.Text
                FrmCliSolicitaAutorizacion.TxtCliente.Text = lblNombre.Text
                FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = lblSucursal.Text
                FrmCliSolicitaAutorizacion.txtTotal.Text = lblTotal.Text
                FrmCliSolicitaAutorizacion.txtTabla.Text = "FACTURAS"
                FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "COBRANZA"
                FrmCliSolicitaAutorizacion.txtMovimiento.Text = lblPedido.Text.Trim
                FrmCliSolicitaAutorizacion.txtConcepto.Text = lblConcepto.Text
                FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                FrmCliSolicitaAutorizacion.BackColor = System.Drawing.Color.Maroon
                FrmCliSolicitaAutorizacion.Opacity = 0.9
                FrmCliSolicitaAutorizacion.ShowDialog()

                Me.Close()
            End If
        Else
            MsgBox("Ha ocurrido un error al intentar Remisionar el Pedido de Venta :" & lblPedido.Text.Trim, MsgBoxStyle.Exclamation, "Operacion Cancelada ")
        End If

        Me.Cursor = Cursors.Default

    End Sub


    Private Sub GridArtiConExistencia_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridArtiConExistencia.CellContentClick

    End Sub

    ''' <summary>
    ''' Acts only on body cells of the column named ColDisponible (trimmed, case-insensitive). It
    ''' opens a new modal frmArticulosFincados with the row's article, stock company and description
    ''' plus the form's branch, table "FACTURASDET" and order number.
    ''' </summary>
    Private Sub GridArtiConExistencia_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridArtiConExistencia.CellDoubleClick
        'Mostrar Documentos Fincados

        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso (GridArtiConExistencia.Rows.Count > 0 And UCase(GridArtiConExistencia.Columns(e.ColumnIndex).Name.Trim) = "COLDISPONIBLE") Then
            Dim NewFrm As New frmArticulosFincados

            NewFrm.TxtArticulo.Text = GridArtiConExistencia.Rows(e.RowIndex).Cells("ColArticulo").Value
            NewFrm.txtEmpresaExistencia.Text = GridArtiConExistencia.Rows(e.RowIndex).Cells("ColEmpresaExistencia").Value

            NewFrm.txt_Id_Sucursal.Text = lblSucursal.Text
            NewFrm.txtTabla.Text = "FACTURASDET"
            NewFrm.txtMovimiento.Text = lblPedido.Text
            NewFrm.txtNombreArticulo.Text = GridArtiConExistencia.Rows(e.RowIndex).Cells("ColDescripcion").Value
            NewFrm.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Dark blue with white text when checked, beige with black otherwise; the only call shown is
    ''' from CargarPedido after the header is loaded.
    ''' </summary>
    Sub RemarcarCheck()
        If chkfacturaUnica.Checked = True Then
            chkfacturaUnica.BackColor = Color.DarkBlue
            chkfacturaUnica.ForeColor = Color.White
        Else
            chkfacturaUnica.BackColor = Color.Beige
            chkfacturaUnica.ForeColor = Color.Black
        End If
    End Sub

    Private Sub chkfacturaUnica_Click(sender As Object, e As EventArgs) Handles chkfacturaUnica.Click
        chkfacturaUnica.Checked = Not chkfacturaUnica.Checked
    End Sub
End Class
