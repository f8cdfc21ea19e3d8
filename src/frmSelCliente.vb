' Lets the user search clients of one type and pick one, passing the choice back through shared
' globals rather than a return value. Pressing Enter in the filter box or clicking refresh runs
' RellenaGrid, which takes the query text from EstableceSQL and then binds the parameter list that
' EstableceSQL has just refilled, so the two must run in that order. A double-click or Enter on a
' row calls Seleccionar, which sets Glb_iExisteCliente, Glb_IdCliente and Glb_NombreCliente and
' closes the form. When chkValidaSucursal is checked, a client can only be picked if it is linked
' to the branch in txtId_Sucursal.
Imports System.Data.SqlClient
Public Class frmSelCliente
    Dim Sql As String
    Private Parametros As New List(Of SqlParameter)

    ''' <summary>
    ''' Clears the filter, status and rows on closing, so the next time the form is shown it starts
    ''' with an empty grid.
    ''' </summary>
    Private Sub frmSelCliente_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        txtFiltro.Text = ""
        cmbEstatus.Text = "TODOS"
        Grid.Rows.Clear()
    End Sub

    Private Sub frmSelCliente_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        FormateaGrid()
        ' A blank type falls back to CLIENTE; this value feeds the @Tipo parameter and the window
        ' title.
        If Len(Trim(txtTipoCliente.Text)) <= 0 Then
            txtTipoCliente.Text = "CLIENTE"
        End If
        Me.Text = "BUSQUEDA DE CLIENTES  TIPO [" + txtTipoCliente.Text + "]"
        txtFiltro.Focus()
    End Sub

    Private Sub frmSelCliente_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        ' The grid fills the height left under the options frame, less a 40-pixel margin: a
        ' 500-pixel form with a 100-pixel frame gives a 360-pixel grid. Errors, such as a negative
        ' height on a very small form, are ignored.
        Grid.Height = Me.Height - FrameOpciones.Height - 40
    End Sub
    Private Sub FormateaGrid()
        Grid.Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub
    ''' <summary>
    ''' Builds the query text and refills the shared Parametros list as a pair, so each parameter
    ''' named in the text has a matching entry.
    ''' </summary>
    Private Function EstableceSQL() As String
        Dim Sql As String
        Sql = ""
        Parametros.Clear()
        Parametros.Add(New SqlParameter("@Id_Empresa", Glb_Id_Empresa.Trim))
        Parametros.Add(New SqlParameter("@Id_Sucursal", txtId_Sucursal.Text))
        Parametros.Add(New SqlParameter("@Tipo", Trim(txtTipoCliente.Text)))
        Sql = Sql + " Select Id_Cliente,Nombre,Rfc,COALESCE(Telefono,'')Telefono,Estatus, "
        Sql = Sql + "  Coalesce ((Select count(*) From CLI_Rel_Suc_Ven_Cli x where x.id_empresa=@Id_Empresa "
        Sql = Sql + "  and x.id_cliente=c.id_cliente and x.id_sucursal<>@Id_Sucursal ),0) ExisteOtraSuc, "
        Sql = Sql + "  Coalesce ((Select count(*) From CLI_Rel_Suc_Ven_Cli x where x.id_empresa=@Id_Empresa "
        Sql = Sql + "  and x.id_cliente=c.id_cliente and x.id_sucursal=@Id_Sucursal ),0) ExisteEnSuc "
        Sql = Sql + "  From Clientes  C "
        ' Client 999999 and clients marked Eliminado are always left out, whatever the filter.
        Sql = Sql + " Where id_cliente <> '999999' And estatus<>'Eliminado' AND TIPO=@Tipo"
        If Trim(txtFiltro.Text) <> "" Then
            Parametros.Add(New SqlParameter("@Filtro", Trim(txtFiltro.Text)))
            ' With filter "ANA", rows match on Nombre or RFC containing ANA. With "123", the
            ' Id_cliente = @Filtro test is also added, so client 123 matches exactly.
            Sql = Sql + " And ( Nombre Like '%' + @Filtro + '%'"
            If IsNumeric(Trim(txtFiltro.Text)) Then
                Sql = Sql + " Or Id_cliente = @Filtro "
            End If
            Sql = Sql + " Or RFC Like '%' + @Filtro + '%')"
        End If
        If Trim(cmbEstatus.Text) <> "TODOS" And Trim(cmbEstatus.Text) <> "" Then
            Parametros.Add(New SqlParameter("@Estatus", Trim(cmbEstatus.Text)))
            Sql = Sql + " And Estatus = @Estatus "
        End If
        ' Keeps only clients linked to the given vendor in the link table, across all branches.
        If Len(Trim(txtId_Vendedor.Text)) > 0 Then
            Parametros.Add(New SqlParameter("@Id_EmpresaR", Glb_Id_Empresa))
            Parametros.Add(New SqlParameter("@Id_Vendedor", Trim(txtId_Vendedor.Text)))
            Sql = Sql + " And Id_Cliente in ( Select Id_Cliente From CLI_Rel_Suc_Ven_Cli R "
            Sql = Sql + " Where R.Id_Empresa= @Id_EmpresaR and R.Id_Vendedor=@Id_Vendedor) "
        End If
        Sql = Sql + " Order By Id_cliente Asc"
        Return Sql
    End Function


    Sub RellenaGrid()
        On Error GoTo L0
        ' Clearing the rows first keeps Fg equal to the index of the row just added.
        Grid.Rows.Clear()
        Dim Fg As Integer
        Dim sq As String = EstableceSQL()
        Dim cmd As New SqlCommand(sq, Glb_cnnServer())
        cmd.Parameters.AddRange(Parametros.ToArray())
        Dim dr As SqlDataReader
        dr = cmd.ExecuteReader()
        If dr.HasRows Then
            Cursor = Cursors.WaitCursor
            Fg = 0
            Do While dr.Read
                ' Values fill the columns by position: ExisteOtraSuc goes into the fifth column
                ' and ExisteEnSuc into the sixth. Telefono is selected but not shown.
                Grid.Rows.Add(Trim(dr("Id_Cliente")), _
                              Trim(dr("Nombre")), Trim(dr("RFC")), _
                              Trim(dr("Estatus")), Trim(dr("ExisteOtraSuc")), Trim(dr("ExisteEnSuc")))
                ' Any status other than NORMAL tints the row light pink.
                If Trim(dr("Estatus")) <> "NORMAL" Then
                    Grid.Rows(Fg).DefaultCellStyle.BackColor = System.Drawing.Color.LightPink
                End If
                Fg = Fg + 1
            Loop
        End If
        Cursor = Cursors.Default
        dr.Close()
        dr = Nothing
        ' The title shows the row count, for example "12 Clientes Encontradas".
        Me.Text = "" & Fg & " Clientes Encontradas"
        Grid.Focus()
        Exit Sub
