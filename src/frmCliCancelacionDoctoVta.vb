Imports System.Data.SqlClient

''' <summary>
''' Cancels a quote or sales order that has not been placed. The caller fills the read-only boxes
''' and sets lbl_Titulo and lbl_Nota; for a placed order (COLOCADO) it relabels cmdEjecutar
''' "OMITIR", and the order is then marked OMITIDO for a supervisor's review instead of cancelled.
''' The reason comes from CLI_RazonCancelacionDoctoVtas. Done closes with OK; the caller reloads.
''' </summary>
Public Class frmCliCancelacionDoctoVta

    ''' <summary>
    ''' Loads the reasons with Id as the value and Descripcion as the shown text, sorted by
    ''' description. SelectedIndex -1 leaves none picked, so the user must choose one before
    ''' executing. If the query fails, the combo stays empty and nothing can be executed.
    ''' </summary>
    Private Sub frmCliCancelacionDoctoVta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo L0
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(New SqlCommand("Select Id, Descripcion From CLI_RazonCancelacionDoctoVtas Order By Descripcion", Glb_cnnServer))
        da.Fill(dt)
        cboRazonCancelacion.DataSource = dt
        cboRazonCancelacion.ValueMember = "Id"
        cboRazonCancelacion.DisplayMember = "Descripcion"
        cboRazonCancelacion.SelectedIndex = -1
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (Razones de Cancelacion)")
    End Sub

    Private Sub cmdEjecutar_Click(sender As Object, e As EventArgs) Handles cmdEjecutar.Click
        On Error GoTo L0
        If cboRazonCancelacion.SelectedIndex < 0 Then
            MsgBox("El Campo Razon de Cancelación es obligatorio", MsgBoxStyle.OkOnly, "Información Requerida")
            Exit Sub
        End If
        ' The mode comes from the button's caption, trimmed and uppercased, so " omitir " also
        ' means omit; any other caption cancels.
        Dim bOmitir As Boolean = (UCase(Trim(cmdEjecutar.Text)) = "OMITIR")
        Dim sEstatus As String = If(bOmitir, "OMITIDO", "CANCELADO")
        If MsgBox("Deseas " & If(bOmitir, "Omitir", "Cancelar") & " el Documento : " & Trim(txtMovimiento.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then Exit Sub

        Dim Sql As String = ""
        Sql = Sql & " Update Facturas Set Estatus = @Estatus, RazonCancelacion = @Razon, "
        Sql = Sql & " ComentarioCancelacion = @Comentarios, Id_Usuario = @Id_Usuario, Fum = GetDate() "
        ' Documents already CANCELADO, FACTURADO or REMISIONADO are excluded, so repeating the
        ' action or targeting a billed document updates zero rows and ends in the "no se pudo"
        ' message. An OMITIDO document can still be changed.
        Sql = Sql & " Where Id_Empresa = @Id_Empresa And Movimiento = @Movimiento And Estatus Not In ('CANCELADO','FACTURADO','REMISIONADO') "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Estatus", sEstatus)
        ' The reason is stored as its description text, not its Id.
        cmd.Parameters.AddWithValue("@Razon", cboRazonCancelacion.Text)
        cmd.Parameters.AddWithValue("@Comentarios", Trim(txtComentarios.Text))
        cmd.Parameters.AddWithValue("@Id_Usuario", Glb_Usuario)
        cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Movimiento", Trim(txtMovimiento.Text))
        ' A count above zero closes with OK, which tells the caller to reload; zero keeps the
        ' dialog open so the status can be checked.
        If cmd.ExecuteNonQuery() > 0 Then
            MsgBox("El Documento " & Trim(txtMovimiento.Text) & " quedo " & sEstatus, MsgBoxStyle.Information, "Atencion")
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MsgBox("El Documento " & Trim(txtMovimiento.Text) & " no se pudo " & If(bOmitir, "omitir", "cancelar") & ", revise su estatus", MsgBoxStyle.Exclamation, "Atencion")
        End If
        Exit Sub
L0:
        ' Any failing step lands here with the error number in the title, and the dialog stays
        ' open.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error " & Err.Number)
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        ' Reached only while no update has succeeded, since a success closes the dialog at once.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
