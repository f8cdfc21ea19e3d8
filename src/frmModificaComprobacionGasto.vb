Imports System.Data.SqlClient

''' <summary>
''' Edits the amounts of one receipt of an expense claim (ComprobacionGastos, row txtSolicitud /
''' txtRenglon). The caller fills the boxes from the grid; the total is subtotal plus both VATs.
''' Guardar updates the row and closes with OK; the caller reloads its grid afterwards.
''' </summary>
Public Class frmModificaComprobacionGasto

    ''' <summary>
    ''' Runs when focus leaves any of the three amount boxes. Each part is rounded to two decimals
    ''' before adding. For example, 100.005 rounds to even, giving 100.00, and 100.00 + 16.00 + 0
    ''' shows 116.00.
    ''' </summary>
    Private Sub Recalcula(sender As Object, e As EventArgs) Handles txtSubtotalACompo.Leave, txtIVA16.Leave, txtIVA8.Leave
        txtTotalAComp.Text = (Math.Round(Importe(txtSubtotalACompo), 2) + Math.Round(Importe(txtIVA16), 2) + Math.Round(Importe(txtIVA8), 2)).ToString("N2")
    End Sub

    ''' <summary>
    ''' Text that does not parse, including an empty box, counts as 0.
    ''' </summary>
    Private Function Importe(ByVal t As TextBox) As Decimal
        Dim d As Decimal
        If Decimal.TryParse(Trim(t.Text), d) Then Return d
        Return 0
    End Function

    Private Sub cmdGuardar_Click(sender As Object, e As EventArgs) Handles cmdGuardar.Click
        ' Any runtime error from here on, including the database update, jumps to L0. The message
        ' is shown and the form stays open.
        On Error GoTo L0
        Dim d As Decimal
        For Each t As TextBox In New TextBox() {txtSubtotalACompo, txtIVA16, txtIVA8}
            ' A negative or unparsable amount stops the save and puts the focus on that box. Zero
            ' is accepted.
            If Not Decimal.TryParse(Trim(t.Text), d) OrElse d < 0 Then
                MsgBox("El Subtotal o el impuesto no pueden  estar vacíos, favor de colocar un  cero ", vbInformation, "Error")
                t.Focus()
                Exit Sub
            End If
        Next
        ' Recomputed here so the stored Total always equals the three rounded parts, even if the
        ' total box was edited by hand.
        Recalcula(sender, e)
        Dim Sql As String = " Update ComprobacionGastos Set Subtotal = @Subtotal, Iva16 = @Iva16, Iva8 = @Iva8, Total = @Total " &
                            " Where Solicitud = @Solicitud And Renglon = @Renglon "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Subtotal", Math.Round(Importe(txtSubtotalACompo), 2))
        cmd.Parameters.AddWithValue("@Iva16", Math.Round(Importe(txtIVA16), 2))
        cmd.Parameters.AddWithValue("@Iva8", Math.Round(Importe(txtIVA8), 2))
        ' Total is read back from the N2 text that Recalcula just wrote, so it already has two
        ' decimals.
        cmd.Parameters.AddWithValue("@Total", Importe(txtTotalAComp))
        cmd.Parameters.AddWithValue("@Solicitud", Trim(txtSolicitud.Text))
        cmd.Parameters.AddWithValue("@Renglon", Trim(txtRenglon.Text))
        cmd.ExecuteNonQuery()
        ' The OK result is what tells the caller the row changed and its grid should be reloaded.
        Me.DialogResult = DialogResult.OK
        Me.Close()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (Modificar Comprobacion)")
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
