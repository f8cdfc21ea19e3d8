' Holds the state shared by the other parts of this partial form: working tables for credit data,
' sale order detail with a temporary copy, report tables, related CFDI rows, and integer and
' string flags. The constructor must run InitializeComponent before any control is used, and
' Dispose releases the designer components before the base form.
Imports torreVio.wsTraeCatalogoSAT_33.TraeCatalogoSATSoapClient
Imports PuppeteerSharp
Imports CrystalDecisions.ReportSource
Imports System.Windows.Automation
Imports Newtonsoft.Json
Imports CrystalDecisions.Shared
Imports System.Security.Cryptography
Imports Newtonsoft.Json.Linq
Imports ClosedXML.Excel
Imports System.Exception


Partial Public Class frmReFacturacion
    Inherits System.Windows.Forms.Form

    Dim iPlazo As Integer = 0

    Dim dtDatosCredido As New DataTable("DatosCredito")
    Dim dtDetallePedidoVta As New DataTable("DetallePedidoVta")
    Dim dtDetallePedidoVtaTempo As New DataTable("DetallePedidoVtaTempo")
    Dim dtReporte As New dsClientes.RptCotizacionDataTable
    Dim dtRptCFDI_Factura As New dsClientes.RptCFDI_33ADataTable
    Dim iOpGpoCredito As Integer = 0
    Dim iOpcEx1 As Integer = 0
    Dim iOpcCbos As Integer = 0
    Dim iPrecioxCliente As Integer = 0
    Dim sEstatusAutorizacion As Integer = 0
    Dim sConceptoAutorizacion As String = ""
    Dim iTienePrecioAutorizado As Integer = 0
    Dim iCambiaCliente As Integer = 0
    Dim sAutorizado As String = ""
    Dim sAccion As String = ""
    Dim dtRelCfdi As New DataTable("dtCFDIRelacionados")

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is only created when the designer adds components, so it can be Nothing
            ' here.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub


End Class
