<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMsgEstatusCFDI
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMsgEstatusCFDI))
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txt_Id_Sucursal = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtUUID = New System.Windows.Forms.TextBox()
        Me.txtMovimiento = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdSend = New System.Windows.Forms.Button()
        Me.txtRFC_E = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRFC_R = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtId_Cliente = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEsCancelable = New System.Windows.Forms.TextBox()
        Me.txtEstado = New System.Windows.Forms.TextBox()
        Me.txtEstatusCancelacion = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblMsgWSDL = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtsys_CveMotivoCanc = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtsys_MotivoCanc = New System.Windows.Forms.TextBox()
        Me.txtsysEstatus = New System.Windows.Forms.TextBox()
        Me.txtsys_EsCancelable = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTipoCFDI = New System.Windows.Forms.TextBox()
        Me.txtSys_NuevoCFDI = New System.Windows.Forms.TextBox()
        Me.lblNuevoCFDI = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(494, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 423
        Me.Label8.Text = "Total :"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.White
        Me.txtTotal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.ForeColor = System.Drawing.Color.Black
        Me.txtTotal.Location = New System.Drawing.Point(465, 21)
        Me.txtTotal.MaxLength = 10
        Me.txtTotal.Multiline = True
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(96, 21)
        Me.txtTotal.TabIndex = 421
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Id_Sucursal
        '
        Me.txt_Id_Sucursal.BackColor = System.Drawing.Color.White
        Me.txt_Id_Sucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Id_Sucursal.ForeColor = System.Drawing.Color.DarkBlue
        Me.txt_Id_Sucursal.Location = New System.Drawing.Point(2, 80)
        Me.txt_Id_Sucursal.MaxLength = 10
        Me.txt_Id_Sucursal.Multiline = True
        Me.txt_Id_Sucursal.Name = "txt_Id_Sucursal"
        Me.txt_Id_Sucursal.ReadOnly = True
        Me.txt_Id_Sucursal.Size = New System.Drawing.Size(101, 21)
        Me.txt_Id_Sucursal.TabIndex = 418
        Me.txt_Id_Sucursal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(22, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 13)
        Me.Label12.TabIndex = 417
        Me.Label12.Text = "Sucursal :"
        '
        'txtCliente
        '
        Me.txtCliente.BackColor = System.Drawing.Color.White
        Me.txtCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtCliente.Location = New System.Drawing.Point(186, 80)
        Me.txtCliente.MaxLength = 10
        Me.txtCliente.Multiline = True
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.ReadOnly = True
        Me.txtCliente.Size = New System.Drawing.Size(230, 21)
        Me.txtCliente.TabIndex = 416
        Me.txtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmdSalir
        '
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.ForeColor = System.Drawing.Color.Black
        Me.CmdSalir.Image = CType(resources.GetObject("CmdSalir.Image"), System.Drawing.Image)
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(494, 418)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(75, 40)
        Me.CmdSalir.TabIndex = 413
        Me.CmdSalir.Text = "&Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(124, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(259, 13)
        Me.Label6.TabIndex = 412
        Me.Label6.Text = "                                  Cliente :                                   "
        '
        'txtUUID
        '
        Me.txtUUID.BackColor = System.Drawing.Color.White
        Me.txtUUID.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUUID.ForeColor = System.Drawing.Color.Black
        Me.txtUUID.Location = New System.Drawing.Point(2, 21)
        Me.txtUUID.MaxLength = 10
        Me.txtUUID.Multiline = True
        Me.txtUUID.Name = "txtUUID"
        Me.txtUUID.ReadOnly = True
        Me.txtUUID.Size = New System.Drawing.Size(164, 21)
        Me.txtUUID.TabIndex = 410
        Me.txtUUID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMovimiento
        '
        Me.txtMovimiento.BackColor = System.Drawing.Color.White
        Me.txtMovimiento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMovimiento.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtMovimiento.Location = New System.Drawing.Point(421, 80)
        Me.txtMovimiento.MaxLength = 10
        Me.txtMovimiento.Multiline = True
        Me.txtMovimiento.Name = "txtMovimiento"
        Me.txtMovimiento.ReadOnly = True
        Me.txtMovimiento.Size = New System.Drawing.Size(140, 21)
        Me.txtMovimiento.TabIndex = 409
        Me.txtMovimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(52, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 408
        Me.Label5.Text = "Folio Fiscal :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(442, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 407
        Me.Label4.Text = "Movimiento :"
        '
        'cmdSend
        '
        Me.cmdSend.BackColor = System.Drawing.Color.White
        Me.cmdSend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSend.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdSend.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSend.ForeColor = System.Drawing.Color.Black
        Me.cmdSend.Image = CType(resources.GetObject("cmdSend.Image"), System.Drawing.Image)
        Me.cmdSend.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSend.Location = New System.Drawing.Point(292, 418)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(200, 39)
        Me.cmdSend.TabIndex = 403
        Me.cmdSend.Text = ">>> Cancelar >>>"
        Me.cmdSend.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSend.UseVisualStyleBackColor = False
        '
        'txtRFC_E
        '
        Me.txtRFC_E.BackColor = System.Drawing.Color.White
        Me.txtRFC_E.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRFC_E.ForeColor = System.Drawing.Color.Black
        Me.txtRFC_E.Location = New System.Drawing.Point(171, 21)
        Me.txtRFC_E.MaxLength = 10
        Me.txtRFC_E.Multiline = True
        Me.txtRFC_E.Name = "txtRFC_E"
        Me.txtRFC_E.ReadOnly = True
        Me.txtRFC_E.Size = New System.Drawing.Size(140, 21)
        Me.txtRFC_E.TabIndex = 425
        Me.txtRFC_E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(206, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 424
        Me.Label1.Text = "RFC Emisor :"
        '
        'txtRFC_R
        '
        Me.txtRFC_R.BackColor = System.Drawing.Color.White
        Me.txtRFC_R.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRFC_R.ForeColor = System.Drawing.Color.Black
        Me.txtRFC_R.Location = New System.Drawing.Point(316, 21)
        Me.txtRFC_R.MaxLength = 10
        Me.txtRFC_R.Multiline = True
        Me.txtRFC_R.Name = "txtRFC_R"
        Me.txtRFC_R.ReadOnly = True
        Me.txtRFC_R.Size = New System.Drawing.Size(140, 21)
        Me.txtRFC_R.TabIndex = 427
        Me.txtRFC_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(357, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 426
        Me.Label2.Text = "RFC Receptor :"
        '
        'txtId_Cliente
        '
        Me.txtId_Cliente.BackColor = System.Drawing.Color.White
        Me.txtId_Cliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId_Cliente.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtId_Cliente.Location = New System.Drawing.Point(110, 80)
        Me.txtId_Cliente.MaxLength = 10
        Me.txtId_Cliente.Multiline = True
        Me.txtId_Cliente.Name = "txtId_Cliente"
        Me.txtId_Cliente.ReadOnly = True
        Me.txtId_Cliente.Size = New System.Drawing.Size(72, 21)
        Me.txtId_Cliente.TabIndex = 428
        Me.txtId_Cliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(1, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 13)
        Me.Label7.TabIndex = 430
        Me.Label7.Text = "Es Cancelable :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 108)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 431
        Me.Label9.Text = "Estado:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(1, 151)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(122, 13)
        Me.Label10.TabIndex = 432
        Me.Label10.Text = "Estatus Cancelación:"
        '
        'txtEsCancelable
        '
        Me.txtEsCancelable.Location = New System.Drawing.Point(89, 81)
        Me.txtEsCancelable.Margin = New System.Windows.Forms.Padding(2)
        Me.txtEsCancelable.Name = "txtEsCancelable"
        Me.txtEsCancelable.Size = New System.Drawing.Size(204, 20)
        Me.txtEsCancelable.TabIndex = 434
        '
        'txtEstado
        '
        Me.txtEstado.Location = New System.Drawing.Point(89, 124)
        Me.txtEstado.Margin = New System.Windows.Forms.Padding(2)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.Size = New System.Drawing.Size(204, 20)
        Me.txtEstado.TabIndex = 435
        '
        'txtEstatusCancelacion
        '
        Me.txtEstatusCancelacion.Location = New System.Drawing.Point(89, 172)
        Me.txtEstatusCancelacion.Margin = New System.Windows.Forms.Padding(2)
        Me.txtEstatusCancelacion.Name = "txtEstatusCancelacion"
        Me.txtEstatusCancelacion.Size = New System.Drawing.Size(204, 20)
        Me.txtEstatusCancelacion.TabIndex = 436
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.Controls.Add(Me.lblMsgWSDL)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txtEstatusCancelacion)
        Me.Panel1.Controls.Add(Me.txtEstado)
        Me.Panel1.Controls.Add(Me.txtEsCancelable)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(250, 198)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(309, 203)
        Me.Panel1.TabIndex = 437
        '
        'lblMsgWSDL
        '
        Me.lblMsgWSDL.AutoSize = True
        Me.lblMsgWSDL.BackColor = System.Drawing.Color.Transparent
        Me.lblMsgWSDL.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblMsgWSDL.ForeColor = System.Drawing.Color.Maroon
        Me.lblMsgWSDL.Location = New System.Drawing.Point(32, 30)
        Me.lblMsgWSDL.Name = "lblMsgWSDL"
        Me.lblMsgWSDL.Size = New System.Drawing.Size(278, 17)
        Me.lblMsgWSDL.TabIndex = 438
        Me.lblMsgWSDL.Text = "No se pudo recuperar la informacion ... "
        Me.lblMsgWSDL.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(52, 2)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(227, 17)
        Me.Label15.TabIndex = 437
        Me.Label15.Text = "Información del Portal del SAT :"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Panel2.Controls.Add(Me.lblNuevoCFDI)
        Me.Panel2.Controls.Add(Me.txtSys_NuevoCFDI)
        Me.Panel2.Controls.Add(Me.txtsys_CveMotivoCanc)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.txtsys_MotivoCanc)
        Me.Panel2.Controls.Add(Me.txtsysEstatus)
        Me.Panel2.Controls.Add(Me.txtsys_EsCancelable)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Location = New System.Drawing.Point(8, 198)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(236, 230)
        Me.Panel2.TabIndex = 438
        '
        'txtsys_CveMotivoCanc
        '
        Me.txtsys_CveMotivoCanc.Location = New System.Drawing.Point(13, 172)
        Me.txtsys_CveMotivoCanc.Margin = New System.Windows.Forms.Padding(2)
        Me.txtsys_CveMotivoCanc.Name = "txtsys_CveMotivoCanc"
        Me.txtsys_CveMotivoCanc.Size = New System.Drawing.Size(40, 20)
        Me.txtsys_CveMotivoCanc.TabIndex = 439
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(19, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(184, 17)
        Me.Label16.TabIndex = 438
        Me.Label16.Text = "Información del Sistema :"
        '
        'txtsys_MotivoCanc
        '
        Me.txtsys_MotivoCanc.Location = New System.Drawing.Point(57, 172)
        Me.txtsys_MotivoCanc.Margin = New System.Windows.Forms.Padding(2)
        Me.txtsys_MotivoCanc.Name = "txtsys_MotivoCanc"
        Me.txtsys_MotivoCanc.Size = New System.Drawing.Size(168, 20)
        Me.txtsys_MotivoCanc.TabIndex = 436
        '
        'txtsysEstatus
        '
        Me.txtsysEstatus.Location = New System.Drawing.Point(13, 124)
        Me.txtsysEstatus.Margin = New System.Windows.Forms.Padding(2)
        Me.txtsysEstatus.Name = "txtsysEstatus"
        Me.txtsysEstatus.Size = New System.Drawing.Size(212, 20)
        Me.txtsysEstatus.TabIndex = 435
        '
        'txtsys_EsCancelable
        '
        Me.txtsys_EsCancelable.Location = New System.Drawing.Point(13, 81)
        Me.txtsys_EsCancelable.Margin = New System.Windows.Forms.Padding(2)
        Me.txtsys_EsCancelable.Name = "txtsys_EsCancelable"
        Me.txtsys_EsCancelable.Size = New System.Drawing.Size(212, 20)
        Me.txtsys_EsCancelable.TabIndex = 434
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(2, 151)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(123, 13)
        Me.Label11.TabIndex = 432
        Me.Label11.Text = "Metodo Cancelación:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(2, 108)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 13)
        Me.Label13.TabIndex = 431
        Me.Label13.Text = "Estatus:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(2, 65)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 13)
        Me.Label14.TabIndex = 430
        Me.Label14.Text = "Es Cancelable :"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.txtTipoCFDI)
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.txtId_Cliente)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.txtRFC_R)
        Me.Panel3.Controls.Add(Me.CmdSalir)
        Me.Panel3.Controls.Add(Me.txtRFC_E)
        Me.Panel3.Controls.Add(Me.txtTotal)
        Me.Panel3.Controls.Add(Me.txt_Id_Sucursal)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.txtCliente)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.txtUUID)
        Me.Panel3.Controls.Add(Me.txtMovimiento)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.cmdSend)
        Me.Panel3.Location = New System.Drawing.Point(8, 10)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(570, 458)
        Me.Panel3.TabIndex = 439
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(418, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 440
        Me.Label3.Text = "Tipo CFDI :"
        '
        'txtTipoCFDI
        '
        Me.txtTipoCFDI.BackColor = System.Drawing.Color.White
        Me.txtTipoCFDI.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoCFDI.ForeColor = System.Drawing.Color.Black
        Me.txtTipoCFDI.Location = New System.Drawing.Point(505, 117)
        Me.txtTipoCFDI.MaxLength = 10
        Me.txtTipoCFDI.Multiline = True
        Me.txtTipoCFDI.Name = "txtTipoCFDI"
        Me.txtTipoCFDI.ReadOnly = True
        Me.txtTipoCFDI.Size = New System.Drawing.Size(55, 21)
        Me.txtTipoCFDI.TabIndex = 439
        Me.txtTipoCFDI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSys_NuevoCFDI
        '
        Me.txtSys_NuevoCFDI.Location = New System.Drawing.Point(13, 208)
        Me.txtSys_NuevoCFDI.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSys_NuevoCFDI.Name = "txtSys_NuevoCFDI"
        Me.txtSys_NuevoCFDI.Size = New System.Drawing.Size(212, 20)
        Me.txtSys_NuevoCFDI.TabIndex = 440
        '
        'lblNuevoCFDI
        '
        Me.lblNuevoCFDI.AutoSize = True
        Me.lblNuevoCFDI.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNuevoCFDI.ForeColor = System.Drawing.Color.Black
        Me.lblNuevoCFDI.Location = New System.Drawing.Point(3, 194)
        Me.lblNuevoCFDI.Name = "lblNuevoCFDI"
        Me.lblNuevoCFDI.Size = New System.Drawing.Size(106, 13)
        Me.lblNuevoCFDI.TabIndex = 441
        Me.lblNuevoCFDI.Text = "UUID Nuevo CFDI:"
        '
        'FrmMsgEstatusCFDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SkyBlue
        Me.ClientSize = New System.Drawing.Size(586, 474)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FrmMsgEstatusCFDI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FrmMsgEstatusCFDI"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txt_Id_Sucursal As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Private WithEvents CmdSalir As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtUUID As System.Windows.Forms.TextBox
    Friend WithEvents txtMovimiento As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents cmdSend As System.Windows.Forms.Button
    Friend WithEvents txtRFC_E As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRFC_R As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtId_Cliente As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEsCancelable As System.Windows.Forms.TextBox
    Friend WithEvents txtEstado As System.Windows.Forms.TextBox
    Friend WithEvents txtEstatusCancelacion As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtsys_MotivoCanc As System.Windows.Forms.TextBox
    Friend WithEvents txtsysEstatus As System.Windows.Forms.TextBox
    Friend WithEvents txtsys_EsCancelable As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtsys_CveMotivoCanc As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblMsgWSDL As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtTipoCFDI As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblNuevoCFDI As System.Windows.Forms.Label
    Friend WithEvents txtSys_NuevoCFDI As System.Windows.Forms.TextBox
End Class
