' Builds and maintains the article lines of the form and reacts to clicks on its document grid.
' Article data comes from stored procedures into the dtDetallePedidoVta table, which is bound to
' GridArti; quantity, price and tax-factor edits are checked on focus loss and then re-totalled
' through CalcularTotalArticulo. Price requests are looked up or inserted through form-level flags
' (iTieneSolicitudPrecio, iTienePrecioAutorizado, dPrecioSolicitudAutorizado) and the Conexiones
' helpers. Clicks on Grid first load the document's status and then, by column, generate orders,
' open the placement or billing dialogs, revoke, record client approval or show an accounting
' entry, refreshing with RellenaGrid.
Imports System.Drawing.Drawing2D
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient

Partial Public Class frmRemisionesInterCias
    Inherits Form

    Public Function VTAS_SPR_EsArticuloMenudeo(ByVal Articulo As String, ByVal Cantidad As Double, ByVal Sucursal As String) As String()
        Dim cs As SqlClient.SqlCommand = Nothing

        Dim FilaC As SqlClient.SqlDataReader = Nothing
        Dim RegresaValor(2) As String

        ' Any runtime error jumps to the Err label, which still returns an array of the same shape
        ' ("NO", 0), so callers cannot tell a failure from a plain negative answer except by the
        ' message box.
        On Error GoTo Err
        cs = New SqlClient.SqlCommand("vtas.SPR_EsArticuloMenudeo", Conexiones.Glb_cnnServer)
        cs.CommandType = CommandType.StoredProcedure
        'Agrega Parameter y especifica el Tipo y Tamano del Parametro
        'Requiere System.Data
        cs.Parameters.Add("@sEmpresa", SqlDbType.NVarChar, 25)
        cs.Parameters("@sEmpresa").Value = NetVariables.Glb_Id_Empresa
        cs.Parameters("@sEmpresa").Direction = ParameterDirection.Input
        cs.Parameters.Add("@sSucursal", SqlDbType.NVarChar, 25)
        cs.Parameters("@sSucursal").Value = Sucursal
        cs.Parameters("@sSucursal").Direction = ParameterDirection.Input
        cs.Parameters.Add("@sIdCliente", SqlDbType.NVarChar, 10)
        cs.Parameters("@sIdCliente").Value = NetVariables.Glb_IdCliente
        cs.Parameters("@sIdCliente").Direction = ParameterDirection.Input
        cs.Parameters.Add("@sArticulo", SqlDbType.NVarChar, 25)
        cs.Parameters("@sArticulo").Value = Articulo
        cs.Parameters("@sArticulo").Direction = ParameterDirection.Input
        cs.Parameters.Add("@iCantidad", SqlDbType.Decimal)
        cs.Parameters("@iCantidad").Value = Cantidad
        cs.Parameters("@iCantidad").Direction = ParameterDirection.Input
        ' The output is declared as decimal(18,4), so the quantity the procedure sends back keeps
        ' up to four decimal places before it is turned into text in slot 1.
        cs.Parameters.Add("@iCantidadN", SqlDbType.Decimal)
        cs.Parameters("@iCantidadN").Precision = 18
        cs.Parameters("@iCantidadN").Scale = 4
        cs.Parameters("@iCantidadN").Direction = ParameterDirection.Output
        cs.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        cs.Parameters("@msg").Direction = ParameterDirection.Output

        cs.ExecuteNonQuery()
        RegresaValor(0) = cs.Parameters("@msg").Value
        RegresaValor(1) = cs.Parameters("@iCantidadN").Value

        ' The comparison is exact and case-sensitive, so "si" or "SI " skips loading the rows and
        ' the grid.
        If RegresaValor(0) = "SI" Then
            ' Reusing the command executes the stored procedure again with the same input
            ' parameters. Only its result set is read here; the output values were already
            ' captured by ExecuteNonQuery.
            FilaC = cs.ExecuteReader()
            If FilaC.HasRows Then
                While FilaC.Read
                    'Proceso para Agregar/Actualizar la Informacion de los Articulos al DataTable
                    'Vamos a verificar si ya tiene informacion de articulos.
                    RowTemDetalle = dtDetallePedidoVta.NewRow
                    ' Every new line is stamped with the movement currently typed on the form, not
                    ' a value from the procedure.
                    RowTemDetalle("Movimiento") = txtMovimiento.Text.Trim  'Leemos el Movimiento.
                    RowTemDetalle("Division") = Trim(FilaC.Item("Division"))
                    RowTemDetalle("Depto") = Trim(FilaC.Item("Depto"))
                    RowTemDetalle("Familia") = Trim(FilaC.Item("Familia"))
                    RowTemDetalle("Inventariable") = Trim(FilaC.Item("Inventariable"))
                    RowTemDetalle("CodigoArticulo") = Trim(FilaC.Item("Articulo"))
                    RowTemDetalle("Descripcion") = Trim(FilaC.Item("Nombre"))
                    RowTemDetalle("unidadvta") = Trim(FilaC.Item("unidadvta"))
                    ' The returned quantity fills both the ordered and the available columns, and
                    ' the pending quantity starts at zero.
                    RowTemDetalle("cantidad") = CDbl(FilaC.Item("Cantidad"))
                    RowTemDetalle("cantPendiente") = 0.0
                    RowTemDetalle("Disponible") = CDbl(FilaC.Item("Cantidad"))
                    ' The sale price is copied into both preciovta and precio, so the editable
                    ' price starts equal to the price the procedure calculated.
                    RowTemDetalle("preciovta") = FilaC.Item("preciovta")
                    RowTemDetalle("precio") = FilaC.Item("preciovta")
                    RowTemDetalle("iva") = FilaC.Item("ivaCal")
                    RowTemDetalle("impiva") = FilaC.Item("impiva")
                    RowTemDetalle("importe") = FilaC.Item("importe")
                    RowTemDetalle("porcdscto") = CDbl(FilaC.Item("porcdscto"))
                    ' FormatNumber yields text rounded to two decimals with the culture's
                    ' grouping, for example 1234.567 becomes "1,234.57" under an English culture,
                    ' and the DataTable column converts that text on assignment.
                    RowTemDetalle("dscto") = FormatNumber(FilaC.Item("dscto"), 2)
                    RowTemDetalle("ret") = 0.0
                    RowTemDetalle("impret") = 0.0
                    RowTemDetalle("subtotal") = FormatNumber(FilaC.Item("subtotal"), 2)
                    RowTemDetalle("preciolista") = FormatNumber(FilaC.Item("preciolista"), 2)
                    RowTemDetalle("SobrePedido") = False
                    RowTemDetalle("Porc_Sobre_Pedido") = 0
                    RowTemDetalle("id_precio") = FilaC.Item("id_precio")
                    RowTemDetalle("id_empleado") = 0
                    RowTemDetalle("PedidoTaller") = ""
                    RowTemDetalle("costo") = FilaC.Item("CostoPromedio")

                    RowTemDetalle("c_ClaveUnidad") = Trim(FilaC.Item("c_ClaveUnidad"))
                    RowTemDetalle("c_ClaveProdServ") = Trim(FilaC.Item("c_ClaveProdServ"))

                    RowTemDetalle("c_Impuesto") = Trim(FilaC.Item("c_Impuesto"))
                    RowTemDetalle("c_TipoFactor") = Trim(FilaC.Item("c_TipoFactor"))
                    ' The tax rate is stored as a fraction, for example an ivaCal of 16 gives a
                    ' c_Tasa of 0.16.
                    RowTemDetalle("c_Tasa") = Trim(FilaC.Item("ivaCal")) / 100

                    'solo provisional ya se pasara a nvo catalogo
                    RowTemDetalle("c_ImpuestoR") = "002"
                    RowTemDetalle("c_TipoFactorR") = "Tasa"
                    RowTemDetalle("c_TasaR") = 0.0

                    ' The promotion flag, type, key, option and id are copied as-is, so later
                    ' steps can tell which lines already carry a promotion.
                    RowTemDetalle("iTienePromo") = FilaC.Item("TienePromocion")
                    RowTemDetalle("TipoPromo") = FilaC.Item("TipoPromocion")
                    RowTemDetalle("ClavePromo") = FilaC.Item("ClavePromocion")
                    RowTemDetalle("OpcionPromo") = FilaC.Item("OpcionPromocion")
                    RowTemDetalle("Id_Promo") = FilaC.Item("Id_Promocion")

                    ' Rows are always appended; an article already present in the table produces
                    ' an additional line rather than updating the existing one.
                    dtDetallePedidoVta.Rows.Add(RowTemDetalle)

                End While
            End If
            FilaC.Close()

            ' Rebinding makes GridArti show the rows just added.
            GridArti.DataSource = dtDetallePedidoVta

        End If

        VTAS_SPR_EsArticuloMenudeo = RegresaValor
        cs = Nothing
        Exit Function
