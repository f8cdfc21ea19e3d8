Imports System.Data.SqlClient

''' <summary>
''' Files a request for authorisation (ACTUALIZAR, REVOCAR, CANCELAR ...) of a customer's document.
''' The caller fills the read-only boxes before ShowDialog. Send stores the request in
''' CliHistorialAutorizaciones as PENDIENTE for the user chosen in "Enviar a", where it shows in
''' FrmAutorizacionesCli; the dialog then closes with DialogResult OK. Salir closes with Cancel.
''' </summary>
Public Class FrmCliSolicitaAutorizacion

    Private Sub FrmCliSolicitaAutorizacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargaUsuariosWeb(cbo_Solicita)
        CargaUsuariosWeb(cmbCorreoPara)
        ' The requester is the user of the session.
        cbo_Solicita.SelectedValue = Glb_Id_Usuario
        If Len(Trim(txtFechaSolicitud.Text)) = 0 Then txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
        txtMensaje.Focus()
    End Sub

    ''' <summary>Fills a combo with the users (Id as value, Nombre as text).</summary>
    Private Sub CargaUsuariosWeb(ByVal cbo As ComboBox)
        Dim dt As New DataTable
        Dim cmd As New SqlCommand("Select Id, Nombre From NombresUsuarioWeb Order By Nombre", Glb_cnnServer)
        Dim da As New SqlDataAdapter(cmd)
        da.Fill(dt)
        cbo.DataSource = dt
        cbo.ValueMember = "Id"
        cbo.DisplayMember = "Nombre"
        cbo.SelectedIndex = -1
    End Sub

    Private Sub cmdSend_Click(sender As Object, e As EventArgs) Handles cmdSend.Click
        On Error GoTo L0
        If cmbCorreoPara.SelectedIndex < 0 Then
            MsgBox("Debes Seleccionar Correctamente a La Persona A Quien Se le Enviara La Solictud", MsgBoxStyle.Critical, "Seleccionar Supervisor de Autorizacion")
            Exit Sub
        End If
        If Len(Trim(txtMensaje.Text)) = 0 Then
            MsgBox("Escribe el motivo de la solicitud", MsgBoxStyle.Exclamation, "Solicitud de Autorizacion")
            txtMensaje.Focus()
            Exit Sub
        End If

        Dim Sql As String = ""
        Sql = Sql & " Insert Into CliHistorialAutorizaciones "
        Sql = Sql & " (Id_Empresa, Tabla, Movimiento, Comentarios, FechaSolicitud, "
        Sql = Sql & "  Id_Solicita, Solicita, Id_Autoriza, Autoriza, Autoriza_Depto, Autorizado, TipoAutorizacion, "
        Sql = Sql & "  EstatusAutorizacion, Id_Usuario, Fum) "
        Sql = Sql & " Values (@Id_Empresa, @Tabla, @Movimiento, @Comentarios, GetDate(), "
        Sql = Sql & "  @Id_Solicita, @Solicita, @Id_Autoriza, @Autoriza, @Depto, 'PENDIENTE', @Tipo, "
        Sql = Sql & "  'ACTIVA', @Id_Usuario, GetDate()); "
        Sql = Sql & " Select Scope_Identity() "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Tabla", Trim(txtTabla.Text))
        cmd.Parameters.AddWithValue("@Movimiento", Trim(txtMovimiento.Text))
        ' The document, customer, branch and total go with the message, as the approver reads them.
        cmd.Parameters.AddWithValue("@Comentarios", Trim(txtMensaje.Text) & " | " & Trim(txtDocumento.Text) & " " & Trim(txtMovimiento.Text) & _
                                    " | Cliente " & Trim(txtId_Cliente.Text) & " " & Trim(TxtCliente.Text) & " | Suc. " & Trim(txt_Id_Sucursal.Text) & _
                                    " | Total " & Trim(txtTotal.Text) & " | " & Trim(txtConcepto.Text))
        cmd.Parameters.AddWithValue("@Id_Solicita", If(cbo_Solicita.SelectedValue, ""))
        cmd.Parameters.AddWithValue("@Solicita", If(cbo_Solicita.SelectedIndex >= 0, cbo_Solicita.Text, Glb_Usuario))
        cmd.Parameters.AddWithValue("@Id_Autoriza", cmbCorreoPara.SelectedValue)
        cmd.Parameters.AddWithValue("@Autoriza", cmbCorreoPara.Text)
        cmd.Parameters.AddWithValue("@Depto", Trim(txtDeptoAutoriza.Text))
        cmd.Parameters.AddWithValue("@Tipo", UCase(Trim(txtTipoAutorizacion.Text)))
        cmd.Parameters.AddWithValue("@Id_Usuario", Glb_Usuario)
        txtId_Autorizacion.Text = "" & cmd.ExecuteScalar()

        MsgBox("La Solicitud de Autorizacion  se ha registrado Correctamente" & vbCrLf & "Folio: " & txtId_Autorizacion.Text & "   Para: " & cmbCorreoPara.Text, MsgBoxStyle.Information, "Solicitud de Autorizacion")
        Me.DialogResult = DialogResult.OK
        Me.Close()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error " & Err.Number)
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The callers use the default instance and set BackColor only sometimes, so the message and
    ''' the colour go back to their start for the next request.
    ''' </summary>
    Private Sub FrmCliSolicitaAutorizacion_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        txtMensaje.Text = ""
        txtFechaSolicitud.Text = ""
        txtDeptoAutoriza.Text = ""
        Me.BackColor = SystemColors.Control
    End Sub

End Class
