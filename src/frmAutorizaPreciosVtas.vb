''' <summary>
''' Controls come from the designer file; users cannot edit, add or delete grid rows.
''' </summary>
Public Class frmAutorizaPreciosVtas

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click

    End Sub
End Class
