' Lists the orders in the pedidos table for the current company, the supplier and branch typed in
' the form's text boxes, and status 'Actualizad', optionally narrowed by a fragment of the order
' number. RellenaGrid first calls CuentaRegistros, which runs the same filter, to size the
' progress bar, and then reads the rows into the grid. Clicking a row or entering one of its cells
' copies that row's values into shared NetVariables fields, where the calling code reads them
' after the form closes. Accepting keeps that selection, and cancelling clears it through Reset.
Imports System.Data.SqlClient
Public Class frmSelOC_Compensacion
    ''' <summary>
    ''' Clears the filter and the rows so the next time the form is shown it starts empty, and Load
    ''' fills it again.
    ''' </summary>
    Private Sub frmSelArticulo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        txtFiltro.Text = ""
        Grid.Rows.Clear()
    End Sub

    Private Sub frmSelArticulo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FormateaGrid()
        RellenaGrid()

        txtFiltro.Focus()

    End Sub

    ''' <summary>
    ''' With On Error Resume Next, a failed resize is skipped, for example when the form is shorter
    ''' than FrameOpciones plus 40. A 300-high form with a 100-high frame gives a grid 160 high.
    ''' </summary>
    Private Sub frmSelArticulo_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        'redimenciona la grid
        On Error Resume Next
        Grid.Height = Me.Height - FrameOpciones.Height - 40
    End Sub

    Private Sub FormateaGrid()
        Grid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub

    Private Sub cmdRefrescar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Returns the number of rows RellenaGrid will load, so the progress bar maximum matches the
    ''' rows read. On any error, including a supplier text that CDec cannot convert, it shows the
    ''' message and returns 0.
    ''' </summary>
    Private Function CuentaRegistros() As Integer
        On Error GoTo L0
        Dim sSql As String = ""
        sSql = sSql & " Select Count(*) As Registros  "
        sSql = sSql & " FROM pedidos p "
        sSql = sSql & " WHERE p.id_empresa = @IdEmpresa "
        ' The WHERE clause must stay identical to the one in RellenaGrid, or the count and the
        ' rows read will differ.
        sSql = sSql & " AND   p.proveedor = @Proveedor AND   p.id_sucursal = @IdSucursal  "
        sSql &= " AND P.estatus='Actualizad'"

        If txtFiltro.Text.Trim.Length > 0 Then
            sSql = sSql & " AND P.Pedido like '%' + @Filtro + '%'"
        End If

        Dim comando As SqlCommand = New SqlCommand(sSql, Conexiones.Glb_cnnServer)
        comando.Parameters.AddWithValue("@IdEmpresa", NetVariables.Glb_Id_Empresa)
        comando.Parameters.AddWithValue("@Proveedor", CDec(TxtProovedor.Text))
        comando.Parameters.AddWithValue("@IdSucursal", Txt_Id_Sucursal.Text.Trim)
        ' @Filtro is always added, but the query only refers to it when the trimmed filter is not
        ' empty.
        comando.Parameters.AddWithValue("@Filtro", txtFiltro.Text)
        CuentaRegistros = CInt(comando.ExecuteScalar())
        Exit Function
L0:
        CuentaRegistros = 0
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (CuentaRegistros)")
    End Function

    ''' <summary>
    ''' Loads the orders into the grid in order-number order. The cells are added by position, so
    ''' index 0 holds Pedido and index 2 holds Concepto, which the window title in
    ''' Grid_CellContentClick relies on.
    ''' </summary>
    Private Sub RellenaGrid()
        Dim sSql As String = " SELECT p.pedido, p.fecha,p.Observ1 as Concepto,p.Neto,p.Impiva,  p.estatus ,P.compensacion "
        sSql &= " FROM pedidos p "
        sSql = sSql & " WHERE p.id_empresa = @IdEmpresa "
        sSql = sSql & " AND   p.proveedor = @Proveedor AND   p.id_sucursal = @IdSucursal  "
        sSql &= " AND P.estatus='Actualizad'"

        If txtFiltro.Text.Trim.Length > 0 Then
            sSql = sSql & " AND P.Pedido like '%' + @Filtro + '%'"
        End If
        sSql &= " ORDER BY p.pedido"

        Grid.Rows.Clear()

        Me.Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()
        Dim RegistrosEncontrados As Integer
        Dim RegistrosCuenta As Integer = CuentaRegistros()

        Barra.Maximum = RegistrosCuenta
        Barra.Value = 0

        Dim comando As SqlCommand = New SqlCommand(sSql, Conexiones.Glb_cnnServer)
        Dim lector As SqlDataReader = Nothing
        Try
            comando.Parameters.AddWithValue("@IdEmpresa", NetVariables.Glb_Id_Empresa)
            comando.Parameters.AddWithValue("@Proveedor", CDec(TxtProovedor.Text))
            comando.Parameters.AddWithValue("@IdSucursal", Txt_Id_Sucursal.Text.Trim)
            comando.Parameters.AddWithValue("@Filtro", txtFiltro.Text)
            lector = comando.ExecuteReader()

            If lector.HasRows Then

                Me.Cursor = Cursors.WaitCursor
                While lector.Read()

                    ' Each value is trimmed to text, and the sixth cell is left blank.
                    Grid.Rows.Add(Trim(lector("Pedido")), Trim(lector("Fecha")), Trim(lector("Concepto")), Trim(lector("Impiva")), Trim(lector("Neto")), "", Trim(lector("estatus")), Trim(lector("compensacion")))
                    RegistrosEncontrados = RegistrosEncontrados + 1
                    Barra.Value = RegistrosEncontrados
                End While
            End If

            Text = RegistrosEncontrados & " Articulos Encontradas"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error (RellenaGrid)")
        Finally
            Me.Cursor = Cursors.Default
            ' The Finally block restores the cursor and closes the reader, whether the read
            ' succeeded or failed.
            If lector IsNot Nothing Then lector.Close()
        End Try

        lector = Nothing
        Grid.Focus()
    End Sub

    Private Sub cmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Uses the row of the current cell rather than e.RowIndex. It writes to the shared fields that
    ''' the caller reads once the form closes, and clears them when the grid is empty.
    ''' </summary>
    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        If Grid.Rows.Count >= 1 Then
            NetVariables.sOC_Sel = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Pedido").Value.ToString)
            NetVariables.sConcepto_OC_Sel = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Concepto").Value.ToString)
            NetVariables.dTotal_OC_Sel = CType(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Total").Value.ToString, Decimal)
            NetVariables.dImpIva_OC_Sel = CType(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ImpIva").Value.ToString, Decimal)
            NetVariables.sCompensacion_OC_Sel = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Compensacion").Value.ToString
            ' Sets the title to the order and the concept, for example "1234 - text".
            Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(0).Value.ToString) & " - " & Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(2).Value.ToString)
        Else
            NetVariables.sOC_Sel = ""
            NetVariables.sConcepto_OC_Sel = ""
            NetVariables.dTotal_OC_Sel = 0
            NetVariables.dImpIva_OC_Sel = 0
            NetVariables.sCompensacion_OC_Sel = ""
        End If
    End Sub

    ''' <summary>
    ''' Shows a warning when the compensation value is not empty and does not start with X, for
    ''' example "C12". An empty value or one starting with X passes silently. In either case the
    ''' form still closes.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If Mid(UCase(Trim(NetVariables.sCompensacion_OC_Sel)), 1, 1) <> "X" And Len(Trim(NetVariables.sCompensacion_OC_Sel)) > 0 Then
            MsgBox("La Orden de Compra seleccionada, ya ha sido relacionada con un movimiento de compensacion,verifique su informacion")
        End If

        ' When no order was selected, every shared field is zeroed so the caller sees an empty
        ' selection.
        If Len(NetVariables.sOC_Sel) = 0 Then
            NetVariables.sOC_Sel = ""
            NetVariables.sConcepto_OC_Sel = ""
            NetVariables.dTotal_OC_Sel = 0
            NetVariables.dImpIva_OC_Sel = 0
            NetVariables.sCompensacion_OC_Sel = ""

        End If
        Me.Close()
    End Sub

    ' A row's double click accepts it (Mono raises CellContentDoubleClick for no text cell).
    Private Sub Grid_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        ' A RowIndex of -1 is the header row, so double-clicking the header does not accept.
        If e.RowIndex >= 0 Then cmdAceptar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Entering a cell by arrow keys or Tab updates the shared selection as a click would. Mono
    ''' enters the first cell before Rows.Add fills its row: the row is read once filled.
    ''' </summary>
    Private Sub Grid_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
        If Grid.Rows(e.RowIndex).Cells(0).Value Is Nothing Then BeginInvoke(New MethodInvoker(Sub() Grid_CellContentClick(sender, e))) : Exit Sub
        Grid_CellContentClick(sender, e)
    End Sub

    Private Sub Grid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        ' Enter accepts the current selection only while the grid itself has focus.
        If e.KeyCode = Keys.Enter And Grid.Focused Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Clears only the order and concept fields. The totals and the compensation value keep
    ''' whatever they last held.
    ''' </summary>
    Public Sub Reset()
        NetVariables.sOC_Sel = ""
        NetVariables.sConcepto_OC_Sel = ""
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Reset()
        Me.Close()
    End Sub


End Class
