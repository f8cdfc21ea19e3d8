' Declares part of a designer-generated Windows Forms form, adding private fields for SQL Server
' access, with Crystal Reports imports, that any member of this partial class can share.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNotaCredito
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private Cve_DoctoNCR As String
    Private EstatusPedidoVenta As String
    Private NumDocto As String
    Private Movimiento As String
    ''' <summary>
    ''' Integer fields start at zero until assigned.
    ''' </summary>
    Private AccionPedidoVenta As Integer
    Private AccionPedidoVentaDet As Integer
    ''' <summary>
    ''' Held at class level so one transaction can span several calls; it is Nothing until assigned.
    ''' </summary>
    Private Transa As SqlTransaction
    Private RowTemDetalle As DataRow
    Private rowTempCredito As DataRow
    Private iSelectTab As Integer
    Private dtDetNC As DataTable
End Class
