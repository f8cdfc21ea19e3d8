' Declares the form-level state shared by the other parts of this partial form class: working
' DataTables for credit and sales order detail data, typed report tables from the dsClientes
' dataset, and integer and string flags that start at zero or empty. The constructor builds the
' designer controls, and Dispose releases the component container before the base form cleans up.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports torreVio.fnCfdi
Imports torreVio.dsClientesTableAdapters
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data

Partial Public Class frmNotaCredito_Indirecta
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim iPlazo As Integer = 0
    ''' <summary>
    ''' Each named table starts without columns, so its schema must be defined before rows are
    ''' added.
    ''' </summary>
    Dim dtDatosCredido As DataTable = New DataTable("DatosCredito")
    Dim dtDetallePedidoVta As DataTable = New DataTable("DetallePedidoVta")
    Dim dtDetallePedidoVtaTempo As DataTable = New DataTable("DetallePedidoVtaTempo")
    Dim dtReporte As New dsClientes.RptCotizacionDataTable
    Dim dtRptCFDI_NCR As New dsClientes.RptCFDI_33BDataTable
    Dim dtRptCFDI_Factura As New dsClientes.RptCfdi_FacturasDataTable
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
    Private dtRelCfdi As DataTable = New DataTable("dtCFDIRelacionados")

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal and only when the container
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so base disposal still runs if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
