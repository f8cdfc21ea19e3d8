<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFacturasRebates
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFacturasRebates))
    Me.btnFacturas = New System.Windows.Forms.Button()
    Me.btnSalir = New System.Windows.Forms.Button()
    Me.Dialogo = New System.Windows.Forms.OpenFileDialog()
    Me.TabFacturasFirmadas = New System.Windows.Forms.TabPage()
    Me.Panel45 = New System.Windows.Forms.Panel()
    Me.dgvFacturasFirmadas = New System.Windows.Forms.DataGridView()
    Me.ColFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColIDCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColImg = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColVerIMG = New System.Windows.Forms.DataGridViewButtonColumn()
    Me.ColSubirImg = New System.Windows.Forms.DataGridViewButtonColumn()
    Me.ColPeriodoF = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Panel44 = New System.Windows.Forms.Panel()
    Me.txtSucursalF = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.btnRegresar = New System.Windows.Forms.Button()
    Me.btnPdf = New System.Windows.Forms.Button()
    Me.imgFactura = New System.Windows.Forms.PictureBox()
    Me.chkSinImagen = New System.Windows.Forms.CheckBox()
    Me.cmbperiodofactura = New System.Windows.Forms.ComboBox()
    Me.btnConsltarFacturas = New System.Windows.Forms.Button()
    Me.Label20 = New System.Windows.Forms.Label()
    Me.TabGeneral = New System.Windows.Forms.TabPage()
    Me.dgvRebates = New System.Windows.Forms.DataGridView()
    Me.ColRNumContrato = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColRNomContrato = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColRTipoRebate = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColRNumFacturas = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColRFechaInicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColRFechaFin = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColREstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ColRIdUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.pnlConsultas = New System.Windows.Forms.Panel()
    Me.cmbSucursales = New System.Windows.Forms.ComboBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
    Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.BtnExportarAExcel = New System.Windows.Forms.Button()
    Me.cmbEstatusConsulta = New System.Windows.Forms.ComboBox()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.cmdRefrescar = New System.Windows.Forms.Button()
    Me.TextBox2 = New System.Windows.Forms.TextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.SSTAB = New System.Windows.Forms.TabControl()
    Me.TabFacturasFirmadas.SuspendLayout()
    Me.Panel45.SuspendLayout()
    CType(Me.dgvFacturasFirmadas, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel44.SuspendLayout()
    CType(Me.imgFactura, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabGeneral.SuspendLayout()
    CType(Me.dgvRebates, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnlConsultas.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.SSTAB.SuspendLayout()
    Me.SuspendLayout()
    '
    'btnFacturas
    '
    Me.btnFacturas.BackColor = System.Drawing.Color.White
    Me.btnFacturas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
    Me.btnFacturas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
    Me.btnFacturas.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.btnFacturas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnFacturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnFacturas.ForeColor = System.Drawing.Color.Black
    Me.btnFacturas.Image = CType(resources.GetObject("btnFacturas.Image"), System.Drawing.Image)
    Me.btnFacturas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.btnFacturas.Location = New System.Drawing.Point(826, 22)
    Me.btnFacturas.Margin = New System.Windows.Forms.Padding(4)
    Me.btnFacturas.Name = "btnFacturas"
    Me.btnFacturas.Size = New System.Drawing.Size(132, 69)
    Me.btnFacturas.TabIndex = 490
    Me.btnFacturas.Text = "Ver Facturas"
    Me.btnFacturas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.btnFacturas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.btnFacturas.UseVisualStyleBackColor = False
    '
    'btnSalir
    '
    Me.btnSalir.BackColor = System.Drawing.Color.White
    Me.btnSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
    Me.btnSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnSalir.ForeColor = System.Drawing.Color.Black
    Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
    Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.btnSalir.Location = New System.Drawing.Point(1206, 19)
    Me.btnSalir.Margin = New System.Windows.Forms.Padding(4)
    Me.btnSalir.Name = "btnSalir"
    Me.btnSalir.Size = New System.Drawing.Size(132, 69)
    Me.btnSalir.TabIndex = 489
    Me.btnSalir.Text = "Salir"
    Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.btnSalir.UseVisualStyleBackColor = False
    '
    'Dialogo
    '
    Me.Dialogo.FileName = "OpenFileDialog1"
    '
    'TabFacturasFirmadas
    '
    Me.TabFacturasFirmadas.Controls.Add(Me.Panel45)
    Me.TabFacturasFirmadas.Controls.Add(Me.Panel44)
    Me.TabFacturasFirmadas.Location = New System.Drawing.Point(4, 25)
    Me.TabFacturasFirmadas.Name = "TabFacturasFirmadas"
    Me.TabFacturasFirmadas.Padding = New System.Windows.Forms.Padding(3)
    Me.TabFacturasFirmadas.Size = New System.Drawing.Size(1360, 670)
    Me.TabFacturasFirmadas.TabIndex = 5
    Me.TabFacturasFirmadas.Text = "Facturas"
    Me.TabFacturasFirmadas.UseVisualStyleBackColor = True
    '
    'Panel45
    '
    Me.Panel45.Controls.Add(Me.dgvFacturasFirmadas)
    Me.Panel45.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel45.Location = New System.Drawing.Point(3, 3)
    Me.Panel45.Name = "Panel45"
    Me.Panel45.Size = New System.Drawing.Size(1354, 558)
    Me.Panel45.TabIndex = 2
    '
    'dgvFacturasFirmadas
    '
    Me.dgvFacturasFirmadas.AllowUserToAddRows = False
    Me.dgvFacturasFirmadas.AllowUserToDeleteRows = False
    Me.dgvFacturasFirmadas.BackgroundColor = System.Drawing.SystemColors.InactiveBorder
    Me.dgvFacturasFirmadas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvFacturasFirmadas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFactura, Me.ColFolio, Me.ColFecha, Me.ColSucursal, Me.ColIDCliente, Me.ColCliente, Me.ColImg, Me.ColVerIMG, Me.ColSubirImg, Me.ColPeriodoF})
    Me.dgvFacturasFirmadas.Dock = System.Windows.Forms.DockStyle.Fill
    Me.dgvFacturasFirmadas.Location = New System.Drawing.Point(0, 0)
    Me.dgvFacturasFirmadas.Name = "dgvFacturasFirmadas"
    Me.dgvFacturasFirmadas.ReadOnly = True
    Me.dgvFacturasFirmadas.RowHeadersWidth = 51
    Me.dgvFacturasFirmadas.RowTemplate.Height = 24
    Me.dgvFacturasFirmadas.Size = New System.Drawing.Size(1354, 558)
    Me.dgvFacturasFirmadas.TabIndex = 0
    '
    'ColFactura
    '
    Me.ColFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
    Me.ColFactura.HeaderText = "Factura"
    Me.ColFactura.MinimumWidth = 6
    Me.ColFactura.Name = "ColFactura"
    Me.ColFactura.ReadOnly = True
    Me.ColFactura.Width = 85
    '
    'ColFolio
    '
    Me.ColFolio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
    Me.ColFolio.HeaderText = "Folio"
    Me.ColFolio.MinimumWidth = 6
    Me.ColFolio.Name = "ColFolio"
    Me.ColFolio.ReadOnly = True
    Me.ColFolio.Width = 67
    '
    'ColFecha
    '
    Me.ColFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
    Me.ColFecha.HeaderText = "Fecha"
    Me.ColFecha.MinimumWidth = 6
    Me.ColFecha.Name = "ColFecha"
    Me.ColFecha.ReadOnly = True
    Me.ColFecha.Width = 76
    '
    'ColSucursal
    '
    Me.ColSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
    Me.ColSucursal.HeaderText = "Sucursal"
    Me.ColSucursal.MinimumWidth = 6
    Me.ColSucursal.Name = "ColSucursal"
    Me.ColSucursal.ReadOnly = True
    Me.ColSucursal.Width = 92
    '
    'ColIDCliente
    '
    Me.ColIDCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
    Me.ColIDCliente.HeaderText = "ID Cliente"
    Me.ColIDCliente.MinimumWidth = 6
    Me.ColIDCliente.Name = "ColIDCliente"
    Me.ColIDCliente.ReadOnly = True
    Me.ColIDCliente.Width = 90
    '
    'ColCliente
    '
    Me.ColCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    Me.ColCliente.HeaderText = "Cliente"
    Me.ColCliente.MinimumWidth = 6
    Me.ColCliente.Name = "ColCliente"
    Me.ColCliente.ReadOnly = True
    '
    'ColImg
    '
    Me.ColImg.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
    Me.ColImg.HeaderText = "IMG"
    Me.ColImg.MinimumWidth = 6
    Me.ColImg.Name = "ColImg"
    Me.ColImg.ReadOnly = True
    Me.ColImg.Visible = False
    '
    'ColVerIMG
    '
    Me.ColVerIMG.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
    Me.ColVerIMG.HeaderText = "Ver Factura Firmada"
    Me.ColVerIMG.MinimumWidth = 6
    Me.ColVerIMG.Name = "ColVerIMG"
    Me.ColVerIMG.ReadOnly = True
    Me.ColVerIMG.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    Me.ColVerIMG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
    Me.ColVerIMG.Width = 106
    '
    'ColSubirImg
    '
    Me.ColSubirImg.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
    Me.ColSubirImg.HeaderText = "Subir Imagen"
    Me.ColSubirImg.MinimumWidth = 6
    Me.ColSubirImg.Name = "ColSubirImg"
    Me.ColSubirImg.ReadOnly = True
    Me.ColSubirImg.Width = 87
    '
    'ColPeriodoF
    '
    Me.ColPeriodoF.HeaderText = "Periodo"
    Me.ColPeriodoF.Name = "ColPeriodoF"
    Me.ColPeriodoF.ReadOnly = True
    Me.ColPeriodoF.Visible = False
    '
    'Panel44
    '
    Me.Panel44.Controls.Add(Me.txtSucursalF)
    Me.Panel44.Controls.Add(Me.Label1)
    Me.Panel44.Controls.Add(Me.btnRegresar)
    Me.Panel44.Controls.Add(Me.btnPdf)
    Me.Panel44.Controls.Add(Me.imgFactura)
    Me.Panel44.Controls.Add(Me.chkSinImagen)
    Me.Panel44.Controls.Add(Me.cmbperiodofactura)
    Me.Panel44.Controls.Add(Me.btnConsltarFacturas)
    Me.Panel44.Controls.Add(Me.Label20)
    Me.Panel44.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel44.Location = New System.Drawing.Point(3, 561)
    Me.Panel44.Name = "Panel44"
    Me.Panel44.Size = New System.Drawing.Size(1354, 106)
    Me.Panel44.TabIndex = 1
    '
    'txtSucursalF
    '
    Me.txtSucursalF.Enabled = False
    Me.txtSucursalF.Location = New System.Drawing.Point(100, 19)
    Me.txtSucursalF.Name = "txtSucursalF"
    Me.txtSucursalF.Size = New System.Drawing.Size(245, 22)
    Me.txtSucursalF.TabIndex = 657
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
    Me.Label1.Location = New System.Drawing.Point(4, 22)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(89, 21)
    Me.Label1.TabIndex = 656
    Me.Label1.Text = "Sucursal:"
    '
    'btnRegresar
    '
    Me.btnRegresar.BackColor = System.Drawing.Color.White
    Me.btnRegresar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
    Me.btnRegresar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
    Me.btnRegresar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.btnRegresar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnRegresar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnRegresar.Image = CType(resources.GetObject("btnRegresar.Image"), System.Drawing.Image)
    Me.btnRegresar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.btnRegresar.Location = New System.Drawing.Point(1216, 13)
    Me.btnRegresar.Margin = New System.Windows.Forms.Padding(4)
    Me.btnRegresar.Name = "btnRegresar"
    Me.btnRegresar.Size = New System.Drawing.Size(132, 69)
    Me.btnRegresar.TabIndex = 655
    Me.btnRegresar.Text = "Regresar"
    Me.btnRegresar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.btnRegresar.UseVisualStyleBackColor = False
    '
    'btnPdf
    '
    Me.btnPdf.BackColor = System.Drawing.Color.White
    Me.btnPdf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
    Me.btnPdf.FlatAppearance.BorderColor = System.Drawing.Color.Silver
    Me.btnPdf.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.btnPdf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnPdf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnPdf.Image = CType(resources.GetObject("btnPdf.Image"), System.Drawing.Image)
    Me.btnPdf.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.btnPdf.Location = New System.Drawing.Point(898, 13)
    Me.btnPdf.Margin = New System.Windows.Forms.Padding(4)
    Me.btnPdf.Name = "btnPdf"
    Me.btnPdf.Size = New System.Drawing.Size(144, 64)
    Me.btnPdf.TabIndex = 654
    Me.btnPdf.Text = "Exportar A PDF"
    Me.btnPdf.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.btnPdf.UseVisualStyleBackColor = False
    Me.btnPdf.Visible = False
    '
    'imgFactura
    '
    Me.imgFactura.Location = New System.Drawing.Point(647, 45)
    Me.imgFactura.Name = "imgFactura"
    Me.imgFactura.Size = New System.Drawing.Size(27, 16)
    Me.imgFactura.TabIndex = 653
    Me.imgFactura.TabStop = False
    Me.imgFactura.Visible = False
    '
    'chkSinImagen
    '
    Me.chkSinImagen.AutoSize = True
    Me.chkSinImagen.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
    Me.chkSinImagen.Location = New System.Drawing.Point(389, 18)
    Me.chkSinImagen.Name = "chkSinImagen"
    Me.chkSinImagen.Size = New System.Drawing.Size(251, 25)
    Me.chkSinImagen.TabIndex = 500
    Me.chkSinImagen.Text = "Solo Facturas Sin Imagen"
    Me.chkSinImagen.UseVisualStyleBackColor = True
    '
    'cmbperiodofactura
    '
    Me.cmbperiodofactura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbperiodofactura.FormattingEnabled = True
    Me.cmbperiodofactura.Location = New System.Drawing.Point(97, 51)
    Me.cmbperiodofactura.Name = "cmbperiodofactura"
    Me.cmbperiodofactura.Size = New System.Drawing.Size(253, 24)
    Me.cmbperiodofactura.TabIndex = 497
    '
    'btnConsltarFacturas
    '
    Me.btnConsltarFacturas.BackColor = System.Drawing.Color.White
    Me.btnConsltarFacturas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
    Me.btnConsltarFacturas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
    Me.btnConsltarFacturas.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.btnConsltarFacturas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnConsltarFacturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnConsltarFacturas.Image = CType(resources.GetObject("btnConsltarFacturas.Image"), System.Drawing.Image)
    Me.btnConsltarFacturas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.btnConsltarFacturas.Location = New System.Drawing.Point(720, 13)
    Me.btnConsltarFacturas.Margin = New System.Windows.Forms.Padding(4)
    Me.btnConsltarFacturas.Name = "btnConsltarFacturas"
    Me.btnConsltarFacturas.Size = New System.Drawing.Size(144, 64)
    Me.btnConsltarFacturas.TabIndex = 496
    Me.btnConsltarFacturas.Text = "Consultar Rebate "
    Me.btnConsltarFacturas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.btnConsltarFacturas.UseVisualStyleBackColor = False
    '
    'Label20
    '
    Me.Label20.AutoSize = True
    Me.Label20.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
    Me.Label20.Location = New System.Drawing.Point(5, 52)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(87, 21)
    Me.Label20.TabIndex = 495
    Me.Label20.Text = "Periodo: "
    '
    'TabGeneral
    '
    Me.TabGeneral.Controls.Add(Me.dgvRebates)
    Me.TabGeneral.Controls.Add(Me.pnlConsultas)
    Me.TabGeneral.Location = New System.Drawing.Point(4, 25)
    Me.TabGeneral.Margin = New System.Windows.Forms.Padding(4)
    Me.TabGeneral.Name = "TabGeneral"
    Me.TabGeneral.Padding = New System.Windows.Forms.Padding(4)
    Me.TabGeneral.Size = New System.Drawing.Size(1360, 670)
    Me.TabGeneral.TabIndex = 0
    Me.TabGeneral.Text = "Rebates"
    Me.TabGeneral.UseVisualStyleBackColor = True
    '
    'dgvRebates
    '
    Me.dgvRebates.AllowUserToAddRows = False
    Me.dgvRebates.AllowUserToResizeRows = False
    Me.dgvRebates.BackgroundColor = System.Drawing.SystemColors.InactiveBorder
    Me.dgvRebates.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvRebates.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRNumContrato, Me.ColRNomContrato, Me.ColRTipoRebate, Me.ColRNumFacturas, Me.ColRFechaInicio, Me.ColRFechaFin, Me.ColREstatus, Me.ColRIdUsuario})
    Me.dgvRebates.Dock = System.Windows.Forms.DockStyle.Fill
    Me.dgvRebates.Location = New System.Drawing.Point(4, 4)
    Me.dgvRebates.Name = "dgvRebates"
    Me.dgvRebates.ReadOnly = True
    Me.dgvRebates.RowHeadersVisible = False
    Me.dgvRebates.RowHeadersWidth = 51
    Me.dgvRebates.RowTemplate.Height = 24
    Me.dgvRebates.Size = New System.Drawing.Size(1352, 541)
    Me.dgvRebates.TabIndex = 5
    '
    'ColRNumContrato
    '
    Me.ColRNumContrato.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    Me.ColRNumContrato.HeaderText = "Numero contrato"
    Me.ColRNumContrato.MinimumWidth = 6
    Me.ColRNumContrato.Name = "ColRNumContrato"
    Me.ColRNumContrato.ReadOnly = True
    '
    'ColRNomContrato
    '
    Me.ColRNomContrato.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    Me.ColRNomContrato.HeaderText = "Nombre contrato"
    Me.ColRNomContrato.MinimumWidth = 6
    Me.ColRNomContrato.Name = "ColRNomContrato"
    Me.ColRNomContrato.ReadOnly = True
    '
    'ColRTipoRebate
    '
    Me.ColRTipoRebate.HeaderText = "Tipo Rebate"
    Me.ColRTipoRebate.MinimumWidth = 6
    Me.ColRTipoRebate.Name = "ColRTipoRebate"
    Me.ColRTipoRebate.ReadOnly = True
    Me.ColRTipoRebate.Width = 125
    '
    'ColRNumFacturas
    '
    Me.ColRNumFacturas.HeaderText = "Facturas Pendientes"
    Me.ColRNumFacturas.MinimumWidth = 6
    Me.ColRNumFacturas.Name = "ColRNumFacturas"
    Me.ColRNumFacturas.ReadOnly = True
    Me.ColRNumFacturas.Width = 125
    '
    'ColRFechaInicio
    '
    Me.ColRFechaInicio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
    Me.ColRFechaInicio.HeaderText = "Fecha Inicio"
    Me.ColRFechaInicio.MinimumWidth = 6
    Me.ColRFechaInicio.Name = "ColRFechaInicio"
    Me.ColRFechaInicio.ReadOnly = True
    Me.ColRFechaInicio.Width = 103
    '
    'ColRFechaFin
    '
    Me.ColRFechaFin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
    Me.ColRFechaFin.HeaderText = "Fecha Fin"
    Me.ColRFechaFin.MinimumWidth = 6
    Me.ColRFechaFin.Name = "ColRFechaFin"
    Me.ColRFechaFin.ReadOnly = True
    Me.ColRFechaFin.Width = 91
    '
    'ColREstatus
    '
    Me.ColREstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
    Me.ColREstatus.HeaderText = "Estatus"
    Me.ColREstatus.MinimumWidth = 6
    Me.ColREstatus.Name = "ColREstatus"
    Me.ColREstatus.ReadOnly = True
    Me.ColREstatus.Width = 84
    '
    'ColRIdUsuario
    '
    Me.ColRIdUsuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
    Me.ColRIdUsuario.HeaderText = "Usuario"
    Me.ColRIdUsuario.MinimumWidth = 6
    Me.ColRIdUsuario.Name = "ColRIdUsuario"
    Me.ColRIdUsuario.ReadOnly = True
    Me.ColRIdUsuario.Width = 86
    '
    'pnlConsultas
    '
    Me.pnlConsultas.Controls.Add(Me.cmbSucursales)
    Me.pnlConsultas.Controls.Add(Me.Label3)
    Me.pnlConsultas.Controls.Add(Me.btnSalir)
    Me.pnlConsultas.Controls.Add(Me.btnFacturas)
    Me.pnlConsultas.Controls.Add(Me.GroupBox1)
    Me.pnlConsultas.Controls.Add(Me.BtnExportarAExcel)
    Me.pnlConsultas.Controls.Add(Me.cmbEstatusConsulta)
    Me.pnlConsultas.Controls.Add(Me.Label10)
    Me.pnlConsultas.Controls.Add(Me.cmdRefrescar)
    Me.pnlConsultas.Controls.Add(Me.TextBox2)
    Me.pnlConsultas.Controls.Add(Me.Label2)
    Me.pnlConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.pnlConsultas.Location = New System.Drawing.Point(4, 545)
    Me.pnlConsultas.Name = "pnlConsultas"
    Me.pnlConsultas.Size = New System.Drawing.Size(1352, 121)
    Me.pnlConsultas.TabIndex = 3
    '
    'cmbSucursales
    '
    Me.cmbSucursales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbSucursales.FormattingEnabled = True
    Me.cmbSucursales.Location = New System.Drawing.Point(145, 14)
    Me.cmbSucursales.Name = "cmbSucursales"
    Me.cmbSucursales.Size = New System.Drawing.Size(225, 24)
    Me.cmbSucursales.TabIndex = 513
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(9, 14)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(78, 21)
    Me.Label3.TabIndex = 512
    Me.Label3.Text = "Sucursal:"
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.Label8)
    Me.GroupBox1.Controls.Add(Me.DpFechaIni)
    Me.GroupBox1.Controls.Add(Me.DpFechaFin)
    Me.GroupBox1.Controls.Add(Me.Label9)
    Me.GroupBox1.Location = New System.Drawing.Point(430, 9)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(206, 91)
    Me.GroupBox1.TabIndex = 511
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Fechas:"
    Me.GroupBox1.Visible = False
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.Location = New System.Drawing.Point(21, 60)
    Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(20, 17)
    Me.Label8.TabIndex = 510
    Me.Label8.Text = "a:"
    '
    'DpFechaIni
    '
    Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
    Me.DpFechaIni.Location = New System.Drawing.Point(62, 25)
    Me.DpFechaIni.Name = "DpFechaIni"
    Me.DpFechaIni.Size = New System.Drawing.Size(110, 22)
    Me.DpFechaIni.TabIndex = 507
    '
    'DpFechaFin
    '
    Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
    Me.DpFechaFin.Location = New System.Drawing.Point(62, 53)
    Me.DpFechaFin.Name = "DpFechaFin"
    Me.DpFechaFin.Size = New System.Drawing.Size(113, 22)
    Me.DpFechaFin.TabIndex = 509
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label9.Location = New System.Drawing.Point(7, 28)
    Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(34, 17)
    Me.Label9.TabIndex = 508
    Me.Label9.Text = "De :"
    '
    'BtnExportarAExcel
    '
    Me.BtnExportarAExcel.BackColor = System.Drawing.Color.White
    Me.BtnExportarAExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
    Me.BtnExportarAExcel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
    Me.BtnExportarAExcel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.BtnExportarAExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.BtnExportarAExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.BtnExportarAExcel.Image = CType(resources.GetObject("BtnExportarAExcel.Image"), System.Drawing.Image)
    Me.BtnExportarAExcel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.BtnExportarAExcel.Location = New System.Drawing.Point(966, 22)
    Me.BtnExportarAExcel.Margin = New System.Windows.Forms.Padding(4)
    Me.BtnExportarAExcel.Name = "BtnExportarAExcel"
    Me.BtnExportarAExcel.Size = New System.Drawing.Size(140, 69)
    Me.BtnExportarAExcel.TabIndex = 490
    Me.BtnExportarAExcel.Text = "Exporta Excel"
    Me.BtnExportarAExcel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.BtnExportarAExcel.UseVisualStyleBackColor = False
    '
    'cmbEstatusConsulta
    '
    Me.cmbEstatusConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbEstatusConsulta.FormattingEnabled = True
    Me.cmbEstatusConsulta.Location = New System.Drawing.Point(145, 44)
    Me.cmbEstatusConsulta.Name = "cmbEstatusConsulta"
    Me.cmbEstatusConsulta.Size = New System.Drawing.Size(165, 24)
    Me.cmbEstatusConsulta.TabIndex = 505
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label10.Location = New System.Drawing.Point(10, 47)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(77, 21)
    Me.Label10.TabIndex = 504
    Me.Label10.Text = "Estatus :"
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
    Me.cmdRefrescar.Location = New System.Drawing.Point(643, 24)
    Me.cmdRefrescar.Margin = New System.Windows.Forms.Padding(4)
    Me.cmdRefrescar.Name = "cmdRefrescar"
    Me.cmdRefrescar.Size = New System.Drawing.Size(142, 67)
    Me.cmdRefrescar.TabIndex = 489
    Me.cmdRefrescar.Text = "&Refrescar"
    Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.cmdRefrescar.UseVisualStyleBackColor = False
    '
    'TextBox2
    '
    Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.TextBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.TextBox2.Enabled = False
    Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TextBox2.Location = New System.Drawing.Point(145, 75)
    Me.TextBox2.Margin = New System.Windows.Forms.Padding(4)
    Me.TextBox2.Multiline = True
    Me.TextBox2.Name = "TextBox2"
    Me.TextBox2.Size = New System.Drawing.Size(220, 25)
    Me.TextBox2.TabIndex = 492
    Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!)
    Me.Label2.Location = New System.Drawing.Point(9, 75)
    Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(146, 21)
    Me.Label2.TabIndex = 493
    Me.Label2.Text = "Numero contrato :"
    '
    'SSTAB
    '
    Me.SSTAB.Controls.Add(Me.TabGeneral)
    Me.SSTAB.Controls.Add(Me.TabFacturasFirmadas)
    Me.SSTAB.Dock = System.Windows.Forms.DockStyle.Fill
    Me.SSTAB.Location = New System.Drawing.Point(0, 0)
    Me.SSTAB.Margin = New System.Windows.Forms.Padding(4)
    Me.SSTAB.Name = "SSTAB"
    Me.SSTAB.SelectedIndex = 0
    Me.SSTAB.Size = New System.Drawing.Size(1368, 699)
    Me.SSTAB.TabIndex = 20
    '
    'frmFacturasRebates
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1368, 699)
    Me.Controls.Add(Me.SSTAB)
    Me.Name = "frmFacturasRebates"
    Me.Text = "Facturas - Rebates"
    Me.TabFacturasFirmadas.ResumeLayout(False)
    Me.Panel45.ResumeLayout(False)
    CType(Me.dgvFacturasFirmadas, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel44.ResumeLayout(False)
    Me.Panel44.PerformLayout()
    CType(Me.imgFactura, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabGeneral.ResumeLayout(False)
    CType(Me.dgvRebates, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnlConsultas.ResumeLayout(False)
    Me.pnlConsultas.PerformLayout()
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.SSTAB.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Private WithEvents btnFacturas As Button
  Private WithEvents btnSalir As Button
  Friend WithEvents Dialogo As OpenFileDialog
  Friend WithEvents TabFacturasFirmadas As TabPage
  Friend WithEvents Panel45 As Panel
  Friend WithEvents dgvFacturasFirmadas As DataGridView
  Friend WithEvents Panel44 As Panel
  Private WithEvents btnPdf As Button
  Friend WithEvents imgFactura As PictureBox
  Friend WithEvents chkSinImagen As CheckBox
  Friend WithEvents cmbperiodofactura As ComboBox
  Private WithEvents btnConsltarFacturas As Button
  Friend WithEvents Label20 As Label
  Friend WithEvents TabGeneral As TabPage
  Friend WithEvents dgvRebates As DataGridView
  Friend WithEvents pnlConsultas As Panel
  Friend WithEvents GroupBox1 As GroupBox
  Friend WithEvents Label8 As Label
  Friend WithEvents DpFechaIni As DateTimePicker
  Friend WithEvents DpFechaFin As DateTimePicker
  Friend WithEvents Label9 As Label
  Friend WithEvents cmbEstatusConsulta As ComboBox
  Friend WithEvents Label10 As Label
  Friend WithEvents TextBox2 As TextBox
  Friend WithEvents Label2 As Label
  Private WithEvents BtnExportarAExcel As Button
  Private WithEvents cmdRefrescar As Button
  Friend WithEvents SSTAB As TabControl
  Friend WithEvents cmbSucursales As ComboBox
  Friend WithEvents Label3 As Label
  Friend WithEvents Label1 As Label
  Private WithEvents btnRegresar As Button
  Friend WithEvents ColFactura As DataGridViewTextBoxColumn
  Friend WithEvents ColFolio As DataGridViewTextBoxColumn
  Friend WithEvents ColFecha As DataGridViewTextBoxColumn
  Friend WithEvents ColSucursal As DataGridViewTextBoxColumn
  Friend WithEvents ColIDCliente As DataGridViewTextBoxColumn
  Friend WithEvents ColCliente As DataGridViewTextBoxColumn
  Friend WithEvents ColImg As DataGridViewTextBoxColumn
  Friend WithEvents ColVerIMG As DataGridViewButtonColumn
  Friend WithEvents ColSubirImg As DataGridViewButtonColumn
  Friend WithEvents ColPeriodoF As DataGridViewTextBoxColumn
  Friend WithEvents ColRNumContrato As DataGridViewTextBoxColumn
  Friend WithEvents ColRNomContrato As DataGridViewTextBoxColumn
  Friend WithEvents ColRTipoRebate As DataGridViewTextBoxColumn
  Friend WithEvents ColRNumFacturas As DataGridViewTextBoxColumn
  Friend WithEvents ColRFechaInicio As DataGridViewTextBoxColumn
  Friend WithEvents ColRFechaFin As DataGridViewTextBoxColumn
  Friend WithEvents ColREstatus As DataGridViewTextBoxColumn
  Friend WithEvents ColRIdUsuario As DataGridViewTextBoxColumn
  Friend WithEvents txtSucursalF As TextBox
End Class
