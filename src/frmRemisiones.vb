' Declares, as one partial part of a Windows Forms form class, the grid columns and input controls
' that other parts wire up, plus form-level working state. That state holds a SQL transaction,
' data rows, a table and values copied from a selected row. Every field is visible to all partial
' parts of the class, so whichever part assigns a field must run before any part that reads it.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Newtonsoft.Json


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRemisiones
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in any partial part attach to these members with Handles clauses;
    ''' replacing a member's instance moves those handlers onto the new object.
    ''' </summary>
    Friend WithEvents Colc_ClaveUnidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_Impuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_TipoFactor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_Tasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_ImpuestoR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_TipoFactorR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_TasaR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txt_EnTransito As System.Windows.Forms.TextBox
    Friend WithEvents cboTipoDocumento As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Button columns raise clicks through the owning grid's CellContentClick event, not through
    ''' the column itself, so handlers must check the column index.
    ''' </summary>
    Friend WithEvents ColAccion As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColTipoDocto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_solAut As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' These declarations omit the System.Windows.Forms qualifier, so they compile only while that
    ''' namespace is imported at project level.
    ''' </summary>
    Friend WithEvents ColSucursal As DataGridViewTextBoxColumn
    Friend WithEvents ColEntrega As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoServicio As DataGridViewTextBoxColumn
    Friend WithEvents ColServicio As DataGridViewTextBoxColumn
    Friend WithEvents ColReferencia As DataGridViewButtonColumn
    Friend WithEvents ColVenta As DataGridViewTextBoxColumn
    Friend WithEvents ColUUID As DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As DataGridViewTextBoxColumn
    Friend WithEvents Col_SAT_Estado As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoCanc As DataGridViewTextBoxColumn
    Friend WithEvents ColAcuseCANC As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
    Friend WithEvents ColCotizacion As DataGridViewTextBoxColumn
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
    Friend WithEvents ColTipoCredito As DataGridViewTextBoxColumn
    Friend WithEvents ColFum As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As DataGridViewTextBoxColumn
    Friend WithEvents ColRFC As DataGridViewTextBoxColumn
    Friend WithEvents ColcMotivoCANC As DataGridViewTextBoxColumn
    Friend WithEvents ColMotivoCANC As DataGridViewTextBoxColumn
    Friend WithEvents ColUUID_RelCANC As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Class-level Dim fields are Private; these strings start as Nothing, not an empty string,
    ''' until assigned.
    ''' </summary>
    Dim PedidoVenta, EstatusPedidoVenta, NumDocto, Movimiento As String
    ''' <summary>
    ''' Integer fields start at 0 until set, so code reading them cannot tell an unset value from an
    ''' explicit 0.
    ''' </summary>
    Dim AccionPedidoVenta As Integer
    Dim AccionPedidoVentaDet As Integer
    ''' <summary>
    ''' A single transaction field means only one open transaction at a time; it stays Nothing until
    ''' assigned.
    ''' </summary>
    Dim Transa As SqlTransaction
    Dim RowTemDetalle As DataRow
    Dim rowTempCredito As DataRow
    Dim iSelectTab As Integer
    Dim dtInfoArticuloVenta As DataTable


    ''' <summary>
    ''' Cached values from the current selection stay valid only until the selection changes and
    ''' must be refreshed before reuse; dTotalSel starts at 0.
    ''' </summary>
    Dim sRFC_ClienteSel As String
    Dim dTotalSel As Double
    Dim sUUIDRelCANCSel, sCancelableSel As String
    Dim sAcuseCancSel, scMotivoCANC_CFDIsel, sMotivoCANC_CFDI_sel As String

End Class
