<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MdiPrincipal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.MenuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.MnuFacturacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuNotas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCobranza = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRebates = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGastos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCartaPorte = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReparto = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCatalogos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuVentanas = New System.Windows.Forms.ToolStripMenuItem()
        Me.PnlEncabezado = New System.Windows.Forms.Panel()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.LblEmpresa = New System.Windows.Forms.Label()
        Me.StatusPrincipal = New System.Windows.Forms.StatusStrip()
        Me.LblEstado = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuPrincipal.SuspendLayout()
        Me.PnlEncabezado.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuPrincipal
        '
        Me.MenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFacturacion, Me.MnuNotas, Me.MnuCobranza, Me.MnuClientes, Me.MnuRebates, Me.MnuGastos, Me.MnuReportes, Me.MnuCartaPorte, Me.MnuReparto, Me.MnuCatalogos, Me.MnuVentanas})
        Me.MenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.MenuPrincipal.MdiWindowListItem = Me.MnuVentanas
        Me.MenuPrincipal.Name = "MenuPrincipal"
        Me.MenuPrincipal.Size = New System.Drawing.Size(1024, 24)
        Me.MenuPrincipal.TabIndex = 0
        Me.MnuFacturacion.Name = "MnuFacturacion"
        Me.MnuFacturacion.Text = "&Facturación"
        Me.MnuNotas.Name = "MnuNotas"
        Me.MnuNotas.Text = "&Notas"
        Me.MnuCobranza.Name = "MnuCobranza"
        Me.MnuCobranza.Text = "C&obranza"
        Me.MnuClientes.Name = "MnuClientes"
        Me.MnuClientes.Text = "&Clientes"
        Me.MnuRebates.Name = "MnuRebates"
        Me.MnuRebates.Text = "Re&bates"
        Me.MnuGastos.Name = "MnuGastos"
        Me.MnuGastos.Text = "&Gastos"
        Me.MnuReportes.Name = "MnuReportes"
        Me.MnuReportes.Text = "&Reportes"
        Me.MnuCartaPorte.Name = "MnuCartaPorte"
        Me.MnuCartaPorte.Text = "Carta &Porte"
        Me.MnuReparto.Name = "MnuReparto"
        Me.MnuReparto.Text = "Re&parto"
        Me.MnuCatalogos.Name = "MnuCatalogos"
        Me.MnuCatalogos.Text = "Cat&álogos"
        Me.MnuVentanas.Name = "MnuVentanas"
        Me.MnuVentanas.Text = "&Ventanas"
        '
        'PnlEncabezado
        '
        Me.PnlEncabezado.Controls.Add(Me.LblEmpresa)
        Me.PnlEncabezado.Controls.Add(Me.PicLogo)
        Me.PnlEncabezado.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlEncabezado.Location = New System.Drawing.Point(0, 24)
        Me.PnlEncabezado.Name = "PnlEncabezado"
        Me.PnlEncabezado.Size = New System.Drawing.Size(1024, 52)
        Me.PnlEncabezado.TabIndex = 1
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(4, 2)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(48, 48)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicLogo.TabIndex = 0
        Me.PicLogo.TabStop = False
        '
        'LblEmpresa
        '
        Me.LblEmpresa.AutoSize = True
        Me.LblEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LblEmpresa.Location = New System.Drawing.Point(60, 15)
        Me.LblEmpresa.Name = "LblEmpresa"
        Me.LblEmpresa.TabIndex = 1
        '
        'StatusPrincipal
        '
        Me.StatusPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LblEstado})
        Me.StatusPrincipal.Name = "StatusPrincipal"
        Me.StatusPrincipal.TabIndex = 2
        Me.LblEstado.Name = "LblEstado"
        '
        'MdiPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.StatusPrincipal)
        Me.Controls.Add(Me.PnlEncabezado)
        Me.Controls.Add(Me.MenuPrincipal)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuPrincipal
        Me.Name = "MdiPrincipal"
        Me.Text = "torreVio"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuPrincipal.ResumeLayout(False)
        Me.MenuPrincipal.PerformLayout()
        Me.PnlEncabezado.ResumeLayout(False)
        Me.PnlEncabezado.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusPrincipal.ResumeLayout(False)
        Me.StatusPrincipal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents MenuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents MnuFacturacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuNotas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCobranza As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuClientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRebates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuGastos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCartaPorte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReparto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCatalogos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuVentanas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PnlEncabezado As System.Windows.Forms.Panel
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents LblEmpresa As System.Windows.Forms.Label
    Friend WithEvents StatusPrincipal As System.Windows.Forms.StatusStrip
    Friend WithEvents LblEstado As System.Windows.Forms.ToolStripStatusLabel
End Class
