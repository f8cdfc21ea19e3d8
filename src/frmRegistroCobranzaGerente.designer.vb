Partial Class frmRegistroCobranzaGerente
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Private DtPoliza As New dsClientes.rptPolizasDataTable
    Private iOpcEx1 As Integer = 0
    Private sPoliza As String = ""
    Private sAutorizado As String = ""
    Private sAccion As String = ""
    Private dtRptCFDI_PAGO As New dsClientes.RptCFDI_33CDataTable
    Private dtRelCfdi As New DataTable("dtCFDIRelacionados")                                ' FECHA:'02/09/2022
    Private dtAplicaciones As New DataTable("dtAntRelacionados")
End Class
