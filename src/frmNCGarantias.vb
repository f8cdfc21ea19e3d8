' Declares a Windows Forms class marked as designer-generated, holding the typed grid column
' fields the designer wires up plus a few private working fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmNCGarantias
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so event handlers can attach to these columns through Handles clauses,
    ''' and Friend so the rest of the assembly can reach them.
    ''' </summary>
    Friend WithEvents ColFact As DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As DataGridViewTextBoxColumn
    Friend WithEvents ColUUID As DataGridViewTextBoxColumn
    Friend WithEvents ColAcuseCANC As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
    ''' <summary>
    ''' These two are button columns, so their cells show clickable buttons instead of editable
    ''' text.
    ''' </summary>
    Friend WithEvents ColPoliza As DataGridViewButtonColumn
    Friend WithEvents ColCPoliza As DataGridViewButtonColumn
    Friend WithEvents ColCliente As DataGridViewTextBoxColumn
    Friend WithEvents ColNombreCliente As DataGridViewTextBoxColumn
    Friend WithEvents ColConcepto As DataGridViewTextBoxColumn
    Friend WithEvents ColRenglones As DataGridViewTextBoxColumn
    Friend WithEvents ColPedida As DataGridViewTextBoxColumn
    Friend WithEvents ColSubtotal As DataGridViewTextBoxColumn
    Friend WithEvents ColImpIva As DataGridViewTextBoxColumn
    Friend WithEvents ColDescuento As DataGridViewTextBoxColumn
    Friend WithEvents ColImporte As DataGridViewTextBoxColumn
    Friend WithEvents ColMoneda As DataGridViewTextBoxColumn
    Friend WithEvents ColTC As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoDocto As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoCredito As DataGridViewTextBoxColumn
    Friend WithEvents ColFum As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As DataGridViewTextBoxColumn
    Friend WithEvents ColRFC As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Dim at class level gives Private access, so these four strings are private to the form, like
    ''' the fields below.
    ''' </summary>
    Dim PedidoVenta As String
    Dim EstatusPedidoVenta As String
    Dim NumDocto As String
    Dim Movimiento As String
    Private AccionNCRGarantias As Integer
    Private AccionNCRGarantiasDet As Integer
    ''' <summary>
    ''' Keeping the transaction in a field lets one transaction outlive the method that began it.
    ''' </summary>
    Private Transa As SqlClient.SqlTransaction
    ''' <summary>
    ''' Each row reference stays Nothing until assigned.
    ''' </summary>
    Private RowTemDetalle As DataRow
    Private rowTempCredito As DataRow
    Private iSelectTab As Integer
End Class
