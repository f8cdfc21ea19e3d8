<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuditoriaInterCia
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.CboSucursal = New System.Windows.Forms.ComboBox()
        Me.lblSuc = New System.Windows.Forms.Label()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.Tabs = New System.Windows.Forms.TabControl()
        Me.tabP1 = New System.Windows.Forms.TabPage()
        Me.GridP1 = New System.Windows.Forms.DataGridView()
        Me.pnlF1 = New System.Windows.Forms.Panel()
        Me.lblTotP1 = New System.Windows.Forms.Label()
        Me.BtnExpP1 = New System.Windows.Forms.Button()
        Me.BtnBuscarP1 = New System.Windows.Forms.Button()
        Me.chkEnproceso = New System.Windows.Forms.CheckBox()
        Me.chkCaptura = New System.Windows.Forms.CheckBox()
        Me.chkBackorder = New System.Windows.Forms.CheckBox()
        Me.chkColocado = New System.Windows.Forms.CheckBox()
        Me.CboTipoP1 = New System.Windows.Forms.ComboBox()
        Me.lblTipoP1 = New System.Windows.Forms.Label()
        Me.NudDiasP1 = New System.Windows.Forms.NumericUpDown()
        Me.lblDiasP1 = New System.Windows.Forms.Label()
        Me.tabP2 = New System.Windows.Forms.TabPage()
        Me.GridP2 = New System.Windows.Forms.DataGridView()
        Me.pnlF2 = New System.Windows.Forms.Panel()
        Me.lblTotP2 = New System.Windows.Forms.Label()
        Me.BtnExpP2 = New System.Windows.Forms.Button()
        Me.BtnBuscarP2 = New System.Windows.Forms.Button()
        Me.lblNotaP2 = New System.Windows.Forms.Label()
        Me.tabP3 = New System.Windows.Forms.TabPage()
        Me.GridP3 = New System.Windows.Forms.DataGridView()
        Me.pnlF3 = New System.Windows.Forms.Panel()
        Me.lblTotP3 = New System.Windows.Forms.Label()
        Me.BtnExpP3 = New System.Windows.Forms.Button()
        Me.BtnBuscarP3 = New System.Windows.Forms.Button()
        Me.NudMesesP3 = New System.Windows.Forms.NumericUpDown()
        Me.lblMesesP3 = New System.Windows.Forms.Label()
        Me.rbPagos = New System.Windows.Forms.RadioButton()
        Me.rbFacturas = New System.Windows.Forms.RadioButton()
        Me.pnlTop.SuspendLayout()
        Me.Tabs.SuspendLayout()
        Me.tabP1.SuspendLayout()
        CType(Me.GridP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlF1.SuspendLayout()
        CType(Me.NudDiasP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabP2.SuspendLayout()
        CType(Me.GridP2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlF2.SuspendLayout()
        Me.tabP3.SuspendLayout()
        CType(Me.GridP3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlF3.SuspendLayout()
        CType(Me.NudMesesP3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.BtnCerrar)
        Me.pnlTop.Controls.Add(Me.lblInfo)
        Me.pnlTop.Controls.Add(Me.CboSucursal)
        Me.pnlTop.Controls.Add(Me.lblSuc)
        Me.pnlTop.Controls.Add(Me.lblTitulo)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1104, 56)
        Me.pnlTop.TabIndex = 0
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.ForeColor = System.Drawing.Color.Gainsboro
        Me.lblInfo.Location = New System.Drawing.Point(12, 33)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(0, 13)
        Me.lblInfo.TabIndex = 3
        '
        'CboSucursal
        '
        Me.CboSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursal.FormattingEnabled = True
        Me.CboSucursal.Location = New System.Drawing.Point(700, 17)
        Me.CboSucursal.Name = "CboSucursal"
        Me.CboSucursal.Size = New System.Drawing.Size(190, 21)
        Me.CboSucursal.TabIndex = 2
        '
        'lblSuc
        '
        Me.lblSuc.AutoSize = True
        Me.lblSuc.ForeColor = System.Drawing.Color.White
        Me.lblSuc.Location = New System.Drawing.Point(636, 21)
        Me.lblSuc.Name = "lblSuc"
        Me.lblSuc.Size = New System.Drawing.Size(58, 13)
        Me.lblSuc.TabIndex = 1
        Me.lblSuc.Text = "Sucursal:"
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.White
        Me.lblTitulo.Location = New System.Drawing.Point(8, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(305, 21)
        Me.lblTitulo.TabIndex = 0
        Me.lblTitulo.Text = "Auditoría / Análisis InterCia"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.BackColor = System.Drawing.Color.Gainsboro
        Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrar.Location = New System.Drawing.Point(1004, 15)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(88, 28)
        Me.BtnCerrar.TabIndex = 4
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'Tabs
        '
        Me.Tabs.Controls.Add(Me.tabP1)
        Me.Tabs.Controls.Add(Me.tabP2)
        Me.Tabs.Controls.Add(Me.tabP3)
        Me.Tabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabs.Location = New System.Drawing.Point(0, 56)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedIndex = 0
        Me.Tabs.Size = New System.Drawing.Size(1104, 569)
        Me.Tabs.TabIndex = 1
        '
        'tabP1
        '
        Me.tabP1.Controls.Add(Me.GridP1)
        Me.tabP1.Controls.Add(Me.pnlF1)
        Me.tabP1.Location = New System.Drawing.Point(4, 22)
        Me.tabP1.Name = "tabP1"
        Me.tabP1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabP1.Size = New System.Drawing.Size(1096, 543)
        Me.tabP1.TabIndex = 0
        Me.tabP1.Text = "1. Pedidos Atorados"
        Me.tabP1.UseVisualStyleBackColor = True
        '
        'GridP1
        '
        Me.GridP1.AllowUserToAddRows = False
        Me.GridP1.AllowUserToDeleteRows = False
        Me.GridP1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridP1.Location = New System.Drawing.Point(3, 47)
        Me.GridP1.Name = "GridP1"
        Me.GridP1.ReadOnly = True
        Me.GridP1.RowHeadersVisible = False
        Me.GridP1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridP1.Size = New System.Drawing.Size(1090, 493)
        Me.GridP1.TabIndex = 1
        '
        'pnlF1
        '
        Me.pnlF1.Controls.Add(Me.lblTotP1)
        Me.pnlF1.Controls.Add(Me.BtnExpP1)
        Me.pnlF1.Controls.Add(Me.BtnBuscarP1)
        Me.pnlF1.Controls.Add(Me.chkEnproceso)
        Me.pnlF1.Controls.Add(Me.chkCaptura)
        Me.pnlF1.Controls.Add(Me.chkBackorder)
        Me.pnlF1.Controls.Add(Me.chkColocado)
        Me.pnlF1.Controls.Add(Me.CboTipoP1)
        Me.pnlF1.Controls.Add(Me.lblTipoP1)
        Me.pnlF1.Controls.Add(Me.NudDiasP1)
        Me.pnlF1.Controls.Add(Me.lblDiasP1)
        Me.pnlF1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlF1.Location = New System.Drawing.Point(3, 3)
        Me.pnlF1.Name = "pnlF1"
        Me.pnlF1.Size = New System.Drawing.Size(1090, 44)
        Me.pnlF1.TabIndex = 0
        '
        'lblTotP1
        '
        Me.lblTotP1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotP1.AutoSize = True
        Me.lblTotP1.Location = New System.Drawing.Point(910, 16)
        Me.lblTotP1.Name = "lblTotP1"
        Me.lblTotP1.Size = New System.Drawing.Size(0, 13)
        Me.lblTotP1.TabIndex = 8
        '
        'BtnExpP1
        '
        Me.BtnExpP1.Location = New System.Drawing.Point(745, 11)
        Me.BtnExpP1.Name = "BtnExpP1"
        Me.BtnExpP1.Size = New System.Drawing.Size(110, 23)
        Me.BtnExpP1.TabIndex = 7
        Me.BtnExpP1.Text = "Exportar a Excel"
        Me.BtnExpP1.UseVisualStyleBackColor = True
        '
        'BtnBuscarP1
        '
        Me.BtnBuscarP1.Location = New System.Drawing.Point(645, 11)
        Me.BtnBuscarP1.Name = "BtnBuscarP1"
        Me.BtnBuscarP1.Size = New System.Drawing.Size(90, 23)
        Me.BtnBuscarP1.TabIndex = 6
        Me.BtnBuscarP1.Text = "Buscar"
        Me.BtnBuscarP1.UseVisualStyleBackColor = True
        '
        'chkEnproceso
        '
        Me.chkEnproceso.AutoSize = True
        Me.chkEnproceso.Location = New System.Drawing.Point(545, 15)
        Me.chkEnproceso.Name = "chkEnproceso"
        Me.chkEnproceso.Size = New System.Drawing.Size(85, 17)
        Me.chkEnproceso.TabIndex = 5
        Me.chkEnproceso.Text = "ENPROCESO"
        Me.chkEnproceso.UseVisualStyleBackColor = True
        '
        'chkCaptura
        '
        Me.chkCaptura.AutoSize = True
        Me.chkCaptura.Location = New System.Drawing.Point(470, 15)
        Me.chkCaptura.Name = "chkCaptura"
        Me.chkCaptura.Size = New System.Drawing.Size(69, 17)
        Me.chkCaptura.TabIndex = 4
        Me.chkCaptura.Text = "CAPTURA"
        Me.chkCaptura.UseVisualStyleBackColor = True
        '
        'chkBackorder
        '
        Me.chkBackorder.AutoSize = True
        Me.chkBackorder.Checked = True
        Me.chkBackorder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBackorder.Location = New System.Drawing.Point(385, 15)
        Me.chkBackorder.Name = "chkBackorder"
        Me.chkBackorder.Size = New System.Drawing.Size(84, 17)
        Me.chkBackorder.TabIndex = 3
        Me.chkBackorder.Text = "BACKORDER"
        Me.chkBackorder.UseVisualStyleBackColor = True
        '
        'chkColocado
        '
        Me.chkColocado.AutoSize = True
        Me.chkColocado.Checked = True
        Me.chkColocado.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkColocado.Location = New System.Drawing.Point(300, 15)
        Me.chkColocado.Name = "chkColocado"
        Me.chkColocado.Size = New System.Drawing.Size(79, 17)
        Me.chkColocado.TabIndex = 2
        Me.chkColocado.Text = "COLOCADO"
        Me.chkColocado.UseVisualStyleBackColor = True
        '
        'CboTipoP1
        '
        Me.CboTipoP1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoP1.FormattingEnabled = True
        Me.CboTipoP1.Location = New System.Drawing.Point(162, 13)
        Me.CboTipoP1.Name = "CboTipoP1"
        Me.CboTipoP1.Size = New System.Drawing.Size(125, 21)
        Me.CboTipoP1.TabIndex = 10
        '
        'lblTipoP1
        '
        Me.lblTipoP1.AutoSize = True
        Me.lblTipoP1.Location = New System.Drawing.Point(126, 16)
        Me.lblTipoP1.Name = "lblTipoP1"
        Me.lblTipoP1.Size = New System.Drawing.Size(34, 13)
        Me.lblTipoP1.TabIndex = 9
        Me.lblTipoP1.Text = "Tipo:"
        '
        'NudDiasP1
        '
        Me.NudDiasP1.Location = New System.Drawing.Point(72, 13)
        Me.NudDiasP1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NudDiasP1.Name = "NudDiasP1"
        Me.NudDiasP1.Size = New System.Drawing.Size(56, 20)
        Me.NudDiasP1.TabIndex = 1
        Me.NudDiasP1.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'lblDiasP1
        '
        Me.lblDiasP1.AutoSize = True
        Me.lblDiasP1.Location = New System.Drawing.Point(8, 16)
        Me.lblDiasP1.Name = "lblDiasP1"
        Me.lblDiasP1.Size = New System.Drawing.Size(60, 13)
        Me.lblDiasP1.TabIndex = 0
        Me.lblDiasP1.Text = "Dias min:"
        '
        'tabP2
        '
        Me.tabP2.Controls.Add(Me.GridP2)
        Me.tabP2.Controls.Add(Me.pnlF2)
        Me.tabP2.Location = New System.Drawing.Point(4, 22)
        Me.tabP2.Name = "tabP2"
        Me.tabP2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabP2.Size = New System.Drawing.Size(1096, 543)
        Me.tabP2.TabIndex = 1
        Me.tabP2.Text = "2. Descuadre Cancelación InterCia"
        Me.tabP2.UseVisualStyleBackColor = True
        '
        'GridP2
        '
        Me.GridP2.AllowUserToAddRows = False
        Me.GridP2.AllowUserToDeleteRows = False
        Me.GridP2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridP2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridP2.Location = New System.Drawing.Point(3, 47)
        Me.GridP2.Name = "GridP2"
        Me.GridP2.ReadOnly = True
        Me.GridP2.RowHeadersVisible = False
        Me.GridP2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridP2.Size = New System.Drawing.Size(1090, 493)
        Me.GridP2.TabIndex = 1
        '
        'pnlF2
        '
        Me.pnlF2.Controls.Add(Me.lblTotP2)
        Me.pnlF2.Controls.Add(Me.BtnExpP2)
        Me.pnlF2.Controls.Add(Me.BtnBuscarP2)
        Me.pnlF2.Controls.Add(Me.lblNotaP2)
        Me.pnlF2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlF2.Location = New System.Drawing.Point(3, 3)
        Me.pnlF2.Name = "pnlF2"
        Me.pnlF2.Size = New System.Drawing.Size(1090, 44)
        Me.pnlF2.TabIndex = 0
        '
        'lblTotP2
        '
        Me.lblTotP2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotP2.AutoSize = True
        Me.lblTotP2.Location = New System.Drawing.Point(910, 16)
        Me.lblTotP2.Name = "lblTotP2"
        Me.lblTotP2.Size = New System.Drawing.Size(0, 13)
        Me.lblTotP2.TabIndex = 3
        '
        'BtnExpP2
        '
        Me.BtnExpP2.Location = New System.Drawing.Point(560, 11)
        Me.BtnExpP2.Name = "BtnExpP2"
        Me.BtnExpP2.Size = New System.Drawing.Size(110, 23)
        Me.BtnExpP2.TabIndex = 2
        Me.BtnExpP2.Text = "Exportar a Excel"
        Me.BtnExpP2.UseVisualStyleBackColor = True
        '
        'BtnBuscarP2
        '
        Me.BtnBuscarP2.Location = New System.Drawing.Point(460, 11)
        Me.BtnBuscarP2.Name = "BtnBuscarP2"
        Me.BtnBuscarP2.Size = New System.Drawing.Size(90, 23)
        Me.BtnBuscarP2.TabIndex = 1
        Me.BtnBuscarP2.Text = "Buscar"
        Me.BtnBuscarP2.UseVisualStyleBackColor = True
        '
        'lblNotaP2
        '
        Me.lblNotaP2.AutoSize = True
        Me.lblNotaP2.Location = New System.Drawing.Point(8, 16)
        Me.lblNotaP2.Name = "lblNotaP2"
        Me.lblNotaP2.Size = New System.Drawing.Size(420, 13)
        Me.lblNotaP2.TabIndex = 0
        Me.lblNotaP2.Text = "Pares InterCia (Eagle/Zalberix) donde un lado se canceló y el otro no (sistema o SA" & _
            "T)."
        '
        'tabP3
        '
        Me.tabP3.Controls.Add(Me.GridP3)
        Me.tabP3.Controls.Add(Me.pnlF3)
        Me.tabP3.Location = New System.Drawing.Point(4, 22)
        Me.tabP3.Name = "tabP3"
        Me.tabP3.Padding = New System.Windows.Forms.Padding(3)
        Me.tabP3.Size = New System.Drawing.Size(1096, 543)
        Me.tabP3.TabIndex = 2
        Me.tabP3.Text = "3. Aplicado sin Timbrar"
        Me.tabP3.UseVisualStyleBackColor = True
        '
        'GridP3
        '
        Me.GridP3.AllowUserToAddRows = False
        Me.GridP3.AllowUserToDeleteRows = False
        Me.GridP3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridP3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridP3.Location = New System.Drawing.Point(3, 47)
        Me.GridP3.Name = "GridP3"
        Me.GridP3.ReadOnly = True
        Me.GridP3.RowHeadersVisible = False
        Me.GridP3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridP3.Size = New System.Drawing.Size(1090, 493)
        Me.GridP3.TabIndex = 1
        '
        'pnlF3
        '
        Me.pnlF3.Controls.Add(Me.lblTotP3)
        Me.pnlF3.Controls.Add(Me.BtnExpP3)
        Me.pnlF3.Controls.Add(Me.BtnBuscarP3)
        Me.pnlF3.Controls.Add(Me.NudMesesP3)
        Me.pnlF3.Controls.Add(Me.lblMesesP3)
        Me.pnlF3.Controls.Add(Me.rbPagos)
        Me.pnlF3.Controls.Add(Me.rbFacturas)
        Me.pnlF3.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlF3.Location = New System.Drawing.Point(3, 3)
        Me.pnlF3.Name = "pnlF3"
        Me.pnlF3.Size = New System.Drawing.Size(1090, 44)
        Me.pnlF3.TabIndex = 0
        '
        'lblTotP3
        '
        Me.lblTotP3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotP3.AutoSize = True
        Me.lblTotP3.Location = New System.Drawing.Point(910, 16)
        Me.lblTotP3.Name = "lblTotP3"
        Me.lblTotP3.Size = New System.Drawing.Size(0, 13)
        Me.lblTotP3.TabIndex = 6
        '
        'BtnExpP3
        '
        Me.BtnExpP3.Location = New System.Drawing.Point(560, 11)
        Me.BtnExpP3.Name = "BtnExpP3"
        Me.BtnExpP3.Size = New System.Drawing.Size(110, 23)
        Me.BtnExpP3.TabIndex = 5
        Me.BtnExpP3.Text = "Exportar a Excel"
        Me.BtnExpP3.UseVisualStyleBackColor = True
        '
        'BtnBuscarP3
        '
        Me.BtnBuscarP3.Location = New System.Drawing.Point(460, 11)
        Me.BtnBuscarP3.Name = "BtnBuscarP3"
        Me.BtnBuscarP3.Size = New System.Drawing.Size(90, 23)
        Me.BtnBuscarP3.TabIndex = 4
        Me.BtnBuscarP3.Text = "Buscar"
        Me.BtnBuscarP3.UseVisualStyleBackColor = True
        '
        'NudMesesP3
        '
        Me.NudMesesP3.Location = New System.Drawing.Point(395, 13)
        Me.NudMesesP3.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.NudMesesP3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudMesesP3.Name = "NudMesesP3"
        Me.NudMesesP3.Size = New System.Drawing.Size(50, 20)
        Me.NudMesesP3.TabIndex = 3
        Me.NudMesesP3.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'lblMesesP3
        '
        Me.lblMesesP3.AutoSize = True
        Me.lblMesesP3.Location = New System.Drawing.Point(300, 16)
        Me.lblMesesP3.Name = "lblMesesP3"
        Me.lblMesesP3.Size = New System.Drawing.Size(92, 13)
        Me.lblMesesP3.TabIndex = 2
        Me.lblMesesP3.Text = "Últimos N meses:"
        '
        'rbPagos
        '
        Me.rbPagos.AutoSize = True
        Me.rbPagos.Location = New System.Drawing.Point(150, 14)
        Me.rbPagos.Name = "rbPagos"
        Me.rbPagos.Size = New System.Drawing.Size(130, 17)
        Me.rbPagos.TabIndex = 1
        Me.rbPagos.Text = "Pagos PPD sin REP"
        Me.rbPagos.UseVisualStyleBackColor = True
        '
        'rbFacturas
        '
        Me.rbFacturas.AutoSize = True
        Me.rbFacturas.Checked = True
        Me.rbFacturas.Location = New System.Drawing.Point(8, 14)
        Me.rbFacturas.Name = "rbFacturas"
        Me.rbFacturas.Size = New System.Drawing.Size(135, 17)
        Me.rbFacturas.TabIndex = 0
        Me.rbFacturas.TabStop = True
        Me.rbFacturas.Text = "Facturas sin timbrar"
        Me.rbFacturas.UseVisualStyleBackColor = True
        '
        'frmAuditoriaInterCia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1104, 625)
        Me.Controls.Add(Me.Tabs)
        Me.Controls.Add(Me.pnlTop)
        Me.MinimumSize = New System.Drawing.Size(900, 500)
        Me.Name = "frmAuditoriaInterCia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Auditoría / Análisis InterCia"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.Tabs.ResumeLayout(False)
        Me.tabP1.ResumeLayout(False)
        CType(Me.GridP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlF1.ResumeLayout(False)
        Me.pnlF1.PerformLayout()
        CType(Me.NudDiasP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabP2.ResumeLayout(False)
        CType(Me.GridP2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlF2.ResumeLayout(False)
        Me.pnlF2.PerformLayout()
        Me.tabP3.ResumeLayout(False)
        CType(Me.GridP3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlF3.ResumeLayout(False)
        Me.pnlF3.PerformLayout()
        CType(Me.NudMesesP3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents lblSuc As System.Windows.Forms.Label
    Friend WithEvents CboSucursal As System.Windows.Forms.ComboBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents tabP1 As System.Windows.Forms.TabPage
    Friend WithEvents tabP2 As System.Windows.Forms.TabPage
    Friend WithEvents tabP3 As System.Windows.Forms.TabPage
    Friend WithEvents pnlF1 As System.Windows.Forms.Panel
    Friend WithEvents lblDiasP1 As System.Windows.Forms.Label
    Friend WithEvents lblTipoP1 As System.Windows.Forms.Label
    Friend WithEvents CboTipoP1 As System.Windows.Forms.ComboBox
    Friend WithEvents NudDiasP1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkColocado As System.Windows.Forms.CheckBox
    Friend WithEvents chkBackorder As System.Windows.Forms.CheckBox
    Friend WithEvents chkCaptura As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnproceso As System.Windows.Forms.CheckBox
    Friend WithEvents BtnBuscarP1 As System.Windows.Forms.Button
    Friend WithEvents BtnExpP1 As System.Windows.Forms.Button
    Friend WithEvents lblTotP1 As System.Windows.Forms.Label
    Friend WithEvents GridP1 As System.Windows.Forms.DataGridView
    Friend WithEvents pnlF2 As System.Windows.Forms.Panel
    Friend WithEvents lblNotaP2 As System.Windows.Forms.Label
    Friend WithEvents BtnBuscarP2 As System.Windows.Forms.Button
    Friend WithEvents BtnExpP2 As System.Windows.Forms.Button
    Friend WithEvents lblTotP2 As System.Windows.Forms.Label
    Friend WithEvents GridP2 As System.Windows.Forms.DataGridView
    Friend WithEvents pnlF3 As System.Windows.Forms.Panel
    Friend WithEvents rbFacturas As System.Windows.Forms.RadioButton
    Friend WithEvents rbPagos As System.Windows.Forms.RadioButton
    Friend WithEvents lblMesesP3 As System.Windows.Forms.Label
    Friend WithEvents NudMesesP3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents BtnBuscarP3 As System.Windows.Forms.Button
    Friend WithEvents BtnExpP3 As System.Windows.Forms.Button
    Friend WithEvents lblTotP3 As System.Windows.Forms.Label
    Friend WithEvents GridP3 As System.Windows.Forms.DataGridView
End Class
