Partial Public Class frmFact_Cli_Indirectos

    ''' <summary>
    ''' Marks a cell of an added article line by its state, with the colours frmFacturacion uses for
    ''' the same checks: 1 the quantity to capture (light yellow), 2 stock that covers the quantity
    ''' (green yellow), 3 a fault: stock short of the quantity, or an article without division or
    ''' department (red).
    ''' </summary>
    Private Sub LiberarCelda(Celda As DataGridViewCell, Modo As Integer)
        Select Case Modo
            Case 1
                Celda.Style.BackColor = Color.LightYellow
            Case 2
                Celda.Style.BackColor = Color.GreenYellow
            Case 3
                Celda.Style.BackColor = Color.Red
        End Select
    End Sub

End Class
