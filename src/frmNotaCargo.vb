' Declares the balance labels, article tax and unit combo boxes, document grid columns and private
' working state of a Windows Forms form, in a partial class marked as designer-generated. Controls
' are declared Friend WithEvents, so methods of the class can bind to their events with Handles
' clauses. The private fields keep values between those handlers. Option Strict Off allows late
' binding and implicit narrowing conversions in this file.
Option Strict Off
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmNotaCargo
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The three balance values are shown in Label controls rather than text boxes, so the user
    ''' cannot edit them and only code can set their Text.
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
    Friend WithEvents txtDescripcionServicio As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Button columns draw a clickable button in each cell. A click raises the grid's
    ''' CellContentClick event, not an event on the column, so a handler must check the column index
    ''' to tell these buttons apart.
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

    ''' <summary>
    ''' Fields declared with Dim at class level are Private to the form and keep their values
    ''' between event handlers for the form's lifetime. The strings start as Nothing and the
    ''' Integers start as 0.
    ''' </summary>
    Dim DoctoNCA As String
    Dim EstatusPedidoVenta As String
    Dim NumDocto As String
    Dim Movimiento As String
    Dim AccionPedidoVenta As Integer
    Dim AccionPedidoVentaDet As Integer
    ''' <summary>
    ''' Holds a single SqlTransaction shared across methods. It is Nothing until assigned, and a
    ''' transaction is tied to the connection that began it.
    ''' </summary>
    Dim Transa As SqlTransaction
    ''' <summary>
    ''' These row references start as Nothing, so code must assign a row before reading them.
    ''' </summary>
    Dim RowTemDetalle As DataRow
    Dim rowTempCredito As DataRow
    Dim iSelectTab As Integer

End Class
