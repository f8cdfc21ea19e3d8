Partial Public Class frmFacturacionMargenDemo
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabPrincipal As TabControl
    Friend WithEvents TabConsulta As TabPage
    Friend WithEvents TabCaptura As TabPage
    Friend WithEvents FrameVenta As GroupBox
    Friend WithEvents tabE As TabControl
    Friend WithEvents Tab1 As TabPage
    Friend WithEvents Tab2 As TabPage
    Friend WithEvents GridArti As DataGridView
    Friend WithEvents tabDetalle As TabControl
    Friend WithEvents tabRefacciones As TabPage
    Friend WithEvents lblConsultaNota As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label63 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents TxtCliente As TextBox
    Friend WithEvents TxtRfcCliente As TextBox
    Friend WithEvents txtc_RegimenFiscal As TextBox
    Friend WithEvents txtRegimenFiscal As TextBox
    Friend WithEvents TxtNombreCliente As TextBox
    Friend WithEvents TxtConcepto As TextBox
    Friend WithEvents txtCtaBancaria As TextBox
    Friend WithEvents txtObservaciones As TextBox
    Friend WithEvents txtOC As TextBox
    Friend WithEvents txtSerie As TextBox
    Friend WithEvents txtFolio As TextBox
    Friend WithEvents txtFechaVence As TextBox
    Friend WithEvents TxtTotRenglones As TextBox
    Friend WithEvents TxtTotArticulos As TextBox
    Friend WithEvents TxtTotSubTotal As TextBox
    Friend WithEvents TxtTotImpIva As TextBox
    Friend WithEvents txtTotDescuentos As TextBox
    Friend WithEvents txtTotImporte As TextBox
    Friend WithEvents BtnBuscarCliente As Button
    Friend WithEvents BtnDomicilioF As Button
    Friend WithEvents btnCtaBancaria As Button
    Friend WithEvents CboFormaPago As ComboBox
    Friend WithEvents CboMetodoPago As ComboBox
    Friend WithEvents CboVendedor As ComboBox
    Friend WithEvents cboTipoDocumento As ComboBox
    Friend WithEvents DpFecha As DateTimePicker
    Friend WithEvents Label27 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents cboSucursal As ComboBox
    Friend WithEvents CmbTipoVenta As ComboBox
    Friend WithEvents cboUsoCfdi As ComboBox
    Friend WithEvents CboMoneda As ComboBox
    Friend WithEvents txtPlazo As TextBox
    Friend WithEvents txtTipoCambio As TextBox
    Friend WithEvents TxtLimiteCreditoCliente As TextBox
    Friend WithEvents TxtSaldoCliente As TextBox

#Region "Estado"
    Private mDatos As New List(Of RenglonDemo)
    Private mCargando As Boolean = False
    Private mPendiente As RenglonDemo = Nothing
    Private mSuspenderSel As Boolean = False
#End Region

End Class