' Error exit: closes the reader only if it was opened, then returns the fallback values before
' showing the message.
Err:
        RegresaValor(0) = "NO"
        RegresaValor(1) = 0
        If FilaC IsNot Nothing Then FilaC.Close()
        VTAS_SPR_EsArticuloMenudeo = RegresaValor
        cs = Nothing
        MsgBox("Error: " & Err.Description, MsgBoxStyle.Exclamation, "VTAS_SPR_EsArticuloMenudeo")
    End Function


    ''' <summary>
    ''' Spreads the amount in Dscto1 across all GridArti lines in proportion to each line's Importe.
    ''' Example: Dscto1 = 50 and importes of 300 and 200 give a total of 500, a 10 % rate, and line
    ''' discounts of 30 and 20. Each subtotal then becomes Importe − Dscto + ImpIVA. With Dscto1
    ''' left at 0 as here, every line gets a zero discount and a subtotal of Importe + ImpIVA.
    ''' </summary>
    Private Sub prorrateo()
        Dim Dscto1 As Double = 0
        Dim Porcentaje1 As Double = 0
        Dim TotalSA As Double = 0
        Dim TotalIA As Double = 0

        For Each ItemI As DataGridViewRow In GridArti.Rows
            TotalIA = TotalIA + ItemI.Cells("Importe").Value
        Next

        ' With an empty grid TotalIA stays 0 and this Double division produces NaN, but the second
        ' loop then has no rows to write into.
        Porcentaje1 = (Dscto1 * 100) / TotalIA
        ' The unrounded fraction is kept for the amount calculation, so rounding the displayed
        ' percentage does not shift the per-line discounts.
        TotalSA = Porcentaje1 / 100
        Porcentaje1 = Math.Round(Porcentaje1, 2) 'Resultado del primer descuento

        For Each Item As DataGridViewRow In GridArti.Rows
            Item.Cells("PorcDscto").Value = Porcentaje1
            Item.Cells("Dscto").Value = Math.Round(TotalSA * Item.Cells("Importe").Value, 2)
            Item.Cells("subtotal").Value = Math.Round((Item.Cells("Importe").Value - Item.Cells("Dscto").Value) + Item.Cells("ImpIVA").Value, 2)
        Next


    End Sub

    ''' <summary>
    ''' Normalizes the typed quantity, re-totals the line and, when the article has a promotion for
    ''' that quantity at the selected branch, offers the promotion selection dialog.
    ''' </summary>
    Private Sub txtCantidad_LostFocus(sender As Object, e As EventArgs) Handles txtCantidad.LostFocus


        Dim iTienePromocion As Integer = 0


        ' An empty box becomes 1 and processing continues, because "1" then passes the numeric
        ' test below.
        If txtCantidad.Text.Trim.Length <= 0 Then
            txtCantidad.Text = 1
        End If

        ' Non-numeric text is also reset to 1, but the handler stops here, so no re-total or
        ' promotion check happens for this entry.
        If IsNumeric(txtCantidad.Text) = False Then
            txtCantidad.Text = 1
            Exit Sub
        End If
        CalcularTotalArticulo()

        ' Any result other than 1 leaves Glb_iTienePromocion at whatever value it already had.
        iTienePromocion = Conexiones.CLI_SP_Tiene_Promocion(TxtCodigoArticulo.Text, CDbl(txtCantidad.Text), cboSucursal.Text)


        If iTienePromocion = 1 Then
            Glb_iTienePromocion = 1
            ' The isPromoFormOpen flag keeps a second selection dialog from opening while one is
            ' already showing.
            If isPromoFormOpen = False Then

                Dim MuestraPromo As New frmSeleccionarPromo
                isPromoFormOpen = True

                ' Clears the previous promotion option and key before the dialog opens, so values
                ' from an earlier article are not carried over.
                Glb_sPromoOpcion = ""
                Glb_sClavePromocion = ""

                MuestraPromo.txtSucursal.Text = cboSucursal.Text
                MuestraPromo.txtArticulo.Text = TxtCodigoArticulo.Text
                MuestraPromo.txtCantidad.Text = txtCantidad.Text
                ' The dialog is modal; the flag is reset only after the user closes it.
                MuestraPromo.ShowDialog()

                isPromoFormOpen = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Enforces a minimum price. When the special price differs from the list price, the special
    ''' price is the floor; otherwise the list price is. Example: list 100 and special 90, an entry
    ''' of 85 is reset to 90 while 95 is kept. Totals are recalculated afterwards in every case,
    ''' including after a reset.
    ''' </summary>
    Private Sub TxtPrecio_LostFocus(sender As Object, e As EventArgs) Handles TxtPrecio.LostFocus
        If IsNumeric(TxtPrecio.Text) = False Then
            ' Non-numeric input is replaced by the special price, formatted with the culture's
            ' default number of decimals.
            TxtPrecio.Text = FormatNumber(txtPrecioEspecial.Text, -1)
        End If
        If CDbl(txtPrecioEspecial.Text) <> CDbl(txtPrecioLista.Text) Then
            If CDbl(TxtPrecio.Text) < CDbl(txtPrecioEspecial.Text) Then
                MsgBox("El precio capturado no puede estae por debajo del precio especial asignado", MsgBoxStyle.Exclamation, "Revisa tu informacion")
                TxtPrecio.Text = FormatNumber(txtPrecioEspecial.Text, -1)
                TxtPrecio.Focus()
            End If
        Else
            If CDbl(TxtPrecio.Text) < CDbl(txtPrecioLista.Text) Then
                MsgBox("El precio capturado no puede estae por debajo del precio de lista", MsgBoxStyle.Exclamation, "Revisa tu informacion")
                ' In this branch the special and list prices are equal, so resetting to the
                ' special price is the same as resetting to the list price.
                TxtPrecio.Text = FormatNumber(txtPrecioEspecial.Text, -1)
                TxtPrecio.Focus()
            End If
        End If
        CalcularTotalArticulo()
    End Sub
    ''' <summary>
    ''' Looks up an active (estatus = 1) price request for the current company, movement and article
    ''' and loads its state into form-level fields. If several rows match, the last one read wins.
    ''' With no match, both flags become 0, but dPrecioSolicitudAutorizado keeps its previous value.
    ''' </summary>
    Public Sub RevizasihayAutorizacion()
        Dim cConsulta As String

        Dim Cmd As SqlClient.SqlCommand
        Dim Dr As SqlClient.SqlDataReader


        'Verificamos si el cliente tiene permitido extender credito a pesar de exceder su limite o su propio plazo.
        On Error GoTo Err
        cConsulta = " select Autorizado,PrecioSolicitado from CLI_PrecioxArtxMov where id_empresa = @IdEmpresa"
        cConsulta = cConsulta & " and Movimiento = @Movimiento and Articulo = @Articulo and estatus=1 "
        Cmd = New SqlClient.SqlCommand(cConsulta, Glb_cnnServer)
        ' Concatenating with "" turns a Nothing company id into an empty string, so the parameter
        ' always has a value.
        Cmd.Parameters.AddWithValue("@IdEmpresa", Glb_Id_Empresa & "")
        Cmd.Parameters.AddWithValue("@Movimiento", txtMovimiento.Text)
        Cmd.Parameters.AddWithValue("@Articulo", TxtCodigoArticulo.Text.Trim)
        Dr = Cmd.ExecuteReader
        If Dr.HasRows Then
            While Dr.Read
                iTieneSolicitudPrecio = 1
                iTienePrecioAutorizado = Dr.Item("Autorizado")
                dPrecioSolicitudAutorizado = CDbl(Dr.Item("PrecioSolicitado"))
            End While

        Else
            iTieneSolicitudPrecio = 0
            iTienePrecioAutorizado = 0

        End If
        Dr.Close()

        Exit Sub
Err:
        ' Dr is still Nothing when the failure happens before ExecuteReader, hence the check
        ' before closing.
        If Dr IsNot Nothing Then Dr.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error RevizasihayAutorizacion")
    End Sub

    ''' <summary>
    ''' Asks for a request reason and submits a price-authorization request with the list price and
    ''' the entered price. Returns True only when the insert reports code "0". A cancelled or empty
    ''' prompt, or a reason longer than 50 characters, stops early with False.
    ''' </summary>
    Public Function RealizarSolicitudPrecio() As Boolean
        Dim resultado() As String
        Dim iParam As Integer = 7
        Dim Valores(iParam - 1) As String
        RealizarSolicitudPrecio = False
        'Aqui invocamos al metodo CLI_Inserta_Solicitud_PrecioxArtxMov
        On Error GoTo Err

        ' InputBox returns an empty string when the user presses Cancel, so cancelling is handled
        ' by the length check that follows.
        sConceptoAutorizacion = InputBox("Concepto :", "Concepto de Solicitud de Autorizacion de Precios", "")
        If sConceptoAutorizacion.Trim.Length = 0 Then
            MsgBox("La solicitud ha sido cancelada ", MsgBoxStyle.Information, "Solicitud de Autorizacion de Precios")
            Exit Function
        End If

        If sConceptoAutorizacion.Trim.Length > 50 Then
            MsgBox("La descripcion es demasiado extensa,La solicitud ha sido cancelada ", MsgBoxStyle.Information, "Solicitud de Autorizacion de Precios")
            Exit Function
        End If
        ' Only slots 0 to 5 of the seven-element array are filled; slot 6 is passed as Nothing.
        Valores(0) = txtMovimiento.Text.Trim
        Valores(1) = TxtCodigoArticulo.Text.Trim
        Valores(2) = TxtCliente.Text.Trim
        ' The decimals are stored in a string array, so they are turned into text using the
        ' current culture.
        Valores(3) = CDec(txtPrecioLista.Text)
        Valores(4) = CDec(TxtPrecio.Text)
        Valores(5) = sConceptoAutorizacion
        resultado = Conexiones.CLI_Inserta_Solicitud_PrecioxArtxMov(Valores)
        ' A nonzero result code skips straight to Err1, returning False without any message from
        ' this method.
        If resultado(0).ToString.Trim <> "0" Then
            GoTo Err1
        End If
        RealizarSolicitudPrecio = True
        Exit Function
