<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmIncorporarMercanciasMovimientos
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

    Private Sub Campo(ByVal texto As String, ByVal ctl As System.Windows.Forms.Control, ByVal renglon As Integer, ByVal columna As Integer)
        Dim lbl As New System.Windows.Forms.Label()
        lbl.AutoSize = True
        lbl.Text = texto
        lbl.Location = New System.Drawing.Point(12 + columna * 380, 15 + renglon * 28)
        ctl.Location = New System.Drawing.Point(130 + columna * 380, 12 + renglon * 28)
        ctl.Size = New System.Drawing.Size(230, 21)
        Me.Controls.Add(lbl)
        Me.Controls.Add(ctl)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.cbTipoMovimiento = New System.Windows.Forms.ComboBox()
        Me.cbEmpresa = New System.Windows.Forms.ComboBox()
        Me.cbSucursal = New System.Windows.Forms.ComboBox()
        Me.cbFiltroVariable = New System.Windows.Forms.ComboBox()
        Me.txtFolio = New System.Windows.Forms.TextBox()
        Me.dtFechaInicio = New System.Windows.Forms.DateTimePicker()
        Me.dtFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.dgvMovimientos = New System.Windows.Forms.DataGridView()
        Me.btnFinalizar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        CType(Me.dgvMovimientos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.cbTipoMovimiento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFiltroVariable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dtFechaInicio.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Campo("Tipo de movimiento", Me.cbTipoMovimiento, 0, 0)
        Campo("Empresa", Me.cbEmpresa, 1, 0)
        Campo("Sucursal", Me.cbSucursal, 2, 0)
        Campo("Destino/Vendedor", Me.cbFiltroVariable, 3, 0)
        Campo("Folio", Me.txtFolio, 0, 1)
        Campo("Fecha inicio", Me.dtFechaInicio, 1, 1)
        Campo("Fecha fin", Me.dtFechaFin, 2, 1)
        '
        'btnBuscar
        '
        Me.btnBuscar.Location = New System.Drawing.Point(510, 94)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(100, 25)
        Me.btnBuscar.Text = "Buscar"
        '
        'dgvMovimientos
        '
        Me.dgvMovimientos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMovimientos.Location = New System.Drawing.Point(12, 128)
        Me.dgvMovimientos.Name = "dgvMovimientos"
        Me.dgvMovimientos.Size = New System.Drawing.Size(760, 290)
        '
        'btnFinalizar
        '
        Me.btnFinalizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFinalizar.Location = New System.Drawing.Point(566, 426)
        Me.btnFinalizar.Name = "btnFinalizar"
        Me.btnFinalizar.Size = New System.Drawing.Size(100, 25)
        Me.btnFinalizar.Text = "Incorporar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.Location = New System.Drawing.Point(672, 426)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(100, 25)
        Me.btnCancelar.Text = "Cancelar"
        '
        'frmIncorporarMercanciasMovimientos
        '
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.dgvMovimientos)
        Me.Controls.Add(Me.btnFinalizar)
        Me.Controls.Add(Me.btnCancelar)
        Me.MinimizeBox = False
        Me.Name = "frmIncorporarMercanciasMovimientos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Incorporar mercancías de movimientos"
        CType(Me.dgvMovimientos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cbTipoMovimiento As System.Windows.Forms.ComboBox
    Friend WithEvents cbEmpresa As System.Windows.Forms.ComboBox
    Friend WithEvents cbSucursal As System.Windows.Forms.ComboBox
    Friend WithEvents cbFiltroVariable As System.Windows.Forms.ComboBox
    Friend WithEvents txtFolio As System.Windows.Forms.TextBox
    Friend WithEvents dtFechaInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents dgvMovimientos As System.Windows.Forms.DataGridView
    Friend WithEvents btnFinalizar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
End Class
