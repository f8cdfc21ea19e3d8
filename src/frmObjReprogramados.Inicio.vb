' Partial form class that builds its controls and turns on double buffering for the form and for
' the grid dgGral. It also holds a loading modal, a background worker, two circular progress bars,
' a DataTable and a flag.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Reflection
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window

Partial Public Class frmObjReprogramados
    Inherits System.Windows.Forms.Form

    Private WithEvents Btn_ExportaDet_Excel As System.Windows.Forms.Button
    Private WithEvents ChartHighSaldoCli As System.Windows.Forms.DataVisualization.Charting.Chart

    Private _modalInicio As frm_modalCargando = New frm_modalCargando

    Private miBackWorker As New miBackWorker
    Dim cpb As New CircularProgressBar
    Dim cpbDet As New CircularProgressBar

    Public Sub New()
        Try
            Call InitializeComponent()
            DoubleBuffered = True
            SetDoubleBuffered(dgGral)
        Catch ex As Exception
            ' Construction errors are swallowed after showing the message and inner message, so
            ' the constructor still returns normally.
            MessageBox.Show($"Error en New(): {ex.Message}" & vbCrLf & $"Inner: {If(ex.InnerException?.Message, "Sin inner")}")
        End Try
    End Sub
    ''' <summary>
    ''' Reflection is needed because DoubleBuffered is protected on Control and cannot be set from
    ''' outside.
    ''' </summary>
    Private Sub SetDoubleBuffered(ctrl As System.Windows.Forms.Control)
        Dim pi As PropertyInfo = ctrl.GetType().
                                 GetProperty("DoubleBuffered",
                                             BindingFlags.Instance Or
                                             BindingFlags.NonPublic)
        ' GetProperty returns Nothing when no matching non-public instance property exists, so the
        ' control is then left unchanged.
        If pi IsNot Nothing Then
            pi.SetValue(ctrl, True, Nothing)
        End If
    End Sub
#Region "Propiedades frontales"
    Dim dtObjPorSucursal As DataTable = New DataTable("dtObjPorSucursal")
#End Region
    Private aminlb As Boolean = False

End Class
