' Declares part of a designer-generated Windows Forms class. It holds the buttons, combo box, date
' picker, check boxes and grid columns that the form exposes. It also holds form-level fields:
' several strings and integers, a SQL Server transaction, two data rows and a text size. These
' fields belong to the whole partial class, so they keep their values between calls for as long as
' the form instance lives.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Security.AccessControl
Imports System.Windows
Imports Azure.Storage.Blobs
Imports Newtonsoft.Json
Imports Guifreaks.NavigationBar
Imports ThoughtWorks.QRCode.Codec
Imports torreVio.Catalogo_SAT
Imports torreVio.dsClientes
Imports System.Numerics
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRegistroCobranza
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any part of this partial class attach handlers with Handles clauses,
    ''' and lets the designer code reach these controls.
    ''' </summary>
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents cboTipoRelacionCFDI As System.Windows.Forms.ComboBox
    Friend WithEvents dpFContable As DateTimePicker
    Friend WithEvents chkPorCuentaBancaria As CheckBox
    Friend WithEvents chkPagoDls As CheckBox
    ''' <summary>
    ''' Four of these columns are button columns: ColAccion, ColAutorizado, ColPoliza and
    ''' ColCPoliza. A click on one raises the owning grid's cell events, not an event on the column,
    ''' so handlers must check the column index.
    ''' </summary>
    Friend WithEvents ColAccion As DataGridViewButtonColumn
    Friend WithEvents ColAutorizado As DataGridViewButtonColumn
    Friend WithEvents ColId_Cuenta As DataGridViewTextBoxColumn
    Friend WithEvents ColCuenta As DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents ColMovimiento As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Sucursal As DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As DataGridViewTextBoxColumn
    Friend WithEvents ColUUID As DataGridViewTextBoxColumn
    Friend WithEvents ColAcuseCANC As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
    Friend WithEvents ColFechaContable As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Cliente As DataGridViewTextBoxColumn
    Friend WithEvents ColNombreCliente As DataGridViewTextBoxColumn
    Friend WithEvents ColTipo As DataGridViewTextBoxColumn
    Friend WithEvents ColMoneda As DataGridViewTextBoxColumn
    Friend WithEvents ColTC As DataGridViewTextBoxColumn
    Friend WithEvents ColTotal As DataGridViewTextBoxColumn
    Friend WithEvents ColConcepto As DataGridViewTextBoxColumn
    Friend WithEvents ColPoliza As DataGridViewButtonColumn
    Friend WithEvents ColCPoliza As DataGridViewButtonColumn
    Friend WithEvents ColFum As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As DataGridViewTextBoxColumn
    Friend WithEvents ColRFC As DataGridViewTextBoxColumn
    Friend WithEvents ColcMotivoCANC As DataGridViewTextBoxColumn
    Friend WithEvents ColUUID_RelCANC As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Plain Dim at class level makes these fields Private, so other forms cannot reach them.
    ''' </summary>
    Dim MovimientoCob As String
    Dim EstatusMovimientoCob As String
    Dim NumDocto As String
    Dim Movimiento As String

    Dim sEstatusCotizacion As String
    Dim AccionMovimientoCob As Int32
    ''' <summary>
    ''' Keeping the transaction at form level lets it span several commands. It holds its locks
    ''' until it is committed or rolled back, or until its connection closes.
    ''' </summary>
    Dim Transa As SqlClient.SqlTransaction
    Dim rowTemp As System.Data.DataRow
    Dim rowTempCredito As System.Data.DataRow
    Dim iSelectTab As Int32
    Dim SizeAux As System.Drawing.SizeF

End Class
