<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHistorialCartera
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHistorialCartera))
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabConsulta = New System.Windows.Forms.TabPage()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.BtnExpReporte = New System.Windows.Forms.Button()
        Me.txtSaldoHoy = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtSaldoxAplicar = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtRemanente = New System.Windows.Forms.TextBox()
        Me.txtReg = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtSaldo7 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtSaldo6 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSaldo5 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtSaldo4 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSaldo3 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtSaldo2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSaldo1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtVencido = New System.Windows.Forms.TextBox()
        Me.txtSinVencer = New System.Windows.Forms.TextBox()
        Me.txtSaldoaFecha = New System.Windows.Forms.TextBox()
        Me.txtFacturado = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboVendedorConsulta = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.CboSucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.CboMoneda = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BtnBuscarCliente = New System.Windows.Forms.Button()
        Me.txtNombreCliente = New System.Windows.Forms.TextBox()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.CmdReporte = New System.Windows.Forms.Button()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIdVendedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVendedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSerieFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConcepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colArticulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_dtFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_dtFechaVence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deDV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deTotalFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deSaldoHoy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deSaldoFechaEsp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deremanente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deSaldoSinVencer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deValor1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deValor2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deValor3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deValor4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deValor5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_devalor6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_deValor7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdEnviarEmailContactos = New System.Windows.Forms.Button()
        Me.SSTab.SuspendLayout()
        Me.TabConsulta.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabConsulta)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1217, 535)
        Me.SSTab.TabIndex = 14
        '
        'TabConsulta
        '
        Me.TabConsulta.Controls.Add(Me.FrameConsultas)
        Me.TabConsulta.Controls.Add(Me.Grid)
        Me.TabConsulta.Location = New System.Drawing.Point(4, 22)
        Me.TabConsulta.Name = "TabConsulta"
        Me.TabConsulta.Padding = New System.Windows.Forms.Padding(3)
        Me.TabConsulta.Size = New System.Drawing.Size(1209, 509)
        Me.TabConsulta.TabIndex = 0
        Me.TabConsulta.Text = "Consulta de Informacion"
        Me.TabConsulta.UseVisualStyleBackColor = True
        '
        'FrameConsultas
        '
        Me.FrameConsultas.BackColor = System.Drawing.Color.LightCyan
        Me.FrameConsultas.Controls.Add(Me.cmdEnviarEmailContactos)
        Me.FrameConsultas.Controls.Add(Me.BtnExpReporte)
        Me.FrameConsultas.Controls.Add(Me.txtSaldoHoy)
        Me.FrameConsultas.Controls.Add(Me.Label19)
        Me.FrameConsultas.Controls.Add(Me.txtSaldoxAplicar)
        Me.FrameConsultas.Controls.Add(Me.Label18)
        Me.FrameConsultas.Controls.Add(Me.Label17)
        Me.FrameConsultas.Controls.Add(Me.TxtRemanente)
        Me.FrameConsultas.Controls.Add(Me.txtReg)
        Me.FrameConsultas.Controls.Add(Me.Label16)
        Me.FrameConsultas.Controls.Add(Me.txtSaldo7)
        Me.FrameConsultas.Controls.Add(Me.Label15)
        Me.FrameConsultas.Controls.Add(Me.txtSaldo6)
        Me.FrameConsultas.Controls.Add(Me.Label14)
        Me.FrameConsultas.Controls.Add(Me.txtSaldo5)
        Me.FrameConsultas.Controls.Add(Me.Label13)
        Me.FrameConsultas.Controls.Add(Me.txtSaldo4)
        Me.FrameConsultas.Controls.Add(Me.Label11)
        Me.FrameConsultas.Controls.Add(Me.txtSaldo3)
        Me.FrameConsultas.Controls.Add(Me.Label10)
        Me.FrameConsultas.Controls.Add(Me.txtSaldo2)
        Me.FrameConsultas.Controls.Add(Me.Label9)
        Me.FrameConsultas.Controls.Add(Me.txtSaldo1)
        Me.FrameConsultas.Controls.Add(Me.Label8)
        Me.FrameConsultas.Controls.Add(Me.txtVencido)
        Me.FrameConsultas.Controls.Add(Me.txtSinVencer)
        Me.FrameConsultas.Controls.Add(Me.txtSaldoaFecha)
        Me.FrameConsultas.Controls.Add(Me.txtFacturado)
        Me.FrameConsultas.Controls.Add(Me.Label7)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Controls.Add(Me.Label5)
        Me.FrameConsultas.Controls.Add(Me.Label1)
        Me.FrameConsultas.Controls.Add(Me.CboVendedorConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label2)
        Me.FrameConsultas.Controls.Add(Me.Label4)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFin)
        Me.FrameConsultas.Controls.Add(Me.CboSucursalConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label47)
        Me.FrameConsultas.Controls.Add(Me.CboMoneda)
        Me.FrameConsultas.Controls.Add(Me.Label3)
        Me.FrameConsultas.Controls.Add(Me.Label12)
        Me.FrameConsultas.Controls.Add(Me.BtnBuscarCliente)
        Me.FrameConsultas.Controls.Add(Me.txtNombreCliente)
        Me.FrameConsultas.Controls.Add(Me.txtCliente)
        Me.FrameConsultas.Controls.Add(Me.CmdSalir)
        Me.FrameConsultas.Controls.Add(Me.Barra)
        Me.FrameConsultas.Controls.Add(Me.CmdReporte)
        Me.FrameConsultas.Controls.Add(Me.BtnExporta_a_Excel)
        Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(3, 368)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConsultas.Size = New System.Drawing.Size(1203, 138)
        Me.FrameConsultas.TabIndex = 2
        Me.FrameConsultas.TabStop = False
        '
        'BtnExpReporte
        '
        Me.BtnExpReporte.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BtnExpReporte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnExpReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnExpReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnExpReporte.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnExpReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExpReporte.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExpReporte.Location = New System.Drawing.Point(1076, 26)
        Me.BtnExpReporte.Name = "BtnExpReporte"
        Me.BtnExpReporte.Size = New System.Drawing.Size(112, 45)
        Me.BtnExpReporte.TabIndex = 589
        Me.BtnExpReporte.Text = "Exportar Reporte"
        Me.BtnExpReporte.UseVisualStyleBackColor = False
        '
        'txtSaldoHoy
        '
        Me.txtSaldoHoy.BackColor = System.Drawing.Color.White
        Me.txtSaldoHoy.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSaldoHoy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoHoy.Location = New System.Drawing.Point(924, 114)
        Me.txtSaldoHoy.Name = "txtSaldoHoy"
        Me.txtSaldoHoy.ReadOnly = True
        Me.txtSaldoHoy.Size = New System.Drawing.Size(106, 14)
        Me.txtSaldoHoy.TabIndex = 588
        Me.txtSaldoHoy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(922, 98)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(60, 14)
        Me.Label19.TabIndex = 587
        Me.Label19.Text = "Saldo Hoy"
        '
        'txtSaldoxAplicar
        '
        Me.txtSaldoxAplicar.BackColor = System.Drawing.Color.White
        Me.txtSaldoxAplicar.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSaldoxAplicar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoxAplicar.Location = New System.Drawing.Point(924, 69)
        Me.txtSaldoxAplicar.Name = "txtSaldoxAplicar"
        Me.txtSaldoxAplicar.ReadOnly = True
        Me.txtSaldoxAplicar.Size = New System.Drawing.Size(106, 14)
        Me.txtSaldoxAplicar.TabIndex = 586
        Me.txtSaldoxAplicar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(922, 53)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(100, 14)
        Me.Label18.TabIndex = 585
        Me.Label18.Text = "Saldo Por Aplicar"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(216, 41)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(70, 14)
        Me.Label17.TabIndex = 584
        Me.Label17.Text = "Remanente"
        '
        'TxtRemanente
        '
        Me.TxtRemanente.BackColor = System.Drawing.Color.White
        Me.TxtRemanente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtRemanente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRemanente.ForeColor = System.Drawing.Color.MediumBlue
        Me.TxtRemanente.Location = New System.Drawing.Point(209, 59)
        Me.TxtRemanente.Name = "TxtRemanente"
        Me.TxtRemanente.ReadOnly = True
        Me.TxtRemanente.Size = New System.Drawing.Size(80, 14)
        Me.TxtRemanente.TabIndex = 583
        Me.TxtRemanente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtReg
        '
        Me.txtReg.BackColor = System.Drawing.Color.White
        Me.txtReg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtReg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReg.ForeColor = System.Drawing.Color.Navy
        Me.txtReg.Location = New System.Drawing.Point(672, 20)
        Me.txtReg.Name = "txtReg"
        Me.txtReg.ReadOnly = True
        Me.txtReg.Size = New System.Drawing.Size(60, 14)
        Me.txtReg.TabIndex = 582
        Me.txtReg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(671, 4)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(61, 14)
        Me.Label16.TabIndex = 581
        Me.Label16.Text = "Registros"
        '
        'txtSaldo7
        '
        Me.txtSaldo7.BackColor = System.Drawing.Color.Thistle
        Me.txtSaldo7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSaldo7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldo7.ForeColor = System.Drawing.Color.White
        Me.txtSaldo7.Location = New System.Drawing.Point(776, 58)
        Me.txtSaldo7.Name = "txtSaldo7"
        Me.txtSaldo7.ReadOnly = True
        Me.txtSaldo7.Size = New System.Drawing.Size(106, 14)
        Me.txtSaldo7.TabIndex = 580
        Me.txtSaldo7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Maroon
        Me.Label15.Location = New System.Drawing.Point(802, 43)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(62, 14)
        Me.Label15.TabIndex = 579
        Me.Label15.Text = "Mayor 120"
        '
        'txtSaldo6
        '
        Me.txtSaldo6.BackColor = System.Drawing.Color.Tan
        Me.txtSaldo6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSaldo6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldo6.ForeColor = System.Drawing.Color.Black
        Me.txtSaldo6.Location = New System.Drawing.Point(664, 60)
        Me.txtSaldo6.Name = "txtSaldo6"
        Me.txtSaldo6.ReadOnly = True
        Me.txtSaldo6.Size = New System.Drawing.Size(106, 14)
        Me.txtSaldo6.TabIndex = 578
        Me.txtSaldo6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Maroon
        Me.Label14.Location = New System.Drawing.Point(615, 60)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(51, 14)
        Me.Label14.TabIndex = 577
        Me.Label14.Text = "90 A 120"
        '
        'txtSaldo5
        '
        Me.txtSaldo5.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txtSaldo5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSaldo5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldo5.ForeColor = System.Drawing.Color.Black
        Me.txtSaldo5.Location = New System.Drawing.Point(664, 43)
        Me.txtSaldo5.Name = "txtSaldo5"
        Me.txtSaldo5.ReadOnly = True
        Me.txtSaldo5.Size = New System.Drawing.Size(106, 14)
        Me.txtSaldo5.TabIndex = 576
        Me.txtSaldo5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Maroon
        Me.Label13.Location = New System.Drawing.Point(615, 43)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(45, 14)
        Me.Label13.TabIndex = 575
        Me.Label13.Text = "61 A 90"
        '
        'txtSaldo4
        '
        Me.txtSaldo4.BackColor = System.Drawing.Color.LightSalmon
        Me.txtSaldo4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSaldo4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldo4.ForeColor = System.Drawing.Color.Black
        Me.txtSaldo4.Location = New System.Drawing.Point(503, 58)
        Me.txtSaldo4.Name = "txtSaldo4"
        Me.txtSaldo4.ReadOnly = True
        Me.txtSaldo4.Size = New System.Drawing.Size(106, 14)
        Me.txtSaldo4.TabIndex = 574
        Me.txtSaldo4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Maroon
        Me.Label11.Location = New System.Drawing.Point(456, 58)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(45, 14)
        Me.Label11.TabIndex = 573
        Me.Label11.Text = "46 A 60"
        '
        'txtSaldo3
        '
        Me.txtSaldo3.BackColor = System.Drawing.Color.Wheat
        Me.txtSaldo3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSaldo3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldo3.ForeColor = System.Drawing.Color.Black
        Me.txtSaldo3.Location = New System.Drawing.Point(503, 41)
        Me.txtSaldo3.Name = "txtSaldo3"
        Me.txtSaldo3.ReadOnly = True
        Me.txtSaldo3.Size = New System.Drawing.Size(106, 14)
        Me.txtSaldo3.TabIndex = 572
        Me.txtSaldo3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Maroon
        Me.Label10.Location = New System.Drawing.Point(456, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(45, 14)
        Me.Label10.TabIndex = 571
        Me.Label10.Text = "31 A 45"
        '
        'txtSaldo2
        '
        Me.txtSaldo2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtSaldo2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSaldo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldo2.ForeColor = System.Drawing.Color.Black
        Me.txtSaldo2.Location = New System.Drawing.Point(340, 58)
        Me.txtSaldo2.Name = "txtSaldo2"
        Me.txtSaldo2.ReadOnly = True
        Me.txtSaldo2.Size = New System.Drawing.Size(106, 14)
        Me.txtSaldo2.TabIndex = 570
        Me.txtSaldo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Maroon
        Me.Label9.Location = New System.Drawing.Point(295, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(45, 14)
        Me.Label9.TabIndex = 569
        Me.Label9.Text = "16 A 30"
        '
        'txtSaldo1
        '
        Me.txtSaldo1.BackColor = System.Drawing.Color.Gainsboro
        Me.txtSaldo1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSaldo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldo1.ForeColor = System.Drawing.Color.Black
        Me.txtSaldo1.Location = New System.Drawing.Point(340, 41)
        Me.txtSaldo1.Name = "txtSaldo1"
        Me.txtSaldo1.ReadOnly = True
        Me.txtSaldo1.Size = New System.Drawing.Size(106, 14)
        Me.txtSaldo1.TabIndex = 568
        Me.txtSaldo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Maroon
        Me.Label8.Location = New System.Drawing.Point(301, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(39, 14)
        Me.Label8.TabIndex = 567
        Me.Label8.Text = "1 A 15"
        '
        'txtVencido
        '
        Me.txtVencido.BackColor = System.Drawing.Color.White
        Me.txtVencido.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVencido.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVencido.ForeColor = System.Drawing.Color.Maroon
        Me.txtVencido.Location = New System.Drawing.Point(539, 19)
        Me.txtVencido.Name = "txtVencido"
        Me.txtVencido.ReadOnly = True
        Me.txtVencido.Size = New System.Drawing.Size(106, 14)
        Me.txtVencido.TabIndex = 566
        Me.txtVencido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSinVencer
        '
        Me.txtSinVencer.BackColor = System.Drawing.Color.PaleGreen
        Me.txtSinVencer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSinVencer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSinVencer.ForeColor = System.Drawing.Color.Black
        Me.txtSinVencer.Location = New System.Drawing.Point(424, 19)
        Me.txtSinVencer.Name = "txtSinVencer"
        Me.txtSinVencer.ReadOnly = True
        Me.txtSinVencer.Size = New System.Drawing.Size(106, 14)
        Me.txtSinVencer.TabIndex = 565
        Me.txtSinVencer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSaldoaFecha
        '
        Me.txtSaldoaFecha.BackColor = System.Drawing.Color.White
        Me.txtSaldoaFecha.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSaldoaFecha.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoaFecha.Location = New System.Drawing.Point(924, 32)
        Me.txtSaldoaFecha.Name = "txtSaldoaFecha"
        Me.txtSaldoaFecha.ReadOnly = True
        Me.txtSaldoaFecha.Size = New System.Drawing.Size(106, 14)
        Me.txtSaldoaFecha.TabIndex = 564
        Me.txtSaldoaFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFacturado
        '
        Me.txtFacturado.BackColor = System.Drawing.Color.White
        Me.txtFacturado.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFacturado.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFacturado.ForeColor = System.Drawing.Color.MediumBlue
        Me.txtFacturado.Location = New System.Drawing.Point(304, 17)
        Me.txtFacturado.Name = "txtFacturado"
        Me.txtFacturado.ReadOnly = True
        Me.txtFacturado.Size = New System.Drawing.Size(106, 14)
        Me.txtFacturado.TabIndex = 563
        Me.txtFacturado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(431, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(99, 14)
        Me.Label7.TabIndex = 562
        Me.Label7.Text = "Saldo Sin Vencer"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(546, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(84, 14)
        Me.Label6.TabIndex = 561
        Me.Label6.Text = "Saldo Vencido"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(922, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(37, 14)
        Me.Label5.TabIndex = 560
        Me.Label5.Text = "Saldo"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(324, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(61, 14)
        Me.Label1.TabIndex = 559
        Me.Label1.Text = "Facturado"
        '
        'CboVendedorConsulta
        '
        Me.CboVendedorConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboVendedorConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboVendedorConsulta.FormattingEnabled = True
        Me.CboVendedorConsulta.Location = New System.Drawing.Point(62, 117)
        Me.CboVendedorConsulta.MaxLength = 20
        Me.CboVendedorConsulta.Name = "CboVendedorConsulta"
        Me.CboVendedorConsulta.Size = New System.Drawing.Size(304, 21)
        Me.CboVendedorConsulta.TabIndex = 558
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Peru
        Me.Label2.Location = New System.Drawing.Point(6, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(61, 14)
        Me.Label2.TabIndex = 557
        Me.Label2.Text = "Vendedor"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Peru
        Me.Label4.Location = New System.Drawing.Point(4, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 14)
        Me.Label4.TabIndex = 556
        Me.Label4.Text = "Al Dia"
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(61, 43)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(95, 20)
        Me.DpFechaFin.TabIndex = 555
        '
        'CboSucursalConsulta
        '
        Me.CboSucursalConsulta.BackColor = System.Drawing.Color.White
        Me.CboSucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursalConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSucursalConsulta.FormattingEnabled = True
        Me.CboSucursalConsulta.Items.AddRange(New Object() {"TODAS"})
        Me.CboSucursalConsulta.Location = New System.Drawing.Point(61, 17)
        Me.CboSucursalConsulta.Name = "CboSucursalConsulta"
        Me.CboSucursalConsulta.Size = New System.Drawing.Size(187, 21)
        Me.CboSucursalConsulta.TabIndex = 553
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Peru
        Me.Label47.Location = New System.Drawing.Point(3, 20)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(58, 14)
        Me.Label47.TabIndex = 554
        Me.Label47.Text = "Sucursal "
        '
        'CboMoneda
        '
        Me.CboMoneda.BackColor = System.Drawing.Color.Khaki
        Me.CboMoneda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMoneda.FormattingEnabled = True
        Me.CboMoneda.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CboMoneda.Items.AddRange(New Object() {"PESOS", "DOLARES"})
        Me.CboMoneda.Location = New System.Drawing.Point(61, 69)
        Me.CboMoneda.MaxLength = 20
        Me.CboMoneda.Name = "CboMoneda"
        Me.CboMoneda.Size = New System.Drawing.Size(125, 21)
        Me.CboMoneda.TabIndex = 506
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Peru
        Me.Label3.Location = New System.Drawing.Point(3, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(51, 14)
        Me.Label3.TabIndex = 467
        Me.Label3.Text = "Moneda"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Peru
        Me.Label12.Location = New System.Drawing.Point(3, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 14)
        Me.Label12.TabIndex = 462
        Me.Label12.Text = "Cliente"
        '
        'BtnBuscarCliente
        '
        Me.BtnBuscarCliente.Image = CType(resources.GetObject("BtnBuscarCliente.Image"), System.Drawing.Image)
        Me.BtnBuscarCliente.Location = New System.Drawing.Point(126, 95)
        Me.BtnBuscarCliente.Name = "BtnBuscarCliente"
        Me.BtnBuscarCliente.Size = New System.Drawing.Size(21, 23)
        Me.BtnBuscarCliente.TabIndex = 460
        Me.BtnBuscarCliente.UseVisualStyleBackColor = True
        '
        'txtNombreCliente
        '
        Me.txtNombreCliente.BackColor = System.Drawing.Color.White
        Me.txtNombreCliente.Enabled = False
        Me.txtNombreCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreCliente.Location = New System.Drawing.Point(149, 96)
        Me.txtNombreCliente.Name = "txtNombreCliente"
        Me.txtNombreCliente.Size = New System.Drawing.Size(261, 21)
        Me.txtNombreCliente.TabIndex = 461
        '
        'txtCliente
        '
        Me.txtCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Location = New System.Drawing.Point(62, 96)
        Me.txtCliente.MaxLength = 6
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(60, 21)
        Me.txtCliente.TabIndex = 459
        Me.txtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmdSalir
        '
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.ForeColor = System.Drawing.Color.Black
        Me.CmdSalir.Image = CType(resources.GetObject("CmdSalir.Image"), System.Drawing.Image)
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(679, 87)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(85, 45)
        Me.CmdSalir.TabIndex = 458
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(0, 1)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(215, 10)
        Me.Barra.TabIndex = 455
        '
        'CmdReporte
        '
        Me.CmdReporte.BackColor = System.Drawing.Color.White
        Me.CmdReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdReporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdReporte.Image = CType(resources.GetObject("CmdReporte.Image"), System.Drawing.Image)
        Me.CmdReporte.Location = New System.Drawing.Point(503, 87)
        Me.CmdReporte.Name = "CmdReporte"
        Me.CmdReporte.Size = New System.Drawing.Size(85, 45)
        Me.CmdReporte.TabIndex = 454
        Me.CmdReporte.Text = "Reporte"
        Me.CmdReporte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdReporte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdReporte.UseVisualStyleBackColor = False
        Me.CmdReporte.Visible = False
        '
        'BtnExporta_a_Excel
        '
        Me.BtnExporta_a_Excel.BackColor = System.Drawing.Color.White
        Me.BtnExporta_a_Excel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnExporta_a_Excel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnExporta_a_Excel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnExporta_a_Excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExporta_a_Excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExporta_a_Excel.Image = CType(resources.GetObject("BtnExporta_a_Excel.Image"), System.Drawing.Image)
        Me.BtnExporta_a_Excel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(591, 87)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(85, 45)
        Me.BtnExporta_a_Excel.TabIndex = 449
        Me.BtnExporta_a_Excel.Text = "&Exportar Excel"
        Me.BtnExporta_a_Excel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExporta_a_Excel.UseVisualStyleBackColor = False
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.BackColor = System.Drawing.Color.White
        Me.cmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefrescar.Image = CType(resources.GetObject("cmdRefrescar.Image"), System.Drawing.Image)
        Me.cmdRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRefrescar.Location = New System.Drawing.Point(416, 87)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(85, 45)
        Me.cmdRefrescar.TabIndex = 9
        Me.cmdRefrescar.Text = "&Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSucursal, Me.ColIdVendedor, Me.ColVendedor, Me.ColCliente, Me.ColNombreCliente, Me.ColSerie, Me.ColSerieFiscal, Me.Col_deFolio, Me.ColConcepto, Me.colArticulo, Me.Col_dtFecha, Me.Col_dtFechaVence, Me.Col_deDV, Me.Col_deDC, Me.Col_deTotalFactura, Me.Col_deSaldoHoy, Me.Col_deSaldoFechaEsp, Me.Col_deremanente, Me.Col_deSaldoSinVencer, Me.Col_deValor1, Me.Col_deValor2, Me.Col_deValor3, Me.Col_deValor4, Me.Col_deValor5, Me.Col_devalor6, Me.Col_deValor7})
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(3, 3)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Grid.RowHeadersWidth = 51
        Me.Grid.Size = New System.Drawing.Size(1205, 359)
        Me.Grid.TabIndex = 1
        '
        'ColSucursal
        '
        Me.ColSucursal.HeaderText = "Sucursal"
        Me.ColSucursal.MinimumWidth = 6
        Me.ColSucursal.Name = "ColSucursal"
        Me.ColSucursal.Width = 125
        '
        'ColIdVendedor
        '
        Me.ColIdVendedor.HeaderText = "Id_Vendedor"
        Me.ColIdVendedor.MinimumWidth = 6
        Me.ColIdVendedor.Name = "ColIdVendedor"
        Me.ColIdVendedor.Width = 125
        '
        'ColVendedor
        '
        Me.ColVendedor.HeaderText = "Vendedor"
        Me.ColVendedor.MinimumWidth = 6
        Me.ColVendedor.Name = "ColVendedor"
        Me.ColVendedor.Width = 125
        '
        'ColCliente
        '
        Me.ColCliente.HeaderText = "Cliente"
        Me.ColCliente.MinimumWidth = 6
        Me.ColCliente.Name = "ColCliente"
        Me.ColCliente.Width = 45
        '
        'ColNombreCliente
        '
        Me.ColNombreCliente.HeaderText = "Nombre del Cliente"
        Me.ColNombreCliente.MinimumWidth = 6
        Me.ColNombreCliente.Name = "ColNombreCliente"
        Me.ColNombreCliente.Width = 220
        '
        'ColSerie
        '
        Me.ColSerie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSerie.HeaderText = "Serie"
        Me.ColSerie.MinimumWidth = 6
        Me.ColSerie.Name = "ColSerie"
        Me.ColSerie.Width = 56
        '
        'ColSerieFiscal
        '
        Me.ColSerieFiscal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSerieFiscal.HeaderText = "SerieFiscal"
        Me.ColSerieFiscal.MinimumWidth = 6
        Me.ColSerieFiscal.Name = "ColSerieFiscal"
        Me.ColSerieFiscal.Width = 83
        '
        'Col_deFolio
        '
        Me.Col_deFolio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deFolio.HeaderText = "Folio"
        Me.Col_deFolio.MinimumWidth = 6
        Me.Col_deFolio.Name = "Col_deFolio"
        Me.Col_deFolio.Width = 54
        '
        'ColConcepto
        '
        Me.ColConcepto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColConcepto.HeaderText = "Concepto"
        Me.ColConcepto.MinimumWidth = 6
        Me.ColConcepto.Name = "ColConcepto"
        Me.ColConcepto.Width = 78
        '
        'colArticulo
        '
        Me.colArticulo.HeaderText = "Articulo"
        Me.colArticulo.MinimumWidth = 6
        Me.colArticulo.Name = "colArticulo"
        Me.colArticulo.Width = 125
        '
        'Col_dtFecha
        '
        Me.Col_dtFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_dtFecha.HeaderText = "FechaFactura"
        Me.Col_dtFecha.MinimumWidth = 6
        Me.Col_dtFecha.Name = "Col_dtFecha"
        Me.Col_dtFecha.Width = 98
        '
        'Col_dtFechaVence
        '
        Me.Col_dtFechaVence.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_dtFechaVence.HeaderText = "FechaVence"
        Me.Col_dtFechaVence.MinimumWidth = 6
        Me.Col_dtFechaVence.Name = "Col_dtFechaVence"
        Me.Col_dtFechaVence.Width = 93
        '
        'Col_deDV
        '
        Me.Col_deDV.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deDV.HeaderText = "DV"
        Me.Col_deDV.MinimumWidth = 6
        Me.Col_deDV.Name = "Col_deDV"
        Me.Col_deDV.Width = 47
        '
        'Col_deDC
        '
        Me.Col_deDC.HeaderText = "DC"
        Me.Col_deDC.MinimumWidth = 6
        Me.Col_deDC.Name = "Col_deDC"
        Me.Col_deDC.Width = 125
        '
        'Col_deTotalFactura
        '
        Me.Col_deTotalFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deTotalFactura.HeaderText = "TotalFactura"
        Me.Col_deTotalFactura.MinimumWidth = 6
        Me.Col_deTotalFactura.Name = "Col_deTotalFactura"
        Me.Col_deTotalFactura.Width = 92
        '
        'Col_deSaldoHoy
        '
        Me.Col_deSaldoHoy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deSaldoHoy.HeaderText = "SaldoHoy"
        Me.Col_deSaldoHoy.MinimumWidth = 6
        Me.Col_deSaldoHoy.Name = "Col_deSaldoHoy"
        Me.Col_deSaldoHoy.Visible = False
        '
        'Col_deSaldoFechaEsp
        '
        Me.Col_deSaldoFechaEsp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deSaldoFechaEsp.HeaderText = "Saldo Fecha Especificada"
        Me.Col_deSaldoFechaEsp.MinimumWidth = 6
        Me.Col_deSaldoFechaEsp.Name = "Col_deSaldoFechaEsp"
        Me.Col_deSaldoFechaEsp.Width = 142
        '
        'Col_deremanente
        '
        Me.Col_deremanente.HeaderText = "Remanente"
        Me.Col_deremanente.MinimumWidth = 6
        Me.Col_deremanente.Name = "Col_deremanente"
        Me.Col_deremanente.Width = 125
        '
        'Col_deSaldoSinVencer
        '
        Me.Col_deSaldoSinVencer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deSaldoSinVencer.HeaderText = "Sin Vencer"
        Me.Col_deSaldoSinVencer.MinimumWidth = 6
        Me.Col_deSaldoSinVencer.Name = "Col_deSaldoSinVencer"
        Me.Col_deSaldoSinVencer.Width = 78
        '
        'Col_deValor1
        '
        Me.Col_deValor1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deValor1.HeaderText = "1 A 15"
        Me.Col_deValor1.MinimumWidth = 6
        Me.Col_deValor1.Name = "Col_deValor1"
        Me.Col_deValor1.Width = 48
        '
        'Col_deValor2
        '
        Me.Col_deValor2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deValor2.HeaderText = "16 A 30"
        Me.Col_deValor2.MinimumWidth = 6
        Me.Col_deValor2.Name = "Col_deValor2"
        Me.Col_deValor2.Width = 64
        '
        'Col_deValor3
        '
        Me.Col_deValor3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deValor3.HeaderText = "31 A 45 "
        Me.Col_deValor3.MinimumWidth = 6
        Me.Col_deValor3.Name = "Col_deValor3"
        Me.Col_deValor3.Width = 67
        '
        'Col_deValor4
        '
        Me.Col_deValor4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deValor4.HeaderText = "46 A 60"
        Me.Col_deValor4.MinimumWidth = 6
        Me.Col_deValor4.Name = "Col_deValor4"
        Me.Col_deValor4.Width = 64
        '
        'Col_deValor5
        '
        Me.Col_deValor5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deValor5.HeaderText = "61 A 90"
        Me.Col_deValor5.MinimumWidth = 6
        Me.Col_deValor5.Name = "Col_deValor5"
        Me.Col_deValor5.Width = 64
        '
        'Col_devalor6
        '
        Me.Col_devalor6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_devalor6.HeaderText = "91 A 120 "
        Me.Col_devalor6.MinimumWidth = 6
        Me.Col_devalor6.Name = "Col_deValor6" ' the code looks it up as Col_deValor6 (Mono finds columns by exact case)
        Me.Col_devalor6.Width = 72
        '
        'Col_deValor7
        '
        Me.Col_deValor7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_deValor7.HeaderText = "Mayor120"
        Me.Col_deValor7.MinimumWidth = 6
        Me.Col_deValor7.Name = "Col_deValor7"
        Me.Col_deValor7.Width = 79
        '
        'cmdEnviarEmailContactos
        '
        Me.cmdEnviarEmailContactos.BackColor = System.Drawing.Color.White
        Me.cmdEnviarEmailContactos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEnviarEmailContactos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdEnviarEmailContactos.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdEnviarEmailContactos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEnviarEmailContactos.Image = CType(resources.GetObject("cmdEnviarEmailContactos.Image"), System.Drawing.Image)
        Me.cmdEnviarEmailContactos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEnviarEmailContactos.Location = New System.Drawing.Point(1076, 74)
        Me.cmdEnviarEmailContactos.Name = "cmdEnviarEmailContactos"
        Me.cmdEnviarEmailContactos.Size = New System.Drawing.Size(112, 45)
        Me.cmdEnviarEmailContactos.TabIndex = 590
        Me.cmdEnviarEmailContactos.Text = "Email a Contactos"
        Me.cmdEnviarEmailContactos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEnviarEmailContactos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEnviarEmailContactos.UseVisualStyleBackColor = False
        '
        'frmHistorialCartera
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1217, 535)
        Me.Controls.Add(Me.SSTab)
        Me.Name = "frmHistorialCartera"
        Me.Text = "Consulta Historial Cartera"
        Me.SSTab.ResumeLayout(False)
        Me.TabConsulta.ResumeLayout(False)
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SSTab As System.Windows.Forms.TabControl
    Friend WithEvents TabConsulta As System.Windows.Forms.TabPage
    Friend WithEvents FrameConsultas As System.Windows.Forms.GroupBox
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Private WithEvents CmdReporte As System.Windows.Forms.Button
    Private WithEvents BtnExporta_a_Excel As System.Windows.Forms.Button
    Private WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Private WithEvents CmdSalir As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents BtnBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents txtNombreCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents CboSucursalConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents CboVendedorConsulta As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtVencido As System.Windows.Forms.TextBox
    Friend WithEvents txtSinVencer As System.Windows.Forms.TextBox
    Friend WithEvents txtSaldoaFecha As System.Windows.Forms.TextBox
    Friend WithEvents txtFacturado As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSaldo4 As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSaldo3 As System.Windows.Forms.TextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSaldo2 As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSaldo1 As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSaldo5 As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtSaldo7 As System.Windows.Forms.TextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtSaldo6 As System.Windows.Forms.TextBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtReg As System.Windows.Forms.TextBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtRemanente As System.Windows.Forms.TextBox
    Friend WithEvents ColSucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIdVendedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVendedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSerie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSerieFiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deFolio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColConcepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colArticulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_dtFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_dtFechaVence As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deDV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deDC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deTotalFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deSaldoHoy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deSaldoFechaEsp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deremanente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deSaldoSinVencer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deValor1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deValor2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deValor3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deValor4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deValor5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_devalor6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_deValor7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtSaldoHoy As System.Windows.Forms.TextBox
    Public WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtSaldoxAplicar As System.Windows.Forms.TextBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents BtnExpReporte As System.Windows.Forms.Button

    Private WithEvents cmdEnviarEmailContactos As Button
End Class