' After an exception the message is shown and execution falls through Err1 to the end, so the
' result stays False.
Err:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error RealizarSolicitudPrecio")
Err1:
    End Function

    ''' <summary>
    ''' Re-totals the current article when the tax-factor combo loses focus, so a changed factor
    ''' updates the line amounts.
    ''' </summary>
    Private Sub CboIVA_LostFocus(sender As Object, e As EventArgs) Handles CboTipoFactorArt.LostFocus
        CalcularTotalArticulo()
    End Sub

    ''' <summary>
    ''' Removes the grid's current line. Lines coded "---" cannot be removed by hand, and lines tied
    ''' to a workshop order are copied to dtDetallePedidoVtaTempo before deletion. After any
    ''' removal, every "---" line is also deleted and the document totals are recalculated.
    ''' </summary>
    Private Sub cmdQuitarArt_Click(sender As Object, e As EventArgs) Handles cmdQuitarArt.Click
        Dim Row() As DataRow

        On Error GoTo Err

        If GridArti.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevamente", MsgBoxStyle.Information, "No ahi Articulo seleccinado")
            Exit Sub
        End If
        'PARA QUITAR UN ARTICULO SOLO SE TIENE QUE BORRAR DEL DATAGRID
        'SIEMPRE AGARRA EL ACTUAL CELL, PORQUE EL GRID LO TOMA COMO VARIABLE CELL NO CONOCE LA FILA
        Dim filaActual As DataRow = DirectCast(GridArti.CurrentRow.DataBoundItem, DataRowView).Row
        If filaActual("CodigoArticulo").ToString.Trim = "---" Then
            MsgBox("El Articulo No se puede eliminar manualmente ", MsgBoxStyle.Information, "Atencion")
            Exit Sub
        End If

        If filaActual("PedidoTaller").ToString.Length > 0 Then 'Si viene de un pedido de taller, los vamos guardando en una tabla temporal
            ' ItemArray copies the values by position, so the temporary table has to share the
            ' column layout of dtDetallePedidoVta.
            dtDetallePedidoVtaTempo.Rows.Add(filaActual.ItemArray)
            filaActual.Delete()
            MsgBox("El Articulo sera cargado en otra cotizacion ya que proviene de un servicio de taller y no puedes eliminarlo ", MsgBoxStyle.Information, "Atencion")
        Else 'Si no viene de taller eliminamos normal
            filaActual.Delete()
            GridArti.DataSource = dtDetallePedidoVta
        End If

        ' Select uses the default current-row state, so rows already marked Deleted are not
        ' returned again.
        Row = dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
        For nReg = 0 To Row.Length - 1
            Row(nReg).Delete()
        Next

        GridArti.DataSource = dtDetallePedidoVta

        ' Totals are recomputed only after both the chosen line and the "---" lines have been
        ' removed.
        TotalesDocumentoVta()
        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")


    End Sub

    ''' <summary>
    ''' Reads the movement in the clicked row and loads its status array: [0] "0" means not found,
    ''' then status, document kind, print-authorization flag, authorized flag and pending action.
    ''' The column name then picks the action. On normal completion, execution falls into the Err
    ''' label, which only restores the cursor; Err1 reports the error.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

        Dim iRow As Integer, sMovimiento As String
        Dim sMovPolizaIng As String
        Dim sPoliza As String
        Dim sTipoDoc As String
        Dim sAutorizadoParaImpresion As String

        On Error GoTo Err1

        iRow = e.RowIndex
        If iRow < 0 Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        sMovimiento = Grid.Rows(iRow).Cells("ColVenta").Value

        Dim strTemp() As String = Conexiones.DameEstatusPedidoVenta(sMovimiento)
        If strTemp(0) = "0" Then
            MsgBox("No se ha podido localizado informacion para la cotizacion : " & sMovimiento, MsgBoxStyle.Exclamation, "Error al verificar datos de cotizacion")
            Me.Cursor = Cursors.Default
            Exit Sub

        End If
        sTipoDoc = strTemp(1)
        sMovPolizaIng = strTemp(2)
        sAutorizadoParaImpresion = strTemp(3).ToString.Trim
        ' sAutorizado and sAccion are form-level fields, so their values stay available after this
        ' handler returns.
        sAutorizado = strTemp(4)
        sAccion = strTemp(5)


        ' And evaluates both sides, so CurrentCell is read even when the grid has no rows.
        If Grid.CurrentCell.RowIndex <= Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then

            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then 'Generar, recibir, autorizar
                'Debe haber una referencia de Movimiento, si estamos sobre la columna observaciones 
                If sMovPolizaIng.Trim.ToUpper = "COTIZACION" Then
                    ' A quotation is turned into a sales order. Result code 0 means success and
                    ' slot 2 holds the new document shown in the message.
                    Dim str() As String = Conexiones.CLI_SP_GenerarPedidoVta(sMovimiento.Trim)


                    ' Val reads text that does not start with a number as 0, which this test
                    ' treats as success.
                    If Val(str(0)) = 0 Then
                        MsgBox("Se generó el Pedido de Venta  - " & Trim(str(2)) & " Correctamente", MsgBoxStyle.Information, "Registro de Documento")
                        RellenaGrid()
                    Else
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
                ' After a successful generation sMovPolizaIng still holds "COTIZACION", so this
                ' block is skipped on the same click.
                If sMovPolizaIng.Trim.ToUpper = "PEDIDO_VTA" Or sMovPolizaIng.Trim.ToUpper = "PREFACTURA" Then 'Verificamos si es una remision o un pedido de venta
                    'Ahora abrimos el formulario de facturacion.
                    'Leemos el estatus de la remision
                    If sTipoDoc.Trim.ToUpper = "CAPTURA" Then

                        'ACTUALIZAMOS A UN PEDIDO DE VENTA

                        frmColocarPedidoVta.lblPedido.Text = sMovimiento.Trim
                        ' The placement dialog is used through its default instance, while the
                        ' billing dialog below is created fresh on each click.
                        frmColocarPedidoVta.chk_InterCia.Checked = True
                        frmColocarPedidoVta.ShowDialog()
                        RellenaGrid()


                    ElseIf sTipoDoc.Trim.ToUpper = "COLOCADO" Or sTipoDoc.Trim.ToUpper = "BACKORDER" Then
                        'Vamos a facturar el colocado.


                        Dim frmFacturas As New frmFacturarPedidoVta

                        ' The billing dialog is opened in remission mode: the invoice button is
                        ' hidden and the remission button shown.
                        frmFacturas.btnFacturar.Visible = False
                        frmFacturas.btnRemisionar.Visible = True

                        frmFacturas.lblPedido.Text = sMovimiento.Trim
                        frmFacturas.chk_InterCia.Checked = True
                        frmFacturas.ShowDialog()
                        RellenaGrid()

                    End If
                End If 'Fin de la evaluacion si es pedido o remision
                ' The pending action is checked on every action-column click, after any generation
                ' or dialog above, using the status read at the start of the handler.
                Select Case sAccion
                    Case "REVOCAR", "CANCELAR"

                        ' Revocation requires an authorized flag of "SI", compared
                        ' case-insensitively after trimming, and then a Yes in the confirmation
                        ' dialog.
                        If UCase(Trim(sAutorizado)) <> "SI" Then
                            MsgBox("El movimiento aun no ha sido autorizado para su Cancelacion ", MsgBoxStyle.Information, "Revocacion de Movimiento")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        If MsgBox("Deseas Revocar  el Documento : " & Trim(sMovimiento) & " ?", vbQuestion + vbYesNo, "Confirmar") = MsgBoxResult.No Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        Dim strCancelacion() As String = Conexiones.CLI_SP_CancelaRemision(sMovimiento.Trim)
                        If strCancelacion(0).ToString.Trim = "0" Then
                            MsgBox("La Remision " & sMovimiento.Trim & " ha sido Revocada satisfactoriamente con el movimiento de Cancelacion " & strCancelacion(2).ToString.Trim, MsgBoxStyle.Exclamation, "Atencion")
                            RellenaGrid()
                        End If

                End Select

            Else
                'Esto es por visto bueno del cliente
                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLAUTORIZOCLIENTE" Then 'VISTO BUENO

                    ' Client approval applies only to quotations and pre-invoices, and a
                    ' print-authorization flag of "1" means the document was already approved.
                    If sMovPolizaIng.Trim.ToUpper <> "COTIZACION" And sMovPolizaIng.Trim.ToUpper <> "PREFACTURA" Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    If sAutorizadoParaImpresion.ToString.Trim = "1" Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If


                    If MsgBox("¿Estas seguro que el cliente autorizo la  " & sMovPolizaIng.Trim.ToUpper & " -" & sMovimiento & "? , una vez autorizada por el cliente no sera posible modificar la informacion", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Autorizacion de Cotizacion ") = vbYes Then
                        Dim strAutoriza(2) As String
                        ' A result code of 0 refreshes the grid; any other code reports the
                        ' failure and stops.
                        strAutoriza = Conexiones.CLI_SP_AutorizaCotizacion(sMovimiento.Trim)

                        If Val(strAutoriza(0)) = 0 Then
                            RellenaGrid()
                        Else
                            MsgBox("No se ha podido Autorizar la " & sMovPolizaIng.Trim.ToUpper, MsgBoxStyle.Information, "Error al Autorizar estatus")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If


                    Else

                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If


                Else
                    ' Both accounting-entry columns open the same viewer; the column clicked
                    ' decides which entry number is read from the current row.
                    If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then

                        If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                            sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString())
                        Else
                            sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString())
                        End If
                        If Trim(sPoliza) = "" Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                        frmVerCtbPoliza.TxtPoliza.Text = sPoliza
                        frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                        frmVerCtbPoliza.ShowDialog()

                        ' Closing the form and setting the default instance to Nothing makes the
                        ' next access create a new viewer form.
                        frmVerCtbPoliza.Close()
                        frmVerCtbPoliza = Nothing
                    End If
                End If
            End If
        End If
Err:
        Me.Cursor = Cursors.Default
        Exit Sub
Err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number.ToString)
        Me.Cursor = Cursors.Default
    End Sub

End Class
