<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmSelDomicilioReparto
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
        Me.txtId_Cliente = New System.Windows.Forms.TextBox()
        Me.TxtNombreCliente = New System.Windows.Forms.TextBox()
        Me.txtId_Sucursal = New System.Windows.Forms.TextBox()
        Me.txtMovimiento = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFiltro = New System.Windows.Forms.TextBox()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.ColId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDomicilio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColColonia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCiudad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtId_Cliente
        '
        Me.txtId_Cliente.Location = New System.Drawing.Point(480, 12)
        Me.txtId_Cliente.Name = "txtId_Cliente"
        Me.txtId_Cliente.Size = New System.Drawing.Size(70, 20)
        Me.txtId_Cliente.TabIndex = 0
        Me.txtId_Cliente.Text = ""
        Me.txtId_Cliente.ReadOnly = True
        Me.txtId_Cliente.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'TxtNombreCliente
        '
        Me.TxtNombreCliente.Location = New System.Drawing.Point(12, 45)
        Me.TxtNombreCliente.Name = "TxtNombreCliente"
        Me.TxtNombreCliente.Size = New System.Drawing.Size(400, 20)
        Me.TxtNombreCliente.TabIndex = 1
        Me.TxtNombreCliente.Text = ""
        Me.TxtNombreCliente.ReadOnly = True
        Me.TxtNombreCliente.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'txtId_Sucursal
        '
        Me.txtId_Sucursal.Location = New System.Drawing.Point(420, 45)
        Me.txtId_Sucursal.Name = "txtId_Sucursal"
        Me.txtId_Sucursal.Size = New System.Drawing.Size(60, 20)
        Me.txtId_Sucursal.TabIndex = 2
        Me.txtId_Sucursal.Text = ""
        Me.txtId_Sucursal.ReadOnly = True
        Me.txtId_Sucursal.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'txtMovimiento
        '
        Me.txtMovimiento.Location = New System.Drawing.Point(490, 45)
        Me.txtMovimiento.Name = "txtMovimiento"
        Me.txtMovimiento.Size = New System.Drawing.Size(130, 20)
        Me.txtMovimiento.TabIndex = 3
        Me.txtMovimiento.Text = ""
        Me.txtMovimiento.ReadOnly = True
        Me.txtMovimiento.BackColor = System.Drawing.Color.WhiteSmoke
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
        Me.Grid.Size = New System.Drawing.Size(836, 330)
        Me.Grid.TabIndex = 7
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.RowHeadersVisible = False
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColId, Me.ColDomicilio, Me.ColColonia, Me.ColCiudad, Me.ColCP, Me.ColReferencia})
        Me.Grid.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Grid.ReadOnly = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(610, 415)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(115, 35)
        Me.cmdAceptar.TabIndex = 8
        Me.cmdAceptar.Text = "Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        Me.cmdAceptar.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(733, 415)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(115, 35)
        Me.cmdCancelar.TabIndex = 9
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        '
        'ColId
        '
        Me.ColId.HeaderText = "Id"
        Me.ColId.Name = "ColId"
        Me.ColId.Width = 40
        Me.ColId.ReadOnly = True
        Me.ColId.Visible = False
        '
        'ColDomicilio
        '
        Me.ColDomicilio.HeaderText = "Domicilio"
        Me.ColDomicilio.Name = "ColDomicilio"
        Me.ColDomicilio.Width = 330
        Me.ColDomicilio.ReadOnly = True
        '
        'ColColonia
        '
        Me.ColColonia.HeaderText = "Colonia"
        Me.ColColonia.Name = "ColColonia"
        Me.ColColonia.Width = 150
        Me.ColColonia.ReadOnly = True
        '
        'ColCiudad
        '
        Me.ColCiudad.HeaderText = "Ciudad"
        Me.ColCiudad.Name = "ColCiudad"
        Me.ColCiudad.Width = 120
        Me.ColCiudad.ReadOnly = True
        '
        'ColCP
        '
        Me.ColCP.HeaderText = "C.P."
        Me.ColCP.Name = "ColCP"
        Me.ColCP.Width = 60
        Me.ColCP.ReadOnly = True
        '
        'ColReferencia
        '
        Me.ColReferencia.HeaderText = "Referencias"
        Me.ColReferencia.Name = "ColReferencia"
        Me.ColReferencia.Width = 160
        Me.ColReferencia.ReadOnly = True
        '
        'FrmSelDomicilioReparto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 460)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.cmdRefrescar)
        Me.Controls.Add(Me.txtFiltro)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMovimiento)
        Me.Controls.Add(Me.txtId_Sucursal)
        Me.Controls.Add(Me.TxtNombreCliente)
        Me.Controls.Add(Me.txtId_Cliente)
        Me.Name = "FrmSelDomicilioReparto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Domicilio de Entrega"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtId_Cliente As System.Windows.Forms.TextBox
    Friend WithEvents TxtNombreCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtId_Sucursal As System.Windows.Forms.TextBox
    Friend WithEvents txtMovimiento As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFiltro As System.Windows.Forms.TextBox
    Friend WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents ColId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDomicilio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColColonia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCiudad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReferencia As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
