<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewRebate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewRebate))
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.PanelRebate = New System.Windows.Forms.Panel()
        Me.txtTipoRebate = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtFechaInicio = New System.Windows.Forms.DateTimePicker()
        Me.txtNombreContrato = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNumContrato = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PanelGrid = New System.Windows.Forms.Panel()
        Me.dgvImpRebate = New System.Windows.Forms.DataGridView()
        Me.ColIRArticulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIRDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIRCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIRRebate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.PanelRebate.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelGrid.SuspendLayout()
        CType(Me.dgvImpRebate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.White
        Me.CmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.ForeColor = System.Drawing.Color.Black
        Me.CmdAceptar.Image = CType(resources.GetObject("CmdAceptar.Image"), System.Drawing.Image)
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(245, 20)
        Me.CmdAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(127, 55)
        Me.CmdAceptar.TabIndex = 500
        Me.CmdAceptar.Text = "Guardar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'CmdCancela
        '
        Me.CmdCancela.BackColor = System.Drawing.Color.White
        Me.CmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdCancela.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancela.ForeColor = System.Drawing.Color.Black
        Me.CmdCancela.Image = CType(resources.GetObject("CmdCancela.Image"), System.Drawing.Image)
        Me.CmdCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancela.Location = New System.Drawing.Point(431, 20)
        Me.CmdCancela.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(127, 55)
        Me.CmdCancela.TabIndex = 501
        Me.CmdCancela.Text = "Cancelar"
        Me.CmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancela.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdCancela.UseVisualStyleBackColor = False
        '
        'PanelRebate
        '
        Me.PanelRebate.Controls.Add(Me.txtTipoRebate)
        Me.PanelRebate.Controls.Add(Me.Label6)
        Me.PanelRebate.Controls.Add(Me.Label4)
        Me.PanelRebate.Controls.Add(Me.dtFechaFin)
        Me.PanelRebate.Controls.Add(Me.Label3)
        Me.PanelRebate.Controls.Add(Me.dtFechaInicio)
        Me.PanelRebate.Controls.Add(Me.txtNombreContrato)
        Me.PanelRebate.Controls.Add(Me.Label1)
        Me.PanelRebate.Controls.Add(Me.txtNumContrato)
        Me.PanelRebate.Controls.Add(Me.Label5)
        Me.PanelRebate.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelRebate.Enabled = False
        Me.PanelRebate.Location = New System.Drawing.Point(0, 0)
        Me.PanelRebate.Name = "PanelRebate"
        Me.PanelRebate.Size = New System.Drawing.Size(605, 204)
        Me.PanelRebate.TabIndex = 505
        '
        'txtTipoRebate
        '
        Me.txtTipoRebate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTipoRebate.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipoRebate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoRebate.Location = New System.Drawing.Point(179, 116)
        Me.txtTipoRebate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTipoRebate.Multiline = True
        Me.txtTipoRebate.Name = "txtTipoRebate"
        Me.txtTipoRebate.Size = New System.Drawing.Size(408, 25)
        Me.txtTipoRebate.TabIndex = 514
        Me.txtTipoRebate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(43, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 17)
        Me.Label6.TabIndex = 513
        Me.Label6.Text = "TipoRebate"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(329, 161)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 17)
        Me.Label4.TabIndex = 512
        Me.Label4.Text = "Fecha Fin:"
        '
        'dtFechaFin
        '
        Me.dtFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaFin.Location = New System.Drawing.Point(431, 161)
        Me.dtFechaFin.Name = "dtFechaFin"
        Me.dtFechaFin.Size = New System.Drawing.Size(156, 22)
        Me.dtFechaFin.TabIndex = 511
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(44, 161)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 17)
        Me.Label3.TabIndex = 510
        Me.Label3.Text = "Fecha Inicio :"
        '
        'dtFechaInicio
        '
        Me.dtFechaInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaInicio.Location = New System.Drawing.Point(179, 161)
        Me.dtFechaInicio.Name = "dtFechaInicio"
        Me.dtFechaInicio.Size = New System.Drawing.Size(110, 22)
        Me.dtFechaInicio.TabIndex = 509
        '
        'txtNombreContrato
        '
        Me.txtNombreContrato.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNombreContrato.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreContrato.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreContrato.Location = New System.Drawing.Point(179, 62)
        Me.txtNombreContrato.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNombreContrato.Multiline = True
        Me.txtNombreContrato.Name = "txtNombreContrato"
        Me.txtNombreContrato.Size = New System.Drawing.Size(408, 25)
        Me.txtNombreContrato.TabIndex = 507
        Me.txtNombreContrato.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(39, 70)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 17)
        Me.Label1.TabIndex = 508
        Me.Label1.Text = "Nombre Contrato :"
        '
        'txtNumContrato
        '
        Me.txtNumContrato.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNumContrato.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumContrato.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumContrato.Location = New System.Drawing.Point(179, 17)
        Me.txtNumContrato.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNumContrato.Multiline = True
        Me.txtNumContrato.Name = "txtNumContrato"
        Me.txtNumContrato.Size = New System.Drawing.Size(408, 25)
        Me.txtNumContrato.TabIndex = 505
        Me.txtNumContrato.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(39, 20)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(123, 17)
        Me.Label5.TabIndex = 506
        Me.Label5.Text = "Numero contrato :"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmdModificar)
        Me.Panel3.Controls.Add(Me.CmdAceptar)
        Me.Panel3.Controls.Add(Me.CmdCancela)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 498)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(605, 88)
        Me.Panel3.TabIndex = 507
        '
        'PanelGrid
        '
        Me.PanelGrid.Controls.Add(Me.dgvImpRebate)
        Me.PanelGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGrid.Location = New System.Drawing.Point(0, 204)
        Me.PanelGrid.Name = "PanelGrid"
        Me.PanelGrid.Size = New System.Drawing.Size(605, 294)
        Me.PanelGrid.TabIndex = 508
        '
        'dgvImpRebate
        '
        Me.dgvImpRebate.AllowUserToAddRows = False
        Me.dgvImpRebate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImpRebate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColIRArticulo, Me.ColIRDescripcion, Me.ColIRCantidad, Me.ColIRRebate})
        Me.dgvImpRebate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvImpRebate.Enabled = False
        Me.dgvImpRebate.Location = New System.Drawing.Point(0, 0)
        Me.dgvImpRebate.Name = "dgvImpRebate"
        Me.dgvImpRebate.RowHeadersWidth = 51
        Me.dgvImpRebate.RowTemplate.Height = 24
        Me.dgvImpRebate.Size = New System.Drawing.Size(605, 294)
        Me.dgvImpRebate.TabIndex = 0
        '
        'ColIRArticulo
        '
        Me.ColIRArticulo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColIRArticulo.DataPropertyName = "articulo"
        Me.ColIRArticulo.HeaderText = "Articulo"
        Me.ColIRArticulo.MinimumWidth = 6
        Me.ColIRArticulo.Name = "ColIRArticulo"
        Me.ColIRArticulo.Width = 84
        '
        'ColIRDescripcion
        '
        Me.ColIRDescripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColIRDescripcion.DataPropertyName = "Descripcion"
        Me.ColIRDescripcion.HeaderText = "Descripcion"
        Me.ColIRDescripcion.MinimumWidth = 6
        Me.ColIRDescripcion.Name = "ColIRDescripcion"
        '
        'ColIRCantidad
        '
        Me.ColIRCantidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColIRCantidad.DataPropertyName = "Cantidad"
        Me.ColIRCantidad.HeaderText = "Cantidad"
        Me.ColIRCantidad.MinimumWidth = 6
        Me.ColIRCantidad.Name = "ColIRCantidad"
        Me.ColIRCantidad.Width = 93
        '
        'ColIRRebate
        '
        Me.ColIRRebate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColIRRebate.DataPropertyName = "rebate"
        Me.ColIRRebate.HeaderText = "Rebate"
        Me.ColIRRebate.MinimumWidth = 6
        Me.ColIRRebate.Name = "ColIRRebate"
        Me.ColIRRebate.Width = 83
        '
        'cmdModificar
        '
        Me.cmdModificar.BackColor = System.Drawing.Color.White
        Me.cmdModificar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdModificar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdModificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificar.ForeColor = System.Drawing.Color.Black
        Me.cmdModificar.Image = CType(resources.GetObject("cmdModificar.Image"), System.Drawing.Image)
        Me.cmdModificar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdModificar.Location = New System.Drawing.Point(56, 20)
        Me.cmdModificar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(127, 55)
        Me.cmdModificar.TabIndex = 502
        Me.cmdModificar.Text = "Modificar"
        Me.cmdModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdModificar.UseVisualStyleBackColor = False
        '
        'frmNewRebate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 586)
        Me.Controls.Add(Me.PanelGrid)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PanelRebate)
        Me.Name = "frmNewRebate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.PanelRebate.ResumeLayout(False)
        Me.PanelRebate.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.PanelGrid.ResumeLayout(False)
        CType(Me.dgvImpRebate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents CmdAceptar As Button
    Private WithEvents CmdCancela As Button
    Friend WithEvents PanelRebate As Panel
    Friend WithEvents txtTipoRebate As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents dtFechaFin As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents dtFechaInicio As DateTimePicker
    Friend WithEvents txtNombreContrato As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtNumContrato As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents PanelGrid As Panel
    Friend WithEvents dgvImpRebate As DataGridView
    Friend WithEvents ColIRArticulo As DataGridViewTextBoxColumn
    Friend WithEvents ColIRDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents ColIRCantidad As DataGridViewTextBoxColumn
    Friend WithEvents ColIRRebate As DataGridViewTextBoxColumn
    Private WithEvents cmdModificar As Button
End Class
