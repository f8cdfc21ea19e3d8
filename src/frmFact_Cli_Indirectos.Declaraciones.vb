' Declares the form-level state that the other parts of this partial form class share: plain and
' typed data tables, integer flags that start at zero, and string fields for a selected row that
' start empty. The constructor only builds the designer controls, and Dispose releases the
' designer's component container before the base form cleans up.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports lib_r
Imports lib_q
Imports Newtonsoft.Json
Imports OfficeOpenXml
Imports OfficeOpenXml.ExcelPackage


Partial Public Class frmFact_Cli_Indirectos
    Inherits System.Windows.Forms.Form 'se hereda a un form nuevo

    'Requerido por el Diseñador de Windows Forms

    Private iPlazo As Integer = 0 'Plaza del cliente
    ''' <summary>
    ''' Each plain DataTable starts with no columns; its name is the only schema set here.
    ''' </summary>
    Dim dtDatosCredido As New DataTable("DatosCredito")
    Dim dtDetallePedidoVta As New DataTable("DetallePedidoVta")
    Dim dtDetallePedidoVtaTempo As New DataTable("DetallePedidoVtaTempo")
    ''' <summary>
    ''' The typed tables from dsClientes come with their columns already defined, unlike the plain
    ''' tables above.
    ''' </summary>
    Dim dtReporte As New dsClientes.RptCotizacionDataTable
    Dim dtRptCFDI_Factura As New dsClientes.RptCFDI_33ADataTable
    Dim iOpGpoCredito As Integer = 0
    Dim iOpcEx1 As Integer = 0 '2020.06.03-> para cargar unicamente los cbos
    Dim iOpcCbos As Integer = 0 '2020.06.03-> para cargar unicamente los cbos
    Dim iPrecioxCliente As Integer = 0
    Dim sConceptoAutorizacion As String = ""
    Dim iTienePrecioAutorizado As Integer = 0
    Dim iTieneSolicitudPrecio As Integer = 0
    Dim iTienePrecioEspecial As Integer = 0
    Dim dPrecioSolicitudAutorizado As Double = 0
    Dim dPrecioEspecial As Double = 0
    Dim iCambiaCliente As Integer = 0
    Dim sAutorizado As String = ""
    Dim sAccion As String = ""
    Dim dtRelCfdi As New DataTable("dtCFDIRelacionados")
    Dim dtAplicaciones As New DataTable("dtAntRelacionados")
    ''' <summary>
    ''' These fields start as empty strings rather than Nothing, so comparisons and concatenation on
    ''' them work before any selection is stored.
    ''' </summary>
    Dim sId_ClienteSel As String = ""
    Dim sNombreClienteSel As String = ""
    Dim sMovimientoSel As String = ""
    Dim sId_SucursalSel As String = ""
    Dim sTipoEntregaSel As String = ""
    Dim sUUIDSel As String = ""
    Dim sTipoDoctoSel As String = ""
    Dim sEstatusSel As String = ""

    ''' <summary>
    ''' InitializeComponent creates the designer's controls, so it has to run before any other code
    ''' of the form uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container can be Nothing, hence the check. Disposing is False when
            ' called from a finalizer, and managed objects are then left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally ensures the base form is disposed even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
