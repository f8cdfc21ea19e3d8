Imports System.Threading

''' <summary>
''' Kind of wait dialog that miBackWorker.IniciarModal shows: the message differs, the dialog is
''' the same.
''' </summary>
Public Enum TipoModal
    Modal_1 = 1
    Modal_2 = 2
End Enum

''' <summary>
''' Shows frm_modalCargando on a thread of its own while the calling form runs a long query on its
''' own thread, so the wait dialog keeps painting. IniciarModal opens it, CancelarModal closes it;
''' a second IniciarModal while one is open does nothing.
''' </summary>
Public Class miBackWorker

    Private _modal As frm_modalCargando
    Private _hilo As Thread
    Private ReadOnly _bloqueo As New Object

    Public Sub IniciarModal(ByVal iTipo As TipoModal)
        SyncLock _bloqueo
            If _hilo IsNot Nothing AndAlso _hilo.IsAlive Then Exit Sub

            Dim listo As New ManualResetEvent(False)
            Dim sMensaje As String = If(iTipo = TipoModal.Modal_1, "Procesando, espere un momento ...", "Cargando, espere un momento ...")
            _hilo = New Thread(Sub()
                                   Dim frm As New frm_modalCargando
                                   frm.Mensaje = sMensaje
                                   AddHandler frm.Shown, Sub() listo.Set()
                                   _modal = frm
                                   Try
                                       frm.ShowDialog()
                                   Finally
                                       listo.Set()
                                       frm.Dispose()
                                   End Try
                               End Sub)
            _hilo.IsBackground = True
            _hilo.SetApartmentState(ApartmentState.STA)
            _hilo.Start()
            ' Waits until the dialog is on screen, so a CancelarModal that follows at once finds
            ' it to close.
            listo.WaitOne(5000)
        End SyncLock
    End Sub

    Public Sub CancelarModal()
        SyncLock _bloqueo
            Dim frm As frm_modalCargando = _modal
            _modal = Nothing
            If frm IsNot Nothing Then
                Try
                    If frm.IsHandleCreated AndAlso Not frm.IsDisposed Then
                        frm.Invoke(New MethodInvoker(AddressOf frm.Close))
                    End If
                Catch ex As ObjectDisposedException
                Catch ex As InvalidOperationException
                End Try
            End If
            If _hilo IsNot Nothing Then
                _hilo.Join(2000)
                _hilo = Nothing
            End If
        End SyncLock
    End Sub

End Class
