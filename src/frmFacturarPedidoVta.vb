' Shows one sales order (pedido) loaded through the Conexiones helpers and lets the user turn it
' into an invoice or a remission. On load the grid is formatted and an empty detail table is
' built. CargarPedido then fills the header labels from the first result table and binds the grid
' to the second. The Facturar button validates the order first, then invoices it, places a
' backorder split, or reports a stock problem; Remisionar skips validation and generates directly.
' Both generation paths share the same status-code handling, where "2" and "5" can open the
' overdue-debt authorisation form. lblPedido.Text must already hold the order id when the form
' loads, because every helper call reads it.
Imports System.Data
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Math

''' <summary>
''' The form reads chk_InterCia but never sets it, and that check box switches loading and invoicing
''' to the inter-company helpers; the fields below hold the detail table and the quantities of the
''' row currently being painted.
''' </summary>
Public Class frmFacturarPedidoVta
    ''' <summary>
    ''' CargarPedido replaces this with the order's detail table and binds the grid to it, so the
    ''' columns built in CrearDtDetalleArticulos don't last past the load.
    ''' </summary>
    Dim dtDetallePedidoVtaCE As New DataTable("DetallePedidoVtaCE")
    Dim dtDetallePedidoVtaSE As New DataTable("DetallePedidoVtaSE")
    Dim Articulo As String = ""
    Dim Descripcion As String = ""
    ''' <summary>
    ''' CellPainting shares these with nothing else; they are overwritten for every painted cell and
    ''' hold only the values of the row being painted at that moment.
    ''' </summary>
    Dim Pedida As Decimal = 0
    Dim Disponible As Decimal = 0
    Dim EnTransito As Decimal = 0
    Dim Apartado As Decimal = 0

    ''' <summary>
    ''' FormateaGrid addresses grid columns by name and attaches the ETA formatter before
    ''' CargarPedido binds any data, so the first paint already uses the custom formatting.
    ''' </summary>
    Private Sub frmFacturarPedidoVta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormateaGrid()
        CrearDtDetalleArticulos()
        CargarPedido()
    End Sub

    ''' <summary>
    ''' Sets alignment and visibility of the detail grid columns and attaches the ETA formatter;
    ''' each call adds another CellFormatting handler, so it runs once, from Load.
    ''' </summary>
    Private Sub FormateaGrid()
        GridArtiConExistencia.Columns("ColExistencia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiConExistencia.Columns("ColPedida").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiConExistencia.Columns("ColDisponible").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiConExistencia.Columns("ColEnTransito").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArtiConExistencia.Columns("ColApartada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        GridArtiConExistencia.Columns("Col_ETA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridArtiConExistencia.Columns("Col_DiasETA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' For display, the CellFormatting handler below replaces this long-month format by writing
        ' an upper-cased abbreviated month.
        GridArtiConExistencia.Columns("Col_ETA").DefaultCellStyle.Format = "dd MMMM yyyy"


        ' The module name is compared upper-cased, so any casing of Glb_Modulo matches; for these
        ' two modules stock on hand and available are shown, while in-transit and reserved stay
        ' hidden.
        If UCase(Glb_Modulo) = "TORREVIO" Or UCase(Glb_Modulo) = "ENETPUNTOVENTA" Then
            GridArtiConExistencia.Columns("ColExistencia").Visible = True
            GridArtiConExistencia.Columns("ColDisponible").Visible = True
            GridArtiConExistencia.Columns("ColEnTransito").Visible = False
            GridArtiConExistencia.Columns("ColApartada").Visible = False
        End If

        ' These modules hide all four stock columns; a module named in neither block keeps
        ' whatever visibility the columns already had.
        If UCase(Glb_Modulo) = "ENETVENTAS" Or UCase(Glb_Modulo) = "ENETPRUEBAS" Then
            GridArtiConExistencia.Columns("ColExistencia").Visible = False
            GridArtiConExistencia.Columns("ColDisponible").Visible = False
            GridArtiConExistencia.Columns("ColEnTransito").Visible = False
            GridArtiConExistencia.Columns("ColApartada").Visible = False
        End If

        GridArtiConExistencia.Columns("Col_ETA").Visible = True
        GridArtiConExistencia.Columns("Col_DiasETA").Visible = True

        ' Only the ETA column is rewritten; Nothing and DBNull values are skipped, so an empty ETA
        ' stays blank instead of reaching CDate.
        AddHandler GridArtiConExistencia.CellFormatting, Sub(sender, e)
                                                             If e.ColumnIndex = GridArtiConExistencia.Columns("Col_ETA").Index AndAlso Not e.Value Is Nothing AndAlso Not IsDBNull(e.Value) Then
                                                                 Dim valor As Date = CDate(e.Value)

                                                                 e.Value = valor.ToString("dd MMM yyyy").ToUpper

                                                             End If

                                                         End Sub

    End Sub

    ''' <summary>
    ''' Builds an empty detail table with the expected column names and types; CargarPedido clears
    ''' it and then swaps in the helper's table, so this schema exists only until the load finishes.
    ''' </summary>
    Sub CrearDtDetalleArticulos()

        dtDetallePedidoVtaCE = New DataTable("DetallePedidoVtaCE")

        dtDetallePedidoVtaCE.Columns.Add("Movimiento", GetType(String))
        dtDetallePedidoVtaCE.Columns.Add("EmpresaExistencia", GetType(String))
        dtDetallePedidoVtaCE.Columns.Add("Renglon", GetType(String))
        dtDetallePedidoVtaCE.Columns.Add("Articulo", GetType(String))
        dtDetallePedidoVtaCE.Columns.Add("Descripcion", GetType(String))
        dtDetallePedidoVtaCE.Columns.Add("UnidadVta", GetType(String))
        dtDetallePedidoVtaCE.Columns.Add("Pedida", GetType(Decimal))
        dtDetallePedidoVtaCE.Columns.Add("Existencia", GetType(Decimal))
        dtDetallePedidoVtaCE.Columns.Add("Disponible", GetType(Decimal))
        dtDetallePedidoVtaCE.Columns.Add("EnTransito", GetType(Decimal))
        dtDetallePedidoVtaCE.Columns.Add("Apartada", GetType(Decimal))
        dtDetallePedidoVtaCE.Columns.Add("ETA", GetType(Date))
        dtDetallePedidoVtaCE.Columns.Add("DiasETA", GetType(Integer))

    End Sub

    ''' <summary>
    ''' Loads the order named by lblPedido.Text, through the inter-company helper when chk_InterCia
    ''' is checked; table 0 feeds the header labels and table 1 the detail grid.
    ''' </summary>
    Sub CargarPedido()

        Dim dtsDetalle As DataSet

        If chk_InterCia.Checked Then
            dtsDetalle = Conexiones.CLI_SP_TraerInfoPedidoVtaInterCia(lblPedido.Text)
        Else
            dtsDetalle = Conexiones.CLI_SP_TraerInfoPedidoVta(lblPedido.Text)
        End If

        ' Each header row overwrites every label, so if table 0 returns several rows the last one
        ' is what the form shows; with no rows the labels keep their previous text.
        For Each PedVtaRow As DataRow In dtsDetalle.Tables(0).Rows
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
            ' The facturaUnica value is converted to Boolean here; later, when a backorder is
            ' placed, it is sent back as 1 or 0.
            chkfacturaUnica.Checked = PedVtaRow("facturaUnica")
            lblFecha.Text = Conexiones.Pub_Muestra_Fecha(CDate(PedVtaRow("Fecha")), 0)
            lblVence.Text = Conexiones.Pub_Muestra_Fecha(CDate(PedVtaRow("FechaVence")), 0)
        Next
        ' Colors the check box from the value just loaded.
        RemarcarCheck()

        ' The rows are cleared on the old table before the reference is replaced, so the grid ends
        ' up bound to dtsDetalle.Tables(1) itself.
        dtDetallePedidoVtaCE.Rows.Clear()
        dtDetallePedidoVtaCE = dtsDetalle.Tables(1)

        GridArtiConExistencia.DataSource = dtDetallePedidoVtaCE

    End Sub


    Private Sub cmdRegresar_Click(sender As Object, e As EventArgs) Handles cmdRegresar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Custom paint for the quantity columns. For every cell the row's four quantities are read
    ''' again into the shared fields and the color map is rebuilt, so each color matches the values
    ''' of the row being drawn.
    ''' </summary>
    Private Sub GridArtiConExistencia_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles GridArtiConExistencia.CellPainting
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            ' Convert.ToDecimal turns Nothing into 0, so a missing quantity counts as zero in the
            ' comparisons below.
            Pedida = Convert.ToDecimal(GridArtiConExistencia.Rows(e.RowIndex).Cells("ColPedida").Value)
            Disponible = Convert.ToDecimal(GridArtiConExistencia.Rows(e.RowIndex).Cells("ColDisponible").Value)
            EnTransito = Convert.ToDecimal(GridArtiConExistencia.Rows(e.RowIndex).Cells("ColEnTransito").Value)
            Apartado = Convert.ToDecimal(GridArtiConExistencia.Rows(e.RowIndex).Cells("ColApartada").Value)

            ' Available is green when available plus reserved covers the ordered amount: ordered
            ' 10, available 6 and reserved 4 give 10 >= 10, green; with reserved 3 the sum is 9 <
            ' 10, so pink. Reserved is highlighted only when it is above zero.
            Dim COLLECTION_COLOR_CELDA As New Dictionary(Of String, Color) From {
            {"ColPedida", Color.LightYellow},
            {"ColEnTransito", Color.Plum},
            {"ColApartada", If(Apartado > 0, Color.LemonChiffon, Color.White)},
            {"ColDisponible", If(Disponible + Apartado >= Pedida, Color.LightGreen, Color.LightPink)}
            }


            ' Comprueba si el nombre de la columna está en la lista de columnas personalizadas
            If COLLECTION_COLOR_CELDA.ContainsKey(GridArtiConExistencia.Columns(e.ColumnIndex).Name) Then

                ' Painting the standard background first, then the solid fill over CellBounds,
                ' then the content keeps the text on top of the custom color.
                e.PaintBackground(e.ClipBounds, True) '<---se debe poner asi pra controlar los colores.---

                ' Pinta la celda con el color personalizado
                Using myBrush As New SolidBrush(COLLECTION_COLOR_CELDA(GridArtiConExistencia.Columns(e.ColumnIndex).Name))
                    e.Graphics.FillRectangle(myBrush, e.CellBounds)
                End Using

                'Pinta los contenidos de la celda (por ejemplo, el texto).
                e.PaintContent(e.ClipBounds)
                ' Marks the cell as painted so the grid skips its default painting, which would
                ' otherwise cover the custom fill.
                e.Handled = True

            End If

            ' Controlar el color de selección de la celda
            If GridArtiConExistencia.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected Then
                ' The 2-pixel navy border is drawn after this handler's own fill, so it sits on
                ' top of it and marks selected cells.
                Using pen As New Pen(Color.Navy, 2)
                    e.Graphics.DrawRectangle(pen, e.CellBounds)
                End Using
            End If

        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, validates through CLI_SP_Validar_PedidoVta_a_Facturar, and branches
    ''' on the returned strings: index 0 is the call status, index 1 decides the stock case, and
    ''' index 2 is the text shown on failure.
    ''' </summary>
    Private Sub btnFacturar_Click(sender As Object, e As EventArgs) Handles btnFacturar.Click
        Dim myResponse As Integer

        ' A blank or whitespace-only order id stops here, before any helper call.
        If Len(Trim(lblPedido.Text)) <= 0 Then
            MsgBox("El Pedido no  es Valido", MsgBoxStyle.Information, "Actualizar Estatus Documento de Venta")
        Else
            myResponse = MsgBox("¿Deseas Facturar el Pedido " & lblPedido.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Generar Factura")
            If myResponse = vbNo Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            'Valida Pedido de Venta
            Dim Resultado() As String
            Resultado = Conexiones.CLI_SP_Validar_PedidoVta_a_Facturar(lblPedido.Text.Trim)


            ' On status "0", value "1" invoices directly, "3" offers to invoice the stock on hand
            ' and move the rest to a backorder, and any other value is reported as insufficient
            ' stock.
            If Resultado(0) = "0" Then

                If Resultado(1) = "1" Then
                    GeneraFactura()

                ElseIf Resultado(1) = "3" Then 'en el caso de que tenga producto sin existencia

                    Dim myResponse3 As Integer
                    myResponse3 = MsgBox("El Pedido de Venta aun tiene producto sin existencia " & vbNewLine &
                         " ---------------------------------------------------" & vbNewLine &
                         " Si deseas facturar el producto en Stock " & vbNewLine &
                         "el sistema generará un nuevo pedido de backorder. " & vbNewLine & vbNewLine &
                         " ¿Deseas continuar? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atencion!")

                    If myResponse3 = vbNo Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Else
                        ' The facturaUnica choice is passed as 1 or 0. Return status "0" is
                        ' success, "2" means not enough stock, and anything else is an error.
                        Dim respuesta() As String = Conexiones.CLI_SP_ColocarPedidoVta(lblPedido.Text, IIf(chkfacturaUnica.Checked, 1, 0)) ' se genera un nuevo pedido de venta en con la descripcion de backorder

                        If respuesta(0) = "0" Then 'si se genero pedido de venta 
                            MsgBox("Pedido de Venta Colocado satisfactoriamente ", MsgBoxStyle.Information, "Actualizar Estatus Documento de Venta")

                            ' Index 2 becomes the subtitle of the backorder notice; when it is
                            ' blank no notice is shown, and the form still closes.
                            If Len(Trim(respuesta(2))) > 0 Then
                                Dim frmBackOrder As New frmCliMostrarMsg
                                frmBackOrder.lbl_Titulo.Text = "Nuevo Pedido Venta en BackOrder "
                                frmBackOrder.lblSubTitulo.Text = respuesta(2)
                                frmBackOrder.lbl_Nota.Text = "Se ha generado un nuevo Pedido de Venta en BackOrder para los artículos sin existencia." & vbNewLine & vbNewLine &
                            "Podrás darle seguimiento con el depto. Operaciones."
                                frmBackOrder.ShowDialog()
                            End If

                            Me.Close()

                        ElseIf respuesta(0) = "2" Then 'no tiene existencia
                            MsgBox("No se Cuenta con el Stock suficiente no es posible colocar el Pedido de Venta ", MsgBoxStyle.Information, "Atencion!")
                        Else
                            MsgBox("Ha ocurrido un error al intentar colocar el Pedido de Venta :" & lblPedido.Text.Trim, MsgBoxStyle.Exclamation, "Operacion Cancelada ")
                        End If
                    End If

                Else
                    MsgBox("No se Cuenta con el Stock suficiente no es posible generar la Factura ", MsgBoxStyle.Information, "Atencion!")
                    Exit Sub
                End If

            Else

                ' This path reads Resultado(2), so the helper must return at least three elements
                ' whenever the status is not "0".
                MsgBox("Ha ocurrido un error al revisar el Pedido de Venta :" & lblPedido.Text.Trim & vbNewLine &
                                                                                                                       Resultado(2), MsgBoxStyle.Exclamation, "Operacion Cancelada ")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Creates the invoice for lblPedido.Text, through the inter-company helper when chk_InterCia
    ''' is checked, and reacts to index 0: "0" shows the invoice number from index 1 and closes, "3"
    ''' leaves silently, and "2" or "5" lead to the authorisation request.
    ''' </summary>
    Sub GeneraFactura()
        Dim RespuestaFactura() As String

        ' The shared Conexiones connection is disposed right before the invoice helper runs, in
        ' the same order as in btnRemisionar_Click.
        Conexiones.Glb_cnnServer.Dispose()


        If chk_InterCia.Checked Then
            RespuestaFactura = Conexiones.CLI_SP_GeneraFactura_InterCia(lblPedido.Text.Trim)
        Else
            RespuestaFactura = Conexiones.CLI_SP_GeneraFactura(lblPedido.Text.Trim)
        End If

        If RespuestaFactura(0) = "0" Then
            MsgBox("Se ha generado la Factura " & RespuestaFactura(1) & " satisfactoriamente ", MsgBoxStyle.Information, "Cotizacion Facturada ")
            Me.Close()
        ElseIf RespuestaFactura(0) = "5" Or RespuestaFactura(0) = "2" Or RespuestaFactura(0) = "3" Then '<-Hubo error o el clientes usuario y ya no se generó la factura
            ' For "2" answered No the form is left without opening the authorisation form.
            If RespuestaFactura(0) = "2" Then
                Dim myResponse2 As Integer
                myResponse2 = MsgBox("¿Deseas enviar una nueva solicitud de autorizacion para el pedido" & lblPedido.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud por Cartera Vencida")
                If myResponse2 = vbNo Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            ElseIf RespuestaFactura(0) = "3" Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' Code "5", and "2" answered Yes, get here. This sets fields on the default instance of
            ' FrmCliSolicitaAutorizacion to request an overdue-debt authorisation from COBRANZA;
            ' ShowDialog blocks until it closes, then this form closes.
            FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "CARTERA_VENCIDA"
            FrmCliSolicitaAutorizacion.txtDocumento.Text = ""
            FrmCliSolicitaAutorizacion.txtId_Cliente.Text = Me.lblID_Cliente.Text
            FrmCliSolicitaAutorizacion.TxtCliente.Text = Me.lblNombre.Text
            FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = Me.lblSucursal.Text
            FrmCliSolicitaAutorizacion.txtTotal.Text = Me.lblTotal.Text
            FrmCliSolicitaAutorizacion.txtTabla.Text = "FACTURAS"
            FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "COBRANZA"
            FrmCliSolicitaAutorizacion.txtMovimiento.Text = Me.lblPedido.Text.Trim
            FrmCliSolicitaAutorizacion.txtConcepto.Text = Me.lblConcepto.Text
            FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
            FrmCliSolicitaAutorizacion.BackColor = Color.Maroon
            FrmCliSolicitaAutorizacion.Opacity = 0.9
            FrmCliSolicitaAutorizacion.ShowDialog()
            Me.Close()
        Else 'atender error general
            MsgBox("Ha ocurrido un error al intentar Facturar el Pedido de Venta :" & lblPedido.Text.Trim, MsgBoxStyle.Exclamation, "Operacion Cancelada ")
        End If

        ' This line is reached after success, after the authorisation form, or after the general
        ' error; the "2"-No and "3" branches reset the cursor themselves before leaving.
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Builds a remission through CLI_SP_GeneraRemision_InterCia whatever chk_InterCia says, after
    ''' the same blank-id check and confirmation as Facturar but with no stock validation. Status
    ''' handling matches GeneraFactura, including the authorisation request with txtTabla set to
    ''' FACTURAS.
    ''' </summary>
    Private Sub btnRemisionar_Click(sender As Object, e As EventArgs) Handles btnRemisionar.Click
        Dim myResponse As Integer

        If Len(Trim(lblPedido.Text)) <= 0 Then
            MsgBox("El Pedido no  es Valido", MsgBoxStyle.Information, "Actualizar Estatus Documento de Venta")
        Else
            myResponse = MsgBox("¿Deseas Remisionar el Pedido " & lblPedido.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Generar Remision")
            If myResponse = vbNo Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Dim respuesta() As String
            Conexiones.Glb_cnnServer.Dispose()
            respuesta = Conexiones.CLI_SP_GeneraRemision_InterCia(lblPedido.Text.Trim)


            ' The remission number comes back in index 1 and is shown only on status "0".
            If respuesta(0) = "0" Then
                MsgBox("Se ha generado la Remision " & respuesta(1) & " satisfactoriamente ", MsgBoxStyle.Information, "Cotizacion Remisionada ")
                Me.Close()
            ElseIf respuesta(0) = "5" Or respuesta(0) = "2" Or respuesta(0) = "3" Then '<-Hubo error o el clientes usuario y ya no se generó la Remision
                If respuesta(0) = "2" Then
                    Dim myResponse2 As Integer
                    myResponse2 = MsgBox("¿Deseas enviar una nueva solicitud de autorizacion para el pedido" & lblPedido.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud por Cartera Vencida")
                    If myResponse2 = vbNo Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                ElseIf respuesta(0) = "3" Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                ' These are the same fields on the default instance of FrmCliSolicitaAutorizacion
                ' as in GeneraFactura, so a change to one request has to be repeated in the other.
                FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "CARTERA_VENCIDA"
                FrmCliSolicitaAutorizacion.txtDocumento.Text = ""
                FrmCliSolicitaAutorizacion.txtId_Cliente.Text = Me.lblID_Cliente.Text
                FrmCliSolicitaAutorizacion.TxtCliente.Text = Me.lblNombre.Text
                FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = Me.lblSucursal.Text
                FrmCliSolicitaAutorizacion.txtTotal.Text = Me.lblTotal.Text
                FrmCliSolicitaAutorizacion.txtTabla.Text = "FACTURAS"
                FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "COBRANZA"
                FrmCliSolicitaAutorizacion.txtMovimiento.Text = Me.lblPedido.Text.Trim
                FrmCliSolicitaAutorizacion.txtConcepto.Text = Me.lblConcepto.Text
                FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                FrmCliSolicitaAutorizacion.BackColor = Color.Maroon
                FrmCliSolicitaAutorizacion.Opacity = 0.9
                FrmCliSolicitaAutorizacion.ShowDialog()
                Me.Close()
            Else
                MsgBox("Ha ocurrido un error al intentar Remisionar el Pedido de Venta :" & lblPedido.Text.Trim, MsgBoxStyle.Exclamation, "Operacion Cancelada ")
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GridArtiConExistencia_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridArtiConExistencia.CellContentClick

    End Sub

    ''' <summary>
    ''' Double-clicking an available-stock cell opens frmArticulosFincados modally for that line's
    ''' article, stock company and description, tagged with table FACTURASDET and this order; other
    ''' columns and header clicks do nothing.
    ''' </summary>
    Private Sub GridArtiConExistencia_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridArtiConExistencia.CellDoubleClick
        ' The column test trims and upper-cases the column name, so it matches ColDisponible in
        ' any casing.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso (GridArtiConExistencia.Rows.Count > 0 And GridArtiConExistencia.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COLDISPONIBLE") Then
            Dim NewFrm As New frmArticulosFincados
            NewFrm.TxtArticulo.Text = CStr(GridArtiConExistencia.Rows(e.RowIndex).Cells("ColArticulo").Value)
            NewFrm.txtEmpresaExistencia.Text = CStr(GridArtiConExistencia.Rows(e.RowIndex).Cells("ColEmpresaExistencia").Value)
            NewFrm.txt_Id_Sucursal.Text = lblSucursal.Text
            NewFrm.txtTabla.Text = "FACTURASDET"
            NewFrm.txtMovimiento.Text = lblPedido.Text
            NewFrm.txtNombreArticulo.Text = CStr(GridArtiConExistencia.Rows(e.RowIndex).Cells("ColDescripcion").Value)
            NewFrm.ShowDialog()
        End If
    End Sub


    ''' <summary>
    ''' Dark blue with white text marks a single-invoice order, and beige with black text marks the
    ''' rest; only CargarPedido calls this.
    ''' </summary>
    Sub RemarcarCheck()
        If chkfacturaUnica.Checked Then
            chkfacturaUnica.BackColor = Color.DarkBlue
            chkfacturaUnica.ForeColor = Color.White
        Else
            chkfacturaUnica.BackColor = Color.Beige
            chkfacturaUnica.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Every click inverts Checked in code, and this handler does not call RemarcarCheck. Whatever
    ''' Checked holds when a backorder is placed is the value sent to CLI_SP_ColocarPedidoVta.
    ''' </summary>
    Private Sub chkfacturaUnica_Click(sender As Object, e As EventArgs) Handles chkfacturaUnica.Click
        chkfacturaUnica.Checked = Not chkfacturaUnica.Checked
    End Sub

End Class
