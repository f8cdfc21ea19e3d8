''' <summary>
''' Shows a price-margin authorization request in a dialog. The caller sets the public properties
''' before showing it, and Load copies them into read-only fields. The send button only checks that
''' a recipient is selected, reports success and closes with OK. The exit button and the Escape key
''' both close with Cancel, so callers can branch on DialogResult. Mouse handlers let the user drag
''' the form by its background.
''' </summary>
Public Class frmSolicitaAutMargenDemo

    ''' <summary>
    ''' These properties are read only in Load, so assign them before the form is shown; later
    ''' changes are not displayed.
    ''' </summary>
    Public Property Documento As String = ""
    Public Property Articulo As String = ""
    Public Property Id_Cliente As String = ""
    Public Property NombreCliente As String = ""
    Public Property Sucursal As String = ""
    Public Property Concepto As String = ""
    ''' <summary>
    ''' Total is shown with "N2"; for example, 1234.5 appears as 1,234.50 under a culture with comma
    ''' grouping and dot decimals.
    ''' </summary>
    Public Property Total As Decimal = 0D
    Public Property Autorizador As String = ""
    Public Property Snapshot As String = ""

    ''' <summary>
    ''' mArrastrando is true from left-button down until button up; mPunto holds the grab point
    ''' inside the form.
    ''' </summary>
    Private mArrastrando As Boolean = False
    Private mPunto As Point

    Private Function NewLb(txt As String, x As Integer, y As Integer, w As Integer) As Label
        Return New Label() With {.Text = txt, .Location = New Point(x, y), .Size = New Size(w, 13),
            .BackColor = Color.Transparent, .ForeColor = Color.White, .Font = New Font("Tahoma", 8.25F, FontStyle.Bold)}
    End Function

    ''' <summary>
    ''' With fuerte set, the text uses a bold 9pt dark red font for emphasis; otherwise it uses
    ''' regular 8.25pt.
    ''' </summary>
    Private Function NewTb(x As Integer, y As Integer, w As Integer, h As Integer, back As Color,
                            Optional fuerte As Boolean = False, Optional align As HorizontalAlignment = HorizontalAlignment.Left) As TextBox
        Dim t As New TextBox()
        t.Location = New Point(x, y) : t.Size = New Size(w, h) : t.BackColor = back
        t.ReadOnly = True : t.TextAlign = align
        If fuerte Then
            t.Font = New Font("Tahoma", 9.0F, FontStyle.Bold) : t.ForeColor = Color.DarkRed
        Else
            t.Font = New Font("Tahoma", 8.25F)
        End If
        Return t
    End Function

    ''' <summary>
    ''' A drop-down list holding only txt, preselected, so SelectedIndex starts at 0.
    ''' </summary>
    Private Function NewCb(x As Integer, y As Integer, w As Integer, txt As String) As ComboBox
        Dim c As New ComboBox() With {.Location = New Point(x, y), .Size = New Size(w, 21),
            .BackColor = Color.FromArgb(192, 255, 192), .Font = New Font("Tahoma", 8.25F),
            .DropDownStyle = ComboBoxStyle.DropDownList}
        c.Items.Add(txt)
        c.SelectedIndex = 0
        Return c
    End Function

    Private Sub NombrarControles()
        Const flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or
                                                 Reflection.BindingFlags.Public Or
                                                 Reflection.BindingFlags.NonPublic
        ' Gives every control-valued field, public or not, whose Name is empty the field name
        ' without leading underscores; for example, field "_txtTotal" yields "txtTotal". Controls
        ' that already have a name keep it.
        For Each fi As Reflection.FieldInfo In Me.GetType().GetFields(flags)
            Dim ctrl = TryCast(fi.GetValue(Me), Control)
            If ctrl IsNot Nothing AndAlso ctrl.Name = "" Then ctrl.Name = fi.Name.TrimStart("_"c)
        Next
    End Sub

    Private Sub frmSolicitaAutMargenDemo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = System.Drawing.Color.Maroon
        Me.Opacity = 0.95

        txtTipoAutorizacion.Text = "PRECIO_MARGEN"
        txtDocumento.Text = Documento
        txtMovimiento.Text = Articulo
        txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
        txtId_Cliente.Text = Id_Cliente
        txt_Id_Sucursal.Text = Sucursal
        TxtCliente.Text = NombreCliente
        txtConcepto.Text = Concepto
        txtTotal.Text = Total.ToString("N2")
        txtMensaje.Text = Snapshot

        ' With no authorizer given, the combo keeps whatever items it already holds.
        If Autorizador <> "" Then
            cmbCorreoPara.Items.Clear()
            cmbCorreoPara.Items.Add(Autorizador)
            cmbCorreoPara.SelectedIndex = 0
        End If
    End Sub

    ' ── DEMO: no envía nada, solo simula el resultado ────────────
    Private Sub cmdSend_Click(sender As Object, e As EventArgs) Handles cmdSend.Click
        ' A negative index means nothing is selected, so sending is refused and the dialog stays
        ' open.
        If cmbCorreoPara.SelectedIndex < 0 Then
            MsgBox("Debes Seleccionar Correctamente a La Persona A Quien Se le Enviara La Solictud",
                   MsgBoxStyle.Critical, "Seleccionar Supervisor de Autorizacion)")
            Exit Sub
        End If
        MsgBox("La Solicitud de Autorizacion  se ha registrado Correctamente",
               MsgBoxStyle.Information, "Solicitud de Autorizacion")
        ' DialogResult is set before Close so the ShowDialog caller reads OK.
        Me.DialogResult = DialogResult.OK : Me.Close()
    End Sub
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.DialogResult = DialogResult.Cancel : Me.Close()
    End Sub

    Private Sub frmSolicitaAutMargenDemo_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        If e.Button = MouseButtons.Left Then
            mArrastrando = True
            mPunto = e.Location
        End If
    End Sub

    Private Sub frmSolicitaAutMargenDemo_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        If mArrastrando Then
            ' Shifting by the pointer's offset from the grab point keeps that spot under the
            ' cursor: a grab at (10,5) followed by a move to (14,8) moves the form 4 right and 3
            ' down.
            Me.Location = New Point(Me.Left + e.X - mPunto.X, Me.Top + e.Y - mPunto.Y)
        End If
    End Sub

    Private Sub frmSolicitaAutMargenDemo_MouseUp(sender As Object, e As MouseEventArgs) Handles MyBase.MouseUp
        mArrastrando = False
    End Sub

    ''' <summary>
    ''' Escape is caught here before child controls see it, and returning True marks the key as
    ''' handled.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.DialogResult = DialogResult.Cancel : Me.Close() : Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

End Class
