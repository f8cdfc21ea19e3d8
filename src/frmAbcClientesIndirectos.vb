' Declares a Windows Forms form whose fields hold the controls for a client record: date-time
' pickers in start/end pairs, combo boxes and text boxes for payment, credit and sales-agent data,
' and the columns of a grid listing clients. The constructor builds these controls through
' InitializeComponent, so no field may be used before it returns. Dispose releases the shared
' components container first and then hands off to the base form's own cleanup.
Imports System.Web
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System.IO.Directory
Imports System.Net.Mail
Imports System.ComponentModel
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports torreVio.Reportes_CRVB
Imports torreVio.lib_r
Imports torreVio.lib_q
Imports System.Linq.Enumerable
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Resources
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Azure.Storage.Blobs
Imports Azure.Storage.Blobs.Models
Imports Azure
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports PuppeteerSharp
Imports System.Data.Common
Imports System.Security
Imports System.Web.Script.Serialization
Imports System.ComponentModel.Design
Imports Microsoft.Extensions.Logging
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAbcClientesIndirectos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets handlers declared with Handles clauses in any part of this partial
    ''' class attach to these controls. Reassigning one of these fields moves those handlers to the
    ''' new object.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents hc_fin As System.Windows.Forms.DateTimePicker
    Friend WithEvents hc_ini As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents hr_fin As System.Windows.Forms.DateTimePicker
    Friend WithEvents hr_ini As System.Windows.Forms.DateTimePicker
    Friend WithEvents CboDiaPago As System.Windows.Forms.ComboBox
    Friend WithEvents CboDiaRevision As System.Windows.Forms.ComboBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ListaImagenes As System.Windows.Forms.ImageList
    Friend WithEvents txtLimite As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CboLista As System.Windows.Forms.ComboBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents CboVendedor1 As System.Windows.Forms.ComboBox
    Friend WithEvents TxtPlazo As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboMetodoPago As System.Windows.Forms.ComboBox
    Friend WithEvents txtCtaBancaria As System.Windows.Forms.TextBox
    Friend WithEvents CboDiaConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtClabe As System.Windows.Forms.TextBox
    Friend WithEvents CboVendedor2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboNRegistros As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ColIdCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRFC As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Button columns raise no click event of their own. Clicks on these cells surface through the
    ''' owning grid's cell-click events, where the handler has to check which column was hit.
    ''' </summary>
    Friend WithEvents ColEstatus As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colContactos As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColCtasBank As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColAgente1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColAgente2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColAgente3 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColDir As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLimiteCredito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlazo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUsuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtTipoCliente As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Form-level state shared by every member of this partial class. It starts as Nothing or zero
    ''' until some code assigns it.
    ''' </summary>
    Private CodCliente As String
    Dim Contacto As Integer
    Dim AccionContactos As Integer
    Dim iSelectTab As Integer

    ''' <summary>
    ''' Building the controls first means any later code in the form finds every WithEvents field
    ''' assigned and its handlers connected.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally ensures the base form is disposed even when disposing the components
        ' container throws.
        Try
            ' disposing is False on the finalizer path, where managed objects must not be touched.
            ' components can also be Nothing when no designer component was registered in it, so
            ' both conditions are checked before disposing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last so the base form releases its window handle and child controls only after
            ' the container has been disposed.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
