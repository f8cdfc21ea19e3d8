Imports System.Data.SqlClient

''' <summary>
''' Assigns a salesperson to a customer. The caller sets txtCliente and txtNombre, and either
''' txtId_Sucursal (the customer's relation with a branch, CLI_Rel_Suc_Ven_Cli) or txtOpcVendedor
''' 1, 2 or 3 (the column Id_Vendedor_1/2/3 of Clientes). Aceptar saves and closes with OK.
''' </summary>
Public Class FrmSelAsignaVendedor

    ''' <summary>
    ''' Fills the grid when the dialog opens; the filter box is normally blank then, so every
    ''' operating salesperson of the company is listed.
    ''' </summary>
    Private Sub FrmSelAsignaVendedor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        ' Any failure shows its message and leaves the method; the rows are cleared before the
        ' reader runs, so a query that fails there leaves the grid empty.
        On Error GoTo L0
        Dim Sql As String = ""
        Sql = Sql & " Select Id_Vendedor, Nombre, Coalesce(Email,'') As Email From Vendedores "
        Sql = Sql & " Where Id_Empresa = @Id_Empresa And Estatus = 'OPERANDO' "
        ' The filter matches anywhere in the name or the key, so "ra" finds both "Laura" and
        ' "Sara"; @Filtro is added below in every case and is simply unused when the filter is
        ' blank.
        If Trim(txtFiltro.Text) <> "" Then Sql = Sql & " And (Nombre Like '%' + @Filtro + '%' Or Clave Like '%' + @Filtro + '%') "
        Sql = Sql & " Order By Nombre "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Filtro", Trim(txtFiltro.Text))
        Grid.Rows.Clear()
        Dim Dr As SqlDataReader = cmd.ExecuteReader
        While Dr.Read
            ' Values go in by position, so the grid's columns must keep this order; Aceptar reads
            ' the id back from ColClave and the name from ColNombre.
            Grid.Rows.Add(Trim(Dr("Id_Vendedor")), Trim(Dr("Nombre")), Trim(Dr("Email")))
        End While
        Dr.Close()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (RellenaGrid)")
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        On Error GoTo L0
        ' With no current row the click does nothing and shows no message.
        If Grid.CurrentRow Is Nothing Then Exit Sub
        Dim sVendedor As String = Trim("" & Grid.CurrentRow.Cells("ColClave").Value)
        If MsgBox("Asignar a " & Trim("" & Grid.CurrentRow.Cells("ColNombre").Value) & " al cliente " & Trim(txtNombre.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Asignar Vendedor") = MsgBoxResult.No Then Exit Sub

        Dim Sql As String
        Dim cmd As SqlCommand
        ' A branch set by the caller wins: txtOpcVendedor is read only when txtId_Sucursal is
        ' blank.
        If Trim(txtId_Sucursal.Text) <> "" Then
            ' One batch updates the customer's relation with the branch when it exists and inserts
            ' it otherwise, so assigning twice replaces the salesperson instead of adding a second
            ' row.
            Sql = " If Exists (Select 1 From CLI_Rel_Suc_Ven_Cli Where Id_Empresa = @Id_Empresa And Id_Sucursal = @Id_Sucursal And Id_Cliente = @Id_Cliente) " &
                  "   Update CLI_Rel_Suc_Ven_Cli Set Id_Vendedor = @Id_Vendedor Where Id_Empresa = @Id_Empresa And Id_Sucursal = @Id_Sucursal And Id_Cliente = @Id_Cliente " &
                  " Else " &
                  "   Insert Into CLI_Rel_Suc_Ven_Cli (Id_Empresa, Id_Sucursal, Id_Vendedor, Id_Cliente) Values (@Id_Empresa, @Id_Sucursal, @Id_Vendedor, @Id_Cliente) "
            cmd = New SqlCommand(Sql, Glb_cnnServer)
            cmd.Parameters.AddWithValue("@Id_Sucursal", Trim(txtId_Sucursal.Text))
        Else
            Dim sColumna As String
            ' Val gives 2 for "2" and 3 for "3"; blank, "1", text or any other number fall to
            ' Id_Vendedor_1, and the column name put into the SQL can only be one of these three
            ' literals.
            Select Case Val(txtOpcVendedor.Text)
                Case 2 : sColumna = "Id_Vendedor_2"
                Case 3 : sColumna = "Id_Vendedor_3"
                Case Else : sColumna = "Id_Vendedor_1"
            End Select
            Sql = " Update Clientes Set " & sColumna & " = @Id_Vendedor Where Id_Empresa = @Id_Empresa And Id_Cliente = @Id_Cliente "
            cmd = New SqlCommand(Sql, Glb_cnnServer)
        End If
        ' The parameters that both statements use are added after the branch; only the relation
        ' statement gets @Id_Sucursal.
        cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Id_Cliente", Trim(txtCliente.Text))
        cmd.Parameters.AddWithValue("@Id_Vendedor", sVendedor)
        cmd.ExecuteNonQuery()
        ' OK is set only after the statement ran; an error jumps to L0 and leaves the dialog open.
        Me.DialogResult = DialogResult.OK
        Me.Close()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (Asignar Vendedor)")
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The callers use the default instance and set only one of branch or column, so both are
    ''' cleared for the next use.
    ''' </summary>
    Private Sub FrmSelAsignaVendedor_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        txtId_Sucursal.Text = ""
        txtOpcVendedor.Text = ""
    End Sub

End Class
