' Declares the controls and private state of a Windows Forms window whose class is split across
' partial parts: text boxes and labels for a folio, date, subtotal, discount and total, a tax
' grid, grid columns for line items and for request records, a reimbursement check box and a
' button for viewing a PDF invoice. Alongside the controls it keeps four private state fields and
' two constants that hold a word-count limit and sample text for a written comment.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO.Directory
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Net.Mail

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SolicitudDeGastos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets any method of this class subscribe to their events
    ''' with a Handles clause instead of calling AddHandler at run time.
    ''' </summary>
    Friend WithEvents txtVSubtotal As System.Windows.Forms.TextBox
    Friend WithEvents txtVfolio As System.Windows.Forms.TextBox
    Friend WithEvents lblFolio As System.Windows.Forms.Label
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents lblSubTotal As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents txtDescuento_VRF As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents dgvImpuestos As System.Windows.Forms.DataGridView
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Col_Descripcion_Imp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Cuota_imp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Importe_imp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblTotalImpuestos As System.Windows.Forms.Label
    Friend WithEvents ColDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColValUnitario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Col_Empresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Sucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_TpoGasto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Solicitante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Concepto As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Button columns draw each cell as a push button, so a click raises the owning grid's
    ''' CellClick and CellContentClick events instead of starting an edit; four such columns sit
    ''' between the text columns here.
    ''' </summary>
    Friend WithEvents Col_Poliza_PSG As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Col_Poliza_CPSG As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Col_Poliza_CMG As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Col_Poliza_CCMG As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Col_Comentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Estatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_FechaLimite As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_ClabeDestino As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_TitularDestino As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Pagado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Monto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Moneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Fum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Id_Usuario_Fum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_IdSolicitante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkreembolso As System.Windows.Forms.CheckBox
    Friend WithEvents txtEstatusSolicitud_VRF As System.Windows.Forms.TextBox
    Friend WithEvents btnVerFacturaPDF As System.Windows.Forms.Button

    ''' <summary>
    ''' These fields are Private and per instance, so each open copy of the form keeps its own
    ''' values, starting at zero for the Integers and Nothing for the String and the DataRow until
    ''' assigned.
    ''' </summary>
    Private AccionSolicitudGasto As Integer
    Private iSelectTab As Integer
    Private estatusverificacion As String
    Private rowTemp As DataRow
    ''' <summary>
    ''' A Const is fixed at compile time and copied into every place that reads it, so a new value
    ''' takes effect only after rebuilding.
    ''' </summary>
    Private Const MIN_PALABRAS_COMENTARIO As Integer = 25
    ''' <summary>
    ''' The two vbCrLf constants put a blank line between the instruction and the sample, which
    ''' lists one stop per day and then amounts for meals and tolls; because only constants are
    ''' joined, the whole text is still a single compile-time string.
    ''' </summary>
    Private Const EJEMPLO_COMENTARIO As String = "Anote el recorrido completo: dia, destino y en que se va el dinero." & vbCrLf & vbCrLf &
        "RUTA FORANEA: DIA 11 DE MAYO TEPATITLAN, 12 DE MAYO JALOSTOTITLAN, 13 DE MAYO SAN MIGUEL, 14 DE MAYO ARANDAS, 15 DE MAYO YAHUALICA. ALIMENTOS 800 Y CASETAS 600."

End Class
