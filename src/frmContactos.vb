Imports System.Data.SqlClient

''' <summary>
''' Keeps a customer's contacts (CLI_Contactos): the grid is edited in place, Guardar stores the
''' rows, Eliminar deletes the current one. Callers set txtIdClienteConsulta and
''' txtNomClienteConsulta (and lock them), and MostrarTodasEmpresas to list the customer's
''' contacts of every company rather than only the session's.
''' </summary>
Public Class frmContactos

    ''' <summary>
    ''' Read by RellenaGrid on every reload, so it must be set before the form is shown; Load runs
    ''' the first query.
    ''' </summary>
    Public MostrarTodasEmpresas As Boolean = False

    Private Sub frmContactos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        On Error GoTo L0
        Grid.Rows.Clear()
        If Trim(txtIdClienteConsulta.Text) = "" Then Exit Sub
        Dim Sql As String = ""
        Sql = Sql & " Select Id, Id_Empresa, Coalesce(Nombre,'') As Nombre, Coalesce(Puesto,'') As Puesto, "
        Sql = Sql & " Coalesce(Departamento,'') As Departamento, Coalesce(Email,'') As Email, Coalesce(Telefono,'') As Telefono "
        Sql = Sql & " From CLI_Contactos Where Tipo = 'CLIENTE' And Id_Cliente = @Id_Cliente "
        If Not MostrarTodasEmpresas Then Sql = Sql & " And Id_Empresa = @Id_Empresa "
        Sql = Sql & " Order By Id_Empresa, Nombre "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Cliente", Trim(txtIdClienteConsulta.Text))
        cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        Dim Dr As SqlDataReader = cmd.ExecuteReader
        While Dr.Read
            ' Values follow the grid's column order; the Id kept in the first column is what tells
            ' Guardar whether a row is new.
            Grid.Rows.Add(Dr("Id"), Trim(Dr("Id_Empresa")), Trim(Dr("Nombre")), Trim(Dr("Puesto")), Trim(Dr("Departamento")), Trim(Dr("Email")), Trim(Dr("Telefono")))
        End While
        ' Closing the reader frees the shared connection for later commands.
        Dr.Close()
        ' The blank new-row placeholder is not counted: with three contacts and adding allowed,
        ' Rows.Count is 4 and the title shows (3).
        Me.Text = "Contactos de " & Trim(txtNomClienteConsulta.Text) & " (" & Grid.Rows.Count - If(Grid.AllowUserToAddRows, 1, 0) & ")"
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (RellenaGrid)")
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub BtnBuscaClienteConsulta_Click(sender As Object, e As EventArgs) Handles BtnBuscaClienteConsulta.Click
        RellenaGrid()
    End Sub

    Private Sub cmdGuardar_Click(sender As Object, e As EventArgs) Handles cmdGuardar.Click
        On Error GoTo L0
        If Trim(txtIdClienteConsulta.Text) = "" Then Exit Sub
        ' Commits the cell still being edited so its value is saved too.
        Grid.EndEdit()
        For Each r As DataGridViewRow In Grid.Rows
            If r.IsNewRow Then Continue For
            ' Rows with no name are neither inserted nor updated, so blanking a stored contact's
            ' name leaves it unchanged in the table.
            If Trim("" & r.Cells("ColNombre").Value) = "" Then Continue For
            Dim cmd As SqlCommand
            ' An empty Id marks a row typed in the grid, inserted under the session's company and
            ' the typed customer. Otherwise the row is updated by Id alone, keeping its stored
            ' company and customer.
            If Trim("" & r.Cells("ColId").Value) = "" Then
                cmd = New SqlCommand("Insert Into CLI_Contactos (Id_Empresa, Id_Cliente, Tipo, Nombre, Puesto, Departamento, Email, Telefono, Id_Usuario, Fum) " &
                                     "Values (@Id_Empresa, @Id_Cliente, 'CLIENTE', @Nombre, @Puesto, @Depto, @Email, @Telefono, @Id_Usuario, GetDate())", Glb_cnnServer)
                cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
                cmd.Parameters.AddWithValue("@Id_Cliente", Trim(txtIdClienteConsulta.Text))
            Else
                cmd = New SqlCommand("Update CLI_Contactos Set Nombre = @Nombre, Puesto = @Puesto, Departamento = @Depto, Email = @Email, Telefono = @Telefono, " &
                                     "Id_Usuario = @Id_Usuario, Fum = GetDate() Where Id = @Id", Glb_cnnServer)
                cmd.Parameters.AddWithValue("@Id", r.Cells("ColId").Value)
            End If
            cmd.Parameters.AddWithValue("@Nombre", Trim("" & r.Cells("ColNombre").Value))
            cmd.Parameters.AddWithValue("@Puesto", Trim("" & r.Cells("ColPuesto").Value))
            cmd.Parameters.AddWithValue("@Depto", Trim("" & r.Cells("ColDepartamento").Value))
            cmd.Parameters.AddWithValue("@Email", Trim("" & r.Cells("ColEmail").Value))
            cmd.Parameters.AddWithValue("@Telefono", Trim("" & r.Cells("ColTelefono").Value))
            cmd.Parameters.AddWithValue("@Id_Usuario", Glb_Usuario)
            ' An error here jumps to L0 with earlier rows already stored and the grid not
            ' reloaded.
            cmd.ExecuteNonQuery()
        Next
        MsgBox("Contactos guardados", MsgBoxStyle.Information, "Contactos")
        ' Reloading gives inserted rows their Ids, so a second save updates them instead of
        ' inserting again.
        RellenaGrid()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (Guardar Contactos)")
    End Sub

    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        On Error GoTo L0
        If Grid.CurrentRow Is Nothing OrElse Grid.CurrentRow.IsNewRow Then Exit Sub
        ' A never-saved row has no Id and is only dropped from the grid, without asking. Stored
        ' rows are confirmed, deleted by Id, and then the grid is reloaded.
        If Trim("" & Grid.CurrentRow.Cells("ColId").Value) = "" Then
            Grid.Rows.Remove(Grid.CurrentRow)
            Exit Sub
        End If
        If MsgBox("Eliminar el contacto " & Trim("" & Grid.CurrentRow.Cells("ColNombre").Value) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Contactos") = MsgBoxResult.No Then Exit Sub
        Dim cmd As New SqlCommand("Delete From CLI_Contactos Where Id = @Id", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id", Grid.CurrentRow.Cells("ColId").Value)
        cmd.ExecuteNonQuery()
        RellenaGrid()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (Eliminar Contacto)")
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' Grid changes not stored with Guardar are lost.
        Me.Close()
    End Sub

End Class
