' Declares the controls and form-level state of a Windows Forms window built around client data
' grids. One set of grid columns holds name, type, RFC, status, address, credit, term and audit
' values. A second set, with S-suffixed names, holds another address plus seller and branch
' columns. Text boxes for interior and exterior numbers come in plain and S-suffixed pairs, and
' two combo boxes sit beside labels. The Dim fields at the end keep a client code, contact values,
' a tab index and a loading thread at class level for the form's methods.
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAbcClientes
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method of this class attach to these objects' events through a Handles
    ''' clause instead of AddHandler.
    ''' </summary>
    Friend WithEvents ColNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRFC As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A button column draws each cell as a clickable button. Clicks arrive through the grid's
    ''' CellContentClick event with row and column indexes, not through the column object itself.
    ''' </summary>
    Friend WithEvents ColEstatus As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents col_Vendedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_FechaAlta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRegimenFiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colContactos As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColCtasBank As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColDir As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEntreCalles As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColColonia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCiudad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPais As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCredito As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colPlazo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUsuario As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Every control type is written fully qualified because the imported VisualStyleElement
    ''' namespace also has nested classes named TextBox, ComboBox and Button, which would make the
    ''' short names ambiguous.
    ''' </summary>
    Friend WithEvents txtNumRegIdTrib As System.Windows.Forms.TextBox
    Friend WithEvents txtNumInterior As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtNumExterior As System.Windows.Forms.TextBox
    Friend WithEvents txtNumInteriorS As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtNumExteriorS As System.Windows.Forms.TextBox
    Friend WithEvents Col_SucRel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColId_Vendedor As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike ColId_Vendedor, the seller name column is a button column, so its cells are clicked
    ''' rather than typed into.
    ''' </summary>
    Friend WithEvents Col_NomVendedor As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Col_DireccionS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_entreCallesS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_ColoniaS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_CPostalS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_CiudadS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_EdoS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_PaisS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_c_paisS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_NumExt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_NumInt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmb_Canal As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_can As System.Windows.Forms.Label
    Friend WithEvents cmb_Segmento As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Seg As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form, so each open instance keeps its
    ''' own client code, contact values and selected tab index.
    ''' </summary>
    Dim CodCliente As String
    Dim Contacto As Integer
    Dim AccionContactos As Integer
    Dim iSelectTab As Integer

    'MANEJODE HILOS***
    Dim procesoLoading As Threading.ThreadStart
    ''' <summary>
    ''' A Thread built from procesoLoading runs that delegate off the UI thread, so any code it
    ''' reaches may touch the form's controls only through Invoke or BeginInvoke. Keeping it in a
    ''' field lets other methods check it with IsAlive or wait on it with Join.
    ''' </summary>
    Dim hiloLoading As Threading.Thread
    '******************

End Class
