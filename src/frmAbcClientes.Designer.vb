Partial Class frmAbcClientes
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbcClientes))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.chk_F_UsanIvaFrontera = New System.Windows.Forms.CheckBox()
        Me.cboNRegistros = New System.Windows.Forms.ComboBox()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtFiltroNombre = New System.Windows.Forms.TextBox()
        Me.CboEstatusConsulta = New System.Windows.Forms.ComboBox()
        Me.CmdReporte = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.txtNombreClienteConsulta = New System.Windows.Forms.TextBox()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.chkTopRegs = New System.Windows.Forms.CheckBox()
        Me.chkSinVendedor = New System.Windows.Forms.CheckBox()
        Me.chkSuspendidos = New System.Windows.Forms.CheckBox()
        Me.chk_SinSucConMovtos = New System.Windows.Forms.CheckBox()
        Me.chk_MultiSucursal = New System.Windows.Forms.CheckBox()
        Me.chk_MonoSucursal = New System.Windows.Forms.CheckBox()
        Me.chk_SinSucursal = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CboSucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.BtnBuscaProv = New System.Windows.Forms.Button()
        Me.TxtClienteConsulta = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.SStab = New System.Windows.Forms.TabControl()
        Me.TabIndice = New System.Windows.Forms.TabPage()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Col_Sucursal = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColIdCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRFC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.col_Vendedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_FechaAlta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRegimenFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colContactos = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColCtasBank = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColDir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEntreCalles = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColColonia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCiudad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCredito = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colPlazo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabGeneral = New System.Windows.Forms.TabPage()
        Me.cmb_Canal = New System.Windows.Forms.ComboBox()
        Me.lbl_can = New System.Windows.Forms.Label()
        Me.cmb_Segmento = New System.Windows.Forms.ComboBox()
        Me.lbl_Seg = New System.Windows.Forms.Label()
        Me.txtNumRegIdTrib = New System.Windows.Forms.TextBox()
        Me.txtNumInterior = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtNumExterior = New System.Windows.Forms.TextBox()
        Me.Cbo_RegimenFiscal = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtNumInteriorS = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtNumExteriorS = New System.Windows.Forms.TextBox()
        Me.btnCopiarDirFiscal = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btnEliminarsucursal = New System.Windows.Forms.Button()
        Me.cmbEstatus = New System.Windows.Forms.ComboBox()
        Me.btnAgregarSucursal = New System.Windows.Forms.Button()
        Me.cmbsucursal = New System.Windows.Forms.ComboBox()
        Me.CmbColoniaS = New System.Windows.Forms.ComboBox()
        Me.CmbCiudadS = New System.Windows.Forms.ComboBox()
        Me.txtEntreCallesS = New System.Windows.Forms.TextBox()
        Me.txtCodigoPostalS = New System.Windows.Forms.TextBox()
        Me.txtDireccionS = New System.Windows.Forms.TextBox()
        Me.CmbPaisS = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.CmbEstadoS = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.dgvClienteSucursal = New System.Windows.Forms.DataGridView()
        Me.Col_SucRel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Vendedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_NomVendedor = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Col_DireccionS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_entreCallesS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ColoniaS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_CPostalS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_CiudadS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_EdoS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PaisS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_c_paisS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_NumExt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_NumInt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gBoxCob = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CboDiaConsulta = New System.Windows.Forms.ComboBox()
        Me.CboDiaRevision = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.CboDiaPago = New System.Windows.Forms.ComboBox()
        Me.hr_ini = New System.Windows.Forms.DateTimePicker()
        Me.hr_fin = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.hc_ini = New System.Windows.Forms.DateTimePicker()
        Me.hc_fin = New System.Windows.Forms.DateTimePicker()
        Me.CmbColonia = New System.Windows.Forms.ComboBox()
        Me.CmbCiudad = New System.Windows.Forms.ComboBox()
        Me.chk_UsaIvaFrontera = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboUsoCFDI = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboFormaPago = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCtaBancaria = New System.Windows.Forms.Button()
        Me.txtCtaBancaria = New System.Windows.Forms.TextBox()
        Me.CboMetodoPago = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtPlazo = New System.Windows.Forms.ComboBox()
        Me.CboLista = New System.Windows.Forms.ComboBox()
        Me.txtLimite = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtCuentaContable2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCuentaContable1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtRfc = New System.Windows.Forms.TextBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.txtEntreCalles = New System.Windows.Forms.TextBox()
        Me.txtCodigoPostal = New System.Windows.Forms.TextBox()
        Me.txtDireccion = New System.Windows.Forms.TextBox()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.CmbPais = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.CmbEstado = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtTipoCliente = New System.Windows.Forms.TextBox()
        Me.ListaImagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancela = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.cmdConsultar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.frameAcciones = New System.Windows.Forms.GroupBox()
        Me.btn_sla = New System.Windows.Forms.Button()
        Me.FrameConsultas.SuspendLayout()
        Me.SStab.SuspendLayout()
        Me.TabIndice.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabGeneral.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvClienteSucursal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gBoxCob.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.frameAcciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'chk_F_UsanIvaFrontera
        '
        Me.chk_F_UsanIvaFrontera.AutoSize = True
        Me.chk_F_UsanIvaFrontera.BackColor = System.Drawing.Color.LightBlue
        Me.chk_F_UsanIvaFrontera.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_F_UsanIvaFrontera.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chk_F_UsanIvaFrontera.Location = New System.Drawing.Point(299, 93)
        Me.chk_F_UsanIvaFrontera.Name = "chk_F_UsanIvaFrontera"
        Me.chk_F_UsanIvaFrontera.Size = New System.Drawing.Size(126, 17)
        Me.chk_F_UsanIvaFrontera.TabIndex = 453
        Me.chk_F_UsanIvaFrontera.Text = "Usan Iva frontera"
        Me.chk_F_UsanIvaFrontera.UseVisualStyleBackColor = False
        '
        'cboNRegistros
        '
        Me.cboNRegistros.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboNRegistros.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNRegistros.FormattingEnabled = True
        Me.cboNRegistros.Items.AddRange(New Object() {"TODOS", "200"})
        Me.cboNRegistros.Location = New System.Drawing.Point(1005, 90)
        Me.cboNRegistros.Name = "cboNRegistros"
        Me.cboNRegistros.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboNRegistros.Size = New System.Drawing.Size(100, 21)
        Me.cboNRegistros.TabIndex = 452
        Me.cboNRegistros.Text = "200"
        '
        'BtnExporta_a_Excel
        '
        Me.BtnExporta_a_Excel.BackColor = System.Drawing.Color.White
        Me.BtnExporta_a_Excel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnExporta_a_Excel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnExporta_a_Excel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnExporta_a_Excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExporta_a_Excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExporta_a_Excel.Image = CType(resources.GetObject("BtnExporta_a_Excel.Image"), System.Drawing.Image)
        Me.BtnExporta_a_Excel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(668, 65)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(85, 45)
        Me.BtnExporta_a_Excel.TabIndex = 450
        Me.BtnExporta_a_Excel.Text = "&Exportar Excel"
        Me.BtnExporta_a_Excel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExporta_a_Excel.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(6, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(83, 13)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "Nombre o RFC :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(7, 94)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(83, 13)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "Estatus            :"
        '
        'TxtFiltroNombre
        '
        Me.TxtFiltroNombre.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtFiltroNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltroNombre.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltroNombre.Location = New System.Drawing.Point(98, 20)
        Me.TxtFiltroNombre.Name = "TxtFiltroNombre"
        Me.TxtFiltroNombre.Size = New System.Drawing.Size(326, 21)
        Me.TxtFiltroNombre.TabIndex = 2
        '
        'CboEstatusConsulta
        '
        Me.CboEstatusConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboEstatusConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEstatusConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboEstatusConsulta.FormattingEnabled = True
        Me.CboEstatusConsulta.Items.AddRange(New Object() {"TODOS", "NORMAL", "CANCELADO", "SUSPENDIDO"})
        Me.CboEstatusConsulta.Location = New System.Drawing.Point(98, 92)
        Me.CboEstatusConsulta.Name = "CboEstatusConsulta"
        Me.CboEstatusConsulta.Size = New System.Drawing.Size(100, 21)
        Me.CboEstatusConsulta.TabIndex = 6
        '
        'CmdReporte
        '
        Me.CmdReporte.BackColor = System.Drawing.Color.White
        Me.CmdReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdReporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdReporte.Image = CType(resources.GetObject("CmdReporte.Image"), System.Drawing.Image)
        Me.CmdReporte.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdReporte.Location = New System.Drawing.Point(668, 64)
        Me.CmdReporte.Name = "CmdReporte"
        Me.CmdReporte.Size = New System.Drawing.Size(85, 45)
        Me.CmdReporte.TabIndex = 8
        Me.CmdReporte.Text = "&Reporte"
        Me.CmdReporte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdReporte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdReporte.UseVisualStyleBackColor = False
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.BackColor = System.Drawing.Color.White
        Me.cmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefrescar.Image = CType(resources.GetObject("cmdRefrescar.Image"), System.Drawing.Image)
        Me.cmdRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRefrescar.Location = New System.Drawing.Point(578, 66)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(85, 45)
        Me.cmdRefrescar.TabIndex = 7
        Me.cmdRefrescar.Text = "&Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'txtNombreClienteConsulta
        '
        Me.txtNombreClienteConsulta.BackColor = System.Drawing.Color.White
        Me.txtNombreClienteConsulta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreClienteConsulta.Enabled = False
        Me.txtNombreClienteConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreClienteConsulta.Location = New System.Drawing.Point(190, 45)
        Me.txtNombreClienteConsulta.Name = "txtNombreClienteConsulta"
        Me.txtNombreClienteConsulta.Size = New System.Drawing.Size(235, 21)
        Me.txtNombreClienteConsulta.TabIndex = 5
        '
        'FrameConsultas
        '
        Me.FrameConsultas.Controls.Add(Me.chkTopRegs)
        Me.FrameConsultas.Controls.Add(Me.chkSinVendedor)
        Me.FrameConsultas.Controls.Add(Me.chkSuspendidos)
        Me.FrameConsultas.Controls.Add(Me.chk_SinSucConMovtos)
        Me.FrameConsultas.Controls.Add(Me.chk_MultiSucursal)
        Me.FrameConsultas.Controls.Add(Me.chk_MonoSucursal)
        Me.FrameConsultas.Controls.Add(Me.chk_SinSucursal)
        Me.FrameConsultas.Controls.Add(Me.Label9)
        Me.FrameConsultas.Controls.Add(Me.CboSucursalConsulta)
        Me.FrameConsultas.Controls.Add(Me.chk_F_UsanIvaFrontera)
        Me.FrameConsultas.Controls.Add(Me.cboNRegistros)
        Me.FrameConsultas.Controls.Add(Me.BtnExporta_a_Excel)
        Me.FrameConsultas.Controls.Add(Me.Label19)
        Me.FrameConsultas.Controls.Add(Me.Label18)
        Me.FrameConsultas.Controls.Add(Me.TxtFiltroNombre)
        Me.FrameConsultas.Controls.Add(Me.CboEstatusConsulta)
        Me.FrameConsultas.Controls.Add(Me.CmdReporte)
        Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
        Me.FrameConsultas.Controls.Add(Me.txtNombreClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.BtnBuscaProv)
        Me.FrameConsultas.Controls.Add(Me.TxtClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label58)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(0, 398)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Size = New System.Drawing.Size(1117, 115)
        Me.FrameConsultas.TabIndex = 16
        Me.FrameConsultas.TabStop = False
        Me.FrameConsultas.Text = "Consultar Cliente :"
        '
        'chkTopRegs
        '
        Me.chkTopRegs.AutoSize = True
        Me.chkTopRegs.BackColor = System.Drawing.Color.LightBlue
        Me.chkTopRegs.Checked = True
        Me.chkTopRegs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTopRegs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTopRegs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkTopRegs.Location = New System.Drawing.Point(879, 92)
        Me.chkTopRegs.Name = "chkTopRegs"
        Me.chkTopRegs.Size = New System.Drawing.Size(138, 17)
        Me.chkTopRegs.TabIndex = 563
        Me.chkTopRegs.Text = "Registros a Mostrar"
        Me.chkTopRegs.UseVisualStyleBackColor = False
        '
        'chkSinVendedor
        '
        Me.chkSinVendedor.BackColor = System.Drawing.Color.LavenderBlush
        Me.chkSinVendedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSinVendedor.ForeColor = System.Drawing.Color.IndianRed
        Me.chkSinVendedor.Location = New System.Drawing.Point(784, 45)
        Me.chkSinVendedor.Name = "chkSinVendedor"
        Me.chkSinVendedor.Size = New System.Drawing.Size(107, 34)
        Me.chkSinVendedor.TabIndex = 562
        Me.chkSinVendedor.Text = "Sin Vendedor"
        Me.chkSinVendedor.UseVisualStyleBackColor = False
        '
        'chkSuspendidos
        '
        Me.chkSuspendidos.BackColor = System.Drawing.Color.LightPink
        Me.chkSuspendidos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSuspendidos.ForeColor = System.Drawing.Color.Brown
        Me.chkSuspendidos.Location = New System.Drawing.Point(1005, 6)
        Me.chkSuspendidos.Name = "chkSuspendidos"
        Me.chkSuspendidos.Size = New System.Drawing.Size(107, 34)
        Me.chkSuspendidos.TabIndex = 561
        Me.chkSuspendidos.Text = "Suspendidos"
        Me.chkSuspendidos.UseVisualStyleBackColor = False
        '
        'chk_SinSucConMovtos
        '
        Me.chk_SinSucConMovtos.BackColor = System.Drawing.Color.Linen
        Me.chk_SinSucConMovtos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_SinSucConMovtos.ForeColor = System.Drawing.Color.Chocolate
        Me.chk_SinSucConMovtos.Location = New System.Drawing.Point(1005, 45)
        Me.chk_SinSucConMovtos.Name = "chk_SinSucConMovtos"
        Me.chk_SinSucConMovtos.Size = New System.Drawing.Size(107, 34)
        Me.chk_SinSucConMovtos.TabIndex = 560
        Me.chk_SinSucConMovtos.Text = "Sin Sucursal con Movtos"
        Me.chk_SinSucConMovtos.UseVisualStyleBackColor = False
        '
        'chk_MultiSucursal
        '
        Me.chk_MultiSucursal.BackColor = System.Drawing.Color.Cornsilk
        Me.chk_MultiSucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_MultiSucursal.ForeColor = System.Drawing.Color.CadetBlue
        Me.chk_MultiSucursal.Location = New System.Drawing.Point(896, 45)
        Me.chk_MultiSucursal.Name = "chk_MultiSucursal"
        Me.chk_MultiSucursal.Size = New System.Drawing.Size(107, 34)
        Me.chk_MultiSucursal.TabIndex = 559
        Me.chk_MultiSucursal.Text = "Multi Sucursal"
        Me.chk_MultiSucursal.UseVisualStyleBackColor = False
        '
        'chk_MonoSucursal
        '
        Me.chk_MonoSucursal.BackColor = System.Drawing.Color.Cornsilk
        Me.chk_MonoSucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_MonoSucursal.ForeColor = System.Drawing.Color.Goldenrod
        Me.chk_MonoSucursal.Location = New System.Drawing.Point(895, 7)
        Me.chk_MonoSucursal.Name = "chk_MonoSucursal"
        Me.chk_MonoSucursal.Size = New System.Drawing.Size(107, 34)
        Me.chk_MonoSucursal.TabIndex = 558
        Me.chk_MonoSucursal.Text = "Mono Sucursal"
        Me.chk_MonoSucursal.UseVisualStyleBackColor = False
        '
        'chk_SinSucursal
        '
        Me.chk_SinSucursal.BackColor = System.Drawing.Color.LavenderBlush
        Me.chk_SinSucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_SinSucursal.ForeColor = System.Drawing.Color.IndianRed
        Me.chk_SinSucursal.Location = New System.Drawing.Point(784, 7)
        Me.chk_SinSucursal.Name = "chk_SinSucursal"
        Me.chk_SinSucursal.Size = New System.Drawing.Size(107, 34)
        Me.chk_SinSucursal.TabIndex = 556
        Me.chk_SinSucursal.Text = "Sin Sucursal"
        Me.chk_SinSucursal.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 70)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 13)
        Me.Label9.TabIndex = 555
        Me.Label9.Text = "Sucursal           :"
        '
        'CboSucursalConsulta
        '
        Me.CboSucursalConsulta.BackColor = System.Drawing.Color.White
        Me.CboSucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursalConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSucursalConsulta.FormattingEnabled = True
        Me.CboSucursalConsulta.Items.AddRange(New Object() {"TODAS"})
        Me.CboSucursalConsulta.Location = New System.Drawing.Point(98, 68)
        Me.CboSucursalConsulta.Name = "CboSucursalConsulta"
        Me.CboSucursalConsulta.Size = New System.Drawing.Size(168, 21)
        Me.CboSucursalConsulta.TabIndex = 554
        '
        'BtnBuscaProv
        '
        Me.BtnBuscaProv.Image = CType(resources.GetObject("BtnBuscaProv.Image"), System.Drawing.Image)
        Me.BtnBuscaProv.Location = New System.Drawing.Point(167, 42)
        Me.BtnBuscaProv.Name = "BtnBuscaProv"
        Me.BtnBuscaProv.Size = New System.Drawing.Size(21, 23)
        Me.BtnBuscaProv.TabIndex = 4
        Me.BtnBuscaProv.UseVisualStyleBackColor = True
        '
        'TxtClienteConsulta
        '
        Me.TxtClienteConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtClienteConsulta.Location = New System.Drawing.Point(98, 45)
        Me.TxtClienteConsulta.MaxLength = 7
        Me.TxtClienteConsulta.Name = "TxtClienteConsulta"
        Me.TxtClienteConsulta.Size = New System.Drawing.Size(65, 20)
        Me.TxtClienteConsulta.TabIndex = 3
        Me.TxtClienteConsulta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(6, 47)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(83, 13)
        Me.Label58.TabIndex = 16
        Me.Label58.Text = "Cliente             :"
        '
        'SStab
        '
        Me.SStab.Controls.Add(Me.TabIndice)
        Me.SStab.Controls.Add(Me.TabGeneral)
        Me.SStab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SStab.Location = New System.Drawing.Point(0, 0)
        Me.SStab.Name = "SStab"
        Me.SStab.SelectedIndex = 0
        Me.SStab.Size = New System.Drawing.Size(1125, 539)
        Me.SStab.TabIndex = 13
        '
        'TabIndice
        '
        Me.TabIndice.Controls.Add(Me.FrameConsultas)
        Me.TabIndice.Controls.Add(Me.Grid)
        Me.TabIndice.Location = New System.Drawing.Point(4, 22)
        Me.TabIndice.Name = "TabIndice"
        Me.TabIndice.Size = New System.Drawing.Size(1117, 513)
        Me.TabIndice.TabIndex = 5
        Me.TabIndice.Text = "Detalle General de Clientes"
        Me.TabIndice.UseVisualStyleBackColor = True
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Grid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Grid.ColumnHeadersHeight = 29
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Sucursal, Me.ColIdCliente, Me.ColNombre, Me.ColTipo, Me.ColRFC, Me.ColEstatus, Me.col_Vendedor, Me.Col_FechaAlta, Me.ColRegimenFiscal, Me.colContactos, Me.ColCtasBank, Me.ColDir, Me.ColEntreCalles, Me.ColColonia, Me.ColCiudad, Me.ColEdo, Me.ColPais, Me.ColCP, Me.ColCredito, Me.colPlazo, Me.ColFum, Me.ColUsuario})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.EnableHeadersVisualStyles = False
        Me.Grid.GridColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Name = "Grid"
        Me.Grid.ReadOnly = True
        Me.Grid.RowHeadersVisible = False
        Me.Grid.RowHeadersWidth = 51
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial Narrow", 10.8!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Grid.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(1117, 394)
        Me.Grid.TabIndex = 0
        '
        'Col_Sucursal
        '
        Me.Col_Sucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Col_Sucursal.HeaderText = "Sucursal"
        Me.Col_Sucursal.MinimumWidth = 6
        Me.Col_Sucursal.Name = "Col_Sucursal"
        Me.Col_Sucursal.ReadOnly = True
        Me.Col_Sucursal.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col_Sucursal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Col_Sucursal.Width = 86
        '
        'ColIdCliente
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.ColIdCliente.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColIdCliente.HeaderText = "Cliente"
        Me.ColIdCliente.MinimumWidth = 6
        Me.ColIdCliente.Name = "ColIdCliente"
        Me.ColIdCliente.ReadOnly = True
        Me.ColIdCliente.Width = 55
        '
        'ColNombre
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.NullValue = Nothing
        Me.ColNombre.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColNombre.HeaderText = "Nombre del Cliente"
        Me.ColNombre.MinimumWidth = 6
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.ReadOnly = True
        Me.ColNombre.Width = 260
        '
        'ColTipo
        '
        Me.ColTipo.HeaderText = "Tipo Cliente"
        Me.ColTipo.MinimumWidth = 6
        Me.ColTipo.Name = "ColTipo"
        Me.ColTipo.ReadOnly = True
        Me.ColTipo.Width = 125
        '
        'ColRFC
        '
        Me.ColRFC.HeaderText = "RFC-Cliente"
        Me.ColRFC.MinimumWidth = 6
        Me.ColRFC.Name = "ColRFC"
        Me.ColRFC.ReadOnly = True
        Me.ColRFC.Width = 110
        '
        'ColEstatus
        '
        Me.ColEstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.MinimumWidth = 6
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.ReadOnly = True
        Me.ColEstatus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColEstatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColEstatus.Width = 78
        '
        'col_Vendedor
        '
        Me.col_Vendedor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.col_Vendedor.HeaderText = "Vendedor"
        Me.col_Vendedor.MinimumWidth = 6
        Me.col_Vendedor.Name = "col_Vendedor"
        Me.col_Vendedor.ReadOnly = True
        Me.col_Vendedor.Width = 93
        '
        'Col_FechaAlta
        '
        Me.Col_FechaAlta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_FechaAlta.HeaderText = "Fecha Alta"
        Me.Col_FechaAlta.MinimumWidth = 6
        Me.Col_FechaAlta.Name = "Col_FechaAlta"
        Me.Col_FechaAlta.ReadOnly = True
        Me.Col_FechaAlta.Width = 98
        '
        'ColRegimenFiscal
        '
        Me.ColRegimenFiscal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRegimenFiscal.HeaderText = "Regimen Fiscal"
        Me.ColRegimenFiscal.MinimumWidth = 6
        Me.ColRegimenFiscal.Name = "ColRegimenFiscal"
        Me.ColRegimenFiscal.ReadOnly = True
        Me.ColRegimenFiscal.Width = 127
        '
        'colContactos
        '
        Me.colContactos.HeaderText = "Contactos"
        Me.colContactos.MinimumWidth = 6
        Me.colContactos.Name = "colContactos"
        Me.colContactos.ReadOnly = True
        Me.colContactos.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colContactos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colContactos.Width = 80
        '
        'ColCtasBank
        '
        Me.ColCtasBank.HeaderText = "CtasBancarias"
        Me.ColCtasBank.MinimumWidth = 6
        Me.ColCtasBank.Name = "ColCtasBank"
        Me.ColCtasBank.ReadOnly = True
        Me.ColCtasBank.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCtasBank.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColCtasBank.Width = 90
        '
        'ColDir
        '
        Me.ColDir.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDir.HeaderText = "Direccion"
        Me.ColDir.MinimumWidth = 6
        Me.ColDir.Name = "ColDir"
        Me.ColDir.ReadOnly = True
        Me.ColDir.Width = 90
        '
        'ColEntreCalles
        '
        Me.ColEntreCalles.HeaderText = "EntreCalles"
        Me.ColEntreCalles.MinimumWidth = 6
        Me.ColEntreCalles.Name = "ColEntreCalles"
        Me.ColEntreCalles.ReadOnly = True
        Me.ColEntreCalles.Width = 125
        '
        'ColColonia
        '
        Me.ColColonia.HeaderText = "Colonia"
        Me.ColColonia.MinimumWidth = 6
        Me.ColColonia.Name = "ColColonia"
        Me.ColColonia.ReadOnly = True
        Me.ColColonia.Width = 125
        '
        'ColCiudad
        '
        Me.ColCiudad.HeaderText = "Ciudad"
        Me.ColCiudad.MinimumWidth = 6
        Me.ColCiudad.Name = "ColCiudad"
        Me.ColCiudad.ReadOnly = True
        Me.ColCiudad.Width = 125
        '
        'ColEdo
        '
        Me.ColEdo.HeaderText = "Edo"
        Me.ColEdo.MinimumWidth = 6
        Me.ColEdo.Name = "ColEdo"
        Me.ColEdo.ReadOnly = True
        Me.ColEdo.Width = 125
        '
        'ColPais
        '
        Me.ColPais.HeaderText = "Pais"
        Me.ColPais.MinimumWidth = 6
        Me.ColPais.Name = "ColPais"
        Me.ColPais.ReadOnly = True
        Me.ColPais.Width = 125
        '
        'ColCP
        '
        Me.ColCP.HeaderText = "CP"
        Me.ColCP.MinimumWidth = 6
        Me.ColCP.Name = "ColCP"
        Me.ColCP.ReadOnly = True
        Me.ColCP.Width = 125
        '
        'ColCredito
        '
        Me.ColCredito.HeaderText = "Limite Credito"
        Me.ColCredito.MinimumWidth = 6
        Me.ColCredito.Name = "ColCredito"
        Me.ColCredito.ReadOnly = True
        Me.ColCredito.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCredito.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColCredito.Width = 125
        '
        'colPlazo
        '
        Me.colPlazo.HeaderText = "Plazo"
        Me.colPlazo.MinimumWidth = 6
        Me.colPlazo.Name = "colPlazo"
        Me.colPlazo.ReadOnly = True
        Me.colPlazo.Width = 35
        '
        'ColFum
        '
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.MinimumWidth = 6
        Me.ColFum.Name = "ColFum"
        Me.ColFum.ReadOnly = True
        Me.ColFum.Visible = False
        Me.ColFum.Width = 120
        '
        'ColUsuario
        '
        Me.ColUsuario.HeaderText = "IdUsuario"
        Me.ColUsuario.MinimumWidth = 6
        Me.ColUsuario.Name = "ColUsuario"
        Me.ColUsuario.ReadOnly = True
        Me.ColUsuario.Visible = False
        Me.ColUsuario.Width = 90
        '
        'TabGeneral
        '
        Me.TabGeneral.BackColor = System.Drawing.Color.White
        Me.TabGeneral.Controls.Add(Me.cmb_Canal)
        Me.TabGeneral.Controls.Add(Me.lbl_can)
        Me.TabGeneral.Controls.Add(Me.cmb_Segmento)
        Me.TabGeneral.Controls.Add(Me.lbl_Seg)
        Me.TabGeneral.Controls.Add(Me.txtNumRegIdTrib)
        Me.TabGeneral.Controls.Add(Me.txtNumInterior)
        Me.TabGeneral.Controls.Add(Me.Label33)
        Me.TabGeneral.Controls.Add(Me.Label34)
        Me.TabGeneral.Controls.Add(Me.txtNumExterior)
        Me.TabGeneral.Controls.Add(Me.Cbo_RegimenFiscal)
        Me.TabGeneral.Controls.Add(Me.Label8)
        Me.TabGeneral.Controls.Add(Me.Label24)
        Me.TabGeneral.Controls.Add(Me.Panel1)
        Me.TabGeneral.Controls.Add(Me.gBoxCob)
        Me.TabGeneral.Controls.Add(Me.CmbColonia)
        Me.TabGeneral.Controls.Add(Me.CmbCiudad)
        Me.TabGeneral.Controls.Add(Me.chk_UsaIvaFrontera)
        Me.TabGeneral.Controls.Add(Me.GroupBox3)
        Me.TabGeneral.Controls.Add(Me.TxtRfc)
        Me.TabGeneral.Controls.Add(Me.txtNombre)
        Me.TabGeneral.Controls.Add(Me.txtEntreCalles)
        Me.TabGeneral.Controls.Add(Me.txtCodigoPostal)
        Me.TabGeneral.Controls.Add(Me.txtDireccion)
        Me.TabGeneral.Controls.Add(Me.txtCliente)
        Me.TabGeneral.Controls.Add(Me.CmbPais)
        Me.TabGeneral.Controls.Add(Me.Label42)
        Me.TabGeneral.Controls.Add(Me.Label43)
        Me.TabGeneral.Controls.Add(Me.CmbEstado)
        Me.TabGeneral.Controls.Add(Me.Label44)
        Me.TabGeneral.Controls.Add(Me.Label45)
        Me.TabGeneral.Controls.Add(Me.Label46)
        Me.TabGeneral.Controls.Add(Me.Label47)
        Me.TabGeneral.Controls.Add(Me.Label50)
        Me.TabGeneral.Controls.Add(Me.Label51)
        Me.TabGeneral.Controls.Add(Me.Label52)
        Me.TabGeneral.Controls.Add(Me.Label53)
        Me.TabGeneral.Controls.Add(Me.txtTipoCliente)
        Me.TabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGeneral.Size = New System.Drawing.Size(1117, 513)
        Me.TabGeneral.TabIndex = 4
        Me.TabGeneral.Text = "Informacion Detallada del Cliente"
        '
        'cmb_Canal
        '
        Me.cmb_Canal.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_Canal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmb_Canal.Enabled = False
        Me.cmb_Canal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Canal.FormattingEnabled = True
        Me.cmb_Canal.Location = New System.Drawing.Point(686, 5)
        Me.cmb_Canal.Name = "cmb_Canal"
        Me.cmb_Canal.Size = New System.Drawing.Size(129, 21)
        Me.cmb_Canal.TabIndex = 665
        '
        'lbl_can
        '
        Me.lbl_can.AutoSize = True
        Me.lbl_can.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_can.Location = New System.Drawing.Point(648, 8)
        Me.lbl_can.Name = "lbl_can"
        Me.lbl_can.Size = New System.Drawing.Size(38, 13)
        Me.lbl_can.TabIndex = 666
        Me.lbl_can.Text = "Canal:"
        '
        'cmb_Segmento
        '
        Me.cmb_Segmento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_Segmento.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmb_Segmento.Enabled = False
        Me.cmb_Segmento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Segmento.FormattingEnabled = True
        Me.cmb_Segmento.Location = New System.Drawing.Point(515, 5)
        Me.cmb_Segmento.Name = "cmb_Segmento"
        Me.cmb_Segmento.Size = New System.Drawing.Size(129, 21)
        Me.cmb_Segmento.TabIndex = 663
        '
        'lbl_Seg
        '
        Me.lbl_Seg.AutoSize = True
        Me.lbl_Seg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Seg.Location = New System.Drawing.Point(455, 8)
        Me.lbl_Seg.Name = "lbl_Seg"
        Me.lbl_Seg.Size = New System.Drawing.Size(59, 13)
        Me.lbl_Seg.TabIndex = 664
        Me.lbl_Seg.Text = "Segmento:"
        '
        'txtNumRegIdTrib
        '
        Me.txtNumRegIdTrib.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNumRegIdTrib.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumRegIdTrib.Enabled = False
        Me.txtNumRegIdTrib.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumRegIdTrib.Location = New System.Drawing.Point(301, 28)
        Me.txtNumRegIdTrib.MaxLength = 15
        Me.txtNumRegIdTrib.Name = "txtNumRegIdTrib"
        Me.txtNumRegIdTrib.Size = New System.Drawing.Size(136, 21)
        Me.txtNumRegIdTrib.TabIndex = 662
        '
        'txtNumInterior
        '
        Me.txtNumInterior.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNumInterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumInterior.Enabled = False
        Me.txtNumInterior.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumInterior.Location = New System.Drawing.Point(273, 210)
        Me.txtNumInterior.MaxLength = 0
        Me.txtNumInterior.Name = "txtNumInterior"
        Me.txtNumInterior.Size = New System.Drawing.Size(102, 21)
        Me.txtNumInterior.TabIndex = 11
        Me.txtNumInterior.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(4, 214)
        Me.Label33.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(65, 13)
        Me.Label33.TabIndex = 660
        Me.Label33.Text = "No Exterior :"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(211, 214)
        Me.Label34.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(62, 13)
        Me.Label34.TabIndex = 659
        Me.Label34.Text = "No Interior :"
        '
        'txtNumExterior
        '
        Me.txtNumExterior.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNumExterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumExterior.Enabled = False
        Me.txtNumExterior.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumExterior.Location = New System.Drawing.Point(76, 210)
        Me.txtNumExterior.MaxLength = 0
        Me.txtNumExterior.Name = "txtNumExterior"
        Me.txtNumExterior.Size = New System.Drawing.Size(102, 21)
        Me.txtNumExterior.TabIndex = 10
        Me.txtNumExterior.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Cbo_RegimenFiscal
        '
        Me.Cbo_RegimenFiscal.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Cbo_RegimenFiscal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cbo_RegimenFiscal.Enabled = False
        Me.Cbo_RegimenFiscal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbo_RegimenFiscal.FormattingEnabled = True
        Me.Cbo_RegimenFiscal.Location = New System.Drawing.Point(75, 51)
        Me.Cbo_RegimenFiscal.Name = "Cbo_RegimenFiscal"
        Me.Cbo_RegimenFiscal.Size = New System.Drawing.Size(361, 21)
        Me.Cbo_RegimenFiscal.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(2, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 13)
        Me.Label8.TabIndex = 656
        Me.Label8.Text = "Regimen Fiscal"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(3, 72)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(276, 14)
        Me.Label24.TabIndex = 654
        Me.Label24.Text = "Domicilio Fiscal : _____________________"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btn_sla)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.txtNumInteriorS)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.txtNumExteriorS)
        Me.Panel1.Controls.Add(Me.btnCopiarDirFiscal)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.btnEliminarsucursal)
        Me.Panel1.Controls.Add(Me.cmbEstatus)
        Me.Panel1.Controls.Add(Me.btnAgregarSucursal)
        Me.Panel1.Controls.Add(Me.cmbsucursal)
        Me.Panel1.Controls.Add(Me.CmbColoniaS)
        Me.Panel1.Controls.Add(Me.CmbCiudadS)
        Me.Panel1.Controls.Add(Me.txtEntreCallesS)
        Me.Panel1.Controls.Add(Me.txtCodigoPostalS)
        Me.Panel1.Controls.Add(Me.txtDireccionS)
        Me.Panel1.Controls.Add(Me.CmbPaisS)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.CmbEstadoS)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.dgvClienteSucursal)
        Me.Panel1.Location = New System.Drawing.Point(6, 243)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1106, 271)
        Me.Panel1.TabIndex = 175
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(3, 14)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(47, 13)
        Me.Label36.TabIndex = 665
        Me.Label36.Text = "Estatus:"
        '
        'txtNumInteriorS
        '
        Me.txtNumInteriorS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNumInteriorS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumInteriorS.Enabled = False
        Me.txtNumInteriorS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumInteriorS.Location = New System.Drawing.Point(266, 191)
        Me.txtNumInteriorS.MaxLength = 0
        Me.txtNumInteriorS.Name = "txtNumInteriorS"
        Me.txtNumInteriorS.Size = New System.Drawing.Size(102, 21)
        Me.txtNumInteriorS.TabIndex = 22
        Me.txtNumInteriorS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(4, 194)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 13)
        Me.Label17.TabIndex = 664
        Me.Label17.Text = "No Exterior :"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(203, 194)
        Me.Label35.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(62, 13)
        Me.Label35.TabIndex = 663
        Me.Label35.Text = "No Interior :"
        '
        'txtNumExteriorS
        '
        Me.txtNumExteriorS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNumExteriorS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumExteriorS.Enabled = False
        Me.txtNumExteriorS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumExteriorS.Location = New System.Drawing.Point(69, 191)
        Me.txtNumExteriorS.MaxLength = 0
        Me.txtNumExteriorS.Name = "txtNumExteriorS"
        Me.txtNumExteriorS.Size = New System.Drawing.Size(102, 21)
        Me.txtNumExteriorS.TabIndex = 21
        Me.txtNumExteriorS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCopiarDirFiscal
        '
        Me.btnCopiarDirFiscal.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.btnCopiarDirFiscal.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnCopiarDirFiscal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCopiarDirFiscal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopiarDirFiscal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopiarDirFiscal.ForeColor = System.Drawing.Color.White
        Me.btnCopiarDirFiscal.Location = New System.Drawing.Point(296, 8)
        Me.btnCopiarDirFiscal.Name = "btnCopiarDirFiscal"
        Me.btnCopiarDirFiscal.Size = New System.Drawing.Size(132, 26)
        Me.btnCopiarDirFiscal.TabIndex = 12
        Me.btnCopiarDirFiscal.Text = "Copiar Domicilio Fiscal"
        Me.btnCopiarDirFiscal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCopiarDirFiscal.UseVisualStyleBackColor = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(2, 38)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(259, 14)
        Me.Label32.TabIndex = 653
        Me.Label32.Text = "Domicilio Entrega para Sucursal : ______"
        '
        'btnEliminarsucursal
        '
        Me.btnEliminarsucursal.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.btnEliminarsucursal.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnEliminarsucursal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEliminarsucursal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminarsucursal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarsucursal.ForeColor = System.Drawing.Color.White
        Me.btnEliminarsucursal.Image = CType(resources.GetObject("btnEliminarsucursal.Image"), System.Drawing.Image)
        Me.btnEliminarsucursal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminarsucursal.Location = New System.Drawing.Point(336, 227)
        Me.btnEliminarsucursal.Name = "btnEliminarsucursal"
        Me.btnEliminarsucursal.Size = New System.Drawing.Size(92, 26)
        Me.btnEliminarsucursal.TabIndex = 24
        Me.btnEliminarsucursal.Text = "  &Eliminar"
        Me.btnEliminarsucursal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEliminarsucursal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEliminarsucursal.UseVisualStyleBackColor = False
        '
        'cmbEstatus
        '
        Me.cmbEstatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbEstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstatus.Enabled = False
        Me.cmbEstatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEstatus.FormattingEnabled = True
        Me.cmbEstatus.Items.AddRange(New Object() {"NORMAL", "CANCELADO", "SUSPENDIDO", "JURIDICO"})
        Me.cmbEstatus.Location = New System.Drawing.Point(56, 11)
        Me.cmbEstatus.Name = "cmbEstatus"
        Me.cmbEstatus.Size = New System.Drawing.Size(164, 21)
        Me.cmbEstatus.TabIndex = 2
        '
        'btnAgregarSucursal
        '
        Me.btnAgregarSucursal.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.btnAgregarSucursal.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnAgregarSucursal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAgregarSucursal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAgregarSucursal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgregarSucursal.ForeColor = System.Drawing.Color.White
        Me.btnAgregarSucursal.Image = CType(resources.GetObject("btnAgregarSucursal.Image"), System.Drawing.Image)
        Me.btnAgregarSucursal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAgregarSucursal.Location = New System.Drawing.Point(238, 227)
        Me.btnAgregarSucursal.Name = "btnAgregarSucursal"
        Me.btnAgregarSucursal.Size = New System.Drawing.Size(92, 26)
        Me.btnAgregarSucursal.TabIndex = 23
        Me.btnAgregarSucursal.Text = "   &Agregar"
        Me.btnAgregarSucursal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAgregarSucursal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAgregarSucursal.UseVisualStyleBackColor = False
        '
        'cmbsucursal
        '
        Me.cmbsucursal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbsucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsucursal.FormattingEnabled = True
        Me.cmbsucursal.Location = New System.Drawing.Point(266, 38)
        Me.cmbsucursal.Name = "cmbsucursal"
        Me.cmbsucursal.Size = New System.Drawing.Size(163, 21)
        Me.cmbsucursal.TabIndex = 13
        '
        'CmbColoniaS
        '
        Me.CmbColoniaS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbColoniaS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbColoniaS.Enabled = False
        Me.CmbColoniaS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbColoniaS.FormattingEnabled = True
        Me.CmbColoniaS.Items.AddRange(New Object() {"BAJA CALIFORNIA", "CHIHUAHUA", "COAHUILA", "D.F.", "DURANGO", "EDO DE MEXICO", "ESTADO DE MEXICO", "GUANAJUATO", "JALISCO", "NUEVO LEON", "SAN LUIS POTOSI", "SINALOA", "TEXAS", "Nuevo"})
        Me.CmbColoniaS.Location = New System.Drawing.Point(70, 112)
        Me.CmbColoniaS.Name = "CmbColoniaS"
        Me.CmbColoniaS.Size = New System.Drawing.Size(360, 21)
        Me.CmbColoniaS.TabIndex = 18
        '
        'CmbCiudadS
        '
        Me.CmbCiudadS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbCiudadS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbCiudadS.Enabled = False
        Me.CmbCiudadS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCiudadS.FormattingEnabled = True
        Me.CmbCiudadS.Items.AddRange(New Object() {"BAJA CALIFORNIA", "CHIHUAHUA", "COAHUILA", "D.F.", "DURANGO", "EDO DE MEXICO", "ESTADO DE MEXICO", "GUANAJUATO", "JALISCO", "NUEVO LEON", "SAN LUIS POTOSI", "SINALOA", "TEXAS", "Nuevo"})
        Me.CmbCiudadS.Location = New System.Drawing.Point(266, 87)
        Me.CmbCiudadS.Name = "CmbCiudadS"
        Me.CmbCiudadS.Size = New System.Drawing.Size(164, 21)
        Me.CmbCiudadS.TabIndex = 17
        '
        'txtEntreCallesS
        '
        Me.txtEntreCallesS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEntreCallesS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEntreCallesS.Enabled = False
        Me.txtEntreCallesS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntreCallesS.Location = New System.Drawing.Point(69, 165)
        Me.txtEntreCallesS.MaxLength = 0
        Me.txtEntreCallesS.Name = "txtEntreCallesS"
        Me.txtEntreCallesS.Size = New System.Drawing.Size(360, 21)
        Me.txtEntreCallesS.TabIndex = 20
        '
        'txtCodigoPostalS
        '
        Me.txtCodigoPostalS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodigoPostalS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigoPostalS.Enabled = False
        Me.txtCodigoPostalS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoPostalS.Location = New System.Drawing.Point(266, 66)
        Me.txtCodigoPostalS.MaxLength = 6
        Me.txtCodigoPostalS.Name = "txtCodigoPostalS"
        Me.txtCodigoPostalS.Size = New System.Drawing.Size(164, 21)
        Me.txtCodigoPostalS.TabIndex = 15
        '
        'txtDireccionS
        '
        Me.txtDireccionS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDireccionS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDireccionS.Enabled = False
        Me.txtDireccionS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDireccionS.Location = New System.Drawing.Point(69, 139)
        Me.txtDireccionS.MaxLength = 0
        Me.txtDireccionS.Name = "txtDireccionS"
        Me.txtDireccionS.Size = New System.Drawing.Size(360, 21)
        Me.txtDireccionS.TabIndex = 19
        '
        'CmbPaisS
        '
        Me.CmbPaisS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbPaisS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbPaisS.Enabled = False
        Me.CmbPaisS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbPaisS.FormattingEnabled = True
        Me.CmbPaisS.Location = New System.Drawing.Point(69, 63)
        Me.CmbPaisS.Name = "CmbPaisS"
        Me.CmbPaisS.Size = New System.Drawing.Size(129, 21)
        Me.CmbPaisS.TabIndex = 14
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(202, 71)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(46, 13)
        Me.Label25.TabIndex = 648
        Me.Label25.Text = "CPostal "
        '
        'CmbEstadoS
        '
        Me.CmbEstadoS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbEstadoS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbEstadoS.Enabled = False
        Me.CmbEstadoS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEstadoS.FormattingEnabled = True
        Me.CmbEstadoS.Items.AddRange(New Object() {"BAJA CALIFORNIA", "CHIHUAHUA", "COAHUILA", "D.F.", "DURANGO", "EDO DE MEXICO", "ESTADO DE MEXICO", "GUANAJUATO", "JALISCO", "NUEVO LEON", "SAN LUIS POTOSI", "SINALOA", "TEXAS", "Nuevo"})
        Me.CmbEstadoS.Location = New System.Drawing.Point(69, 86)
        Me.CmbEstadoS.Name = "CmbEstadoS"
        Me.CmbEstadoS.Size = New System.Drawing.Size(129, 21)
        Me.CmbEstadoS.TabIndex = 16
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(4, 67)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 13)
        Me.Label26.TabIndex = 647
        Me.Label26.Text = "Pais "
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(4, 91)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(40, 13)
        Me.Label27.TabIndex = 646
        Me.Label27.Text = "Estado"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(204, 89)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(40, 13)
        Me.Label28.TabIndex = 645
        Me.Label28.Text = "Ciudad"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(4, 117)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(42, 13)
        Me.Label29.TabIndex = 644
        Me.Label29.Text = "Colonia"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(4, 171)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(46, 13)
        Me.Label30.TabIndex = 643
        Me.Label30.Text = "Calle (s)"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(4, 142)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(50, 13)
        Me.Label31.TabIndex = 642
        Me.Label31.Text = "Direccion"
        '
        'dgvClienteSucursal
        '
        Me.dgvClienteSucursal.AllowUserToAddRows = False
        Me.dgvClienteSucursal.AllowUserToDeleteRows = False
        Me.dgvClienteSucursal.BackgroundColor = System.Drawing.Color.White
        Me.dgvClienteSucursal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvClienteSucursal.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvClienteSucursal.ColumnHeadersHeight = 29
        Me.dgvClienteSucursal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvClienteSucursal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_SucRel, Me.ColId_Vendedor, Me.Col_NomVendedor, Me.Col_DireccionS, Me.Col_entreCallesS, Me.Col_ColoniaS, Me.Col_CPostalS, Me.Col_CiudadS, Me.Col_EdoS, Me.Col_PaisS, Me.Col_c_paisS, Me.Col_NumExt, Me.Col_NumInt})
        Me.dgvClienteSucursal.Dock = System.Windows.Forms.DockStyle.Right
        Me.dgvClienteSucursal.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvClienteSucursal.EnableHeadersVisualStyles = False
        Me.dgvClienteSucursal.GridColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.dgvClienteSucursal.Location = New System.Drawing.Point(452, 0)
        Me.dgvClienteSucursal.Name = "dgvClienteSucursal"
        Me.dgvClienteSucursal.ReadOnly = True
        Me.dgvClienteSucursal.RowHeadersVisible = False
        Me.dgvClienteSucursal.RowHeadersWidth = 51
        Me.dgvClienteSucursal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvClienteSucursal.Size = New System.Drawing.Size(654, 271)
        Me.dgvClienteSucursal.TabIndex = 634
        '
        'Col_SucRel
        '
        Me.Col_SucRel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_SucRel.HeaderText = "Sucursal"
        Me.Col_SucRel.MaxInputLength = 70000
        Me.Col_SucRel.MinimumWidth = 6
        Me.Col_SucRel.Name = "Col_SucRel"
        Me.Col_SucRel.ReadOnly = True
        Me.Col_SucRel.Width = 71
        '
        'ColId_Vendedor
        '
        Me.ColId_Vendedor.HeaderText = "Id_Vendedor"
        Me.ColId_Vendedor.MinimumWidth = 6
        Me.ColId_Vendedor.Name = "ColId_Vendedor"
        Me.ColId_Vendedor.ReadOnly = True
        Me.ColId_Vendedor.Visible = False
        Me.ColId_Vendedor.Width = 125
        '
        'Col_NomVendedor
        '
        Me.Col_NomVendedor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_NomVendedor.HeaderText = "Vendedor"
        Me.Col_NomVendedor.MinimumWidth = 6
        Me.Col_NomVendedor.Name = "Col_NomVendedor"
        Me.Col_NomVendedor.ReadOnly = True
        Me.Col_NomVendedor.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col_NomVendedor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Col_NomVendedor.Width = 76
        '
        'Col_DireccionS
        '
        Me.Col_DireccionS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_DireccionS.HeaderText = "Direccion"
        Me.Col_DireccionS.MinimumWidth = 6
        Me.Col_DireccionS.Name = "Col_DireccionS"
        Me.Col_DireccionS.ReadOnly = True
        Me.Col_DireccionS.Width = 75
        '
        'Col_entreCallesS
        '
        Me.Col_entreCallesS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_entreCallesS.HeaderText = "EntreCalles"
        Me.Col_entreCallesS.MinimumWidth = 6
        Me.Col_entreCallesS.Name = "Col_entreCallesS"
        Me.Col_entreCallesS.ReadOnly = True
        Me.Col_entreCallesS.Width = 83
        '
        'Col_ColoniaS
        '
        Me.Col_ColoniaS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_ColoniaS.HeaderText = "Colonia"
        Me.Col_ColoniaS.MinimumWidth = 6
        Me.Col_ColoniaS.Name = "Col_ColoniaS"
        Me.Col_ColoniaS.ReadOnly = True
        Me.Col_ColoniaS.Width = 65
        '
        'Col_CPostalS
        '
        Me.Col_CPostalS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_CPostalS.HeaderText = "CP"
        Me.Col_CPostalS.MinimumWidth = 6
        Me.Col_CPostalS.Name = "Col_CPostalS"
        Me.Col_CPostalS.ReadOnly = True
        Me.Col_CPostalS.Width = 44
        '
        'Col_CiudadS
        '
        Me.Col_CiudadS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_CiudadS.HeaderText = "Ciudad"
        Me.Col_CiudadS.MinimumWidth = 6
        Me.Col_CiudadS.Name = "Col_CiudadS"
        Me.Col_CiudadS.ReadOnly = True
        Me.Col_CiudadS.Width = 63
        '
        'Col_EdoS
        '
        Me.Col_EdoS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_EdoS.HeaderText = "Edo"
        Me.Col_EdoS.MinimumWidth = 6
        Me.Col_EdoS.Name = "Col_EdoS"
        Me.Col_EdoS.ReadOnly = True
        Me.Col_EdoS.Width = 49
        '
        'Col_PaisS
        '
        Me.Col_PaisS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_PaisS.HeaderText = "Pais"
        Me.Col_PaisS.MinimumWidth = 6
        Me.Col_PaisS.Name = "Col_PaisS"
        Me.Col_PaisS.ReadOnly = True
        Me.Col_PaisS.Width = 50
        '
        'Col_c_paisS
        '
        Me.Col_c_paisS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_c_paisS.HeaderText = "c_Pais"
        Me.Col_c_paisS.MinimumWidth = 6
        Me.Col_c_paisS.Name = "Col_c_paisS"
        Me.Col_c_paisS.ReadOnly = True
        Me.Col_c_paisS.Visible = False
        Me.Col_c_paisS.Width = 64
        '
        'Col_NumExt
        '
        Me.Col_NumExt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_NumExt.HeaderText = "Num Ext"
        Me.Col_NumExt.Name = "Col_NumExt"
        Me.Col_NumExt.ReadOnly = True
        Me.Col_NumExt.Width = 65
        '
        'Col_NumInt
        '
        Me.Col_NumInt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_NumInt.HeaderText = "Num Int"
        Me.Col_NumInt.Name = "Col_NumInt"
        Me.Col_NumInt.ReadOnly = True
        Me.Col_NumInt.Width = 62
        '
        'gBoxCob
        '
        Me.gBoxCob.Controls.Add(Me.Label7)
        Me.gBoxCob.Controls.Add(Me.Label13)
        Me.gBoxCob.Controls.Add(Me.CboDiaConsulta)
        Me.gBoxCob.Controls.Add(Me.CboDiaRevision)
        Me.gBoxCob.Controls.Add(Me.Label12)
        Me.gBoxCob.Controls.Add(Me.Label14)
        Me.gBoxCob.Controls.Add(Me.Label6)
        Me.gBoxCob.Controls.Add(Me.Label62)
        Me.gBoxCob.Controls.Add(Me.CboDiaPago)
        Me.gBoxCob.Controls.Add(Me.hr_ini)
        Me.gBoxCob.Controls.Add(Me.hr_fin)
        Me.gBoxCob.Controls.Add(Me.Label5)
        Me.gBoxCob.Controls.Add(Me.hc_ini)
        Me.gBoxCob.Controls.Add(Me.hc_fin)
        Me.gBoxCob.Location = New System.Drawing.Point(744, 30)
        Me.gBoxCob.Margin = New System.Windows.Forms.Padding(2)
        Me.gBoxCob.Name = "gBoxCob"
        Me.gBoxCob.Padding = New System.Windows.Forms.Padding(2)
        Me.gBoxCob.Size = New System.Drawing.Size(368, 131)
        Me.gBoxCob.TabIndex = 174
        Me.gBoxCob.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(428, 14)
        Me.Label7.TabIndex = 177
        Me.Label7.Text = "Informacion Complementaria ______________________________"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label13.Location = New System.Drawing.Point(3, 39)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 14)
        Me.Label13.TabIndex = 169
        Me.Label13.Text = "Revision"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CboDiaConsulta
        '
        Me.CboDiaConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboDiaConsulta.FormattingEnabled = True
        Me.CboDiaConsulta.Items.AddRange(New Object() {"LUNES", "MARTES", "MIERCOLES", "JUEVES", "VIERNES", "SABADO", "DOMINGO"})
        Me.CboDiaConsulta.Location = New System.Drawing.Point(56, 98)
        Me.CboDiaConsulta.Name = "CboDiaConsulta"
        Me.CboDiaConsulta.Size = New System.Drawing.Size(125, 21)
        Me.CboDiaConsulta.TabIndex = 39
        '
        'CboDiaRevision
        '
        Me.CboDiaRevision.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboDiaRevision.FormattingEnabled = True
        Me.CboDiaRevision.Items.AddRange(New Object() {"LUNES", "MARTES", "MIERCOLES", "JUEVES", "VIERNES", "SABADO", "DOMINGO"})
        Me.CboDiaRevision.Location = New System.Drawing.Point(56, 41)
        Me.CboDiaRevision.Name = "CboDiaRevision"
        Me.CboDiaRevision.Size = New System.Drawing.Size(125, 21)
        Me.CboDiaRevision.TabIndex = 33
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label12.Location = New System.Drawing.Point(174, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 14)
        Me.Label12.TabIndex = 138
        Me.Label12.Text = "De"
        Me.Label12.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label14.Location = New System.Drawing.Point(2, 71)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 14)
        Me.Label14.TabIndex = 139
        Me.Label14.Text = "Cobro "
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label6.Location = New System.Drawing.Point(2, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 14)
        Me.Label6.TabIndex = 168
        Me.Label6.Text = "Consulta"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label62.Location = New System.Drawing.Point(2, 23)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(54, 14)
        Me.Label62.TabIndex = 140
        Me.Label62.Text = "Dia para:"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CboDiaPago
        '
        Me.CboDiaPago.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboDiaPago.FormattingEnabled = True
        Me.CboDiaPago.Items.AddRange(New Object() {"LUNES", "MARTES", "MIERCOLES", "JUEVES", "VIERNES", "SABADO", "DOMINGO"})
        Me.CboDiaPago.Location = New System.Drawing.Point(56, 70)
        Me.CboDiaPago.Name = "CboDiaPago"
        Me.CboDiaPago.Size = New System.Drawing.Size(125, 21)
        Me.CboDiaPago.TabIndex = 36
        '
        'hr_ini
        '
        Me.hr_ini.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.hr_ini.Location = New System.Drawing.Point(189, 41)
        Me.hr_ini.Name = "hr_ini"
        Me.hr_ini.Size = New System.Drawing.Size(84, 20)
        Me.hr_ini.TabIndex = 34
        Me.hr_ini.Visible = False
        '
        'hr_fin
        '
        Me.hr_fin.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.hr_fin.Location = New System.Drawing.Point(278, 41)
        Me.hr_fin.Name = "hr_fin"
        Me.hr_fin.Size = New System.Drawing.Size(84, 20)
        Me.hr_fin.TabIndex = 35
        Me.hr_fin.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label5.Location = New System.Drawing.Point(278, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 14)
        Me.Label5.TabIndex = 146
        Me.Label5.Text = "A"
        Me.Label5.Visible = False
        '
        'hc_ini
        '
        Me.hc_ini.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.hc_ini.Location = New System.Drawing.Point(189, 72)
        Me.hc_ini.Name = "hc_ini"
        Me.hc_ini.Size = New System.Drawing.Size(84, 20)
        Me.hc_ini.TabIndex = 37
        Me.hc_ini.Visible = False
        '
        'hc_fin
        '
        Me.hc_fin.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.hc_fin.Location = New System.Drawing.Point(278, 72)
        Me.hc_fin.Name = "hc_fin"
        Me.hc_fin.Size = New System.Drawing.Size(84, 20)
        Me.hc_fin.TabIndex = 38
        Me.hc_fin.Visible = False
        '
        'CmbColonia
        '
        Me.CmbColonia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbColonia.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbColonia.Enabled = False
        Me.CmbColonia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbColonia.FormattingEnabled = True
        Me.CmbColonia.Items.AddRange(New Object() {"BAJA CALIFORNIA", "CHIHUAHUA", "COAHUILA", "D.F.", "DURANGO", "EDO DE MEXICO", "ESTADO DE MEXICO", "GUANAJUATO", "JALISCO", "NUEVO LEON", "SAN LUIS POTOSI", "SINALOA", "TEXAS", "Nuevo"})
        Me.CmbColonia.Location = New System.Drawing.Point(76, 141)
        Me.CmbColonia.Name = "CmbColonia"
        Me.CmbColonia.Size = New System.Drawing.Size(360, 21)
        Me.CmbColonia.TabIndex = 7
        '
        'CmbCiudad
        '
        Me.CmbCiudad.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbCiudad.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbCiudad.Enabled = False
        Me.CmbCiudad.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCiudad.FormattingEnabled = True
        Me.CmbCiudad.Items.AddRange(New Object() {"BAJA CALIFORNIA", "CHIHUAHUA", "COAHUILA", "D.F.", "DURANGO", "EDO DE MEXICO", "ESTADO DE MEXICO", "GUANAJUATO", "JALISCO", "NUEVO LEON", "SAN LUIS POTOSI", "SINALOA", "TEXAS", "Nuevo"})
        Me.CmbCiudad.Location = New System.Drawing.Point(273, 118)
        Me.CmbCiudad.Name = "CmbCiudad"
        Me.CmbCiudad.Size = New System.Drawing.Size(164, 21)
        Me.CmbCiudad.TabIndex = 6
        '
        'chk_UsaIvaFrontera
        '
        Me.chk_UsaIvaFrontera.AutoSize = True
        Me.chk_UsaIvaFrontera.BackColor = System.Drawing.Color.PowderBlue
        Me.chk_UsaIvaFrontera.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_UsaIvaFrontera.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chk_UsaIvaFrontera.Location = New System.Drawing.Point(324, 74)
        Me.chk_UsaIvaFrontera.Name = "chk_UsaIvaFrontera"
        Me.chk_UsaIvaFrontera.Size = New System.Drawing.Size(124, 17)
        Me.chk_UsaIvaFrontera.TabIndex = 171
        Me.chk_UsaIvaFrontera.Text = "Usar Iva frontera"
        Me.chk_UsaIvaFrontera.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.White
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.cboUsoCFDI)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.cboFormaPago)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.btnCtaBancaria)
        Me.GroupBox3.Controls.Add(Me.txtCtaBancaria)
        Me.GroupBox3.Controls.Add(Me.CboMetodoPago)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.TxtPlazo)
        Me.GroupBox3.Controls.Add(Me.CboLista)
        Me.GroupBox3.Controls.Add(Me.txtLimite)
        Me.GroupBox3.Controls.Add(Me.Label61)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.TxtCuentaContable2)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.TxtCuentaContable1)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Location = New System.Drawing.Point(458, 30)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(654, 208)
        Me.GroupBox3.TabIndex = 142
        Me.GroupBox3.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(146, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 13)
        Me.Label23.TabIndex = 176
        Me.Label23.Text = "Dias"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(361, 14)
        Me.Label22.TabIndex = 175
        Me.Label22.Text = "Informacion de Credito __________________________"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(4, 84)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(360, 14)
        Me.Label16.TabIndex = 174
        Me.Label16.Text = "Información Fiscal CFDI __________________________"
        '
        'cboUsoCFDI
        '
        Me.cboUsoCFDI.BackColor = System.Drawing.Color.LightCyan
        Me.cboUsoCFDI.Enabled = False
        Me.cboUsoCFDI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUsoCFDI.ForeColor = System.Drawing.Color.Maroon
        Me.cboUsoCFDI.FormattingEnabled = True
        Me.cboUsoCFDI.Location = New System.Drawing.Point(80, 107)
        Me.cboUsoCFDI.Name = "cboUsoCFDI"
        Me.cboUsoCFDI.Size = New System.Drawing.Size(191, 21)
        Me.cboUsoCFDI.TabIndex = 28
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(5, 111)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 13)
        Me.Label15.TabIndex = 173
        Me.Label15.Text = "Uso CFDI "
        '
        'cboFormaPago
        '
        Me.cboFormaPago.BackColor = System.Drawing.Color.LightCyan
        Me.cboFormaPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFormaPago.ForeColor = System.Drawing.Color.Maroon
        Me.cboFormaPago.FormattingEnabled = True
        Me.cboFormaPago.Location = New System.Drawing.Point(80, 160)
        Me.cboFormaPago.MaxLength = 4
        Me.cboFormaPago.Name = "cboFormaPago"
        Me.cboFormaPago.Size = New System.Drawing.Size(148, 21)
        Me.cboFormaPago.TabIndex = 30
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 162)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 170
        Me.Label1.Text = "Forma Pago "
        '
        'btnCtaBancaria
        '
        Me.btnCtaBancaria.BackColor = System.Drawing.Color.White
        Me.btnCtaBancaria.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnCtaBancaria.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCtaBancaria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCtaBancaria.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCtaBancaria.ForeColor = System.Drawing.Color.Black
        Me.btnCtaBancaria.Image = CType(resources.GetObject("btnCtaBancaria.Image"), System.Drawing.Image)
        Me.btnCtaBancaria.Location = New System.Drawing.Point(168, 183)
        Me.btnCtaBancaria.Name = "btnCtaBancaria"
        Me.btnCtaBancaria.Size = New System.Drawing.Size(25, 23)
        Me.btnCtaBancaria.TabIndex = 32
        Me.btnCtaBancaria.Text = " Articulo (Enter)"
        Me.btnCtaBancaria.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCtaBancaria.UseVisualStyleBackColor = False
        '
        'txtCtaBancaria
        '
        Me.txtCtaBancaria.BackColor = System.Drawing.Color.LightCyan
        Me.txtCtaBancaria.Enabled = False
        Me.txtCtaBancaria.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCtaBancaria.ForeColor = System.Drawing.Color.Maroon
        Me.txtCtaBancaria.Location = New System.Drawing.Point(81, 184)
        Me.txtCtaBancaria.Name = "txtCtaBancaria"
        Me.txtCtaBancaria.ReadOnly = True
        Me.txtCtaBancaria.Size = New System.Drawing.Size(85, 21)
        Me.txtCtaBancaria.TabIndex = 31
        Me.txtCtaBancaria.TabStop = False
        Me.txtCtaBancaria.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CboMetodoPago
        '
        Me.CboMetodoPago.BackColor = System.Drawing.Color.LightCyan
        Me.CboMetodoPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMetodoPago.ForeColor = System.Drawing.Color.Maroon
        Me.CboMetodoPago.FormattingEnabled = True
        Me.CboMetodoPago.Location = New System.Drawing.Point(80, 135)
        Me.CboMetodoPago.MaxLength = 4
        Me.CboMetodoPago.Name = "CboMetodoPago"
        Me.CboMetodoPago.Size = New System.Drawing.Size(148, 21)
        Me.CboMetodoPago.TabIndex = 29
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 188)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 164
        Me.Label4.Text = "Cta Bancaria "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 138)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 163
        Me.Label3.Text = "Metodo Pago "
        '
        'TxtPlazo
        '
        Me.TxtPlazo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtPlazo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtPlazo.FormattingEnabled = True
        Me.TxtPlazo.Location = New System.Drawing.Point(80, 18)
        Me.TxtPlazo.Name = "TxtPlazo"
        Me.TxtPlazo.Size = New System.Drawing.Size(61, 21)
        Me.TxtPlazo.TabIndex = 25
        '
        'CboLista
        '
        Me.CboLista.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboLista.Enabled = False
        Me.CboLista.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboLista.FormattingEnabled = True
        Me.CboLista.Location = New System.Drawing.Point(80, 58)
        Me.CboLista.Name = "CboLista"
        Me.CboLista.Size = New System.Drawing.Size(138, 21)
        Me.CboLista.TabIndex = 27
        '
        'txtLimite
        '
        Me.txtLimite.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtLimite.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLimite.Enabled = False
        Me.txtLimite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimite.Location = New System.Drawing.Point(80, 39)
        Me.txtLimite.Name = "txtLimite"
        Me.txtLimite.Size = New System.Drawing.Size(140, 20)
        Me.txtLimite.TabIndex = 26
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(6, 63)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(70, 13)
        Me.Label61.TabIndex = 154
        Me.Label61.Text = "Lista Precio   "
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(6, 42)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(34, 13)
        Me.Label20.TabIndex = 161
        Me.Label20.Text = "Limite"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 23)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 13)
        Me.Label21.TabIndex = 160
        Me.Label21.Text = "Plazo"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(315, 186)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(123, 13)
        Me.Label11.TabIndex = 147
        Me.Label11.Text = "Cuentas Contable 2       "
        '
        'TxtCuentaContable2
        '
        Me.TxtCuentaContable2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtCuentaContable2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCuentaContable2.Enabled = False
        Me.TxtCuentaContable2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCuentaContable2.Location = New System.Drawing.Point(445, 184)
        Me.TxtCuentaContable2.MaxLength = 20
        Me.TxtCuentaContable2.Name = "TxtCuentaContable2"
        Me.TxtCuentaContable2.Size = New System.Drawing.Size(140, 20)
        Me.TxtCuentaContable2.TabIndex = 41
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(316, 167)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 13)
        Me.Label2.TabIndex = 146
        Me.Label2.Text = "Cuenta Contable  1        "
        '
        'TxtCuentaContable1
        '
        Me.TxtCuentaContable1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtCuentaContable1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCuentaContable1.Enabled = False
        Me.TxtCuentaContable1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCuentaContable1.Location = New System.Drawing.Point(445, 162)
        Me.TxtCuentaContable1.MaxLength = 20
        Me.TxtCuentaContable1.Name = "TxtCuentaContable1"
        Me.TxtCuentaContable1.Size = New System.Drawing.Size(140, 20)
        Me.TxtCuentaContable1.TabIndex = 40
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(289, 136)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(296, 14)
        Me.Label10.TabIndex = 143
        Me.Label10.Text = "Asistente Contable _____________________"
        '
        'TxtRfc
        '
        Me.TxtRfc.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtRfc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRfc.Enabled = False
        Me.TxtRfc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRfc.Location = New System.Drawing.Point(75, 28)
        Me.TxtRfc.MaxLength = 13
        Me.TxtRfc.Name = "TxtRfc"
        Me.TxtRfc.Size = New System.Drawing.Size(133, 21)
        Me.TxtRfc.TabIndex = 1
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombre.Enabled = False
        Me.txtNombre.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre.Location = New System.Drawing.Point(75, 5)
        Me.txtNombre.MaxLength = 0
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(362, 21)
        Me.txtNombre.TabIndex = 0
        '
        'txtEntreCalles
        '
        Me.txtEntreCalles.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEntreCalles.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEntreCalles.Enabled = False
        Me.txtEntreCalles.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntreCalles.Location = New System.Drawing.Point(76, 188)
        Me.txtEntreCalles.MaxLength = 0
        Me.txtEntreCalles.Name = "txtEntreCalles"
        Me.txtEntreCalles.Size = New System.Drawing.Size(360, 21)
        Me.txtEntreCalles.TabIndex = 9
        '
        'txtCodigoPostal
        '
        Me.txtCodigoPostal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodigoPostal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigoPostal.Enabled = False
        Me.txtCodigoPostal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoPostal.Location = New System.Drawing.Point(273, 97)
        Me.txtCodigoPostal.MaxLength = 6
        Me.txtCodigoPostal.Name = "txtCodigoPostal"
        Me.txtCodigoPostal.Size = New System.Drawing.Size(164, 21)
        Me.txtCodigoPostal.TabIndex = 4
        '
        'txtDireccion
        '
        Me.txtDireccion.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDireccion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDireccion.Enabled = False
        Me.txtDireccion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDireccion.Location = New System.Drawing.Point(76, 165)
        Me.txtDireccion.MaxLength = 0
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(360, 21)
        Me.txtDireccion.TabIndex = 8
        '
        'txtCliente
        '
        Me.txtCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCliente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCliente.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtCliente.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.txtCliente.Location = New System.Drawing.Point(979, 3)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.ReadOnly = True
        Me.txtCliente.Size = New System.Drawing.Size(128, 15)
        Me.txtCliente.TabIndex = 110
        Me.txtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CmbPais
        '
        Me.CmbPais.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbPais.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbPais.Enabled = False
        Me.CmbPais.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbPais.FormattingEnabled = True
        Me.CmbPais.Location = New System.Drawing.Point(76, 94)
        Me.CmbPais.Name = "CmbPais"
        Me.CmbPais.Size = New System.Drawing.Size(129, 21)
        Me.CmbPais.TabIndex = 3
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.White
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(214, 30)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(75, 13)
        Me.Label42.TabIndex = 130
        Me.Label42.Text = "NumRegIdTrib"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(209, 102)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(46, 13)
        Me.Label43.TabIndex = 127
        Me.Label43.Text = "CPostal "
        '
        'CmbEstado
        '
        Me.CmbEstado.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbEstado.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbEstado.Enabled = False
        Me.CmbEstado.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEstado.FormattingEnabled = True
        Me.CmbEstado.Items.AddRange(New Object() {"BAJA CALIFORNIA", "CHIHUAHUA", "COAHUILA", "D.F.", "DURANGO", "EDO DE MEXICO", "ESTADO DE MEXICO", "GUANAJUATO", "JALISCO", "NUEVO LEON", "SAN LUIS POTOSI", "SINALOA", "TEXAS", "Nuevo"})
        Me.CmbEstado.Location = New System.Drawing.Point(76, 117)
        Me.CmbEstado.Name = "CmbEstado"
        Me.CmbEstado.Size = New System.Drawing.Size(129, 21)
        Me.CmbEstado.TabIndex = 5
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(2, 31)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(27, 14)
        Me.Label44.TabIndex = 122
        Me.Label44.Text = "RFC"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(7, 97)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 13)
        Me.Label45.TabIndex = 109
        Me.Label45.Text = "Pais "
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(7, 121)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(40, 13)
        Me.Label46.TabIndex = 108
        Me.Label46.Text = "Estado"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(211, 119)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(40, 13)
        Me.Label47.TabIndex = 107
        Me.Label47.Text = "Ciudad"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(8, 145)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(42, 13)
        Me.Label50.TabIndex = 104
        Me.Label50.Text = "Colonia"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(7, 193)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(46, 13)
        Me.Label51.TabIndex = 103
        Me.Label51.Text = "Calle (s)"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(4, 167)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(50, 13)
        Me.Label52.TabIndex = 102
        Me.Label52.Text = "Direccion"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(3, 7)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(44, 13)
        Me.Label53.TabIndex = 101
        Me.Label53.Text = "Nombre"
        '
        'txtTipoCliente
        '
        Me.txtTipoCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTipoCliente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTipoCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipoCliente.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtTipoCliente.Enabled = False
        Me.txtTipoCliente.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtTipoCliente.ForeColor = System.Drawing.Color.DarkRed
        Me.txtTipoCliente.Location = New System.Drawing.Point(826, 2)
        Me.txtTipoCliente.MaxLength = 20
        Me.txtTipoCliente.Name = "txtTipoCliente"
        Me.txtTipoCliente.Size = New System.Drawing.Size(284, 17)
        Me.txtTipoCliente.TabIndex = 170
        Me.txtTipoCliente.Text = "CLIENTE                                                         "
        Me.txtTipoCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ListaImagenes
        '
        Me.ListaImagenes.ImageStream = CType(resources.GetObject("ListaImagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ListaImagenes.TransparentColor = System.Drawing.Color.Transparent
        Me.ListaImagenes.Images.SetKeyName(0, "LlamdaSaliente.png")
        Me.ListaImagenes.Images.SetKeyName(1, "Cargo.jpg")
        Me.ListaImagenes.Images.SetKeyName(2, "bank.png")
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.Color.White
        Me.cmdAceptar.Enabled = False
        Me.cmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Image = CType(resources.GetObject("cmdAceptar.Image"), System.Drawing.Image)
        Me.cmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdAceptar.Location = New System.Drawing.Point(516, 18)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(85, 45)
        Me.cmdAceptar.TabIndex = 42
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'cmdCancela
        '
        Me.cmdCancela.BackColor = System.Drawing.Color.White
        Me.cmdCancela.Enabled = False
        Me.cmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancela.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancela.Image = CType(resources.GetObject("cmdCancela.Image"), System.Drawing.Image)
        Me.cmdCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdCancela.Location = New System.Drawing.Point(603, 18)
        Me.cmdCancela.Name = "cmdCancela"
        Me.cmdCancela.Size = New System.Drawing.Size(85, 45)
        Me.cmdCancela.TabIndex = 43
        Me.cmdCancela.Text = "Ca&ncelar"
        Me.cmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancela.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdCancela.UseVisualStyleBackColor = False
        '
        'cmdSalir
        '
        Me.cmdSalir.BackColor = System.Drawing.Color.White
        Me.cmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSalir.Location = New System.Drawing.Point(690, 18)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(85, 45)
        Me.cmdSalir.TabIndex = 15
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdSalir.UseVisualStyleBackColor = False
        '
        'cmdEliminar
        '
        Me.cmdEliminar.BackColor = System.Drawing.Color.White
        Me.cmdEliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdEliminar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEliminar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEliminar.Image = CType(resources.GetObject("cmdEliminar.Image"), System.Drawing.Image)
        Me.cmdEliminar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEliminar.Location = New System.Drawing.Point(287, 18)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(90, 45)
        Me.cmdEliminar.TabIndex = 12
        Me.cmdEliminar.Text = "&Eliminar"
        Me.cmdEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEliminar.UseVisualStyleBackColor = False
        '
        'cmdNuevo
        '
        Me.cmdNuevo.BackColor = System.Drawing.Color.White
        Me.cmdNuevo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdNuevo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNuevo.Image = CType(resources.GetObject("cmdNuevo.Image"), System.Drawing.Image)
        Me.cmdNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdNuevo.Location = New System.Drawing.Point(10, 18)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(90, 45)
        Me.cmdNuevo.TabIndex = 9
        Me.cmdNuevo.Text = "&Nuevo"
        Me.cmdNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdNuevo.UseVisualStyleBackColor = False
        '
        'cmdConsultar
        '
        Me.cmdConsultar.BackColor = System.Drawing.Color.White
        Me.cmdConsultar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdConsultar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConsultar.Image = CType(resources.GetObject("cmdConsultar.Image"), System.Drawing.Image)
        Me.cmdConsultar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdConsultar.Location = New System.Drawing.Point(194, 18)
        Me.cmdConsultar.Name = "cmdConsultar"
        Me.cmdConsultar.Size = New System.Drawing.Size(90, 45)
        Me.cmdConsultar.TabIndex = 11
        Me.cmdConsultar.Text = "&Consultar"
        Me.cmdConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdConsultar.UseVisualStyleBackColor = False
        '
        'cmdModificar
        '
        Me.cmdModificar.BackColor = System.Drawing.Color.White
        Me.cmdModificar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdModificar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdModificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificar.Image = CType(resources.GetObject("cmdModificar.Image"), System.Drawing.Image)
        Me.cmdModificar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdModificar.Location = New System.Drawing.Point(102, 18)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(90, 45)
        Me.cmdModificar.TabIndex = 10
        Me.cmdModificar.Text = "&Modificar"
        Me.cmdModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdModificar.UseVisualStyleBackColor = False
        '
        'frameAcciones
        '
        Me.frameAcciones.Controls.Add(Me.cmdAceptar)
        Me.frameAcciones.Controls.Add(Me.cmdCancela)
        Me.frameAcciones.Controls.Add(Me.cmdSalir)
        Me.frameAcciones.Controls.Add(Me.cmdEliminar)
        Me.frameAcciones.Controls.Add(Me.cmdNuevo)
        Me.frameAcciones.Controls.Add(Me.cmdConsultar)
        Me.frameAcciones.Controls.Add(Me.cmdModificar)
        Me.frameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.frameAcciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameAcciones.Location = New System.Drawing.Point(0, 539)
        Me.frameAcciones.Name = "frameAcciones"
        Me.frameAcciones.Size = New System.Drawing.Size(1125, 70)
        Me.frameAcciones.TabIndex = 14
        Me.frameAcciones.TabStop = False
        Me.frameAcciones.Text = "Acciones"
        '
        'btn_sla
        '
        Me.btn_sla.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.btn_sla.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_sla.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_sla.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_sla.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_sla.ForeColor = System.Drawing.Color.White
        Me.btn_sla.Location = New System.Drawing.Point(226, 9)
        Me.btn_sla.Name = "btn_sla"
        Me.btn_sla.Size = New System.Drawing.Size(64, 26)
        Me.btn_sla.TabIndex = 666
        Me.btn_sla.Text = "SLA"
        Me.btn_sla.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_sla.UseVisualStyleBackColor = False
        '
        'frmAbcClientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1125, 609)
        Me.Controls.Add(Me.SStab)
        Me.Controls.Add(Me.frameAcciones)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAbcClientes"
        Me.Text = "Catalogo de Clientes"
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.SStab.ResumeLayout(False)
        Me.TabIndice.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabGeneral.ResumeLayout(False)
        Me.TabGeneral.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvClienteSucursal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gBoxCob.ResumeLayout(False)
        Me.gBoxCob.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.frameAcciones.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
