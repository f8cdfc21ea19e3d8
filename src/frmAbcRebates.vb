' Declares the field half of a Windows Forms rebates screen. It holds the grid columns the screen
' uses, each marked WithEvents so handlers can attach with Handles clauses. It also holds
' form-level state any of the form's methods can reach: four DataTables, one DataRow, an Excel
' application, workbook and worksheet, and two date ranges. One method can fill a table or open a
' sheet, and another can read it later.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Configuration.ConfigurationSettings
Imports Azure.Storage.Blobs
Imports System.Net.Mail
Imports Azure.Storage.Blobs.Specialized
Imports torreVio.lib_q
Imports torreVio.lib_r
Imports System.Management
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Web

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmAbcRebates
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This column set pairs supplier and internal article codes and discounts, keeps invoiced and
    ''' claimed amounts side by side, and ends with amount, IVA and total.
    ''' </summary>
    Friend WithEvents Cold_Folio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cold_Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cold_articulo_proveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cold_articulo_interno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cold_descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cold_dscto_proveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cold_dscto_interno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cold_facturado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cold_reclamado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cold_Importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cold_IVA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cold_Total As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A narrower set with one row per article, holding discount, quantity, amount, IVA and total
    ''' but no folio or date.
    ''' </summary>
    Friend WithEvents ColRRArticulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRRDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRRDescto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRRCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRRImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRRIVA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRRTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFactura As DataGridViewTextBoxColumn
    Friend WithEvents ColFolio As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
    Friend WithEvents ColSucursal As DataGridViewTextBoxColumn
    Friend WithEvents ColIDCliente As DataGridViewTextBoxColumn
    Friend WithEvents ColCliente As DataGridViewTextBoxColumn
    Friend WithEvents ColImg As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Button columns do not raise events of their own. Clicks arrive through the grid's
    ''' CellContentClick event, so the view and upload buttons are told apart by column index in
    ''' that handler.
    ''' </summary>
    Friend WithEvents ColVerIMG As DataGridViewButtonColumn
    Friend WithEvents ColSubirImg As DataGridViewButtonColumn
    Friend WithEvents ColPeriodoF As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Dim at class level declares a Private field, so RowTemDetalle keeps one DataRow between
    ''' method calls.
    ''' </summary>
    Dim RowTemDetalle As DataRow
    ''' <summary>
    ''' None of these tables is created here, so each stays Nothing until a method assigns it.
    ''' </summary>
    Dim dtRebatesDet As DataTable
    Dim dtRebatesConfig As DataTable
    Dim dtRebatesReclamoResumen As DataTable
    Dim dtRebatesReclamoDetalle As DataTable
    Dim NombreHoja As String
    Dim Control As Integer
    Dim XlApp As Excel.Application
    Dim xlWorkBook As Excel.Workbook
    Dim xlWorkSheet As Excel.Worksheet
    ''' <summary>
    ''' Date fields start equal to Date.MinValue, so both ends of this range are the same until set.
    ''' </summary>
    Dim FechaInicio, FechaFin As Date
    Dim TipoRebate As String
    ''' <summary>
    ''' This range is kept separate from FechaInicio and FechaFin, so invoice dates can use a
    ''' different period.
    ''' </summary>
    Dim fechainicioFacturas As Date
    Dim fechafinFacturas As Date
End Class
