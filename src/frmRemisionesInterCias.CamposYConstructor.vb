' Declares the form-level state of a Windows Forms form, shared by every part of this partial
' class: typed and untyped DataTables, integer flags that start at 0, and selection strings that
' start empty. The constructor builds the designer controls, and Dispose releases the designer's
' components before the base form.
Partial Public Class frmRemisionesInterCias
    Inherits System.Windows.Forms.Form

    Dim iPlazo As Integer = 0
    ''' <summary>
    ''' Each form instance creates its own empty tables here, so their rows are not shared between
    ''' open forms.
    ''' </summary>
    Dim dtDatosCredido As New DataTable("DatosCredito")
    Dim dtDetallePedidoVta As New DataTable("DetallePedidoVta")
    Dim dtDetallePedidoVtaTempo As New DataTable("DetallePedidoVtaTempo")
    Dim dtReporte As New dsClientes.RptCotizacionDataTable
    Dim dtRptCFDI_Factura As New dsClientes.RptCFDI_33ADataTable
    Dim dtRptFormatoArticulosPromo As New dsClientes.RptEntregaArtPromoDataTable
    Dim dtRptCFDI_InfoBancaria As New dsClientes.RptCFDI_InfoBancariaDataTable
    Dim iOpGpoCredito As Integer = 0
    Dim iOpcEx1 As Integer = 0, iOpcCbos As Integer = 0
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
    ''' These selection fields start as empty strings rather than Nothing.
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

    ''' <summary>
    ''' InitializeComponent must run before any control on the form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The check skips disposal when components is Nothing or Dispose runs from the
            ' finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is released even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms

End Class
