<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeudasClientesReporte
    Inherits System.Windows.Forms.Form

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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeudasClientesReporte))
        Me.frameAcciones = New System.Windows.Forms.GroupBox()
        Me.BtnContador = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancela = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.cmdConsultar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.ListaImagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.TabIndice = New System.Windows.Forms.TabPage()
        Me.FrmDatos = New System.Windows.Forms.GroupBox()
        Me.txtSaldoNoVenD = New System.Windows.Forms.TextBox()
        Me.txtSaldoVenceD = New System.Windows.Forms.TextBox()
        Me.txtSaldoctoD = New System.Windows.Forms.TextBox()
        Me.txtIdLlamada = New System.Windows.Forms.TextBox()
        Me.txtSaldoNoVenM = New System.Windows.Forms.TextBox()
        Me.txtSaldoVenceM = New System.Windows.Forms.TextBox()
        Me.txtSaldoctoM = New System.Windows.Forms.TextBox()
        Me.txtComentarios = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.DtpPago = New System.Windows.Forms.DateTimePicker()
        Me.CmbClasificacion = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtNombreCliente = New System.Windows.Forms.TextBox()
        Me.TxtIdCliente = New System.Windows.Forms.TextBox()
        Me.TxtContesto = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbEstatusPago = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DtpA = New System.Windows.Forms.DateTimePicker()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.DtpDe = New System.Windows.Forms.DateTimePicker()
        Me.CboEstatus = New System.Windows.Forms.ComboBox()
        Me.TxtFiltroNombre = New System.Windows.Forms.TextBox()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.CmdReporte = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.txtNombreClienteConsulta = New System.Windows.Forms.TextBox()
        Me.BtnBuscaProv = New System.Windows.Forms.Button()
        Me.TxtClienteConsulta = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Id_Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaldoMXN = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.SaldoDLL = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.saldoVencidoMXN = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.saldoVencidoDLL = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.saldoNoVenMXN = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.saldoNoVenDLL = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Estado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Atendio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clasificacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Observaciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Alta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Solucion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SStab = New System.Windows.Forms.TabControl()
        Me.frameAcciones.SuspendLayout()
        Me.TabIndice.SuspendLayout()
        Me.FrmDatos.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SStab.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameAcciones
        '
        Me.frameAcciones.Controls.Add(Me.BtnContador)
        Me.frameAcciones.Controls.Add(Me.cmdAceptar)
        Me.frameAcciones.Controls.Add(Me.cmdCancela)
        Me.frameAcciones.Controls.Add(Me.cmdSalir)
        Me.frameAcciones.Controls.Add(Me.cmdEliminar)
        Me.frameAcciones.Controls.Add(Me.cmdNuevo)
        Me.frameAcciones.Controls.Add(Me.cmdConsultar)
        Me.frameAcciones.Controls.Add(Me.cmdModificar)
        Me.frameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.frameAcciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameAcciones.Location = New System.Drawing.Point(0, 322)
        Me.frameAcciones.Name = "frameAcciones"
        Me.frameAcciones.Size = New System.Drawing.Size(1071, 70)
        Me.frameAcciones.TabIndex = 12
        Me.frameAcciones.TabStop = False
        Me.frameAcciones.Text = "Acciones"
        '
        'BtnContador
        '
        Me.BtnContador.Location = New System.Drawing.Point(846, 20)
        Me.BtnContador.Name = "BtnContador"
        Me.BtnContador.Size = New System.Drawing.Size(216, 38)
        Me.BtnContador.TabIndex = 16
        Me.BtnContador.Text = "0 registros"
        Me.BtnContador.UseVisualStyleBackColor = True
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
        Me.cmdAceptar.TabIndex = 13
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
        Me.cmdCancela.TabIndex = 14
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
        Me.cmdEliminar.Visible = False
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
        Me.cmdNuevo.Visible = False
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
        Me.cmdModificar.Visible = False
        '
        'ListaImagenes
        '
        Me.ListaImagenes.ImageStream = CType(resources.GetObject("ListaImagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ListaImagenes.TransparentColor = System.Drawing.Color.Transparent
        Me.ListaImagenes.Images.SetKeyName(0, "LlamdaSaliente.png")
        Me.ListaImagenes.Images.SetKeyName(1, "Cargo.jpg")
        Me.ListaImagenes.Images.SetKeyName(2, "bank.png")
        '
        'TabIndice
        '
        Me.TabIndice.Controls.Add(Me.FrmDatos)
        Me.TabIndice.Controls.Add(Me.FrameConsultas)
        Me.TabIndice.Controls.Add(Me.Grid)
        Me.TabIndice.Location = New System.Drawing.Point(4, 22)
        Me.TabIndice.Name = "TabIndice"
        Me.TabIndice.Size = New System.Drawing.Size(1063, 290)
        Me.TabIndice.TabIndex = 5
        Me.TabIndice.Text = "Detalle General de Clientes"
        Me.TabIndice.UseVisualStyleBackColor = True
        '
        'FrmDatos
        '
        Me.FrmDatos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FrmDatos.Controls.Add(Me.txtSaldoNoVenD)
        Me.FrmDatos.Controls.Add(Me.txtSaldoVenceD)
        Me.FrmDatos.Controls.Add(Me.txtSaldoctoD)
        Me.FrmDatos.Controls.Add(Me.txtIdLlamada)
        Me.FrmDatos.Controls.Add(Me.txtSaldoNoVenM)
        Me.FrmDatos.Controls.Add(Me.txtSaldoVenceM)
        Me.FrmDatos.Controls.Add(Me.txtSaldoctoM)
        Me.FrmDatos.Controls.Add(Me.txtComentarios)
        Me.FrmDatos.Controls.Add(Me.Label18)
        Me.FrmDatos.Controls.Add(Me.Label16)
        Me.FrmDatos.Controls.Add(Me.DtpPago)
        Me.FrmDatos.Controls.Add(Me.CmbClasificacion)
        Me.FrmDatos.Controls.Add(Me.Label15)
        Me.FrmDatos.Controls.Add(Me.TxtNombreCliente)
        Me.FrmDatos.Controls.Add(Me.TxtIdCliente)
        Me.FrmDatos.Controls.Add(Me.TxtContesto)
        Me.FrmDatos.Controls.Add(Me.Label13)
        Me.FrmDatos.Controls.Add(Me.Label9)
        Me.FrmDatos.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrmDatos.Location = New System.Drawing.Point(0, 86)
        Me.FrmDatos.Name = "FrmDatos"
        Me.FrmDatos.Size = New System.Drawing.Size(1063, 93)
        Me.FrmDatos.TabIndex = 457
        Me.FrmDatos.TabStop = False
        Me.FrmDatos.Visible = False
        '
        'txtSaldoNoVenD
        '
        Me.txtSaldoNoVenD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSaldoNoVenD.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSaldoNoVenD.Enabled = False
        Me.txtSaldoNoVenD.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoNoVenD.Location = New System.Drawing.Point(964, 65)
        Me.txtSaldoNoVenD.MaxLength = 0
        Me.txtSaldoNoVenD.Name = "txtSaldoNoVenD"
        Me.txtSaldoNoVenD.Size = New System.Drawing.Size(58, 21)
        Me.txtSaldoNoVenD.TabIndex = 496
        '
        'txtSaldoVenceD
        '
        Me.txtSaldoVenceD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSaldoVenceD.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSaldoVenceD.Enabled = False
        Me.txtSaldoVenceD.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoVenceD.Location = New System.Drawing.Point(817, 65)
        Me.txtSaldoVenceD.MaxLength = 0
        Me.txtSaldoVenceD.Name = "txtSaldoVenceD"
        Me.txtSaldoVenceD.Size = New System.Drawing.Size(53, 21)
        Me.txtSaldoVenceD.TabIndex = 495
        '
        'txtSaldoctoD
        '
        Me.txtSaldoctoD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSaldoctoD.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSaldoctoD.Enabled = False
        Me.txtSaldoctoD.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoctoD.Location = New System.Drawing.Point(664, 66)
        Me.txtSaldoctoD.MaxLength = 0
        Me.txtSaldoctoD.Name = "txtSaldoctoD"
        Me.txtSaldoctoD.Size = New System.Drawing.Size(57, 21)
        Me.txtSaldoctoD.TabIndex = 494
        '
        'txtIdLlamada
        '
        Me.txtIdLlamada.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtIdLlamada.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIdLlamada.Enabled = False
        Me.txtIdLlamada.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdLlamada.Location = New System.Drawing.Point(505, 66)
        Me.txtIdLlamada.MaxLength = 0
        Me.txtIdLlamada.Name = "txtIdLlamada"
        Me.txtIdLlamada.Size = New System.Drawing.Size(90, 21)
        Me.txtIdLlamada.TabIndex = 493
        Me.txtIdLlamada.Visible = False
        '
        'txtSaldoNoVenM
        '
        Me.txtSaldoNoVenM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSaldoNoVenM.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSaldoNoVenM.Enabled = False
        Me.txtSaldoNoVenM.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoNoVenM.Location = New System.Drawing.Point(900, 65)
        Me.txtSaldoNoVenM.MaxLength = 0
        Me.txtSaldoNoVenM.Name = "txtSaldoNoVenM"
        Me.txtSaldoNoVenM.Size = New System.Drawing.Size(58, 21)
        Me.txtSaldoNoVenM.TabIndex = 492
        '
        'txtSaldoVenceM
        '
        Me.txtSaldoVenceM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSaldoVenceM.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSaldoVenceM.Enabled = False
        Me.txtSaldoVenceM.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoVenceM.Location = New System.Drawing.Point(756, 65)
        Me.txtSaldoVenceM.MaxLength = 0
        Me.txtSaldoVenceM.Name = "txtSaldoVenceM"
        Me.txtSaldoVenceM.Size = New System.Drawing.Size(55, 21)
        Me.txtSaldoVenceM.TabIndex = 491
        '
        'txtSaldoctoM
        '
        Me.txtSaldoctoM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSaldoctoM.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSaldoctoM.Enabled = False
        Me.txtSaldoctoM.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoctoM.Location = New System.Drawing.Point(601, 66)
        Me.txtSaldoctoM.MaxLength = 0
        Me.txtSaldoctoM.Name = "txtSaldoctoM"
        Me.txtSaldoctoM.Size = New System.Drawing.Size(57, 21)
        Me.txtSaldoctoM.TabIndex = 490
        '
        'txtComentarios
        '
        Me.txtComentarios.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtComentarios.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtComentarios.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentarios.Location = New System.Drawing.Point(599, 8)
        Me.txtComentarios.MaxLength = 0
        Me.txtComentarios.Name = "txtComentarios"
        Me.txtComentarios.Size = New System.Drawing.Size(360, 21)
        Me.txtComentarios.TabIndex = 486
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(509, 38)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(82, 13)
        Me.Label18.TabIndex = 489
        Me.Label18.Text = "Fecha de pago:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(509, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 13)
        Me.Label16.TabIndex = 488
        Me.Label16.Text = "Comentarios:"
        '
        'DtpPago
        '
        Me.DtpPago.Location = New System.Drawing.Point(599, 36)
        Me.DtpPago.Name = "DtpPago"
        Me.DtpPago.Size = New System.Drawing.Size(212, 20)
        Me.DtpPago.TabIndex = 487
        '
        'CmbClasificacion
        '
        Me.CmbClasificacion.FormattingEnabled = True
        Me.CmbClasificacion.Items.AddRange(New Object() {"PROMESA PAGO", "INCONFORMIDAD"})
        Me.CmbClasificacion.Location = New System.Drawing.Point(98, 62)
        Me.CmbClasificacion.Name = "CmbClasificacion"
        Me.CmbClasificacion.Size = New System.Drawing.Size(189, 21)
        Me.CmbClasificacion.TabIndex = 485
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 65)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 13)
        Me.Label15.TabIndex = 484
        Me.Label15.Text = "Estado:"
        '
        'TxtNombreCliente
        '
        Me.TxtNombreCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtNombreCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreCliente.Enabled = False
        Me.TxtNombreCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreCliente.Location = New System.Drawing.Point(194, 8)
        Me.TxtNombreCliente.MaxLength = 0
        Me.TxtNombreCliente.Name = "TxtNombreCliente"
        Me.TxtNombreCliente.Size = New System.Drawing.Size(309, 21)
        Me.TxtNombreCliente.TabIndex = 483
        '
        'TxtIdCliente
        '
        Me.TxtIdCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtIdCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtIdCliente.Enabled = False
        Me.TxtIdCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIdCliente.Location = New System.Drawing.Point(98, 8)
        Me.TxtIdCliente.MaxLength = 0
        Me.TxtIdCliente.Name = "TxtIdCliente"
        Me.TxtIdCliente.Size = New System.Drawing.Size(90, 21)
        Me.TxtIdCliente.TabIndex = 480
        '
        'TxtContesto
        '
        Me.TxtContesto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtContesto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtContesto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtContesto.Location = New System.Drawing.Point(98, 35)
        Me.TxtContesto.MaxLength = 0
        Me.TxtContesto.Name = "TxtContesto"
        Me.TxtContesto.Size = New System.Drawing.Size(405, 21)
        Me.TxtContesto.TabIndex = 479
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 38)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 13)
        Me.Label13.TabIndex = 482
        Me.Label13.Text = "Contesto:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 481
        Me.Label9.Text = "ID Cliente:"
        '
        'FrameConsultas
        '
        Me.FrameConsultas.Controls.Add(Me.Label8)
        Me.FrameConsultas.Controls.Add(Me.CmbEstatusPago)
        Me.FrameConsultas.Controls.Add(Me.Label7)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Controls.Add(Me.DtpA)
        Me.FrameConsultas.Controls.Add(Me.BtnExporta_a_Excel)
        Me.FrameConsultas.Controls.Add(Me.Label19)
        Me.FrameConsultas.Controls.Add(Me.DtpDe)
        Me.FrameConsultas.Controls.Add(Me.CboEstatus)
        Me.FrameConsultas.Controls.Add(Me.TxtFiltroNombre)
        Me.FrameConsultas.Controls.Add(Me.Barra)
        Me.FrameConsultas.Controls.Add(Me.Label33)
        Me.FrameConsultas.Controls.Add(Me.CmdReporte)
        Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
        Me.FrameConsultas.Controls.Add(Me.txtNombreClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.BtnBuscaProv)
        Me.FrameConsultas.Controls.Add(Me.TxtClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label58)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(0, 191)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Size = New System.Drawing.Size(1063, 99)
        Me.FrameConsultas.TabIndex = 16
        Me.FrameConsultas.TabStop = False
        Me.FrameConsultas.Text = "Consultar Cliente :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(686, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 13)
        Me.Label8.TabIndex = 455
        Me.Label8.Text = "Clasificación:"
        '
        'CmbEstatusPago
        '
        Me.CmbEstatusPago.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbEstatusPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEstatusPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEstatusPago.FormattingEnabled = True
        Me.CmbEstatusPago.Items.AddRange(New Object() {"TODOS", "PROMESA PAGO", "INCONFORMIDAD"})
        Me.CmbEstatusPago.Location = New System.Drawing.Point(761, 13)
        Me.CmbEstatusPago.Name = "CmbEstatusPago"
        Me.CmbEstatusPago.Size = New System.Drawing.Size(85, 21)
        Me.CmbEstatusPago.TabIndex = 454
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(441, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 453
        Me.Label7.Text = "A   :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(441, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 452
        Me.Label6.Text = "De :"
        '
        'DtpA
        '
        Me.DtpA.Location = New System.Drawing.Point(474, 69)
        Me.DtpA.Name = "DtpA"
        Me.DtpA.Size = New System.Drawing.Size(210, 20)
        Me.DtpA.TabIndex = 451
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
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(973, 43)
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
        Me.Label19.Location = New System.Drawing.Point(6, 46)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(83, 13)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "Nombre o RFC :"
        '
        'DtpDe
        '
        Me.DtpDe.Location = New System.Drawing.Point(474, 46)
        Me.DtpDe.Name = "DtpDe"
        Me.DtpDe.Size = New System.Drawing.Size(210, 20)
        Me.DtpDe.TabIndex = 16
        '
        'CboEstatus
        '
        Me.CboEstatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboEstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEstatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboEstatus.FormattingEnabled = True
        Me.CboEstatus.Items.AddRange(New Object() {"TODOS", "ACTIVO", "ELIMINADO"})
        Me.CboEstatus.Location = New System.Drawing.Point(973, 13)
        Me.CboEstatus.Name = "CboEstatus"
        Me.CboEstatus.Size = New System.Drawing.Size(85, 21)
        Me.CboEstatus.TabIndex = 42
        '
        'TxtFiltroNombre
        '
        Me.TxtFiltroNombre.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtFiltroNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltroNombre.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltroNombre.Location = New System.Drawing.Point(98, 43)
        Me.TxtFiltroNombre.Name = "TxtFiltroNombre"
        Me.TxtFiltroNombre.Size = New System.Drawing.Size(275, 21)
        Me.TxtFiltroNombre.TabIndex = 2
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(6, 16)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(591, 22)
        Me.Barra.Step = 1
        Me.Barra.TabIndex = 38
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(888, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(50, 13)
        Me.Label33.TabIndex = 33
        Me.Label33.Text = "Estatus :"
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
        Me.CmdReporte.Location = New System.Drawing.Point(886, 43)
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
        Me.cmdRefrescar.Location = New System.Drawing.Point(799, 43)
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
        Me.txtNombreClienteConsulta.Location = New System.Drawing.Point(190, 67)
        Me.txtNombreClienteConsulta.Name = "txtNombreClienteConsulta"
        Me.txtNombreClienteConsulta.Size = New System.Drawing.Size(183, 21)
        Me.txtNombreClienteConsulta.TabIndex = 5
        '
        'BtnBuscaProv
        '
        Me.BtnBuscaProv.Image = CType(resources.GetObject("BtnBuscaProv.Image"), System.Drawing.Image)
        Me.BtnBuscaProv.Location = New System.Drawing.Point(167, 65)
        Me.BtnBuscaProv.Name = "BtnBuscaProv"
        Me.BtnBuscaProv.Size = New System.Drawing.Size(21, 23)
        Me.BtnBuscaProv.TabIndex = 4
        Me.BtnBuscaProv.UseVisualStyleBackColor = True
        '
        'TxtClienteConsulta
        '
        Me.TxtClienteConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtClienteConsulta.Location = New System.Drawing.Point(98, 67)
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
        Me.Label58.Location = New System.Drawing.Point(6, 70)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(83, 13)
        Me.Label58.TabIndex = 16
        Me.Label58.Text = "Cliente             :"
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Id_Cliente, Me.ID, Me.Nombre, Me.SaldoMXN, Me.SaldoDLL, Me.saldoVencidoMXN, Me.saldoVencidoDLL, Me.saldoNoVenMXN, Me.saldoNoVenDLL, Me.Estado, Me.Atendio, Me.Clasificacion, Me.Observaciones, Me.Alta, Me.Solucion, Me.Usuario})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(1063, 86)
        Me.Grid.TabIndex = 0
        '
        'Id_Cliente
        '
        Me.Id_Cliente.HeaderText = "ID Cliente"
        Me.Id_Cliente.Name = "Id_Cliente"
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        '
        'Nombre
        '
        Me.Nombre.HeaderText = "Nombre del cliente"
        Me.Nombre.MaxInputLength = 70000
        Me.Nombre.Name = "Nombre"
        Me.Nombre.Width = 300
        '
        'SaldoMXN
        '
        Me.SaldoMXN.HeaderText = "Saldo MXN"
        Me.SaldoMXN.Name = "SaldoMXN"
        Me.SaldoMXN.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SaldoMXN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'SaldoDLL
        '
        Me.SaldoDLL.HeaderText = "Saldo DLL"
        Me.SaldoDLL.Name = "SaldoDLL"
        '
        'saldoVencidoMXN
        '
        Me.saldoVencidoMXN.HeaderText = "Vencido MXN"
        Me.saldoVencidoMXN.Name = "saldoVencidoMXN"
        Me.saldoVencidoMXN.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.saldoVencidoMXN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'saldoVencidoDLL
        '
        Me.saldoVencidoDLL.HeaderText = "Vencido DLL"
        Me.saldoVencidoDLL.Name = "saldoVencidoDLL"
        '
        'saldoNoVenMXN
        '
        Me.saldoNoVenMXN.HeaderText = "Normal MXN"
        Me.saldoNoVenMXN.Name = "saldoNoVenMXN"
        Me.saldoNoVenMXN.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.saldoNoVenMXN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'saldoNoVenDLL
        '
        Me.saldoNoVenDLL.HeaderText = "Normal DLL"
        Me.saldoNoVenDLL.Name = "saldoNoVenDLL"
        '
        'Estado
        '
        Me.Estado.HeaderText = "Estado"
        Me.Estado.Name = "Estado"
        '
        'Atendio
        '
        Me.Atendio.HeaderText = "Atendio"
        Me.Atendio.Name = "Atendio"
        '
        'Clasificacion
        '
        Me.Clasificacion.HeaderText = "Clasificacion"
        Me.Clasificacion.Name = "Clasificacion"
        '
        'Observaciones
        '
        Me.Observaciones.HeaderText = "Observaciones"
        Me.Observaciones.Name = "Observaciones"
        '
        'Alta
        '
        Me.Alta.HeaderText = "Fecha Alta"
        Me.Alta.Name = "Alta"
        '
        'Solucion
        '
        Me.Solucion.HeaderText = "Fecha Solucion"
        Me.Solucion.Name = "Solucion"
        '
        'Usuario
        '
        Me.Usuario.HeaderText = "Usuario"
        Me.Usuario.Name = "Usuario"
        '
        'SStab
        '
        Me.SStab.Controls.Add(Me.TabIndice)
        Me.SStab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SStab.Location = New System.Drawing.Point(0, 0)
        Me.SStab.Name = "SStab"
        Me.SStab.SelectedIndex = 0
        Me.SStab.Size = New System.Drawing.Size(1071, 316)
        Me.SStab.TabIndex = 11
        '
        'frmDeudasClientesReporte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1071, 392)
        Me.Controls.Add(Me.frameAcciones)
        Me.Controls.Add(Me.SStab)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDeudasClientesReporte"
        Me.Text = "Catalogo de Clientes"
        Me.frameAcciones.ResumeLayout(False)
        Me.TabIndice.ResumeLayout(False)
        Me.FrmDatos.ResumeLayout(False)
        Me.FrmDatos.PerformLayout()
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SStab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents frameAcciones As GroupBox
    Private WithEvents cmdAceptar As Button
    Private WithEvents cmdCancela As Button
    Private WithEvents cmdSalir As Button
    Private WithEvents cmdEliminar As Button
    Private WithEvents cmdNuevo As Button
    Private WithEvents cmdConsultar As Button
    Private WithEvents cmdModificar As Button
    Friend WithEvents ListaImagenes As ImageList
    Friend WithEvents txtInconformidad As TextBox
    Friend WithEvents Label17 As Label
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
    Friend WithEvents BtnContador As Button
    Friend WithEvents TabIndice As TabPage
    Friend WithEvents FrmDatos As GroupBox
    Friend WithEvents txtSaldoNoVenD As TextBox
    Friend WithEvents txtSaldoVenceD As TextBox
    Friend WithEvents txtSaldoctoD As TextBox
    Friend WithEvents txtIdLlamada As TextBox
    Friend WithEvents txtSaldoNoVenM As TextBox
    Friend WithEvents txtSaldoVenceM As TextBox
    Friend WithEvents txtSaldoctoM As TextBox
    Friend WithEvents txtComentarios As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents DtpPago As DateTimePicker
    Friend WithEvents CmbClasificacion As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents TxtNombreCliente As TextBox
    Friend WithEvents TxtIdCliente As TextBox
    Friend WithEvents TxtContesto As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents FrameConsultas As GroupBox
    Friend WithEvents Label8 As Label
    Friend WithEvents CmbEstatusPago As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents DtpA As DateTimePicker
    Private WithEvents BtnExporta_a_Excel As Button
    Friend WithEvents Label19 As Label
    Friend WithEvents DtpDe As DateTimePicker
    Friend WithEvents CboEstatus As ComboBox
    Friend WithEvents TxtFiltroNombre As TextBox
    Friend WithEvents Barra As ProgressBar
    Friend WithEvents Label33 As Label
    Private WithEvents CmdReporte As Button
    Private WithEvents cmdRefrescar As Button
    Friend WithEvents txtNombreClienteConsulta As TextBox
    Friend WithEvents BtnBuscaProv As Button
    Friend WithEvents TxtClienteConsulta As TextBox
    Friend WithEvents Label58 As Label
    Friend WithEvents Grid As DataGridView
    Friend WithEvents SStab As TabControl
    Friend WithEvents Id_Cliente As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents Nombre As DataGridViewTextBoxColumn
    Friend WithEvents SaldoMXN As DataGridViewButtonColumn
    Friend WithEvents SaldoDLL As DataGridViewButtonColumn
    Friend WithEvents saldoVencidoMXN As DataGridViewButtonColumn
    Friend WithEvents saldoVencidoDLL As DataGridViewButtonColumn
    Friend WithEvents saldoNoVenMXN As DataGridViewButtonColumn
    Friend WithEvents saldoNoVenDLL As DataGridViewButtonColumn
    Friend WithEvents Estado As DataGridViewTextBoxColumn
    Friend WithEvents Atendio As DataGridViewTextBoxColumn
    Friend WithEvents Clasificacion As DataGridViewTextBoxColumn
    Friend WithEvents Observaciones As DataGridViewTextBoxColumn
    Friend WithEvents Alta As DataGridViewTextBoxColumn
    Friend WithEvents Solucion As DataGridViewTextBoxColumn
    Friend WithEvents Usuario As DataGridViewTextBoxColumn
End Class
