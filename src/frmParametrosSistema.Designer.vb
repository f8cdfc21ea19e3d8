<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParametrosSistema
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
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametrosSistema))
            Me.SSTab = New System.Windows.Forms.TabControl()
            Me.TabConsulta = New System.Windows.Forms.TabPage()
            Me.FrameConsultas = New System.Windows.Forms.GroupBox()
            Me.TxtFiltroColumnas = New System.Windows.Forms.TextBox()
            Me.BtnCancelar = New System.Windows.Forms.Button()
            Me.BtnGuardar = New System.Windows.Forms.Button()
            Me.BtnActivarEdicion = New System.Windows.Forms.Button()
            Me.CmdSalir = New System.Windows.Forms.Button()
            Me.CboUsuarioConsulta = New System.Windows.Forms.ComboBox()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.cmdRefrescar = New System.Windows.Forms.Button()
            Me.Grid = New System.Windows.Forms.DataGridView()
            Me.ColParametro = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.ColValor = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.ColDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.SSTab.SuspendLayout()
            Me.TabConsulta.SuspendLayout()
            Me.FrameConsultas.SuspendLayout()
            CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'SSTab
            '
            Me.SSTab.Controls.Add(Me.TabConsulta)
            Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
            Me.SSTab.Location = New System.Drawing.Point(0, 0)
            Me.SSTab.Name = "SSTab"
            Me.SSTab.SelectedIndex = 0
            Me.SSTab.Size = New System.Drawing.Size(874, 410)
            Me.SSTab.TabIndex = 0
            '
            'TabConsulta
            '
            Me.TabConsulta.Controls.Add(Me.FrameConsultas)
            Me.TabConsulta.Controls.Add(Me.Grid)
            Me.TabConsulta.Location = New System.Drawing.Point(4, 22)
            Me.TabConsulta.Name = "TabConsulta"
            Me.TabConsulta.Padding = New System.Windows.Forms.Padding(3)
            Me.TabConsulta.Size = New System.Drawing.Size(866, 384)
            Me.TabConsulta.TabIndex = 0
            Me.TabConsulta.Text = "Consulta de Informacion"
            Me.TabConsulta.UseVisualStyleBackColor = True
            '
            'FrameConsultas
            '
            Me.FrameConsultas.Controls.Add(Me.TxtFiltroColumnas)
            Me.FrameConsultas.Controls.Add(Me.BtnCancelar)
            Me.FrameConsultas.Controls.Add(Me.BtnGuardar)
            Me.FrameConsultas.Controls.Add(Me.BtnActivarEdicion)
            Me.FrameConsultas.Controls.Add(Me.CmdSalir)
            Me.FrameConsultas.Controls.Add(Me.CboUsuarioConsulta)
            Me.FrameConsultas.Controls.Add(Me.Label6)
            Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
            Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.FrameConsultas.Location = New System.Drawing.Point(3, 321)
            Me.FrameConsultas.Name = "FrameConsultas"
            Me.FrameConsultas.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.FrameConsultas.Size = New System.Drawing.Size(860, 60)
            Me.FrameConsultas.TabIndex = 2
            Me.FrameConsultas.TabStop = False
            '
            'TxtFiltroColumnas
            '
            Me.TxtFiltroColumnas.Enabled = False
            Me.TxtFiltroColumnas.Location = New System.Drawing.Point(5, 32)
            Me.TxtFiltroColumnas.Name = "TxtFiltroColumnas"
            Me.TxtFiltroColumnas.Size = New System.Drawing.Size(250, 20)
            Me.TxtFiltroColumnas.TabIndex = 3
            '
            'BtnCancelar
            '
            Me.BtnCancelar.BackColor = System.Drawing.Color.White
            Me.BtnCancelar.Enabled = False
            Me.BtnCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
            Me.BtnCancelar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.BtnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.BtnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
            Me.BtnCancelar.Location = New System.Drawing.Point(595, 13)
            Me.BtnCancelar.Name = "BtnCancelar"
            Me.BtnCancelar.Size = New System.Drawing.Size(85, 40)
            Me.BtnCancelar.TabIndex = 7
            Me.BtnCancelar.Text = "Cancelar"
            Me.BtnCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
            Me.BtnCancelar.UseVisualStyleBackColor = False
            '
            'BtnGuardar
            '
            Me.BtnGuardar.BackColor = System.Drawing.Color.White
            Me.BtnGuardar.Enabled = False
            Me.BtnGuardar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
            Me.BtnGuardar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.BtnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.BtnGuardar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.BtnGuardar.Image = CType(resources.GetObject("BtnGuardar.Image"), System.Drawing.Image)
            Me.BtnGuardar.Location = New System.Drawing.Point(508, 13)
            Me.BtnGuardar.Name = "BtnGuardar"
            Me.BtnGuardar.Size = New System.Drawing.Size(85, 40)
            Me.BtnGuardar.TabIndex = 6
            Me.BtnGuardar.Text = "Guardar"
            Me.BtnGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
            Me.BtnGuardar.UseVisualStyleBackColor = False
            '
            'BtnActivarEdicion
            '
            Me.BtnActivarEdicion.BackColor = System.Drawing.Color.White
            Me.BtnActivarEdicion.FlatAppearance.BorderColor = System.Drawing.Color.Silver
            Me.BtnActivarEdicion.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.BtnActivarEdicion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.BtnActivarEdicion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.BtnActivarEdicion.Image = CType(resources.GetObject("BtnActivarEdicion.Image"), System.Drawing.Image)
            Me.BtnActivarEdicion.Location = New System.Drawing.Point(380, 13)
            Me.BtnActivarEdicion.Name = "BtnActivarEdicion"
            Me.BtnActivarEdicion.Size = New System.Drawing.Size(126, 40)
            Me.BtnActivarEdicion.TabIndex = 5
            Me.BtnActivarEdicion.Text = "Activar Edicion :"
            Me.BtnActivarEdicion.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
            Me.BtnActivarEdicion.UseVisualStyleBackColor = False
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
            Me.CmdSalir.Location = New System.Drawing.Point(769, 13)
            Me.CmdSalir.Name = "CmdSalir"
            Me.CmdSalir.Size = New System.Drawing.Size(85, 40)
            Me.CmdSalir.TabIndex = 9
            Me.CmdSalir.Text = "Salir"
            Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
            Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.CmdSalir.UseVisualStyleBackColor = False
            '
            'CboUsuarioConsulta
            '
            Me.CboUsuarioConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.CboUsuarioConsulta.Enabled = False
            Me.CboUsuarioConsulta.FormattingEnabled = True
            Me.CboUsuarioConsulta.Items.AddRange(New Object() {"PERCEPCION", "DEDUCCION"})
            Me.CboUsuarioConsulta.Location = New System.Drawing.Point(265, 32)
            Me.CboUsuarioConsulta.MaxLength = 20
            Me.CboUsuarioConsulta.Name = "CboUsuarioConsulta"
            Me.CboUsuarioConsulta.Size = New System.Drawing.Size(110, 21)
            Me.CboUsuarioConsulta.TabIndex = 4
            '
            'Label6
            '
            Me.Label6.AutoSize = True
            Me.Label6.BackColor = System.Drawing.Color.Transparent
            Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
            Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label6.Location = New System.Drawing.Point(262, 16)
            Me.Label6.Name = "Label6"
            Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label6.Size = New System.Drawing.Size(80, 13)
            Me.Label6.TabIndex = 82
            Me.Label6.Text = "Id del Usuario :"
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
            Me.cmdRefrescar.Location = New System.Drawing.Point(682, 13)
            Me.cmdRefrescar.Name = "cmdRefrescar"
            Me.cmdRefrescar.Size = New System.Drawing.Size(85, 40)
            Me.cmdRefrescar.TabIndex = 8
            Me.cmdRefrescar.Text = "&Refrescar"
            Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
            Me.cmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.cmdRefrescar.UseVisualStyleBackColor = False
            '
            'Grid
            '
            Me.Grid.AllowUserToAddRows = False
            Me.Grid.AllowUserToDeleteRows = False
            Me.Grid.BackgroundColor = System.Drawing.Color.White
            Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
            Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColParametro, Me.ColValor, Me.ColDescripcion})
            Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
            Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
            Me.Grid.Location = New System.Drawing.Point(3, 3)
            Me.Grid.Name = "Grid"
            Me.Grid.Size = New System.Drawing.Size(860, 318)
            Me.Grid.StandardTab = True
            Me.Grid.TabIndex = 1
            '
            'ColParametro
            '
            Me.ColParametro.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
            Me.ColParametro.HeaderText = "Parametro"
            Me.ColParametro.Name = "ColParametro"
            Me.ColParametro.ReadOnly = True
            Me.ColParametro.Width = 80
            '
            'ColValor
            '
            Me.ColValor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
            Me.ColValor.HeaderText = "Valor"
            Me.ColValor.Name = "ColValor"
            Me.ColValor.Width = 56
            '
            'ColDescripcion
            '
            Me.ColDescripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
            Me.ColDescripcion.HeaderText = "Descripcion"
            Me.ColDescripcion.Name = "ColDescripcion"
            Me.ColDescripcion.ReadOnly = True
            Me.ColDescripcion.Width = 88
            '
            'frmParametrosSistema
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(874, 412)
            Me.Controls.Add(Me.SSTab)
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmParametrosSistema"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Parametros de Configuracion del Sistema"
            Me.SSTab.ResumeLayout(False)
            Me.TabConsulta.ResumeLayout(False)
            Me.FrameConsultas.ResumeLayout(False)
            Me.FrameConsultas.PerformLayout()
            CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SSTab As System.Windows.Forms.TabControl
    Friend WithEvents TabConsulta As System.Windows.Forms.TabPage
    Friend WithEvents FrameConsultas As System.Windows.Forms.GroupBox
    Friend WithEvents TxtFiltroColumnas As TextBox
    Private WithEvents BtnCancelar As Button
    Private WithEvents BtnGuardar As Button
    Private WithEvents BtnActivarEdicion As Button
    Private WithEvents CmdSalir As Button
    Friend WithEvents CboUsuarioConsulta As ComboBox
    Public WithEvents Label6 As Label
    Private WithEvents cmdRefrescar As Button
    Friend WithEvents Grid As DataGridView
    Friend WithEvents ColParametro As DataGridViewTextBoxColumn
    Friend WithEvents ColValor As DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcion As DataGridViewTextBoxColumn
End Class
