' Declares the designer half of a Windows Forms form: DataGridView text and button columns, one
' combo box and one text box, all as Friend WithEvents fields so that handlers elsewhere in the
' class can bind to them through Handles clauses. Next to the controls, the class holds form-wide
' state. This covers strings and integers for an order, a SQL transaction, scratch DataRow and
' DataTable references, and a group of fields copied from a selected row. Every one of these
' fields starts as Nothing or zero, so code that reads them must run after something assigns them.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports torreVio.MODFunGlobales

Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports Newtonsoft.Json

Imports Azure.Storage.Blobs
Imports Newtonsoft.Json.Linq
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports Guifreaks
Imports Newtonsoft.Json.Bson
Imports CrystalDecisions.Shared
Imports CrystalDecisions
Imports CuentasPorPagar
Imports SAT_CFDI.Refacturacion


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new column instance to one moves any
    ''' Handles-bound handlers from the old instance to the new one.
    ''' </summary>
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
    Friend WithEvents txt_EnTransito As System.Windows.Forms.TextBox
    Friend WithEvents cboTipoDocumento As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A button column raises no click event of its own. Clicks arrive through the owning grid's
    ''' CellContentClick or CellClick events, where code checks the column index or name.
    ''' </summary>
    Friend WithEvents ColAccion As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColTipoDocto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_solAut As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEntrega As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipoServicio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColServicio As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is another button column, so its clicks also come through the grid's cell events, not
    ''' through the column.
    ''' </summary>
    Friend WithEvents ColReferencia As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUUID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_SAT_Estado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipoCanc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAcuseCANC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCotizacion As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Both this column and the next are button columns and reach code the same way as the others.
    ''' </summary>
    Friend WithEvents ColPoliza As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColCPoliza As System.Windows.Forms.DataGridViewButtonColumn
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
    ''' A class-level Dim is Private. These four strings start as Nothing, and VB string equality
    ''' treats Nothing as equal to "".
    ''' </summary>
    Dim PedidoVenta, EstatusPedidoVenta, NumDocto, Movimiento As String
    ''' <summary>
    ''' Integers start at zero, so zero is the value any check sees before an action is assigned.
    ''' </summary>
    Dim AccionPedidoVenta As Integer
    Dim AccionPedidoVentaDet As Integer
    ''' <summary>
    ''' A SqlTransaction is bound to the connection that began it. While it is pending, every
    ''' SqlCommand on that connection must have its Transaction property set to this object, or
    ''' ADO.NET throws InvalidOperationException. It cannot be reused after Commit or Rollback.
    ''' </summary>
    Private Transa As SqlTransaction
    ''' <summary>
    ''' A DataRow belongs to the table that created it. Putting it into another table needs
    ''' ImportRow or a copy of its values, not Rows.Add.
    ''' </summary>
    Private RowTemDetalle, rowTempCredito As DataRow
    'Variables Globales para ClearField para validar cambios dentro de la captura
    Private iSelectTab As Integer


    ''' <summary>
    ''' This table stays Nothing until it is assigned, and touching its Rows or Columns before then
    ''' throws NullReferenceException.
    ''' </summary>
    Private dtInfoArticuloVenta As DataTable


    ''' <summary>
    ''' These Sel fields keep their last assigned values until they are overwritten. They do not
    ''' follow later changes of the grid selection by themselves.
    ''' </summary>
    Private sRFC_ClienteSel As String
    Private dTotalSel As Double
    Private sUUIDRelCANCSel As String
    Private sCancelableSel As String
    Private sAcuseCancSel As String
    ''' <summary>
    ''' This field is the numeric counterpart of the text reason held in the field below.
    ''' </summary>
    Private scMotivoCANC_CFDIsel As String
    Private sMotivoCANC_CFDI_sel As String 'variable que se asigna la opcion seleccionada de causa de cancelacion (Diferente de su Respectivo numerico que es con c al inicio de sel)

#Region "Class Funtions"
#End Region


End Class
