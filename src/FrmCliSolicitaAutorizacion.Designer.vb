<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmCliSolicitaAutorizacion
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
        Me.txtTipoAutorizacion = New System.Windows.Forms.TextBox()
        Me.txtDocumento = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMovimiento = New System.Windows.Forms.TextBox()
        Me.txtFechaSolicitud = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtId_Cliente = New System.Windows.Forms.TextBox()
        Me.TxtCliente = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_Id_Sucursal = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtConcepto = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTabla = New System.Windows.Forms.TextBox()
        Me.txtDeptoAutoriza = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbo_Solicita = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbCorreoPara = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtMensaje = New System.Windows.Forms.TextBox()
        Me.txtId_Autorizacion = New System.Windows.Forms.TextBox()
        Me.cmdSend = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tipo"
        Me.Label1.AutoSize = False
        '
        'txtTipoAutorizacion
        '
        Me.txtTipoAutorizacion.Location = New System.Drawing.Point(130, 12)
        Me.txtTipoAutorizacion.Name = "txtTipoAutorizacion"
        Me.txtTipoAutorizacion.Size = New System.Drawing.Size(150, 20)
        Me.txtTipoAutorizacion.TabIndex = 1
        Me.txtTipoAutorizacion.Text = ""
        Me.txtTipoAutorizacion.ReadOnly = True
        Me.txtTipoAutorizacion.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'txtDocumento
        '
        Me.txtDocumento.Location = New System.Drawing.Point(290, 12)
        Me.txtDocumento.Name = "txtDocumento"
        Me.txtDocumento.Size = New System.Drawing.Size(250, 20)
        Me.txtDocumento.TabIndex = 2
        Me.txtDocumento.Text = ""
        Me.txtDocumento.ReadOnly = True
        Me.txtDocumento.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Movimiento"
        Me.Label2.AutoSize = False
        '
        'txtMovimiento
        '
        Me.txtMovimiento.Location = New System.Drawing.Point(130, 40)
        Me.txtMovimiento.Name = "txtMovimiento"
        Me.txtMovimiento.Size = New System.Drawing.Size(150, 20)
        Me.txtMovimiento.TabIndex = 4
        Me.txtMovimiento.Text = ""
        Me.txtMovimiento.ReadOnly = True
        Me.txtMovimiento.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'txtFechaSolicitud
        '
        Me.txtFechaSolicitud.Location = New System.Drawing.Point(290, 40)
        Me.txtFechaSolicitud.Name = "txtFechaSolicitud"
        Me.txtFechaSolicitud.Size = New System.Drawing.Size(250, 20)
        Me.txtFechaSolicitud.TabIndex = 5
        Me.txtFechaSolicitud.Text = ""
        Me.txtFechaSolicitud.ReadOnly = True
        Me.txtFechaSolicitud.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Cliente"
        Me.Label3.AutoSize = False
        '
        'txtId_Cliente
        '
        Me.txtId_Cliente.Location = New System.Drawing.Point(130, 68)
        Me.txtId_Cliente.Name = "txtId_Cliente"
        Me.txtId_Cliente.Size = New System.Drawing.Size(80, 20)
        Me.txtId_Cliente.TabIndex = 7
        Me.txtId_Cliente.Text = ""
        Me.txtId_Cliente.ReadOnly = True
        Me.txtId_Cliente.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'TxtCliente
        '
        Me.TxtCliente.Location = New System.Drawing.Point(215, 68)
        Me.TxtCliente.Name = "TxtCliente"
        Me.TxtCliente.Size = New System.Drawing.Size(325, 20)
        Me.TxtCliente.TabIndex = 8
        Me.TxtCliente.Text = ""
        Me.TxtCliente.ReadOnly = True
        Me.TxtCliente.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Sucursal"
        Me.Label4.AutoSize = False
        '
        'txt_Id_Sucursal
        '
        Me.txt_Id_Sucursal.Location = New System.Drawing.Point(130, 96)
        Me.txt_Id_Sucursal.Name = "txt_Id_Sucursal"
        Me.txt_Id_Sucursal.Size = New System.Drawing.Size(80, 20)
        Me.txt_Id_Sucursal.TabIndex = 10
        Me.txt_Id_Sucursal.Text = ""
        Me.txt_Id_Sucursal.ReadOnly = True
        Me.txt_Id_Sucursal.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(230, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 20)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Total"
        Me.Label5.AutoSize = False
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(290, 96)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(120, 20)
        Me.txtTotal.TabIndex = 12
        Me.txtTotal.Text = ""
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 127)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Concepto"
        Me.Label6.AutoSize = False
        '
        'txtConcepto
        '
        Me.txtConcepto.Location = New System.Drawing.Point(130, 124)
        Me.txtConcepto.Name = "txtConcepto"
        Me.txtConcepto.Size = New System.Drawing.Size(410, 20)
        Me.txtConcepto.TabIndex = 14
        Me.txtConcepto.Text = ""
        Me.txtConcepto.ReadOnly = True
        Me.txtConcepto.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 155)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Tabla / Depto."
        Me.Label7.AutoSize = False
        '
        'txtTabla
        '
        Me.txtTabla.Location = New System.Drawing.Point(130, 152)
        Me.txtTabla.Name = "txtTabla"
        Me.txtTabla.Size = New System.Drawing.Size(150, 20)
        Me.txtTabla.TabIndex = 16
        Me.txtTabla.Text = ""
        Me.txtTabla.ReadOnly = True
        Me.txtTabla.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'txtDeptoAutoriza
        '
        Me.txtDeptoAutoriza.Location = New System.Drawing.Point(290, 152)
        Me.txtDeptoAutoriza.Name = "txtDeptoAutoriza"
        Me.txtDeptoAutoriza.Size = New System.Drawing.Size(250, 20)
        Me.txtDeptoAutoriza.TabIndex = 17
        Me.txtDeptoAutoriza.Text = ""
        Me.txtDeptoAutoriza.ReadOnly = True
        Me.txtDeptoAutoriza.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 190)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 20)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Solicita"
        Me.Label8.AutoSize = False
        '
        'cbo_Solicita
        '
        Me.cbo_Solicita.Location = New System.Drawing.Point(130, 187)
        Me.cbo_Solicita.Name = "cbo_Solicita"
        Me.cbo_Solicita.Size = New System.Drawing.Size(410, 21)
        Me.cbo_Solicita.TabIndex = 19
        Me.cbo_Solicita.Text = ""
        Me.cbo_Solicita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 220)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 20)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Enviar a"
        Me.Label9.AutoSize = False
        '
        'cmbCorreoPara
        '
        Me.cmbCorreoPara.Location = New System.Drawing.Point(130, 217)
        Me.cmbCorreoPara.Name = "cmbCorreoPara"
        Me.cmbCorreoPara.Size = New System.Drawing.Size(410, 21)
        Me.cmbCorreoPara.TabIndex = 21
        Me.cmbCorreoPara.Text = ""
        Me.cmbCorreoPara.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 250)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(110, 20)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Mensaje"
        Me.Label10.AutoSize = False
        '
        'txtMensaje
        '
        Me.txtMensaje.Location = New System.Drawing.Point(130, 247)
        Me.txtMensaje.Name = "txtMensaje"
        Me.txtMensaje.Size = New System.Drawing.Size(410, 120)
        Me.txtMensaje.TabIndex = 23
        Me.txtMensaje.Text = ""
        Me.txtMensaje.Multiline = True
        Me.txtMensaje.MaxLength = 500
        '
        'txtId_Autorizacion
        '
        Me.txtId_Autorizacion.Location = New System.Drawing.Point(12, 280)
        Me.txtId_Autorizacion.Name = "txtId_Autorizacion"
        Me.txtId_Autorizacion.Size = New System.Drawing.Size(100, 20)
        Me.txtId_Autorizacion.TabIndex = 24
        Me.txtId_Autorizacion.Text = ""
        Me.txtId_Autorizacion.ReadOnly = True
        Me.txtId_Autorizacion.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtId_Autorizacion.Visible = False
        '
        'cmdSend
        '
        Me.cmdSend.Location = New System.Drawing.Point(290, 390)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(120, 40)
        Me.cmdSend.TabIndex = 25
        Me.cmdSend.Text = ">>> Enviar >>>"
        Me.cmdSend.UseVisualStyleBackColor = True
        '
        'CmdSalir
        '
        Me.CmdSalir.Location = New System.Drawing.Point(420, 390)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(120, 40)
        Me.CmdSalir.TabIndex = 26
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.UseVisualStyleBackColor = True
        '
        'FrmCliSolicitaAutorizacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 470)
        Me.Controls.Add(Me.CmdSalir)
        Me.Controls.Add(Me.cmdSend)
        Me.Controls.Add(Me.txtId_Autorizacion)
        Me.Controls.Add(Me.txtMensaje)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmbCorreoPara)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cbo_Solicita)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtDeptoAutoriza)
        Me.Controls.Add(Me.txtTabla)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtConcepto)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txt_Id_Sucursal)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtCliente)
        Me.Controls.Add(Me.txtId_Cliente)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtFechaSolicitud)
        Me.Controls.Add(Me.txtMovimiento)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDocumento)
        Me.Controls.Add(Me.txtTipoAutorizacion)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FrmCliSolicitaAutorizacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Solicitar Autorizacion"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTipoAutorizacion As System.Windows.Forms.TextBox
    Friend WithEvents txtDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMovimiento As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaSolicitud As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtId_Cliente As System.Windows.Forms.TextBox
    Friend WithEvents TxtCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_Id_Sucursal As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTabla As System.Windows.Forms.TextBox
    Friend WithEvents txtDeptoAutoriza As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbo_Solicita As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbCorreoPara As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtMensaje As System.Windows.Forms.TextBox
    Friend WithEvents txtId_Autorizacion As System.Windows.Forms.TextBox
    Friend WithEvents cmdSend As System.Windows.Forms.Button
    Friend WithEvents CmdSalir As System.Windows.Forms.Button
End Class
