<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmModalBusquedaCartaPorte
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
        Me.lblFiltro1 = New System.Windows.Forms.Label()
        Me.cbFiltro1 = New System.Windows.Forms.ComboBox()
        Me.lblFiltro2 = New System.Windows.Forms.Label()
        Me.cbFiltro2 = New System.Windows.Forms.ComboBox()
        Me.lblFiltro3 = New System.Windows.Forms.Label()
        Me.cbFiltro3 = New System.Windows.Forms.ComboBox()
        Me.lblSugerencia = New System.Windows.Forms.Label()
        Me.txtSugerencia = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.dgvResultados = New System.Windows.Forms.DataGridView()
        Me.txtSeleccionado = New System.Windows.Forms.TextBox()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        CType(Me.dgvResultados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFiltro1
        '
        Me.lblFiltro1.AutoSize = True
        Me.lblFiltro1.Location = New System.Drawing.Point(12, 15)
        Me.lblFiltro1.Name = "lblFiltro1"
        Me.lblFiltro1.Text = "Filtro 1"
        '
        'cbFiltro1
        '
        Me.cbFiltro1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFiltro1.Location = New System.Drawing.Point(110, 12)
        Me.cbFiltro1.Name = "cbFiltro1"
        Me.cbFiltro1.Size = New System.Drawing.Size(250, 21)
        '
        'lblFiltro2
        '
        Me.lblFiltro2.AutoSize = True
        Me.lblFiltro2.Location = New System.Drawing.Point(12, 42)
        Me.lblFiltro2.Name = "lblFiltro2"
        Me.lblFiltro2.Text = "Filtro 2"
        '
        'cbFiltro2
        '
        Me.cbFiltro2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFiltro2.Location = New System.Drawing.Point(110, 39)
        Me.cbFiltro2.Name = "cbFiltro2"
        Me.cbFiltro2.Size = New System.Drawing.Size(250, 21)
        '
        'lblFiltro3
        '
        Me.lblFiltro3.AutoSize = True
        Me.lblFiltro3.Location = New System.Drawing.Point(12, 69)
        Me.lblFiltro3.Name = "lblFiltro3"
        Me.lblFiltro3.Text = "Filtro 3"
        '
        'cbFiltro3
        '
        Me.cbFiltro3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFiltro3.Location = New System.Drawing.Point(110, 66)
        Me.cbFiltro3.Name = "cbFiltro3"
        Me.cbFiltro3.Size = New System.Drawing.Size(250, 21)
        '
        'lblSugerencia
        '
        Me.lblSugerencia.AutoSize = True
        Me.lblSugerencia.Location = New System.Drawing.Point(12, 96)
        Me.lblSugerencia.Name = "lblSugerencia"
        Me.lblSugerencia.Text = "Sugerencia"
        '
        'txtSugerencia
        '
        Me.txtSugerencia.Location = New System.Drawing.Point(110, 93)
        Me.txtSugerencia.Name = "txtSugerencia"
        Me.txtSugerencia.Size = New System.Drawing.Size(400, 20)
        '
        'btnBuscar
        '
        Me.btnBuscar.Location = New System.Drawing.Point(520, 91)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(90, 23)
        Me.btnBuscar.Text = "Buscar"
        '
        'dgvResultados
        '
        Me.dgvResultados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvResultados.Location = New System.Drawing.Point(12, 122)
        Me.dgvResultados.Name = "dgvResultados"
        Me.dgvResultados.Size = New System.Drawing.Size(760, 300)
        '
        'txtSeleccionado
        '
        Me.txtSeleccionado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSeleccionado.Location = New System.Drawing.Point(12, 432)
        Me.txtSeleccionado.Name = "txtSeleccionado"
        Me.txtSeleccionado.ReadOnly = True
        Me.txtSeleccionado.Size = New System.Drawing.Size(560, 20)
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSeleccionar.Location = New System.Drawing.Point(582, 430)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(90, 23)
        Me.btnSeleccionar.Text = "Seleccionar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.Location = New System.Drawing.Point(682, 430)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 23)
        Me.btnCancelar.Text = "Cancelar"
        '
        'frmModalBusquedaCartaPorte
        '
        Me.AcceptButton = Me.btnBuscar
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.lblFiltro1)
        Me.Controls.Add(Me.cbFiltro1)
        Me.Controls.Add(Me.lblFiltro2)
        Me.Controls.Add(Me.cbFiltro2)
        Me.Controls.Add(Me.lblFiltro3)
        Me.Controls.Add(Me.cbFiltro3)
        Me.Controls.Add(Me.lblSugerencia)
        Me.Controls.Add(Me.txtSugerencia)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.dgvResultados)
        Me.Controls.Add(Me.txtSeleccionado)
        Me.Controls.Add(Me.btnSeleccionar)
        Me.Controls.Add(Me.btnCancelar)
        Me.MinimizeBox = False
        Me.Name = "frmModalBusquedaCartaPorte"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.dgvResultados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblFiltro1 As System.Windows.Forms.Label
    Friend WithEvents cbFiltro1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblFiltro2 As System.Windows.Forms.Label
    Friend WithEvents cbFiltro2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblFiltro3 As System.Windows.Forms.Label
    Friend WithEvents cbFiltro3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblSugerencia As System.Windows.Forms.Label
    Friend WithEvents txtSugerencia As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents dgvResultados As System.Windows.Forms.DataGridView
    Friend WithEvents txtSeleccionado As System.Windows.Forms.TextBox
    Friend WithEvents btnSeleccionar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
End Class
