<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFacturarPedidoVtaTaldedex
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFacturarPedidoVtaTaldedex))
        Me.TabPedido = New System.Windows.Forms.TabPage()
        Me.tlpDetalle = New System.Windows.Forms.TableLayoutPanel()
        Me.GridArtiConExistencia = New System.Windows.Forms.DataGridView()
        Me.ColRenglon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSobrePedido = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColArticulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnidadVta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPedida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExistencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDisponible = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEnTransito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColApartada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMovimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEmpresaExistencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ETA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_DiasETA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameActividades = New System.Windows.Forms.GroupBox()
        Me.chkfacturaUnica = New System.Windows.Forms.CheckBox()
        Me.chk_InterCia = New System.Windows.Forms.CheckBox()
        Me.btnRemisionar = New System.Windows.Forms.Button()
        Me.btnFacturar = New System.Windows.Forms.Button()
        Me.cmdRegresar = New System.Windows.Forms.Button()
        Me.FrameHeader = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblObservaciones = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lblVence = New System.Windows.Forms.Label()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.lblPedido = New System.Windows.Forms.Label()
        Me.lblRetenciones = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblDescuento = New System.Windows.Forms.Label()
        Me.lblImpuestos = New System.Windows.Forms.Label()
        Me.lblSubtotal = New System.Windows.Forms.Label()
        Me.lblArtRen = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label345 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblTC = New System.Windows.Forms.Label()
        Me.lblTipoVenta = New System.Windows.Forms.Label()
        Me.lblUsoCFDI = New System.Windows.Forms.Label()
        Me.lblMoneda = New System.Windows.Forms.Label()
        Me.lblFormaPago = New System.Windows.Forms.Label()
        Me.lblMetodoPago = New System.Windows.Forms.Label()
        Me.lblSucursal = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblVendedor = New System.Windows.Forms.Label()
        Me.lblConcepto = New System.Windows.Forms.Label()
        Me.lblOC = New System.Windows.Forms.Label()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.lblID_Cliente = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.ListaImagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.Reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Me.TabPedido.SuspendLayout()
        Me.tlpDetalle.SuspendLayout()
        CType(Me.GridArtiConExistencia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameActividades.SuspendLayout()
        Me.FrameHeader.SuspendLayout()
        Me.SSTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPedido
        '
        Me.TabPedido.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPedido.Controls.Add(Me.tlpDetalle)
        Me.TabPedido.Controls.Add(Me.FrameActividades)
        Me.TabPedido.Controls.Add(Me.FrameHeader)
        Me.TabPedido.Location = New System.Drawing.Point(4, 25)
        Me.TabPedido.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPedido.Name = "TabPedido"
        Me.TabPedido.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPedido.Size = New System.Drawing.Size(1339, 617)
        Me.TabPedido.TabIndex = 1
        Me.TabPedido.Text = "Pedido de Venta"
        '
        'tlpDetalle
        '
        Me.tlpDetalle.ColumnCount = 1
        Me.tlpDetalle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpDetalle.Controls.Add(Me.GridArtiConExistencia, 0, 0)
        Me.tlpDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpDetalle.Location = New System.Drawing.Point(4, 217)
        Me.tlpDetalle.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tlpDetalle.Name = "tlpDetalle"
        Me.tlpDetalle.RowCount = 1
        Me.tlpDetalle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpDetalle.Size = New System.Drawing.Size(1331, 350)
        Me.tlpDetalle.TabIndex = 388
        '
        'GridArtiConExistencia
        '
        Me.GridArtiConExistencia.AllowUserToAddRows = False
        Me.GridArtiConExistencia.AllowUserToDeleteRows = False
        Me.GridArtiConExistencia.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridArtiConExistencia.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GridArtiConExistencia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridArtiConExistencia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRenglon, Me.ColSobrePedido, Me.ColArticulo, Me.ColDescripcion, Me.ColUnidadVta, Me.ColPedida, Me.ColExistencia, Me.ColDisponible, Me.ColEnTransito, Me.ColApartada, Me.ColMovimiento, Me.ColEmpresaExistencia, Me.Col_ETA, Me.Col_DiasETA})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridArtiConExistencia.DefaultCellStyle = DataGridViewCellStyle2
        Me.GridArtiConExistencia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridArtiConExistencia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.GridArtiConExistencia.Location = New System.Drawing.Point(4, 4)
        Me.GridArtiConExistencia.Margin = New System.Windows.Forms.Padding(4)
        Me.GridArtiConExistencia.Name = "GridArtiConExistencia"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridArtiConExistencia.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GridArtiConExistencia.RowHeadersWidth = 51
        Me.GridArtiConExistencia.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridArtiConExistencia.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.GridArtiConExistencia.Size = New System.Drawing.Size(1323, 342)
        Me.GridArtiConExistencia.StandardTab = True
        Me.GridArtiConExistencia.TabIndex = 470
        '
        'ColRenglon
        '
        Me.ColRenglon.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRenglon.DataPropertyName = "Renglon"
        Me.ColRenglon.HeaderText = "Renglon"
        Me.ColRenglon.Name = "ColRenglon"
        Me.ColRenglon.ReadOnly = True
        Me.ColRenglon.Width = 90
        '
        'ColSobrePedido
        '
        Me.ColSobrePedido.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSobrePedido.DataPropertyName = "SobrePedido"
        Me.ColSobrePedido.HeaderText = "Sobre Pedido"
        Me.ColSobrePedido.MinimumWidth = 6
        Me.ColSobrePedido.Name = "ColSobrePedido"
        Me.ColSobrePedido.ReadOnly = True
        Me.ColSobrePedido.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSobrePedido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColSobrePedido.Width = 113
        '
        'ColArticulo
        '
        Me.ColArticulo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColArticulo.DataPropertyName = "Articulo"
        Me.ColArticulo.HeaderText = "Articulo"
        Me.ColArticulo.MinimumWidth = 6
        Me.ColArticulo.Name = "ColArticulo"
        Me.ColArticulo.ReadOnly = True
        Me.ColArticulo.Width = 84
        '
        'ColDescripcion
        '
        Me.ColDescripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDescripcion.DataPropertyName = "Descripcion"
        Me.ColDescripcion.HeaderText = "Descripcion"
        Me.ColDescripcion.MinimumWidth = 6
        Me.ColDescripcion.Name = "ColDescripcion"
        Me.ColDescripcion.ReadOnly = True
        Me.ColDescripcion.Width = 111
        '
        'ColUnidadVta
        '
        Me.ColUnidadVta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColUnidadVta.DataPropertyName = "UnidadVta"
        Me.ColUnidadVta.HeaderText = "UnidadVta"
        Me.ColUnidadVta.MinimumWidth = 6
        Me.ColUnidadVta.Name = "ColUnidadVta"
        Me.ColUnidadVta.ReadOnly = True
        Me.ColUnidadVta.Width = 103
        '
        'ColPedida
        '
        Me.ColPedida.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPedida.DataPropertyName = "Pedida"
        Me.ColPedida.HeaderText = "Cant. Pedida"
        Me.ColPedida.MinimumWidth = 6
        Me.ColPedida.Name = "ColPedida"
        Me.ColPedida.ReadOnly = True
        Me.ColPedida.Width = 109
        '
        'ColExistencia
        '
        Me.ColExistencia.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColExistencia.DataPropertyName = "Existencia"
        Me.ColExistencia.HeaderText = "Existencia"
        Me.ColExistencia.Name = "ColExistencia"
        Me.ColExistencia.ReadOnly = True
        '
        'ColDisponible
        '
        Me.ColDisponible.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDisponible.DataPropertyName = "Disponible"
        Me.ColDisponible.HeaderText = "Cant. Disponible"
        Me.ColDisponible.MinimumWidth = 6
        Me.ColDisponible.Name = "ColDisponible"
        Me.ColDisponible.ReadOnly = True
        Me.ColDisponible.Width = 128
        '
        'ColEnTransito
        '
        Me.ColEnTransito.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEnTransito.DataPropertyName = "EnTransito"
        Me.ColEnTransito.HeaderText = "Cant. EnTransito"
        Me.ColEnTransito.Name = "ColEnTransito"
        Me.ColEnTransito.ReadOnly = True
        Me.ColEnTransito.Width = 131
        '
        'ColApartada
        '
        Me.ColApartada.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColApartada.DataPropertyName = "Apartada"
        Me.ColApartada.HeaderText = "Cant. Apartada"
        Me.ColApartada.Name = "ColApartada"
        Me.ColApartada.ReadOnly = True
        Me.ColApartada.Width = 121
        '
        'ColMovimiento
        '
        Me.ColMovimiento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMovimiento.DataPropertyName = "Movimiento"
        Me.ColMovimiento.HeaderText = "Movimiento"
        Me.ColMovimiento.Name = "ColMovimiento"
        Me.ColMovimiento.Visible = False
        '
        'ColEmpresaExistencia
        '
        Me.ColEmpresaExistencia.DataPropertyName = "EmpresaExistencia"
        Me.ColEmpresaExistencia.HeaderText = "Empresa Existencia"
        Me.ColEmpresaExistencia.Name = "ColEmpresaExistencia"
        Me.ColEmpresaExistencia.Visible = False
        '
        'Col_ETA
        '
        Me.Col_ETA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_ETA.DataPropertyName = "ETA"
        Me.Col_ETA.HeaderText = "Fecha ETA"
        Me.Col_ETA.Name = "Col_ETA"
        Me.Col_ETA.Width = 99
        '
        'Col_DiasETA
        '
        Me.Col_DiasETA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_DiasETA.DataPropertyName = "DiasETA"
        Me.Col_DiasETA.HeaderText = "DiasETA"
        Me.Col_DiasETA.Name = "Col_DiasETA"
        Me.Col_DiasETA.Width = 92
        '
        'FrameActividades
        '
        Me.FrameActividades.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FrameActividades.Controls.Add(Me.chkfacturaUnica)
        Me.FrameActividades.Controls.Add(Me.chk_InterCia)
        Me.FrameActividades.Controls.Add(Me.btnRemisionar)
        Me.FrameActividades.Controls.Add(Me.btnFacturar)
        Me.FrameActividades.Controls.Add(Me.cmdRegresar)
        Me.FrameActividades.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameActividades.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameActividades.Location = New System.Drawing.Point(4, 567)
        Me.FrameActividades.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameActividades.Name = "FrameActividades"
        Me.FrameActividades.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameActividades.Size = New System.Drawing.Size(1331, 46)
        Me.FrameActividades.TabIndex = 387
        Me.FrameActividades.TabStop = False
        '
        'chkfacturaUnica
        '
        Me.chkfacturaUnica.BackColor = System.Drawing.Color.DarkBlue
        Me.chkfacturaUnica.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.chkfacturaUnica.ForeColor = System.Drawing.Color.White
        Me.chkfacturaUnica.Location = New System.Drawing.Point(0, 9)
        Me.chkfacturaUnica.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkfacturaUnica.Name = "chkfacturaUnica"
        Me.chkfacturaUnica.Size = New System.Drawing.Size(528, 34)
        Me.chkfacturaUnica.TabIndex = 585
        Me.chkfacturaUnica.Text = "Mantener Partidas en un solo Pedido - Factura    "
        Me.chkfacturaUnica.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkfacturaUnica.UseVisualStyleBackColor = False
        '
        'chk_InterCia
        '
        Me.chk_InterCia.AutoSize = True
        Me.chk_InterCia.Location = New System.Drawing.Point(808, 18)
        Me.chk_InterCia.Name = "chk_InterCia"
        Me.chk_InterCia.Size = New System.Drawing.Size(77, 21)
        Me.chk_InterCia.TabIndex = 569
        Me.chk_InterCia.Text = "InterCia"
        Me.chk_InterCia.UseVisualStyleBackColor = True
        Me.chk_InterCia.Visible = False
        '
        'btnRemisionar
        '
        Me.btnRemisionar.BackColor = System.Drawing.Color.LightCyan
        Me.btnRemisionar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnRemisionar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnRemisionar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemisionar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemisionar.Image = CType(resources.GetObject("btnRemisionar.Image"), System.Drawing.Image)
        Me.btnRemisionar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemisionar.Location = New System.Drawing.Point(963, 2)
        Me.btnRemisionar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRemisionar.Name = "btnRemisionar"
        Me.btnRemisionar.Size = New System.Drawing.Size(196, 45)
        Me.btnRemisionar.TabIndex = 568
        Me.btnRemisionar.Text = "Remisionar"
        Me.btnRemisionar.UseVisualStyleBackColor = False
        Me.btnRemisionar.Visible = False
        '
        'btnFacturar
        '
        Me.btnFacturar.BackColor = System.Drawing.Color.Honeydew
        Me.btnFacturar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnFacturar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnFacturar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFacturar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFacturar.Image = CType(resources.GetObject("btnFacturar.Image"), System.Drawing.Image)
        Me.btnFacturar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFacturar.Location = New System.Drawing.Point(988, 0)
        Me.btnFacturar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFacturar.Name = "btnFacturar"
        Me.btnFacturar.Size = New System.Drawing.Size(196, 45)
        Me.btnFacturar.TabIndex = 567
        Me.btnFacturar.Text = "Facturar"
        Me.btnFacturar.UseVisualStyleBackColor = False
        '
        'cmdRegresar
        '
        Me.cmdRegresar.BackColor = System.Drawing.Color.White
        Me.cmdRegresar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdRegresar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdRegresar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRegresar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRegresar.Image = CType(resources.GetObject("cmdRegresar.Image"), System.Drawing.Image)
        Me.cmdRegresar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdRegresar.Location = New System.Drawing.Point(1197, 6)
        Me.cmdRegresar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRegresar.Name = "cmdRegresar"
        Me.cmdRegresar.Size = New System.Drawing.Size(127, 37)
        Me.cmdRegresar.TabIndex = 386
        Me.cmdRegresar.Text = "Regresar"
        Me.cmdRegresar.UseVisualStyleBackColor = False
        '
        'FrameHeader
        '
        Me.FrameHeader.BackColor = System.Drawing.Color.White
        Me.FrameHeader.Controls.Add(Me.Panel1)
        Me.FrameHeader.Controls.Add(Me.lblObservaciones)
        Me.FrameHeader.Controls.Add(Me.Label44)
        Me.FrameHeader.Controls.Add(Me.Label43)
        Me.FrameHeader.Controls.Add(Me.lblVence)
        Me.FrameHeader.Controls.Add(Me.lblFecha)
        Me.FrameHeader.Controls.Add(Me.lblPedido)
        Me.FrameHeader.Controls.Add(Me.lblRetenciones)
        Me.FrameHeader.Controls.Add(Me.lblTotal)
        Me.FrameHeader.Controls.Add(Me.lblDescuento)
        Me.FrameHeader.Controls.Add(Me.lblImpuestos)
        Me.FrameHeader.Controls.Add(Me.lblSubtotal)
        Me.FrameHeader.Controls.Add(Me.lblArtRen)
        Me.FrameHeader.Controls.Add(Me.Label7)
        Me.FrameHeader.Controls.Add(Me.Label6)
        Me.FrameHeader.Controls.Add(Me.Label134)
        Me.FrameHeader.Controls.Add(Me.Label133)
        Me.FrameHeader.Controls.Add(Me.Label132)
        Me.FrameHeader.Controls.Add(Me.Label31)
        Me.FrameHeader.Controls.Add(Me.Label345)
        Me.FrameHeader.Controls.Add(Me.Label8)
        Me.FrameHeader.Controls.Add(Me.lblTC)
        Me.FrameHeader.Controls.Add(Me.lblTipoVenta)
        Me.FrameHeader.Controls.Add(Me.lblUsoCFDI)
        Me.FrameHeader.Controls.Add(Me.lblMoneda)
        Me.FrameHeader.Controls.Add(Me.lblFormaPago)
        Me.FrameHeader.Controls.Add(Me.lblMetodoPago)
        Me.FrameHeader.Controls.Add(Me.lblSucursal)
        Me.FrameHeader.Controls.Add(Me.Label16)
        Me.FrameHeader.Controls.Add(Me.Label15)
        Me.FrameHeader.Controls.Add(Me.Label37)
        Me.FrameHeader.Controls.Add(Me.Label14)
        Me.FrameHeader.Controls.Add(Me.Label30)
        Me.FrameHeader.Controls.Add(Me.lblVendedor)
        Me.FrameHeader.Controls.Add(Me.lblConcepto)
        Me.FrameHeader.Controls.Add(Me.lblOC)
        Me.FrameHeader.Controls.Add(Me.lblNombre)
        Me.FrameHeader.Controls.Add(Me.lblID_Cliente)
        Me.FrameHeader.Controls.Add(Me.Label39)
        Me.FrameHeader.Controls.Add(Me.Label1)
        Me.FrameHeader.Controls.Add(Me.Label2)
        Me.FrameHeader.Controls.Add(Me.Label41)
        Me.FrameHeader.Controls.Add(Me.Label3)
        Me.FrameHeader.Controls.Add(Me.Label4)
        Me.FrameHeader.Controls.Add(Me.Label5)
        Me.FrameHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameHeader.Location = New System.Drawing.Point(4, 4)
        Me.FrameHeader.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameHeader.Name = "FrameHeader"
        Me.FrameHeader.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameHeader.Size = New System.Drawing.Size(1331, 213)
        Me.FrameHeader.TabIndex = 0
        Me.FrameHeader.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.MidnightBlue
        Me.Panel1.Location = New System.Drawing.Point(-14, 187)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1348, 4)
        Me.Panel1.TabIndex = 593
        '
        'lblObservaciones
        '
        Me.lblObservaciones.BackColor = System.Drawing.Color.Transparent
        Me.lblObservaciones.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblObservaciones.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObservaciones.ForeColor = System.Drawing.Color.Black
        Me.lblObservaciones.Location = New System.Drawing.Point(123, 158)
        Me.lblObservaciones.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblObservaciones.Name = "lblObservaciones"
        Me.lblObservaciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblObservaciones.Size = New System.Drawing.Size(284, 16)
        Me.lblObservaciones.TabIndex = 592
        Me.lblObservaciones.Text = "Observaciones"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DarkGray
        Me.Label44.Location = New System.Drawing.Point(4, 158)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(108, 17)
        Me.Label44.TabIndex = 591
        Me.Label44.Text = "Observaciones"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DarkGray
        Me.Label43.Location = New System.Drawing.Point(1039, 6)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(55, 17)
        Me.Label43.TabIndex = 590
        Me.Label43.Text = "Pedido"
        '
        'lblVence
        '
        Me.lblVence.BackColor = System.Drawing.Color.Transparent
        Me.lblVence.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVence.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVence.ForeColor = System.Drawing.Color.Black
        Me.lblVence.Location = New System.Drawing.Point(794, 71)
        Me.lblVence.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVence.Name = "lblVence"
        Me.lblVence.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVence.Size = New System.Drawing.Size(116, 16)
        Me.lblVence.TabIndex = 589
        Me.lblVence.Text = "Vence"
        Me.lblVence.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFecha
        '
        Me.lblFecha.BackColor = System.Drawing.Color.Transparent
        Me.lblFecha.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFecha.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.ForeColor = System.Drawing.Color.Black
        Me.lblFecha.Location = New System.Drawing.Point(794, 47)
        Me.lblFecha.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFecha.Size = New System.Drawing.Size(116, 16)
        Me.lblFecha.TabIndex = 588
        Me.lblFecha.Text = "Fecha "
        Me.lblFecha.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPedido
        '
        Me.lblPedido.BackColor = System.Drawing.Color.Transparent
        Me.lblPedido.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPedido.Font = New System.Drawing.Font("Tahoma", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.lblPedido.ForeColor = System.Drawing.Color.Black
        Me.lblPedido.Location = New System.Drawing.Point(1096, 2)
        Me.lblPedido.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPedido.Name = "lblPedido"
        Me.lblPedido.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPedido.Size = New System.Drawing.Size(228, 23)
        Me.lblPedido.TabIndex = 587
        Me.lblPedido.Text = "Pedido"
        Me.lblPedido.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRetenciones
        '
        Me.lblRetenciones.BackColor = System.Drawing.Color.Transparent
        Me.lblRetenciones.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRetenciones.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetenciones.ForeColor = System.Drawing.Color.Black
        Me.lblRetenciones.Location = New System.Drawing.Point(1089, 112)
        Me.lblRetenciones.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRetenciones.Name = "lblRetenciones"
        Me.lblRetenciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRetenciones.Size = New System.Drawing.Size(116, 16)
        Me.lblRetenciones.TabIndex = 585
        Me.lblRetenciones.Text = "0"
        Me.lblRetenciones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblTotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Black
        Me.lblTotal.Location = New System.Drawing.Point(1089, 162)
        Me.lblTotal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotal.Size = New System.Drawing.Size(116, 16)
        Me.lblTotal.TabIndex = 584
        Me.lblTotal.Text = "0"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDescuento
        '
        Me.lblDescuento.BackColor = System.Drawing.Color.Transparent
        Me.lblDescuento.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDescuento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescuento.ForeColor = System.Drawing.Color.Black
        Me.lblDescuento.Location = New System.Drawing.Point(1089, 137)
        Me.lblDescuento.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDescuento.Name = "lblDescuento"
        Me.lblDescuento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDescuento.Size = New System.Drawing.Size(116, 16)
        Me.lblDescuento.TabIndex = 583
        Me.lblDescuento.Text = "0"
        Me.lblDescuento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblImpuestos
        '
        Me.lblImpuestos.BackColor = System.Drawing.Color.Transparent
        Me.lblImpuestos.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblImpuestos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImpuestos.ForeColor = System.Drawing.Color.Black
        Me.lblImpuestos.Location = New System.Drawing.Point(1089, 87)
        Me.lblImpuestos.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblImpuestos.Name = "lblImpuestos"
        Me.lblImpuestos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblImpuestos.Size = New System.Drawing.Size(116, 16)
        Me.lblImpuestos.TabIndex = 582
        Me.lblImpuestos.Text = "0"
        Me.lblImpuestos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSubtotal
        '
        Me.lblSubtotal.BackColor = System.Drawing.Color.Transparent
        Me.lblSubtotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSubtotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubtotal.ForeColor = System.Drawing.Color.Black
        Me.lblSubtotal.Location = New System.Drawing.Point(1089, 63)
        Me.lblSubtotal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSubtotal.Name = "lblSubtotal"
        Me.lblSubtotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSubtotal.Size = New System.Drawing.Size(116, 16)
        Me.lblSubtotal.TabIndex = 581
        Me.lblSubtotal.Text = "0"
        Me.lblSubtotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblArtRen
        '
        Me.lblArtRen.BackColor = System.Drawing.Color.Transparent
        Me.lblArtRen.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblArtRen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArtRen.ForeColor = System.Drawing.Color.Black
        Me.lblArtRen.Location = New System.Drawing.Point(1089, 41)
        Me.lblArtRen.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblArtRen.Name = "lblArtRen"
        Me.lblArtRen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblArtRen.Size = New System.Drawing.Size(116, 16)
        Me.lblArtRen.TabIndex = 580
        Me.lblArtRen.Text = "0"
        Me.lblArtRen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkGray
        Me.Label7.Location = New System.Drawing.Point(987, 112)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(92, 17)
        Me.Label7.TabIndex = 579
        Me.Label7.Text = "Retenciones"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkGray
        Me.Label6.Location = New System.Drawing.Point(723, 71)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(50, 17)
        Me.Label6.TabIndex = 578
        Me.Label6.Text = "Vence"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.BackColor = System.Drawing.Color.Transparent
        Me.Label134.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label134.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.ForeColor = System.Drawing.Color.DarkGray
        Me.Label134.Location = New System.Drawing.Point(987, 162)
        Me.Label134.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label134.Name = "Label134"
        Me.Label134.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label134.Size = New System.Drawing.Size(43, 17)
        Me.Label134.TabIndex = 577
        Me.Label134.Text = "Total"
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.BackColor = System.Drawing.Color.Transparent
        Me.Label133.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label133.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.ForeColor = System.Drawing.Color.DarkGray
        Me.Label133.Location = New System.Drawing.Point(987, 137)
        Me.Label133.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label133.Name = "Label133"
        Me.Label133.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label133.Size = New System.Drawing.Size(55, 17)
        Me.Label133.TabIndex = 575
        Me.Label133.Text = "Descto"
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.BackColor = System.Drawing.Color.Transparent
        Me.Label132.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label132.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.ForeColor = System.Drawing.Color.DarkGray
        Me.Label132.Location = New System.Drawing.Point(987, 87)
        Me.Label132.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label132.Name = "Label132"
        Me.Label132.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label132.Size = New System.Drawing.Size(83, 17)
        Me.Label132.TabIndex = 574
        Me.Label132.Text = "Impuestos"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DarkGray
        Me.Label31.Location = New System.Drawing.Point(987, 63)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(67, 17)
        Me.Label31.TabIndex = 573
        Me.Label31.Text = "Subtotal"
        '
        'Label345
        '
        Me.Label345.AutoSize = True
        Me.Label345.BackColor = System.Drawing.Color.Transparent
        Me.Label345.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label345.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label345.ForeColor = System.Drawing.Color.DarkGray
        Me.Label345.Location = New System.Drawing.Point(987, 41)
        Me.Label345.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label345.Name = "Label345"
        Me.Label345.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label345.Size = New System.Drawing.Size(69, 17)
        Me.Label345.TabIndex = 572
        Me.Label345.Text = "Art /Ren"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkGray
        Me.Label8.Location = New System.Drawing.Point(722, 47)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(52, 17)
        Me.Label8.TabIndex = 576
        Me.Label8.Text = "Fecha "
        '
        'lblTC
        '
        Me.lblTC.BackColor = System.Drawing.Color.Transparent
        Me.lblTC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblTC.ForeColor = System.Drawing.Color.Black
        Me.lblTC.Location = New System.Drawing.Point(794, 158)
        Me.lblTC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTC.Name = "lblTC"
        Me.lblTC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTC.Size = New System.Drawing.Size(81, 16)
        Me.lblTC.TabIndex = 571
        Me.lblTC.Text = "TC"
        Me.lblTC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTipoVenta
        '
        Me.lblTipoVenta.BackColor = System.Drawing.Color.Transparent
        Me.lblTipoVenta.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTipoVenta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoVenta.ForeColor = System.Drawing.Color.Black
        Me.lblTipoVenta.Location = New System.Drawing.Point(572, 62)
        Me.lblTipoVenta.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTipoVenta.Name = "lblTipoVenta"
        Me.lblTipoVenta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTipoVenta.Size = New System.Drawing.Size(158, 16)
        Me.lblTipoVenta.TabIndex = 570
        Me.lblTipoVenta.Text = "Tipo Venta"
        '
        'lblUsoCFDI
        '
        Me.lblUsoCFDI.BackColor = System.Drawing.Color.Transparent
        Me.lblUsoCFDI.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUsoCFDI.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblUsoCFDI.ForeColor = System.Drawing.Color.Black
        Me.lblUsoCFDI.Location = New System.Drawing.Point(572, 137)
        Me.lblUsoCFDI.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUsoCFDI.Name = "lblUsoCFDI"
        Me.lblUsoCFDI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUsoCFDI.Size = New System.Drawing.Size(196, 16)
        Me.lblUsoCFDI.TabIndex = 569
        Me.lblUsoCFDI.Text = "Uso CFDI "
        '
        'lblMoneda
        '
        Me.lblMoneda.BackColor = System.Drawing.Color.Transparent
        Me.lblMoneda.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMoneda.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblMoneda.ForeColor = System.Drawing.Color.Black
        Me.lblMoneda.Location = New System.Drawing.Point(572, 162)
        Me.lblMoneda.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMoneda.Name = "lblMoneda"
        Me.lblMoneda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMoneda.Size = New System.Drawing.Size(158, 16)
        Me.lblMoneda.TabIndex = 568
        Me.lblMoneda.Text = "Moneda "
        '
        'lblFormaPago
        '
        Me.lblFormaPago.BackColor = System.Drawing.Color.Transparent
        Me.lblFormaPago.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormaPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblFormaPago.ForeColor = System.Drawing.Color.Black
        Me.lblFormaPago.Location = New System.Drawing.Point(572, 87)
        Me.lblFormaPago.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFormaPago.Name = "lblFormaPago"
        Me.lblFormaPago.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormaPago.Size = New System.Drawing.Size(196, 16)
        Me.lblFormaPago.TabIndex = 566
        Me.lblFormaPago.Text = "Forma  Pago"
        '
        'lblMetodoPago
        '
        Me.lblMetodoPago.BackColor = System.Drawing.Color.Transparent
        Me.lblMetodoPago.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMetodoPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblMetodoPago.ForeColor = System.Drawing.Color.Black
        Me.lblMetodoPago.Location = New System.Drawing.Point(572, 112)
        Me.lblMetodoPago.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMetodoPago.Name = "lblMetodoPago"
        Me.lblMetodoPago.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMetodoPago.Size = New System.Drawing.Size(196, 16)
        Me.lblMetodoPago.TabIndex = 567
        Me.lblMetodoPago.Text = "Metodo Pago"
        '
        'lblSucursal
        '
        Me.lblSucursal.BackColor = System.Drawing.Color.Transparent
        Me.lblSucursal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSucursal.ForeColor = System.Drawing.Color.Black
        Me.lblSucursal.Location = New System.Drawing.Point(572, 38)
        Me.lblSucursal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSucursal.Name = "lblSucursal"
        Me.lblSucursal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSucursal.Size = New System.Drawing.Size(158, 16)
        Me.lblSucursal.TabIndex = 565
        Me.lblSucursal.Text = "Sucursal"
        Me.lblSucursal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DarkGray
        Me.Label16.Location = New System.Drawing.Point(465, 63)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(83, 17)
        Me.Label16.TabIndex = 564
        Me.Label16.Text = "Tipo Venta"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkGray
        Me.Label15.Location = New System.Drawing.Point(465, 41)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(66, 17)
        Me.Label15.TabIndex = 563
        Me.Label15.Text = "Sucursal"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label37.ForeColor = System.Drawing.Color.DarkGray
        Me.Label37.Location = New System.Drawing.Point(465, 137)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(77, 17)
        Me.Label37.TabIndex = 562
        Me.Label37.Text = "Uso CFDI "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label14.ForeColor = System.Drawing.Color.DarkGray
        Me.Label14.Location = New System.Drawing.Point(465, 162)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(67, 17)
        Me.Label14.TabIndex = 560
        Me.Label14.Text = "Moneda "
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DarkGray
        Me.Label30.Location = New System.Drawing.Point(732, 161)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(35, 17)
        Me.Label30.TabIndex = 561
        Me.Label30.Text = "TC  "
        '
        'lblVendedor
        '
        Me.lblVendedor.BackColor = System.Drawing.Color.Transparent
        Me.lblVendedor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVendedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendedor.ForeColor = System.Drawing.Color.Black
        Me.lblVendedor.Location = New System.Drawing.Point(123, 108)
        Me.lblVendedor.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVendedor.Name = "lblVendedor"
        Me.lblVendedor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVendedor.Size = New System.Drawing.Size(284, 16)
        Me.lblVendedor.TabIndex = 558
        Me.lblVendedor.Text = "Vendedor"
        '
        'lblConcepto
        '
        Me.lblConcepto.BackColor = System.Drawing.Color.Transparent
        Me.lblConcepto.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConcepto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConcepto.ForeColor = System.Drawing.Color.Black
        Me.lblConcepto.Location = New System.Drawing.Point(123, 83)
        Me.lblConcepto.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblConcepto.Name = "lblConcepto"
        Me.lblConcepto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConcepto.Size = New System.Drawing.Size(284, 16)
        Me.lblConcepto.TabIndex = 557
        Me.lblConcepto.Text = "Concepto"
        '
        'lblOC
        '
        Me.lblOC.BackColor = System.Drawing.Color.Transparent
        Me.lblOC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOC.ForeColor = System.Drawing.Color.Black
        Me.lblOC.Location = New System.Drawing.Point(123, 133)
        Me.lblOC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOC.Name = "lblOC"
        Me.lblOC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOC.Size = New System.Drawing.Size(284, 16)
        Me.lblOC.TabIndex = 559
        Me.lblOC.Text = "Orden Compra "
        '
        'lblNombre
        '
        Me.lblNombre.BackColor = System.Drawing.Color.Transparent
        Me.lblNombre.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNombre.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombre.ForeColor = System.Drawing.Color.Black
        Me.lblNombre.Location = New System.Drawing.Point(123, 58)
        Me.lblNombre.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNombre.Size = New System.Drawing.Size(284, 16)
        Me.lblNombre.TabIndex = 556
        Me.lblNombre.Text = "Nombre "
        '
        'lblID_Cliente
        '
        Me.lblID_Cliente.BackColor = System.Drawing.Color.Transparent
        Me.lblID_Cliente.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblID_Cliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID_Cliente.ForeColor = System.Drawing.Color.Black
        Me.lblID_Cliente.Location = New System.Drawing.Point(123, 34)
        Me.lblID_Cliente.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblID_Cliente.Name = "lblID_Cliente"
        Me.lblID_Cliente.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblID_Cliente.Size = New System.Drawing.Size(284, 16)
        Me.lblID_Cliente.TabIndex = 555
        Me.lblID_Cliente.Text = "Cliente "
        Me.lblID_Cliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DarkGray
        Me.Label39.Location = New System.Drawing.Point(4, 108)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(76, 17)
        Me.Label39.TabIndex = 553
        Me.Label39.Text = "Vendedor"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.DarkGray
        Me.Label1.Location = New System.Drawing.Point(465, 87)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(95, 17)
        Me.Label1.TabIndex = 548
        Me.Label1.Text = "Forma  Pago"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkGray
        Me.Label2.Location = New System.Drawing.Point(3, 83)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(75, 17)
        Me.Label2.TabIndex = 552
        Me.Label2.Text = "Concepto"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DarkGray
        Me.Label41.Location = New System.Drawing.Point(2, 133)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(114, 17)
        Me.Label41.TabIndex = 554
        Me.Label41.Text = "Orden Compra "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.DarkGray
        Me.Label3.Location = New System.Drawing.Point(465, 112)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(100, 17)
        Me.Label3.TabIndex = 551
        Me.Label3.Text = "Metodo Pago"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkGray
        Me.Label4.Location = New System.Drawing.Point(4, 58)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(68, 17)
        Me.Label4.TabIndex = 550
        Me.Label4.Text = "Nombre "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkGray
        Me.Label5.Location = New System.Drawing.Point(5, 34)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(59, 17)
        Me.Label5.TabIndex = 549
        Me.Label5.Text = "Cliente "
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabPedido)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(4)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1347, 646)
        Me.SSTab.TabIndex = 1
        '
        'ListaImagenes
        '
        Me.ListaImagenes.ImageStream = CType(resources.GetObject("ListaImagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ListaImagenes.TransparentColor = System.Drawing.Color.Transparent
        Me.ListaImagenes.Images.SetKeyName(0, "LlamadaSaliente.jpg")
        Me.ListaImagenes.Images.SetKeyName(1, "LlamadaEntrante.jpg")
        Me.ListaImagenes.Images.SetKeyName(2, "Telefono3.png")
        Me.ListaImagenes.Images.SetKeyName(3, "Mail.png")
        Me.ListaImagenes.Images.SetKeyName(4, "Personal.png")
        Me.ListaImagenes.Images.SetKeyName(5, "www.png")
        Me.ListaImagenes.Images.SetKeyName(6, "Windows.png")
        Me.ListaImagenes.Images.SetKeyName(7, "NOTE03.ICO")
        Me.ListaImagenes.Images.SetKeyName(8, "ReporteTrabajos.ico")
        Me.ListaImagenes.Images.SetKeyName(9, "16 (Bullets-3).ico")
        '
        'frmFacturarPedidoVtaTaldedex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1347, 646)
        Me.Controls.Add(Me.SSTab)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmFacturarPedidoVtaTaldedex"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TabPedido.ResumeLayout(False)
        Me.tlpDetalle.ResumeLayout(False)
        CType(Me.GridArtiConExistencia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameActividades.ResumeLayout(False)
        Me.FrameActividades.PerformLayout()
        Me.FrameHeader.ResumeLayout(False)
        Me.FrameHeader.PerformLayout()
        Me.SSTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabPedido As TabPage
    Friend WithEvents FrameHeader As GroupBox
    Friend WithEvents SSTab As TabControl
    Friend WithEvents ListaImagenes As ImageList
    Friend WithEvents FrameActividades As GroupBox
    Private WithEvents cmdRegresar As Button
    Friend WithEvents Reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument
    Public WithEvents lblVendedor As Label
    Public WithEvents lblConcepto As Label
    Public WithEvents lblOC As Label
    Public WithEvents lblNombre As Label
    Public WithEvents lblID_Cliente As Label
    Public WithEvents Label39 As Label
    Public WithEvents Label1 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Label41 As Label
    Public WithEvents Label3 As Label
    Public WithEvents Label4 As Label
    Public WithEvents Label5 As Label
    Public WithEvents Label16 As Label
    Public WithEvents Label15 As Label
    Public WithEvents Label37 As Label
    Public WithEvents Label14 As Label
    Public WithEvents Label30 As Label
    Public WithEvents lblTC As Label
    Public WithEvents lblTipoVenta As Label
    Public WithEvents lblUsoCFDI As Label
    Public WithEvents lblMoneda As Label
    Public WithEvents lblFormaPago As Label
    Public WithEvents lblMetodoPago As Label
    Public WithEvents lblSucursal As Label
    Public WithEvents lblObservaciones As Label
    Public WithEvents Label44 As Label
    Public WithEvents Label43 As Label
    Public WithEvents lblVence As Label
    Public WithEvents lblFecha As Label
    Public WithEvents lblPedido As Label
    Public WithEvents lblRetenciones As Label
    Public WithEvents lblTotal As Label
    Public WithEvents lblDescuento As Label
    Public WithEvents lblImpuestos As Label
    Public WithEvents lblSubtotal As Label
    Public WithEvents lblArtRen As Label
    Public WithEvents Label7 As Label
    Public WithEvents Label6 As Label
    Public WithEvents Label134 As Label
    Public WithEvents Label133 As Label
    Public WithEvents Label132 As Label
    Public WithEvents Label31 As Label
    Public WithEvents Label345 As Label
    Public WithEvents Label8 As Label
    Friend WithEvents GridArtiConExistencia As DataGridView
    Friend WithEvents tlpDetalle As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Public WithEvents btnFacturar As Button
    Public WithEvents btnRemisionar As Button
    Friend WithEvents chk_InterCia As CheckBox
    Friend WithEvents chkfacturaUnica As CheckBox
    Friend WithEvents ColRenglon As DataGridViewTextBoxColumn
    Friend WithEvents ColSobrePedido As DataGridViewCheckBoxColumn
    Friend WithEvents ColArticulo As DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents ColUnidadVta As DataGridViewTextBoxColumn
    Friend WithEvents ColPedida As DataGridViewTextBoxColumn
    Friend WithEvents ColExistencia As DataGridViewTextBoxColumn
    Friend WithEvents ColDisponible As DataGridViewTextBoxColumn
    Friend WithEvents ColEnTransito As DataGridViewTextBoxColumn
    Friend WithEvents ColApartada As DataGridViewTextBoxColumn
    Friend WithEvents ColMovimiento As DataGridViewTextBoxColumn
    Friend WithEvents ColEmpresaExistencia As DataGridViewTextBoxColumn
    Friend WithEvents Col_ETA As DataGridViewTextBoxColumn
    Friend WithEvents Col_DiasETA As DataGridViewTextBoxColumn
End Class
