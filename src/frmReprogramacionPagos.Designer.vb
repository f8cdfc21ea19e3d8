<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmReprogramacionPagos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReprogramacionPagos))
        Me.ListaImagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.TabGeneral = New System.Windows.Forms.TabPage()
        Me.GridHistorial = New System.Windows.Forms.DataGridView()
        Me.ColFechaAnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaNva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRazon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.responsableDet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colContacto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIdUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrmDatos = New System.Windows.Forms.GroupBox()
        Me.cboContacto = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.rbtnGestionCta = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtnReprogramación = New System.Windows.Forms.RadioButton()
        Me.chk_MarcarIncobrable = New System.Windows.Forms.CheckBox()
        Me.cboResponsable = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DtpPagoAnt = New System.Windows.Forms.DateTimePicker()
        Me.txtCveDocumento = New System.Windows.Forms.TextBox()
        Me.CmdRegresar = New System.Windows.Forms.Button()
        Me.cmdAgregaaArt = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtFechaDocto = New System.Windows.Forms.TextBox()
        Me.txtDocumento = New System.Windows.Forms.TextBox()
        Me.txtTipoDocto = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtSaldocto = New System.Windows.Forms.TextBox()
        Me.txtComentarios = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.DtpPago = New System.Windows.Forms.DateTimePicker()
        Me.TxtNombreCliente = New System.Windows.Forms.TextBox()
        Me.TxtIdCliente = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabIndice = New System.Windows.Forms.TabPage()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColId_Sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Id_Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Estatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FechaVence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FechaEntrega = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FechaPago = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Accion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FechaUltAccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EstatusDocto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EstatusDias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Responsable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nReps = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nGestiones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Saldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Observ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CveDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.Chk_Pendientes = New System.Windows.Forms.CheckBox()
        Me.Chk_Gestionados = New System.Windows.Forms.CheckBox()
        Me.Chk_Incobrables = New System.Windows.Forms.CheckBox()
        Me.cboEstatusDocto = New System.Windows.Forms.ComboBox()
        Me.rbOpt8 = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rbOpt7 = New System.Windows.Forms.RadioButton()
        Me.rbOpt0 = New System.Windows.Forms.RadioButton()
        Me.CboMoneda = New System.Windows.Forms.ComboBox()
        Me.rbOpt6 = New System.Windows.Forms.RadioButton()
        Me.rbOpt5 = New System.Windows.Forms.RadioButton()
        Me.rbOpt4 = New System.Windows.Forms.RadioButton()
        Me.rbOpt3 = New System.Windows.Forms.RadioButton()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Chk_Reprogramados = New System.Windows.Forms.CheckBox()
        Me.rbOpt2 = New System.Windows.Forms.RadioButton()
        Me.rbOpt1 = New System.Windows.Forms.RadioButton()
        Me.DpFechaI = New System.Windows.Forms.DateTimePicker()
        Me.lblSaldoTotal = New System.Windows.Forms.Label()
        Me.lblNumRegistro = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CboSucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.txtNombreClienteConsulta = New System.Windows.Forms.TextBox()
        Me.BtnBuscaProv = New System.Windows.Forms.Button()
        Me.TxtClienteConsulta = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.SStab = New System.Windows.Forms.TabControl()
        Me.TabGeneral.SuspendLayout()
        CType(Me.GridHistorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrmDatos.SuspendLayout()
        Me.TabIndice.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameConsultas.SuspendLayout()
        Me.SStab.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListaImagenes
        '
        Me.ListaImagenes.ImageStream = CType(resources.GetObject("ListaImagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ListaImagenes.TransparentColor = System.Drawing.Color.Transparent
        Me.ListaImagenes.Images.SetKeyName(0, "LlamdaSaliente.png")
        Me.ListaImagenes.Images.SetKeyName(1, "Cargo.jpg")
        Me.ListaImagenes.Images.SetKeyName(2, "bank.png")
        '
        'TabGeneral
        '
        Me.TabGeneral.BackColor = System.Drawing.Color.White
        Me.TabGeneral.Controls.Add(Me.GridHistorial)
        Me.TabGeneral.Controls.Add(Me.FrmDatos)
        Me.TabGeneral.Location = New System.Drawing.Point(4, 25)
        Me.TabGeneral.Margin = New System.Windows.Forms.Padding(4)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Padding = New System.Windows.Forms.Padding(4)
        Me.TabGeneral.Size = New System.Drawing.Size(1417, 453)
        Me.TabGeneral.TabIndex = 4
        Me.TabGeneral.Text = "Informacion Detallada del Cliente"
        '
        'GridHistorial
        '
        Me.GridHistorial.AllowUserToAddRows = False
        Me.GridHistorial.AllowUserToDeleteRows = False
        Me.GridHistorial.BackgroundColor = System.Drawing.Color.White
        Me.GridHistorial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GridHistorial.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridHistorial.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFechaAnt, Me.ColFechaNva, Me.ColRazon, Me.ColSaldo, Me.responsableDet, Me.colContacto, Me.ColFum, Me.ColIdUsuario})
        Me.GridHistorial.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GridHistorial.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridHistorial.Location = New System.Drawing.Point(4, 218)
        Me.GridHistorial.Margin = New System.Windows.Forms.Padding(4)
        Me.GridHistorial.Name = "GridHistorial"
        Me.GridHistorial.ReadOnly = True
        Me.GridHistorial.Size = New System.Drawing.Size(1409, 231)
        Me.GridHistorial.TabIndex = 459
        '
        'ColFechaAnt
        '
        Me.ColFechaAnt.HeaderText = "Fecha Anterior"
        Me.ColFechaAnt.Name = "ColFechaAnt"
        Me.ColFechaAnt.ReadOnly = True
        Me.ColFechaAnt.Width = 80
        '
        'ColFechaNva
        '
        Me.ColFechaNva.HeaderText = "Fecha Nueva"
        Me.ColFechaNva.Name = "ColFechaNva"
        Me.ColFechaNva.ReadOnly = True
        Me.ColFechaNva.Width = 110
        '
        'ColRazon
        '
        Me.ColRazon.HeaderText = "Comentarios"
        Me.ColRazon.Name = "ColRazon"
        Me.ColRazon.ReadOnly = True
        Me.ColRazon.Width = 200
        '
        'ColSaldo
        '
        Me.ColSaldo.HeaderText = "Saldo"
        Me.ColSaldo.Name = "ColSaldo"
        Me.ColSaldo.ReadOnly = True
        '
        'responsableDet
        '
        Me.responsableDet.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.responsableDet.HeaderText = "Responsable"
        Me.responsableDet.Name = "responsableDet"
        Me.responsableDet.ReadOnly = True
        Me.responsableDet.Width = 120
        '
        'colContacto
        '
        Me.colContacto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colContacto.HeaderText = "Contacto"
        Me.colContacto.Name = "colContacto"
        Me.colContacto.ReadOnly = True
        Me.colContacto.Width = 93
        '
        'ColFum
        '
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.Name = "ColFum"
        Me.ColFum.ReadOnly = True
        Me.ColFum.Width = 120
        '
        'ColIdUsuario
        '
        Me.ColIdUsuario.HeaderText = "Id_Usuario"
        Me.ColIdUsuario.Name = "ColIdUsuario"
        Me.ColIdUsuario.ReadOnly = True
        '
        'FrmDatos
        '
        Me.FrmDatos.BackColor = System.Drawing.Color.LightCyan
        Me.FrmDatos.Controls.Add(Me.cboContacto)
        Me.FrmDatos.Controls.Add(Me.Label19)
        Me.FrmDatos.Controls.Add(Me.rbtnGestionCta)
        Me.FrmDatos.Controls.Add(Me.Panel1)
        Me.FrmDatos.Controls.Add(Me.rbtnReprogramación)
        Me.FrmDatos.Controls.Add(Me.chk_MarcarIncobrable)
        Me.FrmDatos.Controls.Add(Me.cboResponsable)
        Me.FrmDatos.Controls.Add(Me.Label8)
        Me.FrmDatos.Controls.Add(Me.DtpPagoAnt)
        Me.FrmDatos.Controls.Add(Me.txtCveDocumento)
        Me.FrmDatos.Controls.Add(Me.CmdRegresar)
        Me.FrmDatos.Controls.Add(Me.cmdAgregaaArt)
        Me.FrmDatos.Controls.Add(Me.Label20)
        Me.FrmDatos.Controls.Add(Me.txtFechaDocto)
        Me.FrmDatos.Controls.Add(Me.txtDocumento)
        Me.FrmDatos.Controls.Add(Me.txtTipoDocto)
        Me.FrmDatos.Controls.Add(Me.Label14)
        Me.FrmDatos.Controls.Add(Me.Label12)
        Me.FrmDatos.Controls.Add(Me.txtTotal)
        Me.FrmDatos.Controls.Add(Me.txtSaldocto)
        Me.FrmDatos.Controls.Add(Me.txtComentarios)
        Me.FrmDatos.Controls.Add(Me.Label18)
        Me.FrmDatos.Controls.Add(Me.Label16)
        Me.FrmDatos.Controls.Add(Me.DtpPago)
        Me.FrmDatos.Controls.Add(Me.TxtNombreCliente)
        Me.FrmDatos.Controls.Add(Me.TxtIdCliente)
        Me.FrmDatos.Controls.Add(Me.Label13)
        Me.FrmDatos.Controls.Add(Me.Label9)
        Me.FrmDatos.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrmDatos.Location = New System.Drawing.Point(4, 4)
        Me.FrmDatos.Margin = New System.Windows.Forms.Padding(4)
        Me.FrmDatos.Name = "FrmDatos"
        Me.FrmDatos.Padding = New System.Windows.Forms.Padding(4)
        Me.FrmDatos.Size = New System.Drawing.Size(1409, 206)
        Me.FrmDatos.TabIndex = 458
        Me.FrmDatos.TabStop = False
        '
        'cboContacto
        '
        Me.cboContacto.BackColor = System.Drawing.Color.White
        Me.cboContacto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboContacto.FormattingEnabled = True
        Me.cboContacto.Items.AddRange(New Object() {"ADMINISTRADORA", "AGENTE VENTAS", "GERENTE VENTAS", "GERENTE COBRANZA", "DIRECCIÓN"})
        Me.cboContacto.Location = New System.Drawing.Point(125, 173)
        Me.cboContacto.Margin = New System.Windows.Forms.Padding(4)
        Me.cboContacto.Name = "cboContacto"
        Me.cboContacto.Size = New System.Drawing.Size(280, 25)
        Me.cboContacto.TabIndex = 588
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(9, 175)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 17)
        Me.Label19.TabIndex = 587
        Me.Label19.Text = "Contacto :"
        '
        'rbtnGestionCta
        '
        Me.rbtnGestionCta.AutoSize = True
        Me.rbtnGestionCta.BackColor = System.Drawing.Color.White
        Me.rbtnGestionCta.Checked = True
        Me.rbtnGestionCta.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnGestionCta.ForeColor = System.Drawing.Color.Navy
        Me.rbtnGestionCta.Location = New System.Drawing.Point(55, 7)
        Me.rbtnGestionCta.Name = "rbtnGestionCta"
        Me.rbtnGestionCta.Size = New System.Drawing.Size(156, 21)
        Me.rbtnGestionCta.TabIndex = 586
        Me.rbtnGestionCta.TabStop = True
        Me.rbtnGestionCta.Text = "Gestionar Cuenta"
        Me.rbtnGestionCta.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(14, 66)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(653, 2)
        Me.Panel1.TabIndex = 585
        '
        'rbtnReprogramación
        '
        Me.rbtnReprogramación.AutoSize = True
        Me.rbtnReprogramación.BackColor = System.Drawing.Color.White
        Me.rbtnReprogramación.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnReprogramación.ForeColor = System.Drawing.Color.Navy
        Me.rbtnReprogramación.Location = New System.Drawing.Point(363, 7)
        Me.rbtnReprogramación.Name = "rbtnReprogramación"
        Me.rbtnReprogramación.Size = New System.Drawing.Size(215, 21)
        Me.rbtnReprogramación.TabIndex = 584
        Me.rbtnReprogramación.Text = "Reprogramar Fecha Pago"
        Me.rbtnReprogramación.UseVisualStyleBackColor = False
        '
        'chk_MarcarIncobrable
        '
        Me.chk_MarcarIncobrable.BackColor = System.Drawing.Color.Snow
        Me.chk_MarcarIncobrable.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_MarcarIncobrable.ForeColor = System.Drawing.Color.Maroon
        Me.chk_MarcarIncobrable.Location = New System.Drawing.Point(472, 169)
        Me.chk_MarcarIncobrable.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_MarcarIncobrable.Name = "chk_MarcarIncobrable"
        Me.chk_MarcarIncobrable.Size = New System.Drawing.Size(195, 28)
        Me.chk_MarcarIncobrable.TabIndex = 583
        Me.chk_MarcarIncobrable.Text = "    Es Incobrable"
        Me.chk_MarcarIncobrable.UseVisualStyleBackColor = False
        '
        'cboResponsable
        '
        Me.cboResponsable.BackColor = System.Drawing.Color.White
        Me.cboResponsable.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboResponsable.FormattingEnabled = True
        Me.cboResponsable.Items.AddRange(New Object() {"ADMINISTRADORA", "AGENTE VENTAS", "GERENTE VENTAS", "GERENTE COBRANZA", "DIRECCIÓN"})
        Me.cboResponsable.Location = New System.Drawing.Point(125, 146)
        Me.cboResponsable.Margin = New System.Windows.Forms.Padding(4)
        Me.cboResponsable.Name = "cboResponsable"
        Me.cboResponsable.Size = New System.Drawing.Size(280, 25)
        Me.cboResponsable.TabIndex = 557
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 147)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 17)
        Me.Label8.TabIndex = 556
        Me.Label8.Text = "Responsable:"
        '
        'DtpPagoAnt
        '
        Me.DtpPagoAnt.CustomFormat = "dd/MM/yyyy"
        Me.DtpPagoAnt.Enabled = False
        Me.DtpPagoAnt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpPagoAnt.Location = New System.Drawing.Point(820, 74)
        Me.DtpPagoAnt.Margin = New System.Windows.Forms.Padding(4)
        Me.DtpPagoAnt.Name = "DtpPagoAnt"
        Me.DtpPagoAnt.Size = New System.Drawing.Size(131, 22)
        Me.DtpPagoAnt.TabIndex = 555
        '
        'txtCveDocumento
        '
        Me.txtCveDocumento.BackColor = System.Drawing.Color.White
        Me.txtCveDocumento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCveDocumento.Enabled = False
        Me.txtCveDocumento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCveDocumento.ForeColor = System.Drawing.Color.Black
        Me.txtCveDocumento.Location = New System.Drawing.Point(1069, 13)
        Me.txtCveDocumento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCveDocumento.MaxLength = 0
        Me.txtCveDocumento.Name = "txtCveDocumento"
        Me.txtCveDocumento.Size = New System.Drawing.Size(135, 24)
        Me.txtCveDocumento.TabIndex = 554
        '
        'CmdRegresar
        '
        Me.CmdRegresar.BackColor = System.Drawing.Color.White
        Me.CmdRegresar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdRegresar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdRegresar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRegresar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRegresar.Image = CType(resources.GetObject("CmdRegresar.Image"), System.Drawing.Image)
        Me.CmdRegresar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdRegresar.Location = New System.Drawing.Point(1233, 97)
        Me.CmdRegresar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdRegresar.Name = "CmdRegresar"
        Me.CmdRegresar.Size = New System.Drawing.Size(161, 38)
        Me.CmdRegresar.TabIndex = 553
        Me.CmdRegresar.Text = "&Regresar"
        Me.CmdRegresar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRegresar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdRegresar.UseVisualStyleBackColor = False
        '
        'cmdAgregaaArt
        '
        Me.cmdAgregaaArt.BackColor = System.Drawing.Color.White
        Me.cmdAgregaaArt.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAgregaaArt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdAgregaaArt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAgregaaArt.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdAgregaaArt.ForeColor = System.Drawing.Color.Navy
        Me.cmdAgregaaArt.Image = CType(resources.GetObject("cmdAgregaaArt.Image"), System.Drawing.Image)
        Me.cmdAgregaaArt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregaaArt.Location = New System.Drawing.Point(1233, 35)
        Me.cmdAgregaaArt.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdAgregaaArt.Name = "cmdAgregaaArt"
        Me.cmdAgregaaArt.Size = New System.Drawing.Size(161, 58)
        Me.cmdAgregaaArt.TabIndex = 552
        Me.cmdAgregaaArt.Text = "Reprogramar"
        Me.cmdAgregaaArt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAgregaaArt.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(679, 112)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(133, 17)
        Me.Label20.TabIndex = 504
        Me.Label20.Text = "Fecha Pago Nuevo:"
        '
        'txtFechaDocto
        '
        Me.txtFechaDocto.BackColor = System.Drawing.Color.White
        Me.txtFechaDocto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFechaDocto.Enabled = False
        Me.txtFechaDocto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFechaDocto.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtFechaDocto.Location = New System.Drawing.Point(820, 13)
        Me.txtFechaDocto.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFechaDocto.MaxLength = 0
        Me.txtFechaDocto.Name = "txtFechaDocto"
        Me.txtFechaDocto.Size = New System.Drawing.Size(129, 24)
        Me.txtFechaDocto.TabIndex = 502
        '
        'txtDocumento
        '
        Me.txtDocumento.BackColor = System.Drawing.Color.LightCyan
        Me.txtDocumento.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDocumento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDocumento.Enabled = False
        Me.txtDocumento.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.txtDocumento.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtDocumento.Location = New System.Drawing.Point(1071, 13)
        Me.txtDocumento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDocumento.MaxLength = 0
        Me.txtDocumento.Name = "txtDocumento"
        Me.txtDocumento.Size = New System.Drawing.Size(131, 21)
        Me.txtDocumento.TabIndex = 500
        '
        'txtTipoDocto
        '
        Me.txtTipoDocto.BackColor = System.Drawing.Color.LightCyan
        Me.txtTipoDocto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTipoDocto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipoDocto.Enabled = False
        Me.txtTipoDocto.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.txtTipoDocto.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtTipoDocto.Location = New System.Drawing.Point(945, 15)
        Me.txtTipoDocto.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTipoDocto.MaxLength = 0
        Me.txtTipoDocto.Name = "txtTipoDocto"
        Me.txtTipoDocto.Size = New System.Drawing.Size(131, 21)
        Me.txtTipoDocto.TabIndex = 499
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(991, 110)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 17)
        Me.Label14.TabIndex = 498
        Me.Label14.Text = "Saldo :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(995, 78)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 17)
        Me.Label12.TabIndex = 497
        Me.Label12.Text = "Total :"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.White
        Me.txtTotal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTotal.Enabled = False
        Me.txtTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.ForeColor = System.Drawing.Color.Black
        Me.txtTotal.Location = New System.Drawing.Point(1069, 72)
        Me.txtTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotal.MaxLength = 0
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(135, 24)
        Me.txtTotal.TabIndex = 496
        '
        'txtSaldocto
        '
        Me.txtSaldocto.BackColor = System.Drawing.Color.White
        Me.txtSaldocto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSaldocto.Enabled = False
        Me.txtSaldocto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldocto.ForeColor = System.Drawing.Color.Maroon
        Me.txtSaldocto.Location = New System.Drawing.Point(1069, 104)
        Me.txtSaldocto.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSaldocto.MaxLength = 0
        Me.txtSaldocto.Name = "txtSaldocto"
        Me.txtSaldocto.Size = New System.Drawing.Size(135, 24)
        Me.txtSaldocto.TabIndex = 494
        '
        'txtComentarios
        '
        Me.txtComentarios.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtComentarios.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtComentarios.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentarios.Location = New System.Drawing.Point(125, 77)
        Me.txtComentarios.Margin = New System.Windows.Forms.Padding(4)
        Me.txtComentarios.MaxLength = 0
        Me.txtComentarios.Multiline = True
        Me.txtComentarios.Name = "txtComentarios"
        Me.txtComentarios.Size = New System.Drawing.Size(539, 61)
        Me.txtComentarios.TabIndex = 486
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(679, 79)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(131, 17)
        Me.Label18.TabIndex = 489
        Me.Label18.Text = "Fecha Pago Actual:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(678, 16)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 17)
        Me.Label16.TabIndex = 488
        Me.Label16.Text = "Fecha Docto :"
        '
        'DtpPago
        '
        Me.DtpPago.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpPago.Location = New System.Drawing.Point(820, 108)
        Me.DtpPago.Margin = New System.Windows.Forms.Padding(4)
        Me.DtpPago.Name = "DtpPago"
        Me.DtpPago.Size = New System.Drawing.Size(131, 22)
        Me.DtpPago.TabIndex = 487
        '
        'TxtNombreCliente
        '
        Me.TxtNombreCliente.BackColor = System.Drawing.Color.White
        Me.TxtNombreCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreCliente.Enabled = False
        Me.TxtNombreCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreCliente.ForeColor = System.Drawing.Color.DarkGreen
        Me.TxtNombreCliente.Location = New System.Drawing.Point(256, 35)
        Me.TxtNombreCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtNombreCliente.MaxLength = 0
        Me.TxtNombreCliente.Name = "TxtNombreCliente"
        Me.TxtNombreCliente.Size = New System.Drawing.Size(411, 24)
        Me.TxtNombreCliente.TabIndex = 483
        '
        'TxtIdCliente
        '
        Me.TxtIdCliente.BackColor = System.Drawing.Color.White
        Me.TxtIdCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtIdCliente.Enabled = False
        Me.TxtIdCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIdCliente.ForeColor = System.Drawing.Color.DarkGreen
        Me.TxtIdCliente.Location = New System.Drawing.Point(128, 35)
        Me.TxtIdCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtIdCliente.MaxLength = 0
        Me.TxtIdCliente.Name = "TxtIdCliente"
        Me.TxtIdCliente.Size = New System.Drawing.Size(119, 24)
        Me.TxtIdCliente.TabIndex = 480
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 76)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(91, 17)
        Me.Label13.TabIndex = 482
        Me.Label13.Text = "Comentarios:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 39)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 17)
        Me.Label9.TabIndex = 481
        Me.Label9.Text = "ID Cliente:"
        '
        'TabIndice
        '
        Me.TabIndice.Controls.Add(Me.Grid)
        Me.TabIndice.Controls.Add(Me.FrameConsultas)
        Me.TabIndice.Location = New System.Drawing.Point(4, 25)
        Me.TabIndice.Margin = New System.Windows.Forms.Padding(4)
        Me.TabIndice.Name = "TabIndice"
        Me.TabIndice.Size = New System.Drawing.Size(1417, 453)
        Me.TabIndice.TabIndex = 5
        Me.TabIndice.Text = "Detalle General de Clientes"
        Me.TabIndice.UseVisualStyleBackColor = True
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColId_Sucursal, Me.Id_Cliente, Me.Nombre, Me.Estatus, Me.Documento, Me.Fecha, Me.FechaVence, Me.FechaEntrega, Me.FechaPago, Me.Accion, Me.FechaUltAccion, Me.DV, Me.DC, Me.EstatusDocto, Me.EstatusDias, Me.Responsable, Me.nReps, Me.nGestiones, Me.Total, Me.Saldo, Me.Observ, Me.CveDocumento})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(1417, 290)
        Me.Grid.TabIndex = 0
        '
        'ColId_Sucursal
        '
        Me.ColId_Sucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Sucursal.Frozen = True
        Me.ColId_Sucursal.HeaderText = "Id_Sucursal"
        Me.ColId_Sucursal.Name = "ColId_Sucursal"
        Me.ColId_Sucursal.Width = 111
        '
        'Id_Cliente
        '
        Me.Id_Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Id_Cliente.Frozen = True
        Me.Id_Cliente.HeaderText = "Id Cliente"
        Me.Id_Cliente.Name = "Id_Cliente"
        Me.Id_Cliente.Width = 88
        '
        'Nombre
        '
        Me.Nombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Nombre.Frozen = True
        Me.Nombre.HeaderText = "Nombre"
        Me.Nombre.MaxInputLength = 70000
        Me.Nombre.Name = "Nombre"
        Me.Nombre.Width = 87
        '
        'Estatus
        '
        Me.Estatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Estatus.Frozen = True
        Me.Estatus.HeaderText = "Estatus"
        Me.Estatus.Name = "Estatus"
        Me.Estatus.Width = 84
        '
        'Documento
        '
        Me.Documento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Documento.Frozen = True
        Me.Documento.HeaderText = "Documento"
        Me.Documento.Name = "Documento"
        Me.Documento.Width = 109
        '
        'Fecha
        '
        Me.Fecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Fecha.HeaderText = "Fecha"
        Me.Fecha.Name = "Fecha"
        Me.Fecha.Width = 76
        '
        'FechaVence
        '
        Me.FechaVence.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.FechaVence.HeaderText = "Fecha Vence"
        Me.FechaVence.Name = "FechaVence"
        Me.FechaVence.Width = 110
        '
        'FechaEntrega
        '
        Me.FechaEntrega.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.FechaEntrega.HeaderText = "Fecha Entrega "
        Me.FechaEntrega.Name = "FechaEntrega"
        Me.FechaEntrega.Width = 123
        '
        'FechaPago
        '
        Me.FechaPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.FechaPago.HeaderText = "Fecha Pago"
        Me.FechaPago.Name = "FechaPago"
        Me.FechaPago.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FechaPago.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.FechaPago.Width = 104
        '
        'Accion
        '
        Me.Accion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Accion.HeaderText = "Accion"
        Me.Accion.Name = "Accion"
        Me.Accion.Width = 79
        '
        'FechaUltAccion
        '
        Me.FechaUltAccion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.FechaUltAccion.HeaderText = "Fecha Ult Accion"
        Me.FechaUltAccion.Name = "FechaUltAccion"
        Me.FechaUltAccion.Width = 131
        '
        'DV
        '
        Me.DV.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DV.HeaderText = "DV"
        Me.DV.Name = "DV"
        Me.DV.Width = 56
        '
        'DC
        '
        Me.DC.HeaderText = "DC"
        Me.DC.Name = "DC"
        '
        'EstatusDocto
        '
        Me.EstatusDocto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.EstatusDocto.HeaderText = "Estatus Doc"
        Me.EstatusDocto.Name = "EstatusDocto"
        Me.EstatusDocto.Width = 104
        '
        'EstatusDias
        '
        Me.EstatusDias.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.EstatusDias.HeaderText = "Estatus Dias"
        Me.EstatusDias.Name = "EstatusDias"
        Me.EstatusDias.Width = 107
        '
        'Responsable
        '
        Me.Responsable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Responsable.HeaderText = "Responsable"
        Me.Responsable.Name = "Responsable"
        Me.Responsable.Width = 120
        '
        'nReps
        '
        Me.nReps.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nReps.HeaderText = "# Reps"
        Me.nReps.Name = "nReps"
        Me.nReps.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.nReps.Width = 76
        '
        'nGestiones
        '
        Me.nGestiones.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nGestiones.HeaderText = "# Gestiones"
        Me.nGestiones.Name = "nGestiones"
        Me.nGestiones.Width = 104
        '
        'Total
        '
        Me.Total.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Total.HeaderText = "Total"
        Me.Total.Name = "Total"
        Me.Total.Width = 69
        '
        'Saldo
        '
        Me.Saldo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Saldo.HeaderText = "Saldo"
        Me.Saldo.Name = "Saldo"
        Me.Saldo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Saldo.Width = 73
        '
        'Observ
        '
        Me.Observ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Observ.HeaderText = "Observ."
        Me.Observ.Name = "Observ"
        Me.Observ.Width = 87
        '
        'CveDocumento
        '
        Me.CveDocumento.HeaderText = "CveDocumento"
        Me.CveDocumento.Name = "CveDocumento"
        Me.CveDocumento.Visible = False
        '
        'FrameConsultas
        '
        Me.FrameConsultas.BackColor = System.Drawing.Color.White
        Me.FrameConsultas.Controls.Add(Me.Chk_Pendientes)
        Me.FrameConsultas.Controls.Add(Me.Chk_Gestionados)
        Me.FrameConsultas.Controls.Add(Me.Chk_Incobrables)
        Me.FrameConsultas.Controls.Add(Me.cboEstatusDocto)
        Me.FrameConsultas.Controls.Add(Me.rbOpt8)
        Me.FrameConsultas.Controls.Add(Me.Label10)
        Me.FrameConsultas.Controls.Add(Me.rbOpt7)
        Me.FrameConsultas.Controls.Add(Me.rbOpt0)
        Me.FrameConsultas.Controls.Add(Me.CboMoneda)
        Me.FrameConsultas.Controls.Add(Me.rbOpt6)
        Me.FrameConsultas.Controls.Add(Me.rbOpt5)
        Me.FrameConsultas.Controls.Add(Me.rbOpt4)
        Me.FrameConsultas.Controls.Add(Me.rbOpt3)
        Me.FrameConsultas.Controls.Add(Me.CmdSalir)
        Me.FrameConsultas.Controls.Add(Me.Label11)
        Me.FrameConsultas.Controls.Add(Me.Chk_Reprogramados)
        Me.FrameConsultas.Controls.Add(Me.rbOpt2)
        Me.FrameConsultas.Controls.Add(Me.rbOpt1)
        Me.FrameConsultas.Controls.Add(Me.DpFechaI)
        Me.FrameConsultas.Controls.Add(Me.lblSaldoTotal)
        Me.FrameConsultas.Controls.Add(Me.lblNumRegistro)
        Me.FrameConsultas.Controls.Add(Me.Label7)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Controls.Add(Me.CboSucursalConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label47)
        Me.FrameConsultas.Controls.Add(Me.BtnExporta_a_Excel)
        Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
        Me.FrameConsultas.Controls.Add(Me.txtNombreClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.BtnBuscaProv)
        Me.FrameConsultas.Controls.Add(Me.TxtClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label58)
        Me.FrameConsultas.Controls.Add(Me.Label15)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(0, 298)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.Size = New System.Drawing.Size(1417, 155)
        Me.FrameConsultas.TabIndex = 16
        Me.FrameConsultas.TabStop = False
        '
        'Chk_Pendientes
        '
        Me.Chk_Pendientes.BackColor = System.Drawing.Color.White
        Me.Chk_Pendientes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Pendientes.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Chk_Pendientes.Location = New System.Drawing.Point(363, 9)
        Me.Chk_Pendientes.Margin = New System.Windows.Forms.Padding(4)
        Me.Chk_Pendientes.Name = "Chk_Pendientes"
        Me.Chk_Pendientes.Size = New System.Drawing.Size(195, 28)
        Me.Chk_Pendientes.TabIndex = 585
        Me.Chk_Pendientes.Text = "Pendientes"
        Me.Chk_Pendientes.UseVisualStyleBackColor = False
        '
        'Chk_Gestionados
        '
        Me.Chk_Gestionados.BackColor = System.Drawing.Color.White
        Me.Chk_Gestionados.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Gestionados.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Chk_Gestionados.Location = New System.Drawing.Point(363, 37)
        Me.Chk_Gestionados.Margin = New System.Windows.Forms.Padding(4)
        Me.Chk_Gestionados.Name = "Chk_Gestionados"
        Me.Chk_Gestionados.Size = New System.Drawing.Size(195, 28)
        Me.Chk_Gestionados.TabIndex = 584
        Me.Chk_Gestionados.Text = "Gestionados"
        Me.Chk_Gestionados.UseVisualStyleBackColor = False
        '
        'Chk_Incobrables
        '
        Me.Chk_Incobrables.BackColor = System.Drawing.Color.White
        Me.Chk_Incobrables.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Incobrables.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Chk_Incobrables.Location = New System.Drawing.Point(363, 89)
        Me.Chk_Incobrables.Margin = New System.Windows.Forms.Padding(4)
        Me.Chk_Incobrables.Name = "Chk_Incobrables"
        Me.Chk_Incobrables.Size = New System.Drawing.Size(195, 28)
        Me.Chk_Incobrables.TabIndex = 582
        Me.Chk_Incobrables.Text = "Incobrables"
        Me.Chk_Incobrables.UseVisualStyleBackColor = False
        '
        'cboEstatusDocto
        '
        Me.cboEstatusDocto.BackColor = System.Drawing.Color.White
        Me.cboEstatusDocto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboEstatusDocto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEstatusDocto.FormattingEnabled = True
        Me.cboEstatusDocto.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboEstatusDocto.Items.AddRange(New Object() {"VENCIDO", "POR VENCER"})
        Me.cboEstatusDocto.Location = New System.Drawing.Point(710, 10)
        Me.cboEstatusDocto.Margin = New System.Windows.Forms.Padding(4)
        Me.cboEstatusDocto.MaxLength = 20
        Me.cboEstatusDocto.Name = "cboEstatusDocto"
        Me.cboEstatusDocto.Size = New System.Drawing.Size(219, 25)
        Me.cboEstatusDocto.TabIndex = 581
        '
        'rbOpt8
        '
        Me.rbOpt8.BackColor = System.Drawing.Color.White
        Me.rbOpt8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOpt8.ForeColor = System.Drawing.Color.DarkMagenta
        Me.rbOpt8.Location = New System.Drawing.Point(931, 39)
        Me.rbOpt8.Margin = New System.Windows.Forms.Padding(4)
        Me.rbOpt8.Name = "rbOpt8"
        Me.rbOpt8.Size = New System.Drawing.Size(154, 27)
        Me.rbOpt8.TabIndex = 580
        Me.rbOpt8.Text = "Mayor a 120 Dias"
        Me.rbOpt8.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label10.Location = New System.Drawing.Point(5, 99)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 17)
        Me.Label10.TabIndex = 577
        Me.Label10.Text = "Moneda"
        '
        'rbOpt7
        '
        Me.rbOpt7.BackColor = System.Drawing.Color.White
        Me.rbOpt7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOpt7.ForeColor = System.Drawing.Color.DarkMagenta
        Me.rbOpt7.Location = New System.Drawing.Point(765, 124)
        Me.rbOpt7.Margin = New System.Windows.Forms.Padding(4)
        Me.rbOpt7.Name = "rbOpt7"
        Me.rbOpt7.Size = New System.Drawing.Size(182, 27)
        Me.rbOpt7.TabIndex = 576
        Me.rbOpt7.Text = "De  91 a 120 Dias"
        Me.rbOpt7.UseVisualStyleBackColor = False
        '
        'rbOpt0
        '
        Me.rbOpt0.BackColor = System.Drawing.Color.White
        Me.rbOpt0.Checked = True
        Me.rbOpt0.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOpt0.ForeColor = System.Drawing.Color.DarkMagenta
        Me.rbOpt0.Location = New System.Drawing.Point(582, 38)
        Me.rbOpt0.Margin = New System.Windows.Forms.Padding(4)
        Me.rbOpt0.Name = "rbOpt0"
        Me.rbOpt0.Size = New System.Drawing.Size(176, 27)
        Me.rbOpt0.TabIndex = 575
        Me.rbOpt0.TabStop = True
        Me.rbOpt0.Text = "Todos"
        Me.rbOpt0.UseVisualStyleBackColor = False
        '
        'CboMoneda
        '
        Me.CboMoneda.BackColor = System.Drawing.Color.Khaki
        Me.CboMoneda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMoneda.FormattingEnabled = True
        Me.CboMoneda.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CboMoneda.Items.AddRange(New Object() {"PESOS", "DOLARES"})
        Me.CboMoneda.Location = New System.Drawing.Point(103, 91)
        Me.CboMoneda.Margin = New System.Windows.Forms.Padding(4)
        Me.CboMoneda.MaxLength = 20
        Me.CboMoneda.Name = "CboMoneda"
        Me.CboMoneda.Size = New System.Drawing.Size(165, 25)
        Me.CboMoneda.TabIndex = 574
        '
        'rbOpt6
        '
        Me.rbOpt6.BackColor = System.Drawing.Color.White
        Me.rbOpt6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOpt6.ForeColor = System.Drawing.Color.Maroon
        Me.rbOpt6.Location = New System.Drawing.Point(765, 97)
        Me.rbOpt6.Margin = New System.Windows.Forms.Padding(4)
        Me.rbOpt6.Name = "rbOpt6"
        Me.rbOpt6.Size = New System.Drawing.Size(176, 26)
        Me.rbOpt6.TabIndex = 573
        Me.rbOpt6.Text = "De  61 a 90 Dias"
        Me.rbOpt6.UseVisualStyleBackColor = False
        '
        'rbOpt5
        '
        Me.rbOpt5.BackColor = System.Drawing.Color.White
        Me.rbOpt5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOpt5.ForeColor = System.Drawing.Color.Maroon
        Me.rbOpt5.Location = New System.Drawing.Point(765, 69)
        Me.rbOpt5.Margin = New System.Windows.Forms.Padding(4)
        Me.rbOpt5.Name = "rbOpt5"
        Me.rbOpt5.Size = New System.Drawing.Size(176, 26)
        Me.rbOpt5.TabIndex = 572
        Me.rbOpt5.Text = "De  46 a 60 Dias"
        Me.rbOpt5.UseVisualStyleBackColor = False
        '
        'rbOpt4
        '
        Me.rbOpt4.BackColor = System.Drawing.Color.White
        Me.rbOpt4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOpt4.ForeColor = System.Drawing.Color.DarkMagenta
        Me.rbOpt4.Location = New System.Drawing.Point(765, 40)
        Me.rbOpt4.Margin = New System.Windows.Forms.Padding(4)
        Me.rbOpt4.Name = "rbOpt4"
        Me.rbOpt4.Size = New System.Drawing.Size(176, 27)
        Me.rbOpt4.TabIndex = 571
        Me.rbOpt4.Text = "De  31 a 45   Dias"
        Me.rbOpt4.UseVisualStyleBackColor = False
        '
        'rbOpt3
        '
        Me.rbOpt3.BackColor = System.Drawing.Color.White
        Me.rbOpt3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOpt3.ForeColor = System.Drawing.Color.Maroon
        Me.rbOpt3.Location = New System.Drawing.Point(581, 124)
        Me.rbOpt3.Margin = New System.Windows.Forms.Padding(4)
        Me.rbOpt3.Name = "rbOpt3"
        Me.rbOpt3.Size = New System.Drawing.Size(176, 26)
        Me.rbOpt3.TabIndex = 570
        Me.rbOpt3.Text = "De 16 a 30 Dias"
        Me.rbOpt3.UseVisualStyleBackColor = False
        '
        'CmdSalir
        '
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.ForeColor = System.Drawing.Color.Black
        Me.CmdSalir.Image = CType(resources.GetObject("CmdSalir.Image"), System.Drawing.Image)
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(1260, 100)
        Me.CmdSalir.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(120, 55)
        Me.CmdSalir.TabIndex = 569
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label11.Location = New System.Drawing.Point(4, 18)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(87, 17)
        Me.Label11.TabIndex = 566
        Me.Label11.Text = "Fecha Pago"
        Me.Label11.Visible = False
        '
        'Chk_Reprogramados
        '
        Me.Chk_Reprogramados.BackColor = System.Drawing.Color.White
        Me.Chk_Reprogramados.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Reprogramados.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Chk_Reprogramados.Location = New System.Drawing.Point(363, 64)
        Me.Chk_Reprogramados.Margin = New System.Windows.Forms.Padding(4)
        Me.Chk_Reprogramados.Name = "Chk_Reprogramados"
        Me.Chk_Reprogramados.Size = New System.Drawing.Size(195, 28)
        Me.Chk_Reprogramados.TabIndex = 565
        Me.Chk_Reprogramados.Text = "Reprogramados"
        Me.Chk_Reprogramados.UseVisualStyleBackColor = False
        '
        'rbOpt2
        '
        Me.rbOpt2.BackColor = System.Drawing.Color.White
        Me.rbOpt2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOpt2.ForeColor = System.Drawing.Color.Maroon
        Me.rbOpt2.Location = New System.Drawing.Point(581, 96)
        Me.rbOpt2.Margin = New System.Windows.Forms.Padding(4)
        Me.rbOpt2.Name = "rbOpt2"
        Me.rbOpt2.Size = New System.Drawing.Size(176, 26)
        Me.rbOpt2.TabIndex = 564
        Me.rbOpt2.Text = "De   8 a 15 Dias"
        Me.rbOpt2.UseVisualStyleBackColor = False
        '
        'rbOpt1
        '
        Me.rbOpt1.BackColor = System.Drawing.Color.White
        Me.rbOpt1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOpt1.ForeColor = System.Drawing.Color.DarkMagenta
        Me.rbOpt1.Location = New System.Drawing.Point(581, 67)
        Me.rbOpt1.Margin = New System.Windows.Forms.Padding(4)
        Me.rbOpt1.Name = "rbOpt1"
        Me.rbOpt1.Size = New System.Drawing.Size(176, 27)
        Me.rbOpt1.TabIndex = 563
        Me.rbOpt1.Text = "De   1 a  7   Dias"
        Me.rbOpt1.UseVisualStyleBackColor = False
        '
        'DpFechaI
        '
        Me.DpFechaI.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.DpFechaI.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaI.Location = New System.Drawing.Point(103, 11)
        Me.DpFechaI.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaI.Name = "DpFechaI"
        Me.DpFechaI.Size = New System.Drawing.Size(125, 28)
        Me.DpFechaI.TabIndex = 562
        Me.DpFechaI.Visible = False
        '
        'lblSaldoTotal
        '
        Me.lblSaldoTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSaldoTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaldoTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblSaldoTotal.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblSaldoTotal.Location = New System.Drawing.Point(1205, 55)
        Me.lblSaldoTotal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSaldoTotal.Name = "lblSaldoTotal"
        Me.lblSaldoTotal.Size = New System.Drawing.Size(164, 18)
        Me.lblSaldoTotal.TabIndex = 560
        Me.lblSaldoTotal.Text = "0"
        Me.lblSaldoTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNumRegistro
        '
        Me.lblNumRegistro.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNumRegistro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNumRegistro.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblNumRegistro.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblNumRegistro.Location = New System.Drawing.Point(1205, 29)
        Me.lblNumRegistro.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNumRegistro.Name = "lblNumRegistro"
        Me.lblNumRegistro.Size = New System.Drawing.Size(164, 17)
        Me.lblNumRegistro.TabIndex = 559
        Me.lblNumRegistro.Text = "0"
        Me.lblNumRegistro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label7.Location = New System.Drawing.Point(1087, 56)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 17)
        Me.Label7.TabIndex = 558
        Me.Label7.Text = "Saldo Total "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label6.Location = New System.Drawing.Point(1086, 31)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 17)
        Me.Label6.TabIndex = 556
        Me.Label6.Text = "Num Registros"
        '
        'CboSucursalConsulta
        '
        Me.CboSucursalConsulta.BackColor = System.Drawing.Color.White
        Me.CboSucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursalConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSucursalConsulta.FormattingEnabled = True
        Me.CboSucursalConsulta.Items.AddRange(New Object() {"TODAS"})
        Me.CboSucursalConsulta.Location = New System.Drawing.Point(103, 55)
        Me.CboSucursalConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboSucursalConsulta.Name = "CboSucursalConsulta"
        Me.CboSucursalConsulta.Size = New System.Drawing.Size(248, 25)
        Me.CboSucursalConsulta.TabIndex = 553
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label47.Location = New System.Drawing.Point(5, 63)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(66, 17)
        Me.Label47.TabIndex = 554
        Me.Label47.Text = "Sucursal"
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
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(1142, 100)
        Me.BtnExporta_a_Excel.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(113, 55)
        Me.BtnExporta_a_Excel.TabIndex = 450
        Me.BtnExporta_a_Excel.Text = "&Exportar Excel"
        Me.BtnExporta_a_Excel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExporta_a_Excel.UseVisualStyleBackColor = False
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
        Me.cmdRefrescar.Location = New System.Drawing.Point(1021, 96)
        Me.cmdRefrescar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(113, 55)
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
        Me.txtNombreClienteConsulta.Location = New System.Drawing.Point(229, 126)
        Me.txtNombreClienteConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNombreClienteConsulta.Name = "txtNombreClienteConsulta"
        Me.txtNombreClienteConsulta.Size = New System.Drawing.Size(329, 24)
        Me.txtNombreClienteConsulta.TabIndex = 5
        '
        'BtnBuscaProv
        '
        Me.BtnBuscaProv.Image = CType(resources.GetObject("BtnBuscaProv.Image"), System.Drawing.Image)
        Me.BtnBuscaProv.Location = New System.Drawing.Point(193, 124)
        Me.BtnBuscaProv.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBuscaProv.Name = "BtnBuscaProv"
        Me.BtnBuscaProv.Size = New System.Drawing.Size(28, 28)
        Me.BtnBuscaProv.TabIndex = 4
        Me.BtnBuscaProv.UseVisualStyleBackColor = True
        '
        'TxtClienteConsulta
        '
        Me.TxtClienteConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtClienteConsulta.Location = New System.Drawing.Point(105, 126)
        Me.TxtClienteConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtClienteConsulta.MaxLength = 7
        Me.TxtClienteConsulta.Name = "TxtClienteConsulta"
        Me.TxtClienteConsulta.Size = New System.Drawing.Size(85, 22)
        Me.TxtClienteConsulta.TabIndex = 3
        Me.TxtClienteConsulta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label58.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label58.Location = New System.Drawing.Point(5, 129)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(55, 17)
        Me.Label58.TabIndex = 16
        Me.Label58.Text = "Cliente"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label15.Location = New System.Drawing.Point(579, 16)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(204, 17)
        Me.Label15.TabIndex = 583
        Me.Label15.Text = "Estatus Docto___________"
        '
        'SStab
        '
        Me.SStab.Controls.Add(Me.TabIndice)
        Me.SStab.Controls.Add(Me.TabGeneral)
        Me.SStab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SStab.Location = New System.Drawing.Point(0, 0)
        Me.SStab.Margin = New System.Windows.Forms.Padding(4)
        Me.SStab.Name = "SStab"
        Me.SStab.SelectedIndex = 0
        Me.SStab.Size = New System.Drawing.Size(1425, 482)
        Me.SStab.TabIndex = 11
        '
        'frmReprogramacionPagos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1425, 482)
        Me.Controls.Add(Me.SStab)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmReprogramacionPagos"
        Me.Text = "Reprogramacion de Pago de Facturas"
        Me.TabGeneral.ResumeLayout(False)
        CType(Me.GridHistorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrmDatos.ResumeLayout(False)
        Me.FrmDatos.PerformLayout()
        Me.TabIndice.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.SStab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ListaImagenes As ImageList
    Friend WithEvents TabGeneral As TabPage
    Friend WithEvents txtInconformidad As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TabIndice As TabPage
    Friend WithEvents FrameConsultas As GroupBox
    Private WithEvents BtnExporta_a_Excel As Button
    Private WithEvents cmdRefrescar As Button
    Friend WithEvents txtNombreClienteConsulta As TextBox
    Friend WithEvents BtnBuscaProv As Button
    Friend WithEvents TxtClienteConsulta As TextBox
    Friend WithEvents Label58 As Label
    Friend WithEvents Grid As DataGridView
    Friend WithEvents SStab As TabControl
    Friend WithEvents txtTipo As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtCodigo As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents BtnBuscaEmpleado As Button
    Friend WithEvents TxtId_Empleado As TextBox
    Friend WithEvents TxtNomEmpleado As TextBox
    Friend WithEvents TxtFin As MaskedTextBox
    Friend WithEvents TxtInicio As MaskedTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CboClasificacion As ComboBox
    Friend WithEvents TxtId_Registro As TextBox
    Friend WithEvents Label3 As Label
    Private WithEvents BtnAgregar As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents BtnBuscaServicioTaller As Button
    Friend WithEvents TxtServicio As TextBox
    Friend WithEvents TxtDescripcion As TextBox
    Friend WithEvents DpFecha As DateTimePicker
    Friend WithEvents Label45 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents FrmDatos As GroupBox
    Friend WithEvents txtTotal As TextBox
    Friend WithEvents txtSaldocto As TextBox
    Friend WithEvents txtComentarios As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents DtpPago As DateTimePicker
    Friend WithEvents TxtNombreCliente As TextBox
    Friend WithEvents TxtIdCliente As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents CboSucursalConsulta As ComboBox
    Friend WithEvents Label47 As Label
    Friend WithEvents lblSaldoTotal As Label
    Friend WithEvents lblNumRegistro As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents rbOpt2 As RadioButton
    Friend WithEvents rbOpt1 As RadioButton
    Friend WithEvents DpFechaI As DateTimePicker
    Friend WithEvents Chk_Reprogramados As CheckBox
    Friend WithEvents Label11 As Label
    Private WithEvents CmdSalir As Button
    Friend WithEvents GridHistorial As DataGridView
    Friend WithEvents Label14 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents txtFechaDocto As TextBox
    Friend WithEvents txtDocumento As TextBox
    Friend WithEvents txtTipoDocto As TextBox
    Private WithEvents cmdAgregaaArt As Button
    Private WithEvents CmdRegresar As Button
    Friend WithEvents txtCveDocumento As TextBox
    Friend WithEvents DtpPagoAnt As DateTimePicker
    Friend WithEvents cboResponsable As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents rbOpt6 As RadioButton
    Friend WithEvents rbOpt5 As RadioButton
    Friend WithEvents rbOpt4 As RadioButton
    Friend WithEvents rbOpt3 As RadioButton
    Friend WithEvents CboMoneda As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents rbOpt7 As RadioButton
    Friend WithEvents rbOpt0 As RadioButton
    Friend WithEvents rbOpt8 As RadioButton
    Friend WithEvents cboEstatusDocto As ComboBox
    Friend WithEvents Chk_Incobrables As CheckBox
    Friend WithEvents Label15 As Label
    Friend WithEvents chk_MarcarIncobrable As CheckBox
    Friend WithEvents rbtnGestionCta As RadioButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents rbtnReprogramación As RadioButton
    Friend WithEvents cboContacto As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Chk_Gestionados As CheckBox
    Friend WithEvents ColId_Sucursal As DataGridViewTextBoxColumn
    Friend WithEvents Id_Cliente As DataGridViewTextBoxColumn
    Friend WithEvents Nombre As DataGridViewTextBoxColumn
    Friend WithEvents Estatus As DataGridViewTextBoxColumn
    Friend WithEvents Documento As DataGridViewTextBoxColumn
    Friend WithEvents Fecha As DataGridViewTextBoxColumn
    Friend WithEvents FechaVence As DataGridViewTextBoxColumn
    Friend WithEvents FechaEntrega As DataGridViewTextBoxColumn
    Friend WithEvents FechaPago As DataGridViewButtonColumn
    Friend WithEvents Accion As DataGridViewTextBoxColumn
    Friend WithEvents FechaUltAccion As DataGridViewTextBoxColumn
    Friend WithEvents DV As DataGridViewTextBoxColumn
    Friend WithEvents DC As DataGridViewTextBoxColumn
    Friend WithEvents EstatusDocto As DataGridViewTextBoxColumn
    Friend WithEvents EstatusDias As DataGridViewTextBoxColumn
    Friend WithEvents Responsable As DataGridViewTextBoxColumn
    Friend WithEvents nReps As DataGridViewTextBoxColumn
    Friend WithEvents nGestiones As DataGridViewTextBoxColumn
    Friend WithEvents Total As DataGridViewTextBoxColumn
    Friend WithEvents Saldo As DataGridViewTextBoxColumn
    Friend WithEvents Observ As DataGridViewTextBoxColumn
    Friend WithEvents CveDocumento As DataGridViewTextBoxColumn
    Friend WithEvents Chk_Pendientes As CheckBox
    Friend WithEvents ColFechaAnt As DataGridViewTextBoxColumn
    Friend WithEvents ColFechaNva As DataGridViewTextBoxColumn
    Friend WithEvents ColRazon As DataGridViewTextBoxColumn
    Friend WithEvents ColSaldo As DataGridViewTextBoxColumn
    Friend WithEvents responsableDet As DataGridViewTextBoxColumn
    Friend WithEvents colContacto As DataGridViewTextBoxColumn
    Friend WithEvents ColFum As DataGridViewTextBoxColumn
    Friend WithEvents ColIdUsuario As DataGridViewTextBoxColumn
End Class
