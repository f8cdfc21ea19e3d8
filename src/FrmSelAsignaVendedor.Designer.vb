<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmSelAsignaVendedor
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
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.txtId_Sucursal = New System.Windows.Forms.TextBox()
        Me.txtOpcVendedor = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFiltro = New System.Windows.Forms.TextBox()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.ColClave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEmail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCliente
        '
        Me.txtCliente.Location = New System.Drawing.Point(480, 12)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(70, 20)
        Me.txtCliente.TabIndex = 0
        Me.txtCliente.Text = ""
        Me.txtCliente.ReadOnly = True
        Me.txtCliente.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(12, 45)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(380, 20)
        Me.txtNombre.TabIndex = 1
        Me.txtNombre.Text = ""
        Me.txtNombre.ReadOnly = True
        Me.txtNombre.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'txtId_Sucursal
        '
        Me.txtId_Sucursal.Location = New System.Drawing.Point(400, 45)
        Me.txtId_Sucursal.Name = "txtId_Sucursal"
        Me.txtId_Sucursal.Size = New System.Drawing.Size(60, 20)
        Me.txtId_Sucursal.TabIndex = 2
        Me.txtId_Sucursal.Text = ""
        Me.txtId_Sucursal.ReadOnly = True
        Me.txtId_Sucursal.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'txtOpcVendedor
        '
        Me.txtOpcVendedor.Location = New System.Drawing.Point(470, 45)
        Me.txtOpcVendedor.Name = "txtOpcVendedor"
        Me.txtOpcVendedor.Size = New System.Drawing.Size(40, 20)
        Me.txtOpcVendedor.TabIndex = 3
        Me.txtOpcVendedor.Text = ""
        Me.txtOpcVendedor.ReadOnly = True
        Me.txtOpcVendedor.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Buscar"
        Me.Label1.AutoSize = False
        '
        'txtFiltro
        '
        Me.txtFiltro.Location = New System.Drawing.Point(65, 12)
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Size = New System.Drawing.Size(300, 20)
        Me.txtFiltro.TabIndex = 5
        Me.txtFiltro.Text = ""
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.Location = New System.Drawing.Point(375, 8)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(90, 28)
        Me.cmdRefrescar.TabIndex = 6
        Me.cmdRefrescar.Text = "Buscar"
        Me.cmdRefrescar.UseVisualStyleBackColor = True
        '
        'Grid
        '
        Me.Grid.Location = New System.Drawing.Point(12, 75)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(596, 330)
        Me.Grid.TabIndex = 7
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.RowHeadersVisible = False
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColClave, Me.ColNombre, Me.ColEmail})
        Me.Grid.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Grid.ReadOnly = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(370, 415)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(115, 35)
        Me.cmdAceptar.TabIndex = 8
        Me.cmdAceptar.Text = "Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        Me.cmdAceptar.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(493, 415)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(115, 35)
        Me.cmdCancelar.TabIndex = 9
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        '
        'ColClave
        '
        Me.ColClave.HeaderText = "Vendedor"
        Me.ColClave.Name = "ColClave"
        Me.ColClave.Width = 80
        Me.ColClave.ReadOnly = True
        '
        'ColNombre
        '
        Me.ColNombre.HeaderText = "Nombre"
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.Width = 300
        Me.ColNombre.ReadOnly = True
        '
        'ColEmail
        '
        Me.ColEmail.HeaderText = "Correo"
        Me.ColEmail.Name = "ColEmail"
        Me.ColEmail.Width = 200
        Me.ColEmail.ReadOnly = True
        '
        'FrmSelAsignaVendedor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 460)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.cmdRefrescar)
        Me.Controls.Add(Me.txtFiltro)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtOpcVendedor)
        Me.Controls.Add(Me.txtId_Sucursal)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.txtCliente)
        Me.Name = "FrmSelAsignaVendedor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asignar Vendedor"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents txtId_Sucursal As System.Windows.Forms.TextBox
    Friend WithEvents txtOpcVendedor As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFiltro As System.Windows.Forms.TextBox
    Friend WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents ColClave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEmail As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
