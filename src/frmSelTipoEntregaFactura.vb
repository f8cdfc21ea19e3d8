''' <summary>
''' Changes an invoice's delivery type. Accept needs non-blank invoice text and one of two options,
''' and asks the user to confirm. It then sends the trimmed invoice and an option code to
''' Conexiones.ALM_SP_ActualizaTipoEntregaFactura. A zero first result sets iActualizaGrid to 1 and
''' closes the form, while cancel closes it with 0.
''' </summary>
Public Class frmSelTipoEntregaFactura
    Private Sub frmSelTipoEntregaFactura_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        If Len(Trim(txtMovimientoFactura.Text)) > 0 Then
            ' With neither option chosen the click returns silently, with no message.
            If rbCliente.Checked = False And rbReparto.Checked = False Then Exit Sub

            If MsgBox("Deseas Cambiar el Tipo de Entrga de la Factura " + txtMovimientoFactura.Text + " ?", MsgBoxStyle.OkCancel, "Tipo de Entrega") = MsgBoxResult.Ok Then
                ' The second element is 1 when rbCliente is checked and otherwise 2, since
                ' rbReparto must be checked by this point.
                Dim vFactura() As String = {Trim(txtMovimientoFactura.Text), IIf(rbCliente.Checked, 1, 2)}
                Dim vResp(4) As String


                vResp = Conexiones.ALM_SP_ActualizaTipoEntregaFactura(vFactura)
                ' Any nonzero numeric value in the first response element counts as failure and
                ' keeps the form open.
                If Val(vResp(0)) <> 0 Then
                    MsgBox("No fue posible  Actualizar el registro, verifique informacion e intente nuevamente ", MsgBoxStyle.Exclamation, "")
                Else
                    MsgBox("El registo se ha actualizado Satisfactoriamente", MsgBoxStyle.Information, "")
                    iActualizaGrid = 1
                    Me.Close()
                End If
            End If
        End If
    End Sub
    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        Me.Close()
        iActualizaGrid = 0

    End Sub

    Private Sub pnlTipoEntrega_Paint(sender As Object, e As PaintEventArgs) Handles pnlTipoEntrega.Paint

    End Sub
End Class
