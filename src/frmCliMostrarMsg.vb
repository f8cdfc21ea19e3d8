''' <summary>
''' A notice with a title (lbl_Titulo), a highlighted line (lblSubTitulo) and a note (lbl_Nota),
''' all set by the caller before ShowDialog.
''' </summary>
Public Class frmCliMostrarMsg

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
