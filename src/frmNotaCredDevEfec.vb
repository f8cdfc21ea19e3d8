' Declares part of a Windows Forms form: display labels, tax and unit combo boxes, text inputs, a
' set of grid columns, and private fields for document state. The grid columns are split into
' button columns and text columns. Two Integer flags record new versus modification mode. One
' SqlTransaction field and two DataRow fields are held at form level, so other members of the
' class can share them. The SqlClient import is needed only for the SqlTransaction type.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotaCredDevEfec
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Both balance fields are Labels despite the Txt prefix, so the user can only read them; code
    ''' sets their Text to show the values. Because they are WithEvents, assigning a new control to
    ''' one of them moves any Handles-clause handlers to that control.
    ''' </summary>
    Friend WithEvents TxtSaldoVencido As System.Windows.Forms.Label
    Friend WithEvents TxtSaldoPorAplicar As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' These three tax combos have counterparts ending in R, declared later next to txtRetencion,
    ''' so tax and retention details are picked through parallel sets of controls.
    ''' </summary>
    Friend WithEvents CboTasaImpArt As System.Windows.Forms.ComboBox
    Friend WithEvents CboUnidadVta As System.Windows.Forms.ComboBox
    Friend WithEvents CboImpuestoArt As System.Windows.Forms.ComboBox
    Friend WithEvents CboTipoFactorArt As System.Windows.Forms.ComboBox
    Friend WithEvents txtPorcDescuento As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripcionServicio As System.Windows.Forms.TextBox
    Friend WithEvents ColVersionCFDI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CboTasaImpArtR As System.Windows.Forms.ComboBox
    Friend WithEvents CboImpuestoArtR As System.Windows.Forms.ComboBox
    Friend WithEvents CboTipoFactorArtR As System.Windows.Forms.ComboBox
    Friend WithEvents txtRetencion As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ColAccion, ColAutorizado, ColPoliza and ColCPoliza are button columns. The rest are text
    ''' columns, so only these four render clickable cells.
    ''' </summary>
    Friend WithEvents ColAccion As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColAutorizado As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColSucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCve_Documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipoDocto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUUID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAcuseCANC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSerie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFolio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPoliza As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColCPoliza As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColConcepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSubtotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColImpIva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSaldo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRFC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColcMotivoCANC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUUID_RelCANC As System.Windows.Forms.DataGridViewTextBoxColumn

    Private Cve_DoctoNCR As String
    Private EstatusPedidoVenta As String
    Private NumDocto As String
    Private Movimiento As String

    ''' <summary>
    ''' These flags are plain Integers with no enumeration, so the type does not limit them to 0 and
    ''' 1.
    ''' </summary>
    Private AccionPedidoVenta As Integer ' 0 -> NUEVO, 1 -> MODIFICACION
    Private AccionPedidoVentaDet As Integer ' 0 -> NUEVO, 1 -> MODIFICACION

    ''' <summary>
    ''' The field starts as Nothing and holds at most one transaction at a time for the whole form.
    ''' </summary>
    Private Transa As SqlTransaction

    ''' <summary>
    ''' Each field holds a single row reference and is Nothing until assigned.
    ''' </summary>
    Private RowTemDetalle As DataRow
    Private rowTempCredito As DataRow

    ''' <summary>
    ''' The field defaults to 0, which matches the first tab index, before any assignment.
    ''' </summary>
    Private iSelectTab As Integer

End Class
