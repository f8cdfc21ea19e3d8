' Declares the designer-generated half of a Windows Forms form: the add and delete buttons, the
' relation combo box, the accounting date picker, the two check boxes and the grid columns. Grid
' columns are either text cells or clickable button cells. Form-level fields and one constant hold
' working state that the form's methods share.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistroCobranzaGerente
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents cboTipoRelacionCFDI As System.Windows.Forms.ComboBox
    Friend WithEvents dpFContable As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkPorCuentaBancaria As System.Windows.Forms.CheckBox
    Friend WithEvents chkPagoDls As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These four columns are button columns, so their cells raise the grid's cell-click events
    ''' rather than accepting typed text.
    ''' </summary>
    Friend WithEvents ColAccion As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColAutorizado As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColId_Cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMovimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColId_Sucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUUID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAcuseCANC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaContable As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColId_Cliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColConcepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPoliza As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColCPoliza As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColFum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRFC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColcMotivoCANC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUUID_RelCANC As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Fields declared with Dim in a class are private to the form; these strings start as Nothing
    ''' until some method assigns them.
    ''' </summary>
    Dim MovimientoCob As String
    Dim EstatusMovimientoCob As String
    Dim NumDocto As String
    Dim Movimiento As String
    Dim sEstatusCotizacion As String

    ''' <summary>
    ''' Defaults to zero until assigned.
    ''' </summary>
    Dim AccionMovimientoCob As Integer

    ''' <summary>
    ''' Holds a single SQL transaction at form level, so any method that uses it relies on an
    ''' earlier method having assigned it; otherwise it is Nothing.
    ''' </summary>
    Dim Transa As SqlClient.SqlTransaction

    ''' <summary>
    ''' Both rows start as Nothing.
    ''' </summary>
    Dim rowTemp As DataRow
    Dim rowTempCredito As DataRow

    Dim iSelectTab As Integer

    ''' <summary>
    ''' Starts as an empty size (zero width and height).
    ''' </summary>
    Dim SizeAux As SizeF

    ''' <summary>
    ''' A compile-time constant, so changing the value requires a rebuild.
    ''' </summary>
    Private Const DIAS_VENTANA_CIERRE As Integer = 3

End Class
