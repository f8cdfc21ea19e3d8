' Shows the status-change history of clients for the current company, read from CliCambioEstatus
' into a grid. On load, a client id already in the text box gets its name filled in first, and
' then the grid is filled. The refresh button refills the grid. The name comes from
' Glb_NombreCliente after CLI_SP_TraerDatosxCliente runs.
Imports System.Data.SqlClient
Imports torreVio.Conexiones
Imports torreVio.NetVariables

Public Class frmCliHistorialCambioEstatus


    Private Sub frmCliHistorialCambioEstatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Me.txtId_Cliente.Text.Trim.Length > 0 Then
            txtId_Cliente_LostFocus(sender, e)
            RellenaHistCambioEstatussCli()
        End If
    End Sub


    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaHistCambioEstatussCli()
    End Sub


    Private Sub RellenaHistCambioEstatussCli()
        On Error GoTo L0
        Dim Sql As String = ""

        Sql = Sql & " select * "
        Sql = Sql & " from CliCambioEstatus "
        Sql = Sql & " Where Id_Empresa = @Id_Empresa"
        ' With an empty id, no client filter is added, so every row of the company is listed.
        If Me.txtId_Cliente.Text.Length > 0 Then
            Sql = Sql & " and Id_Cliente = @Id_Cliente"
        End If
        Sql = Sql & " order by id "

        Dim Comando As SqlCommand

        Grid.Rows.Clear()

        Comando = New SqlCommand(Sql, Glb_cnnServer)
        Comando.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa & "")
        If Me.txtId_Cliente.Text.Length > 0 Then
            Comando.Parameters.AddWithValue("@Id_Cliente", Me.txtId_Cliente.Text.Trim)
        End If
        Dim r As SqlDataReader = Comando.ExecuteReader
        If r.HasRows = True Then
            Do While r.Read
                ' The second column is left empty. Rows arrive ordered by id.
                Grid.Rows.Add(r.Item("id"), Nothing, Trim(r.Item("EstatusAnt")), Trim(r.Item("Estatus")), Trim(r.Item("Razon")), Trim(r.Item("Fum")), Trim(r.Item("Id_usuario")))
            Loop
        End If
        r.Close()
        r = Nothing
        Exit Sub
L0:
        MsgBox(Err.Description, vbOKOnly, "Error (RellenaHistCambioEstatussCli)")
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdRegresar.Click
        Me.Close()
    End Sub

    Private Sub txtId_Cliente_LostFocus(sender As Object, e As EventArgs) Handles txtId_Cliente.LostFocus
        On Error Resume Next
        If Me.txtId_Cliente.Text.Trim.Length > 0 Then
            CLI_SP_TraerDatosxCliente(Trim(Me.txtId_Cliente.Text))
            Me.txtNomCliente.Text = Glb_NombreCliente
        End If
    End Sub


End Class
