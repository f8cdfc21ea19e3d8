' Another set of Windows Forms helpers for combos, text boxes, grids and message boxes, which
' guard against Nothing before touching a control. ObtenValorCombo gives "-01" for any combo that
' is missing, empty, disabled or without a selection, and LimpiaDesactivaCombobox disables a combo
' so that it reads that way.
Namespace RegistroReparto
Public Class UtilsRegistroReparto


    Public Function ObtenValorCombo(ByRef combo As ComboBox) As String
        If combo Is Nothing OrElse combo.Items Is Nothing OrElse combo.Items.Count = 0 OrElse combo.Enabled = False Then Return "-01"
        ' IIf evaluates both branches and returns Object, which is converted to String on return.
        Return IIf(Not combo.SelectedValue Is Nothing, combo.SelectedValue, "-01")
    End Function

    ''' <summary>
    ''' DataSource is cleared before Rows.Clear because the rows of a data-bound grid cannot be
    ''' cleared directly.
    ''' </summary>
    Public Sub LimpiaGrid(ByRef dgv As DataGridView)
        If Not dgv.DataSource Is Nothing Then
            dgv.DataSource = Nothing
        End If

        If Not dgv.Rows Is Nothing Then
            dgv.Rows.Clear()
        End If

        dgv.Enabled = False
    End Sub

    Public Sub ConfiguraGrid(ByRef dgv As DataGridView)
        dgv.AllowUserToAddRows = False
        dgv.RowHeadersVisible = False
        dgv.MultiSelect = False
        dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgv.AutoGenerateColumns = False
    End Sub

    Public Function ObtenValorTextbox(ByRef text As TextBox) As String
        If text Is Nothing Then Return String.Empty
        ' The result is trimmed and uppercased.
        Return UCase(text.Text.Replace("[ ]{2,}", "").Trim)
    End Function

    Public Sub BindCombobox(ByRef combo As ComboBox, ByRef dt As DataTable)
        ' Since combo is ByRef, a newly created ComboBox replaces the caller's Nothing variable.
        If combo Is Nothing Then combo = New ComboBox
        If Not combo.Items Is Nothing Then
            combo.DataSource = Nothing
            combo.Items.Clear()
        End If

        combo.ValueMember = "id"
        combo.DisplayMember = "descripcion"
        combo.DataSource = dt
        combo.Enabled = True
        ' dt must have at least one row, since SelectedIndex 0 throws on an empty list.
        combo.SelectedIndex = 0
    End Sub

    Public Sub LimpiaDesactivaTextbox(ByRef text As TextBox)
        If text Is Nothing Then Return

        text.Text = String.Empty
        text.Enabled = False
    End Sub

    Public Sub LimpiaDesactivaCombobox(ByRef cb As ComboBox)
        If cb Is Nothing Then Return

        ' Unlike Utils.LimpiaDesactiva, no placeholder table is bound; being disabled is what
        ' makes ObtenValorCombo return "-01".
        cb.Enabled = False
        If Not cb.Items Is Nothing Then cb.DataSource = Nothing
    End Sub

    Public Sub MensajeAlerta(ByRef msg As String, ByRef titulo As String)
        MensajeBox(msg, MsgBoxStyle.Exclamation, titulo)
    End Sub

    Public Sub MensajeInformation(ByRef msg As String, ByRef titulo As String)
        MensajeBox(msg, MsgBoxStyle.Information, titulo)
    End Sub

    Public Function MensajeBox(ByRef msg As String, ByRef style As MsgBoxStyle, ByRef titulo As String) As MsgBoxResult
        Return MsgBox(msg, style, titulo)
    End Function

End Class
End Namespace
