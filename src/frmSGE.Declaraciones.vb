' Holds the form-level state shared across this partial form class: named in-memory tables, typed
' report tables, and integer and string flags that start at zero or empty. It also holds the
' constructor that builds the designer controls and the disposal override.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.ComTypes
Imports CrystalDecisions.[Shared]
Imports CrystalDecisions.CrystalReports.Engine
Imports Newtonsoft.Json
Imports Azure.Storage.Blobs
Imports Azure.Storage.Blobs.Models
Imports System.Net.NetworkInformation
Imports System.ComponentModel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class frmSGE
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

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

#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because it creates the form's controls before anything
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The Finally block disposes the base form even if releasing the component container
        ' throws.
        Try
            ' Designer components are released only on an explicit Dispose, when disposing is
            ' True. The null check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
