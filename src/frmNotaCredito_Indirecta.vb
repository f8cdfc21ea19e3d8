' Declares the controls and form-level state for a Windows Forms form, split across partial class
' files, covering balance labels, tax and unit combo boxes, discount and retention inputs, and a
' document grid's columns. Each control is declared WithEvents, so handlers elsewhere in the class
' can attach with Handles clauses. The trailing plain fields hold state that the class's methods
' share between calls: a SQL transaction, two working DataRow references, integer action codes and
' a tab index.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Math
Imports torreVio.EntidadesPedidoVentaMD

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNotaCredito_Indirecta
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are Labels rather than TextBoxes despite the Txt prefix, so the balances they show can
    ''' only be changed from code.
    ''' </summary>
    Friend WithEvents TxtSaldoNormal As System.Windows.Forms.Label
    Friend WithEvents TxtSaldoVencido As System.Windows.Forms.Label
    Friend WithEvents TxtSaldoPorAplicar As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CboTasaImpArt As System.Windows.Forms.ComboBox
    Friend WithEvents CboUnidadVta As System.Windows.Forms.ComboBox
    Friend WithEvents CboImpuestoArt As System.Windows.Forms.ComboBox
    Friend WithEvents CboTipoFactorArt As System.Windows.Forms.ComboBox
    Friend WithEvents txtPorcDescuento As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripcionServicio As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This column and ColVerCFDI further down are separate declarations, so each needs its own
    ''' setup.
    ''' </summary>
    Friend WithEvents ColVersionCFDI As DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents chkNxA As CheckBox
    Friend WithEvents CboTasaImpArtR As ComboBox
    Friend WithEvents CboImpuestoArtR As ComboBox
    Friend WithEvents CboTipoFactorArtR As ComboBox
    Friend WithEvents txtRetencion As TextBox
    ''' <summary>
    ''' Clicks on button columns arrive through the owning grid's CellContentClick event, not
    ''' through the column, so handlers must check the column index.
    ''' </summary>
    Friend WithEvents ColAccion As DataGridViewButtonColumn
    Friend WithEvents ColAutorizado As DataGridViewButtonColumn
    Friend WithEvents ColSucursal As DataGridViewTextBoxColumn
    Friend WithEvents ColCve_Documento As DataGridViewTextBoxColumn
    Friend WithEvents Col_Factura As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoDocto As DataGridViewTextBoxColumn
    Friend WithEvents ColUUID As DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As DataGridViewTextBoxColumn
    Friend WithEvents ColAcuseCANC As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
    Friend WithEvents ColSerie As DataGridViewTextBoxColumn
    Friend WithEvents ColFolio As DataGridViewTextBoxColumn
    Friend WithEvents ColPoliza As DataGridViewButtonColumn
    Friend WithEvents ColCPoliza As DataGridViewButtonColumn
    Friend WithEvents ColCliente As DataGridViewTextBoxColumn
    Friend WithEvents ColNombreCliente As DataGridViewTextBoxColumn
    Friend WithEvents ColConcepto As DataGridViewTextBoxColumn
    Friend WithEvents ColSubtotal As DataGridViewTextBoxColumn
    Friend WithEvents ColImpIva As DataGridViewTextBoxColumn
    Friend WithEvents ColTotal As DataGridViewTextBoxColumn
    Friend WithEvents ColSaldo As DataGridViewTextBoxColumn
    Friend WithEvents ColMoneda As DataGridViewTextBoxColumn
    Friend WithEvents ColTC As DataGridViewTextBoxColumn
    Friend WithEvents ColFum As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As DataGridViewTextBoxColumn
    Friend WithEvents ColRFC As DataGridViewTextBoxColumn
    Friend WithEvents ColVerCFDI As DataGridViewTextBoxColumn

    ''' <summary>
    ''' String fields start as Nothing until assigned, so callers must not assume an empty string.
    ''' </summary>
    Dim Cve_DoctoNCR As String
    Dim EstatusPedidoVenta As String
    Dim NumDocto As String
    Dim Movimiento As String

    ''' <summary>
    ''' Integer fields default to 0 until a method sets them.
    ''' </summary>
    Dim AccionPedidoVenta As Integer
    Dim AccionPedidoVentaDet As Integer
    ''' <summary>
    ''' While this transaction is pending, every SqlCommand run on its connection must have its
    ''' Transaction property set to it, or ADO.NET throws InvalidOperationException.
    ''' </summary>
    Dim Transa As SqlTransaction
    ''' <summary>
    ''' A DataRow field keeps a reference to a row, so edits made through it change the DataTable
    ''' that owns that row.
    ''' </summary>
    Dim RowTemDetalle As DataRow
    Dim rowTempCredito As DataRow
    Dim iSelectTab As Integer
End Class
