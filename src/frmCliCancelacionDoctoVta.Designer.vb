<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCliCancelacionDoctoVta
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
        Me.lbl_Titulo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDocumento = New System.Windows.Forms.TextBox()
        Me.txtFechaSolicitud = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMovimiento = New System.Windows.Forms.TextBox()
        Me.txtTabla = New System.Windows.Forms.TextBox()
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
        Me.cboRazonCancelacion = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtComentarios = New System.Windows.Forms.TextBox()
        Me.lbl_Nota = New System.Windows.Forms.Label()
        Me.cmdEjecutar = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_Titulo
        '
        Me.lbl_Titulo.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Titulo.Name = "lbl_Titulo"
        Me.lbl_Titulo.Size = New System.Drawing.Size(560, 36)
        Me.lbl_Titulo.TabIndex = 0
        Me.lbl_Titulo.Text = "Cancelacion del Movimiento"
        Me.lbl_Titulo.AutoSize = False
        Me.lbl_Titulo.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Titulo.ForeColor = System.Drawing.Color.White
        Me.lbl_Titulo.BackColor = System.Drawing.Color.Maroon
        Me.lbl_Titulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Documento"
        Me.Label1.AutoSize = False
        '
        'txtDocumento
        '
        Me.txtDocumento.Location = New System.Drawing.Point(130, 45)
        Me.txtDocumento.Name = "txtDocumento"
        Me.txtDocumento.Size = New System.Drawing.Size(150, 20)
        Me.txtDocumento.TabIndex = 2
        Me.txtDocumento.Text = ""
        Me.txtDocumento.ReadOnly = True
        Me.txtDocumento.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'txtFechaSolicitud
        '
        Me.txtFechaSolicitud.Location = New System.Drawing.Point(290, 45)
        Me.txtFechaSolicitud.Name = "txtFechaSolicitud"
        Me.txtFechaSolicitud.Size = New System.Drawing.Size(250, 20)
        Me.txtFechaSolicitud.TabIndex = 3
        Me.txtFechaSolicitud.Text = ""
        Me.txtFechaSolicitud.ReadOnly = True
        Me.txtFechaSolicitud.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Movimiento"
        Me.Label2.AutoSize = False
        '
        'txtMovimiento
        '
        Me.txtMovimiento.Location = New System.Drawing.Point(130, 73)
        Me.txtMovimiento.Name = "txtMovimiento"
        Me.txtMovimiento.Size = New System.Drawing.Size(150, 20)
        Me.txtMovimiento.TabIndex = 5
        Me.txtMovimiento.Text = ""
        Me.txtMovimiento.ReadOnly = True
        Me.txtMovimiento.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'txtTabla
        '
        Me.txtTabla.Location = New System.Drawing.Point(290, 73)
        Me.txtTabla.Name = "txtTabla"
        Me.txtTabla.Size = New System.Drawing.Size(100, 20)
        Me.txtTabla.TabIndex = 6
        Me.txtTabla.Text = ""
        Me.txtTabla.ReadOnly = True
        Me.txtTabla.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Cliente"
        Me.Label3.AutoSize = False
        '
        'txtId_Cliente
        '
        Me.txtId_Cliente.Location = New System.Drawing.Point(130, 101)
        Me.txtId_Cliente.Name = "txtId_Cliente"
        Me.txtId_Cliente.Size = New System.Drawing.Size(80, 20)
        Me.txtId_Cliente.TabIndex = 8
        Me.txtId_Cliente.Text = ""
        Me.txtId_Cliente.ReadOnly = True
        Me.txtId_Cliente.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'TxtCliente
        '
        Me.TxtCliente.Location = New System.Drawing.Point(215, 101)
        Me.TxtCliente.Name = "TxtCliente"
        Me.TxtCliente.Size = New System.Drawing.Size(325, 20)
        Me.TxtCliente.TabIndex = 9
        Me.TxtCliente.Text = ""
        Me.TxtCliente.ReadOnly = True
        Me.TxtCliente.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Sucursal"
        Me.Label4.AutoSize = False
        '
        'txt_Id_Sucursal
        '
        Me.txt_Id_Sucursal.Location = New System.Drawing.Point(130, 129)
        Me.txt_Id_Sucursal.Name = "txt_Id_Sucursal"
        Me.txt_Id_Sucursal.Size = New System.Drawing.Size(80, 20)
        Me.txt_Id_Sucursal.TabIndex = 11
        Me.txt_Id_Sucursal.Text = ""
        Me.txt_Id_Sucursal.ReadOnly = True
        Me.txt_Id_Sucursal.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(230, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 20)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Total"
        Me.Label5.AutoSize = False
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(290, 129)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(120, 20)
        Me.txtTotal.TabIndex = 13
        Me.txtTotal.Text = ""
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Concepto"
        Me.Label6.AutoSize = False
        '
        'txtConcepto
        '
        Me.txtConcepto.Location = New System.Drawing.Point(130, 157)
        Me.txtConcepto.Name = "txtConcepto"
        Me.txtConcepto.Size = New System.Drawing.Size(410, 20)
        Me.txtConcepto.TabIndex = 15
        Me.txtConcepto.Text = ""
        Me.txtConcepto.ReadOnly = True
        Me.txtConcepto.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 190)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Razon"
        Me.Label7.AutoSize = False
        '
        'cboRazonCancelacion
        '
        Me.cboRazonCancelacion.Location = New System.Drawing.Point(130, 187)
        Me.cboRazonCancelacion.Name = "cboRazonCancelacion"
        Me.cboRazonCancelacion.Size = New System.Drawing.Size(410, 21)
        Me.cboRazonCancelacion.TabIndex = 17
        Me.cboRazonCancelacion.Text = ""
        Me.cboRazonCancelacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 220)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 20)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Comentarios"
        Me.Label8.AutoSize = False
        '
        'txtComentarios
        '
        Me.txtComentarios.Location = New System.Drawing.Point(130, 217)
        Me.txtComentarios.Name = "txtComentarios"
        Me.txtComentarios.Size = New System.Drawing.Size(410, 70)
        Me.txtComentarios.TabIndex = 19
        Me.txtComentarios.Text = ""
        Me.txtComentarios.Multiline = True
        Me.txtComentarios.MaxLength = 250
        '
        'lbl_Nota
        '
        Me.lbl_Nota.Location = New System.Drawing.Point(12, 300)
        Me.lbl_Nota.Name = "lbl_Nota"
        Me.lbl_Nota.Size = New System.Drawing.Size(528, 60)
        Me.lbl_Nota.TabIndex = 20
        Me.lbl_Nota.Text = ""
        Me.lbl_Nota.AutoSize = False
        Me.lbl_Nota.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_Nota.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        '
        'cmdEjecutar
        '
        Me.cmdEjecutar.Location = New System.Drawing.Point(290, 405)
        Me.cmdEjecutar.Name = "cmdEjecutar"
        Me.cmdEjecutar.Size = New System.Drawing.Size(120, 45)
        Me.cmdEjecutar.TabIndex = 21
        Me.cmdEjecutar.Text = "CANCELAR"
        Me.cmdEjecutar.UseVisualStyleBackColor = True
        '
        'CmdSalir
        '
        Me.CmdSalir.Location = New System.Drawing.Point(420, 405)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(120, 45)
        Me.CmdSalir.TabIndex = 22
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.UseVisualStyleBackColor = True
        '
        'frmCliCancelacionDoctoVta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 470)
        Me.Controls.Add(Me.CmdSalir)
        Me.Controls.Add(Me.cmdEjecutar)
        Me.Controls.Add(Me.lbl_Nota)
        Me.Controls.Add(Me.txtComentarios)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboRazonCancelacion)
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
        Me.Controls.Add(Me.txtTabla)
        Me.Controls.Add(Me.txtMovimiento)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtFechaSolicitud)
        Me.Controls.Add(Me.txtDocumento)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_Titulo)
        Me.Name = "frmCliCancelacionDoctoVta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cancelacion del Movimiento"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_Titulo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDocumento As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaSolicitud As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMovimiento As System.Windows.Forms.TextBox
    Friend WithEvents txtTabla As System.Windows.Forms.TextBox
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
    Friend WithEvents cboRazonCancelacion As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtComentarios As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Nota As System.Windows.Forms.Label
    Friend WithEvents cmdEjecutar As System.Windows.Forms.Button
    Friend WithEvents CmdSalir As System.Windows.Forms.Button
End Class
