' Shared Windows Forms helpers built around DataTables with "id" and "descripcion" columns.
' TablaDefecto supplies a placeholder row whose id "-01" is the same value ObtenValor returns when
' a combo has nothing usable, so callers test for "-01" either way. The ComboBox helpers always
' unbind before clearing items, then set the members before the DataSource. The file also holds
' grid setup, MsgBox wrappers, a key/value parameter lookup and an export of a grid to an Excel
' table through Office Interop.
Namespace RegistroReparto
Public Class Utils


    ''' <summary>
    ''' Column names must match the DisplayMember and ValueMember set by the combo helpers, and the
    ''' id "-01" is the sentinel ObtenValor returns.
    ''' </summary>
    Public Function TablaDefecto() As DataTable

        Dim dt As New DataTable
        dt.Columns.Add("id", GetType(String))
        dt.Columns.Add("descripcion", GetType(String))

        Dim row As DataRow
        row = dt.NewRow()
        row("id") = "-01"
        row("descripcion") = "-SELECCIONE-"

        dt.Rows.Add(row)

        Return dt

    End Function

    Public Sub BindCombobox(ByRef cb As ComboBox, ByRef dt As DataTable)

        ' Unbinding must come first because Items.Clear throws on a ComboBox whose DataSource is
        ' set.
        cb.DataSource = Nothing

        If cb.Items.Count > 0 Then
            cb.Items.Clear()
        End If


        cb.DisplayMember = "descripcion"
        cb.ValueMember = "id"
        cb.DataSource = dt
        cb.Enabled = True

    End Sub

    Public Function ObtenValor(ByRef cb As ComboBox) As String

        ' A disabled combo yields "-01" even when it shows a real selection, so LimpiaDesactiva
        ' makes a field read as unselected.
        If (cb.Enabled = False OrElse cb.DataSource Is Nothing OrElse cb.Items.Count = 0 OrElse cb.SelectedValue Is Nothing) Then
            Return "-01"
        Else
            Return CStr(cb.SelectedValue)
        End If

    End Function

    Public Function ObtenValor(ByRef txt As TextBox) As String

        ' For example "  abc " becomes "ABC".
        Return txt.Text.Trim.ToUpper

    End Function

    Public Sub FormaInterna(ByRef f As Form)

        ' A Form must stop being top level before it can be added to another container's Controls;
        ' Fill then makes it occupy that container.
        f.TopLevel = False
        f.Dock = DockStyle.Fill

    End Sub

    Public Sub LimpiaDesactiva(ByRef cb As ComboBox)

        cb.DataSource = Nothing

        If cb.Items.Count > 0 Then
            cb.Items.Clear()
        End If


        cb.Enabled = False
        cb.DisplayMember = "descripcion"
        cb.ValueMember = "id"
        cb.DataSource = TablaDefecto()

    End Sub

    ''' <summary>
    ''' Returns only the schema with no rows, for callers to fill.
    ''' </summary>
    Public Function DataTableMedidasSkills() As DataTable
        Dim result As New DataTable
        result.Columns.Add("renglon", GetType(Integer))
        result.Columns.Add("valorDefault", GetType(Decimal))
        result.Columns.Add("activo", GetType(Boolean))

        Return result
    End Function

    Public Sub LimpiaDesactiva(ByRef txt As TextBox)

        txt.Text = String.Empty
        txt.Enabled = False

    End Sub

    Public Sub LimpiaActiva(ByRef cb As ComboBox)

        cb.DataSource = Nothing

        If cb.Items.Count > 0 Then
            cb.Items.Clear()
        End If


        cb.Enabled = True
        cb.DisplayMember = "descripcion"
        cb.ValueMember = "id"
        cb.DataSource = TablaDefecto()

    End Sub

    Public Sub LimpiaActiva(ByRef txt As TextBox)

        txt.Text = String.Empty
        txt.Enabled = True

    End Sub

    Public Sub ReadOnlyGrid(ByRef grid As DataGridView, ByRef read As Boolean)

        Dim column As DataGridViewColumn
        For Each column In grid.Columns
            column.ReadOnly = read
        Next

    End Sub

    ''' <summary>
    ''' AutoGenerateColumns False means only columns defined on the grid are shown when a DataSource
    ''' is bound later.
    ''' </summary>
    Public Sub ConfiguraGrid(ByRef grid As DataGridView, ByRef autoGenerate As Boolean)

        grid.DataSource = Nothing

        grid.AutoGenerateColumns = autoGenerate
        grid.AllowUserToAddRows = False
        grid.RowHeadersVisible = False
        grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        grid.MultiSelect = False
        grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

    End Sub

    Public Sub ConfiguraGrid(ByRef grid As DataGridView)

        ConfiguraGrid(grid, False)

    End Sub

    Public Sub MuestraMensajeAdvertencia(ByRef [prompt] As String, ByRef header As String)

        MuestraMensaje([prompt], MsgBoxStyle.Exclamation, header)

    End Sub

    Public Sub MuestraMensaje(ByRef [prompt] As String, ByRef header As String, ByRef opValida As Boolean)

        ' True shows the Information icon, False the Exclamation icon.
        MuestraMensaje([prompt], IIf(opValida, MsgBoxStyle.Information, MsgBoxStyle.Exclamation), header)

    End Sub

    Public Sub MuestraMensaje(ByRef [prompt] As String, ByRef style As MsgBoxStyle, ByRef header As String)

        MsgBox([prompt], style, header)

    End Sub

    Public Function MsgDialogYesNo(ByRef [prompt] As String, ByRef header As String) As MsgBoxResult

        Return MsgBox([prompt], MsgBoxStyle.YesNo, header)

    End Function

    ''' <summary>
    ''' Linear scan comparing "clave" with an exact, case-sensitive Equals; the first matching row's
    ''' "valor" wins, and String.Empty is returned when none matches.
    ''' </summary>
    Public Function EncuentraParametro(ByRef dt As DataTable, ByRef llave As String) As String

        Dim row As DataRow = Nothing
        For i = 0 To dt.Rows.Count - 1
            row = dt.Rows(i)
            If row("clave").ToString.Equals(llave) Then
                Return row("valor").ToString
            End If
        Next

        Return String.Empty

    End Function

    ''' <summary>
    ''' The cells are collected into one object array and written with a single Range.Value
    ''' assignment, rather than one Interop call per cell. Only visible columns are exported.
    ''' </summary>
    Public Sub ExportarGridAExcelConFormaTabla_Reaprto(ByVal Grid As System.Windows.Forms.DataGridView)

        Dim Excel As New Microsoft.Office.Interop.Excel.Application

        ' Crear un libro temporal y selecionar la hoja que se va a usar
        Dim Hoja As Microsoft.Office.Interop.Excel.Worksheet = Excel.Workbooks.Add.Sheets(1)

        Dim rowCount As Integer = Grid.Rows.Count ' Número de filas a exportar
        Dim columnCount As Integer = Grid.Columns.Cast(Of DataGridViewColumn).Count(Function(c) c.Visible) ' Número de columnas a exportar

        ' Crear un 2D Array donde almacenaremos la información a exportar
        Dim array(rowCount, columnCount - 1) As Object

        ' Añadir los encabezados a la 1ra fila del Array
        Dim count As Integer = 0

        Dim column As System.Windows.Forms.DataGridViewColumn

        For Each column In Grid.Columns

            If column.Visible Then
                array(0, count) = column.HeaderText
                count += 1
            End If

        Next

        ' Añadir a la 2da fila en adelante la información a exportar
        For i As Integer = 0 To rowCount - 1
            ' count is the position among visible columns, while column.Index is the grid
            ' position; they differ once a hidden column comes earlier.
            count = 0
            For Each column In Grid.Columns
                If column.Visible Then
                    array(i + 1, count) = Grid.Rows(i).Cells(column.Index).Value
                    count += 1
                End If
            Next
        Next

        ' Rango de Inserción
        Dim Rango As Microsoft.Office.Interop.Excel.Range = Hoja.Range("A1").Resize(rowCount + 1, columnCount)
        Rango.Value = array

        ' Dar Formato
        Hoja.ListObjects.Add(Microsoft.Office.Interop.Excel.XlListObjectSourceType.xlSrcRange, Rango, , Microsoft.Office.Interop.Excel.XlYesNoGuess.xlYes).TableStyle = "TableStyleLight8"
        Hoja.Columns.AutoFit()

        ' Mostrar Excel
        Excel.Visible = True

    End Sub

End Class
End Namespace
