' Holds the form's state fields, which start as empty strings, zero or False, and builds the form
' with a constructor and a Dispose override that releases its component container.
Partial Public Class frmAbcRebates
    Inherits System.Windows.Forms.Form

    Private NumeroContrato As String = ""
    Private NombreContrato As String = ""
    Private EstatusRebate As String = ""
    Private Poliza As String = ""
    Private dNumNotas As Double = 0
    Private dNotasTotal As Double = 0
    Private dRebateTotal As Double = 0
    Private dNotasSinCPoliza As Double = 0
    Private rbtCargado As Boolean = False
    Private rebate As String = ""
    Private iOpcConsultarDatosRebate As Integer = 0

    Dim miBackWorker As New miBackWorker
    Private rutaXMLIMAGE As String = ""
    Private tipeFile As String = ""
    Dim iOcupado As Integer = 0

    ''' <summary>
    ''' InitializeComponent runs first, so the designer-created controls exist before any other code
    ''' uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, and only when the container was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally, the base form is still disposed even if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
