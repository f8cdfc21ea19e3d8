' Declares the designer-generated half of a Windows Forms form: a data grid, a progress bar,
' customer, address and totals text boxes, and private fields that hold working state such as a
' SQL transaction and data rows. The controls are Public WithEvents, so handlers can attach with
' Handles clauses, while the six grid column fields are Friend and so reachable only within this
' assembly. The imports bring Crystal Reports, Json.NET and two aliases, eCFDi_Common and
' eCrea33PDF, into scope for this file.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports eFacturaComun
Imports eCFDi_Common = VB_NET_Comunicación.cCommon
Imports eCrea33PDF = eEmisorNom_AddenU
Imports VB_NET_Comunicación
Imports System.Runtime

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReFacturacion
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control instance to one detaches its
    ''' Handles-based handlers from the old object and attaches them to the new one.
    ''' </summary>
    Public WithEvents Grid As System.Windows.Forms.DataGridView
    Public WithEvents Barra As System.Windows.Forms.ProgressBar
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents TxtSaldoCliente As System.Windows.Forms.TextBox
    Public WithEvents TxtRfcCliente As System.Windows.Forms.TextBox
    Public WithEvents TxtNombreCliente As System.Windows.Forms.TextBox
    Public WithEvents TxtConcepto As System.Windows.Forms.TextBox
    Public WithEvents txtTotImporte As System.Windows.Forms.TextBox
    Public WithEvents txtTotDescuentos As System.Windows.Forms.TextBox
    Public WithEvents TxtTotImpIva As System.Windows.Forms.TextBox
    Public WithEvents TxtTotSubTotal As System.Windows.Forms.TextBox
    Public WithEvents TxtTotArticulos As System.Windows.Forms.TextBox
    Public WithEvents TxtTotRenglones As System.Windows.Forms.TextBox
    Public WithEvents txtTipoCambio As System.Windows.Forms.TextBox
    Public WithEvents txtCtaBancaria As System.Windows.Forms.TextBox
    Public WithEvents TxtLimiteCreditoCliente As System.Windows.Forms.TextBox
    Public WithEvents txtFechaVence As System.Windows.Forms.TextBox
    Public WithEvents txtPlazo As System.Windows.Forms.TextBox
    Public WithEvents txtMovimiento As System.Windows.Forms.TextBox
    Public WithEvents txtFolio As System.Windows.Forms.TextBox
    Public WithEvents txtEstatusCliente As System.Windows.Forms.TextBox
    Public WithEvents txtSerie As System.Windows.Forms.TextBox
    Public WithEvents cboSucursal As System.Windows.Forms.ComboBox
    Public WithEvents txtSaldoDisponible As System.Windows.Forms.TextBox
    Public WithEvents txtOC As System.Windows.Forms.TextBox
    Public WithEvents TxtClienteConsulta As System.Windows.Forms.TextBox
    Public WithEvents TxtNombreClienteConsulta As System.Windows.Forms.TextBox
    Public WithEvents Label47 As System.Windows.Forms.Label
    Public WithEvents chkFactPendTimbrar As System.Windows.Forms.CheckBox
    Public WithEvents chk_Fact_SinAcuse As System.Windows.Forms.CheckBox
    Public WithEvents imgQR As System.Windows.Forms.PictureBox
    Public WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents gBoxDomicilio As System.Windows.Forms.GroupBox
    Public WithEvents txtCiudadCli As System.Windows.Forms.TextBox
    Public WithEvents txtColoniaCli As System.Windows.Forms.TextBox
    Public WithEvents txtEntreCallesCli As System.Windows.Forms.TextBox
    Public WithEvents txtDirCli As System.Windows.Forms.TextBox
    Public WithEvents CmbEstadocli As System.Windows.Forms.ComboBox
    Public WithEvents txtCPCli As System.Windows.Forms.TextBox
    Public WithEvents CboPaisCli As System.Windows.Forms.ComboBox
    Public WithEvents txtNumDirCli As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Friend rather than Public, so code outside this assembly cannot reach these column objects
    ''' through the form.
    ''' </summary>
    Friend WithEvents ColMoneda As DataGridViewTextBoxColumn
    Friend WithEvents ColTC As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoCredito As DataGridViewTextBoxColumn
    Friend WithEvents ColFum As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As DataGridViewTextBoxColumn
    Friend WithEvents ColRFC As DataGridViewTextBoxColumn

    Private MovimientoRefact As String
    Private Cve_DoctoReFact As String
    Private EstatusPedidoVenta As String
    Private NumDocto As String
    Private Movimiento As String
    Private AccionPedidoVenta As Integer
    Private AccionPedidoVentaDet As Integer
    ''' <summary>
    ''' Kept at form level so one transaction can span several calls; any command run under it must
    ''' use the same open connection and be given this transaction.
    ''' </summary>
    Private Transa As SqlClient.SqlTransaction
    ''' <summary>
    ''' A DataRow stays tied to the table that created it, so these rows can only be added to that
    ''' same table.
    ''' </summary>
    Private RowTemDetalle As DataRow
    Private rowTempCredito As DataRow
    Private iSelectTab As Integer

End Class
