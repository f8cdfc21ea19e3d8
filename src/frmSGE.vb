' Designer-generated part of a Windows Forms form that declares six DataGridView text columns,
' exposed WithEvents so handlers can attach to them, and private form-level fields that keep
' strings, two integer codes, a SQL transaction and two data rows alive between the form's event
' handlers.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.Math
Imports Newtonsoft.Json
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports System.Drawing.Imaging
Imports System.Net.Mail


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSGE
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ColMoneda As DataGridViewTextBoxColumn
    Friend WithEvents ColTC As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoCredito As DataGridViewTextBoxColumn
    Friend WithEvents ColFum As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As DataGridViewTextBoxColumn
    Friend WithEvents ColRFC As DataGridViewTextBoxColumn

    Private PedidoVenta As String
    Private EstatusPedidoVenta As String
    Private NumDocto As String
    Private Movimiento As String
    Private AccionPedidoVenta As Integer
    Private AccionPedidoVentaDet As Integer
    ''' <summary>
    ''' Kept at form level so one SqlTransaction can span several calls.
    ''' </summary>
    Private Transa As SqlTransaction
    ''' <summary>
    ''' Both rows stay Nothing until code assigns them.
    ''' </summary>
    Private RowTemDetalle As DataRow
    Private rowTempCredito As DataRow
    Private iSelectTab As Integer
End Class
