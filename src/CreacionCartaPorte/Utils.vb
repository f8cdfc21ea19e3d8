' Provides WinForms helpers that mark labels as required or optional and reset, enable or bind
' inputs. It reads combo and text values, using -01 as the "nothing chosen" value for combos, and
' it prepares grids and asks the user for a save path.
Imports torreVio.CreacionCartaPorte

Namespace CreacionCartaPorte
Public Class Utils

  ''' <summary>
  ''' Appends " *" on every call, so marking the same label twice gives two asterisks. MarcaOpcional
  ''' removes all asterisks, including any that were part of the original text.
  ''' </summary>
  Public Sub MarcaObligatorio(ByRef lbl As Label)
    lbl.Text = lbl.Text & " " & "*"
    lbl.ForeColor = Color.FromName("IndianRed")
  End Sub

  Public Sub MarcaOpcional(ByRef lbl As Label)
    lbl.Text = lbl.Text.Replace("*", "").Trim
    lbl.ForeColor = Color.FromName("ControlText")
  End Sub

  Public Sub LimpiaDesactivaTextbox(ByRef txt As TextBox)
    txt.Text = String.Empty
    txt.Enabled = False
  End Sub

  Public Sub LimpiaDesactivaCombobox(ByRef cb As ComboBox)
    cb.DataSource = Nothing
    If Not cb.Items Is Nothing Then
      cb.Items.Clear()
    End If
    cb.DisplayMember = "Value"
    cb.ValueMember = "Key"
    ' The placeholder uses key -01, the same value ObtenValorCombobox returns when nothing usable
    ' is selected.
    cb.Items.Add(New DictionaryEntry("-01", "-SELECCIONE-"))
    cb.Enabled = False
  End Sub

  Public Sub BindCombobox(ByRef cb As ComboBox, ByRef dt As DataTable)
    cb.DataSource = Nothing
    cb.DisplayMember = "descripcion"
    cb.ValueMember = "id"
    ' dt must provide columns named descripcion and id, because those are the display and value
    ' members set just above.
    cb.DataSource = dt
    cb.Enabled = True
  End Sub

  Public Sub LimpiaActivaTextbox(ByRef txt As TextBox)
    txt.Text = String.Empty
    txt.Enabled = True
  End Sub

  Public Function ObtenValorCombobox(ByRef cb As ComboBox) As String
    ' An unbound, empty or disabled combo yields -01. This covers the placeholder state left by
    ' LimpiaDesactivaCombobox, which has no DataSource.
    If cb.DataSource Is Nothing OrElse cb.Items.Count = 0 OrElse Not cb.Enabled Then
      Return "-01"
    End If
    ' A null or empty SelectedValue also maps to -01.
    Return CStr(IIf(String.IsNullOrEmpty(CStr(cb.SelectedValue)), "-01", cb.SelectedValue))
  End Function

  Public Function ObtenValorTextbox(ByRef txt As TextBox) As String
    Return Trim(txt.Text)
  End Function

  Public Sub ConfiguraGrid(ByRef dgv As DataGridView, ByRef autoGenerate As Boolean)
    dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
    dgv.AllowUserToAddRows = False
    dgv.RowHeadersVisible = False
    dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
    dgv.MultiSelect = False
    dgv.AutoGenerateColumns = autoGenerate
    dgv.DataSource = Nothing
    If Not dgv.Columns Is Nothing Then
      ' Columns and rows are cleared after DataSource is detached, so the grid starts empty
      ' whether or not autoGenerate is set.
      dgv.Columns.Clear()
    End If
    If Not dgv.Rows Is Nothing Then
      dgv.Rows.Clear()
    End If
  End Sub

  Public Sub ConfiguraGrid(ByRef dgv As DataGridView)
    ConfiguraGrid(dgv, False)
  End Sub

  Public Function ObtenPath(ByRef filtro As String) As String
    Dim dialogo As New SaveFileDialog
    dialogo.Filter = filtro
    dialogo.FilterIndex = 0

    ' A cancelled dialog returns an empty string instead of a path.
    If dialogo.ShowDialog = DialogResult.OK Then
      Return dialogo.FileName
    Else
      Return String.Empty
    End If
  End Function

End Class
End Namespace
