<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSolicitaAutMargenDemo
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()

        Dim cY = Color.FromArgb(255, 255, 192)
        Dim cR = Color.FromArgb(255, 224, 192)
        Dim cG = Color.FromArgb(192, 255, 192)

        Me.SuspendLayout()

        Label2 = NewLb("Tipo Autorizacion:", 4, 8, 108)
        txtTipoAutorizacion = NewTb(7, 23, 141, 21, cY)
        txtDocumento = NewTb(174, 23, 142, 21, cY)

        Label4 = NewLb("Movimiento :", 8, 47, 80)
        Label5 = NewLb("Fecha Solicitud :", 216, 47, 97)
        txtMovimiento = NewTb(7, 63, 140, 21, cR)
        txtFechaSolicitud = NewTb(230, 63, 86, 21, cY)

        Label1 = NewLb("Solicita:", 4, 91, 51)
        cbo_Solicita = NewCb(52, 90, 265, "1001 - JPGL  JUAN PEREZ GOMEZ")

        Label6 = NewLb("Cliente :", 4, 119, 52)
        txtId_Cliente = NewTb(52, 116, 100, 21, cY)
        Label12 = NewLb("Sucursal :", 154, 119, 61)
        txt_Id_Sucursal = NewTb(215, 119, 101, 21, cY)
        TxtCliente = NewTb(4, 143, 309, 22, cY, True)
        txtConcepto = NewTb(4, 171, 309, 20, cY, True)

        Label8 = NewLb("Total :", 175, 198, 42)
        txtTotal = NewTb(230, 194, 82, 21, cY, False, HorizontalAlignment.Right)

        Label9 = NewLb("Mensaje :", 1, 211, 61)
        txtMensaje = New TextBox() : txtMensaje.Location = New Point(12, 227) : txtMensaje.Size = New Size(301, 62)
        txtMensaje.BackColor = cG : txtMensaje.Multiline = True : txtMensaje.ScrollBars = ScrollBars.Vertical
        txtMensaje.Font = New Font("Tahoma", 8.25F)

        Label7 = NewLb("Solicitar Autorizacion a:", 12, 293, 140)
        cmbCorreoPara = NewCb(12, 313, 301, "D02 - CARLOS LOPEZ RAMIREZ (Gerente zona 17)")

        cmdSend = New System.Windows.Forms.Button()
        cmdSend.Text = ">>> Enviar >>>" : cmdSend.Location = New Point(15, 340) : cmdSend.Size = New Size(200, 39)
        cmdSend.BackColor = Color.White : cmdSend.UseVisualStyleBackColor = False
        cmdSend.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold)

        CmdSalir = New System.Windows.Forms.Button()
        CmdSalir.Text = "&Salir" : CmdSalir.Location = New Point(238, 340) : CmdSalir.Size = New Size(75, 40)
        CmdSalir.BackColor = Color.White : CmdSalir.UseVisualStyleBackColor = False
        CmdSalir.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold)

        ' Label DEMO
        lblDemo = New Label()
        lblDemo.Text = "DEMO - no se envia nada"
        lblDemo.Location = New Point(4, 382)
        lblDemo.Size = New Size(150, 12)
        lblDemo.BackColor = Color.Transparent
        lblDemo.ForeColor = Color.Gainsboro
        lblDemo.Font = New Font("Tahoma", 6.75F)

        Me.Controls.AddRange(New Control() {
            Me.Label2, Me.txtTipoAutorizacion, Me.txtDocumento,
            Me.Label4, Me.Label5, Me.txtMovimiento, Me.txtFechaSolicitud,
            Me.Label1, Me.cbo_Solicita,
            Me.Label6, Me.txtId_Cliente, Me.Label12, Me.txt_Id_Sucursal,
            Me.TxtCliente, Me.txtConcepto,
            Me.Label8, Me.txtTotal,
            Me.Label9, Me.txtMensaje,
            Me.Label7, Me.cmbCorreoPara,
            Me.cmdSend, Me.CmdSalir, Me.lblDemo})

        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(320, 396)
        Me.BackColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "frmSolicitaAutMargenDemo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Solicitar Autorizacion"

        NombrarControles()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTipoAutorizacion As System.Windows.Forms.TextBox
    Friend WithEvents txtDocumento As System.Windows.Forms.TextBox
    Friend WithEvents txtMovimiento As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaSolicitud As System.Windows.Forms.TextBox
    Friend WithEvents txtId_Cliente As System.Windows.Forms.TextBox
    Friend WithEvents txt_Id_Sucursal As System.Windows.Forms.TextBox
    Friend WithEvents TxtCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtMensaje As System.Windows.Forms.TextBox
    Friend WithEvents cbo_Solicita As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCorreoPara As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSend As System.Windows.Forms.Button
    Friend WithEvents CmdSalir As System.Windows.Forms.Button
    Friend WithEvents lblDemo As System.Windows.Forms.Label
End Class
