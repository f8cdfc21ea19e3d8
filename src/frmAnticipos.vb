' Declares one part of a partial Windows Forms class: the controls it exposes for event handling
' and the private fields that hold its working state. Each control is a Friend WithEvents field,
' so handlers declared with Handles clauses attach to whatever instance is assigned to that field.
' The private fields are shared by all the class's methods and start as Nothing or zero until a
' method assigns them.
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.VisualBasic.ApplicationServices
Imports torreVio.PreciosVenta

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAnticipos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new control to a WithEvents field detaches Handles-bound handlers from the old
    ''' instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents CboImpuestoArt As ComboBox
    Friend WithEvents CboTipoFactorArt As ComboBox
    Friend WithEvents txtPorcDescuento As TextBox
    Friend WithEvents txtDescripcionServicio As TextBox
    Friend WithEvents ColVersionCFDI As DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents CboCuentas As ComboBox
    Friend WithEvents txtNoCtaPago As TextBox
    Friend WithEvents txtRfcBanco As TextBox
    Friend WithEvents CboBancos As ComboBox
    Friend WithEvents txtc_RegimenFiscal As TextBox
    Friend WithEvents txtRegimenFiscal As TextBox
    Friend WithEvents tabE As TabControl
    Friend WithEvents Tab1 As TabPage
    Friend WithEvents Tab2 As TabPage
    Friend WithEvents listCfdiRelacionados As ListBox
    Friend WithEvents btnAdd As Button
    Friend WithEvents btnDel As Button
    Friend WithEvents cboTipoRelacionCFDI As ComboBox
    ''' <summary>
    ''' Clicks on button columns are raised by the owning DataGridView's CellContentClick and
    ''' CellClick events, not by the column object.
    ''' </summary>
    Friend WithEvents ColAccion As DataGridViewButtonColumn
    Friend WithEvents ColAutorizado As DataGridViewButtonColumn
    Friend WithEvents ColSucursal As DataGridViewTextBoxColumn
    Friend WithEvents ColCve_Documento As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoDocto As DataGridViewTextBoxColumn
    Friend WithEvents ColUUID As DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As DataGridViewTextBoxColumn
    Friend WithEvents Col_SAT_Estado As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoCanc As DataGridViewTextBoxColumn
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
    Friend WithEvents ColcMotivoCANC As DataGridViewTextBoxColumn
    Friend WithEvents ColMotivoCANC As DataGridViewTextBoxColumn
    Friend WithEvents ColUUID_RelCANC As DataGridViewTextBoxColumn

    ''' <summary>
    ''' These String fields stay Nothing until assigned, and VB's = operator treats Nothing as equal
    ''' to "".
    ''' </summary>
    Private Cve_DoctoANT As String
    Private EstatusPedidoVenta As String
    Private NumDocto As String
    Private Movimiento As String
    ''' <summary>
    ''' Integer fields default to zero before any assignment.
    ''' </summary>
    Private AccionPedidoVenta As Integer
    Private AccionPedidoVentaDet As Integer

    ''' <summary>
    ''' A transaction kept in a field can span several method calls. While it is pending, every
    ''' SqlCommand run on its connection must have this transaction assigned, or ADO.NET throws
    ''' InvalidOperationException.
    ''' </summary>
    Private Transa As SqlTransaction

    ''' <summary>
    ''' Edits made through a DataRow reference change the row inside its DataTable.
    ''' </summary>
    Private RowTemDetalle As DataRow
    Private rowTempCredito As DataRow
    Private iSelectTab As Integer

End Class
