<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmCambiaEstatusCliente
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
        Me.TxtClienteConsulta = New System.Windows.Forms.TextBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblEstatusActual = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboEstatus = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRazon = New System.Windows.Forms.TextBox()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cliente"
        Me.Label1.AutoSize = False
        '
        'TxtClienteConsulta
        '
        Me.TxtClienteConsulta.Location = New System.Drawing.Point(105, 12)
        Me.TxtClienteConsulta.Name = "TxtClienteConsulta"
        Me.TxtClienteConsulta.Size = New System.Drawing.Size(80, 20)
        Me.TxtClienteConsulta.TabIndex = 1
        Me.TxtClienteConsulta.Text = ""
        Me.TxtClienteConsulta.ReadOnly = True
        Me.TxtClienteConsulta.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(190, 12)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(268, 20)
        Me.txtNombre.TabIndex = 2
        Me.txtNombre.Text = ""
        Me.txtNombre.ReadOnly = True
        Me.txtNombre.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Estatus Actual"
        Me.Label2.AutoSize = False
        '
        'lblEstatusActual
        '
        Me.lblEstatusActual.Location = New System.Drawing.Point(105, 45)
        Me.lblEstatusActual.Name = "lblEstatusActual"
        Me.lblEstatusActual.Size = New System.Drawing.Size(200, 20)
        Me.lblEstatusActual.TabIndex = 4
        Me.lblEstatusActual.Text = ""
        Me.lblEstatusActual.AutoSize = False
        Me.lblEstatusActual.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Nuevo Estatus"
        Me.Label3.AutoSize = False
        '
        'cboEstatus
        '
        Me.cboEstatus.Location = New System.Drawing.Point(105, 72)
        Me.cboEstatus.Name = "cboEstatus"
        Me.cboEstatus.Size = New System.Drawing.Size(200, 21)
        Me.cboEstatus.TabIndex = 6
        Me.cboEstatus.Text = ""
        Me.cboEstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Razon"
        Me.Label4.AutoSize = False
        '
        'txtRazon
        '
        Me.txtRazon.Location = New System.Drawing.Point(105, 102)
        Me.txtRazon.Name = "txtRazon"
        Me.txtRazon.Size = New System.Drawing.Size(353, 90)
        Me.txtRazon.TabIndex = 8
        Me.txtRazon.Text = ""
        Me.txtRazon.Multiline = True
        Me.txtRazon.MaxLength = 250
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(225, 220)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(110, 40)
        Me.cmdAceptar.TabIndex = 9
        Me.cmdAceptar.Text = "Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(348, 220)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(110, 40)
        Me.cmdCancelar.TabIndex = 10
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'FrmCambiaEstatusCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 280)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.txtRazon)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboEstatus)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblEstatusActual)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.TxtClienteConsulta)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FrmCambiaEstatusCliente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cambiar Estatus del Cliente"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtClienteConsulta As System.Windows.Forms.TextBox
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblEstatusActual As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboEstatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRazon As System.Windows.Forms.TextBox
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
End Class
