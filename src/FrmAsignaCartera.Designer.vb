<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAsignaCartera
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
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAsignaCartera))
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.grid_subir = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_menos = New System.Windows.Forms.Button()
        Me.btn_todos = New System.Windows.Forms.Button()
        Me.btn_uno = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtidvendedorBase = New System.Windows.Forms.TextBox()
        Me.txtvendedorBase = New System.Windows.Forms.TextBox()
        Me.txt_NomCliente = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtIdCliente = New System.Windows.Forms.TextBox()
        Me.CboVendedor = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbSucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmdCancela = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.Sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Id_Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clave_Vendedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Asesor_Actual = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sucursal2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdCliente2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cliente2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clave_Vendedor2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AsesorActual2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.grid_subir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.AllowUserToDeleteRows = False
        Me.grid.AllowUserToResizeRows = False
        Me.grid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grid.BackgroundColor = System.Drawing.Color.White
        Me.grid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(138, Byte), Integer))
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(35, Byte), Integer))
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(138, Byte), Integer))
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(138, Byte), Integer))
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.grid.ColumnHeadersHeight = 30
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Sucursal2, Me.IdCliente2, Me.Cliente2, Me.Clave_Vendedor2, Me.AsesorActual2})
        Me.grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grid.EnableHeadersVisualStyles = False
        Me.grid.GridColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.grid.Location = New System.Drawing.Point(2, 2)
        Me.grid.Margin = New System.Windows.Forms.Padding(2)
        Me.grid.MultiSelect = False
        Me.grid.Name = "grid"
        Me.grid.ReadOnly = True
        Me.grid.RowHeadersVisible = False
        Me.grid.RowHeadersWidth = 51
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Arial Narrow", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.Color.DarkSeaGreen
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.Color.White
        Me.grid.RowsDefaultCellStyle = DataGridViewCellStyle32
        Me.grid.RowTemplate.Height = 24
        Me.grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid.Size = New System.Drawing.Size(472, 379)
        Me.grid.TabIndex = 19
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.grid, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grid_subir, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 73)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 383.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1002, 383)
        Me.TableLayoutPanel1.TabIndex = 20
        '
        'grid_subir
        '
        Me.grid_subir.AllowUserToAddRows = False
        Me.grid_subir.AllowUserToDeleteRows = False
        Me.grid_subir.AllowUserToResizeRows = False
        Me.grid_subir.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grid_subir.BackgroundColor = System.Drawing.Color.White
        Me.grid_subir.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(138, Byte), Integer))
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(35, Byte), Integer))
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(138, Byte), Integer))
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(138, Byte), Integer))
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grid_subir.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.grid_subir.ColumnHeadersHeight = 30
        Me.grid_subir.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grid_subir.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Sucursal, Me.Id_Cliente, Me.Cliente, Me.Clave_Vendedor, Me.Asesor_Actual})
        Me.grid_subir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grid_subir.EnableHeadersVisualStyles = False
        Me.grid_subir.GridColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.grid_subir.Location = New System.Drawing.Point(528, 2)
        Me.grid_subir.Margin = New System.Windows.Forms.Padding(2)
        Me.grid_subir.MultiSelect = False
        Me.grid_subir.Name = "grid_subir"
        Me.grid_subir.ReadOnly = True
        Me.grid_subir.RowHeadersVisible = False
        Me.grid_subir.RowHeadersWidth = 51
        DataGridViewCellStyle34.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Arial Narrow", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.Color.DarkSeaGreen
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.Color.White
        Me.grid_subir.RowsDefaultCellStyle = DataGridViewCellStyle34
        Me.grid_subir.RowTemplate.Height = 24
        Me.grid_subir.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_subir.Size = New System.Drawing.Size(472, 379)
        Me.grid_subir.TabIndex = 20
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btn_menos)
        Me.Panel1.Controls.Add(Me.btn_todos)
        Me.Panel1.Controls.Add(Me.btn_uno)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(479, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(44, 377)
        Me.Panel1.TabIndex = 21
        '
        'btn_menos
        '
        Me.btn_menos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_menos.Location = New System.Drawing.Point(4, 205)
        Me.btn_menos.Name = "btn_menos"
        Me.btn_menos.Size = New System.Drawing.Size(37, 54)
        Me.btn_menos.TabIndex = 2
        Me.btn_menos.Text = "-"
        Me.btn_menos.UseVisualStyleBackColor = True
        '
        'btn_todos
        '
        Me.btn_todos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_todos.Location = New System.Drawing.Point(4, 106)
        Me.btn_todos.Name = "btn_todos"
        Me.btn_todos.Size = New System.Drawing.Size(37, 54)
        Me.btn_todos.TabIndex = 1
        Me.btn_todos.Text = "=>"
        Me.btn_todos.UseVisualStyleBackColor = True
        '
        'btn_uno
        '
        Me.btn_uno.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_uno.Location = New System.Drawing.Point(4, 46)
        Me.btn_uno.Name = "btn_uno"
        Me.btn_uno.Size = New System.Drawing.Size(37, 54)
        Me.btn_uno.TabIndex = 0
        Me.btn_uno.Text = "->"
        Me.btn_uno.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1008, 539)
        Me.TableLayoutPanel2.TabIndex = 21
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtidvendedorBase)
        Me.Panel2.Controls.Add(Me.txtvendedorBase)
        Me.Panel2.Controls.Add(Me.txt_NomCliente)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.txtIdCliente)
        Me.Panel2.Controls.Add(Me.CboVendedor)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.CmbSucursalConsulta)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1002, 64)
        Me.Panel2.TabIndex = 21
        '
        'txtidvendedorBase
        '
        Me.txtidvendedorBase.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtidvendedorBase.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtidvendedorBase.Enabled = False
        Me.txtidvendedorBase.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidvendedorBase.Location = New System.Drawing.Point(225, 9)
        Me.txtidvendedorBase.Name = "txtidvendedorBase"
        Me.txtidvendedorBase.ReadOnly = True
        Me.txtidvendedorBase.Size = New System.Drawing.Size(129, 21)
        Me.txtidvendedorBase.TabIndex = 464
        '
        'txtvendedorBase
        '
        Me.txtvendedorBase.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtvendedorBase.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtvendedorBase.Enabled = False
        Me.txtvendedorBase.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvendedorBase.Location = New System.Drawing.Point(360, 9)
        Me.txtvendedorBase.Name = "txtvendedorBase"
        Me.txtvendedorBase.ReadOnly = True
        Me.txtvendedorBase.Size = New System.Drawing.Size(633, 21)
        Me.txtvendedorBase.TabIndex = 463
        '
        'txt_NomCliente
        '
        Me.txt_NomCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_NomCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_NomCliente.Enabled = False
        Me.txt_NomCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NomCliente.Location = New System.Drawing.Point(151, 36)
        Me.txt_NomCliente.Name = "txt_NomCliente"
        Me.txt_NomCliente.ReadOnly = True
        Me.txt_NomCliente.Size = New System.Drawing.Size(373, 21)
        Me.txt_NomCliente.TabIndex = 462
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(9, 39)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(57, 13)
        Me.Label19.TabIndex = 461
        Me.Label19.Text = "Id Cliente:"
        '
        'txtIdCliente
        '
        Me.txtIdCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtIdCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIdCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdCliente.Location = New System.Drawing.Point(72, 36)
        Me.txtIdCliente.Name = "txtIdCliente"
        Me.txtIdCliente.Size = New System.Drawing.Size(73, 21)
        Me.txtIdCliente.TabIndex = 460
        '
        'CboVendedor
        '
        Me.CboVendedor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboVendedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboVendedor.FormattingEnabled = True
        Me.CboVendedor.Items.AddRange(New Object() {"TODOS", "ACTIVO", "INACTIVO"})
        Me.CboVendedor.Location = New System.Drawing.Point(600, 36)
        Me.CboVendedor.Name = "CboVendedor"
        Me.CboVendedor.Size = New System.Drawing.Size(393, 21)
        Me.CboVendedor.TabIndex = 459
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(537, 39)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(57, 13)
        Me.Label18.TabIndex = 458
        Me.Label18.Text = "Vendedor:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 456
        Me.Label5.Text = "Sucursal :"
        '
        'CmbSucursalConsulta
        '
        Me.CmbSucursalConsulta.BackColor = System.Drawing.SystemColors.Window
        Me.CmbSucursalConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbSucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSucursalConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSucursalConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbSucursalConsulta.Location = New System.Drawing.Point(72, 9)
        Me.CmbSucursalConsulta.Name = "CmbSucursalConsulta"
        Me.CmbSucursalConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbSucursalConsulta.Size = New System.Drawing.Size(147, 21)
        Me.CmbSucursalConsulta.TabIndex = 455
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmdCancela)
        Me.Panel3.Controls.Add(Me.cmdAceptar)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 462)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1002, 74)
        Me.Panel3.TabIndex = 22
        '
        'cmdCancela
        '
        Me.cmdCancela.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancela.BackColor = System.Drawing.Color.White
        Me.cmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancela.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancela.Image = CType(resources.GetObject("cmdCancela.Image"), System.Drawing.Image)
        Me.cmdCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdCancela.Location = New System.Drawing.Point(901, 11)
        Me.cmdCancela.Name = "cmdCancela"
        Me.cmdCancela.Size = New System.Drawing.Size(92, 50)
        Me.cmdCancela.TabIndex = 584
        Me.cmdCancela.Text = "Ca&ncelar"
        Me.cmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancela.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdCancela.UseVisualStyleBackColor = False
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.BackColor = System.Drawing.Color.White
        Me.cmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Image = CType(resources.GetObject("cmdAceptar.Image"), System.Drawing.Image)
        Me.cmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdAceptar.Location = New System.Drawing.Point(803, 11)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(92, 50)
        Me.cmdAceptar.TabIndex = 583
        Me.cmdAceptar.Text = "Aplicar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'Sucursal
        '
        Me.Sucursal.HeaderText = "Sucursal"
        Me.Sucursal.Name = "Sucursal"
        Me.Sucursal.ReadOnly = True
        Me.Sucursal.Width = 86
        '
        'Id_Cliente
        '
        Me.Id_Cliente.HeaderText = "Id_Cliente"
        Me.Id_Cliente.Name = "Id_Cliente"
        Me.Id_Cliente.ReadOnly = True
        Me.Id_Cliente.Width = 93
        '
        'Cliente
        '
        Me.Cliente.HeaderText = "Cliente"
        Me.Cliente.Name = "Cliente"
        Me.Cliente.ReadOnly = True
        Me.Cliente.Width = 74
        '
        'Clave_Vendedor
        '
        Me.Clave_Vendedor.HeaderText = "Clave_Vendedor"
        Me.Clave_Vendedor.Name = "Clave_Vendedor"
        Me.Clave_Vendedor.ReadOnly = True
        Me.Clave_Vendedor.Width = 136
        '
        'Asesor_Actual
        '
        Me.Asesor_Actual.HeaderText = "Asesor_Actual"
        Me.Asesor_Actual.Name = "Asesor_Actual"
        Me.Asesor_Actual.ReadOnly = True
        Me.Asesor_Actual.Width = 122
        '
        'Sucursal2
        '
        Me.Sucursal2.HeaderText = "Sucursal"
        Me.Sucursal2.Name = "Sucursal2"
        Me.Sucursal2.ReadOnly = True
        Me.Sucursal2.Width = 86
        '
        'IdCliente2
        '
        Me.IdCliente2.HeaderText = "Id_Cliente"
        Me.IdCliente2.Name = "IdCliente2"
        Me.IdCliente2.ReadOnly = True
        Me.IdCliente2.Width = 93
        '
        'Cliente2
        '
        Me.Cliente2.HeaderText = "Cliente"
        Me.Cliente2.Name = "Cliente2"
        Me.Cliente2.ReadOnly = True
        Me.Cliente2.Width = 74
        '
        'Clave_Vendedor2
        '
        Me.Clave_Vendedor2.HeaderText = "Clave_Vendedor"
        Me.Clave_Vendedor2.Name = "Clave_Vendedor2"
        Me.Clave_Vendedor2.ReadOnly = True
        Me.Clave_Vendedor2.Width = 136
        '
        'AsesorActual2
        '
        Me.AsesorActual2.HeaderText = "Asesor_Actual"
        Me.AsesorActual2.Name = "AsesorActual2"
        Me.AsesorActual2.ReadOnly = True
        Me.AsesorActual2.Width = 122
        '
        'FrmAsignaCartera
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 539)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Name = "FrmAsignaCartera"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reasignacion Cartera"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.grid_subir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grid As DataGridView
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents grid_subir As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label5 As Label
    Public WithEvents CmbSucursalConsulta As ComboBox
    Friend WithEvents CboVendedor As ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Panel3 As Panel
    Private WithEvents cmdAceptar As Button
    Private WithEvents cmdCancela As Button
    Friend WithEvents btn_menos As Button
    Friend WithEvents btn_todos As Button
    Friend WithEvents btn_uno As Button
    Friend WithEvents txt_NomCliente As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txtIdCliente As TextBox
    Friend WithEvents txtvendedorBase As TextBox
    Friend WithEvents txtidvendedorBase As TextBox
    Friend WithEvents Sucursal2 As DataGridViewTextBoxColumn
    Friend WithEvents IdCliente2 As DataGridViewTextBoxColumn
    Friend WithEvents Cliente2 As DataGridViewTextBoxColumn
    Friend WithEvents Clave_Vendedor2 As DataGridViewTextBoxColumn
    Friend WithEvents AsesorActual2 As DataGridViewTextBoxColumn
    Friend WithEvents Sucursal As DataGridViewTextBoxColumn
    Friend WithEvents Id_Cliente As DataGridViewTextBoxColumn
    Friend WithEvents Cliente As DataGridViewTextBoxColumn
    Friend WithEvents Clave_Vendedor As DataGridViewTextBoxColumn
    Friend WithEvents Asesor_Actual As DataGridViewTextBoxColumn
End Class
