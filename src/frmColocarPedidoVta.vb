''' <summary>
''' Shows one sales order, identified by lblPedido, and lets the user place it. On Load,
''' FormateaGrid styles the two detail grids and then CargarPedido fills the header labels and binds
''' the stocked and unstocked item tables. lblPedido and chk_InterCia must therefore be set before
''' the form loads. The CellPainting handlers color quantity cells from values they first copy into
''' the shared fields Pedida, Disponible, EnTransito and Apartado; the click handlers reuse those
''' same fields, so no handler may rely on values left by another. Clicking, double-clicking or
''' placing the order calls out to other dialogs or to a stored-procedure wrapper; after an
''' in-transit assignment the order is reloaded.
''' </summary>
Public Class frmColocarPedidoVta


    ''' <summary>
    ''' Replaced by reference in CargarPedido, so it ends up being whatever table the data call
    ''' returns, not this empty instance.
    ''' </summary>
    Dim dtDetallePedidoVtaCE As New DataTable("DetallePedidoVtaCE")
    Dim dtDetallePedidoVtaSE As New DataTable("DetallePedidoVtaSE")
    ''' <summary>
    ''' Scratch values for one grid row, overwritten by every cell paint and by the in-transit click
    ''' handler; they hold no state between events.
    ''' </summary>
    Dim Articulo As String = ""
    Dim Descripcion As String = ""
    Dim Pedida As Decimal = 0
    Dim Disponible As Decimal = 0
    Dim EnTransito As Decimal = 0
    Dim Apartado As Decimal = 0
    Private Sub frmColocarPedidoVta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormateaGrid()
        CargarPedido()
    End Sub

    Private Sub FormateaGrid()

        ' Quantity columns are right-aligned; the ETA columns of the second grid are centered
        ' below.
        GridArtiConExistencia.Columns("ColPedida").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiConExistencia.Columns("ColExistencia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiConExistencia.Columns("ColDisponible").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiConExistencia.Columns("ColEnTransito").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiConExistencia.Columns("ColApartada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        GridArtiSinExistencia.Columns("ColPedida2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiSinExistencia.Columns("ColExistencia2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiSinExistencia.Columns("ColDisponible2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiSinExistencia.Columns("ColEnTransito2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiSinExistencia.Columns("ColApartada2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiSinExistencia.Columns("Col_ETA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridArtiSinExistencia.Columns("Col_DiasETA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' This column format is superseded for non-null values by the CellFormatting handler added
        ' at the end of this method.
        GridArtiSinExistencia.Columns("Col_ETA").DefaultCellStyle.Format = "dd MMMM yyyy"

        ' For the two sales modules every stock column is hidden, leaving only the ordered
        ' quantity. For any module not named in either test, visibility stays as the designer set
        ' it.
        If UCase(Glb_Modulo) = "ENETVENTAS" Or UCase(Glb_Modulo) = "ENETPRUEBAS" Then
            GridArtiConExistencia.Columns("ColExistencia").Visible = False
            GridArtiConExistencia.Columns("ColDisponible").Visible = False
            GridArtiConExistencia.Columns("ColEnTransito").Visible = False
            GridArtiConExistencia.Columns("ColApartada").Visible = False
            GridArtiSinExistencia.Columns("ColExistencia2").Visible = False
            GridArtiSinExistencia.Columns("ColDisponible2").Visible = False
            GridArtiSinExistencia.Columns("ColEnTransito2").Visible = False
            GridArtiSinExistencia.Columns("ColApartada2").Visible = False


        End If

        ' These modules see existence and available stock in the stocked grid, but the unstocked
        ' grid still hides all its stock columns.
        If UCase(Glb_Modulo) = "TORREVIO" Or UCase(Glb_Modulo) = "ENETPUNTOVENTA" Then
            GridArtiConExistencia.Columns("ColExistencia").Visible = True
            GridArtiConExistencia.Columns("ColDisponible").Visible = True
            GridArtiConExistencia.Columns("ColEnTransito").Visible = False
            GridArtiConExistencia.Columns("ColApartada").Visible = False
            GridArtiSinExistencia.Columns("ColExistencia2").Visible = False
            GridArtiSinExistencia.Columns("ColDisponible2").Visible = False
            GridArtiSinExistencia.Columns("ColEnTransito2").Visible = False
            GridArtiSinExistencia.Columns("ColApartada2").Visible = False

        End If

        GridArtiSinExistencia.Columns("Col_ETA").Visible = True
        GridArtiSinExistencia.Columns("Col_DiasETA").Visible = True

        ' Registered once, because FormateaGrid runs only from Load; calling it again would attach
        ' a second handler.
        AddHandler GridArtiSinExistencia.CellFormatting, Sub(sender, e)
                                                             ' Null and DBNull values are left for the grid to
                                                             ' render unchanged. Any other value is shown as the
                                                             ' day, abbreviated month and year, in upper case.
                                                             If e.ColumnIndex = GridArtiSinExistencia.Columns("Col_ETA").Index AndAlso e.Value IsNot Nothing AndAlso Not IsDBNull(e.Value) Then
                                                                 Dim etaValue As Date = CDate(e.Value)
                                                                 e.Value = etaValue.ToString("dd MMM yyyy").ToUpper()
                                                             End If
                                                         End Sub

    End Sub
    ''' <summary>
    ''' Builds the column schema for both tables. The unstocked table also carries ETA and DiasETA.
    ''' Adding a column whose name already exists throws, so this can run at most once per table
    ''' instance.
    ''' </summary>
    Public Sub CrearDtDetalleArticulos()

        dtDetallePedidoVtaCE.Columns.Add("Movimiento", GetType(System.String))
        dtDetallePedidoVtaCE.Columns.Add("EmpresaExistencia", GetType(System.String))
        dtDetallePedidoVtaCE.Columns.Add("Renglon", GetType(System.String))
        dtDetallePedidoVtaCE.Columns.Add("Articulo", GetType(System.String))
        dtDetallePedidoVtaCE.Columns.Add("Descripcion", GetType(System.String))
        dtDetallePedidoVtaCE.Columns.Add("UnidadVta", GetType(System.String))
        dtDetallePedidoVtaCE.Columns.Add("Pedida", GetType(System.Decimal))
        dtDetallePedidoVtaCE.Columns.Add("Existencia", GetType(System.Decimal))
        dtDetallePedidoVtaCE.Columns.Add("Disponible", GetType(System.Decimal))
        dtDetallePedidoVtaCE.Columns.Add("EnTransito", GetType(System.Decimal))
        dtDetallePedidoVtaCE.Columns.Add("Apartada", GetType(System.Decimal))

        dtDetallePedidoVtaSE.Columns.Add("Movimiento", GetType(System.String))
        dtDetallePedidoVtaSE.Columns.Add("EmpresaExistencia", GetType(System.String))
        dtDetallePedidoVtaSE.Columns.Add("Renglon", GetType(System.String))
        dtDetallePedidoVtaSE.Columns.Add("Articulo", GetType(System.String))
        dtDetallePedidoVtaSE.Columns.Add("Descripcion", GetType(System.String))
        dtDetallePedidoVtaSE.Columns.Add("UnidadVta", GetType(System.String))
        dtDetallePedidoVtaSE.Columns.Add("Existencia", GetType(System.Decimal))
        dtDetallePedidoVtaSE.Columns.Add("Pedida", GetType(System.Decimal))
        dtDetallePedidoVtaSE.Columns.Add("Disponible", GetType(System.Decimal))
        dtDetallePedidoVtaSE.Columns.Add("EnTransito", GetType(System.Decimal))
        dtDetallePedidoVtaSE.Columns.Add("Apartada", GetType(System.Decimal))
        dtDetallePedidoVtaSE.Columns.Add("ETA", GetType(System.DateTime))
        dtDetallePedidoVtaSE.Columns.Add("DiasETA", GetType(System.Int32))


    End Sub

    Public Sub CargarPedido()
        Dim ds As DataSet
        ' The inter-company flag chooses which stored-procedure wrapper supplies the DataSet. Both
        ' return the same table layout: table 0 is the header, table 1 the stocked lines, and an
        ' optional table 2 the unstocked lines.
        If chk_InterCia.Checked Then
            ds = CLI_SP_TraerInfoPedidoVtaInterCia(lblPedido.Text)
        Else
            ds = CLI_SP_TraerInfoPedidoVta(lblPedido.Text)
        End If

        ' Each header row overwrites the labels, so if several rows come back the last one wins.
        ' With zero rows the labels keep their previous values.
        For Each dr As DataRow In ds.Tables(0).Rows
            lblID_Cliente.Text = dr("Id_Cliente")
            lblNombre.Text = dr("Nombre")
            lblVendedor.Text = dr("Vendedor")
            lblConcepto.Text = dr("Concepto")
            lblOC.Text = dr("OC")
            lblObservaciones.Text = dr("Observaciones")
            lblSucursal.Text = dr("Sucursal")
            lblTipoVenta.Text = dr("TipoVenta")
            lblFormaPago.Text = dr("FormaPago")
            lblMetodoPago.Text = dr("MetodoPago")
            lblUsoCFDI.Text = dr("UsoCFDI")
            lblMoneda.Text = dr("Moneda")
            lblTC.Text = dr("TC")
            lblArtRen.Text = dr("RenArt")
            lblSubtotal.Text = dr("Subtotal")
            lblImpuestos.Text = dr("Impuestos")
            lblRetenciones.Text = dr("Retenciones")
            lblDescuento.Text = dr("Descto")
            lblTotal.Text = dr("Total")
            ' Setting Checked raises CheckedChanged only when the value actually changes, which
            ' restyles the check through RemarcarCheck.
            chkfacturaUnica.Checked = dr("facturaUnica")
            lblFecha.Text = Pub_Muestra_Fecha(dr("Fecha"), 0)
            lblVence.Text = Pub_Muestra_Fecha(dr("FechaVence"), 0)
        Next
        ' Clearing empties the tables currently bound to the grids before the references are
        ' replaced.
        dtDetallePedidoVtaCE.Rows.Clear()
        dtDetallePedidoVtaSE.Rows.Clear()

        dtDetallePedidoVtaCE = ds.Tables(1)
        ' When only two tables come back, dtDetallePedidoVtaSE keeps its previous, now empty,
        ' table, so the unstocked grid shows no rows.
        If ds.Tables.Count > 2 Then
            dtDetallePedidoVtaSE = ds.Tables(2)
        End If


        GridArtiConExistencia.DataSource = dtDetallePedidoVtaCE
        GridArtiSinExistencia.DataSource = dtDetallePedidoVtaSE
    End Sub

    Private Sub cmdRegresar_Click(sender As Object, e As EventArgs) Handles cmdRegresar.Click
        Me.Close()
    End Sub

    Private Sub GridArtiConExistencia_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles GridArtiConExistencia.CellPainting
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then


            ' Reads the whole row on every cell paint, so all four colors in the row are decided
            ' from the same values.
            Pedida = Convert.ToDecimal(GridArtiConExistencia.Rows(e.RowIndex).Cells("ColPedida").Value)
            Disponible = Convert.ToDecimal(GridArtiConExistencia.Rows(e.RowIndex).Cells("ColDisponible").Value)
            EnTransito = Convert.ToDecimal(GridArtiConExistencia.Rows(e.RowIndex).Cells("ColEnTransito").Value)
            Apartado = Convert.ToDecimal(GridArtiConExistencia.Rows(e.RowIndex).Cells("ColApartada").Value)


            ' Available is green when available plus reserved covers the ordered amount. For
            ' example, 6 available + 4 reserved against 10 ordered is green, and 6 + 3 against 10
            ' is pink. Reserved is highlighted only when it is above zero.
            Dim cellColors As New Dictionary(Of String, Color) From {
        {"ColPedida", Color.LightYellow},
        {"ColEnTransito", System.Drawing.Color.Plum},
        {"ColApartada", If(Apartado > 0, Color.LemonChiffon, Color.White)},
        {"ColDisponible", If(Disponible + Apartado >= Pedida, Color.LightGreen, Color.LightPink)}
    }


            ' Only the four mapped columns are custom-painted; all other columns keep default
            ' painting.
            If cellColors.ContainsKey(GridArtiConExistencia.Columns(e.ColumnIndex).Name) Then

                ' Background, fill and content are drawn in that order so the text stays on top of
                ' the color. Handled stops the grid from repainting the cell over them.
                e.PaintBackground(e.ClipBounds, True)

                Using backBrush As New SolidBrush(cellColors(GridArtiConExistencia.Columns(e.ColumnIndex).Name))
                    e.Graphics.FillRectangle(backBrush, e.CellBounds)
                End Using

                e.PaintContent(e.ClipBounds)
                e.Handled = True
            End If

            ' A 2-pixel navy outline marks selected cells, since the custom fill covers the grid's
            ' own selection highlight.
            If GridArtiConExistencia.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected Then
                Using selectionPen As New Pen(Color.Navy, 2) ' Borde de 2 píxeles de grosor
                    e.Graphics.DrawRectangle(selectionPen, e.CellBounds)
                End Using
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same coloring rules as the stocked grid, applied to this grid's columns, which carry a "2"
    ''' suffix.
    ''' </summary>
    Private Sub GridArtiSinExistencia_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles GridArtiSinExistencia.CellPainting
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then


            Pedida = Convert.ToDecimal(GridArtiSinExistencia.Rows(e.RowIndex).Cells("ColPedida2").Value)
            Disponible = Convert.ToDecimal(GridArtiSinExistencia.Rows(e.RowIndex).Cells("ColDisponible2").Value)
            EnTransito = Convert.ToDecimal(GridArtiSinExistencia.Rows(e.RowIndex).Cells("ColEnTransito2").Value)
            Apartado = Convert.ToDecimal(GridArtiSinExistencia.Rows(e.RowIndex).Cells("ColApartada2").Value)


            Dim cellColors As New Dictionary(Of String, Color) From {
        {"ColPedida2", Color.LightYellow},
        {"ColEnTransito2", System.Drawing.Color.Plum},
        {"ColApartada2", If(Apartado > 0, Color.LemonChiffon, Color.White)},
        {"ColDisponible2", If(Disponible + Apartado >= Pedida, Color.LightGreen, Color.LightPink)}
    }


            If cellColors.ContainsKey(GridArtiSinExistencia.Columns(e.ColumnIndex).Name) Then

                e.PaintBackground(e.ClipBounds, True)

                Using backBrush As New SolidBrush(cellColors(GridArtiSinExistencia.Columns(e.ColumnIndex).Name))
                    e.Graphics.FillRectangle(backBrush, e.CellBounds)
                End Using

                e.PaintContent(e.ClipBounds)
                e.Handled = True
            End If

            If GridArtiSinExistencia.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected Then
                Using selectionPen As New Pen(Color.Navy, 2) ' Borde de 2 píxeles de grosor
                    e.Graphics.DrawRectangle(selectionPen, e.CellBounds)
                End Using
            End If
        End If
    End Sub

    Private Sub btnColocar_Click(sender As Object, e As EventArgs) Handles btnColocar.Click

        ' An empty or blank order number stops before any confirmation or database call.
        If Len(Trim(lblPedido.Text)) <= 0 Then
            MsgBox("El Pedido no  es Valido", vbInformation, "Actualizar Estatus Documento de Venta")
            Exit Sub
        End If

        ' Placing the order is irreversible, so an explicit Yes is required.
        If MsgBox("¿Deseas colocar el Pedido de Venta " & lblPedido.Text & "?" & vbCrLf & vbCrLf & "Una vez 'COLOCADO' no sera posible modificar la informacion", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Actualizar estatus Pedido Venta") = vbYes Then
            ''resultado[estatus-error, depto, mensaje]
            Dim resultado As String() = CLI_SP_ColocarPedidoVta(lblPedido.Text, IIf(chkfacturaUnica.Checked = True, 1, 0))

            ' Element 0 is "0" on success. On failure element 1 holds the text shown to the user.
            ' On success a non-blank element 2 is shown as the new back-order document.
            If resultado(0) = "0" Then
                MsgBox("Pedido de Venta Colocado satisfactoriamente ", vbInformation, "Actualizar Estatus Documento de Venta")
                If Len(Trim(resultado(2))) > 0 Then
                    Dim Mensaje As New frmCliMostrarMsg()
                    Mensaje.lbl_Titulo.Text = "Nuevo Pedido Venta en BackOrder "
                    Mensaje.lblSubTitulo.Text = resultado(2)
                    Mensaje.lbl_Nota.Text = "Se ha generado un nuevo Pedido de Venta en BackOrder para los artículos sin existencia." & vbCrLf & vbCrLf & "Podrás darle seguimiento con el depto. Operaciones."
                    Mensaje.ShowDialog()
                End If
                ' The form closes only on success. On failure it stays open so the user can read
                ' the message and retry.
                Me.Close()
            Else
                MsgBox(resultado(1), vbExclamation, "Actualizar Estatus Documento de Venta")
            End If
        End If


    End Sub

    ''' <summary>
    ''' Only clicks on the in-transit column of the unstocked grid open the assignment dialog.
    ''' </summary>
    Private Sub GridArtiSinExistencia_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridArtiSinExistencia.CellContentClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        If GridArtiSinExistencia.Columns(e.ColumnIndex).Name = "ColEnTransito2" And GridArtiSinExistencia.Rows.Count >= 1 Then
            Articulo = Trim(GridArtiSinExistencia.Rows(e.RowIndex).Cells("ColArticulo2").Value)
            Descripcion = Trim(GridArtiSinExistencia.Rows(e.RowIndex).Cells("ColDescripcion2").Value)
            Pedida = Convert.ToDecimal(GridArtiSinExistencia.Rows(e.RowIndex).Cells("ColPedida2").Value)
            Disponible = Convert.ToDecimal(GridArtiSinExistencia.Rows(e.RowIndex).Cells("ColDisponible2").Value)
            EnTransito = Convert.ToDecimal(GridArtiSinExistencia.Rows(e.RowIndex).Cells("ColEnTransito2").Value)
            Apartado = Convert.ToDecimal(GridArtiSinExistencia.Rows(e.RowIndex).Cells("ColApartada2").Value)

            ' Nothing happens when the order is already covered. For example, 5 ordered against 8
            ' available and 2 in transit gives 5 <= 6, so the handler exits silently.
            If Convert.ToDouble(Pedida) <= Convert.ToDouble(Disponible) - Convert.ToDouble(EnTransito) Then Exit Sub

            ' With nothing in transit the user is told so, and no dialog opens.
            If String.IsNullOrWhiteSpace(EnTransito) = True Or EnTransito = 0 Then

                MsgBox("No hay pedidos  en tránsito para el  artículo " & vbCrLf & vbCrLf & Articulo & " - " & Descripcion, vbOKOnly, "Asignar Pedidos en Transito")
                Exit Sub
            End If

            ' Opened in CAPTURA mode, prefilled from this order and the clicked row.
            Dim PedidosTransito As New frm_AplicaArtTransito()
            PedidosTransito.txtSucursal.Text = lblSucursal.Text
            PedidosTransito.txtPedido.Text = lblPedido.Text
            PedidosTransito.txtOpcion.Text = "CAPTURA"
            PedidosTransito.txtNombreCliente.Text = lblID_Cliente.Text & " " & lblNombre.Text
            PedidosTransito.txtArticulo.Text = Articulo
            PedidosTransito.txtDescripcion.Text = Descripcion
            PedidosTransito.txtSolicitada.Text = Pedida
            PedidosTransito.txtDisponible.Text = Disponible
            PedidosTransito.txtTransito.Text = EnTransito
            ' The amount still to cover is ordered minus available, e.g. 10 - 4 = 6, without
            ' taking the in-transit quantity into account.
            PedidosTransito.txtPorCubrir.Text = Pedida - Disponible

            PedidosTransito.ShowDialog()
            PedidosTransito.Dispose()
            ' The order is reloaded after the modal dialog closes, so both grids and the header
            ' show any assignment it made.
            CargarPedido()
        End If

    End Sub

    Private Sub GridArtiSinExistencia_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridArtiSinExistencia.CellDoubleClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        ' Only double-clicks on the available column of the unstocked grid open the
        ' committed-articles view.
        If GridArtiSinExistencia.Rows.Count > 0 And GridArtiSinExistencia.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COLDISPONIBLE2" Then

            ' The default form instance is filled with the row's article, stock company and
            ' description, plus this order and branch, with FACTURASDET as the source table, then
            ' shown modally.
            frmArticulosFincados.TxtArticulo.Text = GridArtiSinExistencia.Rows(e.RowIndex).Cells("ColArticulo2").Value
            frmArticulosFincados.txtEmpresaExistencia.Text = GridArtiSinExistencia.Rows(e.RowIndex).Cells("ColEmpresaExistencia2").Value
            frmArticulosFincados.txt_Id_Sucursal.Text = lblSucursal.Text
            frmArticulosFincados.txtTabla.Text = "FACTURASDET"
            frmArticulosFincados.txtMovimiento.Text = lblPedido.Text
            frmArticulosFincados.txtNombreArticulo.Text = GridArtiSinExistencia.Rows(e.RowIndex).Cells("ColDescripcion2").Value
            frmArticulosFincados.ShowDialog()

        End If

    End Sub

    Private Sub FrameActividades_Enter(sender As Object, e As EventArgs) Handles FrameActividades.Enter

    End Sub

    ''' <summary>
    ''' Makes the single-invoice option stand out: white on dark blue when checked, black on beige
    ''' when not.
    ''' </summary>
    Public Sub RemarcarCheck()
        If chkfacturaUnica.Checked = True Then
            chkfacturaUnica.BackColor = Color.DarkBlue
            chkfacturaUnica.ForeColor = Color.White
        Else
            chkfacturaUnica.BackColor = Color.Beige
            chkfacturaUnica.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Runs both on user clicks and when CargarPedido loads the flag, so the colors follow the
    ''' loaded value.
    ''' </summary>
    Private Sub chkfacturaUnica_CheckedChanged(sender As Object, e As EventArgs) Handles chkfacturaUnica.CheckedChanged
        RemarcarCheck()
    End Sub
End Class
