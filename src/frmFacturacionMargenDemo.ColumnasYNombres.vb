' Builds read-only, non-sortable text columns for the form's grids and, by reflection, names every
' unnamed control held in the form's instance fields.
Partial Class frmFacturacionMargenDemo
    Inherits System.Windows.Forms.Form

    Private Function NewCol(
    name As String, header As String, w As Integer,
    Optional align As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft,
    Optional back As Color = Nothing, Optional fmt As String = "") As DataGridViewTextBoxColumn

        Dim col As New DataGridViewTextBoxColumn() With {
        .Name = name, .HeaderText = header, .Width = w,
        .ReadOnly = True, .SortMode = DataGridViewColumnSortMode.NotSortable
    }
        col.DefaultCellStyle.Alignment = align
        If fmt <> "" Then col.DefaultCellStyle.Format = fmt
        ' An omitted back is Color.Empty, so the column keeps the grid's inherited background.
        If Not back.IsEmpty Then col.DefaultCellStyle.BackColor = back
        Return col
    End Function

    Private Sub NombrarControles()
        Dim flags As Reflection.BindingFlags =
        Reflection.BindingFlags.Instance Or
        Reflection.BindingFlags.Public Or
        Reflection.BindingFlags.NonPublic

        For Each fld As Reflection.FieldInfo In Me.GetType().GetFields(flags)
            Dim ctl As Control = TryCast(fld.GetValue(Me), Control)
            ' Fields that hold Nothing or a non-control, and controls that already have a name,
            ' are left alone.
            If ctl IsNot Nothing AndAlso ctl.Name = "" Then
                ' Leading underscores are dropped, so a field "_btnOk" names its control "btnOk".
                ctl.Name = fld.Name.TrimStart("_"c)
            End If
        Next
    End Sub

End Class
