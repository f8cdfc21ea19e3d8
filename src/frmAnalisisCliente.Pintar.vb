Partial Public Class frmAnalisisCliente

    ''' <summary>Paints every row of the customer's sales grid with the given background colour.</summary>
    Private Sub pintargrid(ByVal Color As Color)
        For Each Renglon As DataGridViewRow In dgvVentasCliente.Rows
            Renglon.DefaultCellStyle.BackColor = Color
        Next
    End Sub
End Class
