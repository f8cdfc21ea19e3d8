<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSelVistafactura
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
        Me.TxtRecibeMov = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTipoDocto = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEstatus = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFecha = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtConcepto = New System.Windows.Forms.TextBox()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.ColArticulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDscto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Movimiento"
        Me.Label1.AutoSize = False
        '
        'TxtRecibeMov
        '
        Me.TxtRecibeMov.Location = New System.Drawing.Point(90, 12)
        Me.TxtRecibeMov.Name = "TxtRecibeMov"
        Me.TxtRecibeMov.Size = New System.Drawing.Size(130, 20)
        Me.TxtRecibeMov.TabIndex = 1
        Me.TxtRecibeMov.Text = ""
        Me.TxtRecibeMov.ReadOnly = True
        Me.TxtRecibeMov.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(235, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Tipo"
        Me.Label2.AutoSize = False
        '
        'txtTipoDocto
        '
        Me.txtTipoDocto.Location = New System.Drawing.Point(275, 12)
        Me.txtTipoDocto.Name = "txtTipoDocto"
        Me.txtTipoDocto.Size = New System.Drawing.Size(120, 20)
        Me.txtTipoDocto.TabIndex = 3
        Me.txtTipoDocto.Text = ""
        Me.txtTipoDocto.ReadOnly = True
        Me.txtTipoDocto.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(410, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Estatus"
        Me.Label3.AutoSize = False
        '
        'txtEstatus
        '
        Me.txtEstatus.Location = New System.Drawing.Point(460, 12)
        Me.txtEstatus.Name = "txtEstatus"
        Me.txtEstatus.Size = New System.Drawing.Size(110, 20)
        Me.txtEstatus.TabIndex = 5
        Me.txtEstatus.Text = ""
        Me.txtEstatus.ReadOnly = True
        Me.txtEstatus.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(585, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Fecha"
        Me.Label4.AutoSize = False
        '
        'txtFecha
        '
        Me.txtFecha.Location = New System.Drawing.Point(630, 12)
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.Size = New System.Drawing.Size(100, 20)
        Me.txtFecha.TabIndex = 7
        Me.txtFecha.Text = ""
        Me.txtFecha.ReadOnly = True
        Me.txtFecha.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Cliente"
        Me.Label5.AutoSize = False
        '
        'txtCliente
        '
        Me.txtCliente.Location = New System.Drawing.Point(90, 40)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(640, 20)
        Me.txtCliente.TabIndex = 9
        Me.txtCliente.Text = ""
        Me.txtCliente.ReadOnly = True
        Me.txtCliente.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 71)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 20)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Concepto"
        Me.Label6.AutoSize = False
        '
        'txtConcepto
        '
        Me.txtConcepto.Location = New System.Drawing.Point(90, 68)
        Me.txtConcepto.Name = "txtConcepto"
        Me.txtConcepto.Size = New System.Drawing.Size(640, 20)
        Me.txtConcepto.TabIndex = 11
        Me.txtConcepto.Text = ""
        Me.txtConcepto.ReadOnly = True
        Me.txtConcepto.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Grid
        '
        Me.Grid.Location = New System.Drawing.Point(12, 100)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(836, 300)
        Me.Grid.TabIndex = 12
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.RowHeadersVisible = False
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColArticulo, Me.ColDescripcion, Me.ColCantidad, Me.ColPrecio, Me.ColDscto, Me.ColImporte})
        Me.Grid.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Grid.ReadOnly = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(600, 413)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 20)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Total"
        Me.Label7.AutoSize = False
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(650, 410)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(120, 20)
        Me.txtTotal.TabIndex = 14
        Me.txtTotal.Text = ""
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'cmdSalir
        '
        Me.cmdSalir.Location = New System.Drawing.Point(738, 438)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(110, 35)
        Me.cmdSalir.TabIndex = 15
        Me.cmdSalir.Text = "Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        Me.cmdSalir.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        '
        'ColArticulo
        '
        Me.ColArticulo.HeaderText = "Articulo"
        Me.ColArticulo.Name = "ColArticulo"
        Me.ColArticulo.Width = 110
        Me.ColArticulo.ReadOnly = True
        '
        'ColDescripcion
        '
        Me.ColDescripcion.HeaderText = "Descripcion"
        Me.ColDescripcion.Name = "ColDescripcion"
        Me.ColDescripcion.Width = 330
        Me.ColDescripcion.ReadOnly = True
        '
        'ColCantidad
        '
        Me.ColCantidad.HeaderText = "Cantidad"
        Me.ColCantidad.Name = "ColCantidad"
        Me.ColCantidad.Width = 80
        Me.ColCantidad.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'ColPrecio
        '
        Me.ColPrecio.HeaderText = "Precio"
        Me.ColPrecio.Name = "ColPrecio"
        Me.ColPrecio.Width = 100
        Me.ColPrecio.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'ColDscto
        '
        Me.ColDscto.HeaderText = "% Dscto"
        Me.ColDscto.Name = "ColDscto"
        Me.ColDscto.Width = 70
        Me.ColDscto.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'ColImporte
        '
        Me.ColImporte.HeaderText = "Importe"
        Me.ColImporte.Name = "ColImporte"
        Me.ColImporte.Width = 110
        Me.ColImporte.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'frmSelVistafactura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 480)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.txtConcepto)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtCliente)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtFecha)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtEstatus)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTipoDocto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtRecibeMov)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmSelVistafactura"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Documento de Venta"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtRecibeMov As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTipoDocto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEstatus As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFecha As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents ColArticulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPrecio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDscto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColImporte As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
