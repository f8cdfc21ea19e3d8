Imports System.Data.SqlClient

''' <summary>
''' Picks an article of the catalogue (Articulos). The callers read Glb_Articulo and
''' Glb_NombreArticulo after ShowDialog; both are "" when the dialog is cancelled.
''' </summary>
Public Class frmSelArticulo

    ''' <summary>
    ''' Clearing both globals on load means that closing the dialog from the title bar, without
    ''' Aceptar or Cancelar, still hands the caller "" and not an earlier pick.
    ''' </summary>
    Private Sub frmSelArticulo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Glb_Articulo = ""
        Glb_NombreArticulo = ""
        txtFiltro.Focus()
        ' The grid is filled on open only when the caller has already put text in txtFiltro;
        ' otherwise it stays empty until Enter or Refrescar.
        If Trim(txtFiltro.Text) <> "" Then RellenaGrid()
    End Sub

    ''' <summary>The condition added to the article query; FrmSelArtTaldedex narrows it.</summary>
    Protected Overridable Function CondicionArticulos() As String
        ' The base returns "", so the query keeps only the text filter. An override's text is
        ' appended after the Where clause and before Order By, so it must begin with " And ...".
        ' It may refer to @Id_Empresa.
        Return ""
    End Function

    Protected Sub RellenaGrid()
        On Error GoTo L0
        Dim Sql As String = ""
        ' Top 500 caps the rows, so the count shown in the title never goes above 500 even when
        ' more articles match.
        Sql = Sql & " Select Top 500 A.Articulo, A.Nombre From Articulos A "
        ' The same @Filtro is matched as a substring of either the code or the name; e.g. "TOR"
        ' finds code "XTOR1" and name "Tornillo". A % or _ typed by the user still acts as a Like
        ' wildcard.
        Sql = Sql & " Where (A.Articulo Like '%' + @Filtro + '%' Or A.Nombre Like '%' + @Filtro + '%') "
        Sql = Sql & CondicionArticulos()
        Sql = Sql & " Order By A.Nombre "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Filtro", Trim(txtFiltro.Text))
        ' The base query does not use this parameter; it is supplied so that the condition
        ' returned by CondicionArticulos can use it.
        cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        Me.Cursor = Cursors.WaitCursor
        ' Rows are cleared first so that each search replaces the list instead of adding to it.
        Grid.Rows.Clear()
        Dim Dr As SqlDataReader = cmd.ExecuteReader
        While Dr.Read
            Grid.Rows.Add(Trim(Dr("Articulo")), Trim(Dr("Nombre")))
        End While
        Dr.Close()
        Me.Cursor = Cursors.Default
        Me.Text = Grid.Rows.Count & " Articulos Encontrados"
        Grid.Focus()
        Exit Sub
L0:
        ' On any error the cursor is restored and the message is shown; rows read before the
        ' failure stay in the grid.
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (RellenaGrid)")
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub txtFiltro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFiltro.KeyPress
        ' ChrW(13) is the Enter key, so typing a filter and pressing Enter runs the search.
        If e.KeyChar = ChrW(13) Then RellenaGrid()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If Grid.CurrentRow Is Nothing Then Exit Sub
        ' Cells are read by column name, and "" & turns a Nothing value into "" before Trim.
        Glb_Articulo = Trim("" & Grid.CurrentRow.Cells("ColArticulo").Value)
        Glb_NombreArticulo = Trim("" & Grid.CurrentRow.Cells("ColNombre").Value)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        ' RowIndex is -1 for the header row, so a double-click on a column header selects nothing.
        If e.RowIndex >= 0 Then cmdAceptar_Click(sender, e)
    End Sub

    Private Sub Grid_KeyDown(sender As Object, e As KeyEventArgs) Handles Grid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the grid's own Enter action of moving to the next row,
            ' so the row under the cursor is the one accepted.
            e.Handled = True
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Glb_Articulo = ""
        Glb_NombreArticulo = ""
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