' Any error in the query or the loop lands here. It restores the cursor, closes the reader if one
' was opened, and shows the error text.
L0:
        Cursor = Cursors.Default
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (RellenaGrid)")
    End Sub

    Private Sub cmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub Seleccionar()
        Dim iEnEstaSucursal As Integer
        Dim iEnOtrasSucursales As Integer
        If Grid.Rows.Count >= 1 Then
            ' Set up front and reset to 0 on the rejection path.
            Glb_iExisteCliente = 1
            ' Because of that pairing, ColEnOtraSucursal holds the count of links to
            ' txtId_Sucursal, and ColEnSucursal holds the count for other branches.
            iEnEstaSucursal = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEnOtraSucursal").Value
            iEnOtrasSucursales = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEnSucursal").Value
            If chkValidaSucursal.Checked = True Then
                ' If the branch check is on and both counts are zero, neither branch runs: the
                ' form stays open and Glb_iExisteCliente stays 1.
                If iEnEstaSucursal > 0 Then
                    Glb_IdCliente = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(0).Value.ToString)
                    Glb_NombreCliente = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(1).Value.ToString)
                    Me.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(0).Value.ToString) + " - " + Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(1).Value.ToString)
                    Me.Close()
                ElseIf iEnOtrasSucursales > 0 Then
                    Glb_iExisteCliente = 0
                    Glb_IdCliente = 0
                    Glb_NombreCliente = ""
                    MsgBox("El Cliente no esta asignado a la Sucursal " & Me.txtId_Sucursal.Text, MsgBoxStyle.Exclamation, "Atencion")
                    Exit Sub
                End If
            Else
                Glb_IdCliente = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(0).Value.ToString)
                Glb_NombreCliente = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(1).Value.ToString)
                Me.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(0).Value.ToString) + " - " + Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(1).Value.ToString)
                Me.Close()
            End If
        Else
            ' With an empty grid, the globals report that no client was chosen and the form stays
            ' open.
            Glb_iExisteCliente = 0
            Glb_IdCliente = 0
            Glb_NombreCliente = ""
        End If
        ' Runs on every path, so a later Load that finds the type blank falls back to CLIENTE.
        txtTipoCliente.Text = ""
    End Sub
    Private Sub Grid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        Seleccionar()
    End Sub

    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
    End Sub

    Private Sub Grid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        If e.KeyCode = Keys.Enter And Grid.Focused Then
            Seleccionar()
        End If
    End Sub

    Private Sub txtFiltro_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFiltro.KeyPress
        ' Chr(13) is the Enter key, so pressing Enter in the filter box runs the search.
        If e.KeyChar = Chr(13) Then
            RellenaGrid()
        End If
    End Sub

    Private Sub btnRegresar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegresar.Click
        ' Marks that no client was chosen, but leaves Glb_IdCliente and Glb_NombreCliente as they
        ' were.
        Glb_iExisteCliente = 0
        Me.Close()
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub
End Class
