<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelCliente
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Col_Id_Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_RFC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Estatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEnSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEnOtraSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameOpciones = New System.Windows.Forms.GroupBox()
        Me.chkValidaSucursal = New System.Windows.Forms.CheckBox()
        Me.txtId_Sucursal = New System.Windows.Forms.TextBox()
        Me.txtId_Vendedor = New System.Windows.Forms.TextBox()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.btnRegresar = New System.Windows.Forms.Button()
        Me.txtTipoCliente = New System.Windows.Forms.TextBox()
        Me.cmbEstatus = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFiltro = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameOpciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Grid)
        Me.Panel1.Controls.Add(Me.FrameOpciones)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(921, 446)
        Me.Panel1.TabIndex = 12
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.AllowUserToResizeRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Grid.ColumnHeadersHeight = 30
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Id_Cliente, Me.Col_Nombre, Me.Col_RFC, Me.Col_Estatus, Me.ColEnSucursal, Me.ColEnOtraSucursal})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.EnableHeadersVisualStyles = False
        Me.Grid.GridColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Name = "Grid"
        Me.Grid.ReadOnly = True
        Me.Grid.RowHeadersVisible = False
        Me.Grid.RowHeadersWidth = 51
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial Narrow", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Grid.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.Grid.RowTemplate.Height = 24
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Grid.Size = New System.Drawing.Size(921, 355)
        Me.Grid.TabIndex = 13
        '
        'Col_Id_Cliente
        '
        Me.Col_Id_Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Id_Cliente.HeaderText = "Id_Cliente"
        Me.Col_Id_Cliente.MinimumWidth = 6
        Me.Col_Id_Cliente.Name = "Col_Id_Cliente"
        Me.Col_Id_Cliente.ReadOnly = True
        Me.Col_Id_Cliente.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col_Id_Cliente.Width = 110
        '
        'Col_Nombre
        '
        Me.Col_Nombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Nombre.HeaderText = "Nombre"
        Me.Col_Nombre.MinimumWidth = 6
        Me.Col_Nombre.Name = "Col_Nombre"
        Me.Col_Nombre.ReadOnly = True
        Me.Col_Nombre.Width = 95
        '
        'Col_RFC
        '
        Me.Col_RFC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_RFC.HeaderText = "RFC"
        Me.Col_RFC.Name = "Col_RFC"
        Me.Col_RFC.ReadOnly = True
        Me.Col_RFC.Width = 70
        '
        'Col_Estatus
        '
        Me.Col_Estatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Estatus.HeaderText = "Estatus"
        Me.Col_Estatus.Name = "Col_Estatus"
        Me.Col_Estatus.ReadOnly = True
        Me.Col_Estatus.Width = 93
        '
        'ColEnSucursal
        '
        Me.ColEnSucursal.HeaderText = "EnSucursal"
        Me.ColEnSucursal.Name = "ColEnSucursal"
        Me.ColEnSucursal.ReadOnly = True
        Me.ColEnSucursal.Visible = False
        '
        'ColEnOtraSucursal
        '
        Me.ColEnOtraSucursal.HeaderText = "EnOtraSucursal"
        Me.ColEnOtraSucursal.Name = "ColEnOtraSucursal"
        Me.ColEnOtraSucursal.ReadOnly = True
        Me.ColEnOtraSucursal.Visible = False
        '
        'FrameOpciones
        '
        Me.FrameOpciones.BackColor = System.Drawing.Color.White
        Me.FrameOpciones.Controls.Add(Me.chkValidaSucursal)
        Me.FrameOpciones.Controls.Add(Me.txtId_Sucursal)
        Me.FrameOpciones.Controls.Add(Me.txtId_Vendedor)
        Me.FrameOpciones.Controls.Add(Me.cmdRefrescar)
        Me.FrameOpciones.Controls.Add(Me.btnRegresar)
        Me.FrameOpciones.Controls.Add(Me.txtTipoCliente)
        Me.FrameOpciones.Controls.Add(Me.cmbEstatus)
        Me.FrameOpciones.Controls.Add(Me.Label1)
        Me.FrameOpciones.Controls.Add(Me.txtFiltro)
        Me.FrameOpciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameOpciones.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOpciones.Location = New System.Drawing.Point(0, 355)
        Me.FrameOpciones.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameOpciones.Name = "FrameOpciones"
        Me.FrameOpciones.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameOpciones.Size = New System.Drawing.Size(921, 91)
        Me.FrameOpciones.TabIndex = 12
        Me.FrameOpciones.TabStop = False
        Me.FrameOpciones.Text = "Busqueda de Clientes"
        '
        'chkValidaSucursal
        '
        Me.chkValidaSucursal.AutoSize = True
        Me.chkValidaSucursal.Location = New System.Drawing.Point(507, 9)
        Me.chkValidaSucursal.Name = "chkValidaSucursal"
        Me.chkValidaSucursal.Size = New System.Drawing.Size(119, 21)
        Me.chkValidaSucursal.TabIndex = 37
        Me.chkValidaSucursal.Text = "Valida Sucursal"
        Me.chkValidaSucursal.UseVisualStyleBackColor = True
        Me.chkValidaSucursal.Visible = False
        '
        'txtId_Sucursal
        '
        Me.txtId_Sucursal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtId_Sucursal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtId_Sucursal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId_Sucursal.Location = New System.Drawing.Point(614, 7)
        Me.txtId_Sucursal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtId_Sucursal.Name = "txtId_Sucursal"
        Me.txtId_Sucursal.Size = New System.Drawing.Size(148, 23)
        Me.txtId_Sucursal.TabIndex = 36
        Me.txtId_Sucursal.Visible = False
        '
        'txtId_Vendedor
        '
        Me.txtId_Vendedor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtId_Vendedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtId_Vendedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId_Vendedor.Location = New System.Drawing.Point(770, 7)
        Me.txtId_Vendedor.Margin = New System.Windows.Forms.Padding(4)
        Me.txtId_Vendedor.Name = "txtId_Vendedor"
        Me.txtId_Vendedor.Size = New System.Drawing.Size(148, 23)
        Me.txtId_Vendedor.TabIndex = 35
        Me.txtId_Vendedor.Visible = False
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.cmdRefrescar.FlatAppearance.BorderSize = 0
        Me.cmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefrescar.ForeColor = System.Drawing.Color.White
        Me.cmdRefrescar.Location = New System.Drawing.Point(585, 35)
        Me.cmdRefrescar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(148, 36)
        Me.cmdRefrescar.TabIndex = 34
        Me.cmdRefrescar.Text = "Mostrar"
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'btnRegresar
        '
        Me.btnRegresar.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.btnRegresar.FlatAppearance.BorderSize = 0
        Me.btnRegresar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRegresar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegresar.ForeColor = System.Drawing.Color.White
        Me.btnRegresar.Location = New System.Drawing.Point(755, 35)
        Me.btnRegresar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnRegresar.Name = "btnRegresar"
        Me.btnRegresar.Size = New System.Drawing.Size(151, 36)
        Me.btnRegresar.TabIndex = 33
        Me.btnRegresar.Text = "<-- Regresar"
        Me.btnRegresar.UseVisualStyleBackColor = False
        '
        'txtTipoCliente
        '
        Me.txtTipoCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTipoCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipoCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoCliente.Location = New System.Drawing.Point(243, 48)
        Me.txtTipoCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTipoCliente.Name = "txtTipoCliente"
        Me.txtTipoCliente.Size = New System.Drawing.Size(148, 23)
        Me.txtTipoCliente.TabIndex = 22
        Me.txtTipoCliente.Visible = False
        '
        'cmbEstatus
        '
        Me.cmbEstatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbEstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEstatus.FormattingEnabled = True
        Me.cmbEstatus.Items.AddRange(New Object() {"TODOS", "NORMAL", "CANCELADO", "SUSPENDIDO", "SUPERVISIO"})
        Me.cmbEstatus.Location = New System.Drawing.Point(401, 47)
        Me.cmbEstatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbEstatus.Name = "cmbEstatus"
        Me.cmbEstatus.Size = New System.Drawing.Size(145, 25)
        Me.cmbEstatus.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 28)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(439, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Cliente a Buscar (Nombre o RFC) :                                          Estatus :"
        '
        'txtFiltro
        '
        Me.txtFiltro.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFiltro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFiltro.Location = New System.Drawing.Point(6, 48)
        Me.txtFiltro.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Size = New System.Drawing.Size(385, 23)
        Me.txtFiltro.TabIndex = 1
        '
        'frmSelCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.ClientSize = New System.Drawing.Size(935, 459)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelCliente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmSelCliente"
        Me.Panel1.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameOpciones.ResumeLayout(False)
        Me.FrameOpciones.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents FrameOpciones As System.Windows.Forms.GroupBox
    Friend WithEvents txtId_Sucursal As System.Windows.Forms.TextBox
    Friend WithEvents txtId_Vendedor As System.Windows.Forms.TextBox
    Friend WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents btnRegresar As System.Windows.Forms.Button
    Friend WithEvents txtTipoCliente As System.Windows.Forms.TextBox
    Friend WithEvents cmbEstatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFiltro As System.Windows.Forms.TextBox
    Friend WithEvents Col_Id_Cliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_RFC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Estatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEnSucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEnOtraSucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkValidaSucursal As System.Windows.Forms.CheckBox
End Class
