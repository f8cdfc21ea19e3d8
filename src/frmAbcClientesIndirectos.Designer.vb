Partial Class frmAbcClientesIndirectos
    Inherits System.Windows.Forms.Form

    'Creates and places, plainly, the controls that the pieces of this form declare.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.hc_fin = New System.Windows.Forms.DateTimePicker()
        Me.hc_ini = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.hr_fin = New System.Windows.Forms.DateTimePicker()
        Me.hr_ini = New System.Windows.Forms.DateTimePicker()
        Me.CboDiaPago = New System.Windows.Forms.ComboBox()
        Me.CboDiaRevision = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ListaImagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.txtLimite = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CboLista = New System.Windows.Forms.ComboBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.CboVendedor1 = New System.Windows.Forms.ComboBox()
        Me.TxtPlazo = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboMetodoPago = New System.Windows.Forms.ComboBox()
        Me.txtCtaBancaria = New System.Windows.Forms.TextBox()
        Me.CboDiaConsulta = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtClabe = New System.Windows.Forms.TextBox()
        Me.CboVendedor2 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboNRegistros = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ColIdCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRFC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colContactos = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColCtasBank = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColAgente1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColAgente2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColAgente3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColDir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLimiteCredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlazo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTipoCliente = New System.Windows.Forms.TextBox()
        Me.frameAcciones = New System.Windows.Forms.GroupBox()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancela = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.cmdConsultar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.General = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TxtRfc = New System.Windows.Forms.TextBox()
        Me.TxtInternet = New System.Windows.Forms.TextBox()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.TxtTelefono2 = New System.Windows.Forms.TextBox()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.txtTelefono1 = New System.Windows.Forms.TextBox()
        Me.txtCiudad = New System.Windows.Forms.TextBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.txtNombreCorto = New System.Windows.Forms.TextBox()
        Me.txtEntreCalles = New System.Windows.Forms.TextBox()
        Me.txtCodigoPostal = New System.Windows.Forms.TextBox()
        Me.txtDireccion = New System.Windows.Forms.TextBox()
        Me.txtColonia = New System.Windows.Forms.TextBox()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.CmbPais = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cmbEstatus = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.CmbEstado = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TabIndice = New System.Windows.Forms.TabPage()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtFiltroNombre = New System.Windows.Forms.TextBox()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.CboEstatusConsulta = New System.Windows.Forms.ComboBox()
        Me.CmdReporte = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.txtNombreClienteConsulta = New System.Windows.Forms.TextBox()
        Me.BtnBuscaProv = New System.Windows.Forms.Button()
        Me.TxtClienteConsulta = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.SStab = New System.Windows.Forms.TabControl()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtCuentaContable2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCuentaContable1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.btnCtaBancaria = New System.Windows.Forms.Button()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SStab.SuspendLayout()
        Me.TabIndice.SuspendLayout()
        Me.General.SuspendLayout()
        Me.frameAcciones.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameAcciones
        '
        Me.frameAcciones.Location = New System.Drawing.Point(0, 0)
        Me.frameAcciones.Name = "frameAcciones"
        Me.frameAcciones.Size = New System.Drawing.Size(990, 60)
        '
        'cmdNuevo
        '
        Me.cmdNuevo.Location = New System.Drawing.Point(10, 18)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(90, 32)
        Me.cmdNuevo.Text = "Nuevo"
        '
        'cmdModificar
        '
        Me.cmdModificar.Location = New System.Drawing.Point(110, 18)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(90, 32)
        Me.cmdModificar.Text = "Modificar"
        '
        'cmdConsultar
        '
        Me.cmdConsultar.Location = New System.Drawing.Point(210, 18)
        Me.cmdConsultar.Name = "cmdConsultar"
        Me.cmdConsultar.Size = New System.Drawing.Size(90, 32)
        Me.cmdConsultar.Text = "Consultar"
        '
        'cmdEliminar
        '
        Me.cmdEliminar.Location = New System.Drawing.Point(310, 18)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(90, 32)
        Me.cmdEliminar.Text = "Eliminar"
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(410, 18)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(90, 32)
        Me.cmdAceptar.Text = "Aceptar"
        '
        'cmdCancela
        '
        Me.cmdCancela.Location = New System.Drawing.Point(510, 18)
        Me.cmdCancela.Name = "cmdCancela"
        Me.cmdCancela.Size = New System.Drawing.Size(90, 32)
        Me.cmdCancela.Text = "Cancelar"
        '
        'cmdSalir
        '
        Me.cmdSalir.Location = New System.Drawing.Point(610, 18)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(90, 32)
        Me.cmdSalir.Text = "Salir"
        '
        'SStab
        '
        Me.SStab.Location = New System.Drawing.Point(0, 62)
        Me.SStab.Name = "SStab"
        Me.SStab.Size = New System.Drawing.Size(990, 580)
        Me.SStab.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'TabIndice
        '
        Me.TabIndice.Name = "TabIndice"
        Me.TabIndice.Text = "Consulta"
        '
        'General
        '
        Me.General.Name = "General"
        Me.General.Text = "General"
        '
        'FrameConsultas
        '
        Me.FrameConsultas.Location = New System.Drawing.Point(5, 5)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Size = New System.Drawing.Size(970, 80)
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(10, 20)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(70, 20)
        Me.Label58.Text = "Cliente :"
        '
        'TxtClienteConsulta
        '
        Me.TxtClienteConsulta.Location = New System.Drawing.Point(85, 18)
        Me.TxtClienteConsulta.Name = "TxtClienteConsulta"
        Me.TxtClienteConsulta.Size = New System.Drawing.Size(80, 20)
        '
        'BtnBuscaProv
        '
        Me.BtnBuscaProv.Location = New System.Drawing.Point(170, 16)
        Me.BtnBuscaProv.Name = "BtnBuscaProv"
        Me.BtnBuscaProv.Size = New System.Drawing.Size(30, 24)
        Me.BtnBuscaProv.Text = "..."
        '
        'txtNombreClienteConsulta
        '
        Me.txtNombreClienteConsulta.Location = New System.Drawing.Point(205, 18)
        Me.txtNombreClienteConsulta.Name = "txtNombreClienteConsulta"
        Me.txtNombreClienteConsulta.Size = New System.Drawing.Size(260, 20)
        Me.txtNombreClienteConsulta.ReadOnly = True
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(475, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 20)
        Me.Label18.Text = "Estatus :"
        '
        'CboEstatusConsulta
        '
        Me.CboEstatusConsulta.Location = New System.Drawing.Point(540, 18)
        Me.CboEstatusConsulta.Name = "CboEstatusConsulta"
        Me.CboEstatusConsulta.Size = New System.Drawing.Size(120, 21)
        Me.CboEstatusConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEstatusConsulta.Items.AddRange(New Object() {"TODOS", "NORMAL", "CANCELADO", "SUSPENDIDO"})
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(10, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(90, 20)
        Me.Label19.Text = "Nombre o RFC :"
        '
        'TxtFiltroNombre
        '
        Me.TxtFiltroNombre.Location = New System.Drawing.Point(105, 48)
        Me.TxtFiltroNombre.Name = "TxtFiltroNombre"
        Me.TxtFiltroNombre.Size = New System.Drawing.Size(360, 20)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(475, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 20)
        Me.Label8.Text = "Registros :"
        '
        'cboNRegistros
        '
        Me.cboNRegistros.Location = New System.Drawing.Point(540, 48)
        Me.cboNRegistros.Name = "cboNRegistros"
        Me.cboNRegistros.Size = New System.Drawing.Size(120, 21)
        Me.cboNRegistros.Items.AddRange(New Object() {"TODOS", "200"})
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.Location = New System.Drawing.Point(680, 16)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(90, 32)
        Me.cmdRefrescar.Text = "Refrescar"
        '
        'CmdReporte
        '
        Me.CmdReporte.Location = New System.Drawing.Point(775, 16)
        Me.CmdReporte.Name = "CmdReporte"
        Me.CmdReporte.Size = New System.Drawing.Size(90, 32)
        Me.CmdReporte.Text = "Reporte"
        '
        'BtnExporta_a_Excel
        '
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(870, 16)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(90, 32)
        Me.BtnExporta_a_Excel.Text = "Excel"
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(5, 88)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(970, 10)
        '
        'Grid
        '
        Me.Grid.Location = New System.Drawing.Point(5, 100)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(970, 440)
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.ReadOnly = True
        Me.Grid.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColIdCliente, Me.ColNombre, Me.ColTipo, Me.ColRFC, Me.ColEstatus, Me.colContactos, Me.ColCtasBank, Me.ColAgente1, Me.ColAgente2, Me.ColAgente3, Me.ColDir, Me.colLimiteCredito, Me.colPlazo, Me.ColFum, Me.ColUsuario})
        '
        'ColIdCliente
        '
        Me.ColIdCliente.HeaderText = "Cliente"
        Me.ColIdCliente.Name = "ColIdCliente"
        '
        'ColNombre
        '
        Me.ColNombre.HeaderText = "Nombre"
        Me.ColNombre.Name = "ColNombre"
        '
        'ColTipo
        '
        Me.ColTipo.HeaderText = "Tipo"
        Me.ColTipo.Name = "ColTipo"
        '
        'ColRFC
        '
        Me.ColRFC.HeaderText = "RFC"
        Me.ColRFC.Name = "ColRFC"
        '
        'ColEstatus
        '
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.Name = "ColEstatus"
        '
        'colContactos
        '
        Me.colContactos.HeaderText = "Contactos"
        Me.colContactos.Name = "colContactos"
        '
        'ColCtasBank
        '
        Me.ColCtasBank.HeaderText = "Cuentas"
        Me.ColCtasBank.Name = "ColCtasBank"
        '
        'ColAgente1
        '
        Me.ColAgente1.HeaderText = "Agente 1"
        Me.ColAgente1.Name = "ColAgente1"
        '
        'ColAgente2
        '
        Me.ColAgente2.HeaderText = "Agente 2"
        Me.ColAgente2.Name = "ColAgente2"
        '
        'ColAgente3
        '
        Me.ColAgente3.HeaderText = "Agente 3"
        Me.ColAgente3.Name = "ColAgente3"
        '
        'ColDir
        '
        Me.ColDir.HeaderText = "Direccion"
        Me.ColDir.Name = "ColDir"
        '
        'colLimiteCredito
        '
        Me.colLimiteCredito.HeaderText = "Limite Credito"
        Me.colLimiteCredito.Name = "colLimiteCredito"
        '
        'colPlazo
        '
        Me.colPlazo.HeaderText = "Plazo"
        Me.colPlazo.Name = "colPlazo"
        '
        'ColFum
        '
        Me.ColFum.HeaderText = "F.U.M."
        Me.ColFum.Name = "ColFum"
        '
        'ColUsuario
        '
        Me.ColUsuario.HeaderText = "Usuario"
        Me.ColUsuario.Name = "ColUsuario"
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(970, 540)
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(10, 22)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(90, 20)
        Me.Label56.Text = "Cliente"
        '
        'txtCliente
        '
        Me.txtCliente.Location = New System.Drawing.Point(105, 20)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(330, 20)
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(10, 50)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(90, 20)
        Me.Label42.Text = "Tipo"
        '
        'txtTipoCliente
        '
        Me.txtTipoCliente.Location = New System.Drawing.Point(105, 48)
        Me.txtTipoCliente.Name = "txtTipoCliente"
        Me.txtTipoCliente.Size = New System.Drawing.Size(330, 20)
        Me.txtTipoCliente.Enabled = False
        Me.txtTipoCliente.Text = "INDIRECTO"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(10, 78)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(90, 20)
        Me.Label37.Text = "Estatus"
        '
        'cmbEstatus
        '
        Me.cmbEstatus.Location = New System.Drawing.Point(105, 76)
        Me.cmbEstatus.Name = "cmbEstatus"
        Me.cmbEstatus.Size = New System.Drawing.Size(330, 20)
        Me.cmbEstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstatus.Items.AddRange(New Object() {"NORMAL", "CANCELADO", "SUSPENDIDO", "JURIDICO"})
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(10, 106)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(90, 20)
        Me.Label53.Text = "Nombre"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(105, 104)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(330, 20)
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(10, 134)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(90, 20)
        Me.Label55.Text = "Nombre Corto"
        '
        'txtNombreCorto
        '
        Me.txtNombreCorto.Location = New System.Drawing.Point(105, 132)
        Me.txtNombreCorto.Name = "txtNombreCorto"
        Me.txtNombreCorto.Size = New System.Drawing.Size(330, 20)
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(10, 162)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(90, 20)
        Me.Label52.Text = "Direccion"
        '
        'txtDireccion
        '
        Me.txtDireccion.Location = New System.Drawing.Point(105, 160)
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(330, 20)
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(10, 190)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(90, 20)
        Me.Label51.Text = "Calle (s)"
        '
        'txtEntreCalles
        '
        Me.txtEntreCalles.Location = New System.Drawing.Point(105, 188)
        Me.txtEntreCalles.Name = "txtEntreCalles"
        Me.txtEntreCalles.Size = New System.Drawing.Size(330, 20)
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(10, 218)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(90, 20)
        Me.Label50.Text = "Colonia"
        '
        'txtColonia
        '
        Me.txtColonia.Location = New System.Drawing.Point(105, 216)
        Me.txtColonia.Name = "txtColonia"
        Me.txtColonia.Size = New System.Drawing.Size(330, 20)
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(10, 246)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(90, 20)
        Me.Label47.Text = "Ciudad"
        '
        'txtCiudad
        '
        Me.txtCiudad.Location = New System.Drawing.Point(105, 244)
        Me.txtCiudad.Name = "txtCiudad"
        Me.txtCiudad.Size = New System.Drawing.Size(330, 20)
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(10, 274)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(90, 20)
        Me.Label45.Text = "Pais"
        '
        'CmbPais
        '
        Me.CmbPais.Location = New System.Drawing.Point(105, 272)
        Me.CmbPais.Name = "CmbPais"
        Me.CmbPais.Size = New System.Drawing.Size(330, 20)
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(10, 302)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(90, 20)
        Me.Label46.Text = "Estado"
        '
        'CmbEstado
        '
        Me.CmbEstado.Location = New System.Drawing.Point(105, 300)
        Me.CmbEstado.Name = "CmbEstado"
        Me.CmbEstado.Size = New System.Drawing.Size(330, 20)
        Me.CmbEstado.Items.AddRange(New Object() {"BAJA CALIFORNIA", "CHIHUAHUA", "COAHUILA", "D.F.", "DURANGO", "EDO DE MEXICO", "ESTADO DE MEXICO", "GUANAJUATO", "JALISCO", "NUEVO LEON", "SAN LUIS POTOSI", "SINALOA", "TEXAS", "Nuevo"})
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(10, 330)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(90, 20)
        Me.Label43.Text = "CPostal"
        '
        'txtCodigoPostal
        '
        Me.txtCodigoPostal.Location = New System.Drawing.Point(105, 328)
        Me.txtCodigoPostal.Name = "txtCodigoPostal"
        Me.txtCodigoPostal.Size = New System.Drawing.Size(330, 20)
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(10, 358)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(90, 20)
        Me.Label44.Text = "RFC"
        '
        'TxtRfc
        '
        Me.TxtRfc.Location = New System.Drawing.Point(105, 356)
        Me.TxtRfc.Name = "TxtRfc"
        Me.TxtRfc.Size = New System.Drawing.Size(330, 20)
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(10, 386)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(90, 20)
        Me.Label54.Text = "Telefono"
        '
        'txtTelefono1
        '
        Me.txtTelefono1.Location = New System.Drawing.Point(105, 384)
        Me.txtTelefono1.Name = "txtTelefono1"
        Me.txtTelefono1.Size = New System.Drawing.Size(330, 20)
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(10, 414)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(90, 20)
        Me.Label49.Text = "Telefono 2"
        '
        'TxtTelefono2
        '
        Me.TxtTelefono2.Location = New System.Drawing.Point(105, 412)
        Me.TxtTelefono2.Name = "TxtTelefono2"
        Me.TxtTelefono2.Size = New System.Drawing.Size(330, 20)
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(10, 442)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(90, 20)
        Me.Label48.Text = "Fax"
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(105, 440)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(330, 20)
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(10, 470)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(90, 20)
        Me.Label40.Text = "E-mail"
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(105, 468)
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(330, 20)
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(10, 498)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(90, 20)
        Me.Label39.Text = "Internet"
        '
        'TxtInternet
        '
        Me.TxtInternet.Location = New System.Drawing.Point(105, 496)
        Me.TxtInternet.Name = "TxtInternet"
        Me.TxtInternet.Size = New System.Drawing.Size(330, 20)
        '
        'txtClabe
        '
        Me.txtClabe.Location = New System.Drawing.Point(440, 104)
        Me.txtClabe.Name = "txtClabe"
        Me.txtClabe.Size = New System.Drawing.Size(200, 20)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(660, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Text = "Vendedor 1"
        '
        'CboVendedor1
        '
        Me.CboVendedor1.Location = New System.Drawing.Point(775, 20)
        Me.CboVendedor1.Name = "CboVendedor1"
        Me.CboVendedor1.Size = New System.Drawing.Size(190, 20)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(660, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.Text = "Vendedor 2"
        '
        'CboVendedor2
        '
        Me.CboVendedor2.Location = New System.Drawing.Point(775, 48)
        Me.CboVendedor2.Name = "CboVendedor2"
        Me.CboVendedor2.Size = New System.Drawing.Size(190, 20)
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(660, 78)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(110, 20)
        Me.Label61.Text = "Lista Precio"
        '
        'CboLista
        '
        Me.CboLista.Location = New System.Drawing.Point(775, 76)
        Me.CboLista.Name = "CboLista"
        Me.CboLista.Size = New System.Drawing.Size(190, 20)
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(660, 106)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(110, 20)
        Me.Label21.Text = "Plazo"
        '
        'TxtPlazo
        '
        Me.TxtPlazo.Location = New System.Drawing.Point(775, 104)
        Me.TxtPlazo.Name = "TxtPlazo"
        Me.TxtPlazo.Size = New System.Drawing.Size(190, 20)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(660, 134)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(110, 20)
        Me.Label20.Text = "Limite"
        '
        'txtLimite
        '
        Me.txtLimite.Location = New System.Drawing.Point(775, 132)
        Me.txtLimite.Name = "txtLimite"
        Me.txtLimite.Size = New System.Drawing.Size(190, 20)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(660, 162)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.Text = "Metodo Pago"
        '
        'CboMetodoPago
        '
        Me.CboMetodoPago.Location = New System.Drawing.Point(775, 160)
        Me.CboMetodoPago.Name = "CboMetodoPago"
        Me.CboMetodoPago.Size = New System.Drawing.Size(190, 20)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(660, 190)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.Text = "Cta Bancaria"
        '
        'txtCtaBancaria
        '
        Me.txtCtaBancaria.Location = New System.Drawing.Point(775, 188)
        Me.txtCtaBancaria.Name = "txtCtaBancaria"
        Me.txtCtaBancaria.Size = New System.Drawing.Size(150, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(660, 218)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Text = "Cuenta Contable 1"
        '
        'TxtCuentaContable1
        '
        Me.TxtCuentaContable1.Location = New System.Drawing.Point(775, 216)
        Me.TxtCuentaContable1.Name = "TxtCuentaContable1"
        Me.TxtCuentaContable1.Size = New System.Drawing.Size(190, 20)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(660, 246)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(110, 20)
        Me.Label11.Text = "Cuenta Contable 2"
        '
        'TxtCuentaContable2
        '
        Me.TxtCuentaContable2.Location = New System.Drawing.Point(775, 244)
        Me.TxtCuentaContable2.Name = "TxtCuentaContable2"
        Me.TxtCuentaContable2.Size = New System.Drawing.Size(190, 20)
        '
        'btnCtaBancaria
        '
        Me.btnCtaBancaria.Location = New System.Drawing.Point(930, 186)
        Me.btnCtaBancaria.Name = "btnCtaBancaria"
        Me.btnCtaBancaria.Size = New System.Drawing.Size(30, 24)
        Me.btnCtaBancaria.Text = "..."
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(660, 274)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(300, 20)
        Me.Label10.Text = "Asistente Contable"
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(660, 302)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(110, 20)
        Me.Label62.Text = "Dia para:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(660, 330)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.Text = "Consulta"
        '
        'CboDiaConsulta
        '
        Me.CboDiaConsulta.Location = New System.Drawing.Point(775, 328)
        Me.CboDiaConsulta.Name = "CboDiaConsulta"
        Me.CboDiaConsulta.Size = New System.Drawing.Size(190, 21)
        Me.CboDiaConsulta.Items.AddRange(New Object() {"LUNES", "MARTES", "MIERCOLES", "JUEVES", "VIERNES", "SABADO", "DOMINGO"})
        '
        'CboDiaRevision
        '
        Me.CboDiaRevision.Location = New System.Drawing.Point(775, 356)
        Me.CboDiaRevision.Name = "CboDiaRevision"
        Me.CboDiaRevision.Size = New System.Drawing.Size(190, 21)
        Me.CboDiaRevision.Items.AddRange(New Object() {"LUNES", "MARTES", "MIERCOLES", "JUEVES", "VIERNES", "SABADO", "DOMINGO"})
        '
        'CboDiaPago
        '
        Me.CboDiaPago.Location = New System.Drawing.Point(775, 384)
        Me.CboDiaPago.Name = "CboDiaPago"
        Me.CboDiaPago.Size = New System.Drawing.Size(190, 21)
        Me.CboDiaPago.Items.AddRange(New Object() {"LUNES", "MARTES", "MIERCOLES", "JUEVES", "VIERNES", "SABADO", "DOMINGO"})
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(660, 414)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(110, 20)
        Me.Label14.Text = "Cobro "
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(775, 394)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 16)
        Me.Label12.Text = "De"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(870, 394)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.Text = "A"
        '
        'hc_ini
        '
        Me.hc_ini.Location = New System.Drawing.Point(775, 412)
        Me.hc_ini.Name = "hc_ini"
        Me.hc_ini.Size = New System.Drawing.Size(90, 20)
        Me.hc_ini.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.hc_ini.ShowUpDown = True
        '
        'hc_fin
        '
        Me.hc_fin.Location = New System.Drawing.Point(870, 412)
        Me.hc_fin.Name = "hc_fin"
        Me.hc_fin.Size = New System.Drawing.Size(90, 20)
        Me.hc_fin.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.hc_fin.ShowUpDown = True
        '
        'hr_ini
        '
        Me.hr_ini.Location = New System.Drawing.Point(775, 440)
        Me.hr_ini.Name = "hr_ini"
        Me.hr_ini.Size = New System.Drawing.Size(90, 20)
        Me.hr_ini.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.hr_ini.ShowUpDown = True
        '
        'hr_fin
        '
        Me.hr_fin.Location = New System.Drawing.Point(870, 440)
        Me.hr_fin.Name = "hr_fin"
        Me.hr_fin.Size = New System.Drawing.Size(90, 20)
        Me.hr_fin.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.hr_fin.ShowUpDown = True
        '
        'ListaImagenes
        '
        Me.ListaImagenes.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ListaImagenes.ImageSize = New System.Drawing.Size(16, 16)
        Me.ListaImagenes.TransparentColor = System.Drawing.Color.Transparent
        Me.frameAcciones.Controls.Add(Me.cmdNuevo)
        Me.frameAcciones.Controls.Add(Me.cmdModificar)
        Me.frameAcciones.Controls.Add(Me.cmdConsultar)
        Me.frameAcciones.Controls.Add(Me.cmdEliminar)
        Me.frameAcciones.Controls.Add(Me.cmdAceptar)
        Me.frameAcciones.Controls.Add(Me.cmdCancela)
        Me.frameAcciones.Controls.Add(Me.cmdSalir)
        Me.SStab.Controls.Add(Me.TabIndice)
        Me.SStab.Controls.Add(Me.General)
        Me.TabIndice.Controls.Add(Me.FrameConsultas)
        Me.TabIndice.Controls.Add(Me.Barra)
        Me.TabIndice.Controls.Add(Me.Grid)
        Me.FrameConsultas.Controls.Add(Me.Label58)
        Me.FrameConsultas.Controls.Add(Me.TxtClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.BtnBuscaProv)
        Me.FrameConsultas.Controls.Add(Me.txtNombreClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label18)
        Me.FrameConsultas.Controls.Add(Me.CboEstatusConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label19)
        Me.FrameConsultas.Controls.Add(Me.TxtFiltroNombre)
        Me.FrameConsultas.Controls.Add(Me.Label8)
        Me.FrameConsultas.Controls.Add(Me.cboNRegistros)
        Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
        Me.FrameConsultas.Controls.Add(Me.CmdReporte)
        Me.FrameConsultas.Controls.Add(Me.BtnExporta_a_Excel)
        Me.General.Controls.Add(Me.GroupBox3)
        Me.GroupBox3.Controls.Add(Me.Label56)
        Me.GroupBox3.Controls.Add(Me.txtCliente)
        Me.GroupBox3.Controls.Add(Me.Label42)
        Me.GroupBox3.Controls.Add(Me.txtTipoCliente)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.cmbEstatus)
        Me.GroupBox3.Controls.Add(Me.Label53)
        Me.GroupBox3.Controls.Add(Me.txtNombre)
        Me.GroupBox3.Controls.Add(Me.Label55)
        Me.GroupBox3.Controls.Add(Me.txtNombreCorto)
        Me.GroupBox3.Controls.Add(Me.Label52)
        Me.GroupBox3.Controls.Add(Me.txtDireccion)
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.Controls.Add(Me.txtEntreCalles)
        Me.GroupBox3.Controls.Add(Me.Label50)
        Me.GroupBox3.Controls.Add(Me.txtColonia)
        Me.GroupBox3.Controls.Add(Me.Label47)
        Me.GroupBox3.Controls.Add(Me.txtCiudad)
        Me.GroupBox3.Controls.Add(Me.Label45)
        Me.GroupBox3.Controls.Add(Me.CmbPais)
        Me.GroupBox3.Controls.Add(Me.Label46)
        Me.GroupBox3.Controls.Add(Me.CmbEstado)
        Me.GroupBox3.Controls.Add(Me.Label43)
        Me.GroupBox3.Controls.Add(Me.txtCodigoPostal)
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.TxtRfc)
        Me.GroupBox3.Controls.Add(Me.Label54)
        Me.GroupBox3.Controls.Add(Me.txtTelefono1)
        Me.GroupBox3.Controls.Add(Me.Label49)
        Me.GroupBox3.Controls.Add(Me.TxtTelefono2)
        Me.GroupBox3.Controls.Add(Me.Label48)
        Me.GroupBox3.Controls.Add(Me.txtFax)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.TxtEmail)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.TxtInternet)
        Me.GroupBox3.Controls.Add(Me.txtClabe)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.CboVendedor1)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.CboVendedor2)
        Me.GroupBox3.Controls.Add(Me.Label61)
        Me.GroupBox3.Controls.Add(Me.CboLista)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.TxtPlazo)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.txtLimite)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.CboMetodoPago)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtCtaBancaria)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.TxtCuentaContable1)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.TxtCuentaContable2)
        Me.GroupBox3.Controls.Add(Me.btnCtaBancaria)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label62)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.CboDiaConsulta)
        Me.GroupBox3.Controls.Add(Me.CboDiaRevision)
        Me.GroupBox3.Controls.Add(Me.CboDiaPago)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.hc_ini)
        Me.GroupBox3.Controls.Add(Me.hc_fin)
        Me.GroupBox3.Controls.Add(Me.hr_ini)
        Me.GroupBox3.Controls.Add(Me.hr_fin)
        '
        'frmAbcClientesIndirectos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 645)
        Me.Controls.Add(Me.SStab)
        Me.Controls.Add(Me.frameAcciones)
        Me.Name = "frmAbcClientesIndirectos"
        Me.Text = "Clientes Indirectos"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.FrameConsultas.ResumeLayout(False)
        Me.frameAcciones.ResumeLayout(False)
        Me.General.ResumeLayout(False)
        Me.TabIndice.ResumeLayout(False)
        Me.SStab.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents frameAcciones As System.Windows.Forms.GroupBox
    Private WithEvents cmdAceptar As System.Windows.Forms.Button
    Private WithEvents cmdCancela As System.Windows.Forms.Button
    Private WithEvents cmdSalir As System.Windows.Forms.Button
    Private WithEvents cmdEliminar As System.Windows.Forms.Button
    Private WithEvents cmdNuevo As System.Windows.Forms.Button
    Private WithEvents cmdConsultar As System.Windows.Forms.Button
    Private WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents General As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtRfc As System.Windows.Forms.TextBox
    Friend WithEvents TxtInternet As System.Windows.Forms.TextBox
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents TxtTelefono2 As System.Windows.Forms.TextBox
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefono1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCiudad As System.Windows.Forms.TextBox
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents txtNombreCorto As System.Windows.Forms.TextBox
    Friend WithEvents txtEntreCalles As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoPostal As System.Windows.Forms.TextBox
    Friend WithEvents txtDireccion As System.Windows.Forms.TextBox
    Friend WithEvents txtColonia As System.Windows.Forms.TextBox
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents CmbPais As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents cmbEstatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents CmbEstado As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents TabIndice As System.Windows.Forms.TabPage
    Friend WithEvents FrameConsultas As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtFiltroNombre As System.Windows.Forms.TextBox
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Friend WithEvents CboEstatusConsulta As System.Windows.Forms.ComboBox
    Private WithEvents CmdReporte As System.Windows.Forms.Button
    Private WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents txtNombreClienteConsulta As System.Windows.Forms.TextBox
    Friend WithEvents BtnBuscaProv As System.Windows.Forms.Button
    Friend WithEvents TxtClienteConsulta As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents SStab As System.Windows.Forms.TabControl
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtCuentaContable2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtCuentaContable1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
