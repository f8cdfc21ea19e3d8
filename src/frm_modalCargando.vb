''' <summary>
''' The wait dialog shown while a query runs. Callers open it with ShowDialog from a
''' BackgroundWorker (or through miBackWorker) and close it when the work is done.
''' </summary>
Public Class frm_modalCargando

    ''' <summary>Text shown above the bar.</summary>
    Public Property Mensaje As String
        Get
            Return lblMensaje.Text
        End Get
        Set(value As String)
            lblMensaje.Text = value
        End Set
    End Property

End Class
