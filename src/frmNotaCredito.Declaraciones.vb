' Declares the form's constructor and its disposal of designer components, plus the form-level
' state its other partial files share: named DataTables, typed dsClientes report tables, and
' integer and string flags that start at zero or empty for each new form.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Net.Mail

Partial Public Class frmNotaCredito
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run first so the designer's controls exist before other code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally disposes the base form even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose call and are skipped when the
            ' designer created none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms

    Dim iPlazo As Integer = 0
    Dim dtDatosCredido As New DataTable("DatosCredito")
    Dim dtDetallePedidoVta As New DataTable("DetallePedidoVta")
    Dim dtDetallePedidoVtaTempo As New DataTable("DetallePedidoVtaTempo")
    ''' <summary>
    ''' These typed tables start empty for each form instance, so rows never carry over between
    ''' forms.
    ''' </summary>
    Dim dtReporte As dsClientes.RptCotizacionDataTable = New dsClientes.RptCotizacionDataTable
    Dim dtRptCFDI_NCR As dsClientes.RptCFDI_33BDataTable = New dsClientes.RptCFDI_33BDataTable
    Dim dtRptCFDI_Factura As dsClientes.RptCfdi_FacturasDataTable = New dsClientes.RptCfdi_FacturasDataTable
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

End Class
