Partial Public Class SolicitudDeGastos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim RenglonComprobacion As Integer = -1
    Dim EsXML As Integer = 1
    Dim Comprobante As String = "" '1 = factura, aqui se guardara la serie y folio completo, o del boleto
    Dim TipoGasto As String = ""
    Dim Cuenta As String = ""
    Dim ctaCargo As String = "1105.01."
    Dim renglon As Integer = 1
    Dim SolGtsOtros As Boolean = False
    Dim VerificarEnPlazo As Boolean = False
    Dim dtSolicitud As New dsSolicitudGastos.SolicitudGastosDataTable
    Dim DtPoliza As New dsContabilidad.rptPolizasDataTable
    Dim SolicitudOrigenLigar As String = ""
    Dim ttComentarios As New ToolTip
    Dim dtCuentasDeposito As New DataTable
    Dim cargandoCuentas As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer added no components; managed objects are
            ' released only on explicit disposal, never from a finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form still releases its handle and controls even when
            ' disposing the component list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
