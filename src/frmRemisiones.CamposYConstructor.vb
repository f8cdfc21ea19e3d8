' Keeps the form's state for the life of each instance: working DataTables for credit data, order
' detail, quotation and CFDI report rows, related CFDI and applied advances, plus integer flags,
' prices and strings for the selected record. The constructor only builds the designer controls,
' and Dispose frees the designer's component container before the base form cleanup.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports torreVio.dsClientesTableAdapters
Imports System.Data.Sql
Imports lib_q
Imports System.Web
Imports torreVio.dsClientes
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Public Class frmRemisiones
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    'ETIQUETAS GLOBALES
    Dim iPlazo As Integer = 0
    'DataTables globales para almacenar cambios...
    Dim dtDatosCredido As New DataTable("DatosCredito")
    Dim dtDetallePedidoVta As New DataTable("DetallePedidoVta")
    Dim dtDetallePedidoVtaTempo As New DataTable("DetallePedidoVtaTempo")
    Dim dtReporte As New dsClientes.RptCotizacionDataTable
    Dim dtRptCFDI_Factura As New dsClientes.RptCFDI_33ADataTable
    Dim dtRptCFDI_InfoBancaria As New dsClientes.RptCFDI_InfoBancariaDataTable

    ''' <summary>
    ''' These integer flags all start at 0, so a new form begins with no option or authorization
    ''' marked.
    ''' </summary>
    Dim iOpGpoCredito As Integer = 0
    Dim iOpcEx1 As Integer = 0
    Dim iOpcCbos As Integer = 0
    Dim iPrecioxCliente As Integer = 0
    Dim sConceptoAutorizacion As String = ""
    Dim iTienePrecioAutorizado As Integer = 0
    Dim iTieneSolicitudPrecio As Integer = 0
    Dim iTienePrecioEspecial As Integer = 0
    Dim iEsArticuloRegalo As Integer = 0
    Dim dPrecioSolicitudAutorizado As Double = 0
    Dim dPrecioEspecial As Double = 0
    Dim iCambiaCliente As Integer = 0
    Dim sAutorizado As String = ""
    Dim sAccion As String = ""
    Dim dtRelCfdi As New DataTable("dtCFDIRelacionados")
    Dim dtAplicaciones As New DataTable("dtAntRelacionados")

    ''' <summary>
    ''' The selection fields start as empty strings until a record is picked.
    ''' </summary>
    Dim sId_ClienteSel As String = ""
    Dim sNombreClienteSel As String = ""
    Dim sMovimientoSel As String = ""
    Dim sId_SucursalSel As String = ""
    Dim sTipoEntregaSel As String = ""
    Dim sUUIDSel As String = ""
    Dim sTipoDoctoSel As String = ""
    Dim sEstatusSel As String = ""
    Dim _ClaseGenerica As New consultasGenericasFacturacion

    ''' <summary>
    ''' InitializeComponent must run first, since the controls do not exist before it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even when disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
