<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmServiciosContrato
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmServiciosContrato))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FrmOpcPedidos = New System.Windows.Forms.GroupBox()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmdConsultar = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.CmdServicioTerminado = New System.Windows.Forms.Button()
        Me.CmdEliminar = New System.Windows.Forms.Button()
        Me.CmdNuevo = New System.Windows.Forms.Button()
        Me.CmdModificar = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.Reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Me.TabDatos = New System.Windows.Forms.TabPage()
        Me.Frm_Datos = New System.Windows.Forms.GroupBox()
        Me.FrameArticulos = New System.Windows.Forms.GroupBox()
        Me.btnAgregarMaq = New System.Windows.Forms.Button()
        Me.BtnEliminarMaq = New System.Windows.Forms.Button()
        Me.txt_Id_Maquinaria = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtMarca = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTipoMaquinaria = New System.Windows.Forms.TextBox()
        Me.txtModelo = New System.Windows.Forms.TextBox()
        Me.txtSerie = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GridMaquinaria = New System.Windows.Forms.DataGridView()
        Me.ColId_Maquinaria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoMaquinaria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMarca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColModelo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSerieMotor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSerieTransmision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMovto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GpoE = New System.Windows.Forms.GroupBox()
        Me.cmbEstatus = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtContrato = New System.Windows.Forms.TextBox()
        Me.TxtConcepto = New System.Windows.Forms.TextBox()
        Me.Txt_Movto = New System.Windows.Forms.TextBox()
        Me.TxtNomCliente = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TxtId_Cliente = New System.Windows.Forms.TextBox()
        Me.DpFechaContrato = New System.Windows.Forms.DateTimePicker()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.BtnBuscaCliente = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TabServicios = New System.Windows.Forms.TabPage()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.CboEstatus = New System.Windows.Forms.ComboBox()
        Me.TxtContratoFiltro = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.CmdReporte = New System.Windows.Forms.Button()
        Me.cmdBuscaClienteFiltro = New System.Windows.Forms.Button()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.txtClienteFiltro = New System.Windows.Forms.TextBox()
        Me.txtId_ClienteFiltro = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.GridServicios = New System.Windows.Forms.DataGridView()
        Me.ColMovimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIdCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNomCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColContrato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaContrato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConcepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNumMaquinas = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFumS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIdUsuarioS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.FrmOpcPedidos.SuspendLayout()
        Me.TabDatos.SuspendLayout()
        Me.Frm_Datos.SuspendLayout()
        Me.FrameArticulos.SuspendLayout()
        CType(Me.GridMaquinaria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GpoE.SuspendLayout()
        Me.TabServicios.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        CType(Me.GridServicios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrmOpcPedidos
        '
        Me.FrmOpcPedidos.Controls.Add(Me.CmdCancela)
        Me.FrmOpcPedidos.Controls.Add(Me.CmdConsultar)
        Me.FrmOpcPedidos.Controls.Add(Me.CmdAceptar)
        Me.FrmOpcPedidos.Controls.Add(Me.CmdServicioTerminado)
        Me.FrmOpcPedidos.Controls.Add(Me.CmdEliminar)
        Me.FrmOpcPedidos.Controls.Add(Me.CmdNuevo)
        Me.FrmOpcPedidos.Controls.Add(Me.CmdModificar)
        Me.FrmOpcPedidos.Controls.Add(Me.CmdSalir)
        Me.FrmOpcPedidos.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrmOpcPedidos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrmOpcPedidos.Location = New System.Drawing.Point(0, 416)
        Me.FrmOpcPedidos.Name = "FrmOpcPedidos"
        Me.FrmOpcPedidos.Size = New System.Drawing.Size(784, 61)
        Me.FrmOpcPedidos.TabIndex = 104
        Me.FrmOpcPedidos.TabStop = False
        '
        'CmdCancela
        '
        Me.CmdCancela.BackColor = System.Drawing.Color.White
        Me.CmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdCancela.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancela.Image = CType(resources.GetObject("CmdCancela.Image"), System.Drawing.Image)
        Me.CmdCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancela.Location = New System.Drawing.Point(610, 13)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(85, 40)
        Me.CmdCancela.TabIndex = 35
        Me.CmdCancela.Text = "&Cancelar"
        Me.CmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancela.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdCancela.UseVisualStyleBackColor = False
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
        Me.CmdConsultar.Location = New System.Drawing.Point(193, 13)
        Me.CmdConsultar.Name = "CmdConsultar"
        Me.CmdConsultar.Size = New System.Drawing.Size(95, 40)
        Me.CmdConsultar.TabIndex = 32
        Me.CmdConsultar.Text = "C&Onsultar"
        Me.CmdConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdConsultar.UseVisualStyleBackColor = False
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.White
        Me.CmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.Image = CType(resources.GetObject("CmdAceptar.Image"), System.Drawing.Image)
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(522, 13)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(85, 40)
        Me.CmdAceptar.TabIndex = 34
        Me.CmdAceptar.Text = "&Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'CmdServicioTerminado
        '
        Me.CmdServicioTerminado.BackColor = System.Drawing.Color.White
        Me.CmdServicioTerminado.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdServicioTerminado.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdServicioTerminado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdServicioTerminado.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdServicioTerminado.Image = CType(resources.GetObject("CmdServicioTerminado.Image"), System.Drawing.Image)
        Me.CmdServicioTerminado.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdServicioTerminado.Location = New System.Drawing.Point(796, 14)
        Me.CmdServicioTerminado.Name = "CmdServicioTerminado"
        Me.CmdServicioTerminado.Size = New System.Drawing.Size(124, 40)
        Me.CmdServicioTerminado.TabIndex = 25
        Me.CmdServicioTerminado.Text = "Finalizar Servicio"
        Me.CmdServicioTerminado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdServicioTerminado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdServicioTerminado.UseVisualStyleBackColor = False
        Me.CmdServicioTerminado.Visible = False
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
        Me.CmdEliminar.Location = New System.Drawing.Point(291, 13)
        Me.CmdEliminar.Name = "CmdEliminar"
        Me.CmdEliminar.Size = New System.Drawing.Size(124, 40)
        Me.CmdEliminar.TabIndex = 33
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
        Me.CmdNuevo.Location = New System.Drawing.Point(4, 13)
        Me.CmdNuevo.Name = "CmdNuevo"
        Me.CmdNuevo.Size = New System.Drawing.Size(90, 40)
        Me.CmdNuevo.TabIndex = 30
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
        Me.CmdModificar.Location = New System.Drawing.Point(96, 13)
        Me.CmdModificar.Name = "CmdModificar"
        Me.CmdModificar.Size = New System.Drawing.Size(95, 40)
        Me.CmdModificar.TabIndex = 31
        Me.CmdModificar.Text = "&Modificar"
        Me.CmdModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdModificar.UseVisualStyleBackColor = False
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
        Me.CmdSalir.Location = New System.Drawing.Point(700, 14)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(80, 40)
        Me.CmdSalir.TabIndex = 29
        Me.CmdSalir.Text = "&Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'TabDatos
        '
        Me.TabDatos.Controls.Add(Me.Frm_Datos)
        Me.TabDatos.Location = New System.Drawing.Point(4, 22)
        Me.TabDatos.Name = "TabDatos"
        Me.TabDatos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDatos.Size = New System.Drawing.Size(776, 397)
        Me.TabDatos.TabIndex = 7
        Me.TabDatos.Text = "Datos del Servicio"
        Me.TabDatos.UseVisualStyleBackColor = True
        '
        'Frm_Datos
        '
        Me.Frm_Datos.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Frm_Datos.Controls.Add(Me.FrameArticulos)
        Me.Frm_Datos.Controls.Add(Me.GridMaquinaria)
        Me.Frm_Datos.Controls.Add(Me.GpoE)
        Me.Frm_Datos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Frm_Datos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frm_Datos.Location = New System.Drawing.Point(3, 3)
        Me.Frm_Datos.Name = "Frm_Datos"
        Me.Frm_Datos.Size = New System.Drawing.Size(770, 391)
        Me.Frm_Datos.TabIndex = 294
        Me.Frm_Datos.TabStop = False
        '
        'FrameArticulos
        '
        Me.FrameArticulos.BackColor = System.Drawing.Color.LightGray
        Me.FrameArticulos.Controls.Add(Me.btnAgregarMaq)
        Me.FrameArticulos.Controls.Add(Me.BtnEliminarMaq)
        Me.FrameArticulos.Controls.Add(Me.txt_Id_Maquinaria)
        Me.FrameArticulos.Controls.Add(Me.Button1)
        Me.FrameArticulos.Controls.Add(Me.txtMarca)
        Me.FrameArticulos.Controls.Add(Me.Label2)
        Me.FrameArticulos.Controls.Add(Me.txtTipoMaquinaria)
        Me.FrameArticulos.Controls.Add(Me.txtModelo)
        Me.FrameArticulos.Controls.Add(Me.txtSerie)
        Me.FrameArticulos.Controls.Add(Me.Label3)
        Me.FrameArticulos.Controls.Add(Me.Label4)
        Me.FrameArticulos.Controls.Add(Me.Label6)
        Me.FrameArticulos.Controls.Add(Me.Label9)
        Me.FrameArticulos.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameArticulos.Location = New System.Drawing.Point(3, 322)
        Me.FrameArticulos.Name = "FrameArticulos"
        Me.FrameArticulos.Size = New System.Drawing.Size(764, 66)
        Me.FrameArticulos.TabIndex = 366
        Me.FrameArticulos.TabStop = False
        '
        'btnAgregarMaq
        '
        Me.btnAgregarMaq.BackColor = System.Drawing.Color.White
        Me.btnAgregarMaq.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnAgregarMaq.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAgregarMaq.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAgregarMaq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgregarMaq.Image = CType(resources.GetObject("btnAgregarMaq.Image"), System.Drawing.Image)
        Me.btnAgregarMaq.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAgregarMaq.Location = New System.Drawing.Point(605, 15)
        Me.btnAgregarMaq.Name = "btnAgregarMaq"
        Me.btnAgregarMaq.Size = New System.Drawing.Size(77, 40)
        Me.btnAgregarMaq.TabIndex = 366
        Me.btnAgregarMaq.Text = "Agregar"
        Me.btnAgregarMaq.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregarMaq.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAgregarMaq.UseVisualStyleBackColor = False
        '
        'BtnEliminarMaq
        '
        Me.BtnEliminarMaq.BackColor = System.Drawing.Color.White
        Me.BtnEliminarMaq.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnEliminarMaq.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnEliminarMaq.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnEliminarMaq.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEliminarMaq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEliminarMaq.Image = CType(resources.GetObject("BtnEliminarMaq.Image"), System.Drawing.Image)
        Me.BtnEliminarMaq.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnEliminarMaq.Location = New System.Drawing.Point(684, 15)
        Me.BtnEliminarMaq.Name = "BtnEliminarMaq"
        Me.BtnEliminarMaq.Size = New System.Drawing.Size(80, 40)
        Me.BtnEliminarMaq.TabIndex = 367
        Me.BtnEliminarMaq.Text = "Quitar"
        Me.BtnEliminarMaq.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnEliminarMaq.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnEliminarMaq.UseVisualStyleBackColor = False
        '
        'txt_Id_Maquinaria
        '
        Me.txt_Id_Maquinaria.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_Id_Maquinaria.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Id_Maquinaria.ForeColor = System.Drawing.Color.Black
        Me.txt_Id_Maquinaria.Location = New System.Drawing.Point(8, 39)
        Me.txt_Id_Maquinaria.Name = "txt_Id_Maquinaria"
        Me.txt_Id_Maquinaria.Size = New System.Drawing.Size(47, 21)
        Me.txt_Id_Maquinaria.TabIndex = 55
        Me.txt_Id_Maquinaria.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(58, 39)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(21, 23)
        Me.Button1.TabIndex = 56
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtMarca
        '
        Me.txtMarca.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtMarca.Enabled = False
        Me.txtMarca.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMarca.ForeColor = System.Drawing.Color.White
        Me.txtMarca.Location = New System.Drawing.Point(159, 15)
        Me.txtMarca.Name = "txtMarca"
        Me.txtMarca.Size = New System.Drawing.Size(165, 20)
        Me.txtMarca.TabIndex = 57
        Me.txtMarca.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 365
        Me.Label2.Text = "Maquinaria  :"
        '
        'txtTipoMaquinaria
        '
        Me.txtTipoMaquinaria.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTipoMaquinaria.Enabled = False
        Me.txtTipoMaquinaria.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoMaquinaria.ForeColor = System.Drawing.Color.White
        Me.txtTipoMaquinaria.Location = New System.Drawing.Point(386, 14)
        Me.txtTipoMaquinaria.Name = "txtTipoMaquinaria"
        Me.txtTipoMaquinaria.Size = New System.Drawing.Size(173, 21)
        Me.txtTipoMaquinaria.TabIndex = 60
        Me.txtTipoMaquinaria.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtModelo
        '
        Me.txtModelo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtModelo.Enabled = False
        Me.txtModelo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModelo.ForeColor = System.Drawing.Color.White
        Me.txtModelo.Location = New System.Drawing.Point(159, 39)
        Me.txtModelo.Name = "txtModelo"
        Me.txtModelo.Size = New System.Drawing.Size(165, 21)
        Me.txtModelo.TabIndex = 58
        Me.txtModelo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSerie
        '
        Me.txtSerie.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSerie.Enabled = False
        Me.txtSerie.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerie.ForeColor = System.Drawing.Color.Black
        Me.txtSerie.Location = New System.Drawing.Point(386, 37)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(122, 20)
        Me.txtSerie.TabIndex = 59
        Me.txtSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(342, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 274
        Me.Label3.Text = "Serie :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(92, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 307
        Me.Label4.Text = "Marca      :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(342, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 279
        Me.Label6.Text = "Tipo   :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(92, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 278
        Me.Label9.Text = "Modelo     :"
        '
        'GridMaquinaria
        '
        Me.GridMaquinaria.AllowUserToAddRows = False
        Me.GridMaquinaria.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.GridMaquinaria.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridMaquinaria.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColId_Maquinaria, Me.ColTipoMaquinaria, Me.ColMarca, Me.ColModelo, Me.ColSerie, Me.ColSerieMotor, Me.ColSerieTransmision, Me.ColFum, Me.ColUsuario, Me.ColMovto})
        Me.GridMaquinaria.Dock = System.Windows.Forms.DockStyle.Top
        Me.GridMaquinaria.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridMaquinaria.Location = New System.Drawing.Point(3, 119)
        Me.GridMaquinaria.Name = "GridMaquinaria"
        Me.GridMaquinaria.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.RoyalBlue
        Me.GridMaquinaria.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.GridMaquinaria.Size = New System.Drawing.Size(764, 197)
        Me.GridMaquinaria.TabIndex = 365
        '
        'ColId_Maquinaria
        '
        Me.ColId_Maquinaria.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Maquinaria.HeaderText = "Id_Maquinaria"
        Me.ColId_Maquinaria.Name = "ColId_Maquinaria"
        Me.ColId_Maquinaria.Width = 114
        '
        'ColTipoMaquinaria
        '
        Me.ColTipoMaquinaria.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoMaquinaria.HeaderText = "Tipo Maquinaria"
        Me.ColTipoMaquinaria.Name = "ColTipoMaquinaria"
        Me.ColTipoMaquinaria.Width = 112
        '
        'ColMarca
        '
        Me.ColMarca.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMarca.HeaderText = "Marca"
        Me.ColMarca.Name = "ColMarca"
        Me.ColMarca.Width = 67
        '
        'ColModelo
        '
        Me.ColModelo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColModelo.HeaderText = "Modelo"
        Me.ColModelo.Name = "ColModelo"
        Me.ColModelo.Width = 73
        '
        'ColSerie
        '
        Me.ColSerie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSerie.HeaderText = "Serie"
        Me.ColSerie.Name = "ColSerie"
        Me.ColSerie.Width = 61
        '
        'ColSerieMotor
        '
        Me.ColSerieMotor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSerieMotor.HeaderText = "Serie Motor"
        Me.ColSerieMotor.Name = "ColSerieMotor"
        Me.ColSerieMotor.Width = 90
        '
        'ColSerieTransmision
        '
        Me.ColSerieTransmision.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSerieTransmision.HeaderText = "Serie Transmision"
        Me.ColSerieTransmision.Name = "ColSerieTransmision"
        Me.ColSerieTransmision.Width = 122
        '
        'ColFum
        '
        Me.ColFum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.Name = "ColFum"
        Me.ColFum.Width = 56
        '
        'ColUsuario
        '
        Me.ColUsuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColUsuario.HeaderText = "Id Usuario"
        Me.ColUsuario.Name = "ColUsuario"
        Me.ColUsuario.Width = 83
        '
        'ColMovto
        '
        Me.ColMovto.HeaderText = "Movimiento"
        Me.ColMovto.Name = "ColMovto"
        Me.ColMovto.Visible = False
        '
        'GpoE
        '
        Me.GpoE.BackColor = System.Drawing.Color.LemonChiffon
        Me.GpoE.Controls.Add(Me.cmbEstatus)
        Me.GpoE.Controls.Add(Me.Label5)
        Me.GpoE.Controls.Add(Me.Label1)
        Me.GpoE.Controls.Add(Me.txtContrato)
        Me.GpoE.Controls.Add(Me.TxtConcepto)
        Me.GpoE.Controls.Add(Me.Txt_Movto)
        Me.GpoE.Controls.Add(Me.TxtNomCliente)
        Me.GpoE.Controls.Add(Me.Label45)
        Me.GpoE.Controls.Add(Me.TxtId_Cliente)
        Me.GpoE.Controls.Add(Me.DpFechaContrato)
        Me.GpoE.Controls.Add(Me.Label26)
        Me.GpoE.Controls.Add(Me.BtnBuscaCliente)
        Me.GpoE.Controls.Add(Me.Label34)
        Me.GpoE.Dock = System.Windows.Forms.DockStyle.Top
        Me.GpoE.Location = New System.Drawing.Point(3, 17)
        Me.GpoE.Name = "GpoE"
        Me.GpoE.Size = New System.Drawing.Size(764, 102)
        Me.GpoE.TabIndex = 37
        Me.GpoE.TabStop = False
        '
        'cmbEstatus
        '
        Me.cmbEstatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbEstatus.Enabled = False
        Me.cmbEstatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEstatus.FormattingEnabled = True
        Me.cmbEstatus.Items.AddRange(New Object() {"ACTIVO", "INACTIVO"})
        Me.cmbEstatus.Location = New System.Drawing.Point(512, 9)
        Me.cmbEstatus.Name = "cmbEstatus"
        Me.cmbEstatus.Size = New System.Drawing.Size(111, 21)
        Me.cmbEstatus.TabIndex = 384
        Me.cmbEstatus.Text = "ACTIVO"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(454, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 383
        Me.Label5.Text = "Estatus  :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 382
        Me.Label1.Text = "Contrato     :"
        '
        'txtContrato
        '
        Me.txtContrato.BackColor = System.Drawing.Color.White
        Me.txtContrato.Enabled = False
        Me.txtContrato.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContrato.Location = New System.Drawing.Point(90, 8)
        Me.txtContrato.MaxLength = 50
        Me.txtContrato.Multiline = True
        Me.txtContrato.Name = "txtContrato"
        Me.txtContrato.Size = New System.Drawing.Size(143, 21)
        Me.txtContrato.TabIndex = 381
        '
        'TxtConcepto
        '
        Me.TxtConcepto.BackColor = System.Drawing.Color.White
        Me.TxtConcepto.Enabled = False
        Me.TxtConcepto.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtConcepto.Location = New System.Drawing.Point(89, 53)
        Me.TxtConcepto.MaxLength = 500
        Me.TxtConcepto.Multiline = True
        Me.TxtConcepto.Name = "TxtConcepto"
        Me.TxtConcepto.Size = New System.Drawing.Size(319, 34)
        Me.TxtConcepto.TabIndex = 63
        '
        'Txt_Movto
        '
        Me.Txt_Movto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Txt_Movto.Enabled = False
        Me.Txt_Movto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Movto.Location = New System.Drawing.Point(651, 9)
        Me.Txt_Movto.Name = "Txt_Movto"
        Me.Txt_Movto.Size = New System.Drawing.Size(110, 21)
        Me.Txt_Movto.TabIndex = 38
        Me.Txt_Movto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtNomCliente
        '
        Me.TxtNomCliente.BackColor = System.Drawing.Color.White
        Me.TxtNomCliente.Enabled = False
        Me.TxtNomCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNomCliente.ForeColor = System.Drawing.Color.Teal
        Me.TxtNomCliente.Location = New System.Drawing.Point(187, 31)
        Me.TxtNomCliente.Name = "TxtNomCliente"
        Me.TxtNomCliente.Size = New System.Drawing.Size(321, 21)
        Me.TxtNomCliente.TabIndex = 29
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(9, 58)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(72, 13)
        Me.Label45.TabIndex = 295
        Me.Label45.Text = "Concepto     :"
        '
        'TxtId_Cliente
        '
        Me.TxtId_Cliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtId_Cliente.Enabled = False
        Me.TxtId_Cliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtId_Cliente.Location = New System.Drawing.Point(90, 31)
        Me.TxtId_Cliente.Name = "TxtId_Cliente"
        Me.TxtId_Cliente.Size = New System.Drawing.Size(70, 21)
        Me.TxtId_Cliente.TabIndex = 45
        Me.TxtId_Cliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DpFechaContrato
        '
        Me.DpFechaContrato.Enabled = False
        Me.DpFechaContrato.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaContrato.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaContrato.Location = New System.Drawing.Point(328, 8)
        Me.DpFechaContrato.Name = "DpFechaContrato"
        Me.DpFechaContrato.Size = New System.Drawing.Size(120, 21)
        Me.DpFechaContrato.TabIndex = 42
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(239, 11)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(92, 13)
        Me.Label26.TabIndex = 283
        Me.Label26.Text = "Fecha Contrato  :"
        '
        'BtnBuscaCliente
        '
        Me.BtnBuscaCliente.Enabled = False
        Me.BtnBuscaCliente.Image = CType(resources.GetObject("BtnBuscaCliente.Image"), System.Drawing.Image)
        Me.BtnBuscaCliente.Location = New System.Drawing.Point(162, 29)
        Me.BtnBuscaCliente.Name = "BtnBuscaCliente"
        Me.BtnBuscaCliente.Size = New System.Drawing.Size(21, 23)
        Me.BtnBuscaCliente.TabIndex = 46
        Me.BtnBuscaCliente.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(9, 34)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(71, 13)
        Me.Label34.TabIndex = 291
        Me.Label34.Text = "Cliente         :"
        '
        'TabServicios
        '
        Me.TabServicios.Controls.Add(Me.FrameConsultas)
        Me.TabServicios.Controls.Add(Me.GridServicios)
        Me.TabServicios.Location = New System.Drawing.Point(4, 22)
        Me.TabServicios.Name = "TabServicios"
        Me.TabServicios.Padding = New System.Windows.Forms.Padding(3)
        Me.TabServicios.Size = New System.Drawing.Size(776, 397)
        Me.TabServicios.TabIndex = 6
        Me.TabServicios.Text = "Servicios por Contrato"
        Me.TabServicios.UseVisualStyleBackColor = True
        '
        'FrameConsultas
        '
        Me.FrameConsultas.BackColor = System.Drawing.Color.White
        Me.FrameConsultas.Controls.Add(Me.CboEstatus)
        Me.FrameConsultas.Controls.Add(Me.TxtContratoFiltro)
        Me.FrameConsultas.Controls.Add(Me.Label52)
        Me.FrameConsultas.Controls.Add(Me.CmdReporte)
        Me.FrameConsultas.Controls.Add(Me.cmdBuscaClienteFiltro)
        Me.FrameConsultas.Controls.Add(Me.CmdRefrescar)
        Me.FrameConsultas.Controls.Add(Me.txtClienteFiltro)
        Me.FrameConsultas.Controls.Add(Me.txtId_ClienteFiltro)
        Me.FrameConsultas.Controls.Add(Me.ProgressBar1)
        Me.FrameConsultas.Controls.Add(Me.Label49)
        Me.FrameConsultas.Controls.Add(Me.Label51)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameConsultas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameConsultas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FrameConsultas.Location = New System.Drawing.Point(3, 297)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Size = New System.Drawing.Size(770, 96)
        Me.FrameConsultas.TabIndex = 38
        Me.FrameConsultas.TabStop = False
        '
        'CboEstatus
        '
        Me.CboEstatus.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboEstatus.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboEstatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboEstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEstatus.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CboEstatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboEstatus.ForeColor = System.Drawing.Color.Maroon
        Me.CboEstatus.FormattingEnabled = True
        Me.CboEstatus.Items.AddRange(New Object() {"TODOS", "ACTIVO", "CANCELADO", "SUSPENDIDO"})
        Me.CboEstatus.Location = New System.Drawing.Point(273, 47)
        Me.CboEstatus.Name = "CboEstatus"
        Me.CboEstatus.Size = New System.Drawing.Size(140, 21)
        Me.CboEstatus.TabIndex = 14
        '
        'TxtContratoFiltro
        '
        Me.TxtContratoFiltro.BackColor = System.Drawing.Color.White
        Me.TxtContratoFiltro.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtContratoFiltro.Location = New System.Drawing.Point(67, 47)
        Me.TxtContratoFiltro.Name = "TxtContratoFiltro"
        Me.TxtContratoFiltro.Size = New System.Drawing.Size(140, 21)
        Me.TxtContratoFiltro.TabIndex = 15
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(-2, 22)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(65, 13)
        Me.Label52.TabIndex = 258
        Me.Label52.Text = "Cliente       :"
        '
        'CmdReporte
        '
        Me.CmdReporte.BackColor = System.Drawing.Color.White
        Me.CmdReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdReporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdReporte.Image = CType(resources.GetObject("CmdReporte.Image"), System.Drawing.Image)
        Me.CmdReporte.Location = New System.Drawing.Point(679, 47)
        Me.CmdReporte.Name = "CmdReporte"
        Me.CmdReporte.Size = New System.Drawing.Size(85, 40)
        Me.CmdReporte.TabIndex = 28
        Me.CmdReporte.Text = "Imprimir"
        Me.CmdReporte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdReporte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdReporte.UseVisualStyleBackColor = False
        '
        'cmdBuscaClienteFiltro
        '
        Me.cmdBuscaClienteFiltro.Image = CType(resources.GetObject("cmdBuscaClienteFiltro.Image"), System.Drawing.Image)
        Me.cmdBuscaClienteFiltro.Location = New System.Drawing.Point(126, 18)
        Me.cmdBuscaClienteFiltro.Name = "cmdBuscaClienteFiltro"
        Me.cmdBuscaClienteFiltro.Size = New System.Drawing.Size(21, 23)
        Me.cmdBuscaClienteFiltro.TabIndex = 7
        Me.cmdBuscaClienteFiltro.UseVisualStyleBackColor = True
        '
        'CmdRefrescar
        '
        Me.CmdRefrescar.BackColor = System.Drawing.Color.White
        Me.CmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefrescar.Image = CType(resources.GetObject("CmdRefrescar.Image"), System.Drawing.Image)
        Me.CmdRefrescar.Location = New System.Drawing.Point(568, 47)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(85, 40)
        Me.CmdRefrescar.TabIndex = 27
        Me.CmdRefrescar.Text = "Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'txtClienteFiltro
        '
        Me.txtClienteFiltro.BackColor = System.Drawing.Color.White
        Me.txtClienteFiltro.Enabled = False
        Me.txtClienteFiltro.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClienteFiltro.Location = New System.Drawing.Point(150, 19)
        Me.txtClienteFiltro.Name = "txtClienteFiltro"
        Me.txtClienteFiltro.Size = New System.Drawing.Size(263, 21)
        Me.txtClienteFiltro.TabIndex = 8
        '
        'txtId_ClienteFiltro
        '
        Me.txtId_ClienteFiltro.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtId_ClienteFiltro.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId_ClienteFiltro.Location = New System.Drawing.Point(67, 19)
        Me.txtId_ClienteFiltro.MaxLength = 6
        Me.txtId_ClienteFiltro.Name = "txtId_ClienteFiltro"
        Me.txtId_ClienteFiltro.Size = New System.Drawing.Size(55, 21)
        Me.txtId_ClienteFiltro.TabIndex = 6
        Me.txtId_ClienteFiltro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(371, 1)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(399, 10)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 3
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(222, 50)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(50, 13)
        Me.Label49.TabIndex = 264
        Me.Label49.Text = "Estatus :"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(-1, 51)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(72, 13)
        Me.Label51.TabIndex = 259
        Me.Label51.Text = "Contrato      :"
        '
        'GridServicios
        '
        Me.GridServicios.AllowUserToAddRows = False
        Me.GridServicios.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridServicios.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GridServicios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridServicios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMovimiento, Me.ColIdCliente, Me.ColNomCliente, Me.ColContrato, Me.ColFechaContrato, Me.ColConcepto, Me.ColNumMaquinas, Me.ColEstatus, Me.ColFumS, Me.ColIdUsuarioS})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridServicios.DefaultCellStyle = DataGridViewCellStyle2
        Me.GridServicios.Dock = System.Windows.Forms.DockStyle.Top
        Me.GridServicios.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridServicios.Location = New System.Drawing.Point(3, 3)
        Me.GridServicios.Name = "GridServicios"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridServicios.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GridServicios.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.RoyalBlue
        Me.GridServicios.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.GridServicios.Size = New System.Drawing.Size(770, 294)
        Me.GridServicios.TabIndex = 1
        '
        'ColMovimiento
        '
        Me.ColMovimiento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMovimiento.HeaderText = "Movimiento"
        Me.ColMovimiento.Name = "ColMovimiento"
        Me.ColMovimiento.Width = 86
        '
        'ColIdCliente
        '
        Me.ColIdCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColIdCliente.HeaderText = "Id_Cliente"
        Me.ColIdCliente.Name = "ColIdCliente"
        Me.ColIdCliente.Width = 79
        '
        'ColNomCliente
        '
        Me.ColNomCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNomCliente.HeaderText = "Nombre del Cliente"
        Me.ColNomCliente.Name = "ColNomCliente"
        Me.ColNomCliente.Width = 82
        '
        'ColContrato
        '
        Me.ColContrato.HeaderText = "Contrato"
        Me.ColContrato.Name = "ColContrato"
        Me.ColContrato.Visible = False
        '
        'ColFechaContrato
        '
        Me.ColFechaContrato.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaContrato.HeaderText = "FechaContrato"
        Me.ColFechaContrato.Name = "ColFechaContrato"
        Me.ColFechaContrato.Width = 102
        '
        'ColConcepto
        '
        Me.ColConcepto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColConcepto.HeaderText = "Concepto"
        Me.ColConcepto.Name = "ColConcepto"
        Me.ColConcepto.Width = 78
        '
        'ColNumMaquinas
        '
        Me.ColNumMaquinas.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNumMaquinas.HeaderText = "Maquinas"
        Me.ColNumMaquinas.Name = "ColNumMaquinas"
        Me.ColNumMaquinas.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNumMaquinas.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColNumMaquinas.Width = 78
        '
        'ColEstatus
        '
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.Width = 80
        '
        'ColFumS
        '
        Me.ColFumS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFumS.HeaderText = "Fum"
        Me.ColFumS.Name = "ColFumS"
        Me.ColFumS.Width = 52
        '
        'ColIdUsuarioS
        '
        Me.ColIdUsuarioS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColIdUsuarioS.HeaderText = "Id_Usuario"
        Me.ColIdUsuarioS.Name = "ColIdUsuarioS"
        Me.ColIdUsuarioS.Width = 83
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabServicios)
        Me.SSTab.Controls.Add(Me.TabDatos)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(784, 423)
        Me.SSTab.TabIndex = 0
        '
        'FrmServiciosContrato
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 477)
        Me.Controls.Add(Me.FrmOpcPedidos)
        Me.Controls.Add(Me.SSTab)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmServiciosContrato"
        Me.Text = "Contratos de Servicios Taller"
        Me.FrmOpcPedidos.ResumeLayout(False)
        Me.TabDatos.ResumeLayout(False)
        Me.Frm_Datos.ResumeLayout(False)
        Me.FrameArticulos.ResumeLayout(False)
        Me.FrameArticulos.PerformLayout()
        CType(Me.GridMaquinaria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GpoE.ResumeLayout(False)
        Me.GpoE.PerformLayout()
        Me.TabServicios.ResumeLayout(False)
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        CType(Me.GridServicios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FrmOpcPedidos As System.Windows.Forms.GroupBox
    Private WithEvents CmdServicioTerminado As System.Windows.Forms.Button
    Private WithEvents CmdSalir As System.Windows.Forms.Button
    Friend WithEvents Reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument
    Private WithEvents CmdConsultar As System.Windows.Forms.Button
    Private WithEvents CmdCancela As System.Windows.Forms.Button
    Private WithEvents CmdAceptar As System.Windows.Forms.Button
    Private WithEvents CmdNuevo As System.Windows.Forms.Button
    Private WithEvents CmdModificar As System.Windows.Forms.Button
    Private WithEvents CmdEliminar As System.Windows.Forms.Button
    Friend WithEvents TabDatos As System.Windows.Forms.TabPage
    Friend WithEvents Frm_Datos As System.Windows.Forms.GroupBox
    Friend WithEvents FrameArticulos As System.Windows.Forms.GroupBox
    Private WithEvents btnAgregarMaq As System.Windows.Forms.Button
    Private WithEvents BtnEliminarMaq As System.Windows.Forms.Button
    Friend WithEvents txt_Id_Maquinaria As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtMarca As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTipoMaquinaria As System.Windows.Forms.TextBox
    Friend WithEvents txtModelo As System.Windows.Forms.TextBox
    Friend WithEvents txtSerie As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GridMaquinaria As System.Windows.Forms.DataGridView
    Friend WithEvents GpoE As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtContrato As System.Windows.Forms.TextBox
    Friend WithEvents TxtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Movto As System.Windows.Forms.TextBox
    Friend WithEvents TxtNomCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TxtId_Cliente As System.Windows.Forms.TextBox
    Friend WithEvents DpFechaContrato As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents BtnBuscaCliente As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TabServicios As System.Windows.Forms.TabPage
    Friend WithEvents FrameConsultas As System.Windows.Forms.GroupBox
    Friend WithEvents CboEstatus As System.Windows.Forms.ComboBox
    Friend WithEvents TxtContratoFiltro As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Private WithEvents CmdReporte As System.Windows.Forms.Button
    Friend WithEvents cmdBuscaClienteFiltro As System.Windows.Forms.Button
    Private WithEvents CmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents txtClienteFiltro As System.Windows.Forms.TextBox
    Friend WithEvents txtId_ClienteFiltro As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents GridServicios As System.Windows.Forms.DataGridView
    Friend WithEvents SSTab As System.Windows.Forms.TabControl
    Friend WithEvents ColId_Maquinaria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipoMaquinaria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMarca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColModelo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSerie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSerieMotor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSerieTransmision As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUsuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMovto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMovimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIdCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNomCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColContrato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaContrato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColConcepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNumMaquinas As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColEstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFumS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIdUsuarioS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbEstatus As System.Windows.Forms.ComboBox
End Class
