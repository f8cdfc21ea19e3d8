<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCancelacionSaldosMenores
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCancelacionSaldosMenores))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Cmd_Conciliar = New System.Windows.Forms.Button()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtValorMinimo = New System.Windows.Forms.TextBox()
        Me.Txt_AbonosSaldo = New System.Windows.Forms.TextBox()
        Me.Txt_TotAbonos = New System.Windows.Forms.TextBox()
        Me.Txt_CargosSaldo = New System.Windows.Forms.TextBox()
        Me.Txt_TotCargos = New System.Windows.Forms.TextBox()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.TabTablas = New System.Windows.Forms.TabPage()
        Me.GridLibros = New System.Windows.Forms.DataGridView()
        Me.ColId_Sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCveDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCargoLibros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAbonoLibros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.rbAbonos = New System.Windows.Forms.RadioButton()
        Me.rbCargos = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboSucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TxtClienteConsulta = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnBuscaClienteConsulta = New System.Windows.Forms.Button()
        Me.TxtNombreClienteConsulta = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.cboMonedaConsulta = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTipoCambio = New System.Windows.Forms.TextBox()
        Me.TabTablas.SuspendLayout()
        CType(Me.GridLibros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cmd_Conciliar
        '
        Me.Cmd_Conciliar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cmd_Conciliar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Cmd_Conciliar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cmd_Conciliar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_Conciliar.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Cmd_Conciliar.Image = CType(resources.GetObject("Cmd_Conciliar.Image"), System.Drawing.Image)
        Me.Cmd_Conciliar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_Conciliar.Location = New System.Drawing.Point(737, 99)
        Me.Cmd_Conciliar.Margin = New System.Windows.Forms.Padding(4)
        Me.Cmd_Conciliar.Name = "Cmd_Conciliar"
        Me.Cmd_Conciliar.Size = New System.Drawing.Size(181, 57)
        Me.Cmd_Conciliar.TabIndex = 13
        Me.Cmd_Conciliar.Text = "Cancelar"
        Me.Cmd_Conciliar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Conciliar.UseVisualStyleBackColor = False
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(15, 11)
        Me.Barra.Margin = New System.Windows.Forms.Padding(4)
        Me.Barra.Maximum = 1
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(663, 12)
        Me.Barra.Step = 1
        Me.Barra.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(575, 36)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 17)
        Me.Label2.TabIndex = 392
        Me.Label2.Text = "Importe   :"
        Me.Label2.Visible = False
        '
        'TxtValorMinimo
        '
        Me.TxtValorMinimo.BackColor = System.Drawing.Color.White
        Me.TxtValorMinimo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtValorMinimo.Location = New System.Drawing.Point(556, 61)
        Me.TxtValorMinimo.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtValorMinimo.MaxLength = 12
        Me.TxtValorMinimo.Name = "TxtValorMinimo"
        Me.TxtValorMinimo.Size = New System.Drawing.Size(125, 24)
        Me.TxtValorMinimo.TabIndex = 18
        Me.TxtValorMinimo.Text = "0.00"
        Me.TxtValorMinimo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtValorMinimo.Visible = False
        '
        'Txt_AbonosSaldo
        '
        Me.Txt_AbonosSaldo.BackColor = System.Drawing.Color.OldLace
        Me.Txt_AbonosSaldo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Txt_AbonosSaldo.ForeColor = System.Drawing.Color.DarkOrange
        Me.Txt_AbonosSaldo.Location = New System.Drawing.Point(951, 62)
        Me.Txt_AbonosSaldo.Margin = New System.Windows.Forms.Padding(4)
        Me.Txt_AbonosSaldo.MaxLength = 0
        Me.Txt_AbonosSaldo.Name = "Txt_AbonosSaldo"
        Me.Txt_AbonosSaldo.ReadOnly = True
        Me.Txt_AbonosSaldo.Size = New System.Drawing.Size(90, 24)
        Me.Txt_AbonosSaldo.TabIndex = 20
        Me.Txt_AbonosSaldo.TabStop = False
        Me.Txt_AbonosSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TotAbonos
        '
        Me.Txt_TotAbonos.BackColor = System.Drawing.Color.OldLace
        Me.Txt_TotAbonos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Txt_TotAbonos.ForeColor = System.Drawing.Color.DarkOrange
        Me.Txt_TotAbonos.Location = New System.Drawing.Point(825, 62)
        Me.Txt_TotAbonos.Margin = New System.Windows.Forms.Padding(4)
        Me.Txt_TotAbonos.MaxLength = 0
        Me.Txt_TotAbonos.Name = "Txt_TotAbonos"
        Me.Txt_TotAbonos.ReadOnly = True
        Me.Txt_TotAbonos.Size = New System.Drawing.Size(113, 24)
        Me.Txt_TotAbonos.TabIndex = 19
        Me.Txt_TotAbonos.TabStop = False
        Me.Txt_TotAbonos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Txt_CargosSaldo
        '
        Me.Txt_CargosSaldo.BackColor = System.Drawing.Color.MintCream
        Me.Txt_CargosSaldo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Txt_CargosSaldo.ForeColor = System.Drawing.Color.DarkGreen
        Me.Txt_CargosSaldo.Location = New System.Drawing.Point(951, 32)
        Me.Txt_CargosSaldo.Margin = New System.Windows.Forms.Padding(4)
        Me.Txt_CargosSaldo.MaxLength = 0
        Me.Txt_CargosSaldo.Name = "Txt_CargosSaldo"
        Me.Txt_CargosSaldo.ReadOnly = True
        Me.Txt_CargosSaldo.Size = New System.Drawing.Size(90, 24)
        Me.Txt_CargosSaldo.TabIndex = 15
        Me.Txt_CargosSaldo.TabStop = False
        Me.Txt_CargosSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TotCargos
        '
        Me.Txt_TotCargos.BackColor = System.Drawing.Color.MintCream
        Me.Txt_TotCargos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Txt_TotCargos.ForeColor = System.Drawing.Color.DarkGreen
        Me.Txt_TotCargos.Location = New System.Drawing.Point(825, 32)
        Me.Txt_TotCargos.Margin = New System.Windows.Forms.Padding(4)
        Me.Txt_TotCargos.MaxLength = 0
        Me.Txt_TotCargos.Name = "Txt_TotCargos"
        Me.Txt_TotCargos.ReadOnly = True
        Me.Txt_TotCargos.Size = New System.Drawing.Size(113, 24)
        Me.Txt_TotCargos.TabIndex = 14
        Me.Txt_TotCargos.TabStop = False
        Me.Txt_TotCargos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.CmdSalir.Location = New System.Drawing.Point(925, 100)
        Me.CmdSalir.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(116, 55)
        Me.CmdSalir.TabIndex = 9
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'CmdRefrescar
        '
        Me.CmdRefrescar.BackColor = System.Drawing.Color.White
        Me.CmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefrescar.Image = CType(resources.GetObject("CmdRefrescar.Image"), System.Drawing.Image)
        Me.CmdRefrescar.Location = New System.Drawing.Point(613, 99)
        Me.CmdRefrescar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(116, 55)
        Me.CmdRefrescar.TabIndex = 7
        Me.CmdRefrescar.Text = "Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'TabTablas
        '
        Me.TabTablas.Controls.Add(Me.GridLibros)
        Me.TabTablas.Location = New System.Drawing.Point(4, 25)
        Me.TabTablas.Margin = New System.Windows.Forms.Padding(4)
        Me.TabTablas.Name = "TabTablas"
        Me.TabTablas.Padding = New System.Windows.Forms.Padding(4)
        Me.TabTablas.Size = New System.Drawing.Size(1039, 295)
        Me.TabTablas.TabIndex = 0
        Me.TabTablas.UseVisualStyleBackColor = True
        '
        'GridLibros
        '
        Me.GridLibros.AllowUserToAddRows = False
        Me.GridLibros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridLibros.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColId_Sucursal, Me.ColCveDocumento, Me.ColFecha, Me.ColId_Cliente, Me.ColNombre, Me.ColCargoLibros, Me.ColAbonoLibros, Me.ColSaldo})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridLibros.DefaultCellStyle = DataGridViewCellStyle1
        Me.GridLibros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridLibros.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridLibros.Location = New System.Drawing.Point(4, 4)
        Me.GridLibros.Margin = New System.Windows.Forms.Padding(4)
        Me.GridLibros.Name = "GridLibros"
        Me.GridLibros.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridLibros.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridLibros.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.GridLibros.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridLibros.Size = New System.Drawing.Size(1031, 287)
        Me.GridLibros.StandardTab = True
        Me.GridLibros.TabIndex = 1
        '
        'ColId_Sucursal
        '
        Me.ColId_Sucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Sucursal.Frozen = True
        Me.ColId_Sucursal.HeaderText = "Sucursal"
        Me.ColId_Sucursal.Name = "ColId_Sucursal"
        Me.ColId_Sucursal.Width = 92
        '
        'ColCveDocumento
        '
        Me.ColCveDocumento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCveDocumento.Frozen = True
        Me.ColCveDocumento.HeaderText = "CveDocumento"
        Me.ColCveDocumento.Name = "ColCveDocumento"
        Me.ColCveDocumento.Width = 133
        '
        'ColFecha
        '
        Me.ColFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ColFecha.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColFecha.Frozen = True
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.Width = 76
        '
        'ColId_Cliente
        '
        Me.ColId_Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Cliente.HeaderText = "Id_Cliente"
        Me.ColId_Cliente.Name = "ColId_Cliente"
        Me.ColId_Cliente.Width = 99
        '
        'ColNombre
        '
        Me.ColNombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNombre.HeaderText = "Nombre"
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.Width = 87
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
        'ColSaldo
        '
        Me.ColSaldo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSaldo.HeaderText = "Saldo"
        Me.ColSaldo.Name = "ColSaldo"
        Me.ColSaldo.Width = 73
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabTablas)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(4)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1047, 324)
        Me.SSTab.TabIndex = 4
        '
        'FrameConsultas
        '
        Me.FrameConsultas.Controls.Add(Me.txtTipoCambio)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Controls.Add(Me.cboMonedaConsulta)
        Me.FrameConsultas.Controls.Add(Me.rbAbonos)
        Me.FrameConsultas.Controls.Add(Me.rbCargos)
        Me.FrameConsultas.Controls.Add(Me.Label5)
        Me.FrameConsultas.Controls.Add(Me.Label3)
        Me.FrameConsultas.Controls.Add(Me.CboSucursalConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label47)
        Me.FrameConsultas.Controls.Add(Me.TxtClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label1)
        Me.FrameConsultas.Controls.Add(Me.BtnBuscaClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.TxtNombreClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label14)
        Me.FrameConsultas.Controls.Add(Me.Label4)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFin)
        Me.FrameConsultas.Controls.Add(Me.DpFechaIni)
        Me.FrameConsultas.Controls.Add(Me.Cmd_Conciliar)
        Me.FrameConsultas.Controls.Add(Me.Barra)
        Me.FrameConsultas.Controls.Add(Me.Label2)
        Me.FrameConsultas.Controls.Add(Me.TxtValorMinimo)
        Me.FrameConsultas.Controls.Add(Me.Txt_AbonosSaldo)
        Me.FrameConsultas.Controls.Add(Me.Txt_TotAbonos)
        Me.FrameConsultas.Controls.Add(Me.Txt_CargosSaldo)
        Me.FrameConsultas.Controls.Add(Me.Txt_TotCargos)
        Me.FrameConsultas.Controls.Add(Me.CmdSalir)
        Me.FrameConsultas.Controls.Add(Me.CmdRefrescar)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameConsultas.Location = New System.Drawing.Point(0, 343)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.Size = New System.Drawing.Size(1047, 161)
        Me.FrameConsultas.TabIndex = 5
        Me.FrameConsultas.TabStop = False
        '
        'rbAbonos
        '
        Me.rbAbonos.AutoSize = True
        Me.rbAbonos.Location = New System.Drawing.Point(747, 64)
        Me.rbAbonos.Name = "rbAbonos"
        Me.rbAbonos.Size = New System.Drawing.Size(77, 21)
        Me.rbAbonos.TabIndex = 566
        Me.rbAbonos.TabStop = True
        Me.rbAbonos.Text = "Abonos"
        Me.rbAbonos.UseVisualStyleBackColor = True
        '
        'rbCargos
        '
        Me.rbCargos.AutoSize = True
        Me.rbCargos.Location = New System.Drawing.Point(747, 34)
        Me.rbCargos.Name = "rbCargos"
        Me.rbCargos.Size = New System.Drawing.Size(74, 21)
        Me.rbCargos.TabIndex = 565
        Me.rbCargos.TabStop = True
        Me.rbCargos.Text = "Cargos"
        Me.rbCargos.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(849, 11)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 17)
        Me.Label5.TabIndex = 564
        Me.Label5.Text = "Total"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(968, 11)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 17)
        Me.Label3.TabIndex = 563
        Me.Label3.Text = "Saldos"
        '
        'CboSucursalConsulta
        '
        Me.CboSucursalConsulta.BackColor = System.Drawing.Color.White
        Me.CboSucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursalConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSucursalConsulta.FormattingEnabled = True
        Me.CboSucursalConsulta.Items.AddRange(New Object() {"TODAS"})
        Me.CboSucursalConsulta.Location = New System.Drawing.Point(86, 33)
        Me.CboSucursalConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboSucursalConsulta.Name = "CboSucursalConsulta"
        Me.CboSucursalConsulta.Size = New System.Drawing.Size(248, 25)
        Me.CboSucursalConsulta.TabIndex = 561
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label47.Location = New System.Drawing.Point(1, 37)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(75, 17)
        Me.Label47.TabIndex = 562
        Me.Label47.Text = "Sucursal :"
        '
        'TxtClienteConsulta
        '
        Me.TxtClienteConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtClienteConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtClienteConsulta.Location = New System.Drawing.Point(91, 93)
        Me.TxtClienteConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtClienteConsulta.MaxLength = 6
        Me.TxtClienteConsulta.Name = "TxtClienteConsulta"
        Me.TxtClienteConsulta.Size = New System.Drawing.Size(92, 24)
        Me.TxtClienteConsulta.TabIndex = 557
        Me.TxtClienteConsulta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label1.Location = New System.Drawing.Point(5, 100)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 17)
        Me.Label1.TabIndex = 560
        Me.Label1.Text = "Cliente     :"
        '
        'BtnBuscaClienteConsulta
        '
        Me.BtnBuscaClienteConsulta.Image = CType(resources.GetObject("BtnBuscaClienteConsulta.Image"), System.Drawing.Image)
        Me.BtnBuscaClienteConsulta.Location = New System.Drawing.Point(186, 92)
        Me.BtnBuscaClienteConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBuscaClienteConsulta.Name = "BtnBuscaClienteConsulta"
        Me.BtnBuscaClienteConsulta.Size = New System.Drawing.Size(28, 28)
        Me.BtnBuscaClienteConsulta.TabIndex = 558
        Me.BtnBuscaClienteConsulta.UseVisualStyleBackColor = True
        '
        'TxtNombreClienteConsulta
        '
        Me.TxtNombreClienteConsulta.BackColor = System.Drawing.Color.White
        Me.TxtNombreClienteConsulta.Enabled = False
        Me.TxtNombreClienteConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreClienteConsulta.Location = New System.Drawing.Point(8, 125)
        Me.TxtNombreClienteConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtNombreClienteConsulta.Name = "TxtNombreClienteConsulta"
        Me.TxtNombreClienteConsulta.Size = New System.Drawing.Size(372, 24)
        Me.TxtNombreClienteConsulta.TabIndex = 559
        Me.TxtNombreClienteConsulta.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Green
        Me.Label14.Location = New System.Drawing.Point(383, 64)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(31, 17)
        Me.Label14.TabIndex = 556
        Me.Label14.Text = "A  :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(383, 40)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(31, 17)
        Me.Label4.TabIndex = 555
        Me.Label4.Text = "De:"
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(423, 62)
        Me.DpFechaFin.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(125, 23)
        Me.DpFechaFin.TabIndex = 554
        '
        'DpFechaIni
        '
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIni.Location = New System.Drawing.Point(423, 33)
        Me.DpFechaIni.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(125, 23)
        Me.DpFechaIni.TabIndex = 553
        '
        'cboMonedaConsulta
        '
        Me.cboMonedaConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboMonedaConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonedaConsulta.FormattingEnabled = True
        Me.cboMonedaConsulta.Location = New System.Drawing.Point(86, 63)
        Me.cboMonedaConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMonedaConsulta.MaxLength = 20
        Me.cboMonedaConsulta.Name = "cboMonedaConsulta"
        Me.cboMonedaConsulta.Size = New System.Drawing.Size(177, 25)
        Me.cboMonedaConsulta.TabIndex = 567
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label6.Location = New System.Drawing.Point(3, 67)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 17)
        Me.Label6.TabIndex = 568
        Me.Label6.Text = "Moneda   :"
        '
        'txtTipoCambio
        '
        Me.txtTipoCambio.BackColor = System.Drawing.Color.White
        Me.txtTipoCambio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoCambio.Location = New System.Drawing.Point(296, 62)
        Me.txtTipoCambio.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTipoCambio.Name = "txtTipoCambio"
        Me.txtTipoCambio.Size = New System.Drawing.Size(60, 24)
        Me.txtTipoCambio.TabIndex = 569
        Me.txtTipoCambio.TabStop = False
        Me.txtTipoCambio.Text = "1"
        Me.txtTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmCancelacionSaldosMenores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1047, 504)
        Me.Controls.Add(Me.SSTab)
        Me.Controls.Add(Me.FrameConsultas)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmCancelacionSaldosMenores"
        Me.Text = "Cancelacion de Saldos Menores "
        Me.TabTablas.ResumeLayout(False)
        CType(Me.GridLibros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab.ResumeLayout(False)
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Cmd_Conciliar As System.Windows.Forms.Button
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtValorMinimo As System.Windows.Forms.TextBox
    Friend WithEvents Txt_AbonosSaldo As System.Windows.Forms.TextBox
    Friend WithEvents Txt_TotAbonos As System.Windows.Forms.TextBox
    Friend WithEvents Txt_CargosSaldo As System.Windows.Forms.TextBox
    Friend WithEvents Txt_TotCargos As System.Windows.Forms.TextBox
    Private WithEvents CmdSalir As System.Windows.Forms.Button
    Private WithEvents CmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents TabTablas As System.Windows.Forms.TabPage
    Friend WithEvents GridLibros As System.Windows.Forms.DataGridView
    Friend WithEvents SSTab As System.Windows.Forms.TabControl
    Friend WithEvents FrameConsultas As System.Windows.Forms.GroupBox
    Friend WithEvents CboSucursalConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TxtClienteConsulta As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnBuscaClienteConsulta As System.Windows.Forms.Button
    Friend WithEvents TxtNombreClienteConsulta As System.Windows.Forms.TextBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents DpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents ColId_Sucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCveDocumento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColId_Cliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCargoLibros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAbonoLibros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSaldo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbAbonos As System.Windows.Forms.RadioButton
    Friend WithEvents rbCargos As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboMonedaConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents txtTipoCambio As System.Windows.Forms.TextBox
End Class
