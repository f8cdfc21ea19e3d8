' Declares the form's shared state: empty named DataTables, typed report tables, numeric flags and
' prices starting at zero, selection strings starting empty, and one helper instance. The
' constructor builds the designer controls, and the Dispose override releases the component
' container before the base form.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Web
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports ThoughtWorks.QRCode.Codec
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports OfficeOpenXml.Style
Imports OfficeOpenXml
Imports OfficeOpenXml.Table.PivotTable
Imports Azure
Imports Azure.Storage.Blobs
Imports System.Net.Mail
Imports Microsoft.Extensions.Logging.Abstractions
Imports ThoughtWorks.QRCode

Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim iPlazo As Integer = 0

    ''' <summary>
    ''' These tables get only a name here, with no columns or rows, so other code must define their
    ''' schema before use.
    ''' </summary>
    Dim dtDatosCredido As New DataTable("DatosCredito")
    Dim dtDetallePedidoVta As New DataTable("DetallePedidoVta")
    Dim dtDetallePedidoVtaTempo As New DataTable("DetallePedidoVtaTempo")

    ''' <summary>
    ''' Typed tables from the dsClientes dataset already carry their columns, unlike the plain
    ''' tables above.
    ''' </summary>
    Dim dtReporte As New dsClientes.RptCotizacionDataTable
    Dim dtRptCFDI_Factura As New dsClientes.RptCFDI_33ADataTable
    Dim dtRptFormatoArticulosPromo As New dsClientes.RptEntregaArtPromoDataTable
    Dim dtRptCFDI_InfoBancaria As New dsClientes.RptCFDI_InfoBancariaDataTable


    ''' <summary>
    ''' Integer flags default to zero, so zero reads as "not set" until other code assigns them.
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
    ''' Selection values start as empty strings rather than Nothing, so comparing them before any
    ''' row is selected does not fail.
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
    ''' Field initializers run before InitializeComponent, so every table and the helper exist once
    ''' the controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container is only disposed on an explicit dispose, not from a
            ' finalizer, and only when it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base form is disposed even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
