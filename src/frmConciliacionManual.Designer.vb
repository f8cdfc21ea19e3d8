<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConciliacionManual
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
        Dim dataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConciliacionManual))
        Dim dataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabTablas = New System.Windows.Forms.TabPage()
        Me.GridBancos = New System.Windows.Forms.DataGridView()
        Me.ColConciliarBancos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaBancos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReferenciaBancos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaBancosBancos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCargoBancos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAbonoBancos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConceptoBancos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreBancos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClaveBancos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSistemaBancos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMovimientoBancos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAutoNumSucBancos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPolizaBancos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaPolizaBancos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridLibros = New System.Windows.Forms.DataGridView()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdoBancos = New System.Windows.Forms.RadioButton()
        Me.rdoLibros = New System.Windows.Forms.RadioButton()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.ChkUsarCantidades = New System.Windows.Forms.RadioButton()
        Me.ChkUsarReferencia = New System.Windows.Forms.RadioButton()
        Me.Cmd_AmarrarMovimientos = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Cmd_Conciliar = New System.Windows.Forms.Button()
        Me.Txt_Diferencia = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Cmd_Limpiar = New System.Windows.Forms.Button()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtValorMaximo = New System.Windows.Forms.TextBox()
        Me.TxtValorMinimo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Txt_TotalBancos = New System.Windows.Forms.TextBox()
        Me.Txt_TotalLibros = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Txt_AbonosBancos = New System.Windows.Forms.TextBox()
        Me.Txt_NumAbonosBancos = New System.Windows.Forms.TextBox()
        Me.Txt_CargosBancos = New System.Windows.Forms.TextBox()
        Me.Txt_NumCargosBancos = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Txt_AbonosLibros = New System.Windows.Forms.TextBox()
        Me.Txt_NumAbonosLibros = New System.Windows.Forms.TextBox()
        Me.Txt_CargosLibros = New System.Windows.Forms.TextBox()
        Me.Txt_NumCargosLibros = New System.Windows.Forms.TextBox()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CboCuentaConsulta = New System.Windows.Forms.ComboBox()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.ColElimLibros = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Cmd_EliminarLibros = New System.Windows.Forms.Button()
        Me.ColConciliarLibros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaLibros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReferenciaLibros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaLibrosBancos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCargoLibros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAbonoLibros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConceptoLibros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreLibros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClaveLibros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSistemaLibros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMovimientoLibros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAutonumSucLibros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPolizaLibros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaPolizaLibros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Id_Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_RFC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_c_FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SSTab.SuspendLayout()
        Me.TabTablas.SuspendLayout()
        CType(Me.GridBancos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLibros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameConsultas.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabTablas)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1358, 294)
        Me.SSTab.TabIndex = 0
        '
        'TabTablas
        '
        Me.TabTablas.Controls.Add(Me.Cmd_EliminarLibros)
        Me.TabTablas.Controls.Add(Me.GridBancos)
        Me.TabTablas.Controls.Add(Me.GridLibros)
        Me.TabTablas.Location = New System.Drawing.Point(4, 25)
        Me.TabTablas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabTablas.Name = "TabTablas"
        Me.TabTablas.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabTablas.Size = New System.Drawing.Size(1350, 265)
        Me.TabTablas.TabIndex = 0
        Me.TabTablas.Text = "Reporte de Conciliacion Bancaria Libros y Bancos"
        Me.TabTablas.UseVisualStyleBackColor = True
        '
        'GridBancos
        '
        Me.GridBancos.AllowUserToAddRows = False
        Me.GridBancos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridBancos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColConciliarBancos, Me.ColFechaBancos, Me.ColReferenciaBancos, Me.ColFechaBancosBancos, Me.ColCargoBancos, Me.ColAbonoBancos, Me.ColConceptoBancos, Me.ColNombreBancos, Me.ColClaveBancos, Me.ColSistemaBancos, Me.ColMovimientoBancos, Me.ColAutoNumSucBancos, Me.ColPolizaBancos, Me.ColFechaPolizaBancos})
        dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        dataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        dataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        dataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridBancos.DefaultCellStyle = dataGridViewCellStyle3
        Me.GridBancos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridBancos.Location = New System.Drawing.Point(523, 5)
        Me.GridBancos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GridBancos.Name = "GridBancos"
        Me.GridBancos.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridBancos.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridBancos.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.GridBancos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridBancos.Size = New System.Drawing.Size(512, 251)
        Me.GridBancos.StandardTab = True
        Me.GridBancos.TabIndex = 2
        '
        'ColConciliarBancos
        '
        Me.ColConciliarBancos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColConciliarBancos.Frozen = True
        Me.ColConciliarBancos.HeaderText = "Conc"
        Me.ColConciliarBancos.Name = "ColConciliarBancos"
        Me.ColConciliarBancos.Width = 69
        '
        'ColFechaBancos
        '
        Me.ColFechaBancos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaBancos.Frozen = True
        Me.ColFechaBancos.HeaderText = "Fecha"
        Me.ColFechaBancos.Name = "ColFechaBancos"
        Me.ColFechaBancos.Width = 76
        '
        'ColReferenciaBancos
        '
        Me.ColReferenciaBancos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColReferenciaBancos.HeaderText = "Referencia"
        Me.ColReferenciaBancos.Name = "ColReferenciaBancos"
        Me.ColReferenciaBancos.Width = 106
        '
        'ColFechaBancosBancos
        '
        Me.ColFechaBancosBancos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaBancosBancos.HeaderText = "Fecha_Banco"
        Me.ColFechaBancosBancos.Name = "ColFechaBancosBancos"
        Me.ColFechaBancosBancos.Width = 124
        '
        'ColCargoBancos
        '
        Me.ColCargoBancos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCargoBancos.HeaderText = "Cargo"
        Me.ColCargoBancos.Name = "ColCargoBancos"
        Me.ColCargoBancos.Width = 75
        '
        'ColAbonoBancos
        '
        Me.ColAbonoBancos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColAbonoBancos.HeaderText = "Abono"
        Me.ColAbonoBancos.Name = "ColAbonoBancos"
        Me.ColAbonoBancos.Width = 78
        '
        'ColConceptoBancos
        '
        Me.ColConceptoBancos.HeaderText = "Concepto"
        Me.ColConceptoBancos.Name = "ColConceptoBancos"
        Me.ColConceptoBancos.Width = 240
        '
        'ColNombreBancos
        '
        Me.ColNombreBancos.HeaderText = "Nombre"
        Me.ColNombreBancos.Name = "ColNombreBancos"
        Me.ColNombreBancos.Width = 200
        '
        'ColClaveBancos
        '
        Me.ColClaveBancos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColClaveBancos.HeaderText = "Clave"
        Me.ColClaveBancos.Name = "ColClaveBancos"
        Me.ColClaveBancos.Width = 72
        '
        'ColSistemaBancos
        '
        Me.ColSistemaBancos.HeaderText = "Sistema"
        Me.ColSistemaBancos.Name = "ColSistemaBancos"
        Me.ColSistemaBancos.Width = 80
        '
        'ColMovimientoBancos
        '
        Me.ColMovimientoBancos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMovimientoBancos.HeaderText = "Movimiento"
        Me.ColMovimientoBancos.Name = "ColMovimientoBancos"
        Me.ColMovimientoBancos.Width = 108
        '
        'ColAutoNumSucBancos
        '
        Me.ColAutoNumSucBancos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColAutoNumSucBancos.HeaderText = "AutonumSuc"
        Me.ColAutoNumSucBancos.Name = "ColAutoNumSucBancos"
        Me.ColAutoNumSucBancos.Width = 117
        '
        'ColPolizaBancos
        '
        Me.ColPolizaBancos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPolizaBancos.HeaderText = "Poliza"
        Me.ColPolizaBancos.Name = "ColPolizaBancos"
        Me.ColPolizaBancos.Width = 75
        '
        'ColFechaPolizaBancos
        '
        Me.ColFechaPolizaBancos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaPolizaBancos.HeaderText = "Fecha_Poliza"
        Me.ColFechaPolizaBancos.Name = "ColFechaPolizaBancos"
        Me.ColFechaPolizaBancos.Width = 122
        '
        'GridLibros
        '
        Me.GridLibros.AllowUserToAddRows = False
        Me.GridLibros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridLibros.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColElimLibros, Me.ColConciliarLibros, Me.ColFechaLibros, Me.ColReferenciaLibros, Me.ColFechaLibrosBancos, Me.ColCargoLibros, Me.ColAbonoLibros, Me.ColConceptoLibros, Me.ColNombreLibros, Me.ColClaveLibros, Me.ColSistemaLibros, Me.ColMovimientoLibros, Me.ColAutonumSucLibros, Me.ColPolizaLibros, Me.ColFechaPolizaLibros, Me.Col_Id_Cliente, Me.Col_Cliente, Me.Col_RFC, Me.Col_c_FormaPago, Me.Col_FormaPago})
        dataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        dataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        dataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        dataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        dataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridLibros.DefaultCellStyle = dataGridViewCellStyle4
        Me.GridLibros.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridLibros.Location = New System.Drawing.Point(4, 5)
        Me.GridLibros.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GridLibros.Name = "GridLibros"
        Me.GridLibros.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridLibros.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridLibros.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.GridLibros.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridLibros.Size = New System.Drawing.Size(512, 251)
        Me.GridLibros.StandardTab = True
        Me.GridLibros.TabIndex = 1
        '
        'FrameConsultas
        '
        Me.FrameConsultas.Controls.Add(Me.GroupBox1)
        Me.FrameConsultas.Controls.Add(Me.ChkUsarCantidades)
        Me.FrameConsultas.Controls.Add(Me.ChkUsarReferencia)
        Me.FrameConsultas.Controls.Add(Me.Cmd_AmarrarMovimientos)
        Me.FrameConsultas.Controls.Add(Me.Label11)
        Me.FrameConsultas.Controls.Add(Me.Cmd_Conciliar)
        Me.FrameConsultas.Controls.Add(Me.Txt_Diferencia)
        Me.FrameConsultas.Controls.Add(Me.Label7)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Controls.Add(Me.Label4)
        Me.FrameConsultas.Controls.Add(Me.Label1)
        Me.FrameConsultas.Controls.Add(Me.Cmd_Limpiar)
        Me.FrameConsultas.Controls.Add(Me.Barra)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFin)
        Me.FrameConsultas.Controls.Add(Me.Label10)
        Me.FrameConsultas.Controls.Add(Me.Label2)
        Me.FrameConsultas.Controls.Add(Me.TxtValorMaximo)
        Me.FrameConsultas.Controls.Add(Me.TxtValorMinimo)
        Me.FrameConsultas.Controls.Add(Me.Label8)
        Me.FrameConsultas.Controls.Add(Me.Txt_TotalBancos)
        Me.FrameConsultas.Controls.Add(Me.Txt_TotalLibros)
        Me.FrameConsultas.Controls.Add(Me.Label9)
        Me.FrameConsultas.Controls.Add(Me.Txt_AbonosBancos)
        Me.FrameConsultas.Controls.Add(Me.Txt_NumAbonosBancos)
        Me.FrameConsultas.Controls.Add(Me.Txt_CargosBancos)
        Me.FrameConsultas.Controls.Add(Me.Txt_NumCargosBancos)
        Me.FrameConsultas.Controls.Add(Me.Label3)
        Me.FrameConsultas.Controls.Add(Me.Txt_AbonosLibros)
        Me.FrameConsultas.Controls.Add(Me.Txt_NumAbonosLibros)
        Me.FrameConsultas.Controls.Add(Me.Txt_CargosLibros)
        Me.FrameConsultas.Controls.Add(Me.Txt_NumCargosLibros)
        Me.FrameConsultas.Controls.Add(Me.CmdSalir)
        Me.FrameConsultas.Controls.Add(Me.Label5)
        Me.FrameConsultas.Controls.Add(Me.CboCuentaConsulta)
        Me.FrameConsultas.Controls.Add(Me.CmdRefrescar)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameConsultas.Location = New System.Drawing.Point(0, 437)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameConsultas.Size = New System.Drawing.Size(1358, 197)
        Me.FrameConsultas.TabIndex = 3
        Me.FrameConsultas.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoBancos)
        Me.GroupBox1.Controls.Add(Me.rdoLibros)
        Me.GroupBox1.Controls.Add(Me.BtnExporta_a_Excel)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(1060, 11)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(267, 176)
        Me.GroupBox1.TabIndex = 411
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Exportar información"
        '
        'rdoBancos
        '
        Me.rdoBancos.AutoSize = True
        Me.rdoBancos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoBancos.Location = New System.Drawing.Point(21, 68)
        Me.rdoBancos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rdoBancos.Name = "rdoBancos"
        Me.rdoBancos.Size = New System.Drawing.Size(155, 24)
        Me.rdoBancos.TabIndex = 412
        Me.rdoBancos.Text = "Exportar Bancos"
        Me.rdoBancos.UseVisualStyleBackColor = True
        '
        'rdoLibros
        '
        Me.rdoLibros.AutoSize = True
        Me.rdoLibros.Checked = True
        Me.rdoLibros.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoLibros.Location = New System.Drawing.Point(21, 32)
        Me.rdoLibros.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rdoLibros.Name = "rdoLibros"
        Me.rdoLibros.Size = New System.Drawing.Size(145, 24)
        Me.rdoLibros.TabIndex = 411
        Me.rdoLibros.TabStop = True
        Me.rdoLibros.Text = "Exportar Libros"
        Me.rdoLibros.UseVisualStyleBackColor = True
        '
        'BtnExporta_a_Excel
        '
        Me.BtnExporta_a_Excel.BackColor = System.Drawing.Color.White
        Me.BtnExporta_a_Excel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnExporta_a_Excel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnExporta_a_Excel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnExporta_a_Excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExporta_a_Excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExporta_a_Excel.Image = CType(resources.GetObject("BtnExporta_a_Excel.Image"), System.Drawing.Image)
        Me.BtnExporta_a_Excel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(66, 114)
        Me.BtnExporta_a_Excel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(114, 55)
        Me.BtnExporta_a_Excel.TabIndex = 410
        Me.BtnExporta_a_Excel.Text = "Exportar Excel"
        Me.BtnExporta_a_Excel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExporta_a_Excel.UseVisualStyleBackColor = False
        '
        'ChkUsarCantidades
        '
        Me.ChkUsarCantidades.AutoSize = True
        Me.ChkUsarCantidades.Location = New System.Drawing.Point(685, 107)
        Me.ChkUsarCantidades.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ChkUsarCantidades.Name = "ChkUsarCantidades"
        Me.ChkUsarCantidades.Size = New System.Drawing.Size(348, 21)
        Me.ChkUsarCantidades.TabIndex = 11
        Me.ChkUsarCantidades.Text = "Amarrar los Movimientos en base a las Cantidades"
        Me.ChkUsarCantidades.UseVisualStyleBackColor = True
        '
        'ChkUsarReferencia
        '
        Me.ChkUsarReferencia.AutoSize = True
        Me.ChkUsarReferencia.Checked = True
        Me.ChkUsarReferencia.Location = New System.Drawing.Point(685, 82)
        Me.ChkUsarReferencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ChkUsarReferencia.Name = "ChkUsarReferencia"
        Me.ChkUsarReferencia.Size = New System.Drawing.Size(344, 21)
        Me.ChkUsarReferencia.TabIndex = 10
        Me.ChkUsarReferencia.TabStop = True
        Me.ChkUsarReferencia.Text = "Amarrar los Movimientos Incluyendo la Referencia"
        Me.ChkUsarReferencia.UseVisualStyleBackColor = True
        '
        'Cmd_AmarrarMovimientos
        '
        Me.Cmd_AmarrarMovimientos.BackColor = System.Drawing.Color.White
        Me.Cmd_AmarrarMovimientos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Cmd_AmarrarMovimientos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cmd_AmarrarMovimientos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_AmarrarMovimientos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_AmarrarMovimientos.Image = CType(resources.GetObject("Cmd_AmarrarMovimientos.Image"), System.Drawing.Image)
        Me.Cmd_AmarrarMovimientos.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmd_AmarrarMovimientos.Location = New System.Drawing.Point(683, 137)
        Me.Cmd_AmarrarMovimientos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Cmd_AmarrarMovimientos.Name = "Cmd_AmarrarMovimientos"
        Me.Cmd_AmarrarMovimientos.Size = New System.Drawing.Size(173, 55)
        Me.Cmd_AmarrarMovimientos.TabIndex = 12
        Me.Cmd_AmarrarMovimientos.Text = "&Amarrar Movimientos"
        Me.Cmd_AmarrarMovimientos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd_AmarrarMovimientos.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(11, 139)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 17)
        Me.Label11.TabIndex = 409
        Me.Label11.Text = "Abonos :"
        '
        'Cmd_Conciliar
        '
        Me.Cmd_Conciliar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cmd_Conciliar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Cmd_Conciliar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cmd_Conciliar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_Conciliar.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Cmd_Conciliar.Image = CType(resources.GetObject("Cmd_Conciliar.Image"), System.Drawing.Image)
        Me.Cmd_Conciliar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_Conciliar.Location = New System.Drawing.Point(857, 135)
        Me.Cmd_Conciliar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Cmd_Conciliar.Name = "Cmd_Conciliar"
        Me.Cmd_Conciliar.Size = New System.Drawing.Size(181, 57)
        Me.Cmd_Conciliar.TabIndex = 13
        Me.Cmd_Conciliar.Text = "&Conciliar"
        Me.Cmd_Conciliar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Conciliar.UseVisualStyleBackColor = False
        '
        'Txt_Diferencia
        '
        Me.Txt_Diferencia.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_Diferencia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Txt_Diferencia.ForeColor = System.Drawing.Color.Maroon
        Me.Txt_Diferencia.Location = New System.Drawing.Point(551, 166)
        Me.Txt_Diferencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_Diferencia.MaxLength = 0
        Me.Txt_Diferencia.Name = "Txt_Diferencia"
        Me.Txt_Diferencia.ReadOnly = True
        Me.Txt_Diferencia.Size = New System.Drawing.Size(125, 24)
        Me.Txt_Diferencia.TabIndex = 26
        Me.Txt_Diferencia.TabStop = False
        Me.Txt_Diferencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(464, 171)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 17)
        Me.Label7.TabIndex = 405
        Me.Label7.Text = "Diferencia :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(462, 82)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 17)
        Me.Label6.TabIndex = 404
        Me.Label6.Text = "Fecha Con :"
        Me.Label6.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(275, 171)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 17)
        Me.Label4.TabIndex = 403
        Me.Label4.Text = "Bancos "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(80, 171)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 17)
        Me.Label1.TabIndex = 402
        Me.Label1.Text = "Libros :"
        '
        'Cmd_Limpiar
        '
        Me.Cmd_Limpiar.BackColor = System.Drawing.Color.White
        Me.Cmd_Limpiar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Cmd_Limpiar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cmd_Limpiar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_Limpiar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_Limpiar.Image = CType(resources.GetObject("Cmd_Limpiar.Image"), System.Drawing.Image)
        Me.Cmd_Limpiar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmd_Limpiar.Location = New System.Drawing.Point(803, 18)
        Me.Cmd_Limpiar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Cmd_Limpiar.Name = "Cmd_Limpiar"
        Me.Cmd_Limpiar.Size = New System.Drawing.Size(116, 55)
        Me.Cmd_Limpiar.TabIndex = 8
        Me.Cmd_Limpiar.Text = "&Limpiar"
        Me.Cmd_Limpiar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd_Limpiar.UseVisualStyleBackColor = False
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(14, 11)
        Me.Barra.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Barra.Maximum = 1
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(663, 12)
        Me.Barra.Step = 1
        Me.Barra.TabIndex = 4
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(551, 78)
        Me.DpFechaFin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DpFechaFin.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(125, 24)
        Me.DpFechaFin.TabIndex = 6
        Me.DpFechaFin.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(462, 139)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 17)
        Me.Label10.TabIndex = 393
        Me.Label10.Text = "Valor Max  :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(462, 108)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 17)
        Me.Label2.TabIndex = 392
        Me.Label2.Text = "Valor Min   :"
        '
        'TxtValorMaximo
        '
        Me.TxtValorMaximo.BackColor = System.Drawing.Color.White
        Me.TxtValorMaximo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtValorMaximo.Location = New System.Drawing.Point(551, 135)
        Me.TxtValorMaximo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtValorMaximo.MaxLength = 12
        Me.TxtValorMaximo.Name = "TxtValorMaximo"
        Me.TxtValorMaximo.Size = New System.Drawing.Size(125, 24)
        Me.TxtValorMaximo.TabIndex = 23
        Me.TxtValorMaximo.Text = "0.00"
        Me.TxtValorMaximo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtValorMinimo
        '
        Me.TxtValorMinimo.BackColor = System.Drawing.Color.White
        Me.TxtValorMinimo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtValorMinimo.Location = New System.Drawing.Point(551, 105)
        Me.TxtValorMinimo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtValorMinimo.MaxLength = 12
        Me.TxtValorMinimo.Name = "TxtValorMinimo"
        Me.TxtValorMinimo.Size = New System.Drawing.Size(125, 24)
        Me.TxtValorMinimo.TabIndex = 18
        Me.TxtValorMinimo.Text = "0.00"
        Me.TxtValorMinimo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(9, 110)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 17)
        Me.Label8.TabIndex = 389
        Me.Label8.Text = "Cargos  :"
        '
        'Txt_TotalBancos
        '
        Me.Txt_TotalBancos.BackColor = System.Drawing.Color.LemonChiffon
        Me.Txt_TotalBancos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Txt_TotalBancos.Location = New System.Drawing.Point(334, 166)
        Me.Txt_TotalBancos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_TotalBancos.MaxLength = 0
        Me.Txt_TotalBancos.Name = "Txt_TotalBancos"
        Me.Txt_TotalBancos.ReadOnly = True
        Me.Txt_TotalBancos.Size = New System.Drawing.Size(119, 24)
        Me.Txt_TotalBancos.TabIndex = 25
        Me.Txt_TotalBancos.TabStop = False
        Me.Txt_TotalBancos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TotalLibros
        '
        Me.Txt_TotalLibros.BackColor = System.Drawing.Color.Bisque
        Me.Txt_TotalLibros.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Txt_TotalLibros.Location = New System.Drawing.Point(144, 166)
        Me.Txt_TotalLibros.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_TotalLibros.MaxLength = 0
        Me.Txt_TotalLibros.Name = "Txt_TotalLibros"
        Me.Txt_TotalLibros.ReadOnly = True
        Me.Txt_TotalLibros.Size = New System.Drawing.Size(119, 24)
        Me.Txt_TotalLibros.TabIndex = 24
        Me.Txt_TotalLibros.TabStop = False
        Me.Txt_TotalLibros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(269, 80)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(183, 21)
        Me.Label9.TabIndex = 378
        Me.Label9.Text = "Informacion Bancos"
        '
        'Txt_AbonosBancos
        '
        Me.Txt_AbonosBancos.BackColor = System.Drawing.Color.LemonChiffon
        Me.Txt_AbonosBancos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Txt_AbonosBancos.Location = New System.Drawing.Point(334, 135)
        Me.Txt_AbonosBancos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_AbonosBancos.MaxLength = 0
        Me.Txt_AbonosBancos.Name = "Txt_AbonosBancos"
        Me.Txt_AbonosBancos.ReadOnly = True
        Me.Txt_AbonosBancos.Size = New System.Drawing.Size(119, 24)
        Me.Txt_AbonosBancos.TabIndex = 22
        Me.Txt_AbonosBancos.TabStop = False
        Me.Txt_AbonosBancos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_NumAbonosBancos
        '
        Me.Txt_NumAbonosBancos.BackColor = System.Drawing.Color.LemonChiffon
        Me.Txt_NumAbonosBancos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Txt_NumAbonosBancos.Location = New System.Drawing.Point(272, 135)
        Me.Txt_NumAbonosBancos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_NumAbonosBancos.MaxLength = 0
        Me.Txt_NumAbonosBancos.Name = "Txt_NumAbonosBancos"
        Me.Txt_NumAbonosBancos.ReadOnly = True
        Me.Txt_NumAbonosBancos.Size = New System.Drawing.Size(59, 24)
        Me.Txt_NumAbonosBancos.TabIndex = 21
        Me.Txt_NumAbonosBancos.TabStop = False
        Me.Txt_NumAbonosBancos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Txt_CargosBancos
        '
        Me.Txt_CargosBancos.BackColor = System.Drawing.Color.LemonChiffon
        Me.Txt_CargosBancos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Txt_CargosBancos.Location = New System.Drawing.Point(334, 105)
        Me.Txt_CargosBancos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_CargosBancos.MaxLength = 0
        Me.Txt_CargosBancos.Name = "Txt_CargosBancos"
        Me.Txt_CargosBancos.ReadOnly = True
        Me.Txt_CargosBancos.Size = New System.Drawing.Size(119, 24)
        Me.Txt_CargosBancos.TabIndex = 17
        Me.Txt_CargosBancos.TabStop = False
        Me.Txt_CargosBancos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_NumCargosBancos
        '
        Me.Txt_NumCargosBancos.BackColor = System.Drawing.Color.LemonChiffon
        Me.Txt_NumCargosBancos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Txt_NumCargosBancos.Location = New System.Drawing.Point(272, 105)
        Me.Txt_NumCargosBancos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_NumCargosBancos.MaxLength = 0
        Me.Txt_NumCargosBancos.Name = "Txt_NumCargosBancos"
        Me.Txt_NumCargosBancos.ReadOnly = True
        Me.Txt_NumCargosBancos.Size = New System.Drawing.Size(59, 24)
        Me.Txt_NumCargosBancos.TabIndex = 16
        Me.Txt_NumCargosBancos.TabStop = False
        Me.Txt_NumCargosBancos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(78, 80)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(174, 21)
        Me.Label3.TabIndex = 373
        Me.Label3.Text = "Informacion Libros"
        '
        'Txt_AbonosLibros
        '
        Me.Txt_AbonosLibros.BackColor = System.Drawing.Color.Bisque
        Me.Txt_AbonosLibros.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Txt_AbonosLibros.Location = New System.Drawing.Point(144, 135)
        Me.Txt_AbonosLibros.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_AbonosLibros.MaxLength = 0
        Me.Txt_AbonosLibros.Name = "Txt_AbonosLibros"
        Me.Txt_AbonosLibros.ReadOnly = True
        Me.Txt_AbonosLibros.Size = New System.Drawing.Size(119, 24)
        Me.Txt_AbonosLibros.TabIndex = 20
        Me.Txt_AbonosLibros.TabStop = False
        Me.Txt_AbonosLibros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_NumAbonosLibros
        '
        Me.Txt_NumAbonosLibros.BackColor = System.Drawing.Color.Bisque
        Me.Txt_NumAbonosLibros.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Txt_NumAbonosLibros.Location = New System.Drawing.Point(82, 135)
        Me.Txt_NumAbonosLibros.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_NumAbonosLibros.MaxLength = 0
        Me.Txt_NumAbonosLibros.Name = "Txt_NumAbonosLibros"
        Me.Txt_NumAbonosLibros.ReadOnly = True
        Me.Txt_NumAbonosLibros.Size = New System.Drawing.Size(59, 24)
        Me.Txt_NumAbonosLibros.TabIndex = 19
        Me.Txt_NumAbonosLibros.TabStop = False
        Me.Txt_NumAbonosLibros.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Txt_CargosLibros
        '
        Me.Txt_CargosLibros.BackColor = System.Drawing.Color.Bisque
        Me.Txt_CargosLibros.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Txt_CargosLibros.Location = New System.Drawing.Point(144, 105)
        Me.Txt_CargosLibros.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_CargosLibros.MaxLength = 0
        Me.Txt_CargosLibros.Name = "Txt_CargosLibros"
        Me.Txt_CargosLibros.ReadOnly = True
        Me.Txt_CargosLibros.Size = New System.Drawing.Size(119, 24)
        Me.Txt_CargosLibros.TabIndex = 15
        Me.Txt_CargosLibros.TabStop = False
        Me.Txt_CargosLibros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_NumCargosLibros
        '
        Me.Txt_NumCargosLibros.BackColor = System.Drawing.Color.Bisque
        Me.Txt_NumCargosLibros.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Txt_NumCargosLibros.Location = New System.Drawing.Point(82, 105)
        Me.Txt_NumCargosLibros.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_NumCargosLibros.MaxLength = 0
        Me.Txt_NumCargosLibros.Name = "Txt_NumCargosLibros"
        Me.Txt_NumCargosLibros.ReadOnly = True
        Me.Txt_NumCargosLibros.Size = New System.Drawing.Size(59, 24)
        Me.Txt_NumCargosLibros.TabIndex = 14
        Me.Txt_NumCargosLibros.TabStop = False
        Me.Txt_NumCargosLibros.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.CmdSalir.Location = New System.Drawing.Point(921, 18)
        Me.CmdSalir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(116, 55)
        Me.CmdSalir.TabIndex = 9
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 53)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 17)
        Me.Label5.TabIndex = 259
        Me.Label5.Text = "Cuenta :"
        '
        'CboCuentaConsulta
        '
        Me.CboCuentaConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboCuentaConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCuentaConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboCuentaConsulta.FormattingEnabled = True
        Me.CboCuentaConsulta.Items.AddRange(New Object() {"TODAS"})
        Me.CboCuentaConsulta.Location = New System.Drawing.Point(82, 48)
        Me.CboCuentaConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboCuentaConsulta.Name = "CboCuentaConsulta"
        Me.CboCuentaConsulta.Size = New System.Drawing.Size(594, 25)
        Me.CboCuentaConsulta.TabIndex = 5
        '
        'CmdRefrescar
        '
        Me.CmdRefrescar.BackColor = System.Drawing.Color.White
        Me.CmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefrescar.Image = CType(resources.GetObject("CmdRefrescar.Image"), System.Drawing.Image)
        Me.CmdRefrescar.Location = New System.Drawing.Point(683, 18)
        Me.CmdRefrescar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(116, 55)
        Me.CmdRefrescar.TabIndex = 7
        Me.CmdRefrescar.Text = "Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'ColElimLibros
        '
        Me.ColElimLibros.Frozen = True
        Me.ColElimLibros.HeaderText = "Borrar"
        Me.ColElimLibros.Name = "ColElimLibros"
        Me.ColElimLibros.ToolTipText = "Marca los movimientos en ceros que quieras eliminar"
        Me.ColElimLibros.Width = 55
        '
        'Cmd_EliminarLibros
        '
        Me.Cmd_EliminarLibros.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cmd_EliminarLibros.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Cmd_EliminarLibros.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_EliminarLibros.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Cmd_EliminarLibros.Location = New System.Drawing.Point(4, 232)
        Me.Cmd_EliminarLibros.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Cmd_EliminarLibros.Name = "Cmd_EliminarLibros"
        Me.Cmd_EliminarLibros.Size = New System.Drawing.Size(230, 28)
        Me.Cmd_EliminarLibros.TabIndex = 14
        Me.Cmd_EliminarLibros.Text = "&Eliminar Movimientos Marcados"
        Me.Cmd_EliminarLibros.UseVisualStyleBackColor = False
        '
        'ColConciliarLibros
        '
        Me.ColConciliarLibros.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColConciliarLibros.Frozen = True
        Me.ColConciliarLibros.HeaderText = "Conc"
        Me.ColConciliarLibros.Name = "ColConciliarLibros"
        Me.ColConciliarLibros.Width = 69
        '
        'ColFechaLibros
        '
        Me.ColFechaLibros.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        dataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ColFechaLibros.DefaultCellStyle = dataGridViewCellStyle5
        Me.ColFechaLibros.Frozen = True
        Me.ColFechaLibros.HeaderText = "Fecha"
        Me.ColFechaLibros.Name = "ColFechaLibros"
        Me.ColFechaLibros.Width = 76
        '
        'ColReferenciaLibros
        '
        Me.ColReferenciaLibros.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColReferenciaLibros.HeaderText = "Referencia"
        Me.ColReferenciaLibros.Name = "ColReferenciaLibros"
        Me.ColReferenciaLibros.Width = 106
        '
        'ColFechaLibrosBancos
        '
        Me.ColFechaLibrosBancos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaLibrosBancos.HeaderText = "Fecha_Banco"
        Me.ColFechaLibrosBancos.Name = "ColFechaLibrosBancos"
        Me.ColFechaLibrosBancos.Width = 124
        '
        'ColCargoLibros
        '
        Me.ColCargoLibros.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCargoLibros.HeaderText = "Cargo"
        Me.ColCargoLibros.Name = "ColCargoLibros"
        Me.ColCargoLibros.Width = 75
        '
        'ColAbonoLibros
        '
        Me.ColAbonoLibros.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColAbonoLibros.HeaderText = "Abono"
        Me.ColAbonoLibros.Name = "ColAbonoLibros"
        Me.ColAbonoLibros.Width = 78
        '
        'ColConceptoLibros
        '
        Me.ColConceptoLibros.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColConceptoLibros.HeaderText = "Concepto"
        Me.ColConceptoLibros.Name = "ColConceptoLibros"
        Me.ColConceptoLibros.Width = 97
        '
        'ColNombreLibros
        '
        Me.ColNombreLibros.HeaderText = "Nombre"
        Me.ColNombreLibros.Name = "ColNombreLibros"
        Me.ColNombreLibros.Width = 200
        '
        'ColClaveLibros
        '
        Me.ColClaveLibros.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColClaveLibros.HeaderText = "Clave"
        Me.ColClaveLibros.Name = "ColClaveLibros"
        Me.ColClaveLibros.Width = 72
        '
        'ColSistemaLibros
        '
        Me.ColSistemaLibros.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSistemaLibros.HeaderText = "Sistema"
        Me.ColSistemaLibros.Name = "ColSistemaLibros"
        Me.ColSistemaLibros.Width = 87
        '
        'ColMovimientoLibros
        '
        Me.ColMovimientoLibros.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMovimientoLibros.HeaderText = "Movimiento"
        Me.ColMovimientoLibros.Name = "ColMovimientoLibros"
        Me.ColMovimientoLibros.Width = 108
        '
        'ColAutonumSucLibros
        '
        Me.ColAutonumSucLibros.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColAutonumSucLibros.HeaderText = "AutonumSuc"
        Me.ColAutonumSucLibros.Name = "ColAutonumSucLibros"
        Me.ColAutonumSucLibros.Width = 117
        '
        'ColPolizaLibros
        '
        Me.ColPolizaLibros.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPolizaLibros.HeaderText = "Poliza"
        Me.ColPolizaLibros.Name = "ColPolizaLibros"
        Me.ColPolizaLibros.Width = 75
        '
        'ColFechaPolizaLibros
        '
        Me.ColFechaPolizaLibros.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaPolizaLibros.HeaderText = "Fecha_Poliza"
        Me.ColFechaPolizaLibros.Name = "ColFechaPolizaLibros"
        Me.ColFechaPolizaLibros.Width = 122
        '
        'Col_Id_Cliente
        '
        Me.Col_Id_Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader
        Me.Col_Id_Cliente.HeaderText = "Id_Cliente"
        Me.Col_Id_Cliente.Name = "Col_Id_Cliente"
        Me.Col_Id_Cliente.Width = 5
        '
        'Col_Cliente
        '
        Me.Col_Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Cliente.HeaderText = "Cliente"
        Me.Col_Cliente.Name = "Col_Cliente"
        Me.Col_Cliente.Width = 80
        '
        'Col_RFC
        '
        Me.Col_RFC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_RFC.HeaderText = "RFC"
        Me.Col_RFC.Name = "Col_RFC"
        Me.Col_RFC.Width = 64
        '
        'Col_c_FormaPago
        '
        Me.Col_c_FormaPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_c_FormaPago.HeaderText = "c_FormaPago"
        Me.Col_c_FormaPago.Name = "Col_c_FormaPago"
        Me.Col_c_FormaPago.Visible = False
        Me.Col_c_FormaPago.Width = 125
        '
        'Col_FormaPago
        '
        Me.Col_FormaPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_FormaPago.HeaderText = "FormaPago"
        Me.Col_FormaPago.Name = "Col_FormaPago"
        Me.Col_FormaPago.Width = 110
        '
        'frmConciliacionManual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1358, 634)
        Me.Controls.Add(Me.SSTab)
        Me.Controls.Add(Me.FrameConsultas)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmConciliacionManual"
        Me.Text = "Conciliacion Bancaria Manual ( Libros y Bancos )"
        Me.SSTab.ResumeLayout(False)
        Me.TabTablas.ResumeLayout(False)
        CType(Me.GridBancos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLibros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SSTab As System.Windows.Forms.TabControl
    Friend WithEvents TabTablas As System.Windows.Forms.TabPage
    Friend WithEvents GridBancos As System.Windows.Forms.DataGridView
    Friend WithEvents GridLibros As System.Windows.Forms.DataGridView
    Friend WithEvents ColElimLibros As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents Cmd_EliminarLibros As System.Windows.Forms.Button
    Friend WithEvents FrameConsultas As System.Windows.Forms.GroupBox
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Friend WithEvents DpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtValorMaximo As System.Windows.Forms.TextBox
    Friend WithEvents TxtValorMinimo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Txt_TotalBancos As System.Windows.Forms.TextBox
    Friend WithEvents Txt_TotalLibros As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Txt_AbonosBancos As System.Windows.Forms.TextBox
    Friend WithEvents Txt_NumAbonosBancos As System.Windows.Forms.TextBox
    Friend WithEvents Txt_CargosBancos As System.Windows.Forms.TextBox
    Friend WithEvents Txt_NumCargosBancos As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt_AbonosLibros As System.Windows.Forms.TextBox
    Friend WithEvents Txt_NumAbonosLibros As System.Windows.Forms.TextBox
    Friend WithEvents Txt_CargosLibros As System.Windows.Forms.TextBox
    Friend WithEvents Txt_NumCargosLibros As System.Windows.Forms.TextBox
    Private WithEvents CmdSalir As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CboCuentaConsulta As System.Windows.Forms.ComboBox
    Private WithEvents CmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents Txt_Diferencia As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Cmd_Limpiar As System.Windows.Forms.Button
    Private WithEvents Cmd_Conciliar As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents Cmd_AmarrarMovimientos As System.Windows.Forms.Button
    Friend WithEvents ChkUsarCantidades As System.Windows.Forms.RadioButton
    Friend WithEvents ChkUsarReferencia As System.Windows.Forms.RadioButton
    Private WithEvents BtnExporta_a_Excel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoBancos As System.Windows.Forms.RadioButton
    Friend WithEvents rdoLibros As System.Windows.Forms.RadioButton
    Friend WithEvents ColConciliarBancos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaBancos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReferenciaBancos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaBancosBancos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCargoBancos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAbonoBancos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColConceptoBancos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreBancos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColClaveBancos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSistemaBancos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMovimientoBancos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAutoNumSucBancos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPolizaBancos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaPolizaBancos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColConciliarLibros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaLibros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReferenciaLibros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaLibrosBancos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCargoLibros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAbonoLibros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColConceptoLibros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreLibros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColClaveLibros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSistemaLibros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMovimientoLibros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAutonumSucLibros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPolizaLibros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaPolizaLibros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Id_Cliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Cliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_RFC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_c_FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
