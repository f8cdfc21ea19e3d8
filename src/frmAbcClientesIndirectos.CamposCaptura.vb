' Reacts to capture fields: leaving the country reloads its states, leaving the name derives the
' key and warns of duplicates, and the record-count box accepts only numeric keys.
Partial Public Class frmAbcClientesIndirectos
    Inherits System.Windows.Forms.Form

    Private Sub CmbPais_LostFocus(sender As Object, e As System.EventArgs) Handles CmbPais.LostFocus
        ' Skips the state reload when the country text is blank or whitespace only.
        If Len(Trim(CmbPais.Text)) > 0 Then
            pubRellenarCboEstados(CmbEstado, CStr(CmbPais.SelectedValue), False)
        End If
    End Sub


    Private Sub txtNombre_LostFocus(sender As Object, e As System.EventArgs) Handles txtNombre.LostFocus
        If Len(Trim(txtNombre.Text)) > 0 Then
            ' Overwrites any typed key with one derived from the name each time focus leaves it.
            txtClabe.Text = SClave(txtNombre.Text)
            Dim SAviso As String = ExisteClienteClabeNombre(txtClabe.Text)
            If Len(Trim(SAviso)) > 0 Then
                MsgBox(SAviso, MsgBoxStyle.Exclamation, "Ya existe un Cliente con ese nombre")
            End If
        End If
    End Sub

    Private Sub cboNRegistros_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboNRegistros.KeyPress
        ' Setting Handled discards any keystroke IsNumeric rejects.
        If Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub


    Private Sub TxtClienteConsulta_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtClienteConsulta.TextChanged

    End Sub
End Class
