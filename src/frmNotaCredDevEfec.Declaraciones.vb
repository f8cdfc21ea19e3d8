' Holds the form's shared state: empty data tables and integer and string flags, each starting at
' 0, an empty string or an empty table, plus the constructor and Dispose; other parts of the class
' read and write these fields.
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO.Compression
Imports System.Net.Mail
Imports CrystalDecisions.CrystalReports
Imports System.Drawing.Printing
Imports System.Drawing.Font


Partial Public Class frmNotaCredDevEfec
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Private iPlazo As Integer = 0
#Region "DECLARACION DE TABLAS"
    ''' <summary>
    ''' Each table gets a fixed TableName; this field's name differs from its table name.
    ''' </summary>
    Private dtDatosCredido As New DataTable("DatosCredito")
    Private dtDetallePedidoVta As New DataTable("DetallePedidoVta")
    Private dtDetallePedidoVtaTempo As New DataTable("DetallePedidoVtaTempo")
    ''' <summary>
    ''' These dsClientes tables are typed, so they carry their own columns.
    ''' </summary>
    Private dtReporte As New dsClientes.RptCotizacionDataTable
    Private dtRptCFDI_NCR As New dsClientes.RptCFDI_33BDataTable
    Private dtRptCFDI_Factura As New dsClientes.RptCfdi_FacturasDataTable
#End Region
    Private iOpGpoCredito As Integer = 0
    Private iOpcEx1 As Integer = 0
    Private iOpcCbos As Integer = 0
    Private iPrecioxCliente As Integer = 0

    ''' <summary>
    ''' Typed Integer despite its prefix.
    ''' </summary>
    Private sEstatusAutorizacion As Integer = 0
    Private sConceptoAutorizacion As String = ""
    Private iTienePrecioAutorizado As Integer = 0
    Private iCambiaCliente As Integer = 0
    Private sAutorizado As String = ""
    Private sAccion As String = ""
    Private dtRelCfdi As New DataTable("dtCFDIRelacionados")

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, and only if the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so base cleanup runs even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
