<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModificarListaPrecio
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
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtNombreClienteLista = New System.Windows.Forms.TextBox()
        Me.txtidClienteLista = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLpActual = New System.Windows.Forms.TextBox()
        Me.cmbListaPrecios = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnGuardarDaos = New System.Windows.Forms.Button()
        Me.txtid_empresa = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(0, 16)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 17)
        Me.Label15.TabIndex = 482
        Me.Label15.Text = "ID Cliente:"
        '
        'txtNombreClienteLista
        '
        Me.txtNombreClienteLista.BackColor = System.Drawing.Color.White
        Me.txtNombreClienteLista.Enabled = False
        Me.txtNombreClienteLista.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreClienteLista.Location = New System.Drawing.Point(83, 54)
        Me.txtNombreClienteLista.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNombreClienteLista.Name = "txtNombreClienteLista"
        Me.txtNombreClienteLista.Size = New System.Drawing.Size(444, 24)
        Me.txtNombreClienteLista.TabIndex = 481
        '
        'txtidClienteLista
        '
        Me.txtidClienteLista.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtidClienteLista.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidClienteLista.Location = New System.Drawing.Point(83, 13)
        Me.txtidClienteLista.Margin = New System.Windows.Forms.Padding(4)
        Me.txtidClienteLista.MaxLength = 6
        Me.txtidClienteLista.Name = "txtidClienteLista"
        Me.txtidClienteLista.Size = New System.Drawing.Size(134, 24)
        Me.txtidClienteLista.TabIndex = 480
        Me.txtidClienteLista.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 61)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 17)
        Me.Label1.TabIndex = 483
        Me.Label1.Text = "Nombre:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(243, 20)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 17)
        Me.Label2.TabIndex = 485
        Me.Label2.Text = "Lista Actual"
        '
        'txtLpActual
        '
        Me.txtLpActual.BackColor = System.Drawing.Color.White
        Me.txtLpActual.Enabled = False
        Me.txtLpActual.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLpActual.Location = New System.Drawing.Point(327, 13)
        Me.txtLpActual.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLpActual.Name = "txtLpActual"
        Me.txtLpActual.Size = New System.Drawing.Size(200, 24)
        Me.txtLpActual.TabIndex = 484
        '
        'cmbListaPrecios
        '
        Me.cmbListaPrecios.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbListaPrecios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbListaPrecios.FormattingEnabled = True
        Me.cmbListaPrecios.Location = New System.Drawing.Point(13, 64)
        Me.cmbListaPrecios.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbListaPrecios.MaxLength = 20
        Me.cmbListaPrecios.Name = "cmbListaPrecios"
        Me.cmbListaPrecios.Size = New System.Drawing.Size(354, 28)
        Me.cmbListaPrecios.TabIndex = 486
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(10, 43)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(87, 17)
        Me.Label11.TabIndex = 487
        Me.Label11.Text = "Lista Precios:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtid_empresa)
        Me.GroupBox1.Controls.Add(Me.cmbListaPrecios)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 99)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(374, 124)
        Me.GroupBox1.TabIndex = 488
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nueva asignación:"
        '
        'btnGuardarDaos
        '
        Me.btnGuardarDaos.BackColor = System.Drawing.Color.White
        Me.btnGuardarDaos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnGuardarDaos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnGuardarDaos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGuardarDaos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardarDaos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuardarDaos.Image = Global.torreVio.My.Resources.Resources._001_checked
        Me.btnGuardarDaos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGuardarDaos.Location = New System.Drawing.Point(384, 99)
        Me.btnGuardarDaos.Margin = New System.Windows.Forms.Padding(4)
        Me.btnGuardarDaos.Name = "btnGuardarDaos"
        Me.btnGuardarDaos.Size = New System.Drawing.Size(143, 65)
        Me.btnGuardarDaos.TabIndex = 489
        Me.btnGuardarDaos.Text = "Guardar Datos"
        Me.btnGuardarDaos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGuardarDaos.UseVisualStyleBackColor = False
        '
        'txtid_empresa
        '
        Me.txtid_empresa.BackColor = System.Drawing.Color.White
        Me.txtid_empresa.Enabled = False
        Me.txtid_empresa.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtid_empresa.Location = New System.Drawing.Point(149, 26)
        Me.txtid_empresa.Margin = New System.Windows.Forms.Padding(4)
        Me.txtid_empresa.Name = "txtid_empresa"
        Me.txtid_empresa.Size = New System.Drawing.Size(200, 24)
        Me.txtid_empresa.TabIndex = 490
        Me.txtid_empresa.Visible = False
        '
        'frmModificarListaPrecio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(535, 238)
        Me.Controls.Add(Me.btnGuardarDaos)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLpActual)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtNombreClienteLista)
        Me.Controls.Add(Me.txtidClienteLista)
        Me.Name = "frmModificarListaPrecio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmModificarListaPrecio"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label15 As Label
    Friend WithEvents txtNombreClienteLista As TextBox
    Friend WithEvents txtidClienteLista As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtLpActual As TextBox
    Friend WithEvents cmbListaPrecios As ComboBox
    Public WithEvents Label11 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Private WithEvents btnGuardarDaos As Button
    Friend WithEvents txtid_empresa As TextBox
End Class
