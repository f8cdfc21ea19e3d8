<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRbtsConfigArticulos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRbtsConfigArticulos))
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabConsulta = New System.Windows.Forms.TabPage()
        Me.FrmDatos = New System.Windows.Forms.GroupBox()
        Me.txtUVta = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CboCalculoPor = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodigoProveedor = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnQuitar = New System.Windows.Forms.Button()
        Me.BtnAgregar = New System.Windows.Forms.Button()
        Me.btnBuscaArtiDet = New System.Windows.Forms.Button()
        Me.txtNomArticuloDet = New System.Windows.Forms.TextBox()
        Me.TxtArticuloDet = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColArticulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCodProv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnidad_Vta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCalcularPor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtFiltro = New System.Windows.Forms.TextBox()
        Me.SSTab.SuspendLayout()
        Me.TabConsulta.SuspendLayout()
        Me.FrmDatos.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameConsultas.SuspendLayout()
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
        Me.SSTab.Size = New System.Drawing.Size(1045, 482)
        Me.SSTab.TabIndex = 0
        '
        'TabConsulta
        '
        Me.TabConsulta.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabConsulta.Controls.Add(Me.FrmDatos)
        Me.TabConsulta.Controls.Add(Me.Grid)
        Me.TabConsulta.Controls.Add(Me.FrameConsultas)
        Me.TabConsulta.Location = New System.Drawing.Point(4, 25)
        Me.TabConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.TabConsulta.Name = "TabConsulta"
        Me.TabConsulta.Padding = New System.Windows.Forms.Padding(4)
        Me.TabConsulta.Size = New System.Drawing.Size(1037, 453)
        Me.TabConsulta.TabIndex = 0
        Me.TabConsulta.Text = "Consulta de Informacion"
        '
        'FrmDatos
        '
        Me.FrmDatos.BackColor = System.Drawing.Color.White
        Me.FrmDatos.Controls.Add(Me.txtUVta)
        Me.FrmDatos.Controls.Add(Me.Label18)
        Me.FrmDatos.Controls.Add(Me.CboCalculoPor)
        Me.FrmDatos.Controls.Add(Me.Label2)
        Me.FrmDatos.Controls.Add(Me.txtCodigoProveedor)
        Me.FrmDatos.Controls.Add(Me.Label1)
        Me.FrmDatos.Controls.Add(Me.BtnQuitar)
        Me.FrmDatos.Controls.Add(Me.BtnAgregar)
        Me.FrmDatos.Controls.Add(Me.btnBuscaArtiDet)
        Me.FrmDatos.Controls.Add(Me.txtNomArticuloDet)
        Me.FrmDatos.Controls.Add(Me.TxtArticuloDet)
        Me.FrmDatos.Controls.Add(Me.Label34)
        Me.FrmDatos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrmDatos.Location = New System.Drawing.Point(651, 5)
        Me.FrmDatos.Margin = New System.Windows.Forms.Padding(4)
        Me.FrmDatos.Name = "FrmDatos"
        Me.FrmDatos.Padding = New System.Windows.Forms.Padding(4)
        Me.FrmDatos.Size = New System.Drawing.Size(378, 368)
        Me.FrmDatos.TabIndex = 2
        Me.FrmDatos.TabStop = False
        Me.FrmDatos.Text = "AgregarArticulos"
        '
        'txtUVta
        '
        Me.txtUVta.BackColor = System.Drawing.Color.White
        Me.txtUVta.Enabled = False
        Me.txtUVta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUVta.Location = New System.Drawing.Point(106, 126)
        Me.txtUVta.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUVta.Name = "txtUVta"
        Me.txtUVta.Size = New System.Drawing.Size(144, 24)
        Me.txtUVta.TabIndex = 495
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(2, 129)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(89, 17)
        Me.Label18.TabIndex = 494
        Me.Label18.Text = "Unidad Venta"
        '
        'CboCalculoPor
        '
        Me.CboCalculoPor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboCalculoPor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboCalculoPor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboCalculoPor.Enabled = False
        Me.CboCalculoPor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboCalculoPor.FormattingEnabled = True
        Me.CboCalculoPor.Items.AddRange(New Object() {"Unidad Vta", "Litros"})
        Me.CboCalculoPor.Location = New System.Drawing.Point(106, 165)
        Me.CboCalculoPor.Margin = New System.Windows.Forms.Padding(4)
        Me.CboCalculoPor.Name = "CboCalculoPor"
        Me.CboCalculoPor.Size = New System.Drawing.Size(169, 25)
        Me.CboCalculoPor.TabIndex = 493
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 168)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 17)
        Me.Label2.TabIndex = 492
        Me.Label2.Text = "Calcular Por   :"
        '
        'txtCodigoProveedor
        '
        Me.txtCodigoProveedor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodigoProveedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigoProveedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoProveedor.Location = New System.Drawing.Point(234, 51)
        Me.txtCodigoProveedor.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoProveedor.Multiline = True
        Me.txtCodigoProveedor.Name = "txtCodigoProveedor"
        Me.txtCodigoProveedor.Size = New System.Drawing.Size(136, 25)
        Me.txtCodigoProveedor.TabIndex = 489
        Me.txtCodigoProveedor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(237, 30)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 17)
        Me.Label1.TabIndex = 490
        Me.Label1.Text = "Codigo Proveedor :"
        '
        'BtnQuitar
        '
        Me.BtnQuitar.BackColor = System.Drawing.Color.White
        Me.BtnQuitar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnQuitar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnQuitar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnQuitar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnQuitar.Image = CType(resources.GetObject("BtnQuitar.Image"), System.Drawing.Image)
        Me.BtnQuitar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnQuitar.Location = New System.Drawing.Point(270, 238)
        Me.BtnQuitar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnQuitar.Name = "BtnQuitar"
        Me.BtnQuitar.Size = New System.Drawing.Size(100, 43)
        Me.BtnQuitar.TabIndex = 488
        Me.BtnQuitar.Text = "Quitar"
        Me.BtnQuitar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnQuitar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnQuitar.UseVisualStyleBackColor = False
        '
        'BtnAgregar
        '
        Me.BtnAgregar.BackColor = System.Drawing.Color.White
        Me.BtnAgregar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnAgregar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnAgregar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAgregar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAgregar.Image = CType(resources.GetObject("BtnAgregar.Image"), System.Drawing.Image)
        Me.BtnAgregar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAgregar.Location = New System.Drawing.Point(162, 238)
        Me.BtnAgregar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAgregar.Name = "BtnAgregar"
        Me.BtnAgregar.Size = New System.Drawing.Size(100, 43)
        Me.BtnAgregar.TabIndex = 487
        Me.BtnAgregar.Text = "A&gregar"
        Me.BtnAgregar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAgregar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnAgregar.UseVisualStyleBackColor = False
        '
        'btnBuscaArtiDet
        '
        Me.btnBuscaArtiDet.Image = CType(resources.GetObject("btnBuscaArtiDet.Image"), System.Drawing.Image)
        Me.btnBuscaArtiDet.Location = New System.Drawing.Point(137, 51)
        Me.btnBuscaArtiDet.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBuscaArtiDet.Name = "btnBuscaArtiDet"
        Me.btnBuscaArtiDet.Size = New System.Drawing.Size(31, 28)
        Me.btnBuscaArtiDet.TabIndex = 482
        Me.btnBuscaArtiDet.UseVisualStyleBackColor = True
        '
        'txtNomArticuloDet
        '
        Me.txtNomArticuloDet.BackColor = System.Drawing.Color.White
        Me.txtNomArticuloDet.Enabled = False
        Me.txtNomArticuloDet.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomArticuloDet.Location = New System.Drawing.Point(10, 84)
        Me.txtNomArticuloDet.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNomArticuloDet.Name = "txtNomArticuloDet"
        Me.txtNomArticuloDet.Size = New System.Drawing.Size(360, 24)
        Me.txtNomArticuloDet.TabIndex = 483
        '
        'TxtArticuloDet
        '
        Me.TxtArticuloDet.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtArticuloDet.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArticuloDet.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtArticuloDet.Location = New System.Drawing.Point(10, 51)
        Me.TxtArticuloDet.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtArticuloDet.Multiline = True
        Me.TxtArticuloDet.Name = "TxtArticuloDet"
        Me.TxtArticuloDet.Size = New System.Drawing.Size(119, 25)
        Me.TxtArticuloDet.TabIndex = 481
        Me.TxtArticuloDet.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(7, 30)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(137, 17)
        Me.Label34.TabIndex = 485
        Me.Label34.Text = "Codigo Interno        :"
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColArticulo, Me.ColCodProv, Me.ColUnidad_Vta, Me.ColCalcularPor, Me.ColDescripcion, Me.ColFum, Me.ColUsuario})
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(3, 4)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4)
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersVisible = False
        Me.Grid.Size = New System.Drawing.Size(640, 369)
        Me.Grid.TabIndex = 1
        '
        'ColArticulo
        '
        Me.ColArticulo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColArticulo.HeaderText = "Articulo"
        Me.ColArticulo.Name = "ColArticulo"
        Me.ColArticulo.Width = 84
        '
        'ColCodProv
        '
        Me.ColCodProv.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCodProv.HeaderText = "Codigo Proveedor"
        Me.ColCodProv.Name = "ColCodProv"
        Me.ColCodProv.Width = 138
        '
        'ColUnidad_Vta
        '
        Me.ColUnidad_Vta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColUnidad_Vta.HeaderText = "UnidadVta"
        Me.ColUnidad_Vta.Name = "ColUnidad_Vta"
        Me.ColUnidad_Vta.Width = 103
        '
        'ColCalcularPor
        '
        Me.ColCalcularPor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCalcularPor.HeaderText = "Calcular Por"
        Me.ColCalcularPor.Name = "ColCalcularPor"
        Me.ColCalcularPor.Width = 105
        '
        'ColDescripcion
        '
        Me.ColDescripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDescripcion.HeaderText = "Descripcion"
        Me.ColDescripcion.Name = "ColDescripcion"
        Me.ColDescripcion.Width = 111
        '
        'ColFum
        '
        Me.ColFum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.Name = "ColFum"
        Me.ColFum.Visible = False
        '
        'ColUsuario
        '
        Me.ColUsuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColUsuario.HeaderText = "Usuario"
        Me.ColUsuario.Name = "ColUsuario"
        Me.ColUsuario.Visible = False
        '
        'FrameConsultas
        '
        Me.FrameConsultas.Controls.Add(Me.CmdRefrescar)
        Me.FrameConsultas.Controls.Add(Me.CmdSalir)
        Me.FrameConsultas.Controls.Add(Me.Label10)
        Me.FrameConsultas.Controls.Add(Me.TxtFiltro)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(4, 375)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConsultas.Size = New System.Drawing.Size(1029, 74)
        Me.FrameConsultas.TabIndex = 8
        Me.FrameConsultas.TabStop = False
        '
        'CmdRefrescar
        '
        Me.CmdRefrescar.BackColor = System.Drawing.Color.White
        Me.CmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefrescar.Image = CType(resources.GetObject("CmdRefrescar.Image"), System.Drawing.Image)
        Me.CmdRefrescar.Location = New System.Drawing.Point(652, 16)
        Me.CmdRefrescar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(120, 49)
        Me.CmdRefrescar.TabIndex = 11
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'CmdSalir
        '
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.Location = New System.Drawing.Point(780, 16)
        Me.CmdSalir.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(120, 49)
        Me.CmdSalir.TabIndex = 12
        Me.CmdSalir.Text = "&Salir"
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 18)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(136, 17)
        Me.Label10.TabIndex = 79
        Me.Label10.Text = "Articulo - Descripcion"
        '
        'TxtFiltro
        '
        Me.TxtFiltro.AcceptsReturn = True
        Me.TxtFiltro.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtFiltro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltro.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFiltro.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFiltro.Location = New System.Drawing.Point(9, 39)
        Me.TxtFiltro.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtFiltro.MaxLength = 100
        Me.TxtFiltro.Name = "TxtFiltro"
        Me.TxtFiltro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFiltro.Size = New System.Drawing.Size(460, 24)
        Me.TxtFiltro.TabIndex = 10
        '
        'frmRbtsConfigArticulos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1045, 482)
        Me.Controls.Add(Me.SSTab)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmRbtsConfigArticulos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Catalogo General de Departamentos Para Articulos"
        Me.SSTab.ResumeLayout(False)
        Me.TabConsulta.ResumeLayout(False)
        Me.FrmDatos.ResumeLayout(False)
        Me.FrmDatos.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SSTab As TabControl
    Friend WithEvents TabConsulta As TabPage
    Friend WithEvents FrmDatos As GroupBox
    Friend WithEvents Grid As DataGridView
    Friend WithEvents FrameConsultas As GroupBox
    Private WithEvents CmdRefrescar As Button
    Private WithEvents CmdSalir As Button
    Public WithEvents Label10 As Label
    Public WithEvents TxtFiltro As TextBox
    Friend WithEvents txtCodigoProveedor As TextBox
    Friend WithEvents Label1 As Label
    Private WithEvents BtnQuitar As Button
    Private WithEvents BtnAgregar As Button
    Friend WithEvents btnBuscaArtiDet As Button
    Friend WithEvents txtNomArticuloDet As TextBox
    Friend WithEvents TxtArticuloDet As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents txtUVta As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents CboCalculoPor As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ColArticulo As DataGridViewTextBoxColumn
    Friend WithEvents ColCodProv As DataGridViewTextBoxColumn
    Friend WithEvents ColUnidad_Vta As DataGridViewTextBoxColumn
    Friend WithEvents ColCalcularPor As DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents ColFum As DataGridViewTextBoxColumn
    Friend WithEvents ColUsuario As DataGridViewTextBoxColumn
End Class
