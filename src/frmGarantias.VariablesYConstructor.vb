' Holds the form's shared state (integer flags, status strings and empty named DataTables,
' including typed report tables) along with its constructor and disposal override. Every field is
' initialized at declaration, so the tables exist and the flags read zero before the constructor
' runs.
Imports lib_q
Imports lib_r
Imports System.Web
Imports System.Drawing.Imaging
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports torreVio.clasEmailAttachment
Imports ThoughtWorks.QRCode.Codec
Imports System.Data.SqlClient

Partial Public Class frmGarantias
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim iPlazo As Int32 = 0
    ''' <summary>
    ''' Each table is created with only a name and no columns.
    ''' </summary>
    Dim dtDatosCredido As New Data.DataTable("DatosCredito")
    Dim dtDetallePedidoVta As New Data.DataTable("DetallePedidoVta")
    Dim dtDetallePedidoVtaTempo As New Data.DataTable("DetallePedidoVtaTempo")
    Dim dtReporte As New dsClientes.RptCotizacionDataTable
    Dim dtRptCFDI_Factura As New dsClientes.RptCFDI_33ADataTable
    Dim iOpGpoCredito As Int32 = 0
    Dim iOpcEx1 As Int32 = 0
    Dim iOpcCbos As Int32 = 0
    Dim iPrecioxCliente As Int32 = 0
    Dim sEstatusAutorizacion As Integer = 0, sConceptoAutorizacion As String = "", iTienePrecioAutorizado As Integer = 0, iCambiaCliente As Integer = 0, sAutorizado As String = "", sAccion As String = ""
    Dim dtRelCfdi As New Data.DataTable("dtCFDIRelacionados")

    ''' <summary>
    ''' InitializeComponent must run here for the designer controls to exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally lets the base Form dispose even if releasing components throws.
        Try
            ' Components are released only on an explicit Dispose call and only when the container
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
