''' <summary>
''' Lets the user move a client to another price list, filling the combo on load and, on save,
''' rejecting the placeholder or unchanged choice before writing through Conexiones.
''' </summary>
Public Class frmModificarListaPrecio
    Private Sub frmModificarListaPrecio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Conexiones.PubRellenarListaPrecios(cmbListaPrecios, True)
    End Sub

    Private Sub btnGuardarDaos_Click(sender As Object, e As EventArgs) Handles btnGuardarDaos.Click
        If cmbListaPrecios.Text = "SELECCIONAR" Then
            MsgBox("Debe seleccionar una Lista de precio valida", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If

        ' Compares display text with the current list's text box, not ids.
        If cmbListaPrecios.Text = txtLpActual.Text Then
            MsgBox("El cliente tiene asignada la misma lista de precios.", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If

        ' The form closes only on success; on failure it stays open for another try.
        If Conexiones.ActualizarListaPrecio(txtid_empresa.Text, txtidClienteLista.Text, CInt(cmbListaPrecios.SelectedValue)) = True Then
            MsgBox("Se actualizo la información del cliente " & txtNombreClienteLista.Text, MsgBoxStyle.Information, "Informacion")
            Me.Close()
        Else
            MsgBox("No se pudo actualizar la información del cliente " & txtNombreClienteLista.Text, MsgBoxStyle.Exclamation, "Error")
        End If
    End Sub
End Class
