Imports System.Data.SqlClient

''' <summary>
''' A supervisor's authorisation: the caller puts the permission key in txtPermisoAutorizacion and
''' reads the Supervisor global after ShowDialog. It is "SI" only when the user and password typed
''' are valid and that user holds the permission (ChecaPermisoDeUsuario); otherwise "NO".
''' </summary>
Public Class frmSupervisor

    Private Sub frmSupervisor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Supervisor starts at "NO", so closing the dialog from the title bar counts as a denial.
        Supervisor = "NO"
        txtUsuario.Text = ""
        txtPassword.Text = ""
        txtUsuario.Focus()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        On Error GoTo L0
        ' The user name is trimmed but the password is not, so spaces typed in the password count
        ' toward the match.
        If Trim(txtUsuario.Text) = "" Or txtPassword.Text = "" Then
            MsgBox("Captura el Usuario y la Contraseña del Supervisor", MsgBoxStyle.Exclamation, "Autorizacion")
            Exit Sub
        End If
        ' Any count above zero accepts the user and password pair.
        Dim cmd As New SqlCommand("Select Count(*) From Usuarios Where Usuario = @Usuario And Password = @Password", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Usuario", Trim(txtUsuario.Text))
        cmd.Parameters.AddWithValue("@Password", txtPassword.Text)
        If CInt(cmd.ExecuteScalar()) <= 0 Then
            MsgBox("Usuario o Contraseña incorrectos", MsgBoxStyle.Critical, "Autorizacion")
            ' After a failed login only the password is cleared, so the user can retype it without
            ' retyping the name.
            txtPassword.Text = ""
            txtPassword.Focus()
            Exit Sub
        End If
        ' The permission is checked for the supervisor typed here, using the key the caller placed
        ' in txtPermisoAutorizacion.
        If Not ChecaPermisoDeUsuario(Trim(txtUsuario.Text), Trim(txtPermisoAutorizacion.Text)) Then
            MsgBox("El Usuario " & Trim(txtUsuario.Text) & " no tiene el permiso " & Trim(txtPermisoAutorizacion.Text), MsgBoxStyle.Critical, "Permiso Denegado")
            txtPassword.Text = ""
            Exit Sub
        End If
        ' This is the only place "SI" is set, and it is reached only after both checks pass.
        Supervisor = "SI"
        Me.DialogResult = DialogResult.OK
        Me.Close()
        Exit Sub
L0:
        ' On an error Supervisor stays "NO" and the dialog stays open.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (Autorizacion)")
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Supervisor = "NO"
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmSupervisor_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The password is wiped on every close, so a reused instance never shows it again.
        txtPassword.Text = ""
    End Sub

End Class
