' Declares the designer-side members of a Windows Form: a container for designer components, a
' long set of DataGridView text columns with one check box column, a text box, and class-level
' fields that hold working state between calls. The controls are Friend WithEvents, so any code in
' the assembly can reach them, and handlers attach through Handles clauses on these fields. The
' plain Dim fields are private to the form and start as Nothing or zero, so whatever reads them
' depends on an earlier assignment.
Imports System.Web
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports torreVio.dsClientes

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFacturacionInterCias
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new instance to any of these WithEvents column fields at run time moves
    ''' Handles-bound handlers from the old column to the new one.
    ''' </summary>
    Friend WithEvents ColCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColConcepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRenglones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPedida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSubtotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColImpIva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipoCredito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRFC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColcMotivoCANC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMotivoCANC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUUID_RelCANC As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is the only text box among these fields, and because it is Friend, other classes in the
    ''' same assembly can read or set it directly.
    ''' </summary>
    Friend WithEvents txtId_EmpresaExistencia As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This is the only check box column here, so its cell values are not text, and a cell nobody
    ''' has touched can hold Nothing, which must be handled before converting to Boolean.
    ''' </summary>
    Friend WithEvents ColSobrePedido As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColEmpresaExistencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodigoArticulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDisponible As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPendiente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnidadVta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrecioVta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImpIVA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PorcDscto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dscto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ret As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents impRet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subtotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Id_Precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrecioLista As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Id_Empleado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PedidoTaller As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Movimientodet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDivision As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFamilia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPorcSobrePedido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInventariable As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCosto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_ClaveProdServ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_ClaveUnidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_Impuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_TipoFactor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_Tasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_ImpuestoR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_TipoFactorR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_TasaR As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Class-level Dim makes these fields private to the form, and each String here stays Nothing
    ''' until it is first assigned.
    ''' </summary>
    Dim PedidoVenta As String
    Dim EstatusPedidoVenta As String
    Dim NumDocto As String
    Dim Movimiento As String
    ''' <summary>
    ''' Both Integer fields start at zero, so zero is what any reader sees before a value is stored.
    ''' </summary>
    Dim AccionPedidoVenta As Integer
    Dim AccionPedidoVentaDet As Integer
    ''' <summary>
    ''' It is Nothing until a connection begins a transaction, and while one is pending on that
    ''' connection, SqlClient refuses commands on it that are not given this same transaction.
    ''' </summary>
    Dim Transa As SqlClient.SqlTransaction
    ''' <summary>
    ''' Both row references start as Nothing, and a row made with NewRow does not appear in its
    ''' table until it is added to that table's Rows.
    ''' </summary>
    Dim RowTemDetalle As System.Data.DataRow
    Dim rowTempCredito As DataRow

    Dim iSelectTab As Integer
    ''' <summary>
    ''' A read of this field before a DataTable is assigned raises NullReferenceException.
    ''' </summary>
    Dim dtInfoArticuloVenta As DataTable

    Dim sRFC_ClienteSel As String
    ''' <summary>
    ''' Double is binary floating point, so a total kept here can carry tiny rounding differences,
    ''' for example 0.1 + 0.2 gives 0.30000000000000004, and equality checks against exact amounts
    ''' can fail.
    ''' </summary>
    Dim dTotalSel As Double
    ''' <summary>
    ''' These remaining String fields start as Nothing, and each keeps whatever was last stored
    ''' until it is overwritten.
    ''' </summary>
    Dim sUUIDRelCANCSel As String
    Dim sCancelableSel As String
    Dim sAcuseCancSel As String
    Dim scMotivoCANC_CFDIsel As String
    Dim sMotivoCANC_CFDI_sel As String

End Class
