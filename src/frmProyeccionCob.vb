' Holds the designer half of a Windows form: its constructor builds the controls, its Dispose
' override releases the designer's component container, and its fields carry state for the rest of
' the form's code.
Imports torreVio.CAPA_NEGOCIO_ETIQUETAS
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmProyeccionCob
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose when the container exists; a
            ' finalizer call passes False and skips this.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running in Finally makes the base form dispose even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dtpFechaProyDoc As DateTimePicker
    Friend WithEvents txtPnlComentarios As TextBox
    Friend WithEvents txtRow As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents txtSaldoAplicar As TextBox

    Dim CodCliente As String
    Dim Contacto As Integer
    Dim AccionProyeccion As Integer
    Dim iSelectTab As Integer
    Dim dFechaAltaDia As Integer
    Dim dFechaAltaMes As Integer
    Dim dFechaAltaAnio As Integer
    Dim sMovimiento As String
    Dim iEstatusProyCob As Integer
    Dim iOpcEx1 As Integer
    ''' <summary>
    ''' Each form instance gets its own named table, created before the constructor body runs.
    ''' </summary>
    Dim dtDetalleProyeccion As New DataTable("dtDetalleProyeccion")
    Dim sDocumentos() As String
    Dim PorProyectar As Double

    ''' <summary>
    ''' InitializeComponent must run first, since the WithEvents controls stay Nothing until it
    ''' does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
