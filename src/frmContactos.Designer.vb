<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmContactos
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtIdClienteConsulta = New System.Windows.Forms.TextBox()
        Me.txtNomClienteConsulta = New System.Windows.Forms.TextBox()
        Me.BtnBuscaClienteConsulta = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.cmdGuardar = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.ColId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEmpresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepartamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEmail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTelefono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cliente"
        Me.Label1.AutoSize = False
        '
        'txtIdClienteConsulta
        '
        Me.txtIdClienteConsulta.Location = New System.Drawing.Point(65, 12)
        Me.txtIdClienteConsulta.Name = "txtIdClienteConsulta"
        Me.txtIdClienteConsulta.Size = New System.Drawing.Size(80, 20)
        Me.txtIdClienteConsulta.TabIndex = 1
        Me.txtIdClienteConsulta.Text = ""
        '
        'txtNomClienteConsulta
        '
        Me.txtNomClienteConsulta.Location = New System.Drawing.Point(150, 12)
        Me.txtNomClienteConsulta.Name = "txtNomClienteConsulta"
        Me.txtNomClienteConsulta.Size = New System.Drawing.Size(380, 20)
        Me.txtNomClienteConsulta.TabIndex = 2
        Me.txtNomClienteConsulta.Text = ""
        '
        'BtnBuscaClienteConsulta
        '
        Me.BtnBuscaClienteConsulta.Location = New System.Drawing.Point(535, 10)
        Me.BtnBuscaClienteConsulta.Name = "BtnBuscaClienteConsulta"
        Me.BtnBuscaClienteConsulta.Size = New System.Drawing.Size(35, 24)
        Me.BtnBuscaClienteConsulta.TabIndex = 3
        Me.BtnBuscaClienteConsulta.Text = "..."
        Me.BtnBuscaClienteConsulta.UseVisualStyleBackColor = True
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.Location = New System.Drawing.Point(580, 8)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(100, 28)
        Me.cmdRefrescar.TabIndex = 4
        Me.cmdRefrescar.Text = "Consultar"
        Me.cmdRefrescar.UseVisualStyleBackColor = True
        '
        'Grid
        '
        Me.Grid.Location = New System.Drawing.Point(12, 45)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(876, 355)
        Me.Grid.TabIndex = 5
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.RowHeadersVisible = False
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColId, Me.ColEmpresa, Me.ColNombre, Me.ColPuesto, Me.ColDepartamento, Me.ColEmail, Me.ColTelefono})
        Me.Grid.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Grid.AllowUserToAddRows = True
        '
        'cmdGuardar
        '
        Me.cmdGuardar.Location = New System.Drawing.Point(520, 412)
        Me.cmdGuardar.Name = "cmdGuardar"
        Me.cmdGuardar.Size = New System.Drawing.Size(115, 38)
        Me.cmdGuardar.TabIndex = 6
        Me.cmdGuardar.Text = "Guardar"
        Me.cmdGuardar.UseVisualStyleBackColor = True
        Me.cmdGuardar.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        '
        'cmdEliminar
        '
        Me.cmdEliminar.Location = New System.Drawing.Point(645, 412)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(115, 38)
        Me.cmdEliminar.TabIndex = 7
        Me.cmdEliminar.Text = "Eliminar"
        Me.cmdEliminar.UseVisualStyleBackColor = True
        Me.cmdEliminar.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        '
        'cmdSalir
        '
        Me.cmdSalir.Location = New System.Drawing.Point(773, 412)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(115, 38)
        Me.cmdSalir.TabIndex = 8
        Me.cmdSalir.Text = "Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        Me.cmdSalir.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        '
        'ColId
        '
        Me.ColId.HeaderText = "Id"
        Me.ColId.Name = "ColId"
        Me.ColId.Width = 40
        Me.ColId.ReadOnly = True
        Me.ColId.Visible = False
        '
        'ColEmpresa
        '
        Me.ColEmpresa.HeaderText = "Empresa"
        Me.ColEmpresa.Name = "ColEmpresa"
        Me.ColEmpresa.Width = 60
        Me.ColEmpresa.ReadOnly = True
        '
        'ColNombre
        '
        Me.ColNombre.HeaderText = "Contacto"
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.Width = 200
        '
        'ColPuesto
        '
        Me.ColPuesto.HeaderText = "Puesto"
        Me.ColPuesto.Name = "ColPuesto"
        Me.ColPuesto.Width = 120
        '
        'ColDepartamento
        '
        Me.ColDepartamento.HeaderText = "Departamento"
        Me.ColDepartamento.Name = "ColDepartamento"
        Me.ColDepartamento.Width = 120
        '
        'ColEmail
        '
        Me.ColEmail.HeaderText = "Correo"
        Me.ColEmail.Name = "ColEmail"
        Me.ColEmail.Width = 200
        '
        'ColTelefono
        '
        Me.ColTelefono.HeaderText = "Telefono"
        Me.ColTelefono.Name = "ColTelefono"
        Me.ColTelefono.Width = 120
        '
        'frmContactos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 460)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.cmdEliminar)
        Me.Controls.Add(Me.cmdGuardar)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.cmdRefrescar)
        Me.Controls.Add(Me.BtnBuscaClienteConsulta)
        Me.Controls.Add(Me.txtNomClienteConsulta)
        Me.Controls.Add(Me.txtIdClienteConsulta)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmContactos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contactos del Cliente"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtIdClienteConsulta As System.Windows.Forms.TextBox
    Friend WithEvents txtNomClienteConsulta As System.Windows.Forms.TextBox
    Friend WithEvents BtnBuscaClienteConsulta As System.Windows.Forms.Button
    Friend WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents cmdGuardar As System.Windows.Forms.Button
    Friend WithEvents cmdEliminar As System.Windows.Forms.Button
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents ColId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEmpresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDepartamento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEmail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTelefono As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
