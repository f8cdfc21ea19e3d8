' Declares the form's per-instance state (data tables, integer flags, prices and the values of a
' selected record) and provides its constructor and disposal. Every field starts at zero, an empty
' string, False or an empty table, so each new form begins from the same initial values.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Security.Policy
Imports Newtonsoft.Json
Imports System.Deployment.Internal.CodeSigning

Partial Public Class frmFacturacionInterCias
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim iPlazo As Integer = 0

#Region "Declaración de variables"

    ''' <summary>
    ''' The names passed to these DataTable constructors become each table's TableName.
    ''' </summary>
    Dim dtDatosCredido As New System.Data.DataTable("DatosCredito")
    Dim dtDetallePedidoVta As New System.Data.DataTable("DetallePedidoVta")
    Dim dtDetallePedidoVtaTempo As New System.Data.DataTable("DetallePedidoVtaTempo")

    ''' <summary>
    ''' Typed tables from the dsClientes dataset; each form instance gets its own empty copies.
    ''' </summary>
    Dim dtReporte As New dsClientes.RptCotizacionDataTable
    Dim dtRptCFDI_Factura As New dsClientes.RptCFDI_33ADataTable
    Dim dtRptFormatoArticulosPromo As New dsClientes.RptEntregaArtPromoDataTable
    Dim dtRptCFDI_InfoBancaria As New dsClientes.RptCFDI_InfoBancariaDataTable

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
    Dim dtRelCfdi As New System.Data.DataTable("dtCFDIRelacionados")
    Dim dtAplicaciones As New System.Data.DataTable("dtAntRelacionados")

    ''' <summary>
    ''' The selection fields start as empty strings, so reading them before any selection yields ""
    ''' rather than Nothing.
    ''' </summary>
    Dim sId_ClienteSel As String = ""
    Dim sNombreClienteSel As String = ""
    Dim sMovimientoSel As String = ""
    Dim sId_SucursalSel As String = ""
    Dim sTipoEntregaSel As String = ""
    Dim sUUIDSel As String = ""
    Dim sTipoDoctoSel As String = ""
    Dim sEstatusSel As String = ""

    Dim isPromoFormOpen As Boolean = False
    Dim _ClaseGenerica As New consultasGenericasFacturacion

#End Region

    ''' <summary>
    ''' InitializeComponent builds the designer's controls, so it must run before any control is
    ''' used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the components container
        ' throws.
        Try
            ' components is disposed only on an explicit Dispose call (disposing True), not during
            ' finalization, and only when it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
