Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Web
Imports System.Security.Cryptography.X509Certificates
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Math
Imports ThoughtWorks.QRCode.Codec
Imports System.Drawing.Imaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDevoluciones
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The grid columns are declared WithEvents, so handlers in this class can attach to their
    ''' events with Handles clauses.
    ''' </summary>
    Friend WithEvents Colc_TipoFactor As DataGridViewTextBoxColumn
    Friend WithEvents Colc_Tasa As DataGridViewTextBoxColumn
    ''' <summary>
    ''' ColAccion, ColAutorizado, ColPoliza and ColCPoliza are button columns, so their cells show
    ''' as push buttons. Clicks come through the owning grid's cell events, not through the column
    ''' itself.
    ''' </summary>
    Friend WithEvents ColAccion As DataGridViewButtonColumn
    Friend WithEvents ColAutorizado As DataGridViewButtonColumn
    Friend WithEvents ColSucursal As DataGridViewTextBoxColumn
    Friend WithEvents ColDevo As DataGridViewTextBoxColumn
    Friend WithEvents ColFact As DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As DataGridViewTextBoxColumn
    Friend WithEvents ColUUID As DataGridViewTextBoxColumn
    Friend WithEvents ColAcuseCANC As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
    Friend WithEvents ColPoliza As DataGridViewButtonColumn
    Friend WithEvents ColCPoliza As DataGridViewButtonColumn
    Friend WithEvents ColCliente As DataGridViewTextBoxColumn
    Friend WithEvents ColNombreCliente As DataGridViewTextBoxColumn
    Friend WithEvents ColConcepto As DataGridViewTextBoxColumn
    Friend WithEvents ColRenglones As DataGridViewTextBoxColumn
    Friend WithEvents ColPedida As DataGridViewTextBoxColumn
    Friend WithEvents ColSubtotal As DataGridViewTextBoxColumn
    Friend WithEvents ColImpIva As DataGridViewTextBoxColumn
    Friend WithEvents ColDescuento As DataGridViewTextBoxColumn
    Friend WithEvents ColImporte As DataGridViewTextBoxColumn
    Friend WithEvents ColMoneda As DataGridViewTextBoxColumn
    Friend WithEvents ColTC As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoDocto As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoCredito As DataGridViewTextBoxColumn
    Friend WithEvents ColFum As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As DataGridViewTextBoxColumn
    Friend WithEvents ColRFC As DataGridViewTextBoxColumn
    Friend WithEvents ColcMotivoCANC As DataGridViewTextBoxColumn
    Friend WithEvents ColUUID_RelCANC As DataGridViewTextBoxColumn

    ''' <summary>
    ''' These fields hold state shared by every method of the class. Strings and object references
    ''' start as Nothing and integers start at 0 until code assigns them.
    ''' </summary>
    Dim NumDocto As String
    Dim AccionDevoluciones As Integer
    Dim AccionDevolucionesDet As Integer
    ''' <summary>
    ''' Holding the transaction in a field lets several commands share one commit or rollback across
    ''' method calls. It is Nothing until a transaction is begun and assigned, and using its members
    ''' before then raises a NullReferenceException.
    ''' </summary>
    Dim Transa As SqlTransaction

    ''' <summary>
    ''' Both row references are Nothing until assigned, so reading their fields first raises a
    ''' NullReferenceException.
    ''' </summary>
    Dim RowTemDetalle As DataRow
    Dim rowTempCredito As DataRow

    ''' <summary>
    ''' iSelectTab and iRow start at 0, which is also a valid tab or row index, so 0 alone does not
    ''' show whether a selection was recorded.
    ''' </summary>
    Dim iSelectTab As Integer
    Dim iRow As Integer
    Dim sMovimiento As String
    Dim sEstatusDevolucion As String
    Dim sTipoDocto As String

End Class
