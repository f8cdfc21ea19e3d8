Public Class FrmAsignaCartera
    Public idvendedorBase As String
    Public vendedorNombre As String
    ''' <summary>
    ''' This one query object carries every stored-procedure call on the form: branches, reps,
    ''' client lookup, client list and the final reassignment.
    ''' </summary>
    Dim consultaGenerica As New consultGeneralReasignaciones

    Private Sub FrmAsignaCartera_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtidvendedorBase.Text = idvendedorBase
        txtvendedorBase.Text = vendedorNombre
        CargaSucursal()

        ' Index 1 is the second branch row, so it is only selected when the list holds at least
        ' two rows. Changing the index runs CmbSucursalConsulta_SelectedIndexChanged, which loads
        ' the reps and then the clients.
        If CmbSucursalConsulta.Items.Count > 1 Then
            CmbSucursalConsulta.SelectedIndex = 1
        End If
    End Sub

    Private Sub CargaSucursal()
        Try
            ' The same procedure serves every lookup. Parameters that a given option does not use
            ' still get filler values: an empty branch, client "0" and rep "-".
            Dim params As New Dictionary(Of String, Object) From {
                {"nameProcedure", "[vtas].[filtrosReasignacionMasiva]"},
                {"@opc", 1},
                {"@Sucursal", ""},
                {"@Empresa", NetVariables.Glb_Id_Empresa},
                {"@IdCliente", "0"},
                {"@IdVendedor", "-"}
            }

            Dim dtSucursales As DataTable = consultaGenerica.GetConsultaSP(params)
            ' On an empty result the combo stays unbound, so Load's item count stays at zero and
            ' no branch is selected.
            If dtSucursales.Rows.Count > 0 Then
                CmbSucursalConsulta.DataSource = dtSucursales
                CmbSucursalConsulta.DisplayMember = "Sucursal"
                ' The branch name is both the shown text and the value, so
                ' SelectedValue.ToString() hands the plain name to later calls as @Sucursal.
                CmbSucursalConsulta.ValueMember = "Sucursal"
            End If
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

    Private Sub CmbSucursalConsulta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSucursalConsulta.SelectedIndexChanged
        Try
            ' Option 2 lists the reps of the chosen branch. Its "id" column becomes CboVendedor's
            ' value, which consultaClientes sends as @IdVendedor.
            Dim params As New Dictionary(Of String, Object) From {
                {"nameProcedure", "[vtas].[filtrosReasignacionMasiva]"},
                {"@opc", 2},
                {"@Sucursal", CmbSucursalConsulta.SelectedValue.ToString()},
                {"@Empresa", NetVariables.Glb_Id_Empresa},
                {"@IdCliente", "0"},
                {"@IdVendedor", "-"}
            }

            Dim dtVendedores As DataTable = consultaGenerica.GetConsultaSP(params)
            If dtVendedores.Rows.Count > 0 Then
                CboVendedor.DataSource = dtVendedores
                CboVendedor.DisplayMember = "nombre"
                CboVendedor.ValueMember = "id"

                ' This call comes only after ValueMember is set, because consultaClientes reads
                ' CboVendedor.SelectedValue.
                consultaClientes()

            Else
                ' The handler is detached while the DataSource is cleared, so the combo's index
                ' change cannot run consultaClientes against a combo with no value. It is attached
                ' again right after, and the client grid is emptied by hand instead.
                RemoveHandler CboVendedor.SelectedIndexChanged, AddressOf CboVendedor_SelectedIndexChanged
                CboVendedor.DataSource = Nothing
                AddHandler CboVendedor.SelectedIndexChanged, AddressOf CboVendedor_SelectedIndexChanged
                grid.DataSource = Nothing
                grid.Columns.Clear()
                grid.Rows.Clear()
            End If
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

    Private Sub cmdCancela_Click(sender As Object, e As EventArgs) Handles cmdCancela.Click
        Me.Close()
    End Sub

    'Clientes
    Private Sub txtIdCliente_TextChanged(sender As Object, e As EventArgs) Handles txtIdCliente.TextChanged
        Dim clienteId As Integer
        ' Only text that parses as an integer is looked up. Anything else just clears the name
        ' box.
        If Integer.TryParse(txtIdCliente.Text, clienteId) Then
            Try
                Dim params As New Dictionary(Of String, Object) From {
                    {"nameProcedure", "[vtas].[filtrosReasignacionMasiva]"},
                    {"@opc", 3},
                    {"@Sucursal", CmbSucursalConsulta.SelectedValue.ToString()},
                    {"@Empresa", NetVariables.Glb_Id_Empresa},
                    {"@IdCliente", clienteId},
                    {"@IdVendedor", "-"}
            }

                Dim dtClientes As DataTable = consultaGenerica.GetConsultaSP(params)

                If dtClientes.Rows.Count > 0 Then
                    ' Setting the name raises txt_NomCliente.TextChanged, which runs
                    ' consultaClientes. Typing a valid id therefore also refreshes the client grid
                    ' for that id.
                    txt_NomCliente.Text = dtClientes.Rows(0).Item("nombre").ToString()
                Else
                    ' No client with that id in this branch: the name is cleared and the grid is
                    ' emptied.
                    txt_NomCliente.Clear()
                    grid.DataSource = Nothing
                    grid.Rows.Clear()
                End If
            Catch ex As Exception
                MsgBox("Error: " & ex.Message)
            End Try
        Else
            txt_NomCliente.Clear()
        End If
    End Sub

    Private Sub txt_NomCliente_TextChanged(sender As Object, e As EventArgs) Handles txt_NomCliente.TextChanged
        ' Any change to the name box, whether set or cleared by the id lookup, rebuilds the client
        ' grid.
        consultaClientes()
    End Sub

    Private Sub CboVendedor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboVendedor.SelectedIndexChanged
        ' Picking another rep reloads the client grid for that rep.
        consultaClientes()
    End Sub

    ''' <summary>
    ''' Rebuilds the left grid from option 4 for the current branch, rep and typed client id, then
    ''' drops every row already staged in grid_subir. A row is dropped only if all of its columns
    ''' equal a staged row. The grid is emptied first, so every exit leaves it either freshly bound
    ''' or blank.
    ''' </summary>
    Private Sub consultaClientes()
        Try
            grid.DataSource = Nothing
            grid.Columns.Clear()
            grid.Rows.Clear()

            Dim params As New Dictionary(Of String, Object) From {
                    {"nameProcedure", "[vtas].[filtrosReasignacionMasiva]"},
                    {"@opc", 4},
                    {"@Sucursal", CmbSucursalConsulta.SelectedValue.ToString()},
                    {"@Empresa", NetVariables.Glb_Id_Empresa},
                    {"@IdCliente", IIf(txtIdCliente.Text.Length > 0, txtIdCliente.Text, "-")},
                    {"@IdVendedor", CboVendedor.SelectedValue.ToString()}
                }

            Dim dtClientes As DataTable = consultaGenerica.GetConsultaSP(params)

            If dtClientes IsNot Nothing AndAlso dtClientes.Rows.Count > 0 Then
                ' Clone copies only the schema. Rows that survive the filter are imported into it
                ' one by one.
                Dim dtFiltrado As DataTable = dtClientes.Clone()

                If grid_subir.Rows.Count > 0 Then
                    Dim dtGridSubir As New DataTable()

                    For Each column As DataGridViewColumn In grid_subir.Columns
                        ' Staged columns with no ValueType become String columns. The copied table
                        ' is keyed by grid_subir's column names, which the comparison below looks
                        ' up by dtClientes' column names.
                        dtGridSubir.Columns.Add(column.Name, If(column.ValueType IsNot Nothing, column.ValueType, GetType(String)))
                    Next

                    For Each row As DataGridViewRow In grid_subir.Rows
                        If Not row.IsNewRow Then
                            Dim dataRow As DataRow = dtGridSubir.NewRow()
                            For Each cell As DataGridViewCell In row.Cells
                                dataRow(cell.OwningColumn.Name) = cell.Value
                            Next
                            dtGridSubir.Rows.Add(dataRow)
                        End If
                    Next

                    For Each dataRowClientes As DataRow In dtClientes.Rows
                        Dim match As Boolean = False
                        For Each dataRowGridSubir As DataRow In dtGridSubir.Rows
                            Dim allColumnsMatch As Boolean = True
                            For Each col As DataColumn In dtClientes.Columns
                                ' Object.Equals needs the same type as well as the same value. For
                                ' example, an Integer 10 does not equal a String "10", so such a
                                ' row would not count as staged.
                                If Not Object.Equals(dataRowClientes(col.ColumnName), dataRowGridSubir(col.ColumnName)) Then
                                    allColumnsMatch = False
                                    Exit For
                                End If
                            Next
                            If allColumnsMatch Then
                                match = True
                                Exit For
                            End If
                        Next
                        If Not match Then
                            dtFiltrado.ImportRow(dataRowClientes)
                        End If
                    Next
                Else
                    For Each dataRowClientes As DataRow In dtClientes.Rows
                        dtFiltrado.ImportRow(dataRowClientes)
                    Next
                End If

                ' When every returned client is already staged, the grid is cleared instead of
                ' bound to an empty table.
                If dtFiltrado.Rows.Count > 0 Then
                    grid.DataSource = dtFiltrado
                Else
                    grid.DataSource = Nothing
                    grid.Columns.Clear()
                    grid.Rows.Clear()
                End If
            Else
                grid.DataSource = Nothing
                grid.Columns.Clear()
                grid.Rows.Clear()
            End If
        Catch ex As Exception
            ' Any failure, such as a combo with no selected value, leaves the left grid empty
            ' before the message shows.
            grid.DataSource = Nothing
            grid.Columns.Clear()
            grid.Rows.Clear()
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clone copies the row's structure without its values, so the values are copied cell by cell.
    ''' Cells go in by position, so the left grid's column order must match grid_subir's five
    ''' columns. The row leaves through its row of the bound table, which takes it off the grid:
    ''' Mono's Rows.Remove on a bound grid kept the table's row and took the grid's last row off.
    ''' </summary>
    Private Sub btn_uno_Click(sender As Object, e As EventArgs) Handles btn_uno.Click
        ' Only the first selected row moves, even when several are selected.
        If grid.SelectedRows.Count > 0 Then
            ' Obtener la fila seleccionada
            Dim Fila As DataGridViewRow = grid.SelectedRows(0)
            ' Crear una nueva fila con los mismos valores
            Dim nuevaFila As DataGridViewRow = Fila.Clone()
            For i As Integer = 0 To Fila.Cells.Count - 1
                nuevaFila.Cells(i).Value = Fila.Cells(i).Value
            Next
            ' Agregar la nueva fila al segundo DataGridView
            grid_subir.Rows.Add(nuevaFila)
            ' Eliminar la fila del primer DataGridView
            CType(Fila.DataBoundItem, DataRowView).Delete()
        End If
    End Sub

    Private Sub btn_todos_Click(sender As Object, e As EventArgs) Handles btn_todos.Click
        ' Recorrer todas las filas del primer DataGridView
        For i As Integer = grid.Rows.Count - 1 To 0 Step -1
            Dim fila As DataGridViewRow = grid.Rows(i)
            Dim nuevaFila As DataGridViewRow = fila.Clone()

            For j As Integer = 0 To fila.Cells.Count - 1
                nuevaFila.Cells(j).Value = fila.Cells(j).Value
            Next

            grid_subir.Rows.Add(nuevaFila)
            grid.Rows.RemoveAt(i)
        Next

    End Sub

    Private Sub btn_menos_Click(sender As Object, e As EventArgs) Handles btn_menos.Click
        ' grid_subir is filled through Rows.Add, so a row can be removed from it directly.
        If grid_subir.SelectedRows.Count > 0 Then
            ' Obtener la fila seleccionada
            Dim oRow As DataGridViewRow = grid_subir.SelectedRows(0)
            grid_subir.Rows.Remove(oRow)
            ' Running the client query again brings the removed client back to the left grid, if
            ' it still matches the current branch, rep and id filter.
            consultaClientes()
        End If
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' The table and column names are the shape handed to ReasignacionMasivaCartera as
        ' @TablaClienteInfo_Temp.
        Dim dtInfoClient As DataTable = New DataTable("InfoClientes")

        dtInfoClient.Columns.Add("Sucursal", GetType(String))
        dtInfoClient.Columns.Add("Id_Cliente", GetType(String))
        dtInfoClient.Columns.Add("Cliente", GetType(String))
        dtInfoClient.Columns.Add("Clave_Vendedor", GetType(String))
        dtInfoClient.Columns.Add("Asesor_Actual", GetType(String))

        For Each row As DataGridViewRow In grid_subir.Rows
            ' Cells are read by position 0–4, so grid_subir's columns must stay in the order
            ' branch, client id, client, rep key, current rep. Convert.ToString turns a null cell
            ' into an empty string.
            If Not row.IsNewRow Then
                Dim dataRow As DataRow = dtInfoClient.NewRow()
                dataRow("Sucursal") = Convert.ToString(row.Cells(0).Value)
                dataRow("Id_Cliente") = Convert.ToString(row.Cells(1).Value)
                dataRow("Cliente") = Convert.ToString(row.Cells(2).Value)
                dataRow("Clave_Vendedor") = Convert.ToString(row.Cells(3).Value)
                dataRow("Asesor_Actual") = Convert.ToString(row.Cells(4).Value)
                dtInfoClient.Rows.Add(dataRow)
            End If
        Next

        Try
            ' With nothing staged, no procedure runs and no message shows.
            If dtInfoClient IsNot Nothing AndAlso dtInfoClient.Rows.Count > 0 Then


                Dim params As New Dictionary(Of String, Object) From {
                    {"nameProcedure", "[dbo].[ReasignacionMasivaCartera]"},
                    {"@id_Empresa", NetVariables.Glb_Id_Empresa},
                    {"@id_Vendedor", txtidvendedorBase.Text.Trim()},
                    {"@TablaClienteInfo_Temp", dtInfoClient}
                }


                Dim dtReasignados As DataTable = consultaGenerica.GetConsultaSP(params)
                If dtReasignados IsNot Nothing AndAlso dtReasignados.Rows.Count > 0 Then
                    ' The first cell of the first returned row is shown as the number of clients
                    ' reassigned.
                    MsgBox("Se reasignaron " + dtReasignados.Rows(0).Item(0).ToString() + " clientes correctamente.", vbInformation, "Reasignación correcta")

                End If

            End If
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try


    End Sub


End Class
