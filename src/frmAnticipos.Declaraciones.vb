' Holds the state the form's partial class shares: typed report tables, named DataTables, and
' integer and string flags set to zero or empty text. It also holds the constructor and disposal.
' These are instance fields, so every method of the class reads and writes the same copies for the
' life of one form.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports System.Web
Imports itextsharp.text.pdf
Imports itextsharp.text
Imports ThoughtWorks.QRCode.Codec
Imports iTextSharp.text.html

Partial Public Class frmAnticipos
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    Dim iPlazo As Int32 = 0
    ''' <summary>
    ''' Both detail tables start with a name and no columns.
    ''' </summary>
    Dim dtDetallePedidoVta As DataTable = New DataTable("DetallePedidoVta")
    Dim dtDetallePedidoVtaTempo As DataTable = New DataTable("DetallePedidoVtaTempo")
    Dim dtReporte As New dsClientes.RptCotizacionDataTable
    Dim dtRptCFDI_ANT As New dsClientes.RptCFDI_33BDataTable
    Dim dtRptCFDI_Factura As New dsClientes.RptCfdi_FacturasDataTable
    ''' <summary>
    ''' Flags start at zero, so any read before assignment sees 0.
    ''' </summary>
    Dim iOpGpoCredito As Int32 = 0
    Dim iOpcEx1 As Int32 = 0
    Dim iOpcCbos As Int32 = 0
    Dim iPrecioxCliente As Int32 = 0
    Dim sEstatusAutorizacion As Int32 = 0
    Dim sConceptoAutorizacion As String = ""
    Dim iTienePrecioAutorizado As Int32 = 0
    Dim iCambiaCliente As Int32 = 0
    Dim sAutorizado As String = ""
    Dim sAccion As String = ""
    Dim dtRelCfdi As DataTable = New DataTable("dtCFDIRelacionados")
    Dim dtAplicaciones As DataTable = New DataTable("dtAntRelacionados")
#End Region

    ''' <summary>
    ''' InitializeComponent runs first so the designer controls exist before other members touch
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form dispose even if disposing the components throws.
        Try
            ' The components are disposed only on an explicit Dispose call, not during
            ' finalisation, and only when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
