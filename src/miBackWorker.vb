''' <summary>
''' Kind of wait dialog that miBackWorker.IniciarModal shows: the message differs, the dialog is
''' the same.
''' </summary>
Public Enum TipoModal
    Modal_1 = 1
    Modal_2 = 2
End Enum

''' <summary>
''' Shows frm_modalCargando while the calling form runs a long query. IniciarModal opens it and
''' paints it before the query takes the thread, CancelarModal closes it; a second IniciarModal
''' while one is open does nothing. The dialog stays on the caller's thread: under Mono, text drawn
''' on two threads at once can crash libgdiplus.
''' </summary>
Public Class miBackWorker

    Private _modal As frm_modalCargando

    Public Sub IniciarModal(ByVal iTipo As TipoModal)
        If _modal IsNot Nothing AndAlso Not _modal.IsDisposed Then Exit Sub
        _modal = New frm_modalCargando
        _modal.Mensaje = If(iTipo = TipoModal.Modal_1, "Procesando, espere un momento ...", "Cargando, espere un momento ...")
        _modal.Show()
        _modal.Refresh()
    End Sub

    Public Sub CancelarModal()
        If _modal IsNot Nothing Then _modal.Close()
        _modal = Nothing
    End Sub

End Class
