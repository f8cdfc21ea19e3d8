<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_AplicaArtTransito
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
        Me.txtSucursal = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPedido = New System.Windows.Forms.TextBox()
        Me.txtOpcion = New System.Windows.Forms.TextBox()
        Me.txtNombreCliente = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtArticulo = New System.Windows.Forms.TextBox()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSolicitada = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDisponible = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTransito = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPorCubrir = New System.Windows.Forms.TextBox()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.cmdAplicar = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.ColMovimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrigen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAsignada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAsignar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sucursal"
        Me.Label1.AutoSize = False
        '
        'txtSucursal
        '
        Me.txtSucursal.Location = New System.Drawing.Point(85, 12)
        Me.txtSucursal.Name = "txtSucursal"
        Me.txtSucursal.Size = New System.Drawing.Size(60, 20)
        Me.txtSucursal.TabIndex = 1
        Me.txtSucursal.Text = ""
        Me.txtSucursal.ReadOnly = True
        Me.txtSucursal.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(160, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Pedido"
        Me.Label2.AutoSize = False
        '
        'txtPedido
        '
        Me.txtPedido.Location = New System.Drawing.Point(210, 12)
        Me.txtPedido.Name = "txtPedido"
        Me.txtPedido.Size = New System.Drawing.Size(120, 20)
        Me.txtPedido.TabIndex = 3
        Me.txtPedido.Text = ""
        Me.txtPedido.ReadOnly = True
        Me.txtPedido.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'txtOpcion
        '
        Me.txtOpcion.Location = New System.Drawing.Point(340, 12)
        Me.txtOpcion.Name = "txtOpcion"
        Me.txtOpcion.Size = New System.Drawing.Size(80, 20)
        Me.txtOpcion.TabIndex = 4
        Me.txtOpcion.Text = ""
        Me.txtOpcion.ReadOnly = True
        Me.txtOpcion.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtOpcion.Visible = False
        '
        'txtNombreCliente
        '
        Me.txtNombreCliente.Location = New System.Drawing.Point(340, 12)
        Me.txtNombreCliente.Name = "txtNombreCliente"
        Me.txtNombreCliente.Size = New System.Drawing.Size(408, 20)
        Me.txtNombreCliente.TabIndex = 5
        Me.txtNombreCliente.Text = ""
        Me.txtNombreCliente.ReadOnly = True
        Me.txtNombreCliente.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Articulo"
        Me.Label3.AutoSize = False
        '
        'txtArticulo
        '
        Me.txtArticulo.Location = New System.Drawing.Point(85, 40)
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.Size = New System.Drawing.Size(120, 20)
        Me.txtArticulo.TabIndex = 7
        Me.txtArticulo.Text = ""
        Me.txtArticulo.ReadOnly = True
        Me.txtArticulo.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(210, 40)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(538, 20)
        Me.txtDescripcion.TabIndex = 8
        Me.txtDescripcion.Text = ""
        Me.txtDescripcion.ReadOnly = True
        Me.txtDescripcion.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 20)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Solicitada"
        Me.Label4.AutoSize = False
        '
        'txtSolicitada
        '
        Me.txtSolicitada.Location = New System.Drawing.Point(85, 68)
        Me.txtSolicitada.Name = "txtSolicitada"
        Me.txtSolicitada.Size = New System.Drawing.Size(80, 20)
        Me.txtSolicitada.TabIndex = 10
        Me.txtSolicitada.Text = ""
        Me.txtSolicitada.ReadOnly = True
        Me.txtSolicitada.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(180, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 20)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Disponible"
        Me.Label5.AutoSize = False
        '
        'txtDisponible
        '
        Me.txtDisponible.Location = New System.Drawing.Point(250, 68)
        Me.txtDisponible.Name = "txtDisponible"
        Me.txtDisponible.Size = New System.Drawing.Size(80, 20)
        Me.txtDisponible.TabIndex = 12
        Me.txtDisponible.Text = ""
        Me.txtDisponible.ReadOnly = True
        Me.txtDisponible.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(345, 71)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 20)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "En Transito"
        Me.Label6.AutoSize = False
        '
        'txtTransito
        '
        Me.txtTransito.Location = New System.Drawing.Point(420, 68)
        Me.txtTransito.Name = "txtTransito"
        Me.txtTransito.Size = New System.Drawing.Size(80, 20)
        Me.txtTransito.TabIndex = 14
        Me.txtTransito.Text = ""
        Me.txtTransito.ReadOnly = True
        Me.txtTransito.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(515, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 20)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Por Cubrir"
        Me.Label7.AutoSize = False
        '
        'txtPorCubrir
        '
        Me.txtPorCubrir.Location = New System.Drawing.Point(585, 68)
        Me.txtPorCubrir.Name = "txtPorCubrir"
        Me.txtPorCubrir.Size = New System.Drawing.Size(80, 20)
        Me.txtPorCubrir.TabIndex = 16
        Me.txtPorCubrir.Text = ""
        Me.txtPorCubrir.ReadOnly = True
        Me.txtPorCubrir.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Grid
        '
        Me.Grid.Location = New System.Drawing.Point(12, 100)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(736, 310)
        Me.Grid.TabIndex = 17
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.RowHeadersVisible = False
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMovimiento, Me.ColFecha, Me.ColOrigen, Me.ColEstatus, Me.ColCantidad, Me.ColAsignada, Me.ColAsignar})
        Me.Grid.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        '
        'cmdAplicar
        '
        Me.cmdAplicar.Location = New System.Drawing.Point(510, 422)
        Me.cmdAplicar.Name = "cmdAplicar"
        Me.cmdAplicar.Size = New System.Drawing.Size(115, 38)
        Me.cmdAplicar.TabIndex = 18
        Me.cmdAplicar.Text = "Aplicar"
        Me.cmdAplicar.UseVisualStyleBackColor = True
        Me.cmdAplicar.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        '
        'cmdSalir
        '
        Me.cmdSalir.Location = New System.Drawing.Point(633, 422)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(115, 38)
        Me.cmdSalir.TabIndex = 19
        Me.cmdSalir.Text = "Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        Me.cmdSalir.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        '
        'ColMovimiento
        '
        Me.ColMovimiento.HeaderText = "Movimiento"
        Me.ColMovimiento.Name = "ColMovimiento"
        Me.ColMovimiento.Width = 120
        Me.ColMovimiento.ReadOnly = True
        '
        'ColFecha
        '
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.Width = 90
        Me.ColFecha.ReadOnly = True
        '
        'ColOrigen
        '
        Me.ColOrigen.HeaderText = "Origen"
        Me.ColOrigen.Name = "ColOrigen"
        Me.ColOrigen.Width = 90
        Me.ColOrigen.ReadOnly = True
        '
        'ColEstatus
        '
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.Width = 90
        Me.ColEstatus.ReadOnly = True
        '
        'ColCantidad
        '
        Me.ColCantidad.HeaderText = "En Transito"
        Me.ColCantidad.Name = "ColCantidad"
        Me.ColCantidad.Width = 90
        Me.ColCantidad.ReadOnly = True
        '
        'ColAsignada
        '
        Me.ColAsignada.HeaderText = "Asignada"
        Me.ColAsignada.Name = "ColAsignada"
        Me.ColAsignada.Width = 90
        Me.ColAsignada.ReadOnly = True
        '
        'ColAsignar
        '
        Me.ColAsignar.HeaderText = "Asignar"
        Me.ColAsignar.Name = "ColAsignar"
        Me.ColAsignar.Width = 90
        Me.ColAsignar.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'frm_AplicaArtTransito
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 470)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.cmdAplicar)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.txtPorCubrir)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtTransito)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtDisponible)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtSolicitada)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.txtArticulo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNombreCliente)
        Me.Controls.Add(Me.txtOpcion)
        Me.Controls.Add(Me.txtPedido)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSucursal)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frm_AplicaArtTransito"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asignar Pedidos en Transito"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSucursal As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPedido As System.Windows.Forms.TextBox
    Friend WithEvents txtOpcion As System.Windows.Forms.TextBox
    Friend WithEvents txtNombreCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtArticulo As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSolicitada As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDisponible As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTransito As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPorCubrir As System.Windows.Forms.TextBox
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents cmdAplicar As System.Windows.Forms.Button
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents ColMovimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOrigen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAsignada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAsignar As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
