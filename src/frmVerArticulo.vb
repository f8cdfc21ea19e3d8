''' <summary>
''' Shows an article's picture, which the caller puts in pictureBox1 before ShowDialog. Escape or
''' a click closes it.
''' </summary>
Public Class frmVerArticulo

    Private Sub frmVerArticulo_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub pictureBox1_Click(sender As Object, e As EventArgs) Handles pictureBox1.Click
        Me.Close()
    End Sub

End Class
