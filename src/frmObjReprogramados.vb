' Designer-side half of a Windows Forms form that declares its text boxes, labels, panel, check
' box and the text columns of a data grid, along with a handful of form-level state fields. Every
' control field is declared WithEvents, so handlers written with Handles clauses attach to
' whatever object the field holds. The fields are only declared here and start as Nothing or zero.
' Dispose releases the designer's component container before handing off to the base Form cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmObjReprogramados
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access makes these controls reachable from any code in the same assembly. WithEvents
    ''' makes VB unhook the old handlers and hook up new ones each time one of these fields is
    ''' reassigned.
    ''' </summary>
    Friend WithEvents txtCobranzaVencidaDet As System.Windows.Forms.TextBox
    Friend WithEvents txtObjVencidosDet As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' Holding the panel in its own field lets code address it directly rather than searching the
    ''' form's Controls collection.
    ''' </summary>
    Friend WithEvents pnlDet2 As System.Windows.Forms.Panel
    Friend WithEvents txtCuentasSinReprogramaciónDet As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCuentasReprogramadasDet As System.Windows.Forms.TextBox
    Friend WithEvents txtCuentasVencidasDet As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtNCR As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtTotalCobrado As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtTotalCobradoDet As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtNCRDet As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid columns are kept as separate fields so code can refer to a column by its field
    ''' rather than by an index or a name string, and that reference stays valid if the column order
    ''' changes.
    ''' </summary>
    Friend WithEvents ColIdCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEstatusComercial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDocumento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaVence As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEstatusDias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColResponsable As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAgente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTotalFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSaldoVencido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCobradoD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNCRD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTotalCobradoD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSaldoPendienteD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColObservaciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPorVencer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCobranzaNormal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNCR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTotalCobrado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSaldoPendiente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEficiencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCtasVencidas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCtasReprogramadas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCtasSinReprogramar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPromDiasVencidos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPor7D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPor15D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPor30D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPor45D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPorMayor45D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColObj7D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColObj15D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColObj30D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColObj45D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColObjMayor45D As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A CheckBox raises CheckedChanged whenever its Checked value flips, including when code sets
    ''' it, so a handler for that event also runs on programmatic changes.
    ''' </summary>
    Friend WithEvents chkConsolidado As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Dim at class level declares a Private field that lives as long as the form instance. Integer
    ''' fields start at 0 until assigned.
    ''' </summary>
    Dim opc As Integer
    ''' <summary>
    ''' These DataTable fields are reference types and hold Nothing until code assigns them, so any
    ''' use before assignment raises NullReferenceException.
    ''' </summary>
    Dim dtVtsRegiones As DataTable
    Dim dtVtsZonas As DataTable
    Dim dtVtsSucursales As DataTable
    Dim dtVtsSegmentos As DataTable
    Dim dtVtsCanales As DataTable
    ''' <summary>
    ''' A DataGridViewRow reference stays tied to the grid it came from and is not refreshed when
    ''' that grid is cleared or rebound.
    ''' </summary>
    Dim totalRow As DataGridViewRow
    ''' <summary>
    ''' A Double field starts at 0.0, so arithmetic that runs before it is set works from zero.
    ''' </summary>
    Dim totalEficiencia As Double
    Dim iSelectTab As Integer
    Dim RowTemDetalle As DataRow

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base class cleanup still runs even if disposing the
        ' components throws.
        Try
            ' A disposing value of False means the call came from the finalizer, where other
            ' managed objects must not be touched. AndAlso short-circuits, so components is read
            ' only when it is not Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' MyBase.Dispose runs the Form's own cleanup, which destroys its window handle and
            ' disposes the controls it contains.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
