<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFacturasFirmadasXRebate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFacturasFirmadasXRebate))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.cmbSucursales = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkSinImagen = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbPeriodo = New System.Windows.Forms.ComboBox()
        Me.btnConsultaRebateCobrado = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvFacturasFirmadas = New System.Windows.Forms.DataGridView()
        Me.cmbRebate = New System.Windows.Forms.ComboBox()
        Me.imgFactura = New System.Windows.Forms.PictureBox()
        Me.ColFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIDCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVerIMG = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColSubirImg = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvFacturasFirmadas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFactura, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.imgFactura)
        Me.Panel1.Controls.Add(Me.btnSalir)
        Me.Panel1.Controls.Add(Me.cmbSucursales)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.chkSinImagen)
        Me.Panel1.Controls.Add(Me.cmbRebate)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmbPeriodo)
        Me.Panel1.Controls.Add(Me.btnConsultaRebateCobrado)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 418)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1320, 106)
        Me.Panel1.TabIndex = 0
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.White
        Me.btnSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.ForeColor = System.Drawing.Color.Black
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(854, 25)
        Me.btnSalir.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(127, 55)
        Me.btnSalir.TabIndex = 503
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'cmbSucursales
        '
        Me.cmbSucursales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSucursales.FormattingEnabled = True
        Me.cmbSucursales.Location = New System.Drawing.Point(476, 18)
        Me.cmbSucursales.Name = "cmbSucursales"
        Me.cmbSucursales.Size = New System.Drawing.Size(148, 24)
        Me.cmbSucursales.TabIndex = 502
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(379, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 21)
        Me.Label2.TabIndex = 501
        Me.Label2.Text = "Sucursal:"
        '
        'chkSinImagen
        '
        Me.chkSinImagen.AutoSize = True
        Me.chkSinImagen.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.chkSinImagen.Location = New System.Drawing.Point(383, 56)
        Me.chkSinImagen.Name = "chkSinImagen"
        Me.chkSinImagen.Size = New System.Drawing.Size(251, 25)
        Me.chkSinImagen.TabIndex = 500
        Me.chkSinImagen.Text = "Solo Facturas Sin Imagen"
        Me.chkSinImagen.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 21)
        Me.Label1.TabIndex = 498
        Me.Label1.Text = "Rebate:"
        '
        'cmbPeriodo
        '
        Me.cmbPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriodo.FormattingEnabled = True
        Me.cmbPeriodo.Location = New System.Drawing.Point(97, 51)
        Me.cmbPeriodo.Name = "cmbPeriodo"
        Me.cmbPeriodo.Size = New System.Drawing.Size(253, 24)
        Me.cmbPeriodo.TabIndex = 497
        '
        'btnConsultaRebateCobrado
        '
        Me.btnConsultaRebateCobrado.BackColor = System.Drawing.Color.White
        Me.btnConsultaRebateCobrado.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnConsultaRebateCobrado.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnConsultaRebateCobrado.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnConsultaRebateCobrado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConsultaRebateCobrado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultaRebateCobrado.Image = CType(resources.GetObject("btnConsultaRebateCobrado.Image"), System.Drawing.Image)
        Me.btnConsultaRebateCobrado.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConsultaRebateCobrado.Location = New System.Drawing.Point(691, 21)
        Me.btnConsultaRebateCobrado.Margin = New System.Windows.Forms.Padding(4)
        Me.btnConsultaRebateCobrado.Name = "btnConsultaRebateCobrado"
        Me.btnConsultaRebateCobrado.Size = New System.Drawing.Size(144, 55)
        Me.btnConsultaRebateCobrado.TabIndex = 496
        Me.btnConsultaRebateCobrado.Text = "Consultar Rebate "
        Me.btnConsultaRebateCobrado.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsultaRebateCobrado.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(12, 55)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(87, 21)
        Me.Label15.TabIndex = 495
        Me.Label15.Text = "Periodo: "
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvFacturasFirmadas)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1320, 418)
        Me.Panel2.TabIndex = 1
        '
        'dgvFacturasFirmadas
        '
        Me.dgvFacturasFirmadas.AllowUserToAddRows = False
        Me.dgvFacturasFirmadas.AllowUserToDeleteRows = False
        Me.dgvFacturasFirmadas.BackgroundColor = System.Drawing.SystemColors.InactiveBorder
        Me.dgvFacturasFirmadas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFacturasFirmadas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFactura, Me.ColFolio, Me.ColFecha, Me.ColSucursal, Me.ColIDCliente, Me.ColCliente, Me.ColImg, Me.ColVerIMG, Me.ColSubirImg})
        Me.dgvFacturasFirmadas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFacturasFirmadas.Location = New System.Drawing.Point(0, 0)
        Me.dgvFacturasFirmadas.Name = "dgvFacturasFirmadas"
        Me.dgvFacturasFirmadas.ReadOnly = True
        Me.dgvFacturasFirmadas.RowHeadersWidth = 51
        Me.dgvFacturasFirmadas.RowTemplate.Height = 24
        Me.dgvFacturasFirmadas.Size = New System.Drawing.Size(1320, 418)
        Me.dgvFacturasFirmadas.TabIndex = 0
        '
        'cmbRebate
        '
        Me.cmbRebate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRebate.FormattingEnabled = True
        Me.cmbRebate.Location = New System.Drawing.Point(97, 16)
        Me.cmbRebate.Name = "cmbRebate"
        Me.cmbRebate.Size = New System.Drawing.Size(253, 24)
        Me.cmbRebate.TabIndex = 499
        '
        'imgFactura
        '
        Me.imgFactura.Location = New System.Drawing.Point(647, 45)
        Me.imgFactura.Name = "imgFactura"
        Me.imgFactura.Size = New System.Drawing.Size(27, 16)
        Me.imgFactura.TabIndex = 653
        Me.imgFactura.TabStop = False
        Me.imgFactura.Visible = False
        '
        'ColFactura
        '
        Me.ColFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFactura.HeaderText = "Factura"
        Me.ColFactura.MinimumWidth = 6
        Me.ColFactura.Name = "ColFactura"
        Me.ColFactura.ReadOnly = True
        Me.ColFactura.Width = 85
        '
        'ColFolio
        '
        Me.ColFolio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFolio.HeaderText = "Folio"
        Me.ColFolio.MinimumWidth = 6
        Me.ColFolio.Name = "ColFolio"
        Me.ColFolio.ReadOnly = True
        Me.ColFolio.Width = 67
        '
        'ColFecha
        '
        Me.ColFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.MinimumWidth = 6
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.ReadOnly = True
        Me.ColFecha.Width = 76
        '
        'ColSucursal
        '
        Me.ColSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSucursal.HeaderText = "Sucursal"
        Me.ColSucursal.MinimumWidth = 6
        Me.ColSucursal.Name = "ColSucursal"
        Me.ColSucursal.ReadOnly = True
        Me.ColSucursal.Width = 92
        '
        'ColIDCliente
        '
        Me.ColIDCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColIDCliente.HeaderText = "ID Cliente"
        Me.ColIDCliente.MinimumWidth = 6
        Me.ColIDCliente.Name = "ColIDCliente"
        Me.ColIDCliente.ReadOnly = True
        Me.ColIDCliente.Width = 97
        '
        'ColCliente
        '
        Me.ColCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCliente.HeaderText = "Cliente"
        Me.ColCliente.MinimumWidth = 6
        Me.ColCliente.Name = "ColCliente"
        Me.ColCliente.ReadOnly = True
        '
        'ColImg
        '
        Me.ColImg.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColImg.HeaderText = "IMG"
        Me.ColImg.MinimumWidth = 6
        Me.ColImg.Name = "ColImg"
        Me.ColImg.ReadOnly = True
        Me.ColImg.Visible = False
        Me.ColImg.Width = 62
        '
        'ColVerIMG
        '
        Me.ColVerIMG.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColVerIMG.HeaderText = "Ver Factura Firmada"
        Me.ColVerIMG.MinimumWidth = 6
        Me.ColVerIMG.Name = "ColVerIMG"
        Me.ColVerIMG.ReadOnly = True
        Me.ColVerIMG.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColVerIMG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColVerIMG.Width = 152
        '
        'ColSubirImg
        '
        Me.ColSubirImg.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSubirImg.HeaderText = "Subir Imagen"
        Me.ColSubirImg.MinimumWidth = 6
        Me.ColSubirImg.Name = "ColSubirImg"
        Me.ColSubirImg.ReadOnly = True
        Me.ColSubirImg.Width = 87
        '
        'frmFacturasFirmadasXRebate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1320, 524)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmFacturasFirmadasXRebate"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvFacturasFirmadas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFactura, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvFacturasFirmadas As System.Windows.Forms.DataGridView
    Friend WithEvents cmbSucursales As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkSinImagen As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbPeriodo As System.Windows.Forms.ComboBox
    Private WithEvents btnConsultaRebateCobrado As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents cmbRebate As System.Windows.Forms.ComboBox
    Friend WithEvents imgFactura As System.Windows.Forms.PictureBox
    Friend WithEvents ColFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFolio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIDCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColImg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVerIMG As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColSubirImg As System.Windows.Forms.DataGridViewButtonColumn
End Class
