Partial Class frmAnticipos
    Inherits System.Windows.Forms.Form

    Friend WithEvents FrameAcciones As System.Windows.Forms.GroupBox
    Private WithEvents CmdSalir As System.Windows.Forms.Button
    Private WithEvents CmdCancela As System.Windows.Forms.Button
    Private WithEvents CmdAceptar As System.Windows.Forms.Button
    Private WithEvents cmdEliminar As System.Windows.Forms.Button
    Private WithEvents cmdConsultar As System.Windows.Forms.Button
    Private WithEvents cmdModificar As System.Windows.Forms.Button
    Private WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents SSTab As System.Windows.Forms.TabControl
    Friend WithEvents TabConsulta As System.Windows.Forms.TabPage
    Friend WithEvents FrameConsultas As System.Windows.Forms.GroupBox
    Private WithEvents BtnExporta_a_Excel As System.Windows.Forms.Button
    Friend WithEvents CboEstatusConsulta As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents DpFechaIni As System.Windows.Forms.DateTimePicker
    Private WithEvents CmdReporte As System.Windows.Forms.Button
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Friend WithEvents CboVendedorConsulta As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BtnBuscaClienteConsulta As System.Windows.Forms.Button
    Friend WithEvents TabCaptura As System.Windows.Forms.TabPage
    Friend WithEvents FrameVenta As System.Windows.Forms.GroupBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtRfcCliente As System.Windows.Forms.TextBox
    Friend WithEvents TxtNombreCliente As System.Windows.Forms.TextBox
    Private WithEvents BtnBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents TxtCliente As System.Windows.Forms.TextBox
    Friend WithEvents DpFecha As System.Windows.Forms.DateTimePicker
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents CboMetodoPago As System.Windows.Forms.ComboBox
    Friend WithEvents TxtConcepto As System.Windows.Forms.TextBox
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtTipoCambio As System.Windows.Forms.TextBox
    Friend WithEvents CboMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents CboFormaPago As System.Windows.Forms.ComboBox
    Public WithEvents lblTipoDocto As System.Windows.Forms.Label
    Friend WithEvents txtMovimiento As System.Windows.Forms.TextBox
    Friend WithEvents txtFolio As System.Windows.Forms.TextBox
    Friend WithEvents txtEstatusCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtSerie As System.Windows.Forms.TextBox
    Friend WithEvents cboSucursal As System.Windows.Forms.ComboBox
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents CboVendedor As System.Windows.Forms.ComboBox
    Friend WithEvents Id_GrupoPrecio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboMonedaConsulta As System.Windows.Forms.ComboBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Private WithEvents cmdRegenerarTXT As System.Windows.Forms.Button

    ' The first commit declares this form's controls but has no InitializeComponent. This one
    ' creates them, taking the layout of the controls of the same name in frmNC_ChequeDevuelto and frmFacturacion;
    ' the few that those forms lack are placed plainly.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1_1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2_1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4_1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5_1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3_1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FrameAcciones = New System.Windows.Forms.GroupBox()
        Me.cmdEnviarEmailContactos = New System.Windows.Forms.Button()
        Me.cmdEnviarEmailVendedor = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdConsultar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabConsulta = New System.Windows.Forms.TabPage()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.btnCancelaTimbre = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BtnXML = New System.Windows.Forms.Button()
        Me.imgQR = New System.Windows.Forms.PictureBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.chk_Fact_SinAcuse = New System.Windows.Forms.CheckBox()
        Me.chkFactPendTimbrar = New System.Windows.Forms.CheckBox()
        Me.CmdReporte = New System.Windows.Forms.Button()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.CboSucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TxtClienteConsulta = New System.Windows.Forms.TextBox()
        Me.btnTimbrar = New System.Windows.Forms.Button()
        Me.cmdRegenerarTXT = New System.Windows.Forms.Button()
        Me.cboMonedaConsulta = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.BtnBuscaClienteConsulta = New System.Windows.Forms.Button()
        Me.TxtNombreClienteConsulta = New System.Windows.Forms.TextBox()
        Me.CboVendedorConsulta = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.CboEstatusConsulta = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColAccion = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColAutorizado = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCve_Documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoDocto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAcuseCANC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPoliza = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColCPoliza = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConcepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubtotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImpIva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRFC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabCaptura = New System.Windows.Forms.TabPage()
        Me.FrameVenta = New System.Windows.Forms.GroupBox()
        Me.gpBox = New System.Windows.Forms.GroupBox()
        Me.CboBancos = New System.Windows.Forms.ComboBox()
        Me.gBoxDomicilio = New System.Windows.Forms.GroupBox()
        Me.btnActualizarDomicilioCliente = New System.Windows.Forms.Button()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtNumDirCli = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtCPCli = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.CboPaisCli = New System.Windows.Forms.ComboBox()
        Me.CmbEstadocli = New System.Windows.Forms.ComboBox()
        Me.txtCiudadCli = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtColoniaCli = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtEntreCallesCli = New System.Windows.Forms.TextBox()
        Me.txtDirCli = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.btnCancelarDomicilio = New System.Windows.Forms.Button()
        Me.txtDescripcionServicio = New System.Windows.Forms.TextBox()
        Me.CboTasaImpArt = New System.Windows.Forms.ComboBox()
        Me.CboUnidadVta = New System.Windows.Forms.ComboBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.CboImpuestoArt = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.CboTipoFactorArt = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TxtSaldoActual = New System.Windows.Forms.Label()
        Me.TxtSaldoNormal = New System.Windows.Forms.Label()
        Me.TxtSaldoVencido = New System.Windows.Forms.Label()
        Me.TxtSaldoPorAplicar = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.gbReferencia = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtReferencia = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtCveProdServ = New System.Windows.Forms.TextBox()
        Me.TxtImpIva = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboUsoCfdi = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.DpFecha = New System.Windows.Forms.DateTimePicker()
        Me.CboMoneda = New System.Windows.Forms.ComboBox()
        Me.txtTipoCambio = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cboSucursal = New System.Windows.Forms.ComboBox()
        Me.CboFormaPago = New System.Windows.Forms.ComboBox()
        Me.CboMetodoPago = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.CboVendedor = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.cboTipoRelacionCFDI = New System.Windows.Forms.ComboBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.BtnDomicilioF = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtConcepto = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TxtCliente = New System.Windows.Forms.TextBox()
        Me.BtnBuscarCliente = New System.Windows.Forms.Button()
        Me.txtEstatusCliente = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtRfcCliente = New System.Windows.Forms.TextBox()
        Me.TxtNombreCliente = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblTipoDocto = New System.Windows.Forms.Label()
        Me.txtMovimiento = New System.Windows.Forms.TextBox()
        Me.txtSerie = New System.Windows.Forms.TextBox()
        Me.txtFolio = New System.Windows.Forms.TextBox()
        Me.Reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Col_SAT_Estado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoCanc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColcMotivoCANC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMotivoCANC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUUID_RelCANC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtRegimenFiscal = New System.Windows.Forms.TextBox()
        Me.txtc_RegimenFiscal = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.tabE = New System.Windows.Forms.TabControl()
        Me.Tab1 = New System.Windows.Forms.TabPage()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Tab2 = New System.Windows.Forms.TabPage()
        Me.listCfdiRelacionados = New System.Windows.Forms.ListBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.txtPorcDescuento = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ColVersionCFDI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CboCuentas = New System.Windows.Forms.ComboBox()
        Me.txtNoCtaPago = New System.Windows.Forms.TextBox()
        Me.txtRfcBanco = New System.Windows.Forms.TextBox()
        Me.ColVerCFDI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.a = New System.Windows.Forms.ComboBox()
        Me.FrameAcciones.SuspendLayout()
        Me.SSTab.SuspendLayout()
        Me.TabConsulta.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        CType(Me.imgQR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCaptura.SuspendLayout()
        Me.FrameVenta.SuspendLayout()
        Me.gpBox.SuspendLayout()
        Me.gBoxDomicilio.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gbReferencia.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        Me.tabE.SuspendLayout()
        Me.Tab1.SuspendLayout()
        Me.Tab2.SuspendLayout()
        Me.FrameAcciones.BackColor = System.Drawing.Color.White
        Me.FrameAcciones.Controls.Add(Me.cmdEnviarEmailContactos)
        Me.FrameAcciones.Controls.Add(Me.cmdEnviarEmailVendedor)
        Me.FrameAcciones.Controls.Add(Me.CmdSalir)
        Me.FrameAcciones.Controls.Add(Me.CmdCancela)
        Me.FrameAcciones.Controls.Add(Me.CmdAceptar)
        Me.FrameAcciones.Controls.Add(Me.cmdEliminar)
        Me.FrameAcciones.Controls.Add(Me.cmdConsultar)
        Me.FrameAcciones.Controls.Add(Me.cmdModificar)
        Me.FrameAcciones.Controls.Add(Me.cmdNuevo)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 574)
        Me.FrameAcciones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameAcciones.Size = New System.Drawing.Size(1357, 80)
        Me.FrameAcciones.TabIndex = 13
        Me.FrameAcciones.TabStop = False
        Me.cmdEnviarEmailContactos.BackColor = System.Drawing.Color.White
        Me.cmdEnviarEmailContactos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEnviarEmailContactos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdEnviarEmailContactos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEnviarEmailContactos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEnviarEmailContactos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEnviarEmailContactos.Location = New System.Drawing.Point(596, 14)
        Me.cmdEnviarEmailContactos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdEnviarEmailContactos.Name = "cmdEnviarEmailContactos"
        Me.cmdEnviarEmailContactos.Size = New System.Drawing.Size(149, 55)
        Me.cmdEnviarEmailContactos.TabIndex = 556
        Me.cmdEnviarEmailContactos.Text = "Email a Contactos"
        Me.cmdEnviarEmailContactos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEnviarEmailContactos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEnviarEmailContactos.UseVisualStyleBackColor = False
        Me.cmdEnviarEmailVendedor.BackColor = System.Drawing.Color.White
        Me.cmdEnviarEmailVendedor.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEnviarEmailVendedor.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdEnviarEmailVendedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEnviarEmailVendedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEnviarEmailVendedor.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEnviarEmailVendedor.Location = New System.Drawing.Point(754, 14)
        Me.cmdEnviarEmailVendedor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdEnviarEmailVendedor.Name = "cmdEnviarEmailVendedor"
        Me.cmdEnviarEmailVendedor.Size = New System.Drawing.Size(149, 55)
        Me.cmdEnviarEmailVendedor.TabIndex = 555
        Me.cmdEnviarEmailVendedor.Text = "Email a Vendedor"
        Me.cmdEnviarEmailVendedor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEnviarEmailVendedor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEnviarEmailVendedor.UseVisualStyleBackColor = False
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.ForeColor = System.Drawing.Color.Black
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(1224, 14)
        Me.CmdSalir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(120, 55)
        Me.CmdSalir.TabIndex = 52
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        Me.CmdCancela.BackColor = System.Drawing.Color.White
        Me.CmdCancela.Enabled = False
        Me.CmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdCancela.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancela.ForeColor = System.Drawing.Color.Black
        Me.CmdCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancela.Location = New System.Drawing.Point(1032, 14)
        Me.CmdCancela.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(126, 55)
        Me.CmdCancela.TabIndex = 554
        Me.CmdCancela.Text = "Cancelar"
        Me.CmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancela.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdCancela.UseVisualStyleBackColor = False
        Me.CmdAceptar.BackColor = System.Drawing.Color.White
        Me.CmdAceptar.Enabled = False
        Me.CmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.ForeColor = System.Drawing.Color.Black
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(908, 14)
        Me.CmdAceptar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(120, 55)
        Me.CmdAceptar.TabIndex = 553
        Me.CmdAceptar.Text = "Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdAceptar.UseVisualStyleBackColor = False
        Me.cmdEliminar.BackColor = System.Drawing.Color.White
        Me.cmdEliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdEliminar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEliminar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEliminar.ForeColor = System.Drawing.Color.Black
        Me.cmdEliminar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEliminar.Location = New System.Drawing.Point(400, 14)
        Me.cmdEliminar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(133, 55)
        Me.cmdEliminar.TabIndex = 15
        Me.cmdEliminar.Text = "&Cancelar"
        Me.cmdEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEliminar.UseVisualStyleBackColor = False
        Me.cmdConsultar.BackColor = System.Drawing.Color.White
        Me.cmdConsultar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdConsultar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConsultar.ForeColor = System.Drawing.Color.Black
        Me.cmdConsultar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdConsultar.Location = New System.Drawing.Point(269, 14)
        Me.cmdConsultar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdConsultar.Name = "cmdConsultar"
        Me.cmdConsultar.Size = New System.Drawing.Size(126, 55)
        Me.cmdConsultar.TabIndex = 14
        Me.cmdConsultar.Text = "&Consultar"
        Me.cmdConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdConsultar.UseVisualStyleBackColor = False
        Me.cmdModificar.BackColor = System.Drawing.Color.White
        Me.cmdModificar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdModificar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdModificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificar.ForeColor = System.Drawing.Color.Black
        Me.cmdModificar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdModificar.Location = New System.Drawing.Point(139, 14)
        Me.cmdModificar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(126, 55)
        Me.cmdModificar.TabIndex = 13
        Me.cmdModificar.Text = "&Modificar"
        Me.cmdModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdModificar.UseVisualStyleBackColor = False
        Me.cmdNuevo.BackColor = System.Drawing.Color.White
        Me.cmdNuevo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdNuevo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNuevo.ForeColor = System.Drawing.Color.Black
        Me.cmdNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdNuevo.Location = New System.Drawing.Point(20, 14)
        Me.cmdNuevo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(114, 55)
        Me.cmdNuevo.TabIndex = 12
        Me.cmdNuevo.Text = "&Nuevo"
        Me.cmdNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdNuevo.UseVisualStyleBackColor = False
        Me.SSTab.Controls.Add(Me.TabConsulta)
        Me.SSTab.Controls.Add(Me.TabCaptura)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1357, 574)
        Me.SSTab.TabIndex = 0
        Me.TabConsulta.Controls.Add(Me.FrameConsultas)
        Me.TabConsulta.Controls.Add(Me.Grid)
        Me.TabConsulta.Location = New System.Drawing.Point(4, 25)
        Me.TabConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabConsulta.Name = "TabConsulta"
        Me.TabConsulta.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabConsulta.Size = New System.Drawing.Size(1349, 545)
        Me.TabConsulta.TabIndex = 0
        Me.TabConsulta.Text = "Consulta de Informacion"
        Me.TabConsulta.UseVisualStyleBackColor = True
        Me.FrameConsultas.BackColor = System.Drawing.Color.LightCyan
        Me.FrameConsultas.Controls.Add(Me.Label75)
        Me.FrameConsultas.Controls.Add(Me.btnCancelaTimbre)
        Me.FrameConsultas.Controls.Add(Me.Button1)
        Me.FrameConsultas.Controls.Add(Me.BtnXML)
        Me.FrameConsultas.Controls.Add(Me.imgQR)
        Me.FrameConsultas.Controls.Add(Me.Label48)
        Me.FrameConsultas.Controls.Add(Me.chk_Fact_SinAcuse)
        Me.FrameConsultas.Controls.Add(Me.chkFactPendTimbrar)
        Me.FrameConsultas.Controls.Add(Me.CmdReporte)
        Me.FrameConsultas.Controls.Add(Me.BtnExporta_a_Excel)
        Me.FrameConsultas.Controls.Add(Me.CboSucursalConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label47)
        Me.FrameConsultas.Controls.Add(Me.TxtClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.btnTimbrar)
        Me.FrameConsultas.Controls.Add(Me.cmdRegenerarTXT)
        Me.FrameConsultas.Controls.Add(Me.cboMonedaConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label24)
        Me.FrameConsultas.Controls.Add(Me.Label8)
        Me.FrameConsultas.Controls.Add(Me.BtnBuscaClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.TxtNombreClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.CboVendedorConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label2)
        Me.FrameConsultas.Controls.Add(Me.Barra)
        Me.FrameConsultas.Controls.Add(Me.Label14)
        Me.FrameConsultas.Controls.Add(Me.Label4)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFin)
        Me.FrameConsultas.Controls.Add(Me.DpFechaIni)
        Me.FrameConsultas.Controls.Add(Me.CboEstatusConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Controls.Add(Me.Label5)
        Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.FrameConsultas.Location = New System.Drawing.Point(4, 374)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameConsultas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConsultas.Size = New System.Drawing.Size(1341, 167)
        Me.FrameConsultas.TabIndex = 2
        Me.FrameConsultas.TabStop = False
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label75.Location = New System.Drawing.Point(738, 82)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label75.Size = New System.Drawing.Size(176, 17)
        Me.Label75.TabIndex = 570
        Me.Label75.Text = "_____________________"
        Me.btnCancelaTimbre.BackColor = System.Drawing.Color.Black
        Me.btnCancelaTimbre.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnCancelaTimbre.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelaTimbre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelaTimbre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelaTimbre.ForeColor = System.Drawing.Color.White
        Me.btnCancelaTimbre.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelaTimbre.Location = New System.Drawing.Point(1196, 11)
        Me.btnCancelaTimbre.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCancelaTimbre.Name = "btnCancelaTimbre"
        Me.btnCancelaTimbre.Size = New System.Drawing.Size(137, 46)
        Me.btnCancelaTimbre.TabIndex = 471
        Me.btnCancelaTimbre.Tag = ""
        Me.btnCancelaTimbre.Text = "Cancelar Timbre"
        Me.btnCancelaTimbre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelaTimbre.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelaTimbre.UseVisualStyleBackColor = False
        Me.Button1.BackColor = System.Drawing.Color.Black
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(1133, 181)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(160, 34)
        Me.Button1.TabIndex = 567
        Me.Button1.Text = "....Regenra Xml"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        Me.BtnXML.BackColor = System.Drawing.Color.White
        Me.BtnXML.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnXML.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnXML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnXML.ForeColor = System.Drawing.Color.OliveDrab
        Me.BtnXML.Location = New System.Drawing.Point(1054, 57)
        Me.BtnXML.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnXML.Name = "BtnXML"
        Me.BtnXML.Size = New System.Drawing.Size(137, 55)
        Me.BtnXML.TabIndex = 566
        Me.BtnXML.Text = "XML"
        Me.BtnXML.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnXML.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnXML.UseVisualStyleBackColor = False
        Me.imgQR.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgQR.BackColor = System.Drawing.Color.White
        Me.imgQR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgQR.Location = New System.Drawing.Point(946, 112)
        Me.imgQR.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.imgQR.Name = "imgQR"
        Me.imgQR.Size = New System.Drawing.Size(35, 30)
        Me.imgQR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgQR.TabIndex = 565
        Me.imgQR.TabStop = False
        Me.imgQR.Visible = False
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label48.Location = New System.Drawing.Point(738, 14)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(171, 17)
        Me.Label48.TabIndex = 564
        Me.Label48.Text = "Mostrar  :_____________"
        Me.chk_Fact_SinAcuse.AutoSize = True
        Me.chk_Fact_SinAcuse.ForeColor = System.Drawing.Color.OliveDrab
        Me.chk_Fact_SinAcuse.Location = New System.Drawing.Point(752, 132)
        Me.chk_Fact_SinAcuse.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chk_Fact_SinAcuse.Name = "chk_Fact_SinAcuse"
        Me.chk_Fact_SinAcuse.Size = New System.Drawing.Size(168, 21)
        Me.chk_Fact_SinAcuse.TabIndex = 563
        Me.chk_Fact_SinAcuse.Text = "ReFacturas sin Acuse"
        Me.chk_Fact_SinAcuse.UseVisualStyleBackColor = True
        Me.chkFactPendTimbrar.AutoSize = True
        Me.chkFactPendTimbrar.ForeColor = System.Drawing.Color.OliveDrab
        Me.chkFactPendTimbrar.Location = New System.Drawing.Point(752, 108)
        Me.chkFactPendTimbrar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkFactPendTimbrar.Name = "chkFactPendTimbrar"
        Me.chkFactPendTimbrar.Size = New System.Drawing.Size(178, 21)
        Me.chkFactPendTimbrar.TabIndex = 562
        Me.chkFactPendTimbrar.Text = "ReFacturas sin Timbrar"
        Me.chkFactPendTimbrar.UseVisualStyleBackColor = True
        Me.CmdReporte.BackColor = System.Drawing.Color.White
        Me.CmdReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdReporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdReporte.ForeColor = System.Drawing.Color.OliveDrab
        Me.CmdReporte.Location = New System.Drawing.Point(1197, 57)
        Me.CmdReporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdReporte.Name = "CmdReporte"
        Me.CmdReporte.Size = New System.Drawing.Size(137, 55)
        Me.CmdReporte.TabIndex = 10
        Me.CmdReporte.Text = "PDF"
        Me.CmdReporte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdReporte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdReporte.UseVisualStyleBackColor = False
        Me.BtnExporta_a_Excel.BackColor = System.Drawing.Color.White
        Me.BtnExporta_a_Excel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnExporta_a_Excel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnExporta_a_Excel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnExporta_a_Excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExporta_a_Excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExporta_a_Excel.ForeColor = System.Drawing.Color.OliveDrab
        Me.BtnExporta_a_Excel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(1196, 114)
        Me.BtnExporta_a_Excel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(137, 55)
        Me.BtnExporta_a_Excel.TabIndex = 11
        Me.BtnExporta_a_Excel.Text = "&Exportar Excel"
        Me.BtnExporta_a_Excel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExporta_a_Excel.UseVisualStyleBackColor = False
        Me.CboSucursalConsulta.BackColor = System.Drawing.Color.White
        Me.CboSucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursalConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSucursalConsulta.FormattingEnabled = True
        Me.CboSucursalConsulta.Items.AddRange(New Object() {"TODAS"})
        Me.CboSucursalConsulta.Location = New System.Drawing.Point(130, 11)
        Me.CboSucursalConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboSucursalConsulta.Name = "CboSucursalConsulta"
        Me.CboSucursalConsulta.Size = New System.Drawing.Size(248, 25)
        Me.CboSucursalConsulta.TabIndex = 551
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label47.Location = New System.Drawing.Point(2, 14)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(68, 17)
        Me.Label47.TabIndex = 552
        Me.Label47.Text = "Sucursal :"
        Me.TxtClienteConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtClienteConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtClienteConsulta.Location = New System.Drawing.Point(130, 98)
        Me.TxtClienteConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtClienteConsulta.MaxLength = 6
        Me.TxtClienteConsulta.Name = "TxtClienteConsulta"
        Me.TxtClienteConsulta.Size = New System.Drawing.Size(92, 24)
        Me.TxtClienteConsulta.TabIndex = 463
        Me.TxtClienteConsulta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnTimbrar.BackColor = System.Drawing.Color.Black
        Me.btnTimbrar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnTimbrar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnTimbrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTimbrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTimbrar.ForeColor = System.Drawing.Color.White
        Me.btnTimbrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTimbrar.Location = New System.Drawing.Point(1054, 11)
        Me.btnTimbrar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnTimbrar.Name = "btnTimbrar"
        Me.btnTimbrar.Size = New System.Drawing.Size(137, 46)
        Me.btnTimbrar.TabIndex = 470
        Me.btnTimbrar.Text = "Timbrar"
        Me.btnTimbrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTimbrar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTimbrar.UseVisualStyleBackColor = False
        Me.cmdRegenerarTXT.BackColor = System.Drawing.Color.White
        Me.cmdRegenerarTXT.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdRegenerarTXT.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdRegenerarTXT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRegenerarTXT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRegenerarTXT.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRegenerarTXT.Location = New System.Drawing.Point(1112, 194)
        Me.cmdRegenerarTXT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdRegenerarTXT.Name = "cmdRegenerarTXT"
        Me.cmdRegenerarTXT.Size = New System.Drawing.Size(53, 30)
        Me.cmdRegenerarTXT.TabIndex = 469
        Me.cmdRegenerarTXT.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRegenerarTXT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRegenerarTXT.UseVisualStyleBackColor = False
        Me.cmdRegenerarTXT.Visible = False
        Me.cboMonedaConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboMonedaConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonedaConsulta.FormattingEnabled = True
        Me.cboMonedaConsulta.Location = New System.Drawing.Point(456, 42)
        Me.cboMonedaConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboMonedaConsulta.MaxLength = 20
        Me.cboMonedaConsulta.Name = "cboMonedaConsulta"
        Me.cboMonedaConsulta.Size = New System.Drawing.Size(221, 24)
        Me.cboMonedaConsulta.TabIndex = 467
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label24.Location = New System.Drawing.Point(382, 50)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(61, 17)
        Me.Label24.TabIndex = 468
        Me.Label24.Text = "Moneda:"
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label8.Location = New System.Drawing.Point(4, 103)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 17)
        Me.Label8.TabIndex = 466
        Me.Label8.Text = "Cliente     :"
        Me.BtnBuscaClienteConsulta.Location = New System.Drawing.Point(224, 98)
        Me.BtnBuscaClienteConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnBuscaClienteConsulta.Name = "BtnBuscaClienteConsulta"
        Me.BtnBuscaClienteConsulta.Size = New System.Drawing.Size(28, 28)
        Me.BtnBuscaClienteConsulta.TabIndex = 464
        Me.BtnBuscaClienteConsulta.UseVisualStyleBackColor = True
        Me.TxtNombreClienteConsulta.BackColor = System.Drawing.Color.White
        Me.TxtNombreClienteConsulta.Enabled = False
        Me.TxtNombreClienteConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreClienteConsulta.Location = New System.Drawing.Point(249, 98)
        Me.TxtNombreClienteConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtNombreClienteConsulta.Name = "TxtNombreClienteConsulta"
        Me.TxtNombreClienteConsulta.Size = New System.Drawing.Size(428, 24)
        Me.TxtNombreClienteConsulta.TabIndex = 465
        Me.TxtNombreClienteConsulta.TabStop = False
        Me.CboVendedorConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboVendedorConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboVendedorConsulta.FormattingEnabled = True
        Me.CboVendedorConsulta.Location = New System.Drawing.Point(130, 130)
        Me.CboVendedorConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboVendedorConsulta.MaxLength = 20
        Me.CboVendedorConsulta.Name = "CboVendedorConsulta"
        Me.CboVendedorConsulta.Size = New System.Drawing.Size(434, 24)
        Me.CboVendedorConsulta.TabIndex = 459
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label2.Location = New System.Drawing.Point(3, 138)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(76, 17)
        Me.Label2.TabIndex = 458
        Me.Label2.Text = "Vendedor :"
        Me.Barra.Location = New System.Drawing.Point(924, -2)
        Me.Barra.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(419, 12)
        Me.Barra.TabIndex = 3
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label14.Location = New System.Drawing.Point(740, 66)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(29, 17)
        Me.Label14.TabIndex = 453
        Me.Label14.Text = "A  :"
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label4.Location = New System.Drawing.Point(740, 41)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(30, 17)
        Me.Label4.TabIndex = 452
        Me.Label4.Text = "De:"
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(780, 62)
        Me.DpFechaFin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(125, 22)
        Me.DpFechaFin.TabIndex = 5
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIni.Location = New System.Drawing.Point(780, 34)
        Me.DpFechaIni.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(125, 22)
        Me.DpFechaIni.TabIndex = 4
        Me.CboEstatusConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboEstatusConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEstatusConsulta.FormattingEnabled = True
        Me.CboEstatusConsulta.Items.AddRange(New Object() {"TODOS", "CAPTURA", "ACTUALIZAD", "CANCELADO", "REVOCADO"})
        Me.CboEstatusConsulta.Location = New System.Drawing.Point(456, 14)
        Me.CboEstatusConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboEstatusConsulta.MaxLength = 20
        Me.CboEstatusConsulta.Name = "CboEstatusConsulta"
        Me.CboEstatusConsulta.Size = New System.Drawing.Size(136, 24)
        Me.CboEstatusConsulta.TabIndex = 8
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label6.Location = New System.Drawing.Point(386, 18)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(58, 17)
        Me.Label6.TabIndex = 82
        Me.Label6.Text = "Estatus:"
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label5.Location = New System.Drawing.Point(352, 76)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(91, 17)
        Me.Label5.TabIndex = 80
        Me.Label5.Text = "Tipo Credito :"
        Me.cmdRefrescar.BackColor = System.Drawing.Color.White
        Me.cmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefrescar.ForeColor = System.Drawing.Color.OliveDrab
        Me.cmdRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRefrescar.Location = New System.Drawing.Point(1054, 114)
        Me.cmdRefrescar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(137, 55)
        Me.cmdRefrescar.TabIndex = 9
        Me.cmdRefrescar.Text = "Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAccion, Me.ColAutorizado, Me.ColSucursal, Me.ColCve_Documento, Me.ColTipoDocto, Me.ColUUID, Me.ColEstatus, Me.Col_SAT_Estado, Me.ColTipoCanc, Me.ColAcuseCANC, Me.ColFecha, Me.ColSerie, Me.ColFolio, Me.ColPoliza, Me.ColCPoliza, Me.ColCliente, Me.ColNombreCliente, Me.ColConcepto, Me.ColSubtotal, Me.ColImpIva, Me.ColTotal, Me.ColSaldo, Me.ColMoneda, Me.ColTC, Me.ColFum, Me.ColId_Usuario, Me.ColRFC, Me.ColVerCFDI, Me.ColcMotivoCANC, Me.ColMotivoCANC, Me.ColUUID_RelCANC})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(4, 4)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(1341, 361)
        Me.Grid.TabIndex = 1
        Me.ColAccion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColAccion.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColAccion.Frozen = True
        Me.ColAccion.HeaderText = ""
        Me.ColAccion.Name = "ColAccion"
        Me.ColAccion.Width = 5
        Me.ColAutorizado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColAutorizado.HeaderText = "Autorizado"
        Me.ColAutorizado.Name = "ColAutorizado"
        Me.ColAutorizado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAutorizado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColAutorizado.Width = 105
        Me.ColSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSucursal.HeaderText = "Sucursal"
        Me.ColSucursal.Name = "ColSucursal"
        Me.ColSucursal.Width = 92
        Me.ColCve_Documento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCve_Documento.HeaderText = "Cve_Documento"
        Me.ColCve_Documento.Name = "ColCve_Documento"
        Me.ColCve_Documento.Width = 141
        Me.ColTipoDocto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoDocto.HeaderText = "Tipo"
        Me.ColTipoDocto.Name = "ColTipoDocto"
        Me.ColTipoDocto.Width = 65
        Me.ColUUID.HeaderText = "UUID"
        Me.ColUUID.Name = "ColUUID"
        Me.ColEstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.Width = 84
        Me.ColAcuseCANC.HeaderText = "Acuse Cancelacion"
        Me.ColAcuseCANC.Name = "ColAcuseCANC"
        Me.ColFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.Width = 76
        Me.ColSerie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSerie.HeaderText = "Serie"
        Me.ColSerie.Name = "ColSerie"
        Me.ColSerie.Width = 70
        Me.ColFolio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFolio.HeaderText = "Folio"
        Me.ColFolio.Name = "ColFolio"
        Me.ColFolio.Width = 67
        Me.ColPoliza.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPoliza.HeaderText = "Poliza"
        Me.ColPoliza.Name = "ColPoliza"
        Me.ColPoliza.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPoliza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColPoliza.Width = 75
        Me.ColCPoliza.HeaderText = "Poliza Cancelacion"
        Me.ColCPoliza.Name = "ColCPoliza"
        Me.ColCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCliente.HeaderText = "Cliente"
        Me.ColCliente.Name = "ColCliente"
        Me.ColCliente.Width = 80
        Me.ColNombreCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNombreCliente.HeaderText = "Nombre del Cliente"
        Me.ColNombreCliente.Name = "ColNombreCliente"
        Me.ColNombreCliente.Width = 105
        Me.ColConcepto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColConcepto.HeaderText = "Concepto"
        Me.ColConcepto.Name = "ColConcepto"
        Me.ColConcepto.Width = 97
        Me.ColSubtotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSubtotal.HeaderText = "SubTotal"
        Me.ColSubtotal.Name = "ColSubtotal"
        Me.ColSubtotal.Width = 94
        Me.ColImpIva.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColImpIva.HeaderText = "ImpIva"
        Me.ColImpIva.Name = "ColImpIva"
        Me.ColImpIva.Width = 77
        Me.ColTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTotal.HeaderText = "Total"
        Me.ColTotal.Name = "ColTotal"
        Me.ColTotal.Width = 69
        Me.ColSaldo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSaldo.HeaderText = "Saldo Docto"
        Me.ColSaldo.Name = "ColSaldo"
        Me.ColSaldo.Width = 105
        Me.ColMoneda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMoneda.HeaderText = "Moneda"
        Me.ColMoneda.Name = "ColMoneda"
        Me.ColMoneda.Width = 88
        Me.ColTC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTC.HeaderText = "TC"
        Me.ColTC.Name = "ColTC"
        Me.ColTC.Width = 55
        Me.ColFum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.Name = "ColFum"
        Me.ColFum.Width = 64
        Me.ColId_Usuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Usuario.HeaderText = "id_Usuario"
        Me.ColId_Usuario.Name = "ColId_Usuario"
        Me.ColId_Usuario.Width = 105
        Me.ColRFC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRFC.HeaderText = "RFC"
        Me.ColRFC.Name = "ColRFC"
        Me.ColRFC.Width = 64
        Me.TabCaptura.Controls.Add(Me.FrameVenta)
        Me.TabCaptura.Location = New System.Drawing.Point(4, 25)
        Me.TabCaptura.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabCaptura.Name = "TabCaptura"
        Me.TabCaptura.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabCaptura.Size = New System.Drawing.Size(1349, 545)
        Me.TabCaptura.TabIndex = 1
        Me.TabCaptura.Text = "Captura de Informacion"
        Me.TabCaptura.UseVisualStyleBackColor = True
        Me.FrameVenta.BackColor = System.Drawing.Color.White
        Me.FrameVenta.Controls.Add(Me.gpBox)
        Me.FrameVenta.Controls.Add(Me.lblTipoDocto)
        Me.FrameVenta.Controls.Add(Me.txtMovimiento)
        Me.FrameVenta.Controls.Add(Me.txtSerie)
        Me.FrameVenta.Controls.Add(Me.txtFolio)
        Me.FrameVenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FrameVenta.Location = New System.Drawing.Point(4, 4)
        Me.FrameVenta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameVenta.Name = "FrameVenta"
        Me.FrameVenta.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameVenta.Size = New System.Drawing.Size(1341, 537)
        Me.FrameVenta.TabIndex = 466
        Me.FrameVenta.TabStop = False
        Me.gpBox.BackColor = System.Drawing.Color.LightCyan
        Me.gpBox.Controls.Add(Me.CboBancos)
        Me.gpBox.Controls.Add(Me.gBoxDomicilio)
        Me.gpBox.Controls.Add(Me.txtDescripcionServicio)
        Me.gpBox.Controls.Add(Me.CboTasaImpArt)
        Me.gpBox.Controls.Add(Me.CboUnidadVta)
        Me.gpBox.Controls.Add(Me.Label72)
        Me.gpBox.Controls.Add(Me.CboImpuestoArt)
        Me.gpBox.Controls.Add(Me.Label71)
        Me.gpBox.Controls.Add(Me.CboTipoFactorArt)
        Me.gpBox.Controls.Add(Me.Label16)
        Me.gpBox.Controls.Add(Me.Label42)
        Me.gpBox.Controls.Add(Me.Label28)
        Me.gpBox.Controls.Add(Me.Panel1)
        Me.gpBox.Controls.Add(Me.Label10)
        Me.gpBox.Controls.Add(Me.Label11)
        Me.gpBox.Controls.Add(Me.Label12)
        Me.gpBox.Controls.Add(Me.Label31)
        Me.gpBox.Controls.Add(Me.Label13)
        Me.gpBox.Controls.Add(Me.gbReferencia)
        Me.gpBox.Controls.Add(Me.Label73)
        Me.gpBox.Controls.Add(Me.txtCveProdServ)
        Me.gpBox.Controls.Add(Me.TxtImpIva)
        Me.gpBox.Controls.Add(Me.GroupBox1)
        Me.gpBox.Controls.Add(Me.Label36)
        Me.gpBox.Controls.Add(Me.txtObservaciones)
        Me.gpBox.Controls.Add(Me.Label61)
        Me.gpBox.Controls.Add(Me.txtTotal)
        Me.gpBox.Controls.Add(Me.txtImporte)
        Me.gpBox.Controls.Add(Me.cboTipoRelacionCFDI)
        Me.gpBox.Controls.Add(Me.Label76)
        Me.gpBox.Controls.Add(Me.BtnDomicilioF)
        Me.gpBox.Controls.Add(Me.Label1)
        Me.gpBox.Controls.Add(Me.Label3)
        Me.gpBox.Controls.Add(Me.TxtConcepto)
        Me.gpBox.Controls.Add(Me.Label45)
        Me.gpBox.Controls.Add(Me.Label44)
        Me.gpBox.Controls.Add(Me.Label34)
        Me.gpBox.Controls.Add(Me.TxtCliente)
        Me.gpBox.Controls.Add(Me.BtnBuscarCliente)
        Me.gpBox.Controls.Add(Me.txtEstatusCliente)
        Me.gpBox.Controls.Add(Me.Label20)
        Me.gpBox.Controls.Add(Me.TxtRfcCliente)
        Me.gpBox.Controls.Add(Me.TxtNombreCliente)
        Me.gpBox.Controls.Add(Me.Label19)
        Me.gpBox.Controls.Add(Me.Label21)
        Me.gpBox.ForeColor = System.Drawing.Color.OliveDrab
        Me.gpBox.Location = New System.Drawing.Point(128, 62)
        Me.gpBox.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gpBox.Name = "gpBox"
        Me.gpBox.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gpBox.Size = New System.Drawing.Size(1117, 466)
        Me.gpBox.TabIndex = 575
        Me.gpBox.TabStop = False
        Me.CboBancos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboBancos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboBancos.FormattingEnabled = True
        Me.CboBancos.Location = New System.Drawing.Point(118, 156)
        Me.CboBancos.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CboBancos.MaxLength = 4
        Me.CboBancos.Name = "CboBancos"
        Me.CboBancos.Size = New System.Drawing.Size(172, 25)
        Me.CboBancos.TabIndex = 625
        Me.gBoxDomicilio.BackColor = System.Drawing.Color.White
        Me.gBoxDomicilio.Controls.Add(Me.btnActualizarDomicilioCliente)
        Me.gBoxDomicilio.Controls.Add(Me.Label54)
        Me.gBoxDomicilio.Controls.Add(Me.txtNumDirCli)
        Me.gBoxDomicilio.Controls.Add(Me.Label60)
        Me.gBoxDomicilio.Controls.Add(Me.txtCPCli)
        Me.gBoxDomicilio.Controls.Add(Me.Label59)
        Me.gBoxDomicilio.Controls.Add(Me.Label58)
        Me.gBoxDomicilio.Controls.Add(Me.Label57)
        Me.gBoxDomicilio.Controls.Add(Me.CboPaisCli)
        Me.gBoxDomicilio.Controls.Add(Me.CmbEstadocli)
        Me.gBoxDomicilio.Controls.Add(Me.txtCiudadCli)
        Me.gBoxDomicilio.Controls.Add(Me.Label56)
        Me.gBoxDomicilio.Controls.Add(Me.txtColoniaCli)
        Me.gBoxDomicilio.Controls.Add(Me.Label55)
        Me.gBoxDomicilio.Controls.Add(Me.txtEntreCallesCli)
        Me.gBoxDomicilio.Controls.Add(Me.txtDirCli)
        Me.gBoxDomicilio.Controls.Add(Me.Label53)
        Me.gBoxDomicilio.Controls.Add(Me.btnCancelarDomicilio)
        Me.gBoxDomicilio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gBoxDomicilio.Location = New System.Drawing.Point(551, 224)
        Me.gBoxDomicilio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gBoxDomicilio.Name = "gBoxDomicilio"
        Me.gBoxDomicilio.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gBoxDomicilio.Size = New System.Drawing.Size(539, 210)
        Me.gBoxDomicilio.TabIndex = 550
        Me.gBoxDomicilio.TabStop = False
        Me.gBoxDomicilio.Text = "Domicilio a Re Facturar :"
        Me.gBoxDomicilio.Visible = False
        Me.btnActualizarDomicilioCliente.BackColor = System.Drawing.Color.White
        Me.btnActualizarDomicilioCliente.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnActualizarDomicilioCliente.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnActualizarDomicilioCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActualizarDomicilioCliente.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActualizarDomicilioCliente.ForeColor = System.Drawing.Color.Black
        Me.btnActualizarDomicilioCliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActualizarDomicilioCliente.Location = New System.Drawing.Point(242, 10)
        Me.btnActualizarDomicilioCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnActualizarDomicilioCliente.Name = "btnActualizarDomicilioCliente"
        Me.btnActualizarDomicilioCliente.Size = New System.Drawing.Size(180, 25)
        Me.btnActualizarDomicilioCliente.TabIndex = 569
        Me.btnActualizarDomicilioCliente.Text = "Actualiza Cliente"
        Me.btnActualizarDomicilioCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnActualizarDomicilioCliente.UseVisualStyleBackColor = False
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label54.Location = New System.Drawing.Point(4, 75)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(91, 17)
        Me.Label54.TabIndex = 568
        Me.Label54.Text = "Entre Calles  :"
        Me.txtNumDirCli.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNumDirCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumDirCli.Location = New System.Drawing.Point(443, 71)
        Me.txtNumDirCli.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtNumDirCli.MaxLength = 60
        Me.txtNumDirCli.Name = "txtNumDirCli"
        Me.txtNumDirCli.Size = New System.Drawing.Size(92, 24)
        Me.txtNumDirCli.TabIndex = 567
        Me.txtNumDirCli.Visible = False
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label60.Location = New System.Drawing.Point(405, 75)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(37, 17)
        Me.Label60.TabIndex = 566
        Me.Label60.Text = "Num"
        Me.Label60.Visible = False
        Me.txtCPCli.BackColor = System.Drawing.Color.LightCyan
        Me.txtCPCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPCli.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCPCli.Location = New System.Drawing.Point(443, 101)
        Me.txtCPCli.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCPCli.MaxLength = 60
        Me.txtCPCli.Name = "txtCPCli"
        Me.txtCPCli.Size = New System.Drawing.Size(95, 24)
        Me.txtCPCli.TabIndex = 564
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label59.Location = New System.Drawing.Point(407, 106)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label59.Size = New System.Drawing.Size(32, 17)
        Me.Label59.TabIndex = 565
        Me.Label59.Text = "♦CP"
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label58.Location = New System.Drawing.Point(427, 130)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(31, 17)
        Me.Label58.TabIndex = 563
        Me.Label58.Text = "Pais"
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label57.Location = New System.Drawing.Point(249, 130)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(50, 17)
        Me.Label57.TabIndex = 562
        Me.Label57.Text = "Estado"
        Me.CboPaisCli.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboPaisCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboPaisCli.FormattingEnabled = True
        Me.CboPaisCli.Location = New System.Drawing.Point(384, 148)
        Me.CboPaisCli.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboPaisCli.Name = "CboPaisCli"
        Me.CboPaisCli.Size = New System.Drawing.Size(151, 25)
        Me.CboPaisCli.TabIndex = 561
        Me.CmbEstadocli.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbEstadocli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEstadocli.FormattingEnabled = True
        Me.CmbEstadocli.Items.AddRange(New Object() {"BAJA CALIFORNIA", "CHIHUAHUA", "COAHUILA", "D.F.", "DURANGO", "EDO DE MEXICO", "ESTADO DE MEXICO", "GUANAJUATO", "JALISCO", "NUEVO LEON", "SAN LUIS POTOSI", "SINALOA", "TEXAS", "Nuevo"})
        Me.CmbEstadocli.Location = New System.Drawing.Point(200, 148)
        Me.CmbEstadocli.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmbEstadocli.Name = "CmbEstadocli"
        Me.CmbEstadocli.Size = New System.Drawing.Size(180, 25)
        Me.CmbEstadocli.TabIndex = 560
        Me.txtCiudadCli.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCiudadCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCiudadCli.Location = New System.Drawing.Point(8, 146)
        Me.txtCiudadCli.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCiudadCli.MaxLength = 60
        Me.txtCiudadCli.Name = "txtCiudadCli"
        Me.txtCiudadCli.Size = New System.Drawing.Size(187, 24)
        Me.txtCiudadCli.TabIndex = 558
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label56.Location = New System.Drawing.Point(67, 130)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(50, 17)
        Me.Label56.TabIndex = 559
        Me.Label56.Text = "Ciudad"
        Me.txtColoniaCli.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtColoniaCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColoniaCli.Location = New System.Drawing.Point(103, 100)
        Me.txtColoniaCli.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtColoniaCli.MaxLength = 60
        Me.txtColoniaCli.Name = "txtColoniaCli"
        Me.txtColoniaCli.Size = New System.Drawing.Size(301, 24)
        Me.txtColoniaCli.TabIndex = 556
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label55.Location = New System.Drawing.Point(4, 106)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(73, 17)
        Me.Label55.TabIndex = 557
        Me.Label55.Text = "Colonia    :"
        Me.txtEntreCallesCli.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEntreCallesCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntreCallesCli.Location = New System.Drawing.Point(103, 70)
        Me.txtEntreCallesCli.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtEntreCallesCli.MaxLength = 60
        Me.txtEntreCallesCli.Name = "txtEntreCallesCli"
        Me.txtEntreCallesCli.Size = New System.Drawing.Size(301, 24)
        Me.txtEntreCallesCli.TabIndex = 554
        Me.txtDirCli.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDirCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirCli.Location = New System.Drawing.Point(103, 41)
        Me.txtDirCli.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDirCli.MaxLength = 100
        Me.txtDirCli.Name = "txtDirCli"
        Me.txtDirCli.Size = New System.Drawing.Size(432, 24)
        Me.txtDirCli.TabIndex = 552
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label53.Location = New System.Drawing.Point(4, 46)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(89, 17)
        Me.Label53.TabIndex = 553
        Me.Label53.Text = "Dirección     :"
        Me.btnCancelarDomicilio.BackColor = System.Drawing.Color.White
        Me.btnCancelarDomicilio.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnCancelarDomicilio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelarDomicilio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelarDomicilio.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelarDomicilio.ForeColor = System.Drawing.Color.Black
        Me.btnCancelarDomicilio.Location = New System.Drawing.Point(430, 10)
        Me.btnCancelarDomicilio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCancelarDomicilio.Name = "btnCancelarDomicilio"
        Me.btnCancelarDomicilio.Size = New System.Drawing.Size(105, 25)
        Me.btnCancelarDomicilio.TabIndex = 551
        Me.btnCancelarDomicilio.Text = "Ocultar>>>>"
        Me.btnCancelarDomicilio.UseVisualStyleBackColor = False
        Me.txtDescripcionServicio.BackColor = System.Drawing.Color.Azure
        Me.txtDescripcionServicio.Enabled = False
        Me.txtDescripcionServicio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcionServicio.Location = New System.Drawing.Point(109, 306)
        Me.txtDescripcionServicio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDescripcionServicio.MaxLength = 300
        Me.txtDescripcionServicio.Name = "txtDescripcionServicio"
        Me.txtDescripcionServicio.Size = New System.Drawing.Size(432, 24)
        Me.txtDescripcionServicio.TabIndex = 624
        Me.CboTasaImpArt.BackColor = System.Drawing.Color.LightCyan
        Me.CboTasaImpArt.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTasaImpArt.FormattingEnabled = True
        Me.CboTasaImpArt.Location = New System.Drawing.Point(656, 416)
        Me.CboTasaImpArt.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboTasaImpArt.MaxLength = 4
        Me.CboTasaImpArt.Name = "CboTasaImpArt"
        Me.CboTasaImpArt.Size = New System.Drawing.Size(86, 25)
        Me.CboTasaImpArt.TabIndex = 621
        Me.CboUnidadVta.BackColor = System.Drawing.Color.LightCyan
        Me.CboUnidadVta.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboUnidadVta.FormattingEnabled = True
        Me.CboUnidadVta.Location = New System.Drawing.Point(656, 330)
        Me.CboUnidadVta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboUnidadVta.MaxLength = 4
        Me.CboUnidadVta.Name = "CboUnidadVta"
        Me.CboUnidadVta.Size = New System.Drawing.Size(102, 25)
        Me.CboUnidadVta.TabIndex = 620
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label72.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label72.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label72.Location = New System.Drawing.Point(594, 418)
        Me.Label72.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label72.Size = New System.Drawing.Size(43, 17)
        Me.Label72.TabIndex = 619
        Me.Label72.Text = "♦Tasa"
        Me.CboImpuestoArt.BackColor = System.Drawing.Color.LightCyan
        Me.CboImpuestoArt.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboImpuestoArt.FormattingEnabled = True
        Me.CboImpuestoArt.Location = New System.Drawing.Point(656, 359)
        Me.CboImpuestoArt.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboImpuestoArt.MaxLength = 4
        Me.CboImpuestoArt.Name = "CboImpuestoArt"
        Me.CboImpuestoArt.Size = New System.Drawing.Size(102, 25)
        Me.CboImpuestoArt.TabIndex = 618
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label71.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label71.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label71.Location = New System.Drawing.Point(564, 363)
        Me.Label71.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label71.Size = New System.Drawing.Size(73, 17)
        Me.Label71.TabIndex = 617
        Me.Label71.Text = "♦Impuesto"
        Me.CboTipoFactorArt.BackColor = System.Drawing.Color.LightCyan
        Me.CboTipoFactorArt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoFactorArt.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoFactorArt.FormattingEnabled = True
        Me.CboTipoFactorArt.Location = New System.Drawing.Point(656, 386)
        Me.CboTipoFactorArt.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboTipoFactorArt.MaxLength = 4
        Me.CboTipoFactorArt.Name = "CboTipoFactorArt"
        Me.CboTipoFactorArt.Size = New System.Drawing.Size(102, 25)
        Me.CboTipoFactorArt.TabIndex = 612
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label16.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label16.Location = New System.Drawing.Point(552, 391)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(84, 17)
        Me.Label16.TabIndex = 614
        Me.Label16.Text = "♦Tipo Factor"
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label42.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label42.Location = New System.Drawing.Point(568, 334)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(67, 17)
        Me.Label42.TabIndex = 616
        Me.Label42.Text = "♦Unid/Vta"
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(820, 292)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(287, 17)
        Me.Label28.TabIndex = 611
        Me.Label28.Text = "Monto a Generar  :                                         "
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Controls.Add(Me.TxtSaldoActual)
        Me.Panel1.Controls.Add(Me.TxtSaldoNormal)
        Me.Panel1.Controls.Add(Me.TxtSaldoVencido)
        Me.Panel1.Controls.Add(Me.TxtSaldoPorAplicar)
        Me.Panel1.Location = New System.Drawing.Point(204, 245)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(663, 41)
        Me.Panel1.TabIndex = 610
        Me.TxtSaldoActual.BackColor = System.Drawing.Color.White
        Me.TxtSaldoActual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSaldoActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoActual.ForeColor = System.Drawing.Color.DarkKhaki
        Me.TxtSaldoActual.Location = New System.Drawing.Point(500, 7)
        Me.TxtSaldoActual.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TxtSaldoActual.Name = "TxtSaldoActual"
        Me.TxtSaldoActual.Size = New System.Drawing.Size(153, 27)
        Me.TxtSaldoActual.TabIndex = 589
        Me.TxtSaldoActual.Text = "0.00"
        Me.TxtSaldoActual.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TxtSaldoNormal.BackColor = System.Drawing.Color.White
        Me.TxtSaldoNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSaldoNormal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoNormal.ForeColor = System.Drawing.Color.Green
        Me.TxtSaldoNormal.Location = New System.Drawing.Point(12, 7)
        Me.TxtSaldoNormal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TxtSaldoNormal.Name = "TxtSaldoNormal"
        Me.TxtSaldoNormal.Size = New System.Drawing.Size(153, 27)
        Me.TxtSaldoNormal.TabIndex = 586
        Me.TxtSaldoNormal.Text = "0.00"
        Me.TxtSaldoNormal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TxtSaldoVencido.BackColor = System.Drawing.Color.White
        Me.TxtSaldoVencido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSaldoVencido.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoVencido.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtSaldoVencido.Location = New System.Drawing.Point(174, 7)
        Me.TxtSaldoVencido.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TxtSaldoVencido.Name = "TxtSaldoVencido"
        Me.TxtSaldoVencido.Size = New System.Drawing.Size(153, 27)
        Me.TxtSaldoVencido.TabIndex = 587
        Me.TxtSaldoVencido.Text = "0.00"
        Me.TxtSaldoVencido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TxtSaldoPorAplicar.BackColor = System.Drawing.Color.White
        Me.TxtSaldoPorAplicar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSaldoPorAplicar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoPorAplicar.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.TxtSaldoPorAplicar.Location = New System.Drawing.Point(339, 7)
        Me.TxtSaldoPorAplicar.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TxtSaldoPorAplicar.Name = "TxtSaldoPorAplicar"
        Me.TxtSaldoPorAplicar.Size = New System.Drawing.Size(153, 27)
        Me.TxtSaldoPorAplicar.TabIndex = 588
        Me.TxtSaldoPorAplicar.Text = "0.00"
        Me.TxtSaldoPorAplicar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(259, 224)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 18)
        Me.Label10.TabIndex = 609
        Me.Label10.Text = "Normal"
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label11.Location = New System.Drawing.Point(131, 258)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 18)
        Me.Label11.TabIndex = 605
        Me.Label11.Text = "Saldos :"
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(416, 224)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 18)
        Me.Label12.TabIndex = 606
        Me.Label12.Text = "Vencido"
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(747, 226)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(47, 18)
        Me.Label31.TabIndex = 607
        Me.Label31.Text = "Actual"
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(579, 224)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 18)
        Me.Label13.TabIndex = 608
        Me.Label13.Text = "Por Aplicar "
        Me.gbReferencia.Controls.Add(Me.Label7)
        Me.gbReferencia.Controls.Add(Me.TxtReferencia)
        Me.gbReferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbReferencia.ForeColor = System.Drawing.Color.Sienna
        Me.gbReferencia.Location = New System.Drawing.Point(12, 174)
        Me.gbReferencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbReferencia.Name = "gbReferencia"
        Me.gbReferencia.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbReferencia.Size = New System.Drawing.Size(535, 46)
        Me.gbReferencia.TabIndex = 604
        Me.gbReferencia.TabStop = False
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label7.Location = New System.Drawing.Point(8, 20)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(80, 17)
        Me.Label7.TabIndex = 604
        Me.Label7.Text = "Referencia"
        Me.TxtReferencia.AcceptsReturn = True
        Me.TxtReferencia.BackColor = System.Drawing.Color.LemonChiffon
        Me.TxtReferencia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtReferencia.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtReferencia.Enabled = False
        Me.TxtReferencia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtReferencia.ForeColor = System.Drawing.Color.Navy
        Me.TxtReferencia.Location = New System.Drawing.Point(107, 16)
        Me.TxtReferencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtReferencia.MaxLength = 50
        Me.TxtReferencia.Name = "TxtReferencia"
        Me.TxtReferencia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtReferencia.Size = New System.Drawing.Size(283, 24)
        Me.TxtReferencia.TabIndex = 603
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label73.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label73.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label73.Location = New System.Drawing.Point(547, 302)
        Me.Label73.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label73.Size = New System.Drawing.Size(96, 17)
        Me.Label73.TabIndex = 602
        Me.Label73.Text = "♦CveProdServ"
        Me.txtCveProdServ.BackColor = System.Drawing.Color.LightCyan
        Me.txtCveProdServ.Enabled = False
        Me.txtCveProdServ.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCveProdServ.Location = New System.Drawing.Point(656, 299)
        Me.txtCveProdServ.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCveProdServ.Name = "txtCveProdServ"
        Me.txtCveProdServ.Size = New System.Drawing.Size(105, 24)
        Me.txtCveProdServ.TabIndex = 601
        Me.txtCveProdServ.TabStop = False
        Me.txtCveProdServ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtImpIva.BackColor = System.Drawing.Color.White
        Me.TxtImpIva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtImpIva.Enabled = False
        Me.TxtImpIva.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TxtImpIva.Location = New System.Drawing.Point(917, 357)
        Me.TxtImpIva.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtImpIva.Name = "TxtImpIva"
        Me.TxtImpIva.Size = New System.Drawing.Size(192, 32)
        Me.TxtImpIva.TabIndex = 573
        Me.TxtImpIva.TabStop = False
        Me.TxtImpIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.cboUsoCfdi)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.DpFecha)
        Me.GroupBox1.Controls.Add(Me.CboMoneda)
        Me.GroupBox1.Controls.Add(Me.txtTipoCambio)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.cboSucursal)
        Me.GroupBox1.Controls.Add(Me.CboFormaPago)
        Me.GroupBox1.Controls.Add(Me.CboMetodoPago)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.CboVendedor)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Location = New System.Drawing.Point(551, 11)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(560, 210)
        Me.GroupBox1.TabIndex = 570
        Me.GroupBox1.TabStop = False
        Me.cboUsoCfdi.BackColor = System.Drawing.Color.LightCyan
        Me.cboUsoCfdi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUsoCfdi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboUsoCfdi.FormattingEnabled = True
        Me.cboUsoCfdi.Location = New System.Drawing.Point(105, 50)
        Me.cboUsoCfdi.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboUsoCfdi.MaxLength = 4
        Me.cboUsoCfdi.Name = "cboUsoCfdi"
        Me.cboUsoCfdi.Size = New System.Drawing.Size(396, 25)
        Me.cboUsoCfdi.TabIndex = 554
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label37.Location = New System.Drawing.Point(5, 50)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(76, 17)
        Me.Label37.TabIndex = 553
        Me.Label37.Text = "♦Uso CFDI "
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label27.Location = New System.Drawing.Point(39, 5)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(67, 17)
        Me.Label27.TabIndex = 534
        Me.Label27.Text = "Sucursal  "
        Me.DpFecha.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFecha.Location = New System.Drawing.Point(333, 18)
        Me.DpFecha.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DpFecha.Name = "DpFecha"
        Me.DpFecha.Size = New System.Drawing.Size(159, 24)
        Me.DpFecha.TabIndex = 15
        Me.CboMoneda.BackColor = System.Drawing.Color.LightCyan
        Me.CboMoneda.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMoneda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboMoneda.FormattingEnabled = True
        Me.CboMoneda.Location = New System.Drawing.Point(105, 78)
        Me.CboMoneda.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboMoneda.MaxLength = 4
        Me.CboMoneda.Name = "CboMoneda"
        Me.CboMoneda.Size = New System.Drawing.Size(240, 25)
        Me.CboMoneda.TabIndex = 12
        Me.txtTipoCambio.BackColor = System.Drawing.Color.White
        Me.txtTipoCambio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoCambio.Location = New System.Drawing.Point(416, 80)
        Me.txtTipoCambio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTipoCambio.Name = "txtTipoCambio"
        Me.txtTipoCambio.Size = New System.Drawing.Size(79, 24)
        Me.txtTipoCambio.TabIndex = 13
        Me.txtTipoCambio.TabStop = False
        Me.txtTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label9.Location = New System.Drawing.Point(259, 20)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(48, 17)
        Me.Label9.TabIndex = 103
        Me.Label9.Text = "Fecha "
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label29.Location = New System.Drawing.Point(7, 80)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(67, 17)
        Me.Label29.TabIndex = 536
        Me.Label29.Text = "♦Moneda "
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label30.Location = New System.Drawing.Point(345, 82)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(60, 17)
        Me.Label30.TabIndex = 537
        Me.Label30.Text = "Tipo C  :"
        Me.cboSucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSucursal.FormattingEnabled = True
        Me.cboSucursal.Location = New System.Drawing.Point(5, 21)
        Me.cboSucursal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboSucursal.MaxLength = 4
        Me.cboSucursal.Name = "cboSucursal"
        Me.cboSucursal.Size = New System.Drawing.Size(172, 25)
        Me.cboSucursal.TabIndex = 10
        Me.CboFormaPago.BackColor = System.Drawing.Color.LightCyan
        Me.CboFormaPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboFormaPago.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboFormaPago.FormattingEnabled = True
        Me.CboFormaPago.Location = New System.Drawing.Point(107, 108)
        Me.CboFormaPago.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboFormaPago.Name = "CboFormaPago"
        Me.CboFormaPago.Size = New System.Drawing.Size(279, 25)
        Me.CboFormaPago.TabIndex = 6
        Me.CboMetodoPago.BackColor = System.Drawing.Color.LightCyan
        Me.CboMetodoPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMetodoPago.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboMetodoPago.FormattingEnabled = True
        Me.CboMetodoPago.Location = New System.Drawing.Point(107, 133)
        Me.CboMetodoPago.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboMetodoPago.MaxLength = 4
        Me.CboMetodoPago.Name = "CboMetodoPago"
        Me.CboMetodoPago.Size = New System.Drawing.Size(279, 25)
        Me.CboMetodoPago.TabIndex = 5
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label26.Location = New System.Drawing.Point(4, 137)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(96, 17)
        Me.Label26.TabIndex = 493
        Me.Label26.Text = "♦Metodo Pago"
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label33.Location = New System.Drawing.Point(3, 114)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(93, 17)
        Me.Label33.TabIndex = 471
        Me.Label33.Text = "♦Forma  Pago"
        Me.CboVendedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboVendedor.FormattingEnabled = True
        Me.CboVendedor.Location = New System.Drawing.Point(105, 164)
        Me.CboVendedor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboVendedor.MaxLength = 4
        Me.CboVendedor.Name = "CboVendedor"
        Me.CboVendedor.Size = New System.Drawing.Size(432, 25)
        Me.CboVendedor.TabIndex = 9
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label39.Location = New System.Drawing.Point(9, 167)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(67, 17)
        Me.Label39.TabIndex = 546
        Me.Label39.Text = "Vendedor"
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label36.Location = New System.Drawing.Point(8, 346)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(68, 17)
        Me.Label36.TabIndex = 539
        Me.Label36.Text = "Concepto"
        Me.txtObservaciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtObservaciones.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservaciones.Location = New System.Drawing.Point(109, 418)
        Me.txtObservaciones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtObservaciones.MaxLength = 300
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(432, 24)
        Me.txtObservaciones.TabIndex = 552
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label61.Location = New System.Drawing.Point(7, 422)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label61.Size = New System.Drawing.Size(97, 17)
        Me.Label61.TabIndex = 551
        Me.Label61.Text = "Observaciones"
        Me.txtTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotal.Enabled = False
        Me.txtTotal.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(917, 391)
        Me.txtTotal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(192, 36)
        Me.txtTotal.TabIndex = 574
        Me.txtTotal.TabStop = False
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtImporte.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtImporte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImporte.Enabled = False
        Me.txtImporte.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txtImporte.Location = New System.Drawing.Point(917, 322)
        Me.txtImporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(192, 32)
        Me.txtImporte.TabIndex = 572
        Me.txtImporte.TabStop = False
        Me.txtImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cboTipoRelacionCFDI.BackColor = System.Drawing.Color.LightCyan
        Me.cboTipoRelacionCFDI.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoRelacionCFDI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboTipoRelacionCFDI.FormattingEnabled = True
        Me.cboTipoRelacionCFDI.Location = New System.Drawing.Point(115, 84)
        Me.cboTipoRelacionCFDI.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboTipoRelacionCFDI.Name = "cboTipoRelacionCFDI"
        Me.cboTipoRelacionCFDI.Size = New System.Drawing.Size(427, 25)
        Me.cboTipoRelacionCFDI.TabIndex = 560
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label76.Location = New System.Drawing.Point(8, 87)
        Me.Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label76.Size = New System.Drawing.Size(95, 17)
        Me.Label76.TabIndex = 561
        Me.Label76.Text = "♦Tipo Relacion"
        Me.BtnDomicilioF.BackColor = System.Drawing.Color.LightGray
        Me.BtnDomicilioF.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnDomicilioF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnDomicilioF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDomicilioF.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDomicilioF.ForeColor = System.Drawing.Color.Black
        Me.BtnDomicilioF.Location = New System.Drawing.Point(420, 20)
        Me.BtnDomicilioF.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnDomicilioF.Name = "BtnDomicilioF"
        Me.BtnDomicilioF.Size = New System.Drawing.Size(124, 25)
        Me.BtnDomicilioF.TabIndex = 549
        Me.BtnDomicilioF.Text = "Domicilio..."
        Me.BtnDomicilioF.UseVisualStyleBackColor = False
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label1.Location = New System.Drawing.Point(226, 112)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(261, 17)
        Me.Label1.TabIndex = 571
        Me.Label1.Text = "____________UUID____________"
        Me.Label1.Visible = False
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label3.Location = New System.Drawing.Point(7, 107)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(164, 17)
        Me.Label3.TabIndex = 569
        Me.Label3.Text = "______Cheque _____"
        Me.Label3.Visible = False
        Me.TxtConcepto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtConcepto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtConcepto.Location = New System.Drawing.Point(109, 338)
        Me.TxtConcepto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtConcepto.MaxLength = 100
        Me.TxtConcepto.Multiline = True
        Me.TxtConcepto.Name = "TxtConcepto"
        Me.TxtConcepto.Size = New System.Drawing.Size(432, 66)
        Me.TxtConcepto.TabIndex = 4
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label45.Location = New System.Drawing.Point(825, 331)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(71, 17)
        Me.Label45.TabIndex = 99
        Me.Label45.Text = "$ Subtotal"
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label44.Location = New System.Drawing.Point(825, 366)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(39, 17)
        Me.Label44.TabIndex = 101
        Me.Label44.Text = "$ Iva"
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label34.Location = New System.Drawing.Point(825, 404)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(50, 17)
        Me.Label34.TabIndex = 105
        Me.Label34.Text = "$ Total"
        Me.TxtCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCliente.Location = New System.Drawing.Point(114, 20)
        Me.TxtCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtCliente.MaxLength = 6
        Me.TxtCliente.Name = "TxtCliente"
        Me.TxtCliente.Size = New System.Drawing.Size(72, 24)
        Me.TxtCliente.TabIndex = 0
        Me.TxtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.BtnBuscarCliente.BackColor = System.Drawing.Color.White
        Me.BtnBuscarCliente.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnBuscarCliente.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnBuscarCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBuscarCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBuscarCliente.ForeColor = System.Drawing.Color.Black
        Me.BtnBuscarCliente.Location = New System.Drawing.Point(190, 18)
        Me.BtnBuscarCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnBuscarCliente.Name = "BtnBuscarCliente"
        Me.BtnBuscarCliente.Size = New System.Drawing.Size(34, 28)
        Me.BtnBuscarCliente.TabIndex = 1
        Me.BtnBuscarCliente.Text = " Articulo (Enter)"
        Me.BtnBuscarCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBuscarCliente.UseVisualStyleBackColor = False
        Me.txtEstatusCliente.BackColor = System.Drawing.Color.White
        Me.txtEstatusCliente.Enabled = False
        Me.txtEstatusCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstatusCliente.Location = New System.Drawing.Point(413, 20)
        Me.txtEstatusCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtEstatusCliente.Name = "txtEstatusCliente"
        Me.txtEstatusCliente.ReadOnly = True
        Me.txtEstatusCliente.Size = New System.Drawing.Size(132, 24)
        Me.txtEstatusCliente.TabIndex = 2
        Me.txtEstatusCliente.TabStop = False
        Me.txtEstatusCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtEstatusCliente.Visible = False
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label20.Location = New System.Drawing.Point(12, 58)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(61, 17)
        Me.Label20.TabIndex = 479
        Me.Label20.Text = "Nombre "
        Me.TxtRfcCliente.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.TxtRfcCliente.Enabled = False
        Me.TxtRfcCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRfcCliente.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtRfcCliente.Location = New System.Drawing.Point(288, 20)
        Me.TxtRfcCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtRfcCliente.Name = "TxtRfcCliente"
        Me.TxtRfcCliente.ReadOnly = True
        Me.TxtRfcCliente.Size = New System.Drawing.Size(132, 24)
        Me.TxtRfcCliente.TabIndex = 109
        Me.TxtRfcCliente.TabStop = False
        Me.TxtRfcCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtNombreCliente.BackColor = System.Drawing.Color.White
        Me.TxtNombreCliente.Enabled = False
        Me.TxtNombreCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreCliente.Location = New System.Drawing.Point(114, 53)
        Me.TxtNombreCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtNombreCliente.Name = "TxtNombreCliente"
        Me.TxtNombreCliente.ReadOnly = True
        Me.TxtNombreCliente.Size = New System.Drawing.Size(432, 24)
        Me.TxtNombreCliente.TabIndex = 3
        Me.TxtNombreCliente.TabStop = False
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label19.Location = New System.Drawing.Point(13, 25)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(52, 17)
        Me.Label19.TabIndex = 478
        Me.Label19.Text = "Cliente "
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label21.Location = New System.Drawing.Point(227, 26)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(49, 17)
        Me.Label21.TabIndex = 480
        Me.Label21.Text = "♦RFC :"
        Me.lblTipoDocto.AutoSize = True
        Me.lblTipoDocto.BackColor = System.Drawing.Color.OldLace
        Me.lblTipoDocto.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTipoDocto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTipoDocto.Font = New System.Drawing.Font("Tahoma", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.lblTipoDocto.ForeColor = System.Drawing.Color.OliveDrab
        Me.lblTipoDocto.Location = New System.Drawing.Point(812, 34)
        Me.lblTipoDocto.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTipoDocto.Name = "lblTipoDocto"
        Me.lblTipoDocto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTipoDocto.Size = New System.Drawing.Size(172, 24)
        Me.lblTipoDocto.TabIndex = 530
        Me.lblTipoDocto.Text = "CHQ_DEVUELTO"
        Me.txtMovimiento.BackColor = System.Drawing.Color.White
        Me.txtMovimiento.Enabled = False
        Me.txtMovimiento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMovimiento.Location = New System.Drawing.Point(1022, 478)
        Me.txtMovimiento.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtMovimiento.Name = "txtMovimiento"
        Me.txtMovimiento.ReadOnly = True
        Me.txtMovimiento.Size = New System.Drawing.Size(156, 24)
        Me.txtMovimiento.TabIndex = 529
        Me.txtMovimiento.TabStop = False
        Me.txtMovimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMovimiento.Visible = False
        Me.txtSerie.BackColor = System.Drawing.Color.OldLace
        Me.txtSerie.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSerie.Enabled = False
        Me.txtSerie.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txtSerie.ForeColor = System.Drawing.Color.OliveDrab
        Me.txtSerie.Location = New System.Drawing.Point(1011, 34)
        Me.txtSerie.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.ReadOnly = True
        Me.txtSerie.Size = New System.Drawing.Size(59, 25)
        Me.txtSerie.TabIndex = 533
        Me.txtSerie.TabStop = False
        Me.txtSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtFolio.BackColor = System.Drawing.Color.OldLace
        Me.txtFolio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFolio.Enabled = False
        Me.txtFolio.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txtFolio.ForeColor = System.Drawing.Color.OliveDrab
        Me.txtFolio.Location = New System.Drawing.Point(1091, 34)
        Me.txtFolio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFolio.Name = "txtFolio"
        Me.txtFolio.ReadOnly = True
        Me.txtFolio.Size = New System.Drawing.Size(125, 25)
        Me.txtFolio.TabIndex = 531
        Me.txtFolio.TabStop = False
        Me.txtFolio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Controls.Add(Me.FrameAcciones)
        Me.Controls.Add(Me.SSTab)
        DataGridViewCellStyle1_1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1_1.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle1_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2_1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2_1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2_1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2_1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2_1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2_1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col_SAT_Estado.HeaderText = "Estado SAT"
        Me.Col_SAT_Estado.MinimumWidth = 8
        Me.Col_SAT_Estado.Name = "Col_SAT_Estado"
        Me.Col_SAT_Estado.Width = 150
        Me.ColTipoCanc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoCanc.HeaderText = "Es Cancelable"
        Me.ColTipoCanc.MinimumWidth = 8
        Me.ColTipoCanc.Name = "ColTipoCanc"
        Me.ColTipoCanc.Width = 117
        Me.ColcMotivoCANC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColcMotivoCANC.HeaderText = "cMotivoCANC"
        Me.ColcMotivoCANC.MinimumWidth = 8
        Me.ColcMotivoCANC.Name = "ColcMotivoCANC"
        Me.ColcMotivoCANC.Visible = False
        Me.ColMotivoCANC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMotivoCANC.HeaderText = "MotivoCANC"
        Me.ColMotivoCANC.MinimumWidth = 8
        Me.ColMotivoCANC.Name = "ColMotivoCANC"
        Me.ColMotivoCANC.Visible = False
        Me.ColUUID_RelCANC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColUUID_RelCANC.HeaderText = "UUID_RelCANC"
        Me.ColUUID_RelCANC.MinimumWidth = 8
        Me.ColUUID_RelCANC.Name = "ColUUID_RelCANC"
        Me.ColUUID_RelCANC.Width = 136
        DataGridViewCellStyle4_1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4_1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4_1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4_1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4_1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4_1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewCellStyle5_1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5_1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5_1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5_1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5_1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5_1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5_1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewCellStyle3_1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3_1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3_1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3_1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3_1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3_1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FrameVenta.Controls.Add(Me.txtRegimenFiscal)
        Me.FrameVenta.Controls.Add(Me.txtc_RegimenFiscal)
        Me.FrameVenta.Controls.Add(Me.Label63)
        Me.FrameVenta.Controls.Add(Me.tabE)
        Me.txtRegimenFiscal.BackColor = System.Drawing.Color.LightCyan
        Me.txtRegimenFiscal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRegimenFiscal.Enabled = False
        Me.txtRegimenFiscal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtRegimenFiscal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRegimenFiscal.Location = New System.Drawing.Point(725, 12)
        Me.txtRegimenFiscal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRegimenFiscal.MaxLength = 60
        Me.txtRegimenFiscal.Name = "txtRegimenFiscal"
        Me.txtRegimenFiscal.Size = New System.Drawing.Size(504, 19)
        Me.txtRegimenFiscal.TabIndex = 574
        Me.txtc_RegimenFiscal.BackColor = System.Drawing.Color.LightCyan
        Me.txtc_RegimenFiscal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtc_RegimenFiscal.Enabled = False
        Me.txtc_RegimenFiscal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtc_RegimenFiscal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtc_RegimenFiscal.Location = New System.Drawing.Point(659, 12)
        Me.txtc_RegimenFiscal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtc_RegimenFiscal.MaxLength = 60
        Me.txtc_RegimenFiscal.Name = "txtc_RegimenFiscal"
        Me.txtc_RegimenFiscal.Size = New System.Drawing.Size(67, 19)
        Me.txtc_RegimenFiscal.TabIndex = 573
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label63.Location = New System.Drawing.Point(549, 12)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label63.Size = New System.Drawing.Size(107, 17)
        Me.Label63.TabIndex = 569
        Me.Label63.Text = "♦Regimen Fiscal "
        Me.tabE.Controls.Add(Me.Tab1)
        Me.tabE.Controls.Add(Me.Tab2)
        Me.tabE.Location = New System.Drawing.Point(546, 43)
        Me.tabE.Margin = New System.Windows.Forms.Padding(4)
        Me.tabE.Name = "tabE"
        Me.tabE.SelectedIndex = 0
        Me.tabE.Size = New System.Drawing.Size(688, 194)
        Me.tabE.TabIndex = 563
        Me.Tab1.Controls.Add(Me.Label40)
        Me.Tab1.Location = New System.Drawing.Point(4, 26)
        Me.Tab1.Margin = New System.Windows.Forms.Padding(4)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Windows.Forms.Padding(4)
        Me.Tab1.Size = New System.Drawing.Size(680, 164)
        Me.Tab1.TabIndex = 0
        Me.Tab1.Text = "General"
        Me.Tab1.UseVisualStyleBackColor = True
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Green
        Me.Label40.Location = New System.Drawing.Point(379, 110)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(120, 17)
        Me.Label40.TabIndex = 487
        Me.Label40.Text = "Saldo Disponible"
        Me.Tab2.Controls.Add(Me.listCfdiRelacionados)
        Me.Tab2.Controls.Add(Me.btnAdd)
        Me.Tab2.Controls.Add(Me.btnDel)
        Me.Tab2.Location = New System.Drawing.Point(4, 26)
        Me.Tab2.Margin = New System.Windows.Forms.Padding(4)
        Me.Tab2.Name = "Tab2"
        Me.Tab2.Padding = New System.Windows.Forms.Padding(4)
        Me.Tab2.Size = New System.Drawing.Size(680, 164)
        Me.Tab2.TabIndex = 1
        Me.Tab2.Text = "CFDI Relacionados"
        Me.Tab2.UseVisualStyleBackColor = True
        Me.listCfdiRelacionados.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.listCfdiRelacionados.ForeColor = System.Drawing.Color.RoyalBlue
        Me.listCfdiRelacionados.FormattingEnabled = True
        Me.listCfdiRelacionados.ItemHeight = 17
        Me.listCfdiRelacionados.Location = New System.Drawing.Point(8, 50)
        Me.listCfdiRelacionados.Margin = New System.Windows.Forms.Padding(4)
        Me.listCfdiRelacionados.Name = "listCfdiRelacionados"
        Me.listCfdiRelacionados.Size = New System.Drawing.Size(383, 104)
        Me.listCfdiRelacionados.TabIndex = 562
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me.btnAdd.ForeColor = System.Drawing.Color.Blue
        Me.btnAdd.Location = New System.Drawing.Point(400, 50)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(99, 34)
        Me.btnAdd.TabIndex = 557
        Me.btnAdd.Text = "+ Agregar"
        Me.btnAdd.UseVisualStyleBackColor = True
        Me.btnDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDel.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me.btnDel.ForeColor = System.Drawing.Color.Red
        Me.btnDel.Location = New System.Drawing.Point(400, 102)
        Me.btnDel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(99, 30)
        Me.btnDel.TabIndex = 558
        Me.btnDel.Text = "- Eliminar"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'ColVersionCFDI
        '
        Me.ColVersionCFDI.Name = "ColVersionCFDI"
        '
        'Panel2
        '
        Me.Panel2.Name = "Panel2"
        '
        'Panel3
        '
        Me.Panel3.Name = "Panel3"
        '
        'CboCuentas
        '
        Me.CboCuentas.Name = "CboCuentas"
        '
        'txtNoCtaPago
        '
        Me.txtNoCtaPago.Name = "txtNoCtaPago"
        '
        'txtRfcBanco
        '
        Me.txtRfcBanco.Name = "txtRfcBanco"
        '
        'ColVerCFDI
        '
        Me.ColVerCFDI.Name = "ColVerCFDI"
        '
        'a
        '
        Me.a.Name = "a"
        Me.FrameVenta.Controls.Add(Me.txtPorcDescuento)
        Me.FrameVenta.Controls.Add(Me.Panel2)
        Me.FrameVenta.Controls.Add(Me.Panel3)
        Me.FrameVenta.Controls.Add(Me.CboCuentas)
        Me.FrameVenta.Controls.Add(Me.txtNoCtaPago)
        Me.FrameVenta.Controls.Add(Me.txtRfcBanco)
        Me.FrameVenta.Controls.Add(Me.Label17)
        Me.FrameVenta.Controls.Add(Me.Label22)
        Me.FrameVenta.Controls.Add(Me.a)
        Me.txtPorcDescuento.Location = New System.Drawing.Point(8, 534)
        Me.Panel2.Location = New System.Drawing.Point(114, 534)
        Me.Panel3.Location = New System.Drawing.Point(220, 534)
        Me.CboCuentas.Location = New System.Drawing.Point(326, 534)
        Me.txtNoCtaPago.Location = New System.Drawing.Point(432, 534)
        Me.txtRfcBanco.Location = New System.Drawing.Point(538, 534)
        Me.Label17.Location = New System.Drawing.Point(644, 534)
        Me.Label22.Location = New System.Drawing.Point(750, 534)
        Me.a.Location = New System.Drawing.Point(856, 534)
        Me.ColVersionCFDI.HeaderText = "VersionCFDI"
        Me.Panel2.Size = New System.Drawing.Size(200, 40)
        Me.Panel3.Size = New System.Drawing.Size(200, 40)
        Me.CboCuentas.Size = New System.Drawing.Size(150, 24)
        Me.txtNoCtaPago.Size = New System.Drawing.Size(100, 22)
        Me.txtRfcBanco.Size = New System.Drawing.Size(100, 22)
        Me.ColVerCFDI.HeaderText = "Versión CFDI"
        Me.a.Size = New System.Drawing.Size(150, 24)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1357, 654)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmAnticipos"
        Me.Text = "Anticipos"
        Me.FrameAcciones.ResumeLayout(False)
        Me.SSTab.ResumeLayout(False)
        Me.TabConsulta.ResumeLayout(False)
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        CType(Me.imgQR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCaptura.ResumeLayout(False)
        Me.FrameVenta.ResumeLayout(False)
        Me.FrameVenta.PerformLayout()
        Me.gpBox.ResumeLayout(False)
        Me.gpBox.PerformLayout()
        Me.gBoxDomicilio.ResumeLayout(False)
        Me.gBoxDomicilio.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.gbReferencia.ResumeLayout(False)
        Me.gbReferencia.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
