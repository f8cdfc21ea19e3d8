<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCliSolicitaCancelacion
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCliSolicitaCancelacion))
        Me.cmbCorreoPara = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMensaje = New System.Windows.Forms.TextBox()
        Me.cmdSend = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDocumento = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMovimiento = New System.Windows.Forms.TextBox()
        Me.txtFechaSolicitud = New System.Windows.Forms.TextBox()
        Me.TxtCliente = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.txtTabla = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtId_Cliente = New System.Windows.Forms.TextBox()
        Me.txt_Id_Sucursal = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtId_Autorizacion = New System.Windows.Forms.TextBox()
        Me.txtTipoAutorizacion = New System.Windows.Forms.TextBox()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbo_Solicita = New System.Windows.Forms.ComboBox()
        Me.txtDeptoAutoriza = New System.Windows.Forms.TextBox()
        Me.cboRazonCancelacionCfdi = New System.Windows.Forms.ComboBox()
        Me.lblMetodoCancCfdi = New System.Windows.Forms.Label()
        Me.txtConcepto = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboRazonCancelacion = New System.Windows.Forms.ComboBox()
        Me.pnlRazon = New System.Windows.Forms.Panel()
        Me.pnlRazon.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbCorreoPara
        '
        Me.cmbCorreoPara.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbCorreoPara.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCorreoPara.FormattingEnabled = True
        Me.cmbCorreoPara.Items.AddRange(New Object() {"TODOS", "COMPRA", "ENTRADA", "SALIDA", "CONSUMO", "MANIOBRA"})
        Me.cmbCorreoPara.Location = New System.Drawing.Point(16, 550)
        Me.cmbCorreoPara.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbCorreoPara.Name = "cmbCorreoPara"
        Me.cmbCorreoPara.Size = New System.Drawing.Size(400, 25)
        Me.cmbCorreoPara.TabIndex = 205
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(16, 526)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(169, 17)
        Me.Label7.TabIndex = 206
        Me.Label7.Text = "Solicitar Autorizacion a:"
        '
        'txtMensaje
        '
        Me.txtMensaje.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMensaje.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMensaje.Location = New System.Drawing.Point(16, 444)
        Me.txtMensaje.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMensaje.Multiline = True
        Me.txtMensaje.Name = "txtMensaje"
        Me.txtMensaje.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMensaje.Size = New System.Drawing.Size(400, 75)
        Me.txtMensaje.TabIndex = 207
        '
        'cmdSend
        '
        Me.cmdSend.BackColor = System.Drawing.Color.White
        Me.cmdSend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSend.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdSend.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSend.Image = CType(resources.GetObject("cmdSend.Image"), System.Drawing.Image)
        Me.cmdSend.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSend.Location = New System.Drawing.Point(20, 583)
        Me.cmdSend.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(267, 48)
        Me.cmdSend.TabIndex = 208
        Me.cmdSend.Text = ">>> Enviar >>>"
        Me.cmdSend.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSend.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(5, 112)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 17)
        Me.Label1.TabIndex = 209
        Me.Label1.Text = "Solicita:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(5, 10)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(133, 17)
        Me.Label2.TabIndex = 212
        Me.Label2.Text = "Tipo Autorizacion:"
        '
        'txtDocumento
        '
        Me.txtDocumento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDocumento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocumento.Location = New System.Drawing.Point(232, 28)
        Me.txtDocumento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDocumento.MaxLength = 10
        Me.txtDocumento.Multiline = True
        Me.txtDocumento.Name = "txtDocumento"
        Me.txtDocumento.ReadOnly = True
        Me.txtDocumento.Size = New System.Drawing.Size(188, 25)
        Me.txtDocumento.TabIndex = 213
        Me.txtDocumento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(11, 58)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 17)
        Me.Label4.TabIndex = 369
        Me.Label4.Text = "Movimiento :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(288, 58)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 17)
        Me.Label5.TabIndex = 370
        Me.Label5.Text = "Fecha Solicitud :"
        '
        'txtMovimiento
        '
        Me.txtMovimiento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMovimiento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMovimiento.Location = New System.Drawing.Point(9, 78)
        Me.txtMovimiento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMovimiento.MaxLength = 10
        Me.txtMovimiento.Multiline = True
        Me.txtMovimiento.Name = "txtMovimiento"
        Me.txtMovimiento.ReadOnly = True
        Me.txtMovimiento.Size = New System.Drawing.Size(185, 25)
        Me.txtMovimiento.TabIndex = 371
        Me.txtMovimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFechaSolicitud
        '
        Me.txtFechaSolicitud.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFechaSolicitud.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFechaSolicitud.Location = New System.Drawing.Point(307, 78)
        Me.txtFechaSolicitud.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFechaSolicitud.MaxLength = 10
        Me.txtFechaSolicitud.Multiline = True
        Me.txtFechaSolicitud.Name = "txtFechaSolicitud"
        Me.txtFechaSolicitud.ReadOnly = True
        Me.txtFechaSolicitud.Size = New System.Drawing.Size(113, 25)
        Me.txtFechaSolicitud.TabIndex = 372
        Me.txtFechaSolicitud.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtCliente
        '
        Me.TxtCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtCliente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtCliente.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCliente.ForeColor = System.Drawing.Color.DarkRed
        Me.TxtCliente.Location = New System.Drawing.Point(5, 176)
        Me.TxtCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtCliente.Multiline = True
        Me.TxtCliente.Name = "TxtCliente"
        Me.TxtCliente.ReadOnly = True
        Me.TxtCliente.Size = New System.Drawing.Size(412, 26)
        Me.TxtCliente.TabIndex = 378
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(5, 146)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 17)
        Me.Label6.TabIndex = 379
        Me.Label6.Text = "Cliente :"
        '
        'CmdSalir
        '
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.Image = CType(resources.GetObject("CmdSalir.Image"), System.Drawing.Image)
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(317, 583)
        Me.CmdSalir.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(100, 49)
        Me.CmdSalir.TabIndex = 382
        Me.CmdSalir.Text = "&Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'txtTabla
        '
        Me.txtTabla.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTabla.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTabla.Location = New System.Drawing.Point(369, 524)
        Me.txtTabla.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTabla.MaxLength = 10
        Me.txtTabla.Multiline = True
        Me.txtTabla.Name = "txtTabla"
        Me.txtTabla.ReadOnly = True
        Me.txtTabla.Size = New System.Drawing.Size(52, 25)
        Me.txtTabla.TabIndex = 383
        Me.txtTabla.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTabla.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(14, 421)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 17)
        Me.Label9.TabIndex = 384
        Me.Label9.Text = "Mensaje :"
        '
        'txtId_Cliente
        '
        Me.txtId_Cliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtId_Cliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId_Cliente.Location = New System.Drawing.Point(69, 143)
        Me.txtId_Cliente.Margin = New System.Windows.Forms.Padding(4)
        Me.txtId_Cliente.MaxLength = 10
        Me.txtId_Cliente.Multiline = True
        Me.txtId_Cliente.Name = "txtId_Cliente"
        Me.txtId_Cliente.ReadOnly = True
        Me.txtId_Cliente.Size = New System.Drawing.Size(132, 25)
        Me.txtId_Cliente.TabIndex = 387
        Me.txtId_Cliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Id_Sucursal
        '
        Me.txt_Id_Sucursal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_Id_Sucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Id_Sucursal.Location = New System.Drawing.Point(287, 146)
        Me.txt_Id_Sucursal.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_Id_Sucursal.MaxLength = 10
        Me.txt_Id_Sucursal.Multiline = True
        Me.txt_Id_Sucursal.Name = "txt_Id_Sucursal"
        Me.txt_Id_Sucursal.ReadOnly = True
        Me.txt_Id_Sucursal.Size = New System.Drawing.Size(133, 25)
        Me.txt_Id_Sucursal.TabIndex = 389
        Me.txt_Id_Sucursal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(205, 146)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 17)
        Me.Label12.TabIndex = 388
        Me.Label12.Text = "Sucursal :"
        '
        'txtId_Autorizacion
        '
        Me.txtId_Autorizacion.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtId_Autorizacion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId_Autorizacion.Location = New System.Drawing.Point(282, 172)
        Me.txtId_Autorizacion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtId_Autorizacion.MaxLength = 10
        Me.txtId_Autorizacion.Multiline = True
        Me.txtId_Autorizacion.Name = "txtId_Autorizacion"
        Me.txtId_Autorizacion.ReadOnly = True
        Me.txtId_Autorizacion.Size = New System.Drawing.Size(52, 25)
        Me.txtId_Autorizacion.TabIndex = 392
        Me.txtId_Autorizacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtId_Autorizacion.Visible = False
        '
        'txtTipoAutorizacion
        '
        Me.txtTipoAutorizacion.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTipoAutorizacion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoAutorizacion.Location = New System.Drawing.Point(9, 28)
        Me.txtTipoAutorizacion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTipoAutorizacion.MaxLength = 10
        Me.txtTipoAutorizacion.Multiline = True
        Me.txtTipoAutorizacion.Name = "txtTipoAutorizacion"
        Me.txtTipoAutorizacion.ReadOnly = True
        Me.txtTipoAutorizacion.Size = New System.Drawing.Size(187, 25)
        Me.txtTipoAutorizacion.TabIndex = 393
        Me.txtTipoAutorizacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(294, 266)
        Me.txtTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotal.MaxLength = 10
        Me.txtTotal.Multiline = True
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(121, 25)
        Me.txtTotal.TabIndex = 395
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(233, 271)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 17)
        Me.Label8.TabIndex = 397
        Me.Label8.Text = "Total :"
        '
        'cbo_Solicita
        '
        Me.cbo_Solicita.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cbo_Solicita.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo_Solicita.FormattingEnabled = True
        Me.cbo_Solicita.Location = New System.Drawing.Point(69, 111)
        Me.cbo_Solicita.Margin = New System.Windows.Forms.Padding(4)
        Me.cbo_Solicita.Name = "cbo_Solicita"
        Me.cbo_Solicita.Size = New System.Drawing.Size(352, 25)
        Me.cbo_Solicita.TabIndex = 398
        '
        'txtDeptoAutoriza
        '
        Me.txtDeptoAutoriza.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDeptoAutoriza.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeptoAutoriza.Location = New System.Drawing.Point(292, 0)
        Me.txtDeptoAutoriza.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeptoAutoriza.MaxLength = 10
        Me.txtDeptoAutoriza.Multiline = True
        Me.txtDeptoAutoriza.Name = "txtDeptoAutoriza"
        Me.txtDeptoAutoriza.ReadOnly = True
        Me.txtDeptoAutoriza.Size = New System.Drawing.Size(132, 25)
        Me.txtDeptoAutoriza.TabIndex = 399
        Me.txtDeptoAutoriza.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDeptoAutoriza.Visible = False
        '
        'cboRazonCancelacionCfdi
        '
        Me.cboRazonCancelacionCfdi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboRazonCancelacionCfdi.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.cboRazonCancelacionCfdi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboRazonCancelacionCfdi.FormattingEnabled = True
        Me.cboRazonCancelacionCfdi.Location = New System.Drawing.Point(14, 25)
        Me.cboRazonCancelacionCfdi.Margin = New System.Windows.Forms.Padding(4)
        Me.cboRazonCancelacionCfdi.MaxLength = 4
        Me.cboRazonCancelacionCfdi.Name = "cboRazonCancelacionCfdi"
        Me.cboRazonCancelacionCfdi.Size = New System.Drawing.Size(379, 24)
        Me.cboRazonCancelacionCfdi.TabIndex = 555
        '
        'lblMetodoCancCfdi
        '
        Me.lblMetodoCancCfdi.AutoSize = True
        Me.lblMetodoCancCfdi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMetodoCancCfdi.ForeColor = System.Drawing.Color.Black
        Me.lblMetodoCancCfdi.Location = New System.Drawing.Point(98, 4)
        Me.lblMetodoCancCfdi.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMetodoCancCfdi.Name = "lblMetodoCancCfdi"
        Me.lblMetodoCancCfdi.Size = New System.Drawing.Size(194, 17)
        Me.lblMetodoCancCfdi.TabIndex = 556
        Me.lblMetodoCancCfdi.Text = "Metodo Cancelación CFDI :"
        '
        'txtConcepto
        '
        Me.txtConcepto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtConcepto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtConcepto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConcepto.ForeColor = System.Drawing.Color.DarkRed
        Me.txtConcepto.Location = New System.Drawing.Point(5, 226)
        Me.txtConcepto.Margin = New System.Windows.Forms.Padding(4)
        Me.txtConcepto.Multiline = True
        Me.txtConcepto.Name = "txtConcepto"
        Me.txtConcepto.ReadOnly = True
        Me.txtConcepto.Size = New System.Drawing.Size(412, 32)
        Me.txtConcepto.TabIndex = 557
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(174, 204)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 17)
        Me.Label10.TabIndex = 558
        Me.Label10.Text = "Concepto :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(126, 58)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(166, 17)
        Me.Label11.TabIndex = 560
        Me.Label11.Text = "Razon de Cancelacion :"
        '
        'cboRazonCancelacion
        '
        Me.cboRazonCancelacion.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboRazonCancelacion.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.cboRazonCancelacion.ForeColor = System.Drawing.Color.Maroon
        Me.cboRazonCancelacion.FormattingEnabled = True
        Me.cboRazonCancelacion.Location = New System.Drawing.Point(14, 79)
        Me.cboRazonCancelacion.Margin = New System.Windows.Forms.Padding(4)
        Me.cboRazonCancelacion.MaxLength = 4
        Me.cboRazonCancelacion.Name = "cboRazonCancelacion"
        Me.cboRazonCancelacion.Size = New System.Drawing.Size(379, 24)
        Me.cboRazonCancelacion.TabIndex = 559
        '
        'pnlRazon
        '
        Me.pnlRazon.BackColor = System.Drawing.Color.White
        Me.pnlRazon.Controls.Add(Me.txtId_Autorizacion)
        Me.pnlRazon.Controls.Add(Me.Label11)
        Me.pnlRazon.Controls.Add(Me.lblMetodoCancCfdi)
        Me.pnlRazon.Controls.Add(Me.cboRazonCancelacion)
        Me.pnlRazon.Controls.Add(Me.cboRazonCancelacionCfdi)
        Me.pnlRazon.Location = New System.Drawing.Point(12, 296)
        Me.pnlRazon.Name = "pnlRazon"
        Me.pnlRazon.Size = New System.Drawing.Size(403, 114)
        Me.pnlRazon.TabIndex = 561
        '
        'FrmCliSolicitaCancelacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Maroon
        Me.ClientSize = New System.Drawing.Size(427, 636)
        Me.Controls.Add(Me.pnlRazon)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtConcepto)
        Me.Controls.Add(Me.txtDeptoAutoriza)
        Me.Controls.Add(Me.cbo_Solicita)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.txtTipoAutorizacion)
        Me.Controls.Add(Me.txt_Id_Sucursal)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtId_Cliente)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtTabla)
        Me.Controls.Add(Me.CmdSalir)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtCliente)
        Me.Controls.Add(Me.txtFechaSolicitud)
        Me.Controls.Add(Me.txtMovimiento)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDocumento)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdSend)
        Me.Controls.Add(Me.txtMensaje)
        Me.Controls.Add(Me.cmbCorreoPara)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCliSolicitaCancelacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Solicitar Autorizacion "
        Me.pnlRazon.ResumeLayout(False)
        Me.pnlRazon.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Friend WithEvents cmbCorreoPara As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMensaje As System.Windows.Forms.TextBox
    Private WithEvents cmdSend As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMovimiento As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaSolicitud As System.Windows.Forms.TextBox
    Friend WithEvents TxtCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents CmdSalir As System.Windows.Forms.Button
    Friend WithEvents txtTabla As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtId_Cliente As System.Windows.Forms.TextBox
    Friend WithEvents txt_Id_Sucursal As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtId_Autorizacion As System.Windows.Forms.TextBox
    Friend WithEvents txtTipoAutorizacion As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbo_Solicita As System.Windows.Forms.ComboBox
    Friend WithEvents txtDeptoAutoriza As System.Windows.Forms.TextBox
    Friend WithEvents cboRazonCancelacionCfdi As System.Windows.Forms.ComboBox
    Friend WithEvents lblMetodoCancCfdi As System.Windows.Forms.Label
    Friend WithEvents txtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboRazonCancelacion As System.Windows.Forms.ComboBox
    Friend WithEvents pnlRazon As System.Windows.Forms.Panel
End Class
