Imports System.Data.SqlClient

''' <summary>
''' Picks the contacts that a mail goes to. The caller sets txtCodigoCliProv (customer or supplier
''' code) and chkTipo (checked: customer, unchecked: supplier) before ShowDialog, then reads
''' Glb_ContactosEmail and iContactosSeleccionados: Aceptar leaves the checked addresses (the count
''' may be 0), Cancelar leaves none and a count of -1.
''' </summary>
Public Class FrmSelContactos

    Private Sub FrmSelContactos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both are reset on open, so closing with the window's close box reads to the caller like
        ' Cancelar: no addresses and -1.
        Glb_ContactosEmail = New String() {}
        iContactosSeleccionados = -1
        RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        On Error GoTo L0
        Dim Sql As String = ""
        Sql = Sql & " Select Coalesce(Nombre,'') As Nombre, Coalesce(Puesto,'') As Puesto, Coalesce(Email,'') As Email "
        Sql = Sql & " From CLI_Contactos "
        ' Only contacts with an e-mail are listed; a supplier's code is also matched against
        ' Id_Cliente, and Tipo tells the two kinds apart.
        Sql = Sql & " Where Id_Cliente = @Codigo And Tipo = @Tipo And Coalesce(Email,'') <> '' "
        If Trim(txtFiltro.Text) <> "" Then Sql = Sql & " And (Nombre Like '%' + @Filtro + '%' Or Email Like '%' + @Filtro + '%') "
        Sql = Sql & " Order By Nombre "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Codigo", Trim(txtCodigoCliProv.Text))
        cmd.Parameters.AddWithValue("@Tipo", If(chkTipo.Checked, "CLIENTE", "PROVEEDOR"))
        ' @Filtro is sent in every case; when the filter is blank the SQL does not reference it.
        cmd.Parameters.AddWithValue("@Filtro", Trim(txtFiltro.Text))
        Grid.Rows.Clear()
        Dim Dr As SqlDataReader = cmd.ExecuteReader
        While Dr.Read
            ' The leading False leaves each row's check box unchecked.
            Grid.Rows.Add(False, Trim(Dr("Nombre")), Trim(Dr("Puesto")), Trim(Dr("Email")))
        End While
        Dr.Close()
        ' The title counts the rows shown after the filter, e.g. "Contactos de C001 (3)" for three
        ' listed contacts.
        Me.Text = "Contactos de " & Trim(txtCodigoCliProv.Text) & " (" & Grid.Rows.Count & ")"
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (RellenaGrid)")
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' Commits a check box still in edit, so a box ticked just before Aceptar is counted.
        Grid.EndEdit()
        Dim lista As New List(Of String)
        For Each r As DataGridViewRow In Grid.Rows
            ' A cell never touched may hold Nothing; If(..., False) counts it as unchecked.
            If CBool(If(r.Cells("ColSel").Value, False)) Then lista.Add(Trim("" & r.Cells("ColEmail").Value))
        Next
        Glb_ContactosEmail = lista.ToArray
        ' 0 when nothing was checked, which callers tell apart from the -1 of Cancelar.
        iContactosSeleccionados = lista.Count
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Glb_ContactosEmail = New String() {}
        iContactosSeleccionados = -1
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtFiltro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFiltro.KeyPress
        ' Enter in the filter box refreshes the list, like Refrescar.
        If e.KeyChar = ChrW(13) Then RellenaGrid()
    End Sub

End Class
