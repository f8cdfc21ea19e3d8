' Declares one part of a Windows Forms form and holds its shared state: five region-to-channel
' DataTables that start as Nothing, a loading modal, a background worker, three circular progress
' bars, efficiency totals and a per-branch table. The constructor calls InitializeComponent, and
' Dispose frees the container's components before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDashObjetivosCobranza
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Created together with the form, so each form instance owns its own modal.
    ''' </summary>
    Dim _modalInicio As frm_modalCargando = New frm_modalCargando
    Private opc As Integer
    Dim dtVtsRegiones As DataTable = Nothing
    Dim dtVtsZonas As DataTable = Nothing
    Dim dtVtsSucursales As DataTable = Nothing
    Dim dtVtsSegmentos As DataTable = Nothing
    Dim dtVtsCanales As DataTable = Nothing

    Dim miBackWorker As New torreVio.miBackWorker
    Dim totalRow As DataGridViewRow = Nothing
    Dim totalEficienciaGral As Double
    Dim totalEficienciaCredito As Double
    Dim cpbGral As New CircularProgressBar
    Dim cpbCredito As New CircularProgressBar
    Dim cpbDet As New CircularProgressBar

    Dim dtObjPorSucursal As New DataTable("dtObjPorSucursal")

    Dim iSelectTab As Integer
    Dim aminlb As Boolean = False
    Dim RowTemDetalle As DataRow

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' AndAlso skips the container both on finalizer-style calls (disposing False) and when
            ' no components were ever added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally so the base form is still disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
