Imports System.Data.SqlClient

''' <summary>
''' Keeps the service times (SLA, in hours) that the company commits to its customers per kind of
''' document, in CLI_ConfSLA. The grid is edited in place and Guardar stores it.
''' </summary>
Public Class FrmConfSLACli

    Private Sub FrmConfSLACli_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        On Error GoTo L0
        ' The grid is cleared first, so if an error happens partway it keeps only the rows read
        ' before it.
        Grid.Rows.Clear()
        Dim cmd As New SqlCommand("Select TipoDocto, Coalesce(Descripcion,'') As Descripcion, HorasSLA From CLI_ConfSLA Where Id_Empresa = @Id_Empresa Order By TipoDocto", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        Dim Dr As SqlDataReader = cmd.ExecuteReader
        While Dr.Read
            ' Values go in grid column order: type, description, hours. A NULL description arrives
            ' as an empty string because of the Coalesce.
            Grid.Rows.Add(Trim(Dr("TipoDocto")), Trim(Dr("Descripcion")), Dr("HorasSLA"))
        End While
        Dr.Close()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (RellenaGrid)")
    End Sub

    Private Sub cmdGuardar_Click(sender As Object, e As EventArgs) Handles cmdGuardar.Click
        On Error GoTo L0
        ' EndEdit commits the cell still being typed in, so its value is checked and saved too.
        Grid.EndEdit()
        ' Every row is checked before any is stored, so a refused save stores none.
        For Each r As DataGridViewRow In Grid.Rows
            ' The new-row placeholder and rows with a blank type are skipped here and in the
            ' saving loop, so they are neither checked nor stored.
            If r.IsNewRow OrElse Trim("" & r.Cells("ColTipoDocto").Value) = "" Then Continue For
            ' A value such as "doce" stops the save with a message naming the type, for example
            ' "Las horas de OC deben ser numericas".
            If Not IsNumeric(r.Cells("ColHoras").Value) Then
                MsgBox("Las horas de " & UCase(Trim("" & r.Cells("ColTipoDocto").Value)) & " deben ser numericas", MsgBoxStyle.Exclamation, "SLA")
                Exit Sub
            End If
        Next
        For Each r As DataGridViewRow In Grid.Rows
            If r.IsNewRow Then Continue For
            ' The type is trimmed and uppercased, so "oc " and "OC" are both sent as "OC".
            Dim sTipo As String = UCase(Trim("" & r.Cells("ColTipoDocto").Value))
            If sTipo = "" Then Continue For
            ' This batch updates the company's row for this type when it exists and inserts it
            ' otherwise, so saving twice adds no duplicate. Nothing here deletes rows.
            Dim Sql As String = " If Exists (Select 1 From CLI_ConfSLA Where Id_Empresa = @Id_Empresa And TipoDocto = @Tipo) " &
                                "   Update CLI_ConfSLA Set Descripcion = @Descripcion, HorasSLA = @Horas, Id_Usuario = @Id_Usuario, Fum = GetDate() Where Id_Empresa = @Id_Empresa And TipoDocto = @Tipo " &
                                " Else " &
                                "   Insert Into CLI_ConfSLA (Id_Empresa, TipoDocto, Descripcion, HorasSLA, Id_Usuario, Fum) Values (@Id_Empresa, @Tipo, @Descripcion, @Horas, @Id_Usuario, GetDate()) "
            Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
            cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
            cmd.Parameters.AddWithValue("@Tipo", sTipo)
            cmd.Parameters.AddWithValue("@Descripcion", Trim("" & r.Cells("ColDescripcion").Value))
            ' CDec turns the checked value into a decimal, for example "48" into 48.
            cmd.Parameters.AddWithValue("@Horas", CDec(r.Cells("ColHoras").Value))
            cmd.Parameters.AddWithValue("@Id_Usuario", Glb_Usuario)
            ' Each row is stored by its own command. If one fails, L0 shows the error, the rows
            ' already stored stay stored, and the grid is not reloaded.
            cmd.ExecuteNonQuery()
        Next
        MsgBox("Configuracion guardada", MsgBoxStyle.Information, "SLA")
        ' The reload shows the types as stored: uppercase and ordered by TipoDocto.
        RellenaGrid()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (Guardar SLA)")
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
