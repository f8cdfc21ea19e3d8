' Holds the form's per-instance state (data tables plus integer and string flags that start at
' zero or empty) together with its constructor and the disposal of its component container.
Partial Public Class frmNotaCargo
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim iPlazo As Integer = 0
    Dim dtDatosCredido As New DataTable("DatosCredito")
    Dim dtDetallePedidoVta As New DataTable("DetallePedidoVta")
    Dim dtDetallePedidoVtaTempo As New DataTable("DetallePedidoVtaTempo")
    Dim dtReporte As New dsClientes.RptCotizacionDataTable
    Dim dtRptCFDI_NCR As New dsClientes.RptCFDI_33BDataTable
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

    ''' <summary>
    ''' In VB the field initializers above run before this body, so InitializeComponent already sees
    ''' the data tables and flags.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form disposal run even if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose call, not from finalization, and
            ' only when a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
