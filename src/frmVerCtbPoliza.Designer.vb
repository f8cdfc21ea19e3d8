<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmVerCtbPoliza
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
        Me.CmbEmpresa = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPoliza = New System.Windows.Forms.TextBox()
        Me.TxtAccion = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFecha = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSerie = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEstatus = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtConcepto = New System.Windows.Forms.TextBox()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDebe = New System.Windows.Forms.TextBox()
        Me.txtHaber = New System.Windows.Forms.TextBox()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.ColRenglon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreCuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDebe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHaber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConcepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Empresa"
        Me.Label1.AutoSize = False
        '
        'CmbEmpresa
        '
        Me.CmbEmpresa.Location = New System.Drawing.Point(75, 12)
        Me.CmbEmpresa.Name = "CmbEmpresa"
        Me.CmbEmpresa.Size = New System.Drawing.Size(60, 20)
        Me.CmbEmpresa.TabIndex = 1
        Me.CmbEmpresa.Text = ""
        Me.CmbEmpresa.ReadOnly = True
        Me.CmbEmpresa.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(150, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Poliza"
        Me.Label2.AutoSize = False
        '
        'TxtPoliza
        '
        Me.TxtPoliza.Location = New System.Drawing.Point(200, 12)
        Me.TxtPoliza.Name = "TxtPoliza"
        Me.TxtPoliza.Size = New System.Drawing.Size(120, 20)
        Me.TxtPoliza.TabIndex = 3
        Me.TxtPoliza.Text = ""
        Me.TxtPoliza.ReadOnly = True
        Me.TxtPoliza.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'TxtAccion
        '
        Me.TxtAccion.Location = New System.Drawing.Point(330, 12)
        Me.TxtAccion.Name = "TxtAccion"
        Me.TxtAccion.Size = New System.Drawing.Size(90, 20)
        Me.TxtAccion.TabIndex = 4
        Me.TxtAccion.Text = ""
        Me.TxtAccion.ReadOnly = True
        Me.TxtAccion.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtAccion.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(340, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Fecha"
        Me.Label3.AutoSize = False
        '
        'txtFecha
        '
        Me.txtFecha.Location = New System.Drawing.Point(385, 12)
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.Size = New System.Drawing.Size(90, 20)
        Me.txtFecha.TabIndex = 6
        Me.txtFecha.Text = ""
        Me.txtFecha.ReadOnly = True
        Me.txtFecha.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(490, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Serie"
        Me.Label4.AutoSize = False
        '
        'txtSerie
        '
        Me.txtSerie.Location = New System.Drawing.Point(530, 12)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(160, 20)
        Me.txtSerie.TabIndex = 8
        Me.txtSerie.Text = ""
        Me.txtSerie.ReadOnly = True
        Me.txtSerie.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(700, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 20)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Estatus"
        Me.Label5.AutoSize = False
        '
        'txtEstatus
        '
        Me.txtEstatus.Location = New System.Drawing.Point(750, 12)
        Me.txtEstatus.Name = "txtEstatus"
        Me.txtEstatus.Size = New System.Drawing.Size(138, 20)
        Me.txtEstatus.TabIndex = 10
        Me.txtEstatus.Text = ""
        Me.txtEstatus.ReadOnly = True
        Me.txtEstatus.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 20)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Concepto"
        Me.Label6.AutoSize = False
        '
        'txtConcepto
        '
        Me.txtConcepto.Location = New System.Drawing.Point(75, 40)
        Me.txtConcepto.Name = "txtConcepto"
        Me.txtConcepto.Size = New System.Drawing.Size(813, 20)
        Me.txtConcepto.TabIndex = 12
        Me.txtConcepto.Text = ""
        Me.txtConcepto.ReadOnly = True
        Me.txtConcepto.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Grid
        '
        Me.Grid.Location = New System.Drawing.Point(12, 70)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(876, 370)
        Me.Grid.TabIndex = 13
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.RowHeadersVisible = False
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRenglon, Me.ColCuenta, Me.ColNombreCuenta, Me.ColDebe, Me.ColHaber, Me.ColReferencia, Me.ColConcepto})
        Me.Grid.ReadOnly = True
        Me.Grid.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(480, 452)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 20)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Sumas"
        Me.Label7.AutoSize = False
        '
        'txtDebe
        '
        Me.txtDebe.Location = New System.Drawing.Point(540, 449)
        Me.txtDebe.Name = "txtDebe"
        Me.txtDebe.Size = New System.Drawing.Size(110, 20)
        Me.txtDebe.TabIndex = 15
        Me.txtDebe.Text = ""
        Me.txtDebe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDebe.ReadOnly = True
        Me.txtDebe.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'txtHaber
        '
        Me.txtHaber.Location = New System.Drawing.Point(655, 449)
        Me.txtHaber.Name = "txtHaber"
        Me.txtHaber.Size = New System.Drawing.Size(110, 20)
        Me.txtHaber.TabIndex = 16
        Me.txtHaber.Text = ""
        Me.txtHaber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHaber.ReadOnly = True
        Me.txtHaber.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'CmdSalir
        '
        Me.CmdSalir.Location = New System.Drawing.Point(778, 475)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(110, 35)
        Me.CmdSalir.TabIndex = 17
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.UseVisualStyleBackColor = True
        '
        'ColRenglon
        '
        Me.ColRenglon.HeaderText = "Ren."
        Me.ColRenglon.Name = "ColRenglon"
        Me.ColRenglon.Width = 40
        Me.ColRenglon.ReadOnly = True
        '
        'ColCuenta
        '
        Me.ColCuenta.HeaderText = "Cuenta"
        Me.ColCuenta.Name = "ColCuenta"
        Me.ColCuenta.Width = 110
        Me.ColCuenta.ReadOnly = True
        '
        'ColNombreCuenta
        '
        Me.ColNombreCuenta.HeaderText = "Nombre Cuenta"
        Me.ColNombreCuenta.Name = "ColNombreCuenta"
        Me.ColNombreCuenta.Width = 220
        Me.ColNombreCuenta.ReadOnly = True
        '
        'ColDebe
        '
        Me.ColDebe.HeaderText = "Debe"
        Me.ColDebe.Name = "ColDebe"
        Me.ColDebe.Width = 100
        Me.ColDebe.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'ColHaber
        '
        Me.ColHaber.HeaderText = "Haber"
        Me.ColHaber.Name = "ColHaber"
        Me.ColHaber.Width = 100
        Me.ColHaber.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'ColReferencia
        '
        Me.ColReferencia.HeaderText = "Referencia"
        Me.ColReferencia.Name = "ColReferencia"
        Me.ColReferencia.Width = 110
        Me.ColReferencia.ReadOnly = True
        '
        'ColConcepto
        '
        Me.ColConcepto.HeaderText = "Concepto"
        Me.ColConcepto.Name = "ColConcepto"
        Me.ColConcepto.Width = 190
        Me.ColConcepto.ReadOnly = True
        '
        'frmVerCtbPoliza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 520)
        Me.Controls.Add(Me.CmdSalir)
        Me.Controls.Add(Me.txtHaber)
        Me.Controls.Add(Me.txtDebe)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.txtConcepto)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtEstatus)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtSerie)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtFecha)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtAccion)
        Me.Controls.Add(Me.TxtPoliza)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbEmpresa)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmVerCtbPoliza"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Poliza Contable"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtPoliza As System.Windows.Forms.TextBox
    Friend WithEvents TxtAccion As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFecha As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSerie As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEstatus As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDebe As System.Windows.Forms.TextBox
    Friend WithEvents txtHaber As System.Windows.Forms.TextBox
    Friend WithEvents CmdSalir As System.Windows.Forms.Button
    Friend WithEvents ColRenglon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreCuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDebe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHaber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReferencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColConcepto As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
