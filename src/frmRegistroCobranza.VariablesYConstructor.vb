' Declares the form's per-instance data tables and state fields, builds its controls in the
' constructor, and releases its component container when disposed.
Partial Public Class frmRegistroCobranza
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

#Region "Declaraciones Vars"
    Private DtPoliza As New dsClientes.rptPolizasDataTable
    Private iOpcEx1 As Integer = 0
    Private sPoliza As String = ""
    Private sAutorizado As String = ""
    Private sAccion As String = ""
    Private dtRptCFDI_PAGO As New dsClientes.RptCFDI_33CDataTable
    ''' <summary>
    ''' Both untyped tables start empty, with fixed table names and no columns defined here.
    ''' </summary>
    Private dtRelCfdi As New DataTable("dtCFDIRelacionados")
    Private dtAplicaciones As New DataTable("dtAntRelacionados")
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar reemplazos de formulario para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, not on the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block runs base disposal even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
