' Declares, as a designer-generated partial of a Windows Forms form, a set of DataGridView
' text-box columns, a combo box and a label as WithEvents fields, plus private form-level state:
' two DataTables, a DataRow, an integer and a miBackWorker instance. Being WithEvents, the
' controls can have handlers bound with Handles clauses in other parts of the class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAnalisisCliente
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so assigning a new column to the field moves any Handles-bound handlers
    ''' from the old instance to the new one.
    ''' </summary>
    Friend WithEvents ColvcMargenC11 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcMargenC12 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcMargenC13 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcMargenC14 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcPrecioPromedio1 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcPrecioPromedio2 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcPrecioPromedio3 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcPrecioPromedio4 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcPrecioPromedio5 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcPrecioPromedio6 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcPrecioPromedio7 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcPrecioPromedio8 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcPrecioPromedio9 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcPrecioPromedio10 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcPrecioPromedio11 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcPrecioPromedio12 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcPrecioPromedio13 As DataGridViewTextBoxColumn
    Friend WithEvents ColvcPrecioPromedio14 As DataGridViewTextBoxColumn
    Friend WithEvents cmbEmpresas As ComboBox
    Friend WithEvents Label15 As Label

    ''' <summary>
    ''' Kept at form level so these tables persist between method calls, unlike locals.
    ''' </summary>
    Private dtDiasPago As DataTable
    Private dtCartera As DataTable
    Private RowTemDetalle As DataRow
    Private iColInvisible As Integer
    Private miBackWorker As miBackWorker
End Class
