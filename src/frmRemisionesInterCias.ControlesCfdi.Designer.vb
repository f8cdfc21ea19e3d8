Partial Class frmRemisionesInterCias
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtCotizacion As System.Windows.Forms.TextBox
    Public WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents chkhistorico As System.Windows.Forms.CheckBox
    Friend WithEvents btnaplicar As System.Windows.Forms.Button
    Friend WithEvents txtMontoAplicado As System.Windows.Forms.TextBox
    Friend WithEvents txtSaldoAnt As System.Windows.Forms.TextBox
    Public WithEvents lblMontoAplicado As System.Windows.Forms.Label
    Public WithEvents lblSaldoDocto As System.Windows.Forms.Label
    Friend WithEvents listCfdiRelacionados As System.Windows.Forms.ListBox
    Public WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents txtRetencion As System.Windows.Forms.TextBox
    Public WithEvents Label78 As System.Windows.Forms.Label
    Public WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents CboTasaImpArtR As System.Windows.Forms.ComboBox
    Public WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents CboImpuestoArtR As System.Windows.Forms.ComboBox
    Public WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents CboTipoFactorArtR As System.Windows.Forms.ComboBox
    Public WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents txtTicketDscto As System.Windows.Forms.TextBox
    Public WithEvents Label65 As System.Windows.Forms.Label
    Public WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents txtPrecioEspecial As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxCartaPorte As System.Windows.Forms.GroupBox
    Private WithEvents btnGenerarCfdiTraslado As Button
    Public WithEvents Label63 As Label
    Friend WithEvents Reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument
    Friend WithEvents txtTC_A As System.Windows.Forms.TextBox
    Friend WithEvents txtMoneda_A As System.Windows.Forms.TextBox

    Private WithEvents btnDomicilioReparto As System.Windows.Forms.Button
    Public WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents cboFormaPagoConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents txt_EnTransito As System.Windows.Forms.TextBox
    Public WithEvents Transito As System.Windows.Forms.Label
End Class
