' Declares the controls and class-level state of a Windows Forms form as one part of a partial
' class, with no logic of its own. The controls are Friend WithEvents fields, so any method of the
' class can handle their events through Handles clauses. The Dim fields below keep their values
' across calls for the life of each form instance.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Xml.XPath
Imports CrystalDecisions.CrystalReports.Engine
Imports Newtonsoft.Json
Imports PuppeteerSharp


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNC_ChequeDevuelto
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from other classes in the same assembly, and assigning a
    ''' new control to one of these WithEvents fields moves any Handles-bound handlers onto the new
    ''' instance.
    ''' </summary>
    Friend WithEvents txtTipoCambio As System.Windows.Forms.TextBox
    Friend WithEvents cboSucursal As System.Windows.Forms.ComboBox
    Friend WithEvents CboFormaPago As System.Windows.Forms.ComboBox
    Friend WithEvents CboMetodoPago As System.Windows.Forms.ComboBox
    Friend WithEvents txtCtaBancaria As System.Windows.Forms.TextBox
    Friend WithEvents CboVendedor As System.Windows.Forms.ComboBox
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents cboTipoRelacionCFDI As System.Windows.Forms.ComboBox
    Friend WithEvents txtFolioFactura As System.Windows.Forms.TextBox
    Friend WithEvents txtSerieFactura As System.Windows.Forms.TextBox
    Friend WithEvents TxtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents TxtCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtEstatusCliente As System.Windows.Forms.TextBox
    Friend WithEvents TxtRfcCliente As System.Windows.Forms.TextBox
    Friend WithEvents TxtNombreCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtMovimientoFactura As System.Windows.Forms.TextBox
    Friend WithEvents txtMovimiento As System.Windows.Forms.TextBox
    Friend WithEvents txtSerie As System.Windows.Forms.TextBox
    Friend WithEvents txtFolio As System.Windows.Forms.TextBox
    Friend WithEvents CboBancos As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Dim at class level makes these Private instance fields; the four strings start as Nothing,
    ''' not empty, until assigned.
    ''' </summary>
    Dim DoctoNCA As String, EstatusPedidoVenta As String, NumDocto As String, Movimiento As String
    Dim AccionPedidoVenta As Integer
    Dim AccionPedidoVentaDet As Integer
    ''' <summary>
    ''' One SqlTransaction shared between methods; it stays Nothing until assigned, so using it
    ''' before then raises a null reference error.
    ''' </summary>
    Dim Transa As SqlTransaction
    ''' <summary>
    ''' Both rows start as Nothing; a DataRow stays tied to the DataTable that created it.
    ''' </summary>
    Dim RowTemDetalle As DataRow
    Dim rowTempCredito As DataRow


    ''' <summary>
    ''' Starts at zero until set.
    ''' </summary>
    Dim iSelectTab As Integer

End Class
