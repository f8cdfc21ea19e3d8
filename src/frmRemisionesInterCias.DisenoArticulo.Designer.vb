Partial Class frmRemisionesInterCias
    Inherits System.Windows.Forms.Form

    ' The rest of InitializeComponent: the article panel (tabRefacciones), the form's own
    ' properties and the end of the layout that InitializeComponent suspended.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.tabRefacciones.Controls.Add(Me.BtnBuscarArticulo)
        Me.tabRefacciones.Controls.Add(Me.CboImpuestoArt)
        Me.tabRefacciones.Controls.Add(Me.CboTipoFactorArt)
        Me.tabRefacciones.Controls.Add(Me.CboTipoFletePedido)
        Me.tabRefacciones.Controls.Add(Me.Label10)
        Me.tabRefacciones.Controls.Add(Me.Label11)
        Me.tabRefacciones.Controls.Add(Me.Label12)
        Me.tabRefacciones.Controls.Add(Me.Label13)
        Me.tabRefacciones.Controls.Add(Me.Label15)
        Me.tabRefacciones.Controls.Add(Me.Label16)
        Me.tabRefacciones.Controls.Add(Me.Label17)
        Me.tabRefacciones.Controls.Add(Me.Label18)
        Me.tabRefacciones.Controls.Add(Me.Label22)
        Me.tabRefacciones.Controls.Add(Me.Label3)
        Me.tabRefacciones.Controls.Add(Me.Label35)
        Me.tabRefacciones.Controls.Add(Me.Label42)
        Me.tabRefacciones.Controls.Add(Me.Label49)
        Me.tabRefacciones.Controls.Add(Me.Label50)
        Me.tabRefacciones.Controls.Add(Me.Label51)
        Me.tabRefacciones.Controls.Add(Me.Label52)
        Me.tabRefacciones.Controls.Add(Me.Label7)
        Me.tabRefacciones.Controls.Add(Me.Label71)
        Me.tabRefacciones.Controls.Add(Me.Label72)
        Me.tabRefacciones.Controls.Add(Me.Label73)
        Me.tabRefacciones.Controls.Add(Me.TxtCodigoArticulo)
        Me.tabRefacciones.Controls.Add(Me.TxtCosto)
        Me.tabRefacciones.Controls.Add(Me.TxtDescuento)
        Me.tabRefacciones.Controls.Add(Me.TxtExistencia)
        Me.tabRefacciones.Controls.Add(Me.TxtImpIva)
        Me.tabRefacciones.Controls.Add(Me.TxtImporte)
        Me.tabRefacciones.Controls.Add(Me.TxtNombreArticulo)
        Me.tabRefacciones.Controls.Add(Me.TxtPrecio)
        Me.tabRefacciones.Controls.Add(Me.TxtSubTotal)
        Me.tabRefacciones.Controls.Add(Me.cboEmpleado)
        Me.tabRefacciones.Controls.Add(Me.chkSobrePedido)
        Me.tabRefacciones.Controls.Add(Me.cmdAgregaaArt)
        Me.tabRefacciones.Controls.Add(Me.cmdQuitarArt)
        Me.tabRefacciones.Controls.Add(Me.lblEmpleado)
        Me.tabRefacciones.Controls.Add(Me.txtCantidad)
        Me.tabRefacciones.Controls.Add(Me.txtCostoMax)
        Me.tabRefacciones.Controls.Add(Me.txtCostoMin)
        Me.tabRefacciones.Controls.Add(Me.txtCveProdServ)
        Me.tabRefacciones.Controls.Add(Me.txtDepto)
        Me.tabRefacciones.Controls.Add(Me.txtDisponible)
        Me.tabRefacciones.Controls.Add(Me.txtDivision)
        Me.tabRefacciones.Controls.Add(Me.txtFamilia)
        Me.tabRefacciones.Controls.Add(Me.txtId_EmpresaExistencia)
        Me.tabRefacciones.Controls.Add(Me.txtInventariable)
        Me.tabRefacciones.Controls.Add(Me.txtPedida)
        Me.tabRefacciones.Controls.Add(Me.txtPorcDescuento)
        Me.tabRefacciones.Controls.Add(Me.txtPrecioEspecial)
        Me.tabRefacciones.Controls.Add(Me.txtPrecioLista)
        Me.tabRefacciones.Controls.Add(Me.txt_PorcSobrePedido)
        Me.tabRefacciones.Location = New System.Drawing.Point(4, 26)
        Me.tabRefacciones.Name = "tabRefacciones"
        Me.tabRefacciones.Size = New System.Drawing.Size(1685, 187)
        Me.tabRefacciones.TabIndex = 0
        Me.tabRefacciones.Text = "Refacciones"
        '
        'BtnBuscarArticulo
        '
        Me.BtnBuscarArticulo.Location = New System.Drawing.Point(180, 18)
        Me.BtnBuscarArticulo.Name = "BtnBuscarArticulo"
        Me.BtnBuscarArticulo.Size = New System.Drawing.Size(36, 26)
        Me.BtnBuscarArticulo.TabIndex = 0
        Me.BtnBuscarArticulo.Text = "..."
        '
        'CboImpuestoArt
        '
        Me.CboImpuestoArt.Location = New System.Drawing.Point(738, 92)
        Me.CboImpuestoArt.Name = "CboImpuestoArt"
        Me.CboImpuestoArt.Size = New System.Drawing.Size(102, 25)
        Me.CboImpuestoArt.TabIndex = 1
        '
        'CboImpuestoArtR
        '
        Me.CboImpuestoArtR.Location = New System.Drawing.Point(937, 92)
        Me.CboImpuestoArtR.Name = "CboImpuestoArtR"
        Me.CboImpuestoArtR.Size = New System.Drawing.Size(102, 25)
        Me.CboImpuestoArtR.TabIndex = 2
        '
        'CboTasaImpArt
        '
        Me.CboTasaImpArt.Location = New System.Drawing.Point(738, 148)
        Me.CboTasaImpArt.Name = "CboTasaImpArt"
        Me.CboTasaImpArt.Size = New System.Drawing.Size(86, 25)
        Me.CboTasaImpArt.TabIndex = 3
        '
        'CboTasaImpArtR
        '
        Me.CboTasaImpArtR.Location = New System.Drawing.Point(937, 148)
        Me.CboTasaImpArtR.Name = "CboTasaImpArtR"
        Me.CboTasaImpArtR.Size = New System.Drawing.Size(86, 25)
        Me.CboTasaImpArtR.TabIndex = 4
        '
        'CboTipoFactorArt
        '
        Me.CboTipoFactorArt.Location = New System.Drawing.Point(738, 120)
        Me.CboTipoFactorArt.Name = "CboTipoFactorArt"
        Me.CboTipoFactorArt.Size = New System.Drawing.Size(102, 25)
        Me.CboTipoFactorArt.TabIndex = 5
        '
        'CboTipoFactorArtR
        '
        Me.CboTipoFactorArtR.Location = New System.Drawing.Point(937, 120)
        Me.CboTipoFactorArtR.Name = "CboTipoFactorArtR"
        Me.CboTipoFactorArtR.Size = New System.Drawing.Size(102, 25)
        Me.CboTipoFactorArtR.TabIndex = 6
        '
        'CboTipoFletePedido
        '
        Me.CboTipoFletePedido.Location = New System.Drawing.Point(1050, 18)
        Me.CboTipoFletePedido.Name = "CboTipoFletePedido"
        Me.CboTipoFletePedido.Size = New System.Drawing.Size(138, 25)
        Me.CboTipoFletePedido.TabIndex = 7
        '
        'CboUnidadVta
        '
        Me.CboUnidadVta.Location = New System.Drawing.Point(508, 48)
        Me.CboUnidadVta.Name = "CboUnidadVta"
        Me.CboUnidadVta.Size = New System.Drawing.Size(102, 25)
        Me.CboUnidadVta.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(1161, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Importe $"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(1125, 144)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Sub Total Art $"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(1160, 91)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Imp IVA $"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(1144, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Descuento $"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(648, 124)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "Tipo Factor"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(680, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Precio"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(11, 2)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Articulo"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(451, 114)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "Pedidos"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(443, 88)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "Cantidad"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(436, 164)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Existencia"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(436, 141)
        Me.Label35.Name = "Label35"
        Me.Label35.TabIndex = 19
        Me.Label35.Text = "Disponible"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(439, 50)
        Me.Label42.Name = "Label42"
        Me.Label42.TabIndex = 20
        Me.Label42.Text = "Unid/Vta"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Location = New System.Drawing.Point(240, 114)
        Me.Label49.Name = "Label49"
        Me.Label49.TabIndex = 21
        Me.Label49.Text = "Familia"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Location = New System.Drawing.Point(136, 114)
        Me.Label50.Name = "Label50"
        Me.Label50.TabIndex = 22
        Me.Label50.Text = "Depto"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Location = New System.Drawing.Point(35, 114)
        Me.Label51.Name = "Label51"
        Me.Label51.TabIndex = 23
        Me.Label51.Text = "Division"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(856, 48)
        Me.Label52.Name = "Label52"
        Me.Label52.TabIndex = 24
        Me.Label52.Text = "% Extra S/Precio"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Location = New System.Drawing.Point(512, 2)
        Me.Label65.Name = "Label65"
        Me.Label65.TabIndex = 25
        Me.Label65.Text = "Ticket Dscto"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Location = New System.Drawing.Point(1164, 118)
        Me.Label66.Name = "Label66"
        Me.Label66.TabIndex = 26
        Me.Label66.Text = "Imp Ret $"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Location = New System.Drawing.Point(889, 152)
        Me.Label67.Name = "Label67"
        Me.Label67.TabIndex = 27
        Me.Label67.Text = "Tasa"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Location = New System.Drawing.Point(860, 96)
        Me.Label68.Name = "Label68"
        Me.Label68.TabIndex = 28
        Me.Label68.Text = "Impuesto"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Location = New System.Drawing.Point(850, 124)
        Me.Label69.Name = "Label69"
        Me.Label69.TabIndex = 29
        Me.Label69.Text = "Tipo Factor"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(680, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "% Dscto"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Location = New System.Drawing.Point(709, 70)
        Me.Label70.Name = "Label70"
        Me.Label70.TabIndex = 31
        Me.Label70.Text = "Impuesto Trasladado"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Location = New System.Drawing.Point(661, 96)
        Me.Label71.Name = "Label71"
        Me.Label71.TabIndex = 32
        Me.Label71.Text = "Impuesto"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Location = New System.Drawing.Point(690, 152)
        Me.Label72.Name = "Label72"
        Me.Label72.TabIndex = 33
        Me.Label72.Text = "Tasa"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Location = New System.Drawing.Point(221, 20)
        Me.Label73.Name = "Label73"
        Me.Label73.TabIndex = 34
        Me.Label73.Text = "CveProdServ"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Location = New System.Drawing.Point(347, 114)
        Me.Label74.Name = "Label74"
        Me.Label74.TabIndex = 35
        Me.Label74.Text = "Marca"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Location = New System.Drawing.Point(916, 72)
        Me.Label78.Name = "Label78"
        Me.Label78.TabIndex = 36
        Me.Label78.Text = "Impuesto Retenido"
        '
        'Transito
        '
        Me.Transito.AutoSize = True
        Me.Transito.BackColor = System.Drawing.Color.Transparent
        Me.Transito.Location = New System.Drawing.Point(580, 139)
        Me.Transito.Name = "Transito"
        Me.Transito.TabIndex = 37
        Me.Transito.Text = "Transito"
        '
        'TxtCodigoArticulo
        '
        Me.TxtCodigoArticulo.Location = New System.Drawing.Point(13, 18)
        Me.TxtCodigoArticulo.Name = "TxtCodigoArticulo"
        Me.TxtCodigoArticulo.Size = New System.Drawing.Size(169, 24)
        Me.TxtCodigoArticulo.TabIndex = 38
        Me.TxtCodigoArticulo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TxtCodigoArticulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'TxtCosto
        '
        Me.TxtCosto.Location = New System.Drawing.Point(0, 0)
        Me.TxtCosto.Name = "TxtCosto"
        Me.TxtCosto.Size = New System.Drawing.Size(84, 24)
        Me.TxtCosto.TabIndex = 39
        Me.TxtCosto.ReadOnly = True
        Me.TxtCosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCosto.Visible = False
        '
        'TxtDescuento
        '
        Me.TxtDescuento.Location = New System.Drawing.Point(1245, 64)
        Me.TxtDescuento.Name = "TxtDescuento"
        Me.TxtDescuento.Size = New System.Drawing.Size(132, 24)
        Me.TxtDescuento.TabIndex = 40
        Me.TxtDescuento.ReadOnly = True
        Me.TxtDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtDescuento.BackColor = System.Drawing.Color.Moccasin
        '
        'TxtExistencia
        '
        Me.TxtExistencia.Location = New System.Drawing.Point(508, 159)
        Me.TxtExistencia.Name = "TxtExistencia"
        Me.TxtExistencia.Size = New System.Drawing.Size(63, 24)
        Me.TxtExistencia.TabIndex = 41
        Me.TxtExistencia.ReadOnly = True
        Me.TxtExistencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtExistencia.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'TxtImpIva
        '
        Me.TxtImpIva.Location = New System.Drawing.Point(1245, 91)
        Me.TxtImpIva.Name = "TxtImpIva"
        Me.TxtImpIva.Size = New System.Drawing.Size(132, 24)
        Me.TxtImpIva.TabIndex = 42
        Me.TxtImpIva.ReadOnly = True
        Me.TxtImpIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtImpIva.BackColor = System.Drawing.Color.Moccasin
        '
        'TxtImporte
        '
        Me.TxtImporte.Location = New System.Drawing.Point(1245, 38)
        Me.TxtImporte.Name = "TxtImporte"
        Me.TxtImporte.Size = New System.Drawing.Size(132, 24)
        Me.TxtImporte.TabIndex = 43
        Me.TxtImporte.ReadOnly = True
        Me.TxtImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtImporte.BackColor = System.Drawing.Color.Moccasin
        '
        'TxtNombreArticulo
        '
        Me.TxtNombreArticulo.Location = New System.Drawing.Point(9, 43)
        Me.TxtNombreArticulo.Name = "TxtNombreArticulo"
        Me.TxtNombreArticulo.Size = New System.Drawing.Size(417, 63)
        Me.TxtNombreArticulo.TabIndex = 44
        Me.TxtNombreArticulo.Multiline = True
        Me.TxtNombreArticulo.ReadOnly = True
        Me.TxtNombreArticulo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TxtNombreArticulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'TxtPrecio
        '
        Me.TxtPrecio.Location = New System.Drawing.Point(738, 20)
        Me.TxtPrecio.Name = "TxtPrecio"
        Me.TxtPrecio.Size = New System.Drawing.Size(103, 24)
        Me.TxtPrecio.TabIndex = 45
        Me.TxtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtPrecio.BackColor = System.Drawing.Color.Khaki
        '
        'TxtSubTotal
        '
        Me.TxtSubTotal.Location = New System.Drawing.Point(1245, 144)
        Me.TxtSubTotal.Name = "TxtSubTotal"
        Me.TxtSubTotal.Size = New System.Drawing.Size(132, 24)
        Me.TxtSubTotal.TabIndex = 46
        Me.TxtSubTotal.ReadOnly = True
        Me.TxtSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtSubTotal.BackColor = System.Drawing.Color.Moccasin
        '
        'cboEmpleado
        '
        Me.cboEmpleado.Location = New System.Drawing.Point(1040, 174)
        Me.cboEmpleado.Name = "cboEmpleado"
        Me.cboEmpleado.Size = New System.Drawing.Size(138, 25)
        Me.cboEmpleado.TabIndex = 47
        '
        'chkSobrePedido
        '
        Me.chkSobrePedido.Location = New System.Drawing.Point(933, 20)
        Me.chkSobrePedido.Name = "chkSobrePedido"
        Me.chkSobrePedido.Size = New System.Drawing.Size(111, 21)
        Me.chkSobrePedido.TabIndex = 48
        Me.chkSobrePedido.Text = "Sobre Pedido"
        '
        'cmdAgregaaArt
        '
        Me.cmdAgregaaArt.Location = New System.Drawing.Point(1186, 4)
        Me.cmdAgregaaArt.Name = "cmdAgregaaArt"
        Me.cmdAgregaaArt.Size = New System.Drawing.Size(94, 30)
        Me.cmdAgregaaArt.TabIndex = 49
        Me.cmdAgregaaArt.Text = "Agregar"
        Me.cmdAgregaaArt.BackColor = System.Drawing.Color.LightGreen
        '
        'cmdQuitarArt
        '
        Me.cmdQuitarArt.Location = New System.Drawing.Point(1284, 4)
        Me.cmdQuitarArt.Name = "cmdQuitarArt"
        Me.cmdQuitarArt.Size = New System.Drawing.Size(94, 30)
        Me.cmdQuitarArt.TabIndex = 50
        Me.cmdQuitarArt.Text = "Eliminar"
        '
        'lblEmpleado
        '
        Me.lblEmpleado.AutoSize = True
        Me.lblEmpleado.BackColor = System.Drawing.Color.Transparent
        Me.lblEmpleado.Location = New System.Drawing.Point(1040, 158)
        Me.lblEmpleado.Name = "lblEmpleado"
        Me.lblEmpleado.TabIndex = 51
        Me.lblEmpleado.Text = "Empleado"
        '
        'txtCantidad
        '
        Me.txtCantidad.Location = New System.Drawing.Point(508, 80)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(63, 24)
        Me.txtCantidad.TabIndex = 52
        Me.txtCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCantidad.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'txtCostoMax
        '
        Me.txtCostoMax.Location = New System.Drawing.Point(0, 0)
        Me.txtCostoMax.Name = "txtCostoMax"
        Me.txtCostoMax.Size = New System.Drawing.Size(84, 24)
        Me.txtCostoMax.TabIndex = 53
        Me.txtCostoMax.ReadOnly = True
        Me.txtCostoMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCostoMax.Visible = False
        '
        'txtCostoMin
        '
        Me.txtCostoMin.Location = New System.Drawing.Point(0, 0)
        Me.txtCostoMin.Name = "txtCostoMin"
        Me.txtCostoMin.Size = New System.Drawing.Size(84, 24)
        Me.txtCostoMin.TabIndex = 54
        Me.txtCostoMin.ReadOnly = True
        Me.txtCostoMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCostoMin.Visible = False
        '
        'txtCveProdServ
        '
        Me.txtCveProdServ.Location = New System.Drawing.Point(323, 18)
        Me.txtCveProdServ.Name = "txtCveProdServ"
        Me.txtCveProdServ.Size = New System.Drawing.Size(105, 24)
        Me.txtCveProdServ.TabIndex = 55
        Me.txtCveProdServ.ReadOnly = True
        Me.txtCveProdServ.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtCveProdServ.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'txtDepto
        '
        Me.txtDepto.Location = New System.Drawing.Point(112, 130)
        Me.txtDepto.Name = "txtDepto"
        Me.txtDepto.Size = New System.Drawing.Size(104, 25)
        Me.txtDepto.TabIndex = 56
        Me.txtDepto.ReadOnly = True
        Me.txtDepto.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtDepto.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'txtDisponible
        '
        Me.txtDisponible.Location = New System.Drawing.Point(508, 132)
        Me.txtDisponible.Name = "txtDisponible"
        Me.txtDisponible.Size = New System.Drawing.Size(63, 24)
        Me.txtDisponible.TabIndex = 57
        Me.txtDisponible.ReadOnly = True
        Me.txtDisponible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDivision
        '
        Me.txtDivision.Location = New System.Drawing.Point(8, 130)
        Me.txtDivision.Name = "txtDivision"
        Me.txtDivision.Size = New System.Drawing.Size(104, 25)
        Me.txtDivision.TabIndex = 58
        Me.txtDivision.ReadOnly = True
        Me.txtDivision.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtDivision.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'txtFamilia
        '
        Me.txtFamilia.Location = New System.Drawing.Point(216, 130)
        Me.txtFamilia.Name = "txtFamilia"
        Me.txtFamilia.Size = New System.Drawing.Size(104, 25)
        Me.txtFamilia.TabIndex = 59
        Me.txtFamilia.ReadOnly = True
        Me.txtFamilia.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFamilia.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'txtId_EmpresaExistencia
        '
        Me.txtId_EmpresaExistencia.Location = New System.Drawing.Point(0, 0)
        Me.txtId_EmpresaExistencia.Name = "txtId_EmpresaExistencia"
        Me.txtId_EmpresaExistencia.Size = New System.Drawing.Size(40, 24)
        Me.txtId_EmpresaExistencia.TabIndex = 60
        Me.txtId_EmpresaExistencia.ReadOnly = True
        Me.txtId_EmpresaExistencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtId_EmpresaExistencia.Visible = False
        '
        'txtInventariable
        '
        Me.txtInventariable.Location = New System.Drawing.Point(0, 0)
        Me.txtInventariable.Name = "txtInventariable"
        Me.txtInventariable.Size = New System.Drawing.Size(40, 24)
        Me.txtInventariable.TabIndex = 61
        Me.txtInventariable.ReadOnly = True
        Me.txtInventariable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtInventariable.Visible = False
        '
        'txtMarca
        '
        Me.txtMarca.Location = New System.Drawing.Point(323, 130)
        Me.txtMarca.Name = "txtMarca"
        Me.txtMarca.Size = New System.Drawing.Size(104, 25)
        Me.txtMarca.TabIndex = 62
        Me.txtMarca.ReadOnly = True
        Me.txtMarca.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtMarca.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'txtPedida
        '
        Me.txtPedida.Location = New System.Drawing.Point(508, 106)
        Me.txtPedida.Name = "txtPedida"
        Me.txtPedida.Size = New System.Drawing.Size(63, 24)
        Me.txtPedida.TabIndex = 63
        Me.txtPedida.ReadOnly = True
        Me.txtPedida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPedida.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'txtPorcDescuento
        '
        Me.txtPorcDescuento.Location = New System.Drawing.Point(780, 45)
        Me.txtPorcDescuento.Name = "txtPorcDescuento"
        Me.txtPorcDescuento.Size = New System.Drawing.Size(63, 24)
        Me.txtPorcDescuento.TabIndex = 64
        Me.txtPorcDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPorcDescuento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'txtPrecioEspecial
        '
        Me.txtPrecioEspecial.Location = New System.Drawing.Point(0, 0)
        Me.txtPrecioEspecial.Name = "txtPrecioEspecial"
        Me.txtPrecioEspecial.Size = New System.Drawing.Size(84, 24)
        Me.txtPrecioEspecial.TabIndex = 65
        Me.txtPrecioEspecial.ReadOnly = True
        Me.txtPrecioEspecial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrecioEspecial.Visible = False
        '
        'txtPrecioLista
        '
        Me.txtPrecioLista.Location = New System.Drawing.Point(850, 20)
        Me.txtPrecioLista.Name = "txtPrecioLista"
        Me.txtPrecioLista.Size = New System.Drawing.Size(84, 24)
        Me.txtPrecioLista.TabIndex = 66
        Me.txtPrecioLista.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrecioLista.BackColor = System.Drawing.Color.Khaki
        '
        'txtRetencion
        '
        Me.txtRetencion.Location = New System.Drawing.Point(1245, 116)
        Me.txtRetencion.Name = "txtRetencion"
        Me.txtRetencion.Size = New System.Drawing.Size(132, 24)
        Me.txtRetencion.TabIndex = 67
        Me.txtRetencion.ReadOnly = True
        Me.txtRetencion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRetencion.BackColor = System.Drawing.Color.Moccasin
        '
        'txtTicketDscto
        '
        Me.txtTicketDscto.Location = New System.Drawing.Point(508, 16)
        Me.txtTicketDscto.Name = "txtTicketDscto"
        Me.txtTicketDscto.Size = New System.Drawing.Size(113, 24)
        Me.txtTicketDscto.TabIndex = 68
        Me.txtTicketDscto.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtTicketDscto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'txt_EnTransito
        '
        Me.txt_EnTransito.Location = New System.Drawing.Point(579, 159)
        Me.txt_EnTransito.Name = "txt_EnTransito"
        Me.txt_EnTransito.Size = New System.Drawing.Size(63, 24)
        Me.txt_EnTransito.TabIndex = 69
        Me.txt_EnTransito.ReadOnly = True
        Me.txt_EnTransito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_EnTransito.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'txt_PorcSobrePedido
        '
        Me.txt_PorcSobrePedido.Location = New System.Drawing.Point(972, 44)
        Me.txt_PorcSobrePedido.Name = "txt_PorcSobrePedido"
        Me.txt_PorcSobrePedido.Size = New System.Drawing.Size(63, 24)
        Me.txt_PorcSobrePedido.TabIndex = 70
        Me.txt_PorcSobrePedido.ReadOnly = True
        Me.txt_PorcSobrePedido.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_PorcSobrePedido.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'frmRemisionesInterCias
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1709, 734)
        Me.Controls.Add(Me.SSTab)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "frmRemisionesInterCias"
        Me.Text = "Remisiones InterCompañías"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgQR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridArti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameAcciones.ResumeLayout(False)
        Me.SSTab.ResumeLayout(False)
        Me.TabConsulta.ResumeLayout(False)
        Me.FrameConsultas.ResumeLayout(False)
        Me.GroupBoxCartaPorte.ResumeLayout(False)
        Me.TabCaptura.ResumeLayout(False)
        Me.FrameVenta.ResumeLayout(False)
        Me.pnlTipoEntrega.ResumeLayout(False)
        Me.gBoxDomicilio.ResumeLayout(False)
        Me.tabE.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.Tab2.ResumeLayout(False)
        Me.tabDetalle.ResumeLayout(False)
        Me.tabRefacciones.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
