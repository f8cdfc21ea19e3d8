<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipalCartaPorte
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipalCartaPorte))
        Me.gpAcciones = New System.Windows.Forms.GroupBox()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnFinalizar = New System.Windows.Forms.Button()
        Me.btnExportar = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.gpMenu = New System.Windows.Forms.GroupBox()
        Me.pnlOperador = New System.Windows.Forms.Panel()
        Me.PanelSelectedOperador = New System.Windows.Forms.Panel()
        Me.btnOperador = New System.Windows.Forms.Button()
        Me.pnlTransporte = New System.Windows.Forms.Panel()
        Me.PanelSelectedTransporte = New System.Windows.Forms.Panel()
        Me.btnTransporte = New System.Windows.Forms.Button()
        Me.pnlCarga = New System.Windows.Forms.Panel()
        Me.PanelSelectedCarga = New System.Windows.Forms.Panel()
        Me.btnCarga = New System.Windows.Forms.Button()
        Me.pnlParadas = New System.Windows.Forms.Panel()
        Me.PanelSelectedParadas = New System.Windows.Forms.Panel()
        Me.btnDestinosIntermedios = New System.Windows.Forms.Button()
        Me.pnlDestino = New System.Windows.Forms.Panel()
        Me.PanelSelectedDestino = New System.Windows.Forms.Panel()
        Me.btnDestino = New System.Windows.Forms.Button()
        Me.pnlOrigen = New System.Windows.Forms.Panel()
        Me.PanelSelectedOrigen = New System.Windows.Forms.Panel()
        Me.btnOrigen = New System.Windows.Forms.Button()
        Me.pnlForma = New System.Windows.Forms.Panel()
        Me.gpAcciones.SuspendLayout()
        Me.gpMenu.SuspendLayout()
        Me.pnlOperador.SuspendLayout()
        Me.pnlTransporte.SuspendLayout()
        Me.pnlCarga.SuspendLayout()
        Me.pnlParadas.SuspendLayout()
        Me.pnlDestino.SuspendLayout()
        Me.pnlOrigen.SuspendLayout()
        Me.SuspendLayout()
        '
        'gpAcciones
        '
        Me.gpAcciones.Controls.Add(Me.btnGuardar)
        Me.gpAcciones.Controls.Add(Me.btnFinalizar)
        Me.gpAcciones.Controls.Add(Me.btnExportar)
        Me.gpAcciones.Controls.Add(Me.btnSalir)
        Me.gpAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.gpAcciones.Location = New System.Drawing.Point(0, 627)
        Me.gpAcciones.Name = "gpAcciones"
        Me.gpAcciones.Size = New System.Drawing.Size(1131, 75)
        Me.gpAcciones.TabIndex = 2
        Me.gpAcciones.TabStop = False
        '
        'btnGuardar
        '
        Me.btnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardar.Image = CType(resources.GetObject("btnGuardar.Image"), System.Drawing.Image)
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGuardar.Location = New System.Drawing.Point(597, 18)
        Me.btnGuardar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(158, 46)
        Me.btnGuardar.TabIndex = 5
        Me.btnGuardar.Text = "&Guardar"
        Me.btnGuardar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnFinalizar
        '
        Me.btnFinalizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFinalizar.Image = CType(resources.GetObject("btnFinalizar.Image"), System.Drawing.Image)
        Me.btnFinalizar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnFinalizar.Location = New System.Drawing.Point(765, 18)
        Me.btnFinalizar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnFinalizar.Name = "btnFinalizar"
        Me.btnFinalizar.Size = New System.Drawing.Size(158, 46)
        Me.btnFinalizar.TabIndex = 6
        Me.btnFinalizar.Text = "&Finalizar"
        Me.btnFinalizar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFinalizar.UseVisualStyleBackColor = True
        '
        'btnExportar
        '
        Me.btnExportar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportar.Image = CType(resources.GetObject("btnExportar.Image"), System.Drawing.Image)
        Me.btnExportar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExportar.Location = New System.Drawing.Point(933, 18)
        Me.btnExportar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(171, 46)
        Me.btnExportar.TabIndex = 7
        Me.btnExportar.Text = "&Exportar"
        Me.btnExportar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExportar.UseVisualStyleBackColor = True
        '
        'btnSalir
        '
        Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(37, 18)
        Me.btnSalir.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(158, 46)
        Me.btnSalir.TabIndex = 8
        Me.btnSalir.Text = "&Regresar"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'gpMenu
        '
        Me.gpMenu.Controls.Add(Me.pnlOperador)
        Me.gpMenu.Controls.Add(Me.pnlTransporte)
        Me.gpMenu.Controls.Add(Me.pnlCarga)
        Me.gpMenu.Controls.Add(Me.pnlParadas)
        Me.gpMenu.Controls.Add(Me.pnlDestino)
        Me.gpMenu.Controls.Add(Me.pnlOrigen)
        Me.gpMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.gpMenu.Location = New System.Drawing.Point(0, 0)
        Me.gpMenu.Name = "gpMenu"
        Me.gpMenu.Size = New System.Drawing.Size(1131, 146)
        Me.gpMenu.TabIndex = 3
        Me.gpMenu.TabStop = False
        '
        'pnlOperador
        '
        Me.pnlOperador.Controls.Add(Me.PanelSelectedOperador)
        Me.pnlOperador.Controls.Add(Me.btnOperador)
        Me.pnlOperador.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlOperador.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlOperador.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlOperador.Location = New System.Drawing.Point(863, 22)
        Me.pnlOperador.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlOperador.Name = "pnlOperador"
        Me.pnlOperador.Size = New System.Drawing.Size(172, 121)
        Me.pnlOperador.TabIndex = 47
        '
        'PanelSelectedOperador
        '
        Me.PanelSelectedOperador.BackColor = System.Drawing.Color.Transparent
        Me.PanelSelectedOperador.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelSelectedOperador.Location = New System.Drawing.Point(0, 109)
        Me.PanelSelectedOperador.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelSelectedOperador.Name = "PanelSelectedOperador"
        Me.PanelSelectedOperador.Size = New System.Drawing.Size(172, 12)
        Me.PanelSelectedOperador.TabIndex = 31
        '
        'btnOperador
        '
        Me.btnOperador.AutoSize = True
        Me.btnOperador.BackColor = System.Drawing.Color.Transparent
        Me.btnOperador.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOperador.FlatAppearance.BorderSize = 0
        Me.btnOperador.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOperador.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOperador.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOperador.Image = CType(resources.GetObject("btnOperador.Image"), System.Drawing.Image)
        Me.btnOperador.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOperador.Location = New System.Drawing.Point(0, 0)
        Me.btnOperador.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOperador.Name = "btnOperador"
        Me.btnOperador.Size = New System.Drawing.Size(172, 121)
        Me.btnOperador.TabIndex = 29
        Me.btnOperador.Text = "     Operador"
        Me.btnOperador.UseVisualStyleBackColor = False
        '
        'pnlTransporte
        '
        Me.pnlTransporte.Controls.Add(Me.PanelSelectedTransporte)
        Me.pnlTransporte.Controls.Add(Me.btnTransporte)
        Me.pnlTransporte.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlTransporte.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTransporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlTransporte.Location = New System.Drawing.Point(691, 22)
        Me.pnlTransporte.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlTransporte.Name = "pnlTransporte"
        Me.pnlTransporte.Size = New System.Drawing.Size(172, 121)
        Me.pnlTransporte.TabIndex = 46
        '
        'PanelSelectedTransporte
        '
        Me.PanelSelectedTransporte.BackColor = System.Drawing.Color.Transparent
        Me.PanelSelectedTransporte.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelSelectedTransporte.Location = New System.Drawing.Point(0, 109)
        Me.PanelSelectedTransporte.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelSelectedTransporte.Name = "PanelSelectedTransporte"
        Me.PanelSelectedTransporte.Size = New System.Drawing.Size(172, 12)
        Me.PanelSelectedTransporte.TabIndex = 31
        '
        'btnTransporte
        '
        Me.btnTransporte.AutoSize = True
        Me.btnTransporte.BackColor = System.Drawing.Color.Transparent
        Me.btnTransporte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTransporte.FlatAppearance.BorderSize = 0
        Me.btnTransporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTransporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTransporte.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnTransporte.Image = CType(resources.GetObject("btnTransporte.Image"), System.Drawing.Image)
        Me.btnTransporte.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTransporte.Location = New System.Drawing.Point(0, 0)
        Me.btnTransporte.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnTransporte.Name = "btnTransporte"
        Me.btnTransporte.Size = New System.Drawing.Size(172, 121)
        Me.btnTransporte.TabIndex = 29
        Me.btnTransporte.Text = "     Transporte"
        Me.btnTransporte.UseVisualStyleBackColor = False
        '
        'pnlCarga
        '
        Me.pnlCarga.Controls.Add(Me.PanelSelectedCarga)
        Me.pnlCarga.Controls.Add(Me.btnCarga)
        Me.pnlCarga.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlCarga.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlCarga.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlCarga.Location = New System.Drawing.Point(519, 22)
        Me.pnlCarga.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlCarga.Name = "pnlCarga"
        Me.pnlCarga.Size = New System.Drawing.Size(172, 121)
        Me.pnlCarga.TabIndex = 45
        '
        'PanelSelectedCarga
        '
        Me.PanelSelectedCarga.BackColor = System.Drawing.Color.Transparent
        Me.PanelSelectedCarga.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelSelectedCarga.Location = New System.Drawing.Point(0, 109)
        Me.PanelSelectedCarga.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelSelectedCarga.Name = "PanelSelectedCarga"
        Me.PanelSelectedCarga.Size = New System.Drawing.Size(172, 12)
        Me.PanelSelectedCarga.TabIndex = 31
        '
        'btnCarga
        '
        Me.btnCarga.AutoSize = True
        Me.btnCarga.BackColor = System.Drawing.Color.Transparent
        Me.btnCarga.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCarga.FlatAppearance.BorderSize = 0
        Me.btnCarga.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCarga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCarga.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCarga.Image = CType(resources.GetObject("btnCarga.Image"), System.Drawing.Image)
        Me.btnCarga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCarga.Location = New System.Drawing.Point(0, 0)
        Me.btnCarga.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCarga.Name = "btnCarga"
        Me.btnCarga.Size = New System.Drawing.Size(172, 121)
        Me.btnCarga.TabIndex = 29
        Me.btnCarga.Text = "     Carga"
        Me.btnCarga.UseVisualStyleBackColor = False
        '
        'pnlParadas
        '
        Me.pnlParadas.Controls.Add(Me.PanelSelectedParadas)
        Me.pnlParadas.Controls.Add(Me.btnDestinosIntermedios)
        Me.pnlParadas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlParadas.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlParadas.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlParadas.Location = New System.Drawing.Point(347, 22)
        Me.pnlParadas.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlParadas.Name = "pnlParadas"
        Me.pnlParadas.Size = New System.Drawing.Size(172, 121)
        Me.pnlParadas.TabIndex = 45
        '
        'PanelSelectedParadas
        '
        Me.PanelSelectedParadas.BackColor = System.Drawing.Color.Transparent
        Me.PanelSelectedParadas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelSelectedParadas.Location = New System.Drawing.Point(0, 109)
        Me.PanelSelectedParadas.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelSelectedParadas.Name = "PanelSelectedParadas"
        Me.PanelSelectedParadas.Size = New System.Drawing.Size(172, 12)
        Me.PanelSelectedParadas.TabIndex = 31
        '
        'btnDestinosIntermedios
        '
        Me.btnDestinosIntermedios.AutoSize = True
        Me.btnDestinosIntermedios.BackColor = System.Drawing.Color.Transparent
        Me.btnDestinosIntermedios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDestinosIntermedios.FlatAppearance.BorderSize = 0
        Me.btnDestinosIntermedios.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDestinosIntermedios.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDestinosIntermedios.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDestinosIntermedios.Image = CType(resources.GetObject("btnDestinosIntermedios.Image"), System.Drawing.Image)
        Me.btnDestinosIntermedios.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDestinosIntermedios.Location = New System.Drawing.Point(0, 0)
        Me.btnDestinosIntermedios.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnDestinosIntermedios.Name = "btnDestinosIntermedios"
        Me.btnDestinosIntermedios.Size = New System.Drawing.Size(172, 121)
        Me.btnDestinosIntermedios.TabIndex = 29
        Me.btnDestinosIntermedios.Text = "      Paradas"
        Me.btnDestinosIntermedios.UseVisualStyleBackColor = False
        '
        'pnlDestino
        '
        Me.pnlDestino.Controls.Add(Me.PanelSelectedDestino)
        Me.pnlDestino.Controls.Add(Me.btnDestino)
        Me.pnlDestino.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlDestino.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlDestino.Location = New System.Drawing.Point(175, 22)
        Me.pnlDestino.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlDestino.Name = "pnlDestino"
        Me.pnlDestino.Size = New System.Drawing.Size(172, 121)
        Me.pnlDestino.TabIndex = 44
        '
        'PanelSelectedDestino
        '
        Me.PanelSelectedDestino.BackColor = System.Drawing.Color.Transparent
        Me.PanelSelectedDestino.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelSelectedDestino.Location = New System.Drawing.Point(0, 109)
        Me.PanelSelectedDestino.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelSelectedDestino.Name = "PanelSelectedDestino"
        Me.PanelSelectedDestino.Size = New System.Drawing.Size(172, 12)
        Me.PanelSelectedDestino.TabIndex = 31
        '
        'btnDestino
        '
        Me.btnDestino.AutoSize = True
        Me.btnDestino.BackColor = System.Drawing.Color.Transparent
        Me.btnDestino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDestino.FlatAppearance.BorderSize = 0
        Me.btnDestino.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDestino.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDestino.Image = CType(resources.GetObject("btnDestino.Image"), System.Drawing.Image)
        Me.btnDestino.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDestino.Location = New System.Drawing.Point(0, 0)
        Me.btnDestino.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnDestino.Name = "btnDestino"
        Me.btnDestino.Size = New System.Drawing.Size(172, 121)
        Me.btnDestino.TabIndex = 29
        Me.btnDestino.Text = "      Destino"
        Me.btnDestino.UseVisualStyleBackColor = False
        '
        'pnlOrigen
        '
        Me.pnlOrigen.Controls.Add(Me.PanelSelectedOrigen)
        Me.pnlOrigen.Controls.Add(Me.btnOrigen)
        Me.pnlOrigen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlOrigen.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlOrigen.Location = New System.Drawing.Point(3, 22)
        Me.pnlOrigen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlOrigen.Name = "pnlOrigen"
        Me.pnlOrigen.Size = New System.Drawing.Size(172, 121)
        Me.pnlOrigen.TabIndex = 43
        '
        'PanelSelectedOrigen
        '
        Me.PanelSelectedOrigen.BackColor = System.Drawing.Color.Transparent
        Me.PanelSelectedOrigen.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelSelectedOrigen.Location = New System.Drawing.Point(0, 109)
        Me.PanelSelectedOrigen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelSelectedOrigen.Name = "PanelSelectedOrigen"
        Me.PanelSelectedOrigen.Size = New System.Drawing.Size(172, 12)
        Me.PanelSelectedOrigen.TabIndex = 31
        '
        'btnOrigen
        '
        Me.btnOrigen.AutoSize = True
        Me.btnOrigen.BackColor = System.Drawing.Color.Transparent
        Me.btnOrigen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOrigen.FlatAppearance.BorderSize = 0
        Me.btnOrigen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrigen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOrigen.Image = CType(resources.GetObject("btnOrigen.Image"), System.Drawing.Image)
        Me.btnOrigen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOrigen.Location = New System.Drawing.Point(0, 0)
        Me.btnOrigen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOrigen.Name = "btnOrigen"
        Me.btnOrigen.Size = New System.Drawing.Size(172, 121)
        Me.btnOrigen.TabIndex = 29
        Me.btnOrigen.Text = "      Origen"
        Me.btnOrigen.UseVisualStyleBackColor = False
        '
        'pnlForma
        '
        Me.pnlForma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlForma.Location = New System.Drawing.Point(0, 146)
        Me.pnlForma.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnlForma.Name = "pnlForma"
        Me.pnlForma.Size = New System.Drawing.Size(1131, 481)
        Me.pnlForma.TabIndex = 4
        '
        'frmPrincipalCartaPorte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1131, 702)
        Me.Controls.Add(Me.pnlForma)
        Me.Controls.Add(Me.gpMenu)
        Me.Controls.Add(Me.gpAcciones)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmPrincipalCartaPorte"
        Me.gpAcciones.ResumeLayout(False)
        Me.gpMenu.ResumeLayout(False)
        Me.pnlOperador.ResumeLayout(False)
        Me.pnlOperador.PerformLayout()
        Me.pnlTransporte.ResumeLayout(False)
        Me.pnlTransporte.PerformLayout()
        Me.pnlCarga.ResumeLayout(False)
        Me.pnlCarga.PerformLayout()
        Me.pnlParadas.ResumeLayout(False)
        Me.pnlParadas.PerformLayout()
        Me.pnlDestino.ResumeLayout(False)
        Me.pnlDestino.PerformLayout()
        Me.pnlOrigen.ResumeLayout(False)
        Me.pnlOrigen.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gpAcciones As GroupBox
    Friend WithEvents btnGuardar As Button
    Friend WithEvents btnFinalizar As Button
    Friend WithEvents btnExportar As Button
    Friend WithEvents btnSalir As Button
    Friend WithEvents gpMenu As GroupBox
    Friend WithEvents pnlOperador As Panel
    Friend WithEvents PanelSelectedOperador As Panel
    Friend WithEvents btnOperador As Button
    Friend WithEvents pnlTransporte As Panel
    Friend WithEvents PanelSelectedTransporte As Panel
    Friend WithEvents btnTransporte As Button
    Friend WithEvents pnlCarga As Panel
    Friend WithEvents PanelSelectedCarga As Panel
    Friend WithEvents btnCarga As Button
    Friend WithEvents pnlParadas As Panel
    Friend WithEvents PanelSelectedParadas As Panel
    Friend WithEvents btnDestinosIntermedios As Button
    Friend WithEvents pnlDestino As Panel
    Friend WithEvents PanelSelectedDestino As Panel
    Friend WithEvents btnDestino As Button
    Friend WithEvents pnlOrigen As Panel
    Friend WithEvents PanelSelectedOrigen As Panel
    Friend WithEvents btnOrigen As Button
    Friend WithEvents pnlForma As Panel
End Class
