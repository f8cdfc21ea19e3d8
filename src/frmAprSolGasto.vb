''' <summary>
''' Approves an expense request. On load it copies the requested amount into the approved-amount box
''' and picks a name prefix from the expense type. It uses that prefix and the current company to
''' fill the payment-account combo, then shows any finance comment stored for the request. Accept
''' passes the approved amount, selected account, current user, payment date and admin comment to
''' COMP_SP_Aprueba_Gasto, then closes the form.
''' </summary>
Public Class frmAprSolGasto

    ''' <summary>
    ''' Types other than the three listed leave this empty, so the pattern becomes "%" and matches
    ''' every account name for the company.
    ''' </summary>
    Dim Nombre As String = ""

    Private Sub frmAprSolGasto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo L3
        txtMontoAprobado.Focus()
        txtMontoAprobado.Text = Me.txtAprMonto.Text

        Dim dtsCaja As DataSet
        Select Case Me.lblTpoGastoAprobado.Text
            Case "SOLICITUD DE GASTOS"
                Nombre = "B"
            Case "CAJA CHICA"
                Nombre = "B"
            Case "MONEDERO ELECTRONICO"
                Nombre = "D"
        End Select

        Dim cmd As SqlClient.SqlCommand
        Dim strSQL As String = "select * from PagoSolcitudesGastosCajaChica where nombre like @nombre AND  id_empresa = @empresa "
        cmd = New SqlClient.SqlCommand(strSQL, Glb_cnnServer())
        ' The trailing % makes this a prefix match, so "D" matches any account name starting with
        ' D.
        cmd.Parameters.AddWithValue("@nombre", Nombre & "%")
        cmd.Parameters.AddWithValue("@empresa", Glb_Id_Empresa)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        dtsCaja = New DataSet
        da.Fill(dtsCaja)
        ' With select *, the display text comes from the second column and the value from the
        ' first, so the account CmdAceptar sends depends on the table's column order.
        CmbCTA_ABONO.DataSource = dtsCaja.Tables(0)
        CmbCTA_ABONO.DisplayMember = dtsCaja.Tables(0).Columns(1).Caption
        CmbCTA_ABONO.ValueMember = dtsCaja.Tables(0).Columns(0).Caption.Trim

        cmd = Nothing

        CargarComentarioFinanzas()
        Exit Sub
' If loading fails, the combo can stay empty and the finance comment is never loaded.
L3:
        cmd = Nothing
        If dtsCaja IsNot Nothing Then dtsCaja.Clear()
        MsgBox(Err.Description, , "Error (CargaCajaChica)")
    End Sub

    Private Sub CargarComentarioFinanzas()
        Try
            ' COALESCE turns a missing comment or authorizer into an empty string rather than
            ' DBNull.
            Dim cmd As New SqlClient.SqlCommand("SELECT COALESCE(Comentario_Finanzas,'') c, COALESCE((SELECT RTRIM(LTRIM(Nombre)) FROM Nom_Empleados WHERE Id_Empleado=g.id_Autoriza_Finanzas),'') aut FROM Gastos g WHERE Solicitud=@s", Glb_cnnServer())
            cmd.Parameters.AddWithValue("@s", txtAprSolicitud.Text)
            Using dr = cmd.ExecuteReader
                If dr.Read Then
                    Dim autorizo = dr("aut").ToString.Trim
                    Dim comentario = dr("c").ToString.Trim
                    ' When an authorizer exists, the name goes on its own line above the comment.
                    If autorizo <> "" Then
                        txtComentarioFinanzas.Text = "Autorizó: " & autorizo & vbCrLf & comentario
                    Else
                        txtComentarioFinanzas.Text = comentario
                    End If
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        On Error GoTo L0
        Me.Cursor = Cursors.WaitCursor

        ' Empty or non-numeric text fails this conversion and jumps to L0. Any later error through the
        ' save lands in L1, shows its own description and leaves the form open.
        Dim monto As Double = txtMontoAprobado.Text
        On Error GoTo L1
        Dim solicitud As String = txtAprSolicitud.Text
        ' This is the first-column value bound at load, not the displayed text.
        Dim cuenta As String = CmbCTA_ABONO.SelectedValue
        Dim fechaPago As String = DpFecha.Value.ToString("yyyy-MM-dd")
        ' The form closes only if this call returns without error.
        COMP_SP_Aprueba_Gasto(solicitud, monto, cuenta, Glb_Id_Usuario, fechaPago, Trim(Me.txtComentarioAdmin.Text))
        Me.Cursor = Cursors.Default
        Me.Close()
        Exit Sub
L0:
        MsgBox("El Monto no debe ser vacio o en cero ", MsgBoxStyle.Information, "Monto Incorrecta")
        txtMontoAprobado.Focus()
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, , "Error (CmdAceptar)")
    End Sub

End Class
