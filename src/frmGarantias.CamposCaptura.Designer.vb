Partial Class frmGarantias
    Inherits System.Windows.Forms.Form

    Public WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtLimiteCreditoCliente As System.Windows.Forms.TextBox
    Public WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtFechaVence As System.Windows.Forms.TextBox
    Friend WithEvents txtPlazo As System.Windows.Forms.TextBox
    Public WithEvents Label28 As System.Windows.Forms.Label
    WithEvents btnCtaBancaria As System.Windows.Forms.Button
    Public WithEvents lblTipoDocto As System.Windows.Forms.Label
    Friend WithEvents txtMovimiento As System.Windows.Forms.TextBox
    Friend WithEvents txtFolio As System.Windows.Forms.TextBox
    Friend WithEvents CmbTipoVenta As System.Windows.Forms.ComboBox
    Friend WithEvents txtEstatusCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtSerie As System.Windows.Forms.TextBox
    Friend WithEvents cboSucursal As System.Windows.Forms.ComboBox
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtDisponible As System.Windows.Forms.TextBox
    Public WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CboTipoFactorArt As System.Windows.Forms.ComboBox
    Public WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TxtExistencia As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtSubTotal As System.Windows.Forms.TextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtImporte As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPorcDescuento As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtDescuento As System.Windows.Forms.TextBox
    Friend WithEvents TxtImpIva As System.Windows.Forms.TextBox
    Friend WithEvents TxtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents TxtNombreArticulo As System.Windows.Forms.TextBox
    WithEvents BtnBuscarArticulo As System.Windows.Forms.Button
    WithEvents cmdAgregaaArt As System.Windows.Forms.Button
    Friend WithEvents TxtCodigoArticulo As System.Windows.Forms.TextBox
    WithEvents cmdQuitarArt As System.Windows.Forms.Button
    Public WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtSaldoDisponible As System.Windows.Forms.TextBox
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents CboVendedor As System.Windows.Forms.ComboBox
    Public WithEvents lblEmpleado As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtPedida As System.Windows.Forms.TextBox
    Friend WithEvents txtPrecioLista As System.Windows.Forms.TextBox
    Friend WithEvents Id_GrupoPrecio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboMonedaConsulta As System.Windows.Forms.ComboBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    WithEvents cmdRegenerarTXT As System.Windows.Forms.Button
    Friend WithEvents txtOC As System.Windows.Forms.TextBox
    Public WithEvents Label41 As System.Windows.Forms.Label
    WithEvents cmdEnviarEmailVendedor As System.Windows.Forms.Button
    WithEvents cmdEnviarEmailContactos As System.Windows.Forms.Button
    Friend WithEvents TxtClienteConsulta As System.Windows.Forms.TextBox
    Friend WithEvents TxtNombreClienteConsulta As System.Windows.Forms.TextBox
    Friend WithEvents CboSucursalConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Public WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents imgQR As System.Windows.Forms.PictureBox
End Class
