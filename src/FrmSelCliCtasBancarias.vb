Imports System.Data.SqlClient

''' <summary>
''' Picks one of the customer's bank accounts (Cli_CtasBancarias, kept in frmAbcCtasBancariasCli).
''' The caller sets txtId_Cliente and reads Glb_CliCtaBancaria after ShowDialog ("" when none).
''' </summary>
Public Class FrmSelCliCtasBancarias

    Private Sub FrmSelCliCtasBancarias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Cleared on open so that a dialog closed with the window's close box, which runs neither
        ' button, still leaves "" for the caller.
        Glb_CliCtaBancaria = ""
        RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        On Error GoTo L0
        Dim Sql As String = ""
        Sql = Sql & " Select B.Nombre As NombreBanco, C1.NoCtaBancaria, C1.Fum "
        Sql = Sql & " From Cli_CtasBancarias C1 Inner Join Bancos B On C1.Id_Banco = B.Id "
        Sql = Sql & " Where C1.Id_Empresa = @IdEmpresa And C1.Id_Cliente = @IdCliente "
        ' The filter matches anywhere in the bank's name or the account number.
        If Trim(txtFiltro.Text) <> "" Then Sql = Sql & " And (B.Nombre Like '%' + @Filtro + '%' Or C1.NoCtaBancaria Like '%' + @Filtro + '%') "
        Sql = Sql & " Order By B.Nombre "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@IdEmpresa", "" & Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@IdCliente", Trim(txtId_Cliente.Text))
        cmd.Parameters.AddWithValue("@Filtro", Trim(txtFiltro.Text))
        Grid.Rows.Clear()
        Dim Dr As SqlDataReader = cmd.ExecuteReader
        While Dr.Read
            ' Only Fum is joined to "" first, so a NULL there shows as a blank cell.
            Grid.Rows.Add(Trim(Dr("NombreBanco")), Trim(Dr("NoCtaBancaria")), Trim("" & Dr("Fum")))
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
        ' With no current row Aceptar does nothing and the dialog stays open.
        If Grid.CurrentRow Is Nothing Then Exit Sub
        ' Only the account number goes back to the caller; the bank's name is not returned.
        Glb_CliCtaBancaria = Trim("" & Grid.CurrentRow.Cells("ColCuenta").Value)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        ' RowIndex is -1 on the header, so only a double click on a data row accepts, through the
        ' same path as Aceptar.
        If e.RowIndex >= 0 Then cmdAceptar_Click(sender, e)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Cancel leaves "" for the caller whatever was shown.
        Glb_CliCtaBancaria = ""
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
