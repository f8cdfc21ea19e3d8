''' <summary>
''' Answers the message boxes and modal dialogs that a form opens while a test drives it, so that
''' no test waits on a person. Each box's text is kept; each modal form is handed to the test's
''' own answer (or closed with Cancel).
''' </summary>
Public Class Avisos
    Implements IDisposable

    Private WithEvents Reloj As New Windows.Forms.Timer With {.Interval = 50}
    Private ReadOnly Respuesta As DialogResult
    Private ReadOnly AlAbrirDialogo As Action(Of Form)
    Private ReadOnly Vistos As New HashSet(Of Form)

    ''' <summary>The text of each message box shown, in order.</summary>
    Public ReadOnly Mensajes As New List(Of String)

    ''' <param name="Respuesta">The button each message box is answered with.</param>
    ''' <param name="AlAbrirDialogo">What to do with a modal form other than a message box.</param>
    Public Sub New(Optional Respuesta As DialogResult = DialogResult.OK, Optional AlAbrirDialogo As Action(Of Form) = Nothing)
        Me.Respuesta = Respuesta
        Me.AlAbrirDialogo = AlAbrirDialogo
        Reloj.Start()
    End Sub

    Private Sub Reloj_Tick(sender As Object, e As EventArgs) Handles Reloj.Tick
        For Each F As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not F.Modal OrElse Vistos.Contains(F) Then Continue For
            Vistos.Add(F)
            If F.GetType().Name = "MessageBoxForm" Then
                Mensajes.Add(TextoDe(F))
                F.DialogResult = Respuesta
            ElseIf AlAbrirDialogo IsNot Nothing Then
                AlAbrirDialogo(F)
            Else
                F.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    Private Shared Function TextoDe(F As Form) As String
        Dim Campo = F.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Return If(Campo IsNot Nothing, CStr(Campo.GetValue(F)), F.Text)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Reloj.Stop()
        Reloj.Dispose()
    End Sub
End Class
