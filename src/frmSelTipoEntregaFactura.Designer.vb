<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelTipoEntregaFactura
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelTipoEntregaFactura))
        Me.pnlTipoEntrega = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMovimientoFactura = New System.Windows.Forms.TextBox()
        Me.txtFolioFactura = New System.Windows.Forms.TextBox()
        Me.txtSerieFactura = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.rbReparto = New System.Windows.Forms.RadioButton()
        Me.rbCliente = New System.Windows.Forms.RadioButton()
        Me.pnlTipoEntrega.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTipoEntrega
        '
        Me.pnlTipoEntrega.BackColor = System.Drawing.Color.White
        Me.pnlTipoEntrega.Controls.Add(Me.Label5)
        Me.pnlTipoEntrega.Controls.Add(Me.txtMovimientoFactura)
        Me.pnlTipoEntrega.Controls.Add(Me.txtFolioFactura)
        Me.pnlTipoEntrega.Controls.Add(Me.txtSerieFactura)
        Me.pnlTipoEntrega.Controls.Add(Me.Label13)
        Me.pnlTipoEntrega.Controls.Add(Me.CmdCancela)
        Me.pnlTipoEntrega.Controls.Add(Me.CmdAceptar)
        Me.pnlTipoEntrega.Controls.Add(Me.Label79)
        Me.pnlTipoEntrega.Controls.Add(Me.rbReparto)
        Me.pnlTipoEntrega.Controls.Add(Me.rbCliente)
        Me.pnlTipoEntrega.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTipoEntrega.Location = New System.Drawing.Point(0, 0)
        Me.pnlTipoEntrega.Name = "pnlTipoEntrega"
        Me.pnlTipoEntrega.Size = New System.Drawing.Size(372, 189)
        Me.pnlTipoEntrega.TabIndex = 570
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Location = New System.Drawing.Point(50, 3)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(269, 18)
        Me.Label5.TabIndex = 616
        Me.Label5.Text = "Cambio de Tipo de Entrega de Producto"
        '
        'txtMovimientoFactura
        '
        Me.txtMovimientoFactura.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMovimientoFactura.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMovimientoFactura.Enabled = False
        Me.txtMovimientoFactura.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtMovimientoFactura.ForeColor = System.Drawing.Color.SaddleBrown
        Me.txtMovimientoFactura.Location = New System.Drawing.Point(198, 49)
        Me.txtMovimientoFactura.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMovimientoFactura.Name = "txtMovimientoFactura"
        Me.txtMovimientoFactura.ReadOnly = True
        Me.txtMovimientoFactura.Size = New System.Drawing.Size(164, 19)
        Me.txtMovimientoFactura.TabIndex = 615
        Me.txtMovimientoFactura.TabStop = False
        Me.txtMovimientoFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFolioFactura
        '
        Me.txtFolioFactura.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFolioFactura.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFolioFactura.Enabled = False
        Me.txtFolioFactura.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtFolioFactura.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtFolioFactura.Location = New System.Drawing.Point(90, 47)
        Me.txtFolioFactura.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFolioFactura.Name = "txtFolioFactura"
        Me.txtFolioFactura.ReadOnly = True
        Me.txtFolioFactura.Size = New System.Drawing.Size(99, 25)
        Me.txtFolioFactura.TabIndex = 612
        Me.txtFolioFactura.TabStop = False
        Me.txtFolioFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSerieFactura
        '
        Me.txtSerieFactura.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSerieFactura.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSerieFactura.Enabled = False
        Me.txtSerieFactura.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtSerieFactura.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtSerieFactura.Location = New System.Drawing.Point(18, 47)
        Me.txtSerieFactura.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSerieFactura.Name = "txtSerieFactura"
        Me.txtSerieFactura.ReadOnly = True
        Me.txtSerieFactura.Size = New System.Drawing.Size(64, 25)
        Me.txtSerieFactura.TabIndex = 613
        Me.txtSerieFactura.TabStop = False
        Me.txtSerieFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label13.Location = New System.Drawing.Point(15, 28)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(351, 17)
        Me.Label13.TabIndex = 614
        Me.Label13.Text = "__Serie_____Folio  __________Movimiento____"
        '
        'CmdCancela
        '
        Me.CmdCancela.BackColor = System.Drawing.Color.White
        Me.CmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdCancela.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancela.ForeColor = System.Drawing.Color.Black
        Me.CmdCancela.Image = CType(resources.GetObject("CmdCancela.Image"), System.Drawing.Image)
        Me.CmdCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancela.Location = New System.Drawing.Point(215, 137)
        Me.CmdCancela.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(120, 36)
        Me.CmdCancela.TabIndex = 568
        Me.CmdCancela.Text = "Cancelar"
        Me.CmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancela.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdCancela.UseVisualStyleBackColor = False
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.White
        Me.CmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.ForeColor = System.Drawing.Color.Black
        Me.CmdAceptar.Image = CType(resources.GetObject("CmdAceptar.Image"), System.Drawing.Image)
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(215, 74)
        Me.CmdAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(120, 55)
        Me.CmdAceptar.TabIndex = 567
        Me.CmdAceptar.Text = "Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label79.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label79.Location = New System.Drawing.Point(56, 88)
        Me.Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label79.Size = New System.Drawing.Size(86, 17)
        Me.Label79.TabIndex = 555
        Me.Label79.Text = "Tipo Entrega"
        '
        'rbReparto
        '
        Me.rbReparto.AutoSize = True
        Me.rbReparto.BackColor = System.Drawing.Color.IndianRed
        Me.rbReparto.ForeColor = System.Drawing.Color.LemonChiffon
        Me.rbReparto.Location = New System.Drawing.Point(53, 139)
        Me.rbReparto.Name = "rbReparto"
        Me.rbReparto.Size = New System.Drawing.Size(96, 21)
        Me.rbReparto.TabIndex = 566
        Me.rbReparto.TabStop = True
        Me.rbReparto.Text = "REPARTO"
        Me.rbReparto.UseVisualStyleBackColor = False
        '
        'rbCliente
        '
        Me.rbCliente.AutoSize = True
        Me.rbCliente.BackColor = System.Drawing.Color.SkyBlue
        Me.rbCliente.ForeColor = System.Drawing.Color.LemonChiffon
        Me.rbCliente.Location = New System.Drawing.Point(53, 113)
        Me.rbCliente.Name = "rbCliente"
        Me.rbCliente.Size = New System.Drawing.Size(86, 21)
        Me.rbCliente.TabIndex = 565
        Me.rbCliente.TabStop = True
        Me.rbCliente.Text = "CLIENTE"
        Me.rbCliente.UseVisualStyleBackColor = False
        '
        'frmSelTipoEntregaFactura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 189)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlTipoEntrega)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelTipoEntregaFactura"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.pnlTipoEntrega.ResumeLayout(False)
        Me.pnlTipoEntrega.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTipoEntrega As Panel
    Public WithEvents Label5 As Label
    Friend WithEvents txtMovimientoFactura As TextBox
    Friend WithEvents txtFolioFactura As TextBox
    Friend WithEvents txtSerieFactura As TextBox
    Public WithEvents Label13 As Label
    Private WithEvents CmdCancela As Button
    Private WithEvents CmdAceptar As Button
    Public WithEvents Label79 As Label
    Friend WithEvents rbReparto As RadioButton
    Friend WithEvents rbCliente As RadioButton
End Class
