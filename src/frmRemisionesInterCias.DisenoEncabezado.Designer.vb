Partial Class frmRemisionesInterCias
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRemisionesInterCias))
        Me.Label55.ForeColor = System.Drawing.Color.Green
        Me.Label55.Location = New System.Drawing.Point(4, 106)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(59, 17)
        Me.Label55.TabIndex = 557
        Me.Label55.Text = "Colonia"
        '
        'txtEntreCallesCli
        '
        Me.txtEntreCallesCli.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEntreCallesCli.Enabled = False
        Me.txtEntreCallesCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntreCallesCli.Location = New System.Drawing.Point(103, 70)
        Me.txtEntreCallesCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEntreCallesCli.MaxLength = 60
        Me.txtEntreCallesCli.Name = "txtEntreCallesCli"
        Me.txtEntreCallesCli.Size = New System.Drawing.Size(301, 24)
        Me.txtEntreCallesCli.TabIndex = 554
        '
        'txtDirCli
        '
        Me.txtDirCli.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDirCli.Enabled = False
        Me.txtDirCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirCli.Location = New System.Drawing.Point(103, 41)
        Me.txtDirCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDirCli.MaxLength = 100
        Me.txtDirCli.Name = "txtDirCli"
        Me.txtDirCli.Size = New System.Drawing.Size(432, 24)
        Me.txtDirCli.TabIndex = 552
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Green
        Me.Label53.Location = New System.Drawing.Point(4, 46)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(70, 17)
        Me.Label53.TabIndex = 553
        Me.Label53.Text = "Dirección"
        '
        'btnCancelarDomicilio
        '
        Me.btnCancelarDomicilio.BackColor = System.Drawing.Color.White
        Me.btnCancelarDomicilio.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnCancelarDomicilio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelarDomicilio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelarDomicilio.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelarDomicilio.ForeColor = System.Drawing.Color.Black
        Me.btnCancelarDomicilio.Location = New System.Drawing.Point(430, 10)
        Me.btnCancelarDomicilio.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelarDomicilio.Name = "btnCancelarDomicilio"
        Me.btnCancelarDomicilio.Size = New System.Drawing.Size(105, 25)
        Me.btnCancelarDomicilio.TabIndex = 551
        Me.btnCancelarDomicilio.Text = "Ocultar>>>>"
        Me.btnCancelarDomicilio.UseVisualStyleBackColor = False
        '
        'CboMetodoPago
        '
        Me.CboMetodoPago.BackColor = System.Drawing.Color.LightCyan
        Me.CboMetodoPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMetodoPago.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboMetodoPago.FormattingEnabled = True
        Me.CboMetodoPago.Location = New System.Drawing.Point(107, 123)
        Me.CboMetodoPago.Margin = New System.Windows.Forms.Padding(4)
        Me.CboMetodoPago.MaxLength = 4
        Me.CboMetodoPago.Name = "CboMetodoPago"
        Me.CboMetodoPago.Size = New System.Drawing.Size(279, 25)
        Me.CboMetodoPago.TabIndex = 5
        '
        'tabE
        '
        Me.tabE.Controls.Add(Me.Tab1)
        Me.tabE.Controls.Add(Me.Tab2)
        Me.tabE.Location = New System.Drawing.Point(546, 43)
        Me.tabE.Margin = New System.Windows.Forms.Padding(4)
        Me.tabE.Name = "tabE"
        Me.tabE.SelectedIndex = 0
        Me.tabE.Size = New System.Drawing.Size(688, 194)
        Me.tabE.TabIndex = 563
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.txtTC_A)
        Me.Tab1.Controls.Add(Me.txtMoneda_A)
        Me.Tab1.Controls.Add(Me.cboUsoCfdi)
        Me.Tab1.Controls.Add(Me.Label23)
        Me.Tab1.Controls.Add(Me.Label37)
        Me.Tab1.Controls.Add(Me.TxtSaldoCliente)
        Me.Tab1.Controls.Add(Me.CboMoneda)
        Me.Tab1.Controls.Add(Me.Label31)
        Me.Tab1.Controls.Add(Me.TxtLimiteCreditoCliente)
        Me.Tab1.Controls.Add(Me.Label29)
        Me.Tab1.Controls.Add(Me.cboSucursal)
        Me.Tab1.Controls.Add(Me.Label28)
        Me.Tab1.Controls.Add(Me.Label30)
        Me.Tab1.Controls.Add(Me.CmbTipoVenta)
        Me.Tab1.Controls.Add(Me.txtTipoCambio)
        Me.Tab1.Controls.Add(Me.txtPlazo)
        Me.Tab1.Controls.Add(Me.txtSaldoDisponible)
        Me.Tab1.Controls.Add(Me.Label38)
        Me.Tab1.Controls.Add(Me.Label27)
        Me.Tab1.Controls.Add(Me.Label40)
        Me.Tab1.Location = New System.Drawing.Point(4, 26)
        Me.Tab1.Margin = New System.Windows.Forms.Padding(4)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Windows.Forms.Padding(4)
        Me.Tab1.Size = New System.Drawing.Size(680, 164)
        Me.Tab1.TabIndex = 0
        Me.Tab1.Text = "General"
        Me.Tab1.UseVisualStyleBackColor = True
        '
        'txtTC_A
        '
        Me.txtTC_A.BackColor = System.Drawing.Color.White
        Me.txtTC_A.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTC_A.Location = New System.Drawing.Point(594, 75)
        Me.txtTC_A.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTC_A.Name = "txtTC_A"
        Me.txtTC_A.Size = New System.Drawing.Size(79, 24)
        Me.txtTC_A.TabIndex = 574
        Me.txtTC_A.TabStop = False
        Me.txtTC_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTC_A.Visible = False
        '
        'txtMoneda_A
        '
        Me.txtMoneda_A.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMoneda_A.Enabled = False
        Me.txtMoneda_A.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoneda_A.Location = New System.Drawing.Point(504, 75)
        Me.txtMoneda_A.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMoneda_A.MaxLength = 60
        Me.txtMoneda_A.Name = "txtMoneda_A"
        Me.txtMoneda_A.Size = New System.Drawing.Size(87, 24)
        Me.txtMoneda_A.TabIndex = 573
        Me.txtMoneda_A.Visible = False
        '
        'cboUsoCfdi
        '
        Me.cboUsoCfdi.BackColor = System.Drawing.Color.LightCyan
        Me.cboUsoCfdi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUsoCfdi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboUsoCfdi.FormattingEnabled = True
        Me.cboUsoCfdi.Location = New System.Drawing.Point(98, 44)
        Me.cboUsoCfdi.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUsoCfdi.MaxLength = 4
        Me.cboUsoCfdi.Name = "cboUsoCfdi"
        Me.cboUsoCfdi.Size = New System.Drawing.Size(396, 25)
        Me.cboUsoCfdi.TabIndex = 554
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Green
        Me.Label23.Location = New System.Drawing.Point(41, 110)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(104, 17)
        Me.Label23.TabIndex = 528
        Me.Label23.Text = "Limite Credito"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label37.Location = New System.Drawing.Point(7, 46)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(76, 17)
        Me.Label37.TabIndex = 553
        Me.Label37.Text = "♦Uso CFDI "
        '
        'TxtSaldoCliente
        '
        Me.TxtSaldoCliente.BackColor = System.Drawing.Color.Maroon
        Me.TxtSaldoCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoCliente.ForeColor = System.Drawing.Color.White
        Me.TxtSaldoCliente.Location = New System.Drawing.Point(179, 130)
        Me.TxtSaldoCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSaldoCliente.Name = "TxtSaldoCliente"
        Me.TxtSaldoCliente.ReadOnly = True
        Me.TxtSaldoCliente.Size = New System.Drawing.Size(172, 24)
        Me.TxtSaldoCliente.TabIndex = 486
        Me.TxtSaldoCliente.TabStop = False
        Me.TxtSaldoCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CboMoneda
        '
        Me.CboMoneda.BackColor = System.Drawing.Color.LightCyan
        Me.CboMoneda.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMoneda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboMoneda.FormattingEnabled = True
        Me.CboMoneda.Location = New System.Drawing.Point(98, 73)
        Me.CboMoneda.Margin = New System.Windows.Forms.Padding(4)
        Me.CboMoneda.MaxLength = 4
        Me.CboMoneda.Name = "CboMoneda"
        Me.CboMoneda.Size = New System.Drawing.Size(240, 25)
        Me.CboMoneda.TabIndex = 12
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Green
        Me.Label31.Location = New System.Drawing.Point(217, -2)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(70, 17)
        Me.Label31.TabIndex = 495
        Me.Label31.Text = "Tipo Vta "
        '
        'TxtLimiteCreditoCliente
        '
        Me.TxtLimiteCreditoCliente.BackColor = System.Drawing.Color.Khaki
        Me.TxtLimiteCreditoCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLimiteCreditoCliente.Location = New System.Drawing.Point(2, 130)
        Me.TxtLimiteCreditoCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtLimiteCreditoCliente.Name = "TxtLimiteCreditoCliente"
        Me.TxtLimiteCreditoCliente.ReadOnly = True
        Me.TxtLimiteCreditoCliente.Size = New System.Drawing.Size(172, 24)
        Me.TxtLimiteCreditoCliente.TabIndex = 527
        Me.TxtLimiteCreditoCliente.TabStop = False
        Me.TxtLimiteCreditoCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label29.Location = New System.Drawing.Point(8, 75)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(67, 17)
        Me.Label29.TabIndex = 536
        Me.Label29.Text = "♦Moneda "
        '
        'cboSucursal
        '
        Me.cboSucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSucursal.FormattingEnabled = True
        Me.cboSucursal.Location = New System.Drawing.Point(7, 14)
        Me.cboSucursal.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSucursal.MaxLength = 4
        Me.cboSucursal.Name = "cboSucursal"
        Me.cboSucursal.Size = New System.Drawing.Size(172, 25)
        Me.cboSucursal.TabIndex = 10
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Green
        Me.Label28.Location = New System.Drawing.Point(379, -2)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(44, 17)
        Me.Label28.TabIndex = 495
        Me.Label28.Text = "Plazo"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Green
        Me.Label30.Location = New System.Drawing.Point(347, 78)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(65, 17)
        Me.Label30.TabIndex = 537
        Me.Label30.Text = "Tipo C  :"
        '
        'CmbTipoVenta
        '
        Me.CmbTipoVenta.BackColor = System.Drawing.Color.White
        Me.CmbTipoVenta.Enabled = False
        Me.CmbTipoVenta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTipoVenta.FormattingEnabled = True
        Me.CmbTipoVenta.Items.AddRange(New Object() {"CONTADO", "CREDITO"})
        Me.CmbTipoVenta.Location = New System.Drawing.Point(199, 14)
        Me.CmbTipoVenta.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbTipoVenta.MaxLength = 4
        Me.CmbTipoVenta.Name = "CmbTipoVenta"
        Me.CmbTipoVenta.Size = New System.Drawing.Size(140, 25)
        Me.CmbTipoVenta.TabIndex = 11
        '
        'txtTipoCambio
        '
        Me.txtTipoCambio.BackColor = System.Drawing.Color.White
        Me.txtTipoCambio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoCambio.Location = New System.Drawing.Point(418, 75)
        Me.txtTipoCambio.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTipoCambio.Name = "txtTipoCambio"
        Me.txtTipoCambio.Size = New System.Drawing.Size(79, 24)
        Me.txtTipoCambio.TabIndex = 13
        Me.txtTipoCambio.TabStop = False
        Me.txtTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPlazo
        '
        Me.txtPlazo.BackColor = System.Drawing.Color.White
        Me.txtPlazo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlazo.Location = New System.Drawing.Point(365, 14)
        Me.txtPlazo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPlazo.Name = "txtPlazo"
        Me.txtPlazo.Size = New System.Drawing.Size(79, 24)
        Me.txtPlazo.TabIndex = 14
        Me.txtPlazo.TabStop = False
        Me.txtPlazo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSaldoDisponible
        '
        Me.txtSaldoDisponible.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.txtSaldoDisponible.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoDisponible.Location = New System.Drawing.Point(354, 132)
        Me.txtSaldoDisponible.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSaldoDisponible.Name = "txtSaldoDisponible"
        Me.txtSaldoDisponible.ReadOnly = True
        Me.txtSaldoDisponible.Size = New System.Drawing.Size(172, 24)
        Me.txtSaldoDisponible.TabIndex = 541
        Me.txtSaldoDisponible.TabStop = False
        Me.txtSaldoDisponible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Green
        Me.Label38.Location = New System.Drawing.Point(217, 112)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(93, 17)
        Me.Label38.TabIndex = 542
        Me.Label38.Text = "Saldo Actual"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Green
        Me.Label27.Location = New System.Drawing.Point(40, -2)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(74, 17)
        Me.Label27.TabIndex = 534
        Me.Label27.Text = "Sucursal  "
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Green
        Me.Label40.Location = New System.Drawing.Point(379, 110)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(120, 17)
        Me.Label40.TabIndex = 487
        Me.Label40.Text = "Saldo Disponible"
        '
        'Tab2
        '
        Me.Tab2.Controls.Add(Me.btnaplicar)
        Me.Tab2.Controls.Add(Me.txtMontoAplicado)
        Me.Tab2.Controls.Add(Me.txtSaldoAnt)
        Me.Tab2.Controls.Add(Me.lblMontoAplicado)
        Me.Tab2.Controls.Add(Me.lblSaldoDocto)
        Me.Tab2.Controls.Add(Me.listCfdiRelacionados)
        Me.Tab2.Controls.Add(Me.btnAdd)
        Me.Tab2.Controls.Add(Me.Label76)
        Me.Tab2.Controls.Add(Me.btnDel)
        Me.Tab2.Controls.Add(Me.cboTipoRelacionCFDI)
        Me.Tab2.Location = New System.Drawing.Point(4, 26)
        Me.Tab2.Margin = New System.Windows.Forms.Padding(4)
        Me.Tab2.Name = "Tab2"
        Me.Tab2.Padding = New System.Windows.Forms.Padding(4)
        Me.Tab2.Size = New System.Drawing.Size(680, 164)
        Me.Tab2.TabIndex = 1
        Me.Tab2.Text = "CFDI Relacionados"
        Me.Tab2.UseVisualStyleBackColor = True
        '
        'btnaplicar
        '
        Me.btnaplicar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnaplicar.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me.btnaplicar.ForeColor = System.Drawing.Color.SeaGreen
        Me.btnaplicar.Location = New System.Drawing.Point(533, 116)
        Me.btnaplicar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnaplicar.Name = "btnaplicar"
        Me.btnaplicar.Size = New System.Drawing.Size(136, 34)
        Me.btnaplicar.TabIndex = 567
        Me.btnaplicar.Text = "Aplicar"
        Me.btnaplicar.UseVisualStyleBackColor = True
        '
        'txtMontoAplicado
        '
        Me.txtMontoAplicado.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMontoAplicado.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMontoAplicado.Location = New System.Drawing.Point(533, 82)
        Me.txtMontoAplicado.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMontoAplicado.MaxLength = 60
        Me.txtMontoAplicado.Name = "txtMontoAplicado"
        Me.txtMontoAplicado.Size = New System.Drawing.Size(135, 24)
        Me.txtMontoAplicado.TabIndex = 566
        Me.txtMontoAplicado.Text = "0"
        '
        'txtSaldoAnt
        '
        Me.txtSaldoAnt.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSaldoAnt.Enabled = False
        Me.txtSaldoAnt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoAnt.Location = New System.Drawing.Point(533, 30)
        Me.txtSaldoAnt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSaldoAnt.MaxLength = 60
        Me.txtSaldoAnt.Name = "txtSaldoAnt"
        Me.txtSaldoAnt.Size = New System.Drawing.Size(135, 24)
        Me.txtSaldoAnt.TabIndex = 565
        Me.txtSaldoAnt.Text = "0"
        '
        'lblMontoAplicado
        '
        Me.lblMontoAplicado.AutoSize = True
        Me.lblMontoAplicado.BackColor = System.Drawing.Color.Transparent
        Me.lblMontoAplicado.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMontoAplicado.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMontoAplicado.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblMontoAplicado.Location = New System.Drawing.Point(530, 62)
        Me.lblMontoAplicado.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMontoAplicado.Name = "lblMontoAplicado"
        Me.lblMontoAplicado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMontoAplicado.Size = New System.Drawing.Size(108, 17)
        Me.lblMontoAplicado.TabIndex = 564
        Me.lblMontoAplicado.Text = "♦Monto Aplicado"
        '
        'lblSaldoDocto
        '
        Me.lblSaldoDocto.AutoSize = True
        Me.lblSaldoDocto.BackColor = System.Drawing.Color.Transparent
        Me.lblSaldoDocto.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSaldoDocto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaldoDocto.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblSaldoDocto.Location = New System.Drawing.Point(530, 11)
        Me.lblSaldoDocto.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSaldoDocto.Name = "lblSaldoDocto"
        Me.lblSaldoDocto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSaldoDocto.Size = New System.Drawing.Size(125, 17)
        Me.lblSaldoDocto.TabIndex = 563
        Me.lblSaldoDocto.Text = "♦Saldo Documento"
        '
        'listCfdiRelacionados
        '
        Me.listCfdiRelacionados.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.listCfdiRelacionados.ForeColor = System.Drawing.Color.RoyalBlue
        Me.listCfdiRelacionados.FormattingEnabled = True
        Me.listCfdiRelacionados.ItemHeight = 17
        Me.listCfdiRelacionados.Location = New System.Drawing.Point(8, 42)
        Me.listCfdiRelacionados.Margin = New System.Windows.Forms.Padding(4)
        Me.listCfdiRelacionados.Name = "listCfdiRelacionados"
        Me.listCfdiRelacionados.Size = New System.Drawing.Size(383, 104)
        Me.listCfdiRelacionados.TabIndex = 562
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me.btnAdd.ForeColor = System.Drawing.Color.Blue
        Me.btnAdd.Location = New System.Drawing.Point(400, 50)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(99, 34)
        Me.btnAdd.TabIndex = 557
        Me.btnAdd.Text = "+ Agregar"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label76.Location = New System.Drawing.Point(8, 20)
        Me.Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label76.Size = New System.Drawing.Size(129, 17)
        Me.Label76.TabIndex = 561
        Me.Label76.Text = "♦Tipo Relacion CFDI"
        '
        'btnDel
        '
        Me.btnDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDel.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me.btnDel.ForeColor = System.Drawing.Color.Red
        Me.btnDel.Location = New System.Drawing.Point(400, 102)
        Me.btnDel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(99, 30)
        Me.btnDel.TabIndex = 558
        Me.btnDel.Text = "- Eliminar"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'cboTipoRelacionCFDI
        '
        Me.cboTipoRelacionCFDI.BackColor = System.Drawing.Color.LightCyan
        Me.cboTipoRelacionCFDI.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoRelacionCFDI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboTipoRelacionCFDI.FormattingEnabled = True
        Me.cboTipoRelacionCFDI.Location = New System.Drawing.Point(153, 14)
        Me.cboTipoRelacionCFDI.Margin = New System.Windows.Forms.Padding(4)
        Me.cboTipoRelacionCFDI.Name = "cboTipoRelacionCFDI"
        Me.cboTipoRelacionCFDI.Size = New System.Drawing.Size(344, 25)
        Me.cboTipoRelacionCFDI.TabIndex = 560
        '
        'DpFecha
        '
        Me.DpFecha.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFecha.Location = New System.Drawing.Point(1317, 54)
        Me.DpFecha.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFecha.Name = "DpFecha"
        Me.DpFecha.Size = New System.Drawing.Size(159, 24)
        Me.DpFecha.TabIndex = 15
        '
        'txtObservaciones
        '
        Me.txtObservaciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtObservaciones.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservaciones.Location = New System.Drawing.Point(121, 178)
        Me.txtObservaciones.Margin = New System.Windows.Forms.Padding(4)
        Me.txtObservaciones.MaxLength = 300
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(415, 24)
        Me.txtObservaciones.TabIndex = 552
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Green
        Me.Label61.Location = New System.Drawing.Point(3, 183)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label61.Size = New System.Drawing.Size(108, 17)
        Me.Label61.TabIndex = 551
        Me.Label61.Text = "Observaciones"
        '
        'BtnDomicilioF
        '
        Me.BtnDomicilioF.BackColor = System.Drawing.Color.LightGray
        Me.BtnDomicilioF.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnDomicilioF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnDomicilioF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDomicilioF.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDomicilioF.ForeColor = System.Drawing.Color.Black
        Me.BtnDomicilioF.Location = New System.Drawing.Point(413, 14)
        Me.BtnDomicilioF.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDomicilioF.Name = "BtnDomicilioF"
        Me.BtnDomicilioF.Size = New System.Drawing.Size(124, 25)
        Me.BtnDomicilioF.TabIndex = 549
        Me.BtnDomicilioF.Text = "Domicilio..."
        Me.BtnDomicilioF.UseVisualStyleBackColor = False
        '
        'TxtConcepto
        '
        Me.TxtConcepto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtConcepto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtConcepto.Location = New System.Drawing.Point(107, 71)
        Me.TxtConcepto.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtConcepto.MaxLength = 100
        Me.TxtConcepto.Name = "TxtConcepto"
        Me.TxtConcepto.Size = New System.Drawing.Size(432, 24)
        Me.TxtConcepto.TabIndex = 4
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Green
        Me.Label39.Location = New System.Drawing.Point(4, 155)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(76, 17)
        Me.Label39.TabIndex = 546
        Me.Label39.Text = "Vendedor"
        '
        'CboVendedor
        '
        Me.CboVendedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboVendedor.FormattingEnabled = True
        Me.CboVendedor.Location = New System.Drawing.Point(107, 150)
        Me.CboVendedor.Margin = New System.Windows.Forms.Padding(4)
        Me.CboVendedor.MaxLength = 4
        Me.CboVendedor.Name = "CboVendedor"
        Me.CboVendedor.Size = New System.Drawing.Size(432, 25)
        Me.CboVendedor.TabIndex = 9
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label33.Location = New System.Drawing.Point(3, 103)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(93, 17)
        Me.Label33.TabIndex = 471
        Me.Label33.Text = "♦Forma  Pago"
        '
        'txtOC
        '
        Me.txtOC.BackColor = System.Drawing.Color.White
        Me.txtOC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOC.Location = New System.Drawing.Point(123, 206)
        Me.txtOC.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOC.MaxLength = 25
        Me.txtOC.Name = "txtOC"
        Me.txtOC.Size = New System.Drawing.Size(156, 24)
        Me.txtOC.TabIndex = 548
        Me.txtOC.TabStop = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Green
        Me.Label36.Location = New System.Drawing.Point(4, 76)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(75, 17)
        Me.Label36.TabIndex = 539
        Me.Label36.Text = "Concepto"
        '
        'btnCtaBancaria
        '
        Me.btnCtaBancaria.BackColor = System.Drawing.Color.White
        Me.btnCtaBancaria.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnCtaBancaria.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCtaBancaria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCtaBancaria.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCtaBancaria.ForeColor = System.Drawing.Color.Black
        Me.btnCtaBancaria.Image = CType(resources.GetObject("btnCtaBancaria.Image"), System.Drawing.Image)
        Me.btnCtaBancaria.Location = New System.Drawing.Point(504, 122)
        Me.btnCtaBancaria.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCtaBancaria.Name = "btnCtaBancaria"
        Me.btnCtaBancaria.Size = New System.Drawing.Size(34, 28)
        Me.btnCtaBancaria.TabIndex = 8
        Me.btnCtaBancaria.Text = " Articulo (Enter)"
        Me.btnCtaBancaria.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCtaBancaria.UseVisualStyleBackColor = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Green
        Me.Label41.Location = New System.Drawing.Point(3, 210)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(114, 17)
        Me.Label41.TabIndex = 547
        Me.Label41.Text = "Orden Compra "
        '
        'txtCtaBancaria
        '
        Me.txtCtaBancaria.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCtaBancaria.Enabled = False
        Me.txtCtaBancaria.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCtaBancaria.Location = New System.Drawing.Point(388, 123)
        Me.txtCtaBancaria.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCtaBancaria.Name = "txtCtaBancaria"
        Me.txtCtaBancaria.ReadOnly = True
        Me.txtCtaBancaria.Size = New System.Drawing.Size(112, 24)
        Me.txtCtaBancaria.TabIndex = 7
        Me.txtCtaBancaria.TabStop = False
        Me.txtCtaBancaria.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Green
        Me.Label32.Location = New System.Drawing.Point(388, 101)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(130, 17)
        Me.Label32.TabIndex = 497
        Me.Label32.Text = "Cuenta Bancaria :"
        '
        'CboFormaPago
        '
        Me.CboFormaPago.BackColor = System.Drawing.Color.LightCyan
        Me.CboFormaPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboFormaPago.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboFormaPago.FormattingEnabled = True
        Me.CboFormaPago.Location = New System.Drawing.Point(107, 98)
        Me.CboFormaPago.Margin = New System.Windows.Forms.Padding(4)
        Me.CboFormaPago.Name = "CboFormaPago"
        Me.CboFormaPago.Size = New System.Drawing.Size(279, 25)
        Me.CboFormaPago.TabIndex = 6
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label26.Location = New System.Drawing.Point(4, 126)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(96, 17)
        Me.Label26.TabIndex = 493
        Me.Label26.Text = "♦Metodo Pago"
        '
        'txtSerie
        '
        Me.txtSerie.BackColor = System.Drawing.Color.Azure
        Me.txtSerie.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSerie.Enabled = False
        Me.txtSerie.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.txtSerie.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSerie.Location = New System.Drawing.Point(1301, 31)
        Me.txtSerie.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.ReadOnly = True
        Me.txtSerie.Size = New System.Drawing.Size(59, 21)
        Me.txtSerie.TabIndex = 533
        Me.txtSerie.TabStop = False
        Me.txtSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEstatusCliente
        '
        Me.txtEstatusCliente.BackColor = System.Drawing.Color.White
        Me.txtEstatusCliente.Enabled = False
        Me.txtEstatusCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstatusCliente.Location = New System.Drawing.Point(407, 14)
        Me.txtEstatusCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEstatusCliente.Name = "txtEstatusCliente"
        Me.txtEstatusCliente.ReadOnly = True
        Me.txtEstatusCliente.Size = New System.Drawing.Size(132, 24)
        Me.txtEstatusCliente.TabIndex = 2
        Me.txtEstatusCliente.TabStop = False
        Me.txtEstatusCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtEstatusCliente.Visible = False
        '
        'txtFolio
        '
        Me.txtFolio.BackColor = System.Drawing.Color.Azure
        Me.txtFolio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFolio.Enabled = False
        Me.txtFolio.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.txtFolio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFolio.Location = New System.Drawing.Point(1367, 30)
        Me.txtFolio.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFolio.Name = "txtFolio"
        Me.txtFolio.ReadOnly = True
        Me.txtFolio.Size = New System.Drawing.Size(108, 21)
        Me.txtFolio.TabIndex = 531
        Me.txtFolio.TabStop = False
        Me.txtFolio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMovimiento
        '
        Me.txtMovimiento.BackColor = System.Drawing.Color.White
        Me.txtMovimiento.Enabled = False
        Me.txtMovimiento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMovimiento.Location = New System.Drawing.Point(1320, 10)
        Me.txtMovimiento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMovimiento.Name = "txtMovimiento"
        Me.txtMovimiento.ReadOnly = True
        Me.txtMovimiento.Size = New System.Drawing.Size(156, 24)
        Me.txtMovimiento.TabIndex = 529
        Me.txtMovimiento.TabStop = False
        Me.txtMovimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMovimiento.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Green
        Me.Label25.Location = New System.Drawing.Point(1234, 78)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(50, 17)
        Me.Label25.TabIndex = 499
        Me.Label25.Text = "Vence"
        '
        'txtFechaVence
        '
        Me.txtFechaVence.BackColor = System.Drawing.Color.White
        Me.txtFechaVence.Enabled = False
        Me.txtFechaVence.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFechaVence.Location = New System.Drawing.Point(1317, 78)
        Me.txtFechaVence.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFechaVence.Name = "txtFechaVence"
        Me.txtFechaVence.ReadOnly = True
        Me.txtFechaVence.Size = New System.Drawing.Size(164, 24)
        Me.txtFechaVence.TabIndex = 498
        Me.txtFechaVence.TabStop = False
        Me.txtFechaVence.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label21.Location = New System.Drawing.Point(220, 20)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(49, 17)
        Me.Label21.TabIndex = 480
        Me.Label21.Text = "♦RFC :"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Green
        Me.Label34.Location = New System.Drawing.Point(1232, 210)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(56, 17)
        Me.Label34.TabIndex = 105
        Me.Label34.Text = "$ Total"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Green
        Me.Label20.Location = New System.Drawing.Point(4, 50)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(68, 17)
        Me.Label20.TabIndex = 479
        Me.Label20.Text = "Nombre "
        '
        'txtTotImporte
        '
        Me.txtTotImporte.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotImporte.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotImporte.Location = New System.Drawing.Point(1320, 210)
        Me.txtTotImporte.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotImporte.Name = "txtTotImporte"
        Me.txtTotImporte.ReadOnly = True
        Me.txtTotImporte.Size = New System.Drawing.Size(161, 24)
        Me.txtTotImporte.TabIndex = 32
        Me.txtTotImporte.TabStop = False
        Me.txtTotImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Green
        Me.Label43.Location = New System.Drawing.Point(1232, 187)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(53, 17)
        Me.Label43.TabIndex = 103
        Me.Label43.Text = "$ Desc"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Green
        Me.Label19.Location = New System.Drawing.Point(5, 18)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(59, 17)
        Me.Label19.TabIndex = 478
        Me.Label19.Text = "Cliente "
        '
        'txtTotDescuentos
        '
        Me.txtTotDescuentos.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotDescuentos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDescuentos.Location = New System.Drawing.Point(1320, 183)
        Me.txtTotDescuentos.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotDescuentos.Name = "txtTotDescuentos"
        Me.txtTotDescuentos.ReadOnly = True
        Me.txtTotDescuentos.Size = New System.Drawing.Size(162, 24)
        Me.txtTotDescuentos.TabIndex = 31
        Me.txtTotDescuentos.TabStop = False
        Me.txtTotDescuentos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtRfcCliente
        '
        Me.TxtRfcCliente.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.TxtRfcCliente.Enabled = False
        Me.TxtRfcCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRfcCliente.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtRfcCliente.Location = New System.Drawing.Point(281, 14)
        Me.TxtRfcCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtRfcCliente.Name = "TxtRfcCliente"
        Me.TxtRfcCliente.ReadOnly = True
        Me.TxtRfcCliente.Size = New System.Drawing.Size(132, 24)
        Me.TxtRfcCliente.TabIndex = 109
        Me.TxtRfcCliente.TabStop = False
        Me.TxtRfcCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Green
        Me.Label44.Location = New System.Drawing.Point(1232, 158)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(44, 17)
        Me.Label44.TabIndex = 101
        Me.Label44.Text = "$ Iva"
        '
        'TxtNombreCliente
        '
        Me.TxtNombreCliente.BackColor = System.Drawing.Color.White
        Me.TxtNombreCliente.Enabled = False
        Me.TxtNombreCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreCliente.Location = New System.Drawing.Point(107, 44)
        Me.TxtNombreCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtNombreCliente.Name = "TxtNombreCliente"
        Me.TxtNombreCliente.ReadOnly = True
        Me.TxtNombreCliente.Size = New System.Drawing.Size(432, 24)
        Me.TxtNombreCliente.TabIndex = 3
        Me.TxtNombreCliente.TabStop = False
        '
        'TxtTotImpIva
        '
        Me.TxtTotImpIva.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtTotImpIva.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotImpIva.Location = New System.Drawing.Point(1320, 156)
        Me.TxtTotImpIva.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtTotImpIva.Name = "TxtTotImpIva"
        Me.TxtTotImpIva.ReadOnly = True
        Me.TxtTotImpIva.Size = New System.Drawing.Size(162, 24)
        Me.TxtTotImpIva.TabIndex = 30
        Me.TxtTotImpIva.TabStop = False
        Me.TxtTotImpIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnBuscarCliente
        '
        Me.BtnBuscarCliente.BackColor = System.Drawing.Color.White
        Me.BtnBuscarCliente.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnBuscarCliente.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnBuscarCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBuscarCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBuscarCliente.ForeColor = System.Drawing.Color.Black
        Me.BtnBuscarCliente.Image = CType(resources.GetObject("BtnBuscarCliente.Image"), System.Drawing.Image)
        Me.BtnBuscarCliente.Location = New System.Drawing.Point(184, 12)
        Me.BtnBuscarCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBuscarCliente.Name = "BtnBuscarCliente"
        Me.BtnBuscarCliente.Size = New System.Drawing.Size(34, 28)
        Me.BtnBuscarCliente.TabIndex = 1
        Me.BtnBuscarCliente.Text = " Articulo (Enter)"
        Me.BtnBuscarCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBuscarCliente.UseVisualStyleBackColor = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Green
        Me.Label45.Location = New System.Drawing.Point(1232, 137)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(80, 17)
        Me.Label45.TabIndex = 99
        Me.Label45.Text = "$ Subtotal"
        '
        'TxtCliente
        '
        Me.TxtCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCliente.Location = New System.Drawing.Point(107, 14)
        Me.TxtCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtCliente.MaxLength = 6
        Me.TxtCliente.Name = "TxtCliente"
        Me.TxtCliente.Size = New System.Drawing.Size(72, 24)
        Me.TxtCliente.TabIndex = 0
        Me.TxtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtTotSubTotal
        '
        Me.TxtTotSubTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtTotSubTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotSubTotal.Location = New System.Drawing.Point(1320, 130)
        Me.TxtTotSubTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtTotSubTotal.Name = "TxtTotSubTotal"
        Me.TxtTotSubTotal.ReadOnly = True
        Me.TxtTotSubTotal.Size = New System.Drawing.Size(162, 24)
        Me.TxtTotSubTotal.TabIndex = 29
        Me.TxtTotSubTotal.TabStop = False
        Me.TxtTotSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Green
        Me.Label46.Location = New System.Drawing.Point(1234, 106)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(69, 17)
        Me.Label46.TabIndex = 97
        Me.Label46.Text = "Art /Ren"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Green
        Me.Label9.Location = New System.Drawing.Point(1234, 53)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(52, 17)
        Me.Label9.TabIndex = 103
        Me.Label9.Text = "Fecha "
        '
        'TxtTotRenglones
        '
        Me.TxtTotRenglones.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtTotRenglones.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotRenglones.Location = New System.Drawing.Point(1320, 103)
        Me.TxtTotRenglones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtTotRenglones.Name = "TxtTotRenglones"
        Me.TxtTotRenglones.ReadOnly = True
        Me.TxtTotRenglones.Size = New System.Drawing.Size(56, 24)
        Me.TxtTotRenglones.TabIndex = 27
        Me.TxtTotRenglones.TabStop = False
        Me.TxtTotRenglones.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtTotArticulos
        '
        Me.TxtTotArticulos.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtTotArticulos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotArticulos.Location = New System.Drawing.Point(1385, 103)
        Me.TxtTotArticulos.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtTotArticulos.Name = "TxtTotArticulos"
        Me.TxtTotArticulos.ReadOnly = True
        Me.TxtTotArticulos.Size = New System.Drawing.Size(75, 24)
        Me.TxtTotArticulos.TabIndex = 28
        Me.TxtTotArticulos.TabStop = False
        Me.TxtTotArticulos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tabDetalle
        '
        Me.tabDetalle.Controls.Add(Me.tabRefacciones)
        Me.tabDetalle.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tabDetalle.Location = New System.Drawing.Point(4, 410)
        Me.tabDetalle.Margin = New System.Windows.Forms.Padding(4)
        Me.tabDetalle.Name = "tabDetalle"
        Me.tabDetalle.SelectedIndex = 0
        Me.tabDetalle.Size = New System.Drawing.Size(1693, 217)
        Me.tabDetalle.TabIndex = 553
        '
        'tabRefacciones
        '
        Me.tabRefacciones.BackColor = System.Drawing.Color.LightCyan
        Me.tabRefacciones.Controls.Add(Me.txt_EnTransito)
        Me.tabRefacciones.Controls.Add(Me.Transito)
        Me.tabRefacciones.Controls.Add(Me.Label65)
        Me.tabRefacciones.Controls.Add(Me.txtTicketDscto)
        Me.tabRefacciones.Controls.Add(Me.Label78)
        Me.tabRefacciones.Controls.Add(Me.Label70)
        Me.tabRefacciones.Controls.Add(Me.CboTasaImpArtR)
        Me.tabRefacciones.Controls.Add(Me.Label67)
        Me.tabRefacciones.Controls.Add(Me.CboImpuestoArtR)
        Me.tabRefacciones.Controls.Add(Me.Label68)
        Me.tabRefacciones.Controls.Add(Me.CboTipoFactorArtR)
        Me.tabRefacciones.Controls.Add(Me.Label69)
        Me.tabRefacciones.Controls.Add(Me.Label66)
        Me.tabRefacciones.Controls.Add(Me.txtRetencion)
        Me.tabRefacciones.Controls.Add(Me.CboTasaImpArt)
        Me.tabRefacciones.Controls.Add(Me.Label74)
        Me.tabRefacciones.Controls.Add(Me.txtMarca)
        Me.tabRefacciones.Controls.Add(Me.CboUnidadVta)
    End Sub

End Class
