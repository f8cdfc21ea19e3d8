' Declares the controls and fixed data for a demo invoicing form that checks sale prices against
' margin. Its text boxes hold list and special prices, cost figures, a resulting margin, a target
' margin and the gap between them. A policy group box shows list price, special price, maximum
' discount, minimum price and last-sale details. A line-item grid carries cost, margin and
' authorization columns beside the price and tax columns. Constants fix one customer, the issuing
' company, the series and folio, the salesperson and the authorizing manager, so the form can be
' filled without a database. With Option Strict Off, implicit narrowing conversions and late
' binding compile here.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports lib_r.GlobalRellenarDatos
Imports lib_r.GlobalFunctions
Imports lib_q.ToolsBD
Imports Newtonsoft.Json
''' <summary>
''' Pantalla demo de facturacion con control de margen.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFacturacionMargenDemo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each control is declared Friend WithEvents, so handlers elsewhere in the partial class can
    ''' attach with Handles clauses, and assigning a new control to a field moves those handlers to
    ''' it.
    ''' </summary>
    Friend WithEvents lblMM As System.Windows.Forms.Label
    Friend WithEvents lblMg1 As System.Windows.Forms.Label
    Friend WithEvents lblMg2 As System.Windows.Forms.Label
    Friend WithEvents lblMg3 As System.Windows.Forms.Label
    ''' <summary>
    ''' These text boxes split the price inputs (list and special) from the cost figures (single,
    ''' average, minimum and maximum) used for the margin.
    ''' </summary>
    Friend WithEvents txtPrecioLista As System.Windows.Forms.TextBox
    Friend WithEvents txtPrecioEspecial As System.Windows.Forms.TextBox
    Friend WithEvents TxtCosto As System.Windows.Forms.TextBox
    Friend WithEvents txtCostoProm As System.Windows.Forms.TextBox
    Friend WithEvents txtCostoMin As System.Windows.Forms.TextBox
    Friend WithEvents txtCostoMax As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The resulting margin, the target margin and the gap each have their own box, so all three
    ''' can be seen side by side.
    ''' </summary>
    Friend WithEvents txtMargenResultante As System.Windows.Forms.TextBox
    Friend WithEvents txtMargenObjetivo As System.Windows.Forms.TextBox
    Friend WithEvents txtBrecha As System.Windows.Forms.TextBox
    Friend WithEvents lblOrigen As System.Windows.Forms.Label
    Friend WithEvents lblNivelAutoriza As System.Windows.Forms.Label
    Friend WithEvents lblUltD As System.Windows.Forms.Label
    Friend WithEvents txtUltPrecioD As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The policy group box gathers the list price, special price, maximum discount, minimum price,
    ''' source, status, level and last-sale fields into one block, apart from the line inputs above.
    ''' </summary>
    Friend WithEvents gbPolitica As System.Windows.Forms.GroupBox
    Friend WithEvents lblPolPL As System.Windows.Forms.Label
    Friend WithEvents lblPolPE As System.Windows.Forms.Label
    Friend WithEvents lblPolDM As System.Windows.Forms.Label
    Friend WithEvents lblPolPM As System.Windows.Forms.Label
    Friend WithEvents lblPolOr As System.Windows.Forms.Label
    Friend WithEvents txtPolPrecioLista As System.Windows.Forms.TextBox
    Friend WithEvents txtPolPrecioEspecial As System.Windows.Forms.TextBox
    Friend WithEvents txtDsctoMax As System.Windows.Forms.TextBox
    Friend WithEvents txtPrecioMin As System.Windows.Forms.TextBox
    Friend WithEvents lblPolOrigen As System.Windows.Forms.Label
    Friend WithEvents lblEstadoPolitica As System.Windows.Forms.Label
    Friend WithEvents lblPolNv As System.Windows.Forms.Label
    Friend WithEvents lblPolUlt As System.Windows.Forms.Label
    Friend WithEvents lblUltNota As System.Windows.Forms.Label
    Friend WithEvents txtNivel As System.Windows.Forms.TextBox
    Friend WithEvents txtUltPrecio As System.Windows.Forms.TextBox
    Friend WithEvents txtUltFecha As System.Windows.Forms.TextBox
    Friend WithEvents lblVerComo As System.Windows.Forms.Label
    ''' <summary>
    ''' This combo box sits next to the role constants further down.
    ''' </summary>
    Friend WithEvents cboVerComo As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Grid columns are declared as fields so code can refer to each one directly instead of by
    ''' index or by name string.
    ''' </summary>
    Friend WithEvents CodigoArticulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDisponible As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPendiente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnidadVta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrecioLista As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrecioVta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PorcDscto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dscto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImpIVA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importe As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The cost, margin and authorization columns put the margin check on each line, next to the
    ''' price, discount and tax columns.
    ''' </summary>
    Friend WithEvents ColCosto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMargen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAutoriza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ret As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents impRet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subtotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_ClaveProdServ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_ClaveUnidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_Impuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_TipoFactor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_Tasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlDemo As System.Windows.Forms.Panel
    Friend WithEvents lblLeyenda As System.Windows.Forms.Label
    Friend WithEvents chkVerNuevos As System.Windows.Forms.CheckBox
    Friend WithEvents btnGenerarPDF As System.Windows.Forms.Button

    '========================================================================
    ' PARAMETROS DEL DEMO
    '========================================================================
    Private Const CONGELAR_PRECIO_ESPECIAL As Boolean = True
    ''' <summary>
    ''' ROL_VENDEDOR and ROL_DIRECCION are two distinct integer role codes. Code that compares a
    ''' role should use these names, not the bare numbers.
    ''' </summary>
    Private Const ROL_VENDEDOR As Integer = 0
    Private Const ROL_DIRECCION As Integer = 1
    ' Sentinelas de nivel de lista
    Private Const NIVEL_SIN_LISTA As Integer = -1  ' el cliente no tiene politica de precios asignada
    ''' <summary>
    ''' This value is different from NIVEL_SIN_LISTA, so the two sentinel cases can never be
    ''' mistaken for each other.
    ''' </summary>
    Private Const NIVEL_ESPECIAL As Integer = 99

    ' Cliente
    Private Const CLI_ID As String = "005460"
    Private Const CLI_NOMBRE As String = "FLETES MODELO"
    Private Const CLI_RFC As String = "FMO010101AB1"
    ''' <summary>
    ''' The regime code and its text description are separate constants, so both must be changed
    ''' together.
    ''' </summary>
    Private Const CLI_REGIMEN As String = "601"
    Private Const CLI_REGIMEN_DESC As String = "General de Ley Personas Morales"
    ''' <summary>
    ''' The postal code is a String for the same reason as the ID: "01000" as a number would lose
    ''' its leading zero.
    ''' </summary>
    Private Const CLI_CP As String = "01000"
    Private Const CLI_CIUDAD As String = "CIUDAD MODELO, ESTADO"
    Private Const CLI_PLAZO As Integer = 30

    ' Emisor
    Private Const EMP_NOMBRE As String = "DISTRIBUIDORA PRUEBA"
    Private Const EMP_RFC As String = "DPR010101AA1"
    Private Const EMP_DIR As String = "AVENIDA PRINCIPAL 100, ZONA CENTRO"
    ''' <summary>
    ''' The issuer's regime code is written inside this address text and has no constant of its own,
    ''' so changing it means editing the string.
    ''' </summary>
    Private Const EMP_DIR2 As String = "CIUDAD PRUEBA, ESTADO, C.P. 00000 - Regimen 601"

    ' Documento pre-llenado
    Private Const SERIE As String = "E1"
    ''' <summary>
    ''' Series and folio are fixed strings, so every document built from them will have the same
    ''' identifier.
    ''' </summary>
    Private Const FOLIO As String = "11418"
    Private Const VENDEDOR As String = "V150 - VENDEDOR DEMO"
    Private Const AUTORIZA_GERENTE As String = "D02 GERENTE DEMO - Gerente zona 17"

    '========================================================================
    ' ESTADO INTERNO
    '========================================================================

End Class
