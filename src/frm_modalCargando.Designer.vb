<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_modalCargando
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
        Me.lblMensaje = New System.Windows.Forms.Label()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'lblMensaje
        '
        Me.lblMensaje.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblMensaje.ForeColor = System.Drawing.Color.White
        Me.lblMensaje.Location = New System.Drawing.Point(12, 14)
        Me.lblMensaje.Name = "lblMensaje"
        Me.lblMensaje.Size = New System.Drawing.Size(296, 24)
        Me.lblMensaje.Text = "Cargando, espere un momento ..."
        Me.lblMensaje.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(16, 48)
        Me.Barra.MarqueeAnimationSpeed = 30
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(288, 18)
        Me.Barra.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'frm_modalCargando
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(0, 122, 204)
        Me.ClientSize = New System.Drawing.Size(320, 82)
        Me.ControlBox = False
        Me.Controls.Add(Me.Barra)
        Me.Controls.Add(Me.lblMensaje)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_modalCargando"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cargando"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblMensaje As System.Windows.Forms.Label
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
End Class
