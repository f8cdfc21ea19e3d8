<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmSelContactos
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.txtCodigoCliProv = New System.Windows.Forms.TextBox()
        Me.chkTipo = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFiltro = New System.Windows.Forms.TextBox()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.ColSel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEmail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCodigoCliProv
        '
        Me.txtCodigoCliProv.Location = New System.Drawing.Point(480, 12)
        Me.txtCodigoCliProv.Name = "txtCodigoCliProv"
        Me.txtCodigoCliProv.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigoCliProv.TabIndex = 0
        Me.txtCodigoCliProv.Text = ""
        Me.txtCodigoCliProv.ReadOnly = True
        Me.txtCodigoCliProv.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'chkTipo
        '
        Me.chkTipo.Location = New System.Drawing.Point(560, 12)
        Me.chkTipo.Name = "chkTipo"
        Me.chkTipo.Size = New System.Drawing.Size(70, 20)
        Me.chkTipo.TabIndex = 1
        Me.chkTipo.Text = "Cliente"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Buscar"
        Me.Label1.AutoSize = False
        '
        'txtFiltro
        '
        Me.txtFiltro.Location = New System.Drawing.Point(65, 12)
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Size = New System.Drawing.Size(300, 20)
        Me.txtFiltro.TabIndex = 3
        Me.txtFiltro.Text = ""
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.Location = New System.Drawing.Point(375, 8)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(90, 28)
        Me.cmdRefrescar.TabIndex = 4
        Me.cmdRefrescar.Text = "Buscar"
        Me.cmdRefrescar.UseVisualStyleBackColor = True
        '
        'Grid
        '
        Me.Grid.Location = New System.Drawing.Point(12, 45)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(616, 340)
        Me.Grid.TabIndex = 5
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.RowHeadersVisible = False
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSel, Me.ColNombre, Me.ColPuesto, Me.ColEmail})
        Me.Grid.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(390, 395)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(115, 35)
        Me.cmdAceptar.TabIndex = 6
        Me.cmdAceptar.Text = "Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        Me.cmdAceptar.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(513, 395)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(115, 35)
        Me.cmdCancelar.TabIndex = 7
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        '
        'ColSel
        '
        Me.ColSel.HeaderText = "Enviar"
        Me.ColSel.Name = "ColSel"
        Me.ColSel.Width = 55
        '
        'ColNombre
        '
        Me.ColNombre.HeaderText = "Contacto"
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.Width = 200
        Me.ColNombre.ReadOnly = True
        '
        'ColPuesto
        '
        Me.ColPuesto.HeaderText = "Puesto"
        Me.ColPuesto.Name = "ColPuesto"
        Me.ColPuesto.Width = 130
        Me.ColPuesto.ReadOnly = True
        '
        'ColEmail
        '
        Me.ColEmail.HeaderText = "Correo"
        Me.ColEmail.Name = "ColEmail"
        Me.ColEmail.Width = 220
        Me.ColEmail.ReadOnly = True
        '
        'FrmSelContactos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 440)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.cmdRefrescar)
        Me.Controls.Add(Me.txtFiltro)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkTipo)
        Me.Controls.Add(Me.txtCodigoCliProv)
        Me.Name = "FrmSelContactos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar Contactos"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtCodigoCliProv As System.Windows.Forms.TextBox
    Friend WithEvents chkTipo As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFiltro As System.Windows.Forms.TextBox
    Friend WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents ColSel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEmail As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
