' Declares part of a designer-generated form class: a panel, five DataTable fields, a grid row,
' two doubles, a tab index and a DataRow, plus a Dispose override that releases the component
' container.
Imports System.ComponentModel
Imports lib_r.lib_r
Imports System.Windows.Forms.DataVisualization.Charting
Imports PuppeteerSharp


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmObjPorVencer
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlGraficaCli As System.Windows.Forms.Panel

    Private opc As Integer
    Private dtVtsRegiones As DataTable
    Private dtVtsZonas As DataTable
    Private dtVtsSucursales As DataTable
    Private dtVtsSegmentos As DataTable
    Private dtVtsCanales As DataTable

    Private totalRow As DataGridViewRow
    Private totalEficienciaGral As Double
    Private totalEficienciaCredito As Double

    Private iSelectTab As Integer

    Private RowTemDetalle As DataRow

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the container throws.
        Try
            ' The container is released only on explicit disposal, not from a finalizer, and only
            ' if one exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
