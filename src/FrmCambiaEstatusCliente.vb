Imports System.Data.SqlClient

''' <summary>
''' Changes a customer's status. The caller sets TxtClienteConsulta, txtNombre and
''' lblEstatusActual. Aceptar updates Clientes and records the change, with its reason, in
''' CliCambioEstatus (listed by frmCliHistorialCambioEstatus); the dialog closes with OK.
''' </summary>
Public Class FrmCambiaEstatusCliente

    ''' <summary>
    ''' Load fills the combo with the five fixed statuses and leaves none selected and the reason
    ''' empty, so Aceptar's first check refuses to save until the user picks a status.
    ''' </summary>
    Private Sub FrmCambiaEstatusCliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboEstatus.Items.Clear()
        cboEstatus.Items.AddRange(New Object() {"NORMAL", "SUSPENDIDO", "BLOQUEADO", "JURIDICO", "INACTIVO"})
        cboEstatus.SelectedIndex = -1
        txtRazon.Text = ""
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        On Error GoTo L0
        ' Three checks run before any database work. Each one shows a message and exits, leaving
        ' the dialog open.
        If cboEstatus.SelectedIndex < 0 Then
            MsgBox("Selecciona el nuevo estatus", MsgBoxStyle.Exclamation, "Cambiar Estatus")
            Exit Sub
        End If
        ' The comparison ignores case and surrounding spaces. For example, a label reading "
        ' Normal" matches NORMAL and is refused as no change.
        If UCase(Trim(cboEstatus.Text)) = UCase(Trim(lblEstatusActual.Text)) Then
            MsgBox("El cliente ya tiene el estatus " & cboEstatus.Text, MsgBoxStyle.Exclamation, "Cambiar Estatus")
            Exit Sub
        End If
        ' A reason of only spaces counts as empty.
        If Len(Trim(txtRazon.Text)) = 0 Then
            MsgBox("La razon del cambio es obligatoria", MsgBoxStyle.Exclamation, "Cambiar Estatus")
            txtRazon.Focus()
            Exit Sub
        End If
        Dim Sql As String = ""
        ' Both statements run in one batch and share the parameters. @EstatusAnt is the label's
        ' text and @Estatus the new choice, so the history row keeps the old and new status side
        ' by side, and Fum takes the server's time from GetDate().
        Sql = Sql & " Update Clientes Set Estatus = @Estatus Where Id_Empresa = @Id_Empresa And Id_Cliente = @Id_Cliente; "
        Sql = Sql & " Insert Into CliCambioEstatus (Id_Empresa, Id_Cliente, EstatusAnt, Estatus, Razon, Fum, Id_Usuario) "
        Sql = Sql & " Values (@Id_Empresa, @Id_Cliente, @EstatusAnt, @Estatus, @Razon, GetDate(), @Id_Usuario) "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Id_Cliente", Trim(TxtClienteConsulta.Text))
        cmd.Parameters.AddWithValue("@EstatusAnt", Trim(lblEstatusActual.Text))
        cmd.Parameters.AddWithValue("@Estatus", Trim(cboEstatus.Text))
        cmd.Parameters.AddWithValue("@Razon", Trim(txtRazon.Text))
        cmd.Parameters.AddWithValue("@Id_Usuario", Glb_Usuario)
        ' If the batch fails, control jumps to L0, which shows the error, and the dialog stays
        ' open.
        cmd.ExecuteNonQuery()
        MsgBox("Estatus cambiado a " & cboEstatus.Text, MsgBoxStyle.Information, "Cambiar Estatus")
        ' Setting DialogResult before Close lets the caller of ShowDialog tell a saved change from
        ' cmdCancelar's Cancel.
        Me.DialogResult = DialogResult.OK
        Me.Close()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (Cambiar Estatus)")
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
