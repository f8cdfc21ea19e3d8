<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuditEstatusSAT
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
        Me.lblVeredicto = New System.Windows.Forms.Label()
        Me.gDatos = New System.Windows.Forms.DataGridView()
        Me.pnlPie = New System.Windows.Forms.Panel()
        Me.lblNota = New System.Windows.Forms.Label()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.gDatos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPie.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVeredicto
        '
        Me.lblVeredicto.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblVeredicto.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblVeredicto.ForeColor = System.Drawing.Color.White
        Me.lblVeredicto.Location = New System.Drawing.Point(0, 0)
        Me.lblVeredicto.Name = "lblVeredicto"
        Me.lblVeredicto.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lblVeredicto.Size = New System.Drawing.Size(624, 54)
        Me.lblVeredicto.TabIndex = 0
        Me.lblVeredicto.Text = "Consultando al SAT..."
        Me.lblVeredicto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gDatos
        '
        Me.gDatos.AllowUserToAddRows = False
        Me.gDatos.AllowUserToDeleteRows = False
        Me.gDatos.AllowUserToResizeRows = False
        Me.gDatos.BackgroundColor = System.Drawing.Color.White
        Me.gDatos.ColumnHeadersVisible = False
        Me.gDatos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gDatos.Location = New System.Drawing.Point(0, 54)
        Me.gDatos.Name = "gDatos"
        Me.gDatos.ReadOnly = True
        Me.gDatos.RowHeadersVisible = False
        Me.gDatos.Size = New System.Drawing.Size(624, 300)
        Me.gDatos.TabIndex = 1
        '
        'pnlPie
        '
        Me.pnlPie.Controls.Add(Me.lblNota)
        Me.pnlPie.Controls.Add(Me.BtnCerrar)
        Me.pnlPie.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlPie.Location = New System.Drawing.Point(0, 354)
        Me.pnlPie.Name = "pnlPie"
        Me.pnlPie.Size = New System.Drawing.Size(624, 44)
        Me.pnlPie.TabIndex = 2
        '
        'lblNota
        '
        Me.lblNota.AutoSize = True
        Me.lblNota.ForeColor = System.Drawing.Color.DimGray
        Me.lblNota.Location = New System.Drawing.Point(10, 15)
        Me.lblNota.Name = "lblNota"
        Me.lblNota.Size = New System.Drawing.Size(360, 13)
        Me.lblNota.TabIndex = 1
        Me.lblNota.Text = "Solo consulta. Si hay diferencia, actualízala desde la pantalla de facturación."
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnCerrar.Location = New System.Drawing.Point(516, 8)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(96, 28)
        Me.BtnCerrar.TabIndex = 0
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'frmAuditEstatusSAT
        '
        Me.AcceptButton = Me.BtnCerrar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 398)
        Me.Controls.Add(Me.gDatos)
        Me.Controls.Add(Me.lblVeredicto)
        Me.Controls.Add(Me.pnlPie)
        Me.MinimumSize = New System.Drawing.Size(520, 360)
        Me.Name = "frmAuditEstatusSAT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Verificación de Estatus SAT"
        CType(Me.gDatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPie.ResumeLayout(False)
        Me.pnlPie.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblVeredicto As Label
    Friend WithEvents gDatos As DataGridView
    Friend WithEvents pnlPie As Panel
    Friend WithEvents BtnCerrar As Button
    Friend WithEvents lblNota As Label
End Class
