<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCliMostrarMsg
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
        Me.lblSubTitulo = New System.Windows.Forms.Label()
        Me.lbl_Nota = New System.Windows.Forms.Label()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_Titulo
        '
        Me.lbl_Titulo.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Titulo.Name = "lbl_Titulo"
        Me.lbl_Titulo.Size = New System.Drawing.Size(460, 40)
        Me.lbl_Titulo.TabIndex = 0
        Me.lbl_Titulo.Text = ""
        Me.lbl_Titulo.AutoSize = False
        Me.lbl_Titulo.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Titulo.ForeColor = System.Drawing.Color.White
        Me.lbl_Titulo.BackColor = System.Drawing.Color.FromArgb(0, 122, 204)
        Me.lbl_Titulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSubTitulo
        '
        Me.lblSubTitulo.Location = New System.Drawing.Point(12, 50)
        Me.lblSubTitulo.Name = "lblSubTitulo"
        Me.lblSubTitulo.Size = New System.Drawing.Size(436, 28)
        Me.lblSubTitulo.TabIndex = 1
        Me.lblSubTitulo.Text = ""
        Me.lblSubTitulo.AutoSize = False
        Me.lblSubTitulo.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblSubTitulo.ForeColor = System.Drawing.Color.Firebrick
        Me.lblSubTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Nota
        '
        Me.lbl_Nota.Location = New System.Drawing.Point(12, 85)
        Me.lbl_Nota.Name = "lbl_Nota"
        Me.lbl_Nota.Size = New System.Drawing.Size(436, 100)
        Me.lbl_Nota.TabIndex = 2
        Me.lbl_Nota.Text = ""
        Me.lbl_Nota.AutoSize = False
        Me.lbl_Nota.Font = New System.Drawing.Font("Tahoma", 9.0!)
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(175, 200)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(110, 38)
        Me.cmdAceptar.TabIndex = 3
        Me.cmdAceptar.Text = "Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'frmCliMostrarMsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 250)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.lbl_Nota)
        Me.Controls.Add(Me.lblSubTitulo)
        Me.Controls.Add(Me.lbl_Titulo)
        Me.AcceptButton = Me.cmdAceptar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCliMostrarMsg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aviso"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_Titulo As System.Windows.Forms.Label
    Friend WithEvents lblSubTitulo As System.Windows.Forms.Label
    Friend WithEvents lbl_Nota As System.Windows.Forms.Label
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
End Class
