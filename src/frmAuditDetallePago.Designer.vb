<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuditDetallePago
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
        Me.lblPago = New System.Windows.Forms.Label()
        Me.gFacturas = New System.Windows.Forms.DataGridView()
        Me.pnlPie = New System.Windows.Forms.Panel()
        Me.lblNota = New System.Windows.Forms.Label()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.gFacturas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPie.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPago
        '
        Me.lblPago.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.lblPago.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPago.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblPago.ForeColor = System.Drawing.Color.White
        Me.lblPago.Location = New System.Drawing.Point(0, 0)
        Me.lblPago.Name = "lblPago"
        Me.lblPago.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblPago.Size = New System.Drawing.Size(884, 46)
        Me.lblPago.TabIndex = 0
        Me.lblPago.Text = "Pago"
        Me.lblPago.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gFacturas
        '
        Me.gFacturas.AllowUserToAddRows = False
        Me.gFacturas.AllowUserToDeleteRows = False
        Me.gFacturas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gFacturas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gFacturas.Location = New System.Drawing.Point(0, 46)
        Me.gFacturas.Name = "gFacturas"
        Me.gFacturas.ReadOnly = True
        Me.gFacturas.RowHeadersVisible = False
        Me.gFacturas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gFacturas.Size = New System.Drawing.Size(884, 408)
        Me.gFacturas.TabIndex = 1
        '
        'pnlPie
        '
        Me.pnlPie.Controls.Add(Me.lblNota)
        Me.pnlPie.Controls.Add(Me.BtnCerrar)
        Me.pnlPie.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlPie.Location = New System.Drawing.Point(0, 454)
        Me.pnlPie.Name = "pnlPie"
        Me.pnlPie.Size = New System.Drawing.Size(884, 42)
        Me.pnlPie.TabIndex = 2
        '
        'lblNota
        '
        Me.lblNota.AutoSize = True
        Me.lblNota.ForeColor = System.Drawing.Color.DimGray
        Me.lblNota.Location = New System.Drawing.Point(10, 14)
        Me.lblNota.Name = "lblNota"
        Me.lblNota.Size = New System.Drawing.Size(300, 13)
        Me.lblNota.TabIndex = 1
        Me.lblNota.Text = "Doble clic en una factura para ver su detalle completo."
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnCerrar.Location = New System.Drawing.Point(776, 8)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(96, 26)
        Me.BtnCerrar.TabIndex = 0
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'frmAuditDetallePago
        '
        Me.AcceptButton = Me.BtnCerrar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 496)
        Me.Controls.Add(Me.gFacturas)
        Me.Controls.Add(Me.lblPago)
        Me.Controls.Add(Me.pnlPie)
        Me.MinimumSize = New System.Drawing.Size(640, 360)
        Me.Name = "frmAuditDetallePago"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Facturas aplicadas al pago"
        CType(Me.gFacturas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPie.ResumeLayout(False)
        Me.pnlPie.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblPago As Label
    Friend WithEvents gFacturas As DataGridView
    Friend WithEvents pnlPie As Panel
    Friend WithEvents BtnCerrar As Button
    Friend WithEvents lblNota As Label
End Class
