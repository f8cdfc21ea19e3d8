' Part of a Windows form class, declaring grid text columns wired through WithEvents and
' form-level fields for order text, integer action codes, a SQL transaction and two data rows.
Imports System.Math
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGarantias
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class attach to these columns' events.
    ''' </summary>
    Friend WithEvents ColMoneda As DataGridViewTextBoxColumn
    Friend WithEvents ColTC As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoCredito As DataGridViewTextBoxColumn
    Friend WithEvents ColFum As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As DataGridViewTextBoxColumn
    Friend WithEvents ColRFC As DataGridViewTextBoxColumn

#Region "Declaracion de Variables"
    Dim PedidoVenta As String
    Dim EstatusPedidoVenta As String
    Dim NumDocto As String
    Dim Movimiento As String
    Dim AccionPedidoVenta As Integer
    Dim AccionPedidoVentaDet As Integer
    ''' <summary>
    ''' This field starts as Nothing, so it must be assigned before use.
    ''' </summary>
    Dim Transa As SqlTransaction

    Dim RowTemDetalle As DataRow
    Dim rowTempCredito As DataRow

    Dim iSelectTab As Integer

#End Region


End Class
