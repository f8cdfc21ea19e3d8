' Partial Windows Forms class that keeps form-wide state: a SQL transaction, a typed polizas
' table, a data set, and text and numeric fields shared by its other members. The constructor only
' calls InitializeComponent, and Dispose frees the components container before base cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRegistroCompensasion
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit Dispose call, and only when one was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base cleanup still runs if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtCtaPro1 As TextBox
    Friend WithEvents LstListaOC As ListBox

    Dim MovimientoCob As String
    Dim EstatusMovimientoCob As String
    Dim NumDocto As String
    Dim Movimiento As String

    Dim sEstatusCotizacion As String
    Dim AccionMovimientoCob As Integer
    ''' <summary>
    ''' Stays Nothing until some code assigns a transaction.
    ''' </summary>
    Dim Transa As SqlClient.SqlTransaction
    ''' <summary>
    ''' Created with the form, so it is never Nothing when first read.
    ''' </summary>
    Dim DtPoliza As dsClientes.rptPolizasDataTable = New dsClientes.rptPolizasDataTable
    Dim rowTemp As DataRow
    Dim rowTempCredito As DataRow
    Dim iOpcEx1 As Integer = 0
    Dim sPoliza As String = ""
    Dim sAutorizado As String = ""
    Dim sAccion As String = ""
    Dim iSelectTab As Integer

    Private SizeAux As SizeF
    Dim ds As New DataSet

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
