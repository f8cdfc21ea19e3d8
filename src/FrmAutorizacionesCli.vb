' Declares the fields of a Windows Forms window: combo boxes, text boxes and one data grid with
' item, price, tax, discount and authorization columns. It also releases the designer's component
' container when the form is disposed. The control fields are Friend WithEvents, so handlers in
' the rest of the partial class can attach to them with Handles clauses. Three Shared fields sit
' beside the controls and hold one value for every instance of the form.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Net.Mail
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Web

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAutorizacionesCli
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only when called with disposing True and only if one was
            ' created; a call with False skips it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base Form still releases its own resources even if
            ' disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cboSucursal As ComboBox
    Friend WithEvents txtCtaBancaria As TextBox
    Friend WithEvents txtFechaVence As TextBox
    Friend WithEvents CboFormaPago As ComboBox
    Friend WithEvents TxtSaldoCliente As TextBox
    Friend WithEvents txtMovimiento As TextBox
    Friend WithEvents CboMetodoPago As ComboBox
    Friend WithEvents txtFolio As TextBox
    Friend WithEvents TxtLimiteCreditoCliente As TextBox
    Friend WithEvents txtEstatusCliente As TextBox
    Friend WithEvents txtSerie As TextBox
    Friend WithEvents CboMoneda As ComboBox
    ''' <summary>
    ''' Each grid column below has its own WithEvents field, so code can reach a column object by
    ''' name instead of by index.
    ''' </summary>
    Friend WithEvents GridArti As DataGridView
    Friend WithEvents ColSobrePedido As DataGridViewCheckBoxColumn
    Friend WithEvents CodigoArticulo As DataGridViewTextBoxColumn
    Friend WithEvents Descripcion As DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As DataGridViewTextBoxColumn
    Friend WithEvents ColDisponible As DataGridViewTextBoxColumn
    Friend WithEvents UnidadVta As DataGridViewTextBoxColumn
    Friend WithEvents PrecioVta As DataGridViewTextBoxColumn
    Friend WithEvents iva As DataGridViewTextBoxColumn
    Friend WithEvents ImpIVA As DataGridViewTextBoxColumn
    Friend WithEvents Importe As DataGridViewTextBoxColumn
    Friend WithEvents PorcDscto As DataGridViewTextBoxColumn
    Friend WithEvents Dscto As DataGridViewTextBoxColumn
    Friend WithEvents subtotal As DataGridViewTextBoxColumn
    Friend WithEvents Id_Precio As DataGridViewTextBoxColumn
    Friend WithEvents PrecioLista As DataGridViewTextBoxColumn
    Friend WithEvents Id_Empleado As DataGridViewTextBoxColumn
    Friend WithEvents PedidoTaller As DataGridViewTextBoxColumn
    Friend WithEvents Movimientodet As DataGridViewTextBoxColumn
    Friend WithEvents ColDivision As DataGridViewTextBoxColumn
    Friend WithEvents ColDepto As DataGridViewTextBoxColumn
    Friend WithEvents ColFamilia As DataGridViewTextBoxColumn
    Friend WithEvents ColPorcSobrePedido As DataGridViewTextBoxColumn
    Friend WithEvents ColInventariable As DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is the grid's only button column; its clicks reach code through the grid's cell events.
    ''' </summary>
    Friend WithEvents ColId_Autorizacion As DataGridViewButtonColumn
    Friend WithEvents Tabla As DataGridViewTextBoxColumn
    Friend WithEvents Movimiento As DataGridViewTextBoxColumn
    Friend WithEvents Comentario As DataGridViewTextBoxColumn
    Friend WithEvents FechaSolicitud As DataGridViewTextBoxColumn
    Friend WithEvents Solicita As DataGridViewTextBoxColumn
    Friend WithEvents FechaAuto As DataGridViewTextBoxColumn
    Friend WithEvents ColAutoriza As DataGridViewTextBoxColumn
    Friend WithEvents Autorizado As DataGridViewTextBoxColumn
    Friend WithEvents TipoAutorizacion As DataGridViewTextBoxColumn
    Friend WithEvents IdUsuario As DataGridViewTextBoxColumn
    Friend WithEvents Fecha As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Shared, so the value outlives any single form instance and a change made by one instance is
    ''' seen by all; it starts as six zero characters until assigned.
    ''' </summary>
    Private Shared sMovimiento As String = "000000"
    ''' <summary>
    ''' Shared Integers start at zero until code assigns them.
    ''' </summary>
    Private Shared iTab As Integer
    Private Shared Id_Maquinaria As Integer

    ''' <summary>
    ''' InitializeComponent runs first so the WithEvents fields refer to created controls before
    ''' anything else uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
