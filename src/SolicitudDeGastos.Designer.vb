Partial Class SolicitudDeGastos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SolicitudDeGastos))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FrameOpciones = New System.Windows.Forms.GroupBox()
        Me.cmdRegSinFiltro = New System.Windows.Forms.Button()
        Me.BtnVerificarGasto = New System.Windows.Forms.Button()
        Me.CmdActualizar = New System.Windows.Forms.Button()
        Me.CmdConsultar = New System.Windows.Forms.Button()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.CmdEliminar = New System.Windows.Forms.Button()
        Me.CmdNuevo = New System.Windows.Forms.Button()
        Me.CmdModificar = New System.Windows.Forms.Button()
        Me.TabSolicitud = New System.Windows.Forms.TabPage()
        Me.Fra_Pedidos = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtTcambio = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CmbSolicitaGasto = New System.Windows.Forms.ComboBox()
        Me.CmbClabeDestino = New System.Windows.Forms.ComboBox()
        Me.btnBuscaSolicita = New System.Windows.Forms.Button()
        Me.txtTitularDestino = New System.Windows.Forms.TextBox()
        Me.txtBancoDestino = New System.Windows.Forms.TextBox()
        Me.lblClabeDestino = New System.Windows.Forms.Label()
        Me.lblTitularDestino = New System.Windows.Forms.Label()
        Me.lblBancoDestino = New System.Windows.Forms.Label()
        Me.lblAdvClabe = New System.Windows.Forms.Label()
        Me.lblFechaSalida = New System.Windows.Forms.Label()
        Me.DpFechaSalida = New System.Windows.Forms.DateTimePicker()
        Me.lblFechaRetorno = New System.Windows.Forms.Label()
        Me.DpFechaRetorno = New System.Windows.Forms.DateTimePicker()
        Me.lblPalabrasComentario = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtComentarios = New System.Windows.Forms.TextBox()
        Me.txtMonto = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.CmbMoneda = New System.Windows.Forms.ComboBox()
        Me.TxtConcepto = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.DpFecha = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CmbTpoGastoSol = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbSucursal = New System.Windows.Forms.ComboBox()
        Me.CmbEmpresa = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TabIndice = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Col_Empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TpoGasto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Solicitante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Concepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Poliza_PSG = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Col_Poliza_CPSG = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Col_Poliza_CMG = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Col_Poliza_CCMG = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Col_Comentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Estatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_FechaLimite = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Monto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Moneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Fum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Id_Usuario_Fum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_IdSolicitante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ClabeDestino = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TitularDestino = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Pagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.btnReembolso = New System.Windows.Forms.Button()
        Me.btnProrroga = New System.Windows.Forms.Button()
        Me.chkreembolso = New System.Windows.Forms.CheckBox()
        Me.btnAprobar = New System.Windows.Forms.Button()
        Me.btnAutorizaFinanzas = New System.Windows.Forms.Button()
        Me.btnRegistraPago = New System.Windows.Forms.Button()
        Me.btnBuscaSolicitante = New System.Windows.Forms.Button()
        Me.lblNumSol = New System.Windows.Forms.Label()
        Me.txtBuscaSolicitud = New System.Windows.Forms.TextBox()
        Me.chkPendientePago = New System.Windows.Forms.CheckBox()
        Me.chkDepositoSinLigar = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CmbTpoGastoConsulta = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CmbSolicitanteConsulta = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.CmdReporte = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboSucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.CboEstatusConsulta = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabComprobacion = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dgvComprobante = New System.Windows.Forms.DataGridView()
        Me.Col_Solicitud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Renglon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_FechaComp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TipoGasto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_EstatusComp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Iva8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Iva16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_subtotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_EsXML = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_XML = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtIVA8 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.BtnModificarGasto = New System.Windows.Forms.Button()
        Me.RdoGtsOperacion = New System.Windows.Forms.RadioButton()
        Me.RdoGtsUsuario = New System.Windows.Forms.RadioButton()
        Me.dtComprobacion = New System.Windows.Forms.DateTimePicker()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtfaltaxComprobar = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtTotalAComp = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtIVA16 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ChkDepositoBancario = New System.Windows.Forms.CheckBox()
        Me.BtnBuscarEnBanco = New System.Windows.Forms.Button()
        Me.BtnEliminarRegistro = New System.Windows.Forms.Button()
        Me.lblConcepto = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSubtotalACompo = New System.Windows.Forms.TextBox()
        Me.txtComprobante = New System.Windows.Forms.TextBox()
        Me.CmbTipoGasto = New System.Windows.Forms.ComboBox()
        Me.BtnRegistroComporbacion = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BtnImportarXML = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtCompSolicitud = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtCompMonto = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.dtCompFecha = New System.Windows.Forms.DateTimePicker()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCompEmpresa = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCompSucursal = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCompConcepto = New System.Windows.Forms.TextBox()
        Me.txtCompMoneda = New System.Windows.Forms.TextBox()
        Me.txtCompSolicita = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabVerificarGasto = New System.Windows.Forms.TabPage()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.dgvVerificacion = New System.Windows.Forms.DataGridView()
        Me.Col_Renglon_VRF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Fecha_VRF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TipoGasto_VRF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Estatus_VRF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_IVA8_VRF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_IVA16_VRF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Subtotal_VRF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Total_VRF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_EsXML_VRF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_XML_VRF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.grpEmisor = New System.Windows.Forms.GroupBox()
        Me.txtDescuento_VRF = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtFacturaPara = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtVFecha = New System.Windows.Forms.TextBox()
        Me.txtvTotal = New System.Windows.Forms.TextBox()
        Me.txtVSubtotal = New System.Windows.Forms.TextBox()
        Me.txtVfolio = New System.Windows.Forms.TextBox()
        Me.lblFolio = New System.Windows.Forms.Label()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.lblSubTotal = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblVENombre = New System.Windows.Forms.Label()
        Me.txtVERFC = New System.Windows.Forms.TextBox()
        Me.txtVENombre = New System.Windows.Forms.TextBox()
        Me.lblNomEmisor = New System.Windows.Forms.Label()
        Me.lblRFCEmisor = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.dgvConceptos = New System.Windows.Forms.DataGridView()
        Me.ColDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColValUnitario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTotalImpuestos = New System.Windows.Forms.Label()
        Me.dgvImpuestos = New System.Windows.Forms.DataGridView()
        Me.Col_Descripcion_Imp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Cuota_imp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Importe_imp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.txtEstatusSolicitud_VRF = New System.Windows.Forms.TextBox()
        Me.txtDiferencia = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.dtFecha_VRF = New System.Windows.Forms.DateTimePicker()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtComprobado_VRF = New System.Windows.Forms.TextBox()
        Me.btnAprobarTodo = New System.Windows.Forms.Button()
        Me.btnVerFacturaPDF = New System.Windows.Forms.Button()
        Me.txtSolicitud_VRF = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.btnCambiarEstatus = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.btnVerRegistro = New System.Windows.Forms.Button()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtAprobado_VRF = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtSolicitado_VRF = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txt_Concepto_VRF = New System.Windows.Forms.TextBox()
        Me.txtSolicita_VRF = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.OpenXML = New System.Windows.Forms.OpenFileDialog()
        Me.Reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Me.FrameOpciones.SuspendLayout()
        Me.TabSolicitud.SuspendLayout()
        Me.Fra_Pedidos.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabIndice.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameConsultas.SuspendLayout()
        Me.SSTab.SuspendLayout()
        Me.TabComprobacion.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgvComprobante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabVerificarGasto.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.dgvVerificacion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.grpEmisor.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.dgvConceptos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvImpuestos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameOpciones
        '
        Me.FrameOpciones.Controls.Add(Me.cmdRegSinFiltro)
        Me.FrameOpciones.Controls.Add(Me.BtnVerificarGasto)
        Me.FrameOpciones.Controls.Add(Me.CmdActualizar)
        Me.FrameOpciones.Controls.Add(Me.CmdConsultar)
        Me.FrameOpciones.Controls.Add(Me.CmdCancela)
        Me.FrameOpciones.Controls.Add(Me.CmdAceptar)
        Me.FrameOpciones.Controls.Add(Me.CmdSalir)
        Me.FrameOpciones.Controls.Add(Me.CmdEliminar)
        Me.FrameOpciones.Controls.Add(Me.CmdNuevo)
        Me.FrameOpciones.Controls.Add(Me.CmdModificar)
        Me.FrameOpciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameOpciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOpciones.Location = New System.Drawing.Point(0, 537)
        Me.FrameOpciones.Name = "FrameOpciones"
        Me.FrameOpciones.Size = New System.Drawing.Size(1028, 72)
        Me.FrameOpciones.TabIndex = 39
        Me.FrameOpciones.TabStop = False
        '
        'cmdRegSinFiltro
        '
        Me.cmdRegSinFiltro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdRegSinFiltro.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdRegSinFiltro.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdRegSinFiltro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRegSinFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRegSinFiltro.ForeColor = System.Drawing.Color.Black
        Me.cmdRegSinFiltro.Image = CType(resources.GetObject("cmdRegSinFiltro.Image"), System.Drawing.Image)
        Me.cmdRegSinFiltro.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRegSinFiltro.Location = New System.Drawing.Point(492, 11)
        Me.cmdRegSinFiltro.Name = "cmdRegSinFiltro"
        Me.cmdRegSinFiltro.Size = New System.Drawing.Size(120, 57)
        Me.cmdRegSinFiltro.TabIndex = 25
        Me.cmdRegSinFiltro.Text = "Autorizar Solicitud"
        Me.cmdRegSinFiltro.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRegSinFiltro.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRegSinFiltro.UseVisualStyleBackColor = False
        Me.cmdRegSinFiltro.Visible = False
        '
        'BtnVerificarGasto
        '
        Me.BtnVerificarGasto.BackColor = System.Drawing.Color.White
        Me.BtnVerificarGasto.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnVerificarGasto.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnVerificarGasto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnVerificarGasto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnVerificarGasto.Image = CType(resources.GetObject("BtnVerificarGasto.Image"), System.Drawing.Image)
        Me.BtnVerificarGasto.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnVerificarGasto.Location = New System.Drawing.Point(389, 9)
        Me.BtnVerificarGasto.Name = "BtnVerificarGasto"
        Me.BtnVerificarGasto.Size = New System.Drawing.Size(97, 57)
        Me.BtnVerificarGasto.TabIndex = 24
        Me.BtnVerificarGasto.Text = "Verificar"
        Me.BtnVerificarGasto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnVerificarGasto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnVerificarGasto.UseVisualStyleBackColor = False
        '
        'CmdActualizar
        '
        Me.CmdActualizar.BackColor = System.Drawing.Color.White
        Me.CmdActualizar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdActualizar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdActualizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdActualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdActualizar.Image = CType(resources.GetObject("CmdActualizar.Image"), System.Drawing.Image)
        Me.CmdActualizar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdActualizar.Location = New System.Drawing.Point(286, 9)
        Me.CmdActualizar.Name = "CmdActualizar"
        Me.CmdActualizar.Size = New System.Drawing.Size(97, 57)
        Me.CmdActualizar.TabIndex = 23
        Me.CmdActualizar.Text = "Com&probar"
        Me.CmdActualizar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdActualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdActualizar.UseVisualStyleBackColor = False
        '
        'CmdConsultar
        '
        Me.CmdConsultar.BackColor = System.Drawing.Color.White
        Me.CmdConsultar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdConsultar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdConsultar.Image = CType(resources.GetObject("CmdConsultar.Image"), System.Drawing.Image)
        Me.CmdConsultar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdConsultar.Location = New System.Drawing.Point(142, 11)
        Me.CmdConsultar.Name = "CmdConsultar"
        Me.CmdConsultar.Size = New System.Drawing.Size(65, 57)
        Me.CmdConsultar.TabIndex = 20
        Me.CmdConsultar.Text = "C&onsultar"
        Me.CmdConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdConsultar.UseVisualStyleBackColor = False
        '
        'CmdCancela
        '
        Me.CmdCancela.BackColor = System.Drawing.Color.White
        Me.CmdCancela.Enabled = False
        Me.CmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdCancela.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancela.Image = CType(resources.GetObject("CmdCancela.Image"), System.Drawing.Image)
        Me.CmdCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancela.Location = New System.Drawing.Point(697, 11)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(65, 57)
        Me.CmdCancela.TabIndex = 21
        Me.CmdCancela.Text = "&Cancelar"
        Me.CmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancela.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdCancela.UseVisualStyleBackColor = False
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.White
        Me.CmdAceptar.Enabled = False
        Me.CmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.Image = CType(resources.GetObject("CmdAceptar.Image"), System.Drawing.Image)
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(631, 11)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(65, 57)
        Me.CmdAceptar.TabIndex = 20
        Me.CmdAceptar.Text = "&Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'CmdSalir
        '
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.Image = CType(resources.GetObject("CmdSalir.Image"), System.Drawing.Image)
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(763, 11)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(65, 57)
        Me.CmdSalir.TabIndex = 22
        Me.CmdSalir.Text = "&Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'CmdEliminar
        '
        Me.CmdEliminar.BackColor = System.Drawing.Color.White
        Me.CmdEliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CmdEliminar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdEliminar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdEliminar.Image = CType(resources.GetObject("CmdEliminar.Image"), System.Drawing.Image)
        Me.CmdEliminar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdEliminar.Location = New System.Drawing.Point(210, 11)
        Me.CmdEliminar.Name = "CmdEliminar"
        Me.CmdEliminar.Size = New System.Drawing.Size(70, 57)
        Me.CmdEliminar.TabIndex = 21
        Me.CmdEliminar.Text = "&Eliminar"
        Me.CmdEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdEliminar.UseVisualStyleBackColor = False
        '
        'CmdNuevo
        '
        Me.CmdNuevo.BackColor = System.Drawing.Color.White
        Me.CmdNuevo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdNuevo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdNuevo.Image = CType(resources.GetObject("CmdNuevo.Image"), System.Drawing.Image)
        Me.CmdNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdNuevo.Location = New System.Drawing.Point(10, 11)
        Me.CmdNuevo.Name = "CmdNuevo"
        Me.CmdNuevo.Size = New System.Drawing.Size(65, 57)
        Me.CmdNuevo.TabIndex = 18
        Me.CmdNuevo.Text = "&Nuevo"
        Me.CmdNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdNuevo.UseVisualStyleBackColor = False
        '
        'CmdModificar
        '
        Me.CmdModificar.BackColor = System.Drawing.Color.White
        Me.CmdModificar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdModificar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdModificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdModificar.Image = CType(resources.GetObject("CmdModificar.Image"), System.Drawing.Image)
        Me.CmdModificar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdModificar.Location = New System.Drawing.Point(76, 11)
        Me.CmdModificar.Name = "CmdModificar"
        Me.CmdModificar.Size = New System.Drawing.Size(65, 57)
        Me.CmdModificar.TabIndex = 19
        Me.CmdModificar.Text = "&Modificar"
        Me.CmdModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdModificar.UseVisualStyleBackColor = False
        '
        'TabSolicitud
        '
        Me.TabSolicitud.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabSolicitud.Controls.Add(Me.Fra_Pedidos)
        Me.TabSolicitud.Location = New System.Drawing.Point(4, 22)
        Me.TabSolicitud.Name = "TabSolicitud"
        Me.TabSolicitud.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabSolicitud.Size = New System.Drawing.Size(1020, 583)
        Me.TabSolicitud.TabIndex = 1
        Me.TabSolicitud.Text = "Solicitud de gastos"
        '
        'Fra_Pedidos
        '
        Me.Fra_Pedidos.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Fra_Pedidos.Controls.Add(Me.Panel5)
        Me.Fra_Pedidos.Controls.Add(Me.GroupBox2)
        Me.Fra_Pedidos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Fra_Pedidos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fra_Pedidos.Location = New System.Drawing.Point(3, 3)
        Me.Fra_Pedidos.Name = "Fra_Pedidos"
        Me.Fra_Pedidos.Size = New System.Drawing.Size(1014, 577)
        Me.Fra_Pedidos.TabIndex = 293
        Me.Fra_Pedidos.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.GroupBox8)
        Me.Panel5.Controls.Add(Me.GroupBox6)
        Me.Panel5.Controls.Add(Me.GroupBox7)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 17)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1008, 492)
        Me.Panel5.TabIndex = 626
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label20)
        Me.GroupBox8.Controls.Add(Me.txtTcambio)
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Controls.Add(Me.CmbSolicitaGasto)
        Me.GroupBox8.Controls.Add(Me.btnBuscaSolicita)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Controls.Add(Me.txtComentarios)
        Me.GroupBox8.Controls.Add(Me.txtMonto)
        Me.GroupBox8.Controls.Add(Me.Label45)
        Me.GroupBox8.Controls.Add(Me.CmbMoneda)
        Me.GroupBox8.Controls.Add(Me.TxtConcepto)
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Controls.Add(Me.Label5)
        Me.GroupBox8.Controls.Add(Me.Label26)
        Me.GroupBox8.Controls.Add(Me.DpFecha)
        Me.GroupBox8.Controls.Add(Me.lblClabeDestino)
        Me.GroupBox8.Controls.Add(Me.CmbClabeDestino)
        Me.GroupBox8.Controls.Add(Me.lblTitularDestino)
        Me.GroupBox8.Controls.Add(Me.txtTitularDestino)
        Me.GroupBox8.Controls.Add(Me.lblBancoDestino)
        Me.GroupBox8.Controls.Add(Me.txtBancoDestino)
        Me.GroupBox8.Controls.Add(Me.lblAdvClabe)
        Me.GroupBox8.Controls.Add(Me.lblFechaSalida)
        Me.GroupBox8.Controls.Add(Me.DpFechaSalida)
        Me.GroupBox8.Controls.Add(Me.lblFechaRetorno)
        Me.GroupBox8.Controls.Add(Me.DpFechaRetorno)
        Me.GroupBox8.Controls.Add(Me.lblPalabrasComentario)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox8.Location = New System.Drawing.Point(0, 169)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(1008, 323)
        Me.GroupBox8.TabIndex = 629
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Datos de la Solicitud"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(215, 93)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(129, 20)
        Me.Label20.TabIndex = 597
        Me.Label20.Text = "Tasa de cambio :"
        '
        'txtTcambio
        '
        Me.txtTcambio.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTcambio.Enabled = False
        Me.txtTcambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTcambio.Location = New System.Drawing.Point(349, 92)
        Me.txtTcambio.Name = "txtTcambio"
        Me.txtTcambio.Size = New System.Drawing.Size(67, 24)
        Me.txtTcambio.TabIndex = 596
        Me.txtTcambio.Text = "1.0"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(10, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(72, 20)
        Me.Label21.TabIndex = 278
        Me.Label21.Text = "Solicita  :"
        '
        'CmbSolicitaGasto
        '
        Me.CmbSolicitaGasto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbSolicitaGasto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSolicitaGasto.Enabled = False
        Me.CmbSolicitaGasto.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSolicitaGasto.FormattingEnabled = True
        Me.CmbSolicitaGasto.Location = New System.Drawing.Point(99, 46)
        Me.CmbSolicitaGasto.Name = "CmbSolicitaGasto"
        Me.CmbSolicitaGasto.Size = New System.Drawing.Size(545, 26)
        Me.CmbSolicitaGasto.TabIndex = 11
        '
        'CmbClabeDestino
        '
        Me.CmbClabeDestino.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbClabeDestino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.CmbClabeDestino.Enabled = False
        Me.CmbClabeDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbClabeDestino.FormattingEnabled = True
        Me.CmbClabeDestino.Location = New System.Drawing.Point(220, 228)
        Me.CmbClabeDestino.MaxLength = 18
        Me.CmbClabeDestino.Name = "CmbClabeDestino"
        Me.CmbClabeDestino.Size = New System.Drawing.Size(250, 26)
        Me.CmbClabeDestino.TabIndex = 701
        '
        'btnBuscaSolicita
        '
        Me.btnBuscaSolicita.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.btnBuscaSolicita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscaSolicita.Location = New System.Drawing.Point(648, 46)
        Me.btnBuscaSolicita.Name = "btnBuscaSolicita"
        Me.btnBuscaSolicita.Size = New System.Drawing.Size(32, 26)
        Me.btnBuscaSolicita.TabIndex = 12
        Me.btnBuscaSolicita.Text = "..."
        Me.btnBuscaSolicita.UseVisualStyleBackColor = True
        Me.btnBuscaSolicita.Enabled = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(12, 96)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 20)
        Me.Label17.TabIndex = 328
        Me.Label17.Text = "Moneda :"
        '
        'txtComentarios
        '
        Me.txtComentarios.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtComentarios.Enabled = False
        Me.txtComentarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentarios.Location = New System.Drawing.Point(780, 52)
        Me.txtComentarios.MaxLength = 1000
        Me.txtComentarios.Multiline = True
        Me.txtComentarios.Name = "txtComentarios"
        Me.txtComentarios.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComentarios.Size = New System.Drawing.Size(220, 150)
        Me.txtComentarios.TabIndex = 19
        '
        'txtMonto
        '
        Me.txtMonto.BackColor = System.Drawing.Color.White
        Me.txtMonto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMonto.Enabled = False
        Me.txtMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto.Location = New System.Drawing.Point(98, 137)
        Me.txtMonto.Name = "txtMonto"
        Me.txtMonto.Size = New System.Drawing.Size(157, 24)
        Me.txtMonto.TabIndex = 592
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(780, 26)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(111, 20)
        Me.Label45.TabIndex = 587
        Me.Label45.Text = "Comentarios  :"
        '
        'CmbMoneda
        '
        Me.CmbMoneda.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMoneda.Enabled = False
        Me.CmbMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbMoneda.FormattingEnabled = True
        Me.CmbMoneda.Items.AddRange(New Object() {"PESOS", "DOLARES"})
        Me.CmbMoneda.Location = New System.Drawing.Point(100, 97)
        Me.CmbMoneda.Name = "CmbMoneda"
        Me.CmbMoneda.Size = New System.Drawing.Size(75, 26)
        Me.CmbMoneda.TabIndex = 14
        '
        'TxtConcepto
        '
        Me.TxtConcepto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtConcepto.Enabled = False
        Me.TxtConcepto.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtConcepto.Location = New System.Drawing.Point(98, 184)
        Me.TxtConcepto.Name = "TxtConcepto"
        Me.TxtConcepto.Size = New System.Drawing.Size(674, 24)
        Me.TxtConcepto.TabIndex = 18
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 186)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(90, 20)
        Me.Label16.TabIndex = 274
        Me.Label16.Text = "Concepto:  "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 20)
        Me.Label5.TabIndex = 593
        Me.Label5.Text = "Monto :"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(471, 89)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(70, 20)
        Me.Label26.TabIndex = 591
        Me.Label26.Text = " Fecha  :"
        '
        'DpFecha
        '
        Me.DpFecha.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFecha.Location = New System.Drawing.Point(547, 88)
        Me.DpFecha.Name = "DpFecha"
        Me.DpFecha.Size = New System.Drawing.Size(225, 25)
        Me.DpFecha.TabIndex = 590
        '
        'lblClabeDestino
        '
        Me.lblClabeDestino.AutoSize = True
        Me.lblClabeDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClabeDestino.Location = New System.Drawing.Point(9, 230)
        Me.lblClabeDestino.Name = "lblClabeDestino"
        Me.lblClabeDestino.Size = New System.Drawing.Size(180, 20)
        Me.lblClabeDestino.TabIndex = 700
        Me.lblClabeDestino.Text = "Cuenta destino (CLABE):"
        '
        'lblTitularDestino
        '
        Me.lblTitularDestino.AutoSize = True
        Me.lblTitularDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitularDestino.Location = New System.Drawing.Point(485, 230)
        Me.lblTitularDestino.Name = "lblTitularDestino"
        Me.lblTitularDestino.Size = New System.Drawing.Size(62, 20)
        Me.lblTitularDestino.TabIndex = 702
        Me.lblTitularDestino.Text = "Titular:"
        '
        'txtTitularDestino
        '
        Me.txtTitularDestino.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTitularDestino.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTitularDestino.Enabled = False
        Me.txtTitularDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitularDestino.Location = New System.Drawing.Point(553, 228)
        Me.txtTitularDestino.MaxLength = 100
        Me.txtTitularDestino.Name = "txtTitularDestino"
        Me.txtTitularDestino.Size = New System.Drawing.Size(430, 24)
        Me.txtTitularDestino.TabIndex = 703
        '
        'lblBancoDestino
        '
        Me.lblBancoDestino.AutoSize = True
        Me.lblBancoDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBancoDestino.Location = New System.Drawing.Point(9, 268)
        Me.lblBancoDestino.Name = "lblBancoDestino"
        Me.lblBancoDestino.Size = New System.Drawing.Size(62, 20)
        Me.lblBancoDestino.TabIndex = 704
        Me.lblBancoDestino.Text = "Banco:"
        '
        'txtBancoDestino
        '
        Me.txtBancoDestino.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBancoDestino.Enabled = False
        Me.txtBancoDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBancoDestino.Location = New System.Drawing.Point(220, 266)
        Me.txtBancoDestino.MaxLength = 100
        Me.txtBancoDestino.Name = "txtBancoDestino"
        Me.txtBancoDestino.ReadOnly = True
        Me.txtBancoDestino.Size = New System.Drawing.Size(250, 24)
        Me.txtBancoDestino.TabIndex = 705
        '
        'lblAdvClabe
        '
        Me.lblAdvClabe.AutoSize = True
        Me.lblAdvClabe.ForeColor = System.Drawing.Color.Red
        Me.lblAdvClabe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdvClabe.Location = New System.Drawing.Point(9, 298)
        Me.lblAdvClabe.Name = "lblAdvClabe"
        Me.lblAdvClabe.Size = New System.Drawing.Size(348, 15)
        Me.lblAdvClabe.TabIndex = 706
        Me.lblAdvClabe.Text = "IMPORTANTE: Revise cuidadosamente la CLABE (18 dígitos) y el titular antes de gua" & _
            "rdar. Un error en la captura es responsabilidad de quien la registra."
        '
        'lblFechaSalida
        '
        Me.lblFechaSalida.AutoSize = True
        Me.lblFechaSalida.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaSalida.Location = New System.Drawing.Point(266, 138)
        Me.lblFechaSalida.Name = "lblFechaSalida"
        Me.lblFechaSalida.Size = New System.Drawing.Size(120, 20)
        Me.lblFechaSalida.TabIndex = 598
        Me.lblFechaSalida.Text = "Fecha de salida:"
        '
        'DpFechaSalida
        '
        Me.DpFechaSalida.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaSalida.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaSalida.Location = New System.Drawing.Point(400, 134)
        Me.DpFechaSalida.Name = "DpFechaSalida"
        Me.DpFechaSalida.Size = New System.Drawing.Size(115, 25)
        Me.DpFechaSalida.TabIndex = 594
        '
        'lblFechaRetorno
        '
        Me.lblFechaRetorno.AutoSize = True
        Me.lblFechaRetorno.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaRetorno.Location = New System.Drawing.Point(520, 138)
        Me.lblFechaRetorno.Name = "lblFechaRetorno"
        Me.lblFechaRetorno.Size = New System.Drawing.Size(130, 20)
        Me.lblFechaRetorno.TabIndex = 599
        Me.lblFechaRetorno.Text = "Fecha de retorno:"
        '
        'DpFechaRetorno
        '
        Me.DpFechaRetorno.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaRetorno.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaRetorno.Location = New System.Drawing.Point(660, 134)
        Me.DpFechaRetorno.Name = "DpFechaRetorno"
        Me.DpFechaRetorno.Size = New System.Drawing.Size(112, 25)
        Me.DpFechaRetorno.TabIndex = 595
        '
        'lblPalabrasComentario
        '
        Me.lblPalabrasComentario.AutoSize = True
        Me.lblPalabrasComentario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPalabrasComentario.ForeColor = System.Drawing.Color.DimGray
        Me.lblPalabrasComentario.Location = New System.Drawing.Point(780, 206)
        Me.lblPalabrasComentario.Name = "lblPalabrasComentario"
        Me.lblPalabrasComentario.Size = New System.Drawing.Size(200, 14)
        Me.lblPalabrasComentario.TabIndex = 588
        Me.lblPalabrasComentario.Text = ""
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.CmbTpoGastoSol)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.CmbSucursal)
        Me.GroupBox6.Controls.Add(Me.CmbEmpresa)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox6.Location = New System.Drawing.Point(0, 65)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1008, 104)
        Me.GroupBox6.TabIndex = 625
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = " "
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(594, 38)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(114, 19)
        Me.Label24.TabIndex = 591
        Me.Label24.Text = "Tipo de Gasto:"
        '
        'CmbTpoGastoSol
        '
        Me.CmbTpoGastoSol.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbTpoGastoSol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTpoGastoSol.Enabled = False
        Me.CmbTpoGastoSol.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTpoGastoSol.FormattingEnabled = True
        Me.CmbTpoGastoSol.Items.AddRange(New Object() {"SOLICITUD DE GASTOS", "MONEDERO ELECTRONICO", "CAJA CHICA"})
        Me.CmbTpoGastoSol.Location = New System.Drawing.Point(714, 38)
        Me.CmbTpoGastoSol.Name = "CmbTpoGastoSol"
        Me.CmbTpoGastoSol.Size = New System.Drawing.Size(176, 21)
        Me.CmbTpoGastoSol.TabIndex = 590
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 19)
        Me.Label4.TabIndex = 589
        Me.Label4.Text = "Empresa :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(314, 39)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 19)
        Me.Label10.TabIndex = 221
        Me.Label10.Text = "Sucursal :"
        '
        'CmbSucursal
        '
        Me.CmbSucursal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSucursal.Enabled = False
        Me.CmbSucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSucursal.FormattingEnabled = True
        Me.CmbSucursal.Items.AddRange(New Object() {"TODAS"})
        Me.CmbSucursal.Location = New System.Drawing.Point(402, 38)
        Me.CmbSucursal.Name = "CmbSucursal"
        Me.CmbSucursal.Size = New System.Drawing.Size(130, 21)
        Me.CmbSucursal.TabIndex = 1
        '
        'CmbEmpresa
        '
        Me.CmbEmpresa.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEmpresa.Enabled = False
        Me.CmbEmpresa.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEmpresa.FormattingEnabled = True
        Me.CmbEmpresa.Items.AddRange(New Object() {"TODOS"})
        Me.CmbEmpresa.Location = New System.Drawing.Point(99, 38)
        Me.CmbEmpresa.Name = "CmbEmpresa"
        Me.CmbEmpresa.Size = New System.Drawing.Size(150, 21)
        Me.CmbEmpresa.TabIndex = 588
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label12)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox7.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1008, 65)
        Me.GroupBox7.TabIndex = 625
        Me.GroupBox7.TabStop = False
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(1002, 22)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Solicitud de Gastos"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox2.Location = New System.Drawing.Point(3, 509)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1008, 65)
        Me.GroupBox2.TabIndex = 623
        Me.GroupBox2.TabStop = False
        '
        'TabIndice
        '
        Me.TabIndice.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabIndice.Controls.Add(Me.Panel2)
        Me.TabIndice.Controls.Add(Me.GroupBox3)
        Me.TabIndice.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabIndice.Location = New System.Drawing.Point(4, 22)
        Me.TabIndice.Name = "TabIndice"
        Me.TabIndice.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabIndice.Size = New System.Drawing.Size(1020, 583)
        Me.TabIndice.TabIndex = 0
        Me.TabIndice.Text = "Indice"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.FrameConsultas)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1014, 512)
        Me.Panel2.TabIndex = 624
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Grid)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1014, 367)
        Me.Panel6.TabIndex = 2
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Empresa, Me.Col_Sucursal, Me.Col_id, Me.Col_TpoGasto, Me.Col_Solicitante, Me.Col_ClabeDestino, Me.Col_TitularDestino, Me.Col_Pagado, Me.Col_Fecha, Me.Col_Concepto, Me.Col_Poliza_PSG, Me.Col_Poliza_CPSG, Me.Col_Poliza_CMG, Me.Col_Poliza_CCMG, Me.Col_Comentarios, Me.Col_Estatus, Me.Col_FechaLimite, Me.Col_Monto, Me.Col_Moneda, Me.Col_Fum, Me.Col_Id_Usuario_Fum, Me.Col_IdSolicitante})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid.DefaultCellStyle = DataGridViewCellStyle3
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersWidth = 51
        Me.Grid.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.RoyalBlue
        Me.Grid.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.Grid.Size = New System.Drawing.Size(1014, 367)
        Me.Grid.TabIndex = 1
        '
        'Col_Empresa
        '
        Me.Col_Empresa.HeaderText = "Empresa"
        Me.Col_Empresa.MinimumWidth = 6
        Me.Col_Empresa.Name = "Col_Empresa"
        Me.Col_Empresa.Width = 125
        '
        'Col_Sucursal
        '
        Me.Col_Sucursal.HeaderText = "Sucursal"
        Me.Col_Sucursal.MinimumWidth = 6
        Me.Col_Sucursal.Name = "Col_Sucursal"
        Me.Col_Sucursal.Width = 125
        '
        'Col_id
        '
        Me.Col_id.HeaderText = "Num. Solicitud"
        Me.Col_id.MinimumWidth = 6
        Me.Col_id.Name = "Col_id"
        Me.Col_id.Width = 125
        '
        'Col_TpoGasto
        '
        Me.Col_TpoGasto.HeaderText = "Tipo de Gasto"
        Me.Col_TpoGasto.MinimumWidth = 6
        Me.Col_TpoGasto.Name = "Col_TpoGasto"
        Me.Col_TpoGasto.Width = 150
        '
        'Col_Solicitante
        '
        Me.Col_Solicitante.HeaderText = "Solicitud para"
        Me.Col_Solicitante.MinimumWidth = 6
        Me.Col_Solicitante.Name = "Col_Solicitante"
        Me.Col_Solicitante.Width = 250
        '
        'Col_Fecha
        '
        Me.Col_Fecha.HeaderText = "Fecha"
        Me.Col_Fecha.MinimumWidth = 6
        Me.Col_Fecha.Name = "Col_Fecha"
        Me.Col_Fecha.Width = 125
        '
        'Col_Concepto
        '
        Me.Col_Concepto.HeaderText = "Concepto"
        Me.Col_Concepto.MinimumWidth = 6
        Me.Col_Concepto.Name = "Col_Concepto"
        Me.Col_Concepto.Width = 250
        '
        'Col_Poliza_PSG
        '
        Me.Col_Poliza_PSG.HeaderText = "Poliza Pago"
        Me.Col_Poliza_PSG.MinimumWidth = 6
        Me.Col_Poliza_PSG.Name = "Col_Poliza_PSG"
        Me.Col_Poliza_PSG.Width = 150
        '
        'Col_Poliza_CPSG
        '
        Me.Col_Poliza_CPSG.HeaderText = "Poliza Can. Pago"
        Me.Col_Poliza_CPSG.MinimumWidth = 6
        Me.Col_Poliza_CPSG.Name = "Col_Poliza_CPSG"
        Me.Col_Poliza_CPSG.Width = 150
        '
        'Col_Poliza_CMG
        '
        Me.Col_Poliza_CMG.HeaderText = "Poliza Comprobacion"
        Me.Col_Poliza_CMG.MinimumWidth = 6
        Me.Col_Poliza_CMG.Name = "Col_Poliza_CMG"
        Me.Col_Poliza_CMG.Width = 150
        '
        'Col_Poliza_CCMG
        '
        Me.Col_Poliza_CCMG.HeaderText = "Poliza Can. Comprobacion"
        Me.Col_Poliza_CCMG.MinimumWidth = 6
        Me.Col_Poliza_CCMG.Name = "Col_Poliza_CCMG"
        Me.Col_Poliza_CCMG.Width = 150
        '
        'Col_Comentarios
        '
        Me.Col_Comentarios.HeaderText = "Comentarios"
        Me.Col_Comentarios.MinimumWidth = 6
        Me.Col_Comentarios.Name = "Col_Comentarios"
        Me.Col_Comentarios.Width = 125
        '
        'Col_Estatus
        '
        Me.Col_Estatus.HeaderText = "Estatus"
        Me.Col_Estatus.MinimumWidth = 6
        Me.Col_Estatus.Name = "Col_Estatus"
        Me.Col_Estatus.Width = 125
        '
        'Col_FechaLimite
        '
        Me.Col_FechaLimite.HeaderText = "Límite Comprobación"
        Me.Col_FechaLimite.MinimumWidth = 6
        Me.Col_FechaLimite.Name = "Col_FechaLimite"
        Me.Col_FechaLimite.ReadOnly = True
        Me.Col_FechaLimite.Width = 110
        '
        'Col_Monto
        '
        Me.Col_Monto.HeaderText = "Monto"
        Me.Col_Monto.MinimumWidth = 6
        Me.Col_Monto.Name = "Col_Monto"
        Me.Col_Monto.Width = 120
        '
        'Col_Moneda
        '
        Me.Col_Moneda.HeaderText = "Moneda"
        Me.Col_Moneda.MinimumWidth = 6
        Me.Col_Moneda.Name = "Col_Moneda"
        Me.Col_Moneda.Width = 125
        '
        'Col_ClabeDestino
        '
        Me.Col_ClabeDestino.HeaderText = "CLABE Destino"
        Me.Col_ClabeDestino.MinimumWidth = 6
        Me.Col_ClabeDestino.Name = "Col_ClabeDestino"
        Me.Col_ClabeDestino.ReadOnly = True
        Me.Col_ClabeDestino.Width = 160
        '
        'Col_TitularDestino
        '
        Me.Col_TitularDestino.HeaderText = "Titular Cuenta"
        Me.Col_TitularDestino.MinimumWidth = 6
        Me.Col_TitularDestino.Name = "Col_TitularDestino"
        Me.Col_TitularDestino.ReadOnly = True
        Me.Col_TitularDestino.Width = 200
        '
        'Col_Pagado
        '
        Me.Col_Pagado.HeaderText = "Pagado"
        Me.Col_Pagado.MinimumWidth = 6
        Me.Col_Pagado.Name = "Col_Pagado"
        Me.Col_Pagado.ReadOnly = True
        Me.Col_Pagado.Width = 70
        '
        'Col_Fum
        '
        Me.Col_Fum.HeaderText = "FUM"
        Me.Col_Fum.MinimumWidth = 6
        Me.Col_Fum.Name = "Col_Fum"
        Me.Col_Fum.Width = 120
        '
        'Col_Id_Usuario_Fum
        '
        Me.Col_Id_Usuario_Fum.HeaderText = "Usuario"
        Me.Col_Id_Usuario_Fum.MinimumWidth = 6
        Me.Col_Id_Usuario_Fum.Name = "Col_Id_Usuario_Fum"
        Me.Col_Id_Usuario_Fum.Width = 125
        '
        'Col_IdSolicitante
        '
        Me.Col_IdSolicitante.HeaderText = "Id_Solicitante"
        Me.Col_IdSolicitante.MinimumWidth = 6
        Me.Col_IdSolicitante.Name = "Col_IdSolicitante"
        Me.Col_IdSolicitante.Visible = False
        Me.Col_IdSolicitante.Width = 125
        '
        'FrameConsultas
        '
        Me.FrameConsultas.Controls.Add(Me.btnReembolso)
        Me.FrameConsultas.Controls.Add(Me.btnProrroga)
        Me.FrameConsultas.Controls.Add(Me.chkreembolso)
        Me.FrameConsultas.Controls.Add(Me.btnAprobar)
        Me.FrameConsultas.Controls.Add(Me.btnAutorizaFinanzas)
        Me.FrameConsultas.Controls.Add(Me.btnRegistraPago)
        Me.FrameConsultas.Controls.Add(Me.btnBuscaSolicitante)
        Me.FrameConsultas.Controls.Add(Me.lblNumSol)
        Me.FrameConsultas.Controls.Add(Me.txtBuscaSolicitud)
        Me.FrameConsultas.Controls.Add(Me.chkPendientePago)
        Me.FrameConsultas.Controls.Add(Me.chkDepositoSinLigar)
        Me.FrameConsultas.Controls.Add(Me.Label19)
        Me.FrameConsultas.Controls.Add(Me.CmbTpoGastoConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label22)
        Me.FrameConsultas.Controls.Add(Me.CmbSolicitanteConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label33)
        Me.FrameConsultas.Controls.Add(Me.Barra)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFin)
        Me.FrameConsultas.Controls.Add(Me.DpFechaIni)
        Me.FrameConsultas.Controls.Add(Me.CmdRefrescar)
        Me.FrameConsultas.Controls.Add(Me.CmdReporte)
        Me.FrameConsultas.Controls.Add(Me.Label3)
        Me.FrameConsultas.Controls.Add(Me.Label1)
        Me.FrameConsultas.Controls.Add(Me.CboSucursalConsulta)
        Me.FrameConsultas.Controls.Add(Me.CboEstatusConsulta)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(0, 367)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Size = New System.Drawing.Size(1014, 145)
        Me.FrameConsultas.TabIndex = 1
        Me.FrameConsultas.TabStop = False
        '
        'btnReembolso
        '
        Me.btnReembolso.BackColor = System.Drawing.Color.White
        Me.btnReembolso.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnReembolso.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnReembolso.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReembolso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReembolso.Image = CType(resources.GetObject("btnReembolso.Image"), System.Drawing.Image)
        Me.btnReembolso.Location = New System.Drawing.Point(915, 47)
        Me.btnReembolso.Name = "btnReembolso"
        Me.btnReembolso.Size = New System.Drawing.Size(96, 42)
        Me.btnReembolso.TabIndex = 375
        Me.btnReembolso.Text = "Reembolsar"
        Me.btnReembolso.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnReembolso.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnReembolso.UseVisualStyleBackColor = False
        '
        'btnProrroga
        '
        Me.btnProrroga.BackColor = System.Drawing.Color.White
        Me.btnProrroga.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnProrroga.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnProrroga.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProrroga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProrroga.Image = CType(resources.GetObject("btnProrroga.Image"), System.Drawing.Image)
        Me.btnProrroga.Location = New System.Drawing.Point(815, 91)
        Me.btnProrroga.Name = "btnProrroga"
        Me.btnProrroga.Size = New System.Drawing.Size(96, 42)
        Me.btnProrroga.TabIndex = 376
        Me.btnProrroga.Text = "Prórroga"
        Me.btnProrroga.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnProrroga.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnProrroga.UseVisualStyleBackColor = False
        Me.btnProrroga.Visible = False
        '
        'chkreembolso
        '
        Me.chkreembolso.AutoSize = True
        Me.chkreembolso.Location = New System.Drawing.Point(659, 39)
        Me.chkreembolso.Name = "chkreembolso"
        Me.chkreembolso.Size = New System.Drawing.Size(153, 17)
        Me.chkreembolso.TabIndex = 374
        Me.chkreembolso.Text = "Solicitudes para reembolso"
        Me.chkreembolso.UseVisualStyleBackColor = True
        '
        'btnAprobar
        '
        Me.btnAprobar.BackColor = System.Drawing.Color.White
        Me.btnAprobar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnAprobar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAprobar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAprobar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAprobar.Image = CType(resources.GetObject("btnAprobar.Image"), System.Drawing.Image)
        Me.btnAprobar.Location = New System.Drawing.Point(815, 3)
        Me.btnAprobar.Name = "btnAprobar"
        Me.btnAprobar.Size = New System.Drawing.Size(96, 42)
        Me.btnAprobar.TabIndex = 373
        Me.btnAprobar.Text = "Aprobar"
        Me.btnAprobar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAprobar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAprobar.UseVisualStyleBackColor = False
        '
        'btnAutorizaFinanzas
        '
        Me.btnAutorizaFinanzas.BackColor = System.Drawing.Color.White
        Me.btnAutorizaFinanzas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnAutorizaFinanzas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAutorizaFinanzas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAutorizaFinanzas.Location = New System.Drawing.Point(815, 47)
        Me.btnAutorizaFinanzas.Name = "btnAutorizaFinanzas"
        Me.btnAutorizaFinanzas.Size = New System.Drawing.Size(96, 42)
        Me.btnAutorizaFinanzas.TabIndex = 720
        Me.btnAutorizaFinanzas.Text = "Autorizar Finanzas"
        Me.btnAutorizaFinanzas.Image = My.Resources.Resources._001_checked
        Me.btnAutorizaFinanzas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAutorizaFinanzas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAutorizaFinanzas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAutorizaFinanzas.UseVisualStyleBackColor = False
        Me.btnAutorizaFinanzas.Visible = False
        '
        'btnRegistraPago
        '
        Me.btnRegistraPago.BackColor = System.Drawing.Color.White
        Me.btnRegistraPago.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnRegistraPago.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRegistraPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegistraPago.Location = New System.Drawing.Point(915, 3)
        Me.btnRegistraPago.Name = "btnRegistraPago"
        Me.btnRegistraPago.Size = New System.Drawing.Size(96, 42)
        Me.btnRegistraPago.TabIndex = 721
        Me.btnRegistraPago.Text = "Registrar Pago"
        Me.btnRegistraPago.Image = CType(resources.GetObject("btnAprobar.Image"), System.Drawing.Image)
        Me.btnRegistraPago.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRegistraPago.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistraPago.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRegistraPago.UseVisualStyleBackColor = False
        Me.btnRegistraPago.Visible = False
        '
        'btnBuscaSolicitante
        '
        Me.btnBuscaSolicitante.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.btnBuscaSolicitante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscaSolicitante.Location = New System.Drawing.Point(489, 38)
        Me.btnBuscaSolicitante.Name = "btnBuscaSolicitante"
        Me.btnBuscaSolicitante.Size = New System.Drawing.Size(28, 23)
        Me.btnBuscaSolicitante.TabIndex = 722
        Me.btnBuscaSolicitante.Text = "..."
        Me.btnBuscaSolicitante.UseVisualStyleBackColor = True
        '
        'lblNumSol
        '
        Me.lblNumSol.AutoSize = True
        Me.lblNumSol.Location = New System.Drawing.Point(218, 17)
        Me.lblNumSol.Name = "lblNumSol"
        Me.lblNumSol.Size = New System.Drawing.Size(78, 13)
        Me.lblNumSol.TabIndex = 723
        Me.lblNumSol.Text = "Núm. Solicitud:"
        '
        'txtBuscaSolicitud
        '
        Me.txtBuscaSolicitud.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBuscaSolicitud.Location = New System.Drawing.Point(330, 14)
        Me.txtBuscaSolicitud.Name = "txtBuscaSolicitud"
        Me.txtBuscaSolicitud.Size = New System.Drawing.Size(175, 20)
        Me.txtBuscaSolicitud.TabIndex = 724
        '
        'chkPendientePago
        '
        Me.chkPendientePago.AutoSize = True
        Me.chkPendientePago.Location = New System.Drawing.Point(659, 18)
        Me.chkPendientePago.Name = "chkPendientePago"
        Me.chkPendientePago.Size = New System.Drawing.Size(130, 17)
        Me.chkPendientePago.TabIndex = 725
        Me.chkPendientePago.Text = "Pendiente por pagar"
        Me.chkPendientePago.UseVisualStyleBackColor = True
        '
        'chkDepositoSinLigar
        '
        Me.chkDepositoSinLigar.AutoSize = True
        Me.chkDepositoSinLigar.Location = New System.Drawing.Point(659, 60)
        Me.chkDepositoSinLigar.Name = "chkDepositoSinLigar"
        Me.chkDepositoSinLigar.Size = New System.Drawing.Size(140, 17)
        Me.chkDepositoSinLigar.TabIndex = 726
        Me.chkDepositoSinLigar.Text = "Depósito sin ligar"
        Me.chkDepositoSinLigar.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(7, 121)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(83, 13)
        Me.Label19.TabIndex = 372
        Me.Label19.Text = "Tipo de Gasto  :"
        '
        'CmbTpoGastoConsulta
        '
        Me.CmbTpoGastoConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbTpoGastoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTpoGastoConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTpoGastoConsulta.FormattingEnabled = True
        Me.CmbTpoGastoConsulta.Items.AddRange(New Object() {"TODOS", "SOLICITUD DE GASTOS", "MONEDERO ELECTRONICO", "CAJA CHICA", "REEMBOLSO"})
        Me.CmbTpoGastoConsulta.Location = New System.Drawing.Point(101, 118)
        Me.CmbTpoGastoConsulta.Name = "CmbTpoGastoConsulta"
        Me.CmbTpoGastoConsulta.Size = New System.Drawing.Size(315, 21)
        Me.CmbTpoGastoConsulta.TabIndex = 371
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(213, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(63, 13)
        Me.Label22.TabIndex = 370
        Me.Label22.Text = "Solicitante :"
        '
        'CmbSolicitanteConsulta
        '
        Me.CmbSolicitanteConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbSolicitanteConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSolicitanteConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSolicitanteConsulta.FormattingEnabled = True
        Me.CmbSolicitanteConsulta.Location = New System.Drawing.Point(282, 39)
        Me.CmbSolicitanteConsulta.Name = "CmbSolicitanteConsulta"
        Me.CmbSolicitanteConsulta.Size = New System.Drawing.Size(205, 21)
        Me.CmbSolicitanteConsulta.TabIndex = 369
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(528, 42)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(87, 13)
        Me.Label33.TabIndex = 366
        Me.Label33.Text = "Periodo Fechas :"
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(531, 131)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(270, 8)
        Me.Barra.Step = 1
        Me.Barra.TabIndex = 0
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(531, 97)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(95, 21)
        Me.DpFechaFin.TabIndex = 12
        '
        'DpFechaIni
        '
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIni.Location = New System.Drawing.Point(531, 66)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(95, 21)
        Me.DpFechaIni.TabIndex = 11
        '
        'CmdRefrescar
        '
        Me.CmdRefrescar.BackColor = System.Drawing.Color.White
        Me.CmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefrescar.Image = CType(resources.GetObject("CmdRefrescar.Image"), System.Drawing.Image)
        Me.CmdRefrescar.Location = New System.Drawing.Point(659, 66)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(65, 45)
        Me.CmdRefrescar.TabIndex = 14
        Me.CmdRefrescar.Text = "Mostrar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'CmdReporte
        '
        Me.CmdReporte.BackColor = System.Drawing.Color.White
        Me.CmdReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdReporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdReporte.Image = CType(resources.GetObject("CmdReporte.Image"), System.Drawing.Image)
        Me.CmdReporte.Location = New System.Drawing.Point(730, 66)
        Me.CmdReporte.Name = "CmdReporte"
        Me.CmdReporte.Size = New System.Drawing.Size(65, 45)
        Me.CmdReporte.TabIndex = 15
        Me.CmdReporte.Text = "Imprimir"
        Me.CmdReporte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdReporte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdReporte.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 247
        Me.Label3.Text = "Sucursal   :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 245
        Me.Label1.Text = "Estatus     :"
        '
        'CboSucursalConsulta
        '
        Me.CboSucursalConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboSucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursalConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSucursalConsulta.FormattingEnabled = True
        Me.CboSucursalConsulta.Location = New System.Drawing.Point(71, 37)
        Me.CboSucursalConsulta.Name = "CboSucursalConsulta"
        Me.CboSucursalConsulta.Size = New System.Drawing.Size(131, 21)
        Me.CboSucursalConsulta.TabIndex = 5
        '
        'CboEstatusConsulta
        '
        Me.CboEstatusConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboEstatusConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEstatusConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboEstatusConsulta.FormattingEnabled = True
        Me.CboEstatusConsulta.Items.AddRange(New Object() {"TODOS", "CAPTURA", "AUTORIZADA_FINANZAS", "PENDIENTE DE PAGO", "POR COMPROBAR", "EN PROCESO", "RECHAZADA", "FINALIZADA"})
        Me.CboEstatusConsulta.Location = New System.Drawing.Point(71, 83)
        Me.CboEstatusConsulta.Name = "CboEstatusConsulta"
        Me.CboEstatusConsulta.Size = New System.Drawing.Size(133, 21)
        Me.CboEstatusConsulta.TabIndex = 7
        '
        'GroupBox3
        '
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox3.Location = New System.Drawing.Point(3, 515)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1014, 65)
        Me.GroupBox3.TabIndex = 623
        Me.GroupBox3.TabStop = False
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabIndice)
        Me.SSTab.Controls.Add(Me.TabSolicitud)
        Me.SSTab.Controls.Add(Me.TabComprobacion)
        Me.SSTab.Controls.Add(Me.TabVerificarGasto)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1028, 609)
        Me.SSTab.TabIndex = 1
        '
        'TabComprobacion
        '
        Me.TabComprobacion.Controls.Add(Me.Panel1)
        Me.TabComprobacion.Location = New System.Drawing.Point(4, 22)
        Me.TabComprobacion.Name = "TabComprobacion"
        Me.TabComprobacion.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabComprobacion.Size = New System.Drawing.Size(1020, 583)
        Me.TabComprobacion.TabIndex = 2
        Me.TabComprobacion.Text = "Comprobacion de gastos"
        Me.TabComprobacion.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1014, 577)
        Me.Panel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1014, 512)
        Me.Panel3.TabIndex = 623
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.dgvComprobante)
        Me.Panel4.Controls.Add(Me.GroupBox5)
        Me.Panel4.Controls.Add(Me.GroupBox4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1014, 512)
        Me.Panel4.TabIndex = 622
        '
        'dgvComprobante
        '
        Me.dgvComprobante.AllowUserToAddRows = False
        Me.dgvComprobante.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvComprobante.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Solicitud, Me.Col_Renglon, Me.Col_FechaComp, Me.Col_Cuenta, Me.Col_TipoGasto, Me.Col_EstatusComp, Me.Col_Iva8, Me.Col_Iva16, Me.Col_subtotal, Me.Col_Total, Me.Col_EsXML, Me.Col_XML})
        Me.dgvComprobante.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvComprobante.Location = New System.Drawing.Point(0, 280)
        Me.dgvComprobante.Name = "dgvComprobante"
        Me.dgvComprobante.ReadOnly = True
        Me.dgvComprobante.RowHeadersWidth = 51
        Me.dgvComprobante.Size = New System.Drawing.Size(1014, 232)
        Me.dgvComprobante.TabIndex = 624
        '
        'Col_Solicitud
        '
        Me.Col_Solicitud.HeaderText = "Solicitud"
        Me.Col_Solicitud.MinimumWidth = 6
        Me.Col_Solicitud.Name = "Col_Solicitud"
        Me.Col_Solicitud.ReadOnly = True
        Me.Col_Solicitud.Visible = False
        Me.Col_Solicitud.Width = 125
        '
        'Col_Renglon
        '
        Me.Col_Renglon.HeaderText = "Renglon"
        Me.Col_Renglon.MinimumWidth = 6
        Me.Col_Renglon.Name = "Col_Renglon"
        Me.Col_Renglon.ReadOnly = True
        Me.Col_Renglon.Visible = False
        Me.Col_Renglon.Width = 125
        '
        'Col_FechaComp
        '
        Me.Col_FechaComp.HeaderText = "Fecha"
        Me.Col_FechaComp.MinimumWidth = 6
        Me.Col_FechaComp.Name = "Col_FechaComp"
        Me.Col_FechaComp.ReadOnly = True
        Me.Col_FechaComp.Width = 80
        '
        'Col_Cuenta
        '
        Me.Col_Cuenta.HeaderText = "Cuenta"
        Me.Col_Cuenta.MinimumWidth = 6
        Me.Col_Cuenta.Name = "Col_Cuenta"
        Me.Col_Cuenta.ReadOnly = True
        Me.Col_Cuenta.Visible = False
        Me.Col_Cuenta.Width = 250
        '
        'Col_TipoGasto
        '
        Me.Col_TipoGasto.HeaderText = "Tipo de Gasto"
        Me.Col_TipoGasto.MinimumWidth = 6
        Me.Col_TipoGasto.Name = "Col_TipoGasto"
        Me.Col_TipoGasto.ReadOnly = True
        Me.Col_TipoGasto.Width = 250
        '
        'Col_EstatusComp
        '
        Me.Col_EstatusComp.HeaderText = "Estatus"
        Me.Col_EstatusComp.MinimumWidth = 6
        Me.Col_EstatusComp.Name = "Col_EstatusComp"
        Me.Col_EstatusComp.ReadOnly = True
        Me.Col_EstatusComp.Width = 120
        '
        'Col_Iva8
        '
        Me.Col_Iva8.HeaderText = "IVA8%"
        Me.Col_Iva8.MinimumWidth = 6
        Me.Col_Iva8.Name = "Col_Iva8"
        Me.Col_Iva8.ReadOnly = True
        Me.Col_Iva8.Width = 85
        '
        'Col_Iva16
        '
        Me.Col_Iva16.HeaderText = "IVA16%"
        Me.Col_Iva16.MinimumWidth = 6
        Me.Col_Iva16.Name = "Col_Iva16"
        Me.Col_Iva16.ReadOnly = True
        Me.Col_Iva16.Width = 85
        '
        'Col_subtotal
        '
        Me.Col_subtotal.HeaderText = "SubTotal"
        Me.Col_subtotal.MinimumWidth = 6
        Me.Col_subtotal.Name = "Col_subtotal"
        Me.Col_subtotal.ReadOnly = True
        Me.Col_subtotal.Width = 90
        '
        'Col_Total
        '
        Me.Col_Total.HeaderText = "Total"
        Me.Col_Total.MinimumWidth = 6
        Me.Col_Total.Name = "Col_Total"
        Me.Col_Total.ReadOnly = True
        Me.Col_Total.Width = 125
        '
        'Col_EsXML
        '
        Me.Col_EsXML.HeaderText = "EsXML"
        Me.Col_EsXML.MinimumWidth = 6
        Me.Col_EsXML.Name = "Col_EsXML"
        Me.Col_EsXML.ReadOnly = True
        Me.Col_EsXML.Visible = False
        Me.Col_EsXML.Width = 650
        '
        'Col_XML
        '
        Me.Col_XML.HeaderText = "Comprobante"
        Me.Col_XML.MinimumWidth = 6
        Me.Col_XML.Name = "Col_XML"
        Me.Col_XML.ReadOnly = True
        Me.Col_XML.Width = 350
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtIVA8)
        Me.GroupBox5.Controls.Add(Me.Button2)
        Me.GroupBox5.Controls.Add(Me.BtnModificarGasto)
        Me.GroupBox5.Controls.Add(Me.RdoGtsOperacion)
        Me.GroupBox5.Controls.Add(Me.RdoGtsUsuario)
        Me.GroupBox5.Controls.Add(Me.dtComprobacion)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.txtfaltaxComprobar)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.txtTotalAComp)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.txtIVA16)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.ChkDepositoBancario)
        Me.GroupBox5.Controls.Add(Me.BtnBuscarEnBanco)
        Me.GroupBox5.Controls.Add(Me.BtnEliminarRegistro)
        Me.GroupBox5.Controls.Add(Me.lblConcepto)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.txtSubtotalACompo)
        Me.GroupBox5.Controls.Add(Me.txtComprobante)
        Me.GroupBox5.Controls.Add(Me.CmbTipoGasto)
        Me.GroupBox5.Controls.Add(Me.BtnRegistroComporbacion)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.BtnImportarXML)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(0, 119)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1014, 161)
        Me.GroupBox5.TabIndex = 623
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Datos Para Comprobación "
        '
        'txtIVA8
        '
        Me.txtIVA8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtIVA8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIVA8.Location = New System.Drawing.Point(553, 19)
        Me.txtIVA8.Name = "txtIVA8"
        Me.txtIVA8.Size = New System.Drawing.Size(120, 21)
        Me.txtIVA8.TabIndex = 1
        Me.txtIVA8.Text = "0"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.Location = New System.Drawing.Point(779, 18)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(104, 55)
        Me.Button2.TabIndex = 640
        Me.Button2.Text = "&Ver Comentarios"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button2.UseVisualStyleBackColor = False
        '
        'BtnModificarGasto
        '
        Me.BtnModificarGasto.BackColor = System.Drawing.Color.White
        Me.BtnModificarGasto.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnModificarGasto.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnModificarGasto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnModificarGasto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnModificarGasto.Image = CType(resources.GetObject("BtnModificarGasto.Image"), System.Drawing.Image)
        Me.BtnModificarGasto.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnModificarGasto.Location = New System.Drawing.Point(1018, 18)
        Me.BtnModificarGasto.Name = "BtnModificarGasto"
        Me.BtnModificarGasto.Size = New System.Drawing.Size(103, 59)
        Me.BtnModificarGasto.TabIndex = 639
        Me.BtnModificarGasto.Text = "&Modificar Gasto"
        Me.BtnModificarGasto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnModificarGasto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnModificarGasto.UseVisualStyleBackColor = False
        '
        'RdoGtsOperacion
        '
        Me.RdoGtsOperacion.AutoSize = True
        Me.RdoGtsOperacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdoGtsOperacion.Location = New System.Drawing.Point(213, 36)
        Me.RdoGtsOperacion.Name = "RdoGtsOperacion"
        Me.RdoGtsOperacion.Size = New System.Drawing.Size(166, 19)
        Me.RdoGtsOperacion.TabIndex = 638
        Me.RdoGtsOperacion.Text = "GASTOS DE OPERACIÓN"
        Me.RdoGtsOperacion.UseVisualStyleBackColor = True
        '
        'RdoGtsUsuario
        '
        Me.RdoGtsUsuario.AutoSize = True
        Me.RdoGtsUsuario.Checked = True
        Me.RdoGtsUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdoGtsUsuario.Location = New System.Drawing.Point(15, 36)
        Me.RdoGtsUsuario.Name = "RdoGtsUsuario"
        Me.RdoGtsUsuario.Size = New System.Drawing.Size(157, 19)
        Me.RdoGtsUsuario.TabIndex = 637
        Me.RdoGtsUsuario.TabStop = True
        Me.RdoGtsUsuario.Text = "GASTOS DEL USUARIO"
        Me.RdoGtsUsuario.UseVisualStyleBackColor = True
        '
        'dtComprobacion
        '
        Me.dtComprobacion.Enabled = False
        Me.dtComprobacion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtComprobacion.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtComprobacion.Location = New System.Drawing.Point(269, 91)
        Me.dtComprobacion.Name = "dtComprobacion"
        Me.dtComprobacion.Size = New System.Drawing.Size(107, 21)
        Me.dtComprobacion.TabIndex = 634
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(203, 93)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(65, 19)
        Me.Label34.TabIndex = 635
        Me.Label34.Text = " Fecha :"
        '
        'txtfaltaxComprobar
        '
        Me.txtfaltaxComprobar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtfaltaxComprobar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfaltaxComprobar.Location = New System.Drawing.Point(691, 128)
        Me.txtfaltaxComprobar.Name = "txtfaltaxComprobar"
        Me.txtfaltaxComprobar.ReadOnly = True
        Me.txtfaltaxComprobar.Size = New System.Drawing.Size(192, 26)
        Me.txtfaltaxComprobar.TabIndex = 633
        Me.txtfaltaxComprobar.Text = "0"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(687, 110)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(206, 19)
        Me.Label31.TabIndex = 632
        Me.Label31.Text = "Faltante por comprobar "
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label28.Location = New System.Drawing.Point(442, 17)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(93, 17)
        Me.Label28.TabIndex = 631
        Me.Label28.Text = "Total IVA 8%:"
        '
        'txtTotalAComp
        '
        Me.txtTotalAComp.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotalAComp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAComp.Location = New System.Drawing.Point(747, 84)
        Me.txtTotalAComp.Name = "txtTotalAComp"
        Me.txtTotalAComp.Size = New System.Drawing.Size(136, 21)
        Me.txtTotalAComp.TabIndex = 4
        Me.txtTotalAComp.Text = "0"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(447, 92)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(78, 19)
        Me.Label27.TabIndex = 628
        Me.Label27.Text = "Subtotal :"
        '
        'txtIVA16
        '
        Me.txtIVA16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtIVA16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIVA16.Location = New System.Drawing.Point(553, 54)
        Me.txtIVA16.Name = "txtIVA16"
        Me.txtIVA16.Size = New System.Drawing.Size(120, 21)
        Me.txtIVA16.TabIndex = 2
        Me.txtIVA16.Text = "0"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(443, 55)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(105, 17)
        Me.Label25.TabIndex = 626
        Me.Label25.Text = "Total IVA 16% :"
        '
        'ChkDepositoBancario
        '
        Me.ChkDepositoBancario.AutoSize = True
        Me.ChkDepositoBancario.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDepositoBancario.Location = New System.Drawing.Point(7, 91)
        Me.ChkDepositoBancario.Name = "ChkDepositoBancario"
        Me.ChkDepositoBancario.Size = New System.Drawing.Size(200, 21)
        Me.ChkDepositoBancario.TabIndex = 625
        Me.ChkDepositoBancario.Text = "Habilitar depósito bancario "
        Me.ChkDepositoBancario.UseVisualStyleBackColor = True
        '
        'BtnBuscarEnBanco
        '
        Me.BtnBuscarEnBanco.Enabled = False
        Me.BtnBuscarEnBanco.Location = New System.Drawing.Point(513, 128)
        Me.BtnBuscarEnBanco.Name = "BtnBuscarEnBanco"
        Me.BtnBuscarEnBanco.Size = New System.Drawing.Size(170, 26)
        Me.BtnBuscarEnBanco.TabIndex = 626
        Me.BtnBuscarEnBanco.Text = "Ligar a solicitud origen..."
        Me.BtnBuscarEnBanco.UseVisualStyleBackColor = True
        '
        'BtnEliminarRegistro
        '
        Me.BtnEliminarRegistro.BackColor = System.Drawing.Color.White
        Me.BtnEliminarRegistro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnEliminarRegistro.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnEliminarRegistro.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnEliminarRegistro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEliminarRegistro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEliminarRegistro.Image = CType(resources.GetObject("BtnEliminarRegistro.Image"), System.Drawing.Image)
        Me.BtnEliminarRegistro.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnEliminarRegistro.Location = New System.Drawing.Point(900, 93)
        Me.BtnEliminarRegistro.Name = "BtnEliminarRegistro"
        Me.BtnEliminarRegistro.Size = New System.Drawing.Size(103, 59)
        Me.BtnEliminarRegistro.TabIndex = 623
        Me.BtnEliminarRegistro.Text = "E&liminar Registro"
        Me.BtnEliminarRegistro.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnEliminarRegistro.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnEliminarRegistro.UseVisualStyleBackColor = False
        '
        'lblConcepto
        '
        Me.lblConcepto.AutoSize = True
        Me.lblConcepto.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConcepto.Location = New System.Drawing.Point(3, 132)
        Me.lblConcepto.Name = "lblConcepto"
        Me.lblConcepto.Size = New System.Drawing.Size(135, 17)
        Me.lblConcepto.TabIndex = 622
        Me.lblConcepto.Text = "Ruta Comrpobante :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 17)
        Me.Label6.TabIndex = 591
        Me.Label6.Text = "Tipo de Gasto :"
        '
        'txtSubtotalACompo
        '
        Me.txtSubtotalACompo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSubtotalACompo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubtotalACompo.Location = New System.Drawing.Point(553, 91)
        Me.txtSubtotalACompo.Name = "txtSubtotalACompo"
        Me.txtSubtotalACompo.Size = New System.Drawing.Size(120, 21)
        Me.txtSubtotalACompo.TabIndex = 3
        Me.txtSubtotalACompo.Text = "0"
        '
        'txtComprobante
        '
        Me.txtComprobante.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtComprobante.Enabled = False
        Me.txtComprobante.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComprobante.Location = New System.Drawing.Point(166, 131)
        Me.txtComprobante.Name = "txtComprobante"
        Me.txtComprobante.Size = New System.Drawing.Size(340, 21)
        Me.txtComprobante.TabIndex = 616
        '
        'CmbTipoGasto
        '
        Me.CmbTipoGasto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbTipoGasto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoGasto.Enabled = False
        Me.CmbTipoGasto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTipoGasto.FormattingEnabled = True
        Me.CmbTipoGasto.Items.AddRange(New Object() {"TODOS"})
        Me.CmbTipoGasto.Location = New System.Drawing.Point(112, 61)
        Me.CmbTipoGasto.Name = "CmbTipoGasto"
        Me.CmbTipoGasto.Size = New System.Drawing.Size(322, 21)
        Me.CmbTipoGasto.TabIndex = 590
        '
        'BtnRegistroComporbacion
        '
        Me.BtnRegistroComporbacion.BackColor = System.Drawing.Color.White
        Me.BtnRegistroComporbacion.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnRegistroComporbacion.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnRegistroComporbacion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRegistroComporbacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRegistroComporbacion.Image = CType(resources.GetObject("BtnRegistroComporbacion.Image"), System.Drawing.Image)
        Me.BtnRegistroComporbacion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRegistroComporbacion.Location = New System.Drawing.Point(900, 19)
        Me.BtnRegistroComporbacion.Name = "BtnRegistroComporbacion"
        Me.BtnRegistroComporbacion.Size = New System.Drawing.Size(103, 59)
        Me.BtnRegistroComporbacion.TabIndex = 615
        Me.BtnRegistroComporbacion.Text = "&Registrar Gasto"
        Me.BtnRegistroComporbacion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnRegistroComporbacion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnRegistroComporbacion.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(686, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 19)
        Me.Label7.TabIndex = 595
        Me.Label7.Text = "Total :"
        '
        'BtnImportarXML
        '
        Me.BtnImportarXML.BackColor = System.Drawing.Color.White
        Me.BtnImportarXML.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnImportarXML.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnImportarXML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImportarXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImportarXML.Image = CType(resources.GetObject("BtnImportarXML.Image"), System.Drawing.Image)
        Me.BtnImportarXML.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnImportarXML.Location = New System.Drawing.Point(690, 17)
        Me.BtnImportarXML.Name = "BtnImportarXML"
        Me.BtnImportarXML.Size = New System.Drawing.Size(83, 55)
        Me.BtnImportarXML.TabIndex = 614
        Me.BtnImportarXML.Text = "&Importar XML"
        Me.BtnImportarXML.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnImportarXML.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnImportarXML.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtCompSolicitud)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.txtCompMonto)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.dtCompFecha)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.txtCompEmpresa)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.txtCompSucursal)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.txtCompConcepto)
        Me.GroupBox4.Controls.Add(Me.txtCompMoneda)
        Me.GroupBox4.Controls.Add(Me.txtCompSolicita)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1014, 119)
        Me.GroupBox4.TabIndex = 622
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Datos de la Solicitud"
        '
        'txtCompSolicitud
        '
        Me.txtCompSolicitud.BackColor = System.Drawing.Color.White
        Me.txtCompSolicitud.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCompSolicitud.Enabled = False
        Me.txtCompSolicitud.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompSolicitud.Location = New System.Drawing.Point(754, 33)
        Me.txtCompSolicitud.Name = "txtCompSolicitud"
        Me.txtCompSolicitud.Size = New System.Drawing.Size(195, 20)
        Me.txtCompSolicitud.TabIndex = 622
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(754, 11)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(114, 19)
        Me.Label23.TabIndex = 621
        Me.Label23.Text = "Num Solicitud:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 35)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 13)
        Me.Label11.TabIndex = 608
        Me.Label11.Text = "Empresa :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(818, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(122, 19)
        Me.Label8.TabIndex = 612
        Me.Label8.Text = "Total del Gasto:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(398, 83)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(111, 13)
        Me.Label15.TabIndex = 603
        Me.Label15.Text = "Concepto del Gasto:  "
        '
        'txtCompMonto
        '
        Me.txtCompMonto.BackColor = System.Drawing.Color.White
        Me.txtCompMonto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCompMonto.Enabled = False
        Me.txtCompMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompMonto.Location = New System.Drawing.Point(822, 77)
        Me.txtCompMonto.Name = "txtCompMonto"
        Me.txtCompMonto.Size = New System.Drawing.Size(128, 23)
        Me.txtCompMonto.TabIndex = 611
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(9, 83)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 13)
        Me.Label14.TabIndex = 604
        Me.Label14.Text = "Solicita  :"
        '
        'dtCompFecha
        '
        Me.dtCompFecha.Enabled = False
        Me.dtCompFecha.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtCompFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtCompFecha.Location = New System.Drawing.Point(651, 31)
        Me.dtCompFecha.Name = "dtCompFecha"
        Me.dtCompFecha.Size = New System.Drawing.Size(97, 21)
        Me.dtCompFecha.TabIndex = 609
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(249, 35)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(54, 13)
        Me.Label18.TabIndex = 602
        Me.Label18.Text = "Sucursal :"
        '
        'txtCompEmpresa
        '
        Me.txtCompEmpresa.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtCompEmpresa.Enabled = False
        Me.txtCompEmpresa.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompEmpresa.Location = New System.Drawing.Point(82, 33)
        Me.txtCompEmpresa.Name = "txtCompEmpresa"
        Me.txtCompEmpresa.Size = New System.Drawing.Size(150, 21)
        Me.txtCompEmpresa.TabIndex = 618
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(452, 35)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 13)
        Me.Label13.TabIndex = 605
        Me.Label13.Text = "Moneda :"
        '
        'txtCompSucursal
        '
        Me.txtCompSucursal.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtCompSucursal.Enabled = False
        Me.txtCompSucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompSucursal.Location = New System.Drawing.Point(309, 32)
        Me.txtCompSucursal.Name = "txtCompSucursal"
        Me.txtCompSucursal.Size = New System.Drawing.Size(130, 21)
        Me.txtCompSucursal.TabIndex = 619
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(595, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 13)
        Me.Label9.TabIndex = 610
        Me.Label9.Text = " Fecha  :"
        '
        'txtCompConcepto
        '
        Me.txtCompConcepto.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtCompConcepto.Enabled = False
        Me.txtCompConcepto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompConcepto.Location = New System.Drawing.Point(509, 78)
        Me.txtCompConcepto.Name = "txtCompConcepto"
        Me.txtCompConcepto.Size = New System.Drawing.Size(307, 21)
        Me.txtCompConcepto.TabIndex = 600
        '
        'txtCompMoneda
        '
        Me.txtCompMoneda.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtCompMoneda.Enabled = False
        Me.txtCompMoneda.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompMoneda.Location = New System.Drawing.Point(510, 33)
        Me.txtCompMoneda.Name = "txtCompMoneda"
        Me.txtCompMoneda.Size = New System.Drawing.Size(75, 21)
        Me.txtCompMoneda.TabIndex = 620
        '
        'txtCompSolicita
        '
        Me.txtCompSolicita.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtCompSolicita.Enabled = False
        Me.txtCompSolicita.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompSolicita.Location = New System.Drawing.Point(82, 78)
        Me.txtCompSolicita.Name = "txtCompSolicita"
        Me.txtCompSolicita.Size = New System.Drawing.Size(314, 21)
        Me.txtCompSolicita.TabIndex = 613
        '
        'GroupBox1
        '
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 512)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1014, 65)
        Me.GroupBox1.TabIndex = 622
        Me.GroupBox1.TabStop = False
        '
        'TabVerificarGasto
        '
        Me.TabVerificarGasto.Controls.Add(Me.Panel11)
        Me.TabVerificarGasto.Controls.Add(Me.Panel8)
        Me.TabVerificarGasto.Controls.Add(Me.Panel7)
        Me.TabVerificarGasto.Location = New System.Drawing.Point(4, 22)
        Me.TabVerificarGasto.Name = "TabVerificarGasto"
        Me.TabVerificarGasto.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabVerificarGasto.Size = New System.Drawing.Size(1020, 583)
        Me.TabVerificarGasto.TabIndex = 3
        Me.TabVerificarGasto.Text = "Verificación de gastos"
        Me.TabVerificarGasto.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Panel13)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(3, 119)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(1014, 404)
        Me.Panel11.TabIndex = 16
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.Panel12)
        Me.Panel13.Controls.Add(Me.Panel10)
        Me.Panel13.Controls.Add(Me.Panel9)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.Location = New System.Drawing.Point(0, 0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(1014, 404)
        Me.Panel13.TabIndex = 19
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.dgvVerificacion)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(1014, 144)
        Me.Panel12.TabIndex = 633
        '
        'dgvVerificacion
        '
        Me.dgvVerificacion.AllowUserToAddRows = False
        Me.dgvVerificacion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVerificacion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Renglon_VRF, Me.Col_Fecha_VRF, Me.Col_TipoGasto_VRF, Me.Col_Estatus_VRF, Me.Col_IVA8_VRF, Me.Col_IVA16_VRF, Me.Col_Subtotal_VRF, Me.Col_Total_VRF, Me.Col_EsXML_VRF, Me.Col_XML_VRF})
        Me.dgvVerificacion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvVerificacion.Location = New System.Drawing.Point(0, 0)
        Me.dgvVerificacion.Name = "dgvVerificacion"
        Me.dgvVerificacion.ReadOnly = True
        Me.dgvVerificacion.RowHeadersWidth = 51
        Me.dgvVerificacion.Size = New System.Drawing.Size(1014, 144)
        Me.dgvVerificacion.TabIndex = 625
        '
        'Col_Renglon_VRF
        '
        Me.Col_Renglon_VRF.HeaderText = "Renglon"
        Me.Col_Renglon_VRF.MinimumWidth = 6
        Me.Col_Renglon_VRF.Name = "Col_Renglon_VRF"
        Me.Col_Renglon_VRF.ReadOnly = True
        Me.Col_Renglon_VRF.Visible = False
        Me.Col_Renglon_VRF.Width = 125
        '
        'Col_Fecha_VRF
        '
        Me.Col_Fecha_VRF.HeaderText = "Fecha"
        Me.Col_Fecha_VRF.MinimumWidth = 6
        Me.Col_Fecha_VRF.Name = "Col_Fecha_VRF"
        Me.Col_Fecha_VRF.ReadOnly = True
        Me.Col_Fecha_VRF.Width = 125
        '
        'Col_TipoGasto_VRF
        '
        Me.Col_TipoGasto_VRF.HeaderText = "Tipo de Gasto"
        Me.Col_TipoGasto_VRF.MinimumWidth = 6
        Me.Col_TipoGasto_VRF.Name = "Col_TipoGasto_VRF"
        Me.Col_TipoGasto_VRF.ReadOnly = True
        Me.Col_TipoGasto_VRF.Width = 250
        '
        'Col_Estatus_VRF
        '
        Me.Col_Estatus_VRF.HeaderText = "Estatus"
        Me.Col_Estatus_VRF.MinimumWidth = 6
        Me.Col_Estatus_VRF.Name = "Col_Estatus_VRF"
        Me.Col_Estatus_VRF.ReadOnly = True
        Me.Col_Estatus_VRF.Width = 125
        '
        'Col_IVA8_VRF
        '
        Me.Col_IVA8_VRF.HeaderText = "IVA8%"
        Me.Col_IVA8_VRF.MinimumWidth = 6
        Me.Col_IVA8_VRF.Name = "Col_IVA8_VRF"
        Me.Col_IVA8_VRF.ReadOnly = True
        Me.Col_IVA8_VRF.Width = 125
        '
        'Col_IVA16_VRF
        '
        Me.Col_IVA16_VRF.HeaderText = "IVA16%"
        Me.Col_IVA16_VRF.MinimumWidth = 6
        Me.Col_IVA16_VRF.Name = "Col_IVA16_VRF"
        Me.Col_IVA16_VRF.ReadOnly = True
        Me.Col_IVA16_VRF.Width = 125
        '
        'Col_Subtotal_VRF
        '
        Me.Col_Subtotal_VRF.HeaderText = "Subtotal"
        Me.Col_Subtotal_VRF.MinimumWidth = 6
        Me.Col_Subtotal_VRF.Name = "Col_Subtotal_VRF"
        Me.Col_Subtotal_VRF.ReadOnly = True
        Me.Col_Subtotal_VRF.Width = 125
        '
        'Col_Total_VRF
        '
        Me.Col_Total_VRF.HeaderText = "Total"
        Me.Col_Total_VRF.MinimumWidth = 6
        Me.Col_Total_VRF.Name = "Col_Total_VRF"
        Me.Col_Total_VRF.ReadOnly = True
        Me.Col_Total_VRF.Width = 125
        '
        'Col_EsXML_VRF
        '
        Me.Col_EsXML_VRF.HeaderText = "EsXML"
        Me.Col_EsXML_VRF.MinimumWidth = 6
        Me.Col_EsXML_VRF.Name = "Col_EsXML_VRF"
        Me.Col_EsXML_VRF.ReadOnly = True
        Me.Col_EsXML_VRF.Visible = False
        Me.Col_EsXML_VRF.Width = 125
        '
        'Col_XML_VRF
        '
        Me.Col_XML_VRF.HeaderText = "Comprobante"
        Me.Col_XML_VRF.MinimumWidth = 6
        Me.Col_XML_VRF.Name = "Col_XML_VRF"
        Me.Col_XML_VRF.ReadOnly = True
        Me.Col_XML_VRF.Width = 650
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.grpEmisor)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel10.Location = New System.Drawing.Point(0, 144)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(1014, 96)
        Me.Panel10.TabIndex = 632
        '
        'grpEmisor
        '
        Me.grpEmisor.Controls.Add(Me.txtDescuento_VRF)
        Me.grpEmisor.Controls.Add(Me.Label41)
        Me.grpEmisor.Controls.Add(Me.txtFacturaPara)
        Me.grpEmisor.Controls.Add(Me.Label40)
        Me.grpEmisor.Controls.Add(Me.txtVFecha)
        Me.grpEmisor.Controls.Add(Me.txtvTotal)
        Me.grpEmisor.Controls.Add(Me.txtVSubtotal)
        Me.grpEmisor.Controls.Add(Me.txtVfolio)
        Me.grpEmisor.Controls.Add(Me.lblFolio)
        Me.grpEmisor.Controls.Add(Me.lblFecha)
        Me.grpEmisor.Controls.Add(Me.lblSubTotal)
        Me.grpEmisor.Controls.Add(Me.lblTotal)
        Me.grpEmisor.Controls.Add(Me.lblVENombre)
        Me.grpEmisor.Controls.Add(Me.txtVERFC)
        Me.grpEmisor.Controls.Add(Me.txtVENombre)
        Me.grpEmisor.Controls.Add(Me.lblNomEmisor)
        Me.grpEmisor.Controls.Add(Me.lblRFCEmisor)
        Me.grpEmisor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpEmisor.Location = New System.Drawing.Point(0, 0)
        Me.grpEmisor.Name = "grpEmisor"
        Me.grpEmisor.Size = New System.Drawing.Size(1014, 96)
        Me.grpEmisor.TabIndex = 19
        Me.grpEmisor.TabStop = False
        Me.grpEmisor.Text = "Datos Factura"
        '
        'txtDescuento_VRF
        '
        Me.txtDescuento_VRF.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDescuento_VRF.Enabled = False
        Me.txtDescuento_VRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescuento_VRF.Location = New System.Drawing.Point(583, 57)
        Me.txtDescuento_VRF.Name = "txtDescuento_VRF"
        Me.txtDescuento_VRF.ReadOnly = True
        Me.txtDescuento_VRF.Size = New System.Drawing.Size(80, 21)
        Me.txtDescuento_VRF.TabIndex = 630
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(498, 58)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(79, 16)
        Me.Label41.TabIndex = 629
        Me.Label41.Text = "Descuento: "
        '
        'txtFacturaPara
        '
        Me.txtFacturaPara.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFacturaPara.Enabled = False
        Me.txtFacturaPara.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFacturaPara.Location = New System.Drawing.Point(86, 28)
        Me.txtFacturaPara.Name = "txtFacturaPara"
        Me.txtFacturaPara.ReadOnly = True
        Me.txtFacturaPara.Size = New System.Drawing.Size(210, 21)
        Me.txtFacturaPara.TabIndex = 628
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(11, 31)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(78, 14)
        Me.Label40.TabIndex = 627
        Me.Label40.Text = "Factura Para:"
        '
        'txtVFecha
        '
        Me.txtVFecha.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtVFecha.Enabled = False
        Me.txtVFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVFecha.Location = New System.Drawing.Point(605, 25)
        Me.txtVFecha.Name = "txtVFecha"
        Me.txtVFecha.ReadOnly = True
        Me.txtVFecha.Size = New System.Drawing.Size(130, 21)
        Me.txtVFecha.TabIndex = 35
        '
        'txtvTotal
        '
        Me.txtvTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtvTotal.Enabled = False
        Me.txtvTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvTotal.Location = New System.Drawing.Point(892, 57)
        Me.txtvTotal.Name = "txtvTotal"
        Me.txtvTotal.ReadOnly = True
        Me.txtvTotal.Size = New System.Drawing.Size(142, 21)
        Me.txtvTotal.TabIndex = 34
        '
        'txtVSubtotal
        '
        Me.txtVSubtotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtVSubtotal.Enabled = False
        Me.txtVSubtotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVSubtotal.Location = New System.Drawing.Point(741, 56)
        Me.txtVSubtotal.Name = "txtVSubtotal"
        Me.txtVSubtotal.ReadOnly = True
        Me.txtVSubtotal.Size = New System.Drawing.Size(86, 21)
        Me.txtVSubtotal.TabIndex = 33
        '
        'txtVfolio
        '
        Me.txtVfolio.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtVfolio.Enabled = False
        Me.txtVfolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVfolio.Location = New System.Drawing.Point(390, 28)
        Me.txtVfolio.Name = "txtVfolio"
        Me.txtVfolio.ReadOnly = True
        Me.txtVfolio.Size = New System.Drawing.Size(102, 21)
        Me.txtVfolio.TabIndex = 31
        '
        'lblFolio
        '
        Me.lblFolio.AutoSize = True
        Me.lblFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolio.Location = New System.Drawing.Point(302, 31)
        Me.lblFolio.Name = "lblFolio"
        Me.lblFolio.Size = New System.Drawing.Size(92, 16)
        Me.lblFolio.TabIndex = 29
        Me.lblFolio.Text = "Folio Factura: "
        '
        'lblFecha
        '
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.Location = New System.Drawing.Point(511, 27)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(100, 16)
        Me.lblFecha.TabIndex = 30
        Me.lblFecha.Text = "Fecha Factura: "
        '
        'lblSubTotal
        '
        Me.lblSubTotal.AutoSize = True
        Me.lblSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTotal.Location = New System.Drawing.Point(672, 58)
        Me.lblSubTotal.Name = "lblSubTotal"
        Me.lblSubTotal.Size = New System.Drawing.Size(63, 16)
        Me.lblSubTotal.TabIndex = 28
        Me.lblSubTotal.Text = "Subtotal: "
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(841, 57)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(45, 16)
        Me.lblTotal.TabIndex = 27
        Me.lblTotal.Text = "Total: "
        '
        'lblVENombre
        '
        Me.lblVENombre.AutoSize = True
        Me.lblVENombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVENombre.Location = New System.Drawing.Point(6, 61)
        Me.lblVENombre.Name = "lblVENombre"
        Me.lblVENombre.Size = New System.Drawing.Size(108, 16)
        Me.lblVENombre.TabIndex = 21
        Me.lblVENombre.Text = "Nombre Emisor :"
        '
        'txtVERFC
        '
        Me.txtVERFC.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtVERFC.Enabled = False
        Me.txtVERFC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVERFC.Location = New System.Drawing.Point(861, 26)
        Me.txtVERFC.Name = "txtVERFC"
        Me.txtVERFC.ReadOnly = True
        Me.txtVERFC.Size = New System.Drawing.Size(172, 21)
        Me.txtVERFC.TabIndex = 20
        '
        'txtVENombre
        '
        Me.txtVENombre.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtVENombre.Enabled = False
        Me.txtVENombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVENombre.Location = New System.Drawing.Point(120, 59)
        Me.txtVENombre.Name = "txtVENombre"
        Me.txtVENombre.ReadOnly = True
        Me.txtVENombre.Size = New System.Drawing.Size(372, 21)
        Me.txtVENombre.TabIndex = 19
        '
        'lblNomEmisor
        '
        Me.lblNomEmisor.AutoSize = True
        Me.lblNomEmisor.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblNomEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomEmisor.Location = New System.Drawing.Point(3, 77)
        Me.lblNomEmisor.Name = "lblNomEmisor"
        Me.lblNomEmisor.Size = New System.Drawing.Size(0, 16)
        Me.lblNomEmisor.TabIndex = 8
        '
        'lblRFCEmisor
        '
        Me.lblRFCEmisor.AutoSize = True
        Me.lblRFCEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRFCEmisor.Location = New System.Drawing.Point(772, 27)
        Me.lblRFCEmisor.Name = "lblRFCEmisor"
        Me.lblRFCEmisor.Size = New System.Drawing.Size(83, 16)
        Me.lblRFCEmisor.TabIndex = 7
        Me.lblRFCEmisor.Text = "RFC Emisor:"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.dgvConceptos)
        Me.Panel9.Controls.Add(Me.lblTotalImpuestos)
        Me.Panel9.Controls.Add(Me.dgvImpuestos)
        Me.Panel9.Controls.Add(Me.Label44)
        Me.Panel9.Controls.Add(Me.Label42)
        Me.Panel9.Controls.Add(Me.Label43)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel9.Location = New System.Drawing.Point(0, 240)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1014, 164)
        Me.Panel9.TabIndex = 631
        '
        'dgvConceptos
        '
        Me.dgvConceptos.AllowUserToAddRows = False
        Me.dgvConceptos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvConceptos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColDescripcion, Me.ColValUnitario, Me.ColCantidad, Me.ColImporte})
        Me.dgvConceptos.Location = New System.Drawing.Point(12, 33)
        Me.dgvConceptos.Name = "dgvConceptos"
        Me.dgvConceptos.ReadOnly = True
        Me.dgvConceptos.RowHeadersWidth = 51
        Me.dgvConceptos.Size = New System.Drawing.Size(700, 120)
        Me.dgvConceptos.TabIndex = 0
        '
        'ColDescripcion
        '
        Me.ColDescripcion.HeaderText = "Descripcion"
        Me.ColDescripcion.MinimumWidth = 6
        Me.ColDescripcion.Name = "ColDescripcion"
        Me.ColDescripcion.ReadOnly = True
        Me.ColDescripcion.Width = 250
        '
        'ColValUnitario
        '
        Me.ColValUnitario.HeaderText = "Valor Unitario"
        Me.ColValUnitario.MinimumWidth = 6
        Me.ColValUnitario.Name = "ColValUnitario"
        Me.ColValUnitario.ReadOnly = True
        Me.ColValUnitario.Width = 125
        '
        'ColCantidad
        '
        Me.ColCantidad.HeaderText = "Cantidad"
        Me.ColCantidad.MinimumWidth = 6
        Me.ColCantidad.Name = "ColCantidad"
        Me.ColCantidad.ReadOnly = True
        Me.ColCantidad.Width = 125
        '
        'ColImporte
        '
        Me.ColImporte.HeaderText = "Importe"
        Me.ColImporte.MinimumWidth = 6
        Me.ColImporte.Name = "ColImporte"
        Me.ColImporte.ReadOnly = True
        Me.ColImporte.Width = 125
        '
        'lblTotalImpuestos
        '
        Me.lblTotalImpuestos.AutoSize = True
        Me.lblTotalImpuestos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalImpuestos.Location = New System.Drawing.Point(1128, 11)
        Me.lblTotalImpuestos.Name = "lblTotalImpuestos"
        Me.lblTotalImpuestos.Size = New System.Drawing.Size(14, 20)
        Me.lblTotalImpuestos.TabIndex = 630
        Me.lblTotalImpuestos.Text = "."
        '
        'dgvImpuestos
        '
        Me.dgvImpuestos.AllowUserToAddRows = False
        Me.dgvImpuestos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImpuestos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Descripcion_Imp, Me.Col_Cuota_imp, Me.Col_Importe_imp})
        Me.dgvImpuestos.Location = New System.Drawing.Point(722, 33)
        Me.dgvImpuestos.Name = "dgvImpuestos"
        Me.dgvImpuestos.ReadOnly = True
        Me.dgvImpuestos.RowHeadersWidth = 51
        Me.dgvImpuestos.Size = New System.Drawing.Size(486, 120)
        Me.dgvImpuestos.TabIndex = 626
        '
        'Col_Descripcion_Imp
        '
        Me.Col_Descripcion_Imp.HeaderText = "Descripcion"
        Me.Col_Descripcion_Imp.MinimumWidth = 6
        Me.Col_Descripcion_Imp.Name = "Col_Descripcion_Imp"
        Me.Col_Descripcion_Imp.ReadOnly = True
        Me.Col_Descripcion_Imp.Width = 125
        '
        'Col_Cuota_imp
        '
        Me.Col_Cuota_imp.HeaderText = "Cuota"
        Me.Col_Cuota_imp.MinimumWidth = 6
        Me.Col_Cuota_imp.Name = "Col_Cuota_imp"
        Me.Col_Cuota_imp.ReadOnly = True
        Me.Col_Cuota_imp.Width = 150
        '
        'Col_Importe_imp
        '
        Me.Col_Importe_imp.HeaderText = "Importe"
        Me.Col_Importe_imp.MinimumWidth = 6
        Me.Col_Importe_imp.Name = "Col_Importe_imp"
        Me.Col_Importe_imp.ReadOnly = True
        Me.Col_Importe_imp.Width = 150
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(14, 6)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(97, 24)
        Me.Label44.TabIndex = 629
        Me.Label44.Text = "Articulos."
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(724, 6)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(256, 24)
        Me.Label42.TabIndex = 627
        Me.Label42.Text = "Información de impuestos."
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(985, 11)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(138, 20)
        Me.Label43.TabIndex = 628
        Me.Label43.Text = "Total Impuestos"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.GroupBox9)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(3, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1014, 116)
        Me.Panel8.TabIndex = 1
        '
        'btnVerFacturaPDF
        '
        Me.btnVerFacturaPDF.BackColor = System.Drawing.Color.White
        Me.btnVerFacturaPDF.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnVerFacturaPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVerFacturaPDF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.btnVerFacturaPDF.Location = New System.Drawing.Point(731, 72)
        Me.btnVerFacturaPDF.Name = "btnVerFacturaPDF"
        Me.btnVerFacturaPDF.Size = New System.Drawing.Size(325, 30)
        Me.btnVerFacturaPDF.TabIndex = 33
        Me.btnVerFacturaPDF.Text = "📄 Ver Factura (PDF)"
        Me.btnVerFacturaPDF.UseVisualStyleBackColor = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.btnVerFacturaPDF)
        Me.GroupBox9.Controls.Add(Me.txtEstatusSolicitud_VRF)
        Me.GroupBox9.Controls.Add(Me.txtDiferencia)
        Me.GroupBox9.Controls.Add(Me.Label32)
        Me.GroupBox9.Controls.Add(Me.dtFecha_VRF)
        Me.GroupBox9.Controls.Add(Me.Label36)
        Me.GroupBox9.Controls.Add(Me.txtComprobado_VRF)
        Me.GroupBox9.Controls.Add(Me.btnAprobarTodo)
        Me.GroupBox9.Controls.Add(Me.txtSolicitud_VRF)
        Me.GroupBox9.Controls.Add(Me.Label35)
        Me.GroupBox9.Controls.Add(Me.btnCambiarEstatus)
        Me.GroupBox9.Controls.Add(Me.Label30)
        Me.GroupBox9.Controls.Add(Me.btnVerRegistro)
        Me.GroupBox9.Controls.Add(Me.Label37)
        Me.GroupBox9.Controls.Add(Me.txtAprobado_VRF)
        Me.GroupBox9.Controls.Add(Me.Label38)
        Me.GroupBox9.Controls.Add(Me.Label29)
        Me.GroupBox9.Controls.Add(Me.txtSolicitado_VRF)
        Me.GroupBox9.Controls.Add(Me.Label39)
        Me.GroupBox9.Controls.Add(Me.txt_Concepto_VRF)
        Me.GroupBox9.Controls.Add(Me.txtSolicita_VRF)
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(1014, 110)
        Me.GroupBox9.TabIndex = 623
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Datos de la Solicitud"
        '
        'txtEstatusSolicitud_VRF
        '
        Me.txtEstatusSolicitud_VRF.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtEstatusSolicitud_VRF.Enabled = False
        Me.txtEstatusSolicitud_VRF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstatusSolicitud_VRF.Location = New System.Drawing.Point(62, 29)
        Me.txtEstatusSolicitud_VRF.Name = "txtEstatusSolicitud_VRF"
        Me.txtEstatusSolicitud_VRF.Size = New System.Drawing.Size(29, 21)
        Me.txtEstatusSolicitud_VRF.TabIndex = 627
        Me.txtEstatusSolicitud_VRF.Visible = False
        '
        'txtDiferencia
        '
        Me.txtDiferencia.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDiferencia.Enabled = False
        Me.txtDiferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiferencia.Location = New System.Drawing.Point(808, 81)
        Me.txtDiferencia.Name = "txtDiferencia"
        Me.txtDiferencia.ReadOnly = True
        Me.txtDiferencia.Size = New System.Drawing.Size(149, 24)
        Me.txtDiferencia.TabIndex = 626
        Me.txtDiferencia.Text = "0"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(728, 85)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(71, 14)
        Me.Label32.TabIndex = 625
        Me.Label32.Text = "Diferencia:"
        '
        'dtFecha_VRF
        '
        Me.dtFecha_VRF.Enabled = False
        Me.dtFecha_VRF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtFecha_VRF.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFecha_VRF.Location = New System.Drawing.Point(334, 79)
        Me.dtFecha_VRF.Name = "dtFecha_VRF"
        Me.dtFecha_VRF.Size = New System.Drawing.Size(97, 21)
        Me.dtFecha_VRF.TabIndex = 623
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(272, 84)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(55, 14)
        Me.Label36.TabIndex = 624
        Me.Label36.Text = " Fecha  :"
        '
        'txtComprobado_VRF
        '
        Me.txtComprobado_VRF.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtComprobado_VRF.Enabled = False
        Me.txtComprobado_VRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComprobado_VRF.Location = New System.Drawing.Point(562, 47)
        Me.txtComprobado_VRF.Name = "txtComprobado_VRF"
        Me.txtComprobado_VRF.ReadOnly = True
        Me.txtComprobado_VRF.Size = New System.Drawing.Size(149, 24)
        Me.txtComprobado_VRF.TabIndex = 31
        Me.txtComprobado_VRF.Text = "0"
        '
        'btnAprobarTodo
        '
        Me.btnAprobarTodo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAprobarTodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAprobarTodo.Image = CType(resources.GetObject("btnAprobarTodo.Image"), System.Drawing.Image)
        Me.btnAprobarTodo.Location = New System.Drawing.Point(938, 11)
        Me.btnAprobarTodo.Name = "btnAprobarTodo"
        Me.btnAprobarTodo.Size = New System.Drawing.Size(118, 57)
        Me.btnAprobarTodo.TabIndex = 32
        Me.btnAprobarTodo.Text = "Aprobar Todo"
        Me.btnAprobarTodo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAprobarTodo.UseVisualStyleBackColor = True
        '
        'txtSolicitud_VRF
        '
        Me.txtSolicitud_VRF.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSolicitud_VRF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSolicitud_VRF.Enabled = False
        Me.txtSolicitud_VRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSolicitud_VRF.Location = New System.Drawing.Point(117, 80)
        Me.txtSolicitud_VRF.Name = "txtSolicitud_VRF"
        Me.txtSolicitud_VRF.Size = New System.Drawing.Size(149, 20)
        Me.txtSolicitud_VRF.TabIndex = 622
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(6, 81)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(61, 16)
        Me.Label35.TabIndex = 621
        Me.Label35.Text = "Solicitud:"
        '
        'btnCambiarEstatus
        '
        Me.btnCambiarEstatus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCambiarEstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCambiarEstatus.Image = CType(resources.GetObject("btnCambiarEstatus.Image"), System.Drawing.Image)
        Me.btnCambiarEstatus.Location = New System.Drawing.Point(843, 11)
        Me.btnCambiarEstatus.Name = "btnCambiarEstatus"
        Me.btnCambiarEstatus.Size = New System.Drawing.Size(86, 57)
        Me.btnCambiarEstatus.TabIndex = 27
        Me.btnCambiarEstatus.Text = "Aprobar"
        Me.btnCambiarEstatus.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCambiarEstatus.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label30.Location = New System.Drawing.Point(440, 50)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(116, 14)
        Me.Label30.TabIndex = 30
        Me.Label30.Text = "Total  Comprobado:"
        '
        'btnVerRegistro
        '
        Me.btnVerRegistro.BackColor = System.Drawing.Color.White
        Me.btnVerRegistro.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnVerRegistro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVerRegistro.Image = CType(resources.GetObject("btnVerRegistro.Image"), System.Drawing.Image)
        Me.btnVerRegistro.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVerRegistro.Location = New System.Drawing.Point(731, 11)
        Me.btnVerRegistro.Name = "btnVerRegistro"
        Me.btnVerRegistro.Size = New System.Drawing.Size(101, 57)
        Me.btnVerRegistro.TabIndex = 26
        Me.btnVerRegistro.Text = "Ver registro"
        Me.btnVerRegistro.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVerRegistro.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnVerRegistro.UseVisualStyleBackColor = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(440, 23)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(98, 14)
        Me.Label37.TabIndex = 612
        Me.Label37.Text = "Total  Solicitado:"
        '
        'txtAprobado_VRF
        '
        Me.txtAprobado_VRF.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAprobado_VRF.Enabled = False
        Me.txtAprobado_VRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAprobado_VRF.Location = New System.Drawing.Point(562, 79)
        Me.txtAprobado_VRF.Name = "txtAprobado_VRF"
        Me.txtAprobado_VRF.ReadOnly = True
        Me.txtAprobado_VRF.Size = New System.Drawing.Size(149, 24)
        Me.txtAprobado_VRF.TabIndex = 29
        Me.txtAprobado_VRF.Text = "0"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(6, 58)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(111, 13)
        Me.Label38.TabIndex = 603
        Me.Label38.Text = "Concepto del Gasto:  "
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label29.Location = New System.Drawing.Point(442, 85)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(96, 14)
        Me.Label29.TabIndex = 28
        Me.Label29.Text = "Total Aprobado:"
        '
        'txtSolicitado_VRF
        '
        Me.txtSolicitado_VRF.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtSolicitado_VRF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSolicitado_VRF.Enabled = False
        Me.txtSolicitado_VRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSolicitado_VRF.Location = New System.Drawing.Point(563, 18)
        Me.txtSolicitado_VRF.Name = "txtSolicitado_VRF"
        Me.txtSolicitado_VRF.Size = New System.Drawing.Size(148, 23)
        Me.txtSolicitado_VRF.TabIndex = 611
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(7, 31)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(56, 14)
        Me.Label39.TabIndex = 604
        Me.Label39.Text = "Solicita  :"
        '
        'txt_Concepto_VRF
        '
        Me.txt_Concepto_VRF.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Concepto_VRF.Enabled = False
        Me.txt_Concepto_VRF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Concepto_VRF.Location = New System.Drawing.Point(117, 53)
        Me.txt_Concepto_VRF.Name = "txt_Concepto_VRF"
        Me.txt_Concepto_VRF.Size = New System.Drawing.Size(314, 21)
        Me.txt_Concepto_VRF.TabIndex = 600
        '
        'txtSolicita_VRF
        '
        Me.txtSolicita_VRF.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtSolicita_VRF.Enabled = False
        Me.txtSolicita_VRF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSolicita_VRF.Location = New System.Drawing.Point(117, 23)
        Me.txtSolicita_VRF.Name = "txtSolicita_VRF"
        Me.txtSolicita_VRF.Size = New System.Drawing.Size(314, 21)
        Me.txtSolicita_VRF.TabIndex = 613
        '
        'Panel7
        '
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(3, 523)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1014, 57)
        Me.Panel7.TabIndex = 0
        '
        'OpenXML
        '
        Me.OpenXML.FileName = "OpenFileDialog1"
        '
        'SolicitudDeGastos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 609)
        Me.Controls.Add(Me.FrameOpciones)
        Me.Controls.Add(Me.SSTab)
        Me.Name = "SolicitudDeGastos"
        Me.Text = "SolicitudDeGastos"
        Me.FrameOpciones.ResumeLayout(False)
        Me.TabSolicitud.ResumeLayout(False)
        Me.Fra_Pedidos.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.TabIndice.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.SSTab.ResumeLayout(False)
        Me.TabComprobacion.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.dgvComprobante, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabVerificarGasto.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        CType(Me.dgvVerificacion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.grpEmisor.ResumeLayout(False)
        Me.grpEmisor.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.dgvConceptos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvImpuestos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
