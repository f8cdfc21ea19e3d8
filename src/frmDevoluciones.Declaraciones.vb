' Holds the return form's shared state: working tables for credit, detail, CFDI report and related
' CFDI rows, plus authorization values, all created with the form instance; the constructor builds
' the designer controls before any use.
Partial Public Class frmDevoluciones
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    'Variables Generales 
    Dim iPlazo As Integer = 0

    'Tablas Temporales 
    Dim dtDatosCredido As New DataTable("DatosCredito")
    Dim dtDetalleDevolucion As New DataTable("DetallePedidoVta")
    Dim dtRptCFDI_Factura As New dsClientes.RptCFDI_33ADataTable
    Dim dtRptCFDI_InfoBancaria As New dsClientes.RptCFDI_InfoBancariaDataTable
    Dim iOpGpoCredito As Integer = 0
    Dim iOpcEx1 As Integer = 0
    Dim iPrecioxCliente As Integer = 0

    Dim sEstatusAutorizacion As Integer = 0
    Dim sConceptoAutorizacion As String = ""
    Dim sAutorizado As String = ""
    Dim sAccion As String = ""

    Dim dtRelCfdi As New DataTable("dtCFDIRelacionados")

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Designer components are released only on an explicit dispose with components
            ' present.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so base disposal still runs if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
