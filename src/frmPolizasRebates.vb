' Designer-side part of a Windows Forms form. It declares the form's grid columns, filter
' controls, and file open and save dialogs, all WithEvents. It also holds form-level state shared
' by the form's handlers: several DataTables, Excel interop references, the fields of the current
' rebate, running totals and load flags. The constructor calls InitializeComponent, and Dispose
' releases the designer's component container before the base form.
Imports System.Data.OleDb
Imports torreVio.Modelos
Imports Guifreaks.NavigationBar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmPolizasRebates
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees MyBase.Dispose still runs if disposing the component container
        ' throws.
        Try
            ' Managed components are released only on an explicit Dispose (disposing True), and
            ' only if the container was ever created; the finalizer path leaves them alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the columns WithEvents lets handlers attach to them with Handles clauses. The
    ''' prefixes split them into separate groups (Col, Cold_, ColRR, ColR), apparently one group per
    ''' grid.
    ''' </summary>
    Friend WithEvents ColFactura As DataGridViewTextBoxColumn
    Friend WithEvents ColFolio As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
    Friend WithEvents ColSucursal As DataGridViewTextBoxColumn
    Friend WithEvents ColIDCliente As DataGridViewTextBoxColumn
    Friend WithEvents ColCliente As DataGridViewTextBoxColumn
    Friend WithEvents ColImg As DataGridViewTextBoxColumn
    Friend WithEvents ColVerIMG As DataGridViewButtonColumn
    Friend WithEvents ColSubirImg As DataGridViewButtonColumn
    Friend WithEvents ColPeriodoF As DataGridViewTextBoxColumn
    Friend WithEvents CboPeriodoD As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Cold_Sucursal As DataGridViewTextBoxColumn
    Friend WithEvents Cold_Cliente As DataGridViewTextBoxColumn
    Friend WithEvents Cold_Factura As DataGridViewTextBoxColumn
    Friend WithEvents Cold_Folio As DataGridViewTextBoxColumn
    Friend WithEvents Cold_Fecha As DataGridViewTextBoxColumn
    Friend WithEvents Cold_articulo_proveedor As DataGridViewTextBoxColumn
    Friend WithEvents Cold_articulo_interno As DataGridViewTextBoxColumn
    Friend WithEvents Cold_descripcion As DataGridViewTextBoxColumn
    Friend WithEvents Cold_dscto_proveedor As DataGridViewTextBoxColumn
    Friend WithEvents Cold_dscto_interno As DataGridViewTextBoxColumn
    Friend WithEvents Cold_facturado As DataGridViewTextBoxColumn
    Friend WithEvents Cold_reclamado As DataGridViewTextBoxColumn
    Friend WithEvents Cold_Importe As DataGridViewTextBoxColumn
    Friend WithEvents Cold_IVA As DataGridViewTextBoxColumn
    Friend WithEvents Cold_Total As DataGridViewTextBoxColumn
    Friend WithEvents ColRRArticulo As DataGridViewTextBoxColumn
    Friend WithEvents ColRRDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents ColRRDescto As DataGridViewTextBoxColumn
    Friend WithEvents ColRRCantidad As DataGridViewTextBoxColumn
    Friend WithEvents ColRRImporte As DataGridViewTextBoxColumn
    Friend WithEvents ColRRIVA As DataGridViewTextBoxColumn
    Friend WithEvents ColRRTotal As DataGridViewTextBoxColumn
    Friend WithEvents chkPeriodo As CheckBox
    Friend WithEvents optPendienteCPolizaPro As RadioButton
    Friend WithEvents optPendientePolizaPro As RadioButton
    Friend WithEvents chkPendientes As CheckBox
    ''' <summary>
    ''' OpenXML and Dialogo are the form's file open and save dialogs, kept as fields so every
    ''' handler reuses the same instances.
    ''' </summary>
    Friend WithEvents OpenXML As OpenFileDialog
    Friend WithEvents ColRTipoRebate As DataGridViewTextBoxColumn
    Friend WithEvents ColRNumContrato As DataGridViewTextBoxColumn
    Friend WithEvents ColRNomContrato As DataGridViewTextBoxColumn
    Friend WithEvents ColRNumArt As DataGridViewTextBoxColumn
    Friend WithEvents ColRImporte As DataGridViewTextBoxColumn
    Friend WithEvents ColRIVA As DataGridViewTextBoxColumn
    Friend WithEvents ColRTotal As DataGridViewTextBoxColumn
    Friend WithEvents ColRFechaInicio As DataGridViewTextBoxColumn
    Friend WithEvents ColRFechaFin As DataGridViewTextBoxColumn
    Friend WithEvents ColREstatus As DataGridViewTextBoxColumn
    Friend WithEvents ColRNota As DataGridViewTextBoxColumn
    Friend WithEvents ColRPolizaPro As DataGridViewButtonColumn
    Friend WithEvents ColRCPolizaPro As DataGridViewButtonColumn
    Friend WithEvents ColRPolizaNCR As DataGridViewButtonColumn
    Friend WithEvents ColNCR As DataGridViewTextBoxColumn
    Friend WithEvents ColUUIDNCR As DataGridViewButtonColumn
    Friend WithEvents ColRIdUsuario As DataGridViewTextBoxColumn
    Friend WithEvents Dialogo As SaveFileDialog

    ''' <summary>
    ''' One DataRow reference kept at form scope, so a row built or picked in one handler stays
    ''' reachable from another.
    ''' </summary>
    Dim RowTemDetalle As DataRow
    ''' <summary>
    ''' All four tables start as Nothing, so any code reading them before they are assigned must
    ''' check for Nothing first.
    ''' </summary>
    Dim dtRebatesDet As DataTable = Nothing
    Dim dtRebatesConfig As DataTable = Nothing
    Dim dtRebatesReclamoResumen As DataTable = Nothing
    Dim dtRebatesReclamoDetalle As DataTable = Nothing


    Dim NombreHoja As String
    Dim Control As Integer
    ''' <summary>
    ''' Excel COM objects live at form scope, so one open workbook and sheet can be shared across
    ''' several steps of an export.
    ''' </summary>
    Dim XlApp As Microsoft.Office.Interop.Excel.Application
    Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
    Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet

    ''' <summary>
    ''' Most text fields start as "" so that comparisons and concatenation work before anything is
    ''' loaded. TipoRebate has no initializer and stays Nothing until assigned, while the Date
    ''' fields hold the default Date value.
    ''' </summary>
    Dim NumeroContrato As String = ""
    Dim NombreContrato As String = ""
    Dim FechaInicio As Date
    Dim FechaFin As Date
    Dim EstatusRebate As String = ""
    Dim TipoRebate As String
    Dim Poliza As String = ""

    ''' <summary>
    ''' Running totals start at zero and keep their values between handler calls until code resets
    ''' them.
    ''' </summary>
    Dim dNumNotas As Double = 0
    Dim dNotasTotal As Double = 0
    Dim dRebateTotal As Double = 0
    Dim dNotasSinCPoliza As Double = 0

    ''' <summary>
    ''' False until a rebate has been loaded; rebate starts empty alongside it.
    ''' </summary>
    Dim rbtCargado As Boolean = False
    Dim rebate As String = ""

    Dim fechainicioFacturas As Date
    Dim fechafinFacturas As Date

    ''' <summary>
    ''' Plain Integer, so nothing here limits it to the two documented values.
    ''' </summary>
    Dim iOpcConsultarDatosRebate As Integer = 0    '0-ver propuesta, 1-ver rebate guardado

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
