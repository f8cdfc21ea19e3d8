' Holds the form's per-instance state (named data tables for credit, guarantee detail and invoice
' report rows, plus flags), builds the designer controls and releases them on disposal.
Imports System.ComponentModel

Partial Public Class frmNCGarantias
    Inherits System.Windows.Forms.Form

    Private iPlazo As Integer = 0
    Private dtDatosCredido As New DataTable("DatosCredito")
    Private dtDetalleNCRGarantias As New DataTable("DetalleNCRGarantia")
    Private dtRptCFDI_Factura As New dsClientes.RptCFDI_33ADataTable
    Private iOpGpoCredito As Integer = 0
    Private iOpcEx1 As Integer = 0
    Private iPrecioxCliente As Integer = 0
    Private sEstatusAutorizacion As Integer = 0
    Private sConceptoAutorizacion As String = ""
    Private sAutorizado As String = ""
    Private sAccion As String = ""

    ''' <summary>
    ''' Designer controls exist only after InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, and only when the designer
            ' created some.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
