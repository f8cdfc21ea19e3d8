' Lists the company's vendors in a grid, filtered by the text box and the status combo, and lets
' the user pick one. Load formats the grid and calls RellenaGrid, which first asks CuentaRegistros
' for the match count to size the progress bar and title, then fills rows from a reader. Clicking,
' entering a cell, Enter, double click or Aceptar copy the current row's key, name and email into
' sId_VendedorSel, sNombre_VendedorSel and sEmail_VendedorSel, which are not fields of this form.
' Cancelar blanks them, and both close the form, whose closing resets filter, status and rows.
Imports System.Data.SqlClient

Public Class frmSelVendedor
    Private Sub frmSelVendedor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        txtFiltro.Text = ""
        cmbEstatus.Text = "OPERANDO"
        Grid.Rows.Clear()
    End Sub
    Private Sub frmSelVendedor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormateaGrid()
        ' Index 0 is set before the first fill so the status test in both queries reads a combo
        ' item rather than leftover text.
        cmbEstatus.SelectedIndex = 0
        txtFiltro.Focus()
        RellenaGrid()
    End Sub

    Private Sub frmSelProveedor_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' Errors from the resize are ignored and the grid keeps its previous height; for example,
        ' a 600-pixel form with an 80-pixel frame gives a 480-pixel grid.
        On Error Resume Next
        Grid.Height = Me.Height - FrameOpciones.Height - 40
    End Sub

    Private Sub FormateaGrid()
        Grid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub
    Private Function CuentaRegistros() As Integer
        Dim Reg As Integer
        Dim Sql As String = ""

        Sql = Sql + " Select Count(*) As Registros  "
        Sql = Sql + " From Vendedores              "
        Sql = Sql + " Where Id_Empresa = @Id_Empresa"
        If Trim(txtFiltro.Text) <> "" Then
            Sql = Sql + " And (Nombre Like '%' + @Filtro + '%'"
            If IsNumeric(Trim(txtFiltro.Text)) Then Sql = Sql + " Or Id_Vendedor = @Filtro"
            Sql = Sql + " Or Clave Like '%' + @Filtro + '%')"
        End If
        If Trim(cmbEstatus.Text) <> "TODOS" Then Sql = Sql + " And Estatus = @Estatus "
        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer())
        ' The company id is sent as text by concatenating it onto an empty string; @Filtro and
        ' @Estatus are always added, even when the SQL does not use them.
        Cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        Cmd.Parameters.AddWithValue("@Filtro", Trim(txtFiltro.Text))
        Cmd.Parameters.AddWithValue("@Estatus", Trim(cmbEstatus.Text))
        Reg = Cmd.ExecuteScalar()
        Return Reg
    End Function
    Private Sub RellenaGrid()
        Dim i As Integer
        On Error GoTo Errs
        Dim Sql As String = ""

        ' Estatus is upper-cased in the query, and rows come sorted by name.
        Sql = Sql + " Select id_vendedor,Nombre,Id_Empresa,Email,UPPER(Estatus) As  Estatus  "
        Sql = Sql + " From Vendedores "
        Sql = Sql + " Where Id_Empresa = @Id_Empresa "
        If Trim(txtFiltro.Text) <> "" Then
            Sql = Sql + " And (Nombre Like '%' + @Filtro + '%'"
            Sql = Sql + " Or Clave Like '%' + @Filtro + '%') "
        End If
        If Trim(cmbEstatus.Text) <> "TODOS" Then Sql = Sql + " And Estatus = @Estatus "
        Sql = Sql + " Order By Nombre Asc"

        Grid.Rows.Clear()

        Me.Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()

        Dim Reg = CuentaRegistros()
        ' The count sets the bar's range and the title, so 12 matches gives "12 Vendedores
        ' Encontradas".
        Barra.Maximum = Reg
        Barra.Value = 0
        Me.Text = Reg & " Vendedores Encontradas"

        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        Cmd.Parameters.AddWithValue("@Filtro", Trim(txtFiltro.Text))
        Cmd.Parameters.AddWithValue("@Estatus", Trim(cmbEstatus.Text))
        Dim Dr As SqlDataReader = Cmd.ExecuteReader

        If Dr.HasRows Then
            Me.Cursor = Cursors.WaitCursor

            While Dr.Read
                Grid.Rows.Add(Trim(Dr("id_vendedor").ToString()), Trim(Dr("Nombre").ToString()), Trim(Dr("Id_Empresa").ToString()), Trim(Dr("Email").ToString()), Trim(Dr("Estatus").ToString()))
                ' Because the grid was cleared and each row is appended, i equals the index of the
                ' row just added, so inactive vendors are tinted pink.
                If UCase(Trim(Dr("Estatus").ToString())) = "INACTIVO" Then Grid.Rows(i).DefaultCellStyle.BackColor = Color.LightPink
                i += 1
            End While
        End If

        Me.Cursor = Cursors.Default

        Dr.Close()
        Dr = Nothing

        Grid.Focus()

        Exit Sub
Errs:
        Dr = Nothing
        ' Any error in the fill jumps here and is shown with the procedure name in the caption.
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (RellenaGrid)")
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

        ' The row read is the current cell's row, not e.RowIndex, so every caller gets the grid's
        ' selection.
        If Grid.Rows.Count >= 1 Then
            sId_VendedorSel = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColClave").Value.ToString())
            sNombre_VendedorSel = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNombre").Value.ToString())
            sEmail_VendedorSel = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmail").Value.ToString())

            ' The title shows the first two cells of the row, the id and the name.
            Me.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(0).Value.ToString) & " - " & Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(1).Value.ToString)
        Else
            sId_VendedorSel = ""
            sNombre_VendedorSel = ""
            sEmail_VendedorSel = ""
        End If
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If Grid.Rows.Count >= 1 Then
            sId_VendedorSel = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColClave").Value.ToString())
            sNombre_VendedorSel = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNombre").Value.ToString)
            sEmail_VendedorSel = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmail").Value.ToString)

            Me.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(0).Value.ToString) & " - " & Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(1).Value.ToString)
        Else
            sId_VendedorSel = ""
            sNombre_VendedorSel = ""
            sEmail_VendedorSel = ""
        End If
        ' Closing runs FormClosing, which clears the grid, but the selected values remain because
        ' they are held outside the form.
        Me.Close()
    End Sub

    ' A row's double click accepts it (Mono raises CellContentDoubleClick for no text cell).
    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        ' A negative row index is the header row, which must not accept.
        If e.RowIndex >= 0 Then cmdAceptar_Click(sender, e)
    End Sub
    Private Sub Grid_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellEnter
        ' Moving onto a cell stores that row's values, so the selection follows the keyboard
        ' without closing. Mono enters the first cell before Rows.Add fills its row: the row is
        ' read once filled.
        If Grid.Rows(e.RowIndex).Cells(0).Value Is Nothing Then BeginInvoke(New MethodInvoker(Sub() Grid_CellContentClick(sender, e))) : Exit Sub
        Grid_CellContentClick(sender, e)
    End Sub
    Private Sub Grid_KeyDown(sender As Object, e As KeyEventArgs) Handles Grid.KeyDown
        ' Enter accepts the current row only while the grid itself has focus.
        If e.KeyCode = Keys.Enter And Grid.Focused = True Then cmdAceptar_Click(sender, e)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Blank values tell the opener that no vendor was chosen.
        sId_VendedorSel = ""
        sNombre_VendedorSel = ""
        sEmail_VendedorSel = ""
        Me.Close()
    End Sub


End Class
