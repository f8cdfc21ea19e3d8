<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFacturasReparto
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFacturasReparto))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabConsulta = New System.Windows.Forms.TabPage()
        Me.gpDown = New System.Windows.Forms.GroupBox()
        Me.btn_ImpDocFacAlm = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColSel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAlmacen = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColReparto = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColCliente = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMovimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_E_Fac_Alm = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Col_R_Fac_Alm = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Col_E_Alm_Fac = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Col_R_Alm_Fac = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColOrden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRepartidor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNomCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNomVendedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.gpRelDoc = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dpFecha = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chk_RptImp = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFactura = New System.Windows.Forms.TextBox()
        Me.txtOrden = New System.Windows.Forms.TextBox()
        Me.ChkFechas = New System.Windows.Forms.CheckBox()
        Me.cmdLiberar = New System.Windows.Forms.Button()
        Me.CboRepartidor = New System.Windows.Forms.ComboBox()
        Me.CboVendedor = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkSelect = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_PorEntregar = New System.Windows.Forms.CheckBox()
        Me.chk_EnTransito = New System.Windows.Forms.CheckBox()
        Me.chk_Entregado = New System.Windows.Forms.CheckBox()
        Me.gpTipoEntrega = New System.Windows.Forms.GroupBox()
        Me.chkTipoCliente = New System.Windows.Forms.CheckBox()
        Me.chkTipoReparto = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.gpFechas = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CboSucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BtnBuscarCliente = New System.Windows.Forms.Button()
        Me.txtNombreCliente = New System.Windows.Forms.TextBox()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.Reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Me.SSTab.SuspendLayout()
        Me.TabConsulta.SuspendLayout()
        Me.gpDown.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameConsultas.SuspendLayout()
        Me.gpRelDoc.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gpTipoEntrega.SuspendLayout()
        Me.gpFechas.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabConsulta)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(4)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1182, 633)
        Me.SSTab.TabIndex = 14
        '
        'TabConsulta
        '
        Me.TabConsulta.Controls.Add(Me.gpDown)
        Me.TabConsulta.Controls.Add(Me.Grid)
        Me.TabConsulta.Controls.Add(Me.FrameConsultas)
        Me.TabConsulta.Location = New System.Drawing.Point(4, 25)
        Me.TabConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.TabConsulta.Name = "TabConsulta"
        Me.TabConsulta.Padding = New System.Windows.Forms.Padding(4)
        Me.TabConsulta.Size = New System.Drawing.Size(1174, 604)
        Me.TabConsulta.TabIndex = 0
        Me.TabConsulta.Text = "Consulta de Informacion"
        Me.TabConsulta.UseVisualStyleBackColor = True
        '
        'gpDown
        '
        Me.gpDown.Controls.Add(Me.btn_ImpDocFacAlm)
        Me.gpDown.Controls.Add(Me.cmdRefrescar)
        Me.gpDown.Controls.Add(Me.CmdSalir)
        Me.gpDown.Controls.Add(Me.BtnExporta_a_Excel)
        Me.gpDown.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.gpDown.Location = New System.Drawing.Point(4, 504)
        Me.gpDown.Name = "gpDown"
        Me.gpDown.Size = New System.Drawing.Size(1166, 96)
        Me.gpDown.TabIndex = 603
        Me.gpDown.TabStop = False
        '
        'btn_ImpDocFacAlm
        '
        Me.btn_ImpDocFacAlm.BackColor = System.Drawing.Color.White
        Me.btn_ImpDocFacAlm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_ImpDocFacAlm.FlatAppearance.BorderSize = 0
        Me.btn_ImpDocFacAlm.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.btn_ImpDocFacAlm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.btn_ImpDocFacAlm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ImpDocFacAlm.Location = New System.Drawing.Point(656, 23)
        Me.btn_ImpDocFacAlm.Name = "btn_ImpDocFacAlm"
        Me.btn_ImpDocFacAlm.Size = New System.Drawing.Size(240, 56)
        Me.btn_ImpDocFacAlm.TabIndex = 602
        Me.btn_ImpDocFacAlm.Text = "Relacion Doctos         Facturacion -> Almacén  "
        Me.btn_ImpDocFacAlm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ImpDocFacAlm.UseVisualStyleBackColor = False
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
        Me.cmdRefrescar.Location = New System.Drawing.Point(524, 24)
        Me.cmdRefrescar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(114, 55)
        Me.cmdRefrescar.TabIndex = 9
        Me.cmdRefrescar.Text = "&Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRefrescar.UseVisualStyleBackColor = False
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
        Me.CmdSalir.Location = New System.Drawing.Point(1052, 23)
        Me.CmdSalir.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(114, 55)
        Me.CmdSalir.TabIndex = 458
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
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
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(924, 22)
        Me.BtnExporta_a_Excel.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(114, 55)
        Me.BtnExporta_a_Excel.TabIndex = 449
        Me.BtnExporta_a_Excel.Text = "&Exportar Excel"
        Me.BtnExporta_a_Excel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExporta_a_Excel.UseVisualStyleBackColor = False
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
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial Unicode MS", 12.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.NullValue = CType(False, Object)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Grid.ColumnHeadersHeight = 29
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSel, Me.ColTipo, Me.ColAlmacen, Me.ColReparto, Me.ColCliente, Me.ColSucursal, Me.ColFecha, Me.ColMovimiento, Me.ColSerie, Me.ColFolio, Me.Col_E_Fac_Alm, Me.Col_R_Fac_Alm, Me.Col_E_Alm_Fac, Me.Col_R_Alm_Fac, Me.ColOrden, Me.ColRepartidor, Me.ColId_Cliente, Me.ColNomCliente, Me.ColNomVendedor, Me.ColTotal})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.Grid.EnableHeadersVisualStyles = False
        Me.Grid.GridColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Grid.Location = New System.Drawing.Point(4, 181)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4)
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersVisible = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial Narrow", 10.8!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        Me.Grid.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Grid.Size = New System.Drawing.Size(1166, 316)
        Me.Grid.TabIndex = 3
        '
        'ColSel
        '
        Me.ColSel.HeaderText = ""
        Me.ColSel.Name = "ColSel"
        Me.ColSel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColTipo
        '
        Me.ColTipo.HeaderText = "Tipo"
        Me.ColTipo.Name = "ColTipo"
        Me.ColTipo.ReadOnly = True
        '
        'ColAlmacen
        '
        Me.ColAlmacen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial Unicode MS", 28.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.NullValue = CType(False, Object)
        Me.ColAlmacen.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColAlmacen.HeaderText = "Almacen"
        Me.ColAlmacen.Name = "ColAlmacen"
        Me.ColAlmacen.ReadOnly = True
        Me.ColAlmacen.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAlmacen.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColAlmacen.Width = 116
        '
        'ColReparto
        '
        Me.ColReparto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial Unicode MS", 28.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.NullValue = CType(False, Object)
        Me.ColReparto.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColReparto.HeaderText = "Reparto"
        Me.ColReparto.Name = "ColReparto"
        Me.ColReparto.ReadOnly = True
        Me.ColReparto.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColReparto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColReparto.Width = 110
        '
        'ColCliente
        '
        Me.ColCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial Unicode MS", 28.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.NullValue = CType(False, Object)
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCliente.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColCliente.HeaderText = "Cliente"
        Me.ColCliente.Name = "ColCliente"
        Me.ColCliente.ReadOnly = True
        Me.ColCliente.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCliente.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColSucursal
        '
        Me.ColSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSucursal.HeaderText = "Sucursal"
        Me.ColSucursal.Name = "ColSucursal"
        Me.ColSucursal.ReadOnly = True
        Me.ColSucursal.Width = 116
        '
        'ColFecha
        '
        Me.ColFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColFecha.Width = 94
        '
        'ColMovimiento
        '
        Me.ColMovimiento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMovimiento.HeaderText = "Movimiento"
        Me.ColMovimiento.Name = "ColMovimiento"
        Me.ColMovimiento.ReadOnly = True
        Me.ColMovimiento.Width = 141
        '
        'ColSerie
        '
        Me.ColSerie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSerie.HeaderText = "Serie"
        Me.ColSerie.Name = "ColSerie"
        Me.ColSerie.ReadOnly = True
        Me.ColSerie.Width = 85
        '
        'ColFolio
        '
        Me.ColFolio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFolio.HeaderText = "Folio"
        Me.ColFolio.Name = "ColFolio"
        Me.ColFolio.Width = 81
        '
        'Col_E_Fac_Alm
        '
        Me.Col_E_Fac_Alm.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_E_Fac_Alm.HeaderText = "E Fact->Alm"
        Me.Col_E_Fac_Alm.Name = "Col_E_Fac_Alm"
        Me.Col_E_Fac_Alm.ReadOnly = True
        Me.Col_E_Fac_Alm.Width = 127
        '
        'Col_R_Fac_Alm
        '
        Me.Col_R_Fac_Alm.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_R_Fac_Alm.HeaderText = "R Fact->Alm"
        Me.Col_R_Fac_Alm.Name = "Col_R_Fac_Alm"
        Me.Col_R_Fac_Alm.ReadOnly = True
        Me.Col_R_Fac_Alm.Width = 128
        '
        'Col_E_Alm_Fac
        '
        Me.Col_E_Alm_Fac.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_E_Alm_Fac.HeaderText = "E Alm->Fact"
        Me.Col_E_Alm_Fac.Name = "Col_E_Alm_Fac"
        Me.Col_E_Alm_Fac.ReadOnly = True
        Me.Col_E_Alm_Fac.Width = 127
        '
        'Col_R_Alm_Fac
        '
        Me.Col_R_Alm_Fac.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_R_Alm_Fac.HeaderText = "R Alm->Fact"
        Me.Col_R_Alm_Fac.Name = "Col_R_Alm_Fac"
        Me.Col_R_Alm_Fac.ReadOnly = True
        Me.Col_R_Alm_Fac.Width = 128
        '
        'ColOrden
        '
        Me.ColOrden.HeaderText = "Orden"
        Me.ColOrden.Name = "ColOrden"
        '
        'ColRepartidor
        '
        Me.ColRepartidor.HeaderText = "Repartidor"
        Me.ColRepartidor.Name = "ColRepartidor"
        '
        'ColId_Cliente
        '
        Me.ColId_Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Cliente.HeaderText = "Id_Cliente"
        Me.ColId_Cliente.Name = "ColId_Cliente"
        Me.ColId_Cliente.Width = 126
        '
        'ColNomCliente
        '
        Me.ColNomCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNomCliente.HeaderText = "Cliente"
        Me.ColNomCliente.Name = "ColNomCliente"
        '
        'ColNomVendedor
        '
        Me.ColNomVendedor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNomVendedor.HeaderText = "Vendedor"
        Me.ColNomVendedor.Name = "ColNomVendedor"
        Me.ColNomVendedor.Width = 125
        '
        'ColTotal
        '
        Me.ColTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTotal.HeaderText = "Total"
        Me.ColTotal.Name = "ColTotal"
        Me.ColTotal.Width = 83
        '
        'FrameConsultas
        '
        Me.FrameConsultas.Controls.Add(Me.gpRelDoc)
        Me.FrameConsultas.Controls.Add(Me.Label3)
        Me.FrameConsultas.Controls.Add(Me.chk_RptImp)
        Me.FrameConsultas.Controls.Add(Me.Label2)
        Me.FrameConsultas.Controls.Add(Me.txtFactura)
        Me.FrameConsultas.Controls.Add(Me.txtOrden)
        Me.FrameConsultas.Controls.Add(Me.ChkFechas)
        Me.FrameConsultas.Controls.Add(Me.cmdLiberar)
        Me.FrameConsultas.Controls.Add(Me.CboRepartidor)
        Me.FrameConsultas.Controls.Add(Me.CboVendedor)
        Me.FrameConsultas.Controls.Add(Me.Label1)
        Me.FrameConsultas.Controls.Add(Me.chkSelect)
        Me.FrameConsultas.Controls.Add(Me.GroupBox1)
        Me.FrameConsultas.Controls.Add(Me.gpTipoEntrega)
        Me.FrameConsultas.Controls.Add(Me.Label34)
        Me.FrameConsultas.Controls.Add(Me.gpFechas)
        Me.FrameConsultas.Controls.Add(Me.CboSucursalConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label47)
        Me.FrameConsultas.Controls.Add(Me.Label12)
        Me.FrameConsultas.Controls.Add(Me.BtnBuscarCliente)
        Me.FrameConsultas.Controls.Add(Me.txtNombreCliente)
        Me.FrameConsultas.Controls.Add(Me.txtCliente)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameConsultas.Location = New System.Drawing.Point(4, 4)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConsultas.Size = New System.Drawing.Size(1166, 177)
        Me.FrameConsultas.TabIndex = 2
        Me.FrameConsultas.TabStop = False
        '
        'gpRelDoc
        '
        Me.gpRelDoc.Controls.Add(Me.Label5)
        Me.gpRelDoc.Controls.Add(Me.dpFecha)
        Me.gpRelDoc.Enabled = False
        Me.gpRelDoc.Location = New System.Drawing.Point(740, 116)
        Me.gpRelDoc.Name = "gpRelDoc"
        Me.gpRelDoc.Size = New System.Drawing.Size(195, 50)
        Me.gpRelDoc.TabIndex = 604
        Me.gpRelDoc.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(5, 17)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(50, 17)
        Me.Label5.TabIndex = 452
        Me.Label5.Text = "Del Dia"
        '
        'dpFecha
        '
        Me.dpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFecha.Location = New System.Drawing.Point(59, 16)
        Me.dpFecha.Margin = New System.Windows.Forms.Padding(4)
        Me.dpFecha.Name = "dpFecha"
        Me.dpFecha.Size = New System.Drawing.Size(125, 22)
        Me.dpFecha.TabIndex = 450
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(274, 131)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 17)
        Me.Label3.TabIndex = 601
        Me.Label3.Text = "Orden"
        '
        'chk_RptImp
        '
        Me.chk_RptImp.AutoSize = True
        Me.chk_RptImp.Location = New System.Drawing.Point(737, 92)
        Me.chk_RptImp.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_RptImp.Name = "chk_RptImp"
        Me.chk_RptImp.Size = New System.Drawing.Size(310, 21)
        Me.chk_RptImp.TabIndex = 603
        Me.chk_RptImp.Text = "Relacion de Documentos para Control Fisico"
        Me.chk_RptImp.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(439, 132)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 17)
        Me.Label2.TabIndex = 600
        Me.Label2.Text = "Factura"
        '
        'txtFactura
        '
        Me.txtFactura.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFactura.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactura.Location = New System.Drawing.Point(388, 150)
        Me.txtFactura.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFactura.MaxLength = 25
        Me.txtFactura.Name = "txtFactura"
        Me.txtFactura.Size = New System.Drawing.Size(151, 24)
        Me.txtFactura.TabIndex = 599
        Me.txtFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOrden
        '
        Me.txtOrden.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtOrden.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrden.Location = New System.Drawing.Point(219, 150)
        Me.txtOrden.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOrden.MaxLength = 25
        Me.txtOrden.Name = "txtOrden"
        Me.txtOrden.Size = New System.Drawing.Size(158, 24)
        Me.txtOrden.TabIndex = 598
        Me.txtOrden.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChkFechas
        '
        Me.ChkFechas.AutoSize = True
        Me.ChkFechas.Location = New System.Drawing.Point(740, 9)
        Me.ChkFechas.Margin = New System.Windows.Forms.Padding(4)
        Me.ChkFechas.Name = "ChkFechas"
        Me.ChkFechas.Size = New System.Drawing.Size(300, 21)
        Me.ChkFechas.TabIndex = 570
        Me.ChkFechas.Text = "Ignorar Filtros y mostrar por Fecha Factura"
        Me.ChkFechas.UseVisualStyleBackColor = True
        '
        'cmdLiberar
        '
        Me.cmdLiberar.BackColor = System.Drawing.Color.White
        Me.cmdLiberar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdLiberar.FlatAppearance.BorderSize = 0
        Me.cmdLiberar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.cmdLiberar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.cmdLiberar.Image = CType(resources.GetObject("cmdLiberar.Image"), System.Drawing.Image)
        Me.cmdLiberar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdLiberar.Location = New System.Drawing.Point(997, 121)
        Me.cmdLiberar.Name = "cmdLiberar"
        Me.cmdLiberar.Size = New System.Drawing.Size(162, 46)
        Me.cmdLiberar.TabIndex = 590
        Me.cmdLiberar.Text = "Liberar        "
        Me.cmdLiberar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdLiberar.UseVisualStyleBackColor = False
        '
        'CboRepartidor
        '
        Me.CboRepartidor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboRepartidor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRepartidor.FormattingEnabled = True
        Me.CboRepartidor.Location = New System.Drawing.Point(77, 72)
        Me.CboRepartidor.Margin = New System.Windows.Forms.Padding(4)
        Me.CboRepartidor.MaxLength = 20
        Me.CboRepartidor.Name = "CboRepartidor"
        Me.CboRepartidor.Size = New System.Drawing.Size(337, 24)
        Me.CboRepartidor.TabIndex = 597
        '
        'CboVendedor
        '
        Me.CboVendedor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboVendedor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboVendedor.FormattingEnabled = True
        Me.CboVendedor.Location = New System.Drawing.Point(78, 103)
        Me.CboVendedor.Margin = New System.Windows.Forms.Padding(4)
        Me.CboVendedor.MaxLength = 20
        Me.CboVendedor.Name = "CboVendedor"
        Me.CboVendedor.Size = New System.Drawing.Size(337, 24)
        Me.CboVendedor.TabIndex = 596
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(-1, 106)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 17)
        Me.Label1.TabIndex = 595
        Me.Label1.Text = "Vendedor"
        '
        'chkSelect
        '
        Me.chkSelect.AutoSize = True
        Me.chkSelect.Location = New System.Drawing.Point(8, 153)
        Me.chkSelect.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSelect.Name = "chkSelect"
        Me.chkSelect.Size = New System.Drawing.Size(134, 21)
        Me.chkSelect.TabIndex = 591
        Me.chkSelect.Text = "Selecionar Todo"
        Me.chkSelect.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chk_PorEntregar)
        Me.GroupBox1.Controls.Add(Me.chk_EnTransito)
        Me.GroupBox1.Controls.Add(Me.chk_Entregado)
        Me.GroupBox1.Location = New System.Drawing.Point(565, 77)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(167, 95)
        Me.GroupBox1.TabIndex = 589
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ubicacion"
        '
        'chk_PorEntregar
        '
        Me.chk_PorEntregar.BackColor = System.Drawing.Color.SeaShell
        Me.chk_PorEntregar.Checked = True
        Me.chk_PorEntregar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_PorEntregar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_PorEntregar.ForeColor = System.Drawing.Color.Crimson
        Me.chk_PorEntregar.Location = New System.Drawing.Point(6, 20)
        Me.chk_PorEntregar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_PorEntregar.Name = "chk_PorEntregar"
        Me.chk_PorEntregar.Size = New System.Drawing.Size(144, 20)
        Me.chk_PorEntregar.TabIndex = 567
        Me.chk_PorEntregar.Text = "POR ENTREGAR"
        Me.chk_PorEntregar.UseVisualStyleBackColor = False
        '
        'chk_EnTransito
        '
        Me.chk_EnTransito.BackColor = System.Drawing.Color.LightYellow
        Me.chk_EnTransito.Checked = True
        Me.chk_EnTransito.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_EnTransito.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_EnTransito.ForeColor = System.Drawing.Color.Sienna
        Me.chk_EnTransito.Location = New System.Drawing.Point(6, 44)
        Me.chk_EnTransito.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_EnTransito.Name = "chk_EnTransito"
        Me.chk_EnTransito.Size = New System.Drawing.Size(144, 20)
        Me.chk_EnTransito.TabIndex = 568
        Me.chk_EnTransito.Text = "TRANSITO"
        Me.chk_EnTransito.UseVisualStyleBackColor = False
        '
        'chk_Entregado
        '
        Me.chk_Entregado.BackColor = System.Drawing.Color.Honeydew
        Me.chk_Entregado.Checked = True
        Me.chk_Entregado.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Entregado.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Entregado.ForeColor = System.Drawing.Color.DarkGreen
        Me.chk_Entregado.Location = New System.Drawing.Point(6, 70)
        Me.chk_Entregado.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_Entregado.Name = "chk_Entregado"
        Me.chk_Entregado.Size = New System.Drawing.Size(144, 20)
        Me.chk_Entregado.TabIndex = 569
        Me.chk_Entregado.Text = "ENTREGADA"
        Me.chk_Entregado.UseVisualStyleBackColor = False
        '
        'gpTipoEntrega
        '
        Me.gpTipoEntrega.Controls.Add(Me.chkTipoCliente)
        Me.gpTipoEntrega.Controls.Add(Me.chkTipoReparto)
        Me.gpTipoEntrega.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gpTipoEntrega.Location = New System.Drawing.Point(565, 6)
        Me.gpTipoEntrega.Name = "gpTipoEntrega"
        Me.gpTipoEntrega.Size = New System.Drawing.Size(167, 65)
        Me.gpTipoEntrega.TabIndex = 588
        Me.gpTipoEntrega.TabStop = False
        Me.gpTipoEntrega.Text = "Entrega a"
        '
        'chkTipoCliente
        '
        Me.chkTipoCliente.BackColor = System.Drawing.Color.SkyBlue
        Me.chkTipoCliente.Checked = True
        Me.chkTipoCliente.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTipoCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTipoCliente.ForeColor = System.Drawing.Color.LemonChiffon
        Me.chkTipoCliente.Location = New System.Drawing.Point(6, 20)
        Me.chkTipoCliente.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkTipoCliente.Name = "chkTipoCliente"
        Me.chkTipoCliente.Size = New System.Drawing.Size(144, 20)
        Me.chkTipoCliente.TabIndex = 586
        Me.chkTipoCliente.Text = "CLIENTE"
        Me.chkTipoCliente.UseVisualStyleBackColor = False
        '
        'chkTipoReparto
        '
        Me.chkTipoReparto.BackColor = System.Drawing.Color.DarkOrange
        Me.chkTipoReparto.Checked = True
        Me.chkTipoReparto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTipoReparto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTipoReparto.ForeColor = System.Drawing.Color.LemonChiffon
        Me.chkTipoReparto.Location = New System.Drawing.Point(6, 41)
        Me.chkTipoReparto.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkTipoReparto.Name = "chkTipoReparto"
        Me.chkTipoReparto.Size = New System.Drawing.Size(144, 20)
        Me.chkTipoReparto.TabIndex = 587
        Me.chkTipoReparto.Text = "REPARTO"
        Me.chkTipoReparto.UseVisualStyleBackColor = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(-1, 73)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(72, 17)
        Me.Label34.TabIndex = 585
        Me.Label34.Text = "Repartidor"
        '
        'gpFechas
        '
        Me.gpFechas.Controls.Add(Me.Label4)
        Me.gpFechas.Controls.Add(Me.DpFechaIni)
        Me.gpFechas.Controls.Add(Me.DpFechaFin)
        Me.gpFechas.Controls.Add(Me.Label14)
        Me.gpFechas.Enabled = False
        Me.gpFechas.Location = New System.Drawing.Point(740, 23)
        Me.gpFechas.Name = "gpFechas"
        Me.gpFechas.Size = New System.Drawing.Size(321, 57)
        Me.gpFechas.TabIndex = 571
        Me.gpFechas.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(3, 22)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(27, 17)
        Me.Label4.TabIndex = 452
        Me.Label4.Text = "Del"
        '
        'DpFechaIni
        '
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIni.Location = New System.Drawing.Point(31, 20)
        Me.DpFechaIni.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(125, 22)
        Me.DpFechaIni.TabIndex = 450
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(184, 21)
        Me.DpFechaFin.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(125, 22)
        Me.DpFechaFin.TabIndex = 451
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(160, 22)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(18, 17)
        Me.Label14.TabIndex = 453
        Me.Label14.Text = "Al"
        '
        'CboSucursalConsulta
        '
        Me.CboSucursalConsulta.BackColor = System.Drawing.Color.White
        Me.CboSucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursalConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSucursalConsulta.FormattingEnabled = True
        Me.CboSucursalConsulta.Items.AddRange(New Object() {"TODAS"})
        Me.CboSucursalConsulta.Location = New System.Drawing.Point(77, 6)
        Me.CboSucursalConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboSucursalConsulta.Name = "CboSucursalConsulta"
        Me.CboSucursalConsulta.Size = New System.Drawing.Size(248, 25)
        Me.CboSucursalConsulta.TabIndex = 553
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(1, 10)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(68, 17)
        Me.Label47.TabIndex = 554
        Me.Label47.Text = "Sucursal :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(0, 42)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 17)
        Me.Label12.TabIndex = 462
        Me.Label12.Text = "Cliente :"
        '
        'BtnBuscarCliente
        '
        Me.BtnBuscarCliente.Image = CType(resources.GetObject("BtnBuscarCliente.Image"), System.Drawing.Image)
        Me.BtnBuscarCliente.Location = New System.Drawing.Point(159, 37)
        Me.BtnBuscarCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBuscarCliente.Name = "BtnBuscarCliente"
        Me.BtnBuscarCliente.Size = New System.Drawing.Size(28, 28)
        Me.BtnBuscarCliente.TabIndex = 460
        Me.BtnBuscarCliente.UseVisualStyleBackColor = True
        '
        'txtNombreCliente
        '
        Me.txtNombreCliente.BackColor = System.Drawing.Color.White
        Me.txtNombreCliente.Enabled = False
        Me.txtNombreCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreCliente.Location = New System.Drawing.Point(192, 39)
        Me.txtNombreCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNombreCliente.Name = "txtNombreCliente"
        Me.txtNombreCliente.Size = New System.Drawing.Size(347, 24)
        Me.txtNombreCliente.TabIndex = 461
        '
        'txtCliente
        '
        Me.txtCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Location = New System.Drawing.Point(77, 39)
        Me.txtCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCliente.MaxLength = 6
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(79, 24)
        Me.txtCliente.TabIndex = 459
        Me.txtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmFacturasReparto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1182, 633)
        Me.Controls.Add(Me.SSTab)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmFacturasReparto"
        Me.SSTab.ResumeLayout(False)
        Me.TabConsulta.ResumeLayout(False)
        Me.gpDown.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.gpRelDoc.ResumeLayout(False)
        Me.gpRelDoc.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.gpTipoEntrega.ResumeLayout(False)
        Me.gpFechas.ResumeLayout(False)
        Me.gpFechas.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SSTab As TabControl
    Friend WithEvents TabConsulta As TabPage
    Friend WithEvents FrameConsultas As GroupBox
    Public WithEvents Label14 As Label
    Public WithEvents Label4 As Label
    Friend WithEvents DpFechaFin As DateTimePicker
    Friend WithEvents DpFechaIni As DateTimePicker
    Private WithEvents BtnExporta_a_Excel As Button
    Private WithEvents cmdRefrescar As Button
    Private WithEvents CmdSalir As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents BtnBuscarCliente As Button
    Friend WithEvents txtNombreCliente As TextBox
    Friend WithEvents txtCliente As TextBox
    Friend WithEvents CboSucursalConsulta As ComboBox
    Friend WithEvents Label47 As Label
    Friend WithEvents Reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument
    Friend WithEvents chk_Entregado As CheckBox
    Friend WithEvents chk_EnTransito As CheckBox
    Friend WithEvents chk_PorEntregar As CheckBox
    Friend WithEvents ColPorEntregar As DataGridViewCheckBoxColumn
    Friend WithEvents ColEnTransito As DataGridViewCheckBoxColumn
    Friend WithEvents ColEntregado As DataGridViewCheckBoxColumn
    Friend WithEvents gpFechas As GroupBox
    Friend WithEvents ChkFechas As CheckBox
    Friend WithEvents Grid As DataGridView
    Friend WithEvents Label34 As Label
    Friend WithEvents gpTipoEntrega As GroupBox
    Friend WithEvents chkTipoCliente As CheckBox
    Friend WithEvents chkTipoReparto As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cmdLiberar As Button
    Friend WithEvents chkSelect As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CboRepartidor As ComboBox
    Friend WithEvents CboVendedor As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtFactura As TextBox
    Friend WithEvents txtOrden As TextBox
    Friend WithEvents ColSel As DataGridViewCheckBoxColumn
    Friend WithEvents ColTipo As DataGridViewTextBoxColumn
    Friend WithEvents ColAlmacen As DataGridViewCheckBoxColumn
    Friend WithEvents ColReparto As DataGridViewCheckBoxColumn
    Friend WithEvents ColCliente As DataGridViewCheckBoxColumn
    Friend WithEvents ColSucursal As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
    Friend WithEvents ColMovimiento As DataGridViewTextBoxColumn
    Friend WithEvents ColSerie As DataGridViewTextBoxColumn
    Friend WithEvents ColFolio As DataGridViewTextBoxColumn
    Friend WithEvents Col_E_Fac_Alm As DataGridViewCheckBoxColumn
    Friend WithEvents Col_R_Fac_Alm As DataGridViewCheckBoxColumn
    Friend WithEvents Col_E_Alm_Fac As DataGridViewCheckBoxColumn
    Friend WithEvents Col_R_Alm_Fac As DataGridViewCheckBoxColumn
    Friend WithEvents ColOrden As DataGridViewTextBoxColumn
    Friend WithEvents ColRepartidor As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Cliente As DataGridViewTextBoxColumn
    Friend WithEvents ColNomCliente As DataGridViewTextBoxColumn
    Friend WithEvents ColNomVendedor As DataGridViewTextBoxColumn
    Friend WithEvents ColTotal As DataGridViewTextBoxColumn
    Friend WithEvents btn_ImpDocFacAlm As Button
    Friend WithEvents gpDown As GroupBox
    Friend WithEvents chk_RptImp As CheckBox
    Friend WithEvents gpRelDoc As GroupBox
    Public WithEvents Label5 As Label
    Friend WithEvents dpFecha As DateTimePicker
End Class
