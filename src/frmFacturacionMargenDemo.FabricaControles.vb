' Creates labels, text boxes, combo boxes and buttons with fixed fonts at a given position and
' size, so layout code can build each control in one call. Each helper returns a new control
' without adding it to the form, so the caller must add it to a container. Colour parameters
' default to Nothing, which becomes an empty Color and leaves that control's default colour
' unchanged.
Partial Class frmFacturacionMargenDemo
    Inherits System.Windows.Forms.Form

    Private Function NewLb(ByVal txt As String, ByVal x As Integer, ByVal y As Integer,
                       Optional ByVal w As Integer = 0,
                       Optional ByVal fore As System.Drawing.Color = Nothing,
                       Optional ByVal subray As Boolean = False) As Label
        Dim lb = New Label
        ' With w = 0 the label sizes itself to its text, while a positive width fixes it at w by
        ' 17 pixels.
        lb.AutoSize = (w = 0)
        lb.Text = txt
        lb.Location = New Point(x, y)
        If w > 0 Then lb.Size = New Size(w, 17)
        lb.BackColor = Color.Transparent
        lb.Font = New Font("Tahoma", 8.25F, If(subray, FontStyle.Underline, FontStyle.Regular))
        ' Only a non-empty colour is applied, so leaving fore out keeps the label's default
        ' ForeColor.
        If Not fore.IsEmpty Then lb.ForeColor = fore
        Return lb
    End Function

    Private Function NewTb(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer,
                        Optional ByVal back As System.Drawing.Color = Nothing,
                        Optional ByVal ro As Boolean = True,
                        Optional ByVal align As System.Windows.Forms.HorizontalAlignment = HorizontalAlignment.Left) As TextBox

        Dim tb = New TextBox
        tb.Location = New Point(x, y)
        tb.Size = New Size(w, h)
        tb.Font = New Font("Calibri", 8.25F, FontStyle.Bold)
        tb.TextAlign = align
        ' Text boxes are read-only unless ro is passed as False.
        tb.ReadOnly = ro

        If Not back.IsEmpty Then tb.BackColor = back
        Return tb
    End Function

    Private Function NewCb(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal txt As String) As ComboBox
        Dim c = New ComboBox
        c.Location = New Point(x, y)
        c.Size = New Size(w, h)
        c.Font = New Font("Tahoma", 8.25F)
        ' DropDownList allows only listed items, and the single item txt is selected right away so
        ' the box shows it.
        c.DropDownStyle = ComboBoxStyle.DropDownList
        c.Items.Add(txt)
        c.SelectedIndex = 0
        Return c
    End Function
    Private Function NewBt(ByVal txt As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, Optional ByVal back As System.Drawing.Color = Nothing) As Button
        Dim b = New Button
        b.Text = txt
        b.Location = New Point(x, y)
        b.Size = New Size(w, h)
        b.Font = New Font("Microsoft Sans Serif", 8.25F)
        b.UseVisualStyleBackColor = True
        If Not back.IsEmpty Then
            b.BackColor = back
            ' Visual styles must be turned off for a custom BackColor to show, while a button
            ' without back keeps the system look.
            b.UseVisualStyleBackColor = False
        End If
        Return b
    End Function
End Class
