Imports System.Data.SqlClient

''' <summary>
''' Picks a supplier (Proveedores). The caller reads Glb_Proveedor (code, "" when cancelled) and
''' Glb_EstatusProveedor after ShowDialog.
''' </summary>
Public Class frmSelProveedor

    Private Sub frmSelProveedor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both outputs start empty, so a dialog closed from the title bar returns no supplier.
        Glb_Proveedor = ""
        Glb_EstatusProveedor = ""
        ' Every supplier of the current company is listed on open. The filter box narrows the list
        ' only when the user refreshes.
        RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        On Error GoTo L0
        Dim Sql As String = ""
        ' Coalesce turns a null RFC or status into "", so the Trim calls below always receive
        ' text.
        Sql = Sql & " Select Id_Proveedor, Nombre, Coalesce(Rfc,'') As Rfc, Coalesce(Estatus,'') As Estatus "
        Sql = Sql & " From Proveedores Where Id_Empresa = @Id_Empresa "
        ' The filter matches the name or RFC as a substring, or the id exactly as text. For
        ' example, "12" finds supplier 12 by id but not 120, unless "12" also appears in 120's
        ' name or RFC.
        If Trim(txtFiltro.Text) <> "" Then Sql = Sql & " And (Nombre Like '%' + @Filtro + '%' Or Rfc Like '%' + @Filtro + '%' Or Cast(Id_Proveedor As Varchar(20)) = @Filtro) "
        Sql = Sql & " Order By Nombre "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Filtro", Trim(txtFiltro.Text))
        Grid.Rows.Clear()
        Dim Dr As SqlDataReader = cmd.ExecuteReader
        While Dr.Read
            Grid.Rows.Add(Trim(Dr("Id_Proveedor")), Trim(Dr("Nombre")), Trim(Dr("Rfc")), Trim(Dr("Estatus")))
            ' A supplier whose trimmed, upper-cased status does not begin with "NORM" is painted
            ' light pink, and that includes an empty status. For example, "Normal" stays white,
            ' while "BLOQUEADO" and "" turn pink.
            If Mid(UCase(Trim(Dr("Estatus"))), 1, 4) <> "NORM" Then Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
        End While
        Dr.Close()
        ' The title reports how many suppliers the last search returned.
        Me.Text = Grid.Rows.Count & " Proveedores Encontrados"
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (RellenaGrid)")
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub txtFiltro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFiltro.KeyPress
        If e.KeyChar = ChrW(13) Then RellenaGrid()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If Grid.CurrentRow Is Nothing Then Exit Sub
        Glb_Proveedor = Trim("" & Grid.CurrentRow.Cells("ColProveedor").Value)
        ' The status is handed back along with the code, so the caller can decide what to do with
        ' a supplier painted pink here.
        Glb_EstatusProveedor = Trim("" & Grid.CurrentRow.Cells("ColEstatus").Value)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        If e.RowIndex >= 0 Then cmdAceptar_Click(sender, e)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Glb_Proveedor = ""
        Glb_EstatusProveedor = ""
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
