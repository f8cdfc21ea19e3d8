<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmModificaComprobacionGasto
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
        Me.txtSolicitud = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRenglon = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSubtotalACompo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIVA16 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtIVA8 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTotalAComp = New System.Windows.Forms.TextBox()
        Me.cmdGuardar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Solicitud"
        Me.Label1.AutoSize = False
        '
        'txtSolicitud
        '
        Me.txtSolicitud.Location = New System.Drawing.Point(130, 12)
        Me.txtSolicitud.Name = "txtSolicitud"
        Me.txtSolicitud.Size = New System.Drawing.Size(190, 20)
        Me.txtSolicitud.TabIndex = 1
        Me.txtSolicitud.Text = ""
        Me.txtSolicitud.ReadOnly = True
        Me.txtSolicitud.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Renglon"
        Me.Label2.AutoSize = False
        '
        'txtRenglon
        '
        Me.txtRenglon.Location = New System.Drawing.Point(130, 42)
        Me.txtRenglon.Name = "txtRenglon"
        Me.txtRenglon.Size = New System.Drawing.Size(190, 20)
        Me.txtRenglon.TabIndex = 3
        Me.txtRenglon.Text = ""
        Me.txtRenglon.ReadOnly = True
        Me.txtRenglon.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Subtotal"
        Me.Label3.AutoSize = False
        '
        'txtSubtotalACompo
        '
        Me.txtSubtotalACompo.Location = New System.Drawing.Point(130, 72)
        Me.txtSubtotalACompo.Name = "txtSubtotalACompo"
        Me.txtSubtotalACompo.Size = New System.Drawing.Size(190, 20)
        Me.txtSubtotalACompo.TabIndex = 5
        Me.txtSubtotalACompo.Text = ""
        Me.txtSubtotalACompo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "IVA 16%"
        Me.Label4.AutoSize = False
        '
        'txtIVA16
        '
        Me.txtIVA16.Location = New System.Drawing.Point(130, 102)
        Me.txtIVA16.Name = "txtIVA16"
        Me.txtIVA16.Size = New System.Drawing.Size(190, 20)
        Me.txtIVA16.TabIndex = 7
        Me.txtIVA16.Text = ""
        Me.txtIVA16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "IVA 8%"
        Me.Label5.AutoSize = False
        '
        'txtIVA8
        '
        Me.txtIVA8.Location = New System.Drawing.Point(130, 132)
        Me.txtIVA8.Name = "txtIVA8"
        Me.txtIVA8.Size = New System.Drawing.Size(190, 20)
        Me.txtIVA8.TabIndex = 9
        Me.txtIVA8.Text = ""
        Me.txtIVA8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Total"
        Me.Label6.AutoSize = False
        '
        'txtTotalAComp
        '
        Me.txtTotalAComp.Location = New System.Drawing.Point(130, 162)
        Me.txtTotalAComp.Name = "txtTotalAComp"
        Me.txtTotalAComp.Size = New System.Drawing.Size(190, 20)
        Me.txtTotalAComp.TabIndex = 11
        Me.txtTotalAComp.Text = ""
        Me.txtTotalAComp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalAComp.ReadOnly = True
        Me.txtTotalAComp.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'cmdGuardar
        '
        Me.cmdGuardar.Location = New System.Drawing.Point(90, 210)
        Me.cmdGuardar.Name = "cmdGuardar"
        Me.cmdGuardar.Size = New System.Drawing.Size(110, 40)
        Me.cmdGuardar.TabIndex = 12
        Me.cmdGuardar.Text = "Guardar"
        Me.cmdGuardar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(210, 210)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(110, 40)
        Me.cmdCancelar.TabIndex = 13
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'frmModificaComprobacionGasto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 270)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdGuardar)
        Me.Controls.Add(Me.txtTotalAComp)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtIVA8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtIVA16)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSubtotalACompo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtRenglon)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSolicitud)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmModificaComprobacionGasto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modificar Comprobacion de Gasto"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSolicitud As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRenglon As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSubtotalACompo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtIVA16 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtIVA8 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTotalAComp As System.Windows.Forms.TextBox
    Friend WithEvents cmdGuardar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
End Class
