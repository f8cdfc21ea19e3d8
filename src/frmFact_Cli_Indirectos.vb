' Declares, in the designer-generated part of a Windows Forms form, private fields that hold
' per-instance state: text values, integer codes, a SqlClient transaction, working data rows and
' numeric amounts.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFact_Cli_Indirectos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Private PedidoVenta As String
    Private EstatusPedidoVenta As String



    Private NumDocto As String
    Private Movimiento As String
    Private AccionPedidoVenta As Integer
    Private AccionPedidoVentaDet As Integer
    ''' <summary>
    ''' Starts as Nothing until a transaction is assigned, so code using it must check first.
    ''' </summary>
    Private Transa As SqlClient.SqlTransaction
    ''' <summary>
    ''' Dim at class level is private, like the Private fields here.
    ''' </summary>
    Dim RowTemDetalle As DataRow
    Dim rowTempCredito As DataRow
    Dim iSelectTab As Integer
    Private Sretencion As Decimal


    Private sRFC_ClienteSel As String
    Private dTotalSel As Double
    Private sUUIDRelCANCSel As String
    Private sCancelableSel As String
    Private sAcuseCancSel As String
    Private scMotivoCANC_CFDIsel As String
    Private sMotivoCANC_CFDI_sel As String

End Class
