Partial Class frmReFacturacion
    Inherits System.Windows.Forms.Form

    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Private WithEvents btnCtaBancaria As System.Windows.Forms.Button
    Public WithEvents lblTipoDocto As System.Windows.Forms.Label
    Friend WithEvents CmbTipoVenta As System.Windows.Forms.ComboBox
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents CboVendedor As System.Windows.Forms.ComboBox
    Friend WithEvents Id_GrupoPrecio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboMonedaConsulta As System.Windows.Forms.ComboBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Private WithEvents cmdRegenerarTXT As System.Windows.Forms.Button
    Public WithEvents Label41 As System.Windows.Forms.Label
    Private WithEvents cmdEnviarEmailContactos As System.Windows.Forms.Button
    Private WithEvents btnCancelaTimbre As System.Windows.Forms.Button
    Private WithEvents btnTimbrar As System.Windows.Forms.Button
    Friend WithEvents CboSucursalConsulta As System.Windows.Forms.ComboBox
    Public WithEvents Label48 As System.Windows.Forms.Label
    Private WithEvents BtnXML As System.Windows.Forms.Button
    Friend WithEvents GridArti As System.Windows.Forms.DataGridView
    Private WithEvents BtnDomicilioF As Button
    Public WithEvents Label56 As Label
    Public WithEvents Label55 As Label
    Public WithEvents Label53 As Label
    Private WithEvents btnCancelarDomicilio As Button
    Public WithEvents Label59 As Label
    Public WithEvents Label58 As Label
    Public WithEvents Label57 As Label
    Public WithEvents Label60 As Label
    Public WithEvents Label54 As Label
    Private WithEvents btnActualizarDomicilioCliente As Button
    Friend WithEvents txtObservaciones As TextBox
    Public WithEvents Label61 As Label
End Class
