<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAprSolGasto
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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtAprSolicitud = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtAprMonto = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtAprSolicita = New System.Windows.Forms.TextBox()
        Me.lblComentarioFinanzas = New System.Windows.Forms.Label()
        Me.txtComentarioFinanzas = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblTpoGastoAprobado = New System.Windows.Forms.Label()
        Me.CmbCTA_ABONO = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMontoAprobado = New System.Windows.Forms.TextBox()
        Me.lblComentarioAdmin = New System.Windows.Forms.Label()
        Me.txtComentarioAdmin = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DpFecha = New System.Windows.Forms.DateTimePicker()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox3)
        Me.GroupBox4.Controls.Add(Me.txtAprSolicitud)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.txtAprMonto)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.txtAprSolicita)
        Me.GroupBox4.Controls.Add(Me.lblComentarioFinanzas)
        Me.GroupBox4.Controls.Add(Me.txtComentarioFinanzas)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(0, 19)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(405, 215)
        Me.GroupBox4.TabIndex = 623
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Datos de la Solicitud"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.GroupBox3.Location = New System.Drawing.Point(0, 146)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(411, 10)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'txtAprSolicitud
        '
        Me.txtAprSolicitud.BackColor = System.Drawing.Color.White
        Me.txtAprSolicitud.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAprSolicitud.Enabled = False
        Me.txtAprSolicitud.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAprSolicitud.Location = New System.Drawing.Point(121, 35)
        Me.txtAprSolicitud.Name = "txtAprSolicitud"
        Me.txtAprSolicitud.Size = New System.Drawing.Size(262, 21)
        Me.txtAprSolicitud.TabIndex = 622
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(21, 35)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(85, 14)
        Me.Label23.TabIndex = 621
        Me.Label23.Text = "Num Solicitud:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(21, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 14)
        Me.Label8.TabIndex = 612
        Me.Label8.Text = "Total del Gasto:"
        '
        'txtAprMonto
        '
        Me.txtAprMonto.BackColor = System.Drawing.Color.White
        Me.txtAprMonto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAprMonto.Enabled = False
        Me.txtAprMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAprMonto.Location = New System.Drawing.Point(121, 74)
        Me.txtAprMonto.Name = "txtAprMonto"
        Me.txtAprMonto.Size = New System.Drawing.Size(262, 21)
        Me.txtAprMonto.TabIndex = 611
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(21, 119)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 14)
        Me.Label14.TabIndex = 604
        Me.Label14.Text = "Solicita  :"
        '
        'txtAprSolicita
        '
        Me.txtAprSolicita.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtAprSolicita.Enabled = False
        Me.txtAprSolicita.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAprSolicita.Location = New System.Drawing.Point(121, 119)
        Me.txtAprSolicita.Name = "txtAprSolicita"
        Me.txtAprSolicita.Size = New System.Drawing.Size(262, 21)
        Me.txtAprSolicita.TabIndex = 613
        '
        'lblComentarioFinanzas
        '
        Me.lblComentarioFinanzas.AutoSize = True
        Me.lblComentarioFinanzas.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComentarioFinanzas.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblComentarioFinanzas.Location = New System.Drawing.Point(18, 148)
        Me.lblComentarioFinanzas.Name = "lblComentarioFinanzas"
        Me.lblComentarioFinanzas.Size = New System.Drawing.Size(140, 14)
        Me.lblComentarioFinanzas.TabIndex = 700
        Me.lblComentarioFinanzas.Text = "Comentario de Finanzas:"
        '
        'txtComentarioFinanzas
        '
        Me.txtComentarioFinanzas.BackColor = System.Drawing.Color.Honeydew
        Me.txtComentarioFinanzas.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentarioFinanzas.Location = New System.Drawing.Point(18, 165)
        Me.txtComentarioFinanzas.Multiline = True
        Me.txtComentarioFinanzas.Name = "txtComentarioFinanzas"
        Me.txtComentarioFinanzas.ReadOnly = True
        Me.txtComentarioFinanzas.Size = New System.Drawing.Size(365, 42)
        Me.txtComentarioFinanzas.TabIndex = 701
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DpFecha)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblTpoGastoAprobado)
        Me.GroupBox1.Controls.Add(Me.CmbCTA_ABONO)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtMontoAprobado)
        Me.GroupBox1.Controls.Add(Me.lblComentarioAdmin)
        Me.GroupBox1.Controls.Add(Me.txtComentarioAdmin)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 238)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(405, 250)
        Me.GroupBox1.TabIndex = 624
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos de Aprobación"
        '
        'lblTpoGastoAprobado
        '
        Me.lblTpoGastoAprobado.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTpoGastoAprobado.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTpoGastoAprobado.Location = New System.Drawing.Point(3, 20)
        Me.lblTpoGastoAprobado.Name = "lblTpoGastoAprobado"
        Me.lblTpoGastoAprobado.Size = New System.Drawing.Size(399, 23)
        Me.lblTpoGastoAprobado.TabIndex = 617
        Me.lblTpoGastoAprobado.Text = "Tipo Gasto:"
        Me.lblTpoGastoAprobado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmbCTA_ABONO
        '
        Me.CmbCTA_ABONO.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbCTA_ABONO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCTA_ABONO.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCTA_ABONO.FormattingEnabled = True
        Me.CmbCTA_ABONO.Items.AddRange(New Object() {"TODOS"})
        Me.CmbCTA_ABONO.Location = New System.Drawing.Point(103, 135)
        Me.CmbCTA_ABONO.Name = "CmbCTA_ABONO"
        Me.CmbCTA_ABONO.Size = New System.Drawing.Size(255, 21)
        Me.CmbCTA_ABONO.TabIndex = 616
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 19)
        Me.Label2.TabIndex = 615
        Me.Label2.Text = "Pago de :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 19)
        Me.Label1.TabIndex = 614
        Me.Label1.Text = "Monto aprobado :"
        '
        'txtMontoAprobado
        '
        Me.txtMontoAprobado.BackColor = System.Drawing.Color.White
        Me.txtMontoAprobado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMontoAprobado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMontoAprobado.Location = New System.Drawing.Point(171, 54)
        Me.txtMontoAprobado.Name = "txtMontoAprobado"
        Me.txtMontoAprobado.Size = New System.Drawing.Size(128, 20)
        Me.txtMontoAprobado.TabIndex = 613
        '
        'lblComentarioAdmin
        '
        Me.lblComentarioAdmin.AutoSize = True
        Me.lblComentarioAdmin.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComentarioAdmin.Location = New System.Drawing.Point(20, 165)
        Me.lblComentarioAdmin.Name = "lblComentarioAdmin"
        Me.lblComentarioAdmin.Size = New System.Drawing.Size(108, 19)
        Me.lblComentarioAdmin.TabIndex = 627
        Me.lblComentarioAdmin.Text = "Comentarios :"
        '
        'txtComentarioAdmin
        '
        Me.txtComentarioAdmin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtComentarioAdmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentarioAdmin.Location = New System.Drawing.Point(20, 187)
        Me.txtComentarioAdmin.Multiline = True
        Me.txtComentarioAdmin.Name = "txtComentarioAdmin"
        Me.txtComentarioAdmin.Size = New System.Drawing.Size(360, 55)
        Me.txtComentarioAdmin.TabIndex = 628
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(411, 10)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 19)
        Me.Label3.TabIndex = 618
        Me.Label3.Text = "Fecha del Pago :"
        '
        'DpFecha
        '
        Me.DpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFecha.Location = New System.Drawing.Point(171, 89)
        Me.DpFecha.Name = "DpFecha"
        Me.DpFecha.Size = New System.Drawing.Size(128, 24)
        Me.DpFecha.TabIndex = 619
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.White
        Me.CmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.Image = My.Resources.Resources.AceptarPago
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(66, 500)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(136, 87)
        Me.CmdAceptar.TabIndex = 625
        Me.CmdAceptar.Text = "&Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'CmdSalir
        '
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.Image = My.Resources.Resources.NoPagar
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(228, 500)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(136, 87)
        Me.CmdSalir.TabIndex = 626
        Me.CmdSalir.Text = "&Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'frmAprSolGasto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(411, 600)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.CmdAceptar)
        Me.Controls.Add(Me.CmdSalir)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAprSolGasto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aprobar Gasto"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents txtAprSolicitud As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtAprMonto As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtAprSolicita As TextBox
    Friend WithEvents lblComentarioFinanzas As Label
    Friend WithEvents txtComentarioFinanzas As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtMontoAprobado As TextBox
    Friend WithEvents lblComentarioAdmin As Label
    Friend WithEvents txtComentarioAdmin As TextBox
    Friend WithEvents CmbCTA_ABONO As System.Windows.Forms.ComboBox
    Private WithEvents CmdAceptar As Button
    Private WithEvents CmdSalir As Button
    Friend WithEvents lblTpoGastoAprobado As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents DpFecha As DateTimePicker
End Class
