<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDestinosIntermedios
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
        Me.dgvDestinos = New System.Windows.Forms.DataGridView()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.pnlUbicacion = New System.Windows.Forms.Panel()
        CType(Me.dgvDestinos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvDestinos
        '
        Me.dgvDestinos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvDestinos.Location = New System.Drawing.Point(8, 40)
        Me.dgvDestinos.Name = "dgvDestinos"
        Me.dgvDestinos.Size = New System.Drawing.Size(300, 520)
        '
        'btnNuevo
        '
        Me.btnNuevo.Location = New System.Drawing.Point(8, 8)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(90, 25)
        Me.btnNuevo.Text = "Nuevo"
        '
        'btnEliminar
        '
        Me.btnEliminar.Location = New System.Drawing.Point(104, 8)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(90, 25)
        Me.btnEliminar.Text = "Eliminar"
        '
        'pnlUbicacion
        '
        Me.pnlUbicacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlUbicacion.AutoScroll = True
        Me.pnlUbicacion.Location = New System.Drawing.Point(316, 8)
        Me.pnlUbicacion.Name = "pnlUbicacion"
        Me.pnlUbicacion.Size = New System.Drawing.Size(760, 552)
        '
        'frmDestinosIntermedios
        '
        Me.ClientSize = New System.Drawing.Size(1084, 568)
        Me.Controls.Add(Me.dgvDestinos)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.pnlUbicacion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDestinosIntermedios"
        Me.Text = "Destinos intermedios"
        CType(Me.dgvDestinos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvDestinos As System.Windows.Forms.DataGridView
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents pnlUbicacion As System.Windows.Forms.Panel
End Class
