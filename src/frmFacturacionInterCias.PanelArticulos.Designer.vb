Partial Class frmFacturacionInterCias

    ' The rest of InitializeComponent (called from it as Part4): the article capture tab
    ' (tabDetalle / tabRefacciones) with its controls, laid out plainly on a grid of cells (each
    ' box after its label, with the labels of the sister forms' article panel), and the form's
    ' own properties. Its buttons are 26 high: Mono draws no text in a button under 22 pixels,
    ' and the form's scaling takes 24 down to 21.
    ' lblMensaje: the message line that the form's code clears; no piece of the form declared it.
    Friend WithEvents lblMensaje As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Me.lblMensaje = New System.Windows.Forms.Label()
        Me.FrameAcciones.Controls.Add(Me.lblMensaje)
        Me.lblMensaje.AutoSize = True
        Me.lblMensaje.Location = New System.Drawing.Point(530, 30)
        Me.lblMensaje.Name = "lblMensaje"
        Me.TxtTotArticulos.Location = New System.Drawing.Point(1385, 103)
        Me.TxtTotArticulos.Name = "TxtTotArticulos"
        Me.TxtTotArticulos.ReadOnly = True
        Me.TxtTotArticulos.Size = New System.Drawing.Size(56, 24)
        Me.TxtTotArticulos.TabStop = False
        Me.TxtTotArticulos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tabDetalle
        '
        Me.tabDetalle.Controls.Add(Me.tabRefacciones)
        Me.tabDetalle.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tabDetalle.Location = New System.Drawing.Point(4, 410)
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
        Me.tabRefacciones.Controls.Add(Me.Label73)
        Me.tabRefacciones.Controls.Add(Me.txtCveProdServ)
        Me.tabRefacciones.Controls.Add(Me.txtCantidad)
        Me.tabRefacciones.Controls.Add(Me.Label72)
        Me.tabRefacciones.Controls.Add(Me.CboImpuestoArt)
        Me.tabRefacciones.Controls.Add(Me.Label71)
        Me.tabRefacciones.Controls.Add(Me.TxtCosto)
        Me.tabRefacciones.Controls.Add(Me.txtCostoMax)
        Me.tabRefacciones.Controls.Add(Me.txtCostoMin)
        Me.tabRefacciones.Controls.Add(Me.cboEmpleado)
        Me.tabRefacciones.Controls.Add(Me.txt_PorcSobrePedido)
        Me.tabRefacciones.Controls.Add(Me.CboTipoFletePedido)
        Me.tabRefacciones.Controls.Add(Me.Label52)
        Me.tabRefacciones.Controls.Add(Me.Label49)
        Me.tabRefacciones.Controls.Add(Me.Label50)
        Me.tabRefacciones.Controls.Add(Me.Label51)
        Me.tabRefacciones.Controls.Add(Me.txtFamilia)
        Me.tabRefacciones.Controls.Add(Me.txtDepto)
        Me.tabRefacciones.Controls.Add(Me.lblEmpleado)
        Me.tabRefacciones.Controls.Add(Me.txtDivision)
        Me.tabRefacciones.Controls.Add(Me.txtPrecioLista)
        Me.tabRefacciones.Controls.Add(Me.txtPedida)
        Me.tabRefacciones.Controls.Add(Me.txtDisponible)
        Me.tabRefacciones.Controls.Add(Me.CboTipoFactorArt)
        Me.tabRefacciones.Controls.Add(Me.TxtExistencia)
        Me.tabRefacciones.Controls.Add(Me.Label11)
        Me.tabRefacciones.Controls.Add(Me.TxtSubTotal)
        Me.tabRefacciones.Controls.Add(Me.Label10)
        Me.tabRefacciones.Controls.Add(Me.TxtImporte)
        Me.tabRefacciones.Controls.Add(Me.Label7)
        Me.tabRefacciones.Controls.Add(Me.txtPorcDescuento)
        Me.tabRefacciones.Controls.Add(Me.Label12)
        Me.tabRefacciones.Controls.Add(Me.Label13)
        Me.tabRefacciones.Controls.Add(Me.Label15)
        Me.tabRefacciones.Controls.Add(Me.Label17)
        Me.tabRefacciones.Controls.Add(Me.TxtDescuento)
        Me.tabRefacciones.Controls.Add(Me.TxtImpIva)
        Me.tabRefacciones.Controls.Add(Me.TxtPrecio)
        Me.tabRefacciones.Controls.Add(Me.TxtNombreArticulo)
        Me.tabRefacciones.Controls.Add(Me.BtnBuscarArticulo)
        Me.tabRefacciones.Controls.Add(Me.cmdAgregaaArt)
        Me.tabRefacciones.Controls.Add(Me.TxtCodigoArticulo)
        Me.tabRefacciones.Controls.Add(Me.cmdQuitarArt)
        Me.tabRefacciones.Controls.Add(Me.Label16)
        Me.tabRefacciones.Controls.Add(Me.Label22)
        Me.tabRefacciones.Controls.Add(Me.Label18)
        Me.tabRefacciones.Controls.Add(Me.Label35)
        Me.tabRefacciones.Controls.Add(Me.Label42)
        Me.tabRefacciones.Controls.Add(Me.Label3)
        Me.tabRefacciones.Controls.Add(Me.chkSobrePedido)
        Me.tabRefacciones.Controls.Add(Me.txtInventariable)
        Me.tabRefacciones.Controls.Add(Me.txtPrecioEspecial)
        Me.tabRefacciones.Controls.Add(Me.txtId_EmpresaExistencia)
        Me.tabRefacciones.Location = New System.Drawing.Point(4, 25)
        Me.tabRefacciones.Name = "tabRefacciones"
        Me.tabRefacciones.Size = New System.Drawing.Size(1685, 188)
        Me.tabRefacciones.TabIndex = 0
        Me.tabRefacciones.Text = "Artículos"
        '
        'txt_EnTransito
        '
        Me.txt_EnTransito.Location = New System.Drawing.Point(1423, 66)
        Me.txt_EnTransito.Name = "txt_EnTransito"
        Me.txt_EnTransito.Size = New System.Drawing.Size(125, 24)
        Me.txt_EnTransito.TabIndex = 20
        '
        'Transito
        '
        Me.Transito.Location = New System.Drawing.Point(1294, 66)
        Me.Transito.Name = "Transito"
        Me.Transito.AutoSize = True
        Me.Transito.Text = "En Tránsito"
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(1036, 66)
        Me.Label65.Name = "Label65"
        Me.Label65.Text = "Ticket Dscto"
        Me.Label65.AutoSize = True
        '
        'txtTicketDscto
        '
        Me.txtTicketDscto.Location = New System.Drawing.Point(1165, 66)
        Me.txtTicketDscto.Name = "txtTicketDscto"
        Me.txtTicketDscto.Size = New System.Drawing.Size(125, 24)
        Me.txtTicketDscto.TabIndex = 19
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(4, 96)
        Me.Label78.Name = "Label78"
        Me.Label78.Text = "Impuesto Retenido"
        Me.Label78.AutoSize = True
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(4, 66)
        Me.Label70.Name = "Label70"
        Me.Label70.Text = "Impuesto Trasladado"
        Me.Label70.AutoSize = True
        '
        'CboTasaImpArtR
        '
        Me.CboTasaImpArtR.Location = New System.Drawing.Point(649, 96)
        Me.CboTasaImpArtR.Name = "CboTasaImpArtR"
        Me.CboTasaImpArtR.Size = New System.Drawing.Size(125, 24)
        Me.CboTasaImpArtR.TabIndex = 22
        Me.CboTasaImpArtR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(520, 96)
        Me.Label67.Name = "Label67"
        Me.Label67.Text = "Tasa"
        Me.Label67.AutoSize = True
        '
        'CboImpuestoArtR
        '
        Me.CboImpuestoArtR.Location = New System.Drawing.Point(391, 96)
        Me.CboImpuestoArtR.Name = "CboImpuestoArtR"
        Me.CboImpuestoArtR.Size = New System.Drawing.Size(125, 24)
        Me.CboImpuestoArtR.TabIndex = 21
        Me.CboImpuestoArtR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(262, 96)
        Me.Label68.Name = "Label68"
        Me.Label68.Text = "Impuesto"
        Me.Label68.AutoSize = True
        '
        'CboTipoFactorArtR
        '
        Me.CboTipoFactorArtR.Location = New System.Drawing.Point(907, 96)
        Me.CboTipoFactorArtR.Name = "CboTipoFactorArtR"
        Me.CboTipoFactorArtR.Size = New System.Drawing.Size(125, 24)
        Me.CboTipoFactorArtR.TabIndex = 23
        Me.CboTipoFactorArtR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(778, 96)
        Me.Label69.Name = "Label69"
        Me.Label69.Text = "Tipo Factor"
        Me.Label69.AutoSize = True
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(1036, 96)
        Me.Label66.Name = "Label66"
        Me.Label66.Text = "Imp Ret $"
        Me.Label66.AutoSize = True
        '
        'txtRetencion
        '
        Me.txtRetencion.Location = New System.Drawing.Point(1165, 96)
        Me.txtRetencion.Name = "txtRetencion"
        Me.txtRetencion.Size = New System.Drawing.Size(125, 24)
        Me.txtRetencion.TabIndex = 24
        '
        'CboTasaImpArt
        '
        Me.CboTasaImpArt.Location = New System.Drawing.Point(649, 66)
        Me.CboTasaImpArt.Name = "CboTasaImpArt"
        Me.CboTasaImpArt.Size = New System.Drawing.Size(125, 24)
        Me.CboTasaImpArt.TabIndex = 17
        Me.CboTasaImpArt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(1294, 96)
        Me.Label74.Name = "Label74"
        Me.Label74.Text = "Marca"
        Me.Label74.AutoSize = True
        '
        'txtMarca
        '
        Me.txtMarca.Location = New System.Drawing.Point(1423, 96)
        Me.txtMarca.Name = "txtMarca"
        Me.txtMarca.Size = New System.Drawing.Size(125, 24)
        Me.txtMarca.TabIndex = 25
        '
        'CboUnidadVta
        '
        Me.CboUnidadVta.Location = New System.Drawing.Point(907, 6)
        Me.CboUnidadVta.Name = "CboUnidadVta"
        Me.CboUnidadVta.Size = New System.Drawing.Size(125, 24)
        Me.CboUnidadVta.TabIndex = 4
        Me.CboUnidadVta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(4, 156)
        Me.Label73.Name = "Label73"
        Me.Label73.Text = "CveProdServ"
        Me.Label73.AutoSize = True
        '
        'txtCveProdServ
        '
        Me.txtCveProdServ.Location = New System.Drawing.Point(133, 156)
        Me.txtCveProdServ.Name = "txtCveProdServ"
        Me.txtCveProdServ.Size = New System.Drawing.Size(125, 24)
        Me.txtCveProdServ.TabIndex = 33
        '
        'txtCantidad
        '
        Me.txtCantidad.Location = New System.Drawing.Point(649, 6)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(125, 24)
        Me.txtCantidad.TabIndex = 3
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(520, 66)
        Me.Label72.Name = "Label72"
        Me.Label72.Text = "Tasa"
        Me.Label72.AutoSize = True
        '
        'CboImpuestoArt
        '
        Me.CboImpuestoArt.Location = New System.Drawing.Point(391, 66)
        Me.CboImpuestoArt.Name = "CboImpuestoArt"
        Me.CboImpuestoArt.Size = New System.Drawing.Size(125, 24)
        Me.CboImpuestoArt.TabIndex = 16
        Me.CboImpuestoArt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(262, 66)
        Me.Label71.Name = "Label71"
        Me.Label71.Text = "Impuesto"
        Me.Label71.AutoSize = True
        '
        'TxtCosto
        '
        Me.TxtCosto.Location = New System.Drawing.Point(520, 156)
        Me.TxtCosto.Name = "TxtCosto"
        Me.TxtCosto.Size = New System.Drawing.Size(125, 24)
        Me.TxtCosto.TabIndex = 35
        '
        'txtCostoMax
        '
        Me.txtCostoMax.Location = New System.Drawing.Point(649, 156)
        Me.txtCostoMax.Name = "txtCostoMax"
        Me.txtCostoMax.Size = New System.Drawing.Size(125, 24)
        Me.txtCostoMax.TabIndex = 36
        '
        'txtCostoMin
        '
        Me.txtCostoMin.Location = New System.Drawing.Point(778, 156)
        Me.txtCostoMin.Name = "txtCostoMin"
        Me.txtCostoMin.Size = New System.Drawing.Size(125, 24)
        Me.txtCostoMin.TabIndex = 37
        '
        'cboEmpleado
        '
        Me.cboEmpleado.Location = New System.Drawing.Point(391, 156)
        Me.cboEmpleado.Name = "cboEmpleado"
        Me.cboEmpleado.Size = New System.Drawing.Size(125, 24)
        Me.cboEmpleado.TabIndex = 34
        Me.cboEmpleado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'txt_PorcSobrePedido
        '
        Me.txt_PorcSobrePedido.Location = New System.Drawing.Point(1423, 36)
        Me.txt_PorcSobrePedido.Name = "txt_PorcSobrePedido"
        Me.txt_PorcSobrePedido.Size = New System.Drawing.Size(125, 24)
        Me.txt_PorcSobrePedido.TabIndex = 14
        '
        'CboTipoFletePedido
        '
        Me.CboTipoFletePedido.Location = New System.Drawing.Point(1552, 36)
        Me.CboTipoFletePedido.Name = "CboTipoFletePedido"
        Me.CboTipoFletePedido.Size = New System.Drawing.Size(125, 24)
        Me.CboTipoFletePedido.TabIndex = 15
        Me.CboTipoFletePedido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(1294, 36)
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "% Extra S/Precio"
        Me.Label52.AutoSize = True
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(778, 126)
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "Familia"
        Me.Label49.AutoSize = True
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(1036, 126)
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "Depto"
        Me.Label50.AutoSize = True
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(1294, 126)
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "Division"
        Me.Label51.AutoSize = True
        '
        'txtFamilia
        '
        Me.txtFamilia.Location = New System.Drawing.Point(907, 126)
        Me.txtFamilia.Name = "txtFamilia"
        Me.txtFamilia.Size = New System.Drawing.Size(125, 24)
        Me.txtFamilia.TabIndex = 29
        '
        'txtDepto
        '
        Me.txtDepto.Location = New System.Drawing.Point(1165, 126)
        Me.txtDepto.Name = "txtDepto"
        Me.txtDepto.Size = New System.Drawing.Size(125, 24)
        Me.txtDepto.TabIndex = 30
        '
        'lblEmpleado
        '
        Me.lblEmpleado.Location = New System.Drawing.Point(262, 156)
        Me.lblEmpleado.Name = "lblEmpleado"
        Me.lblEmpleado.AutoSize = True
        Me.lblEmpleado.Text = "Empleado"
        '
        'txtDivision
        '
        Me.txtDivision.Location = New System.Drawing.Point(1423, 126)
        Me.txtDivision.Name = "txtDivision"
        Me.txtDivision.Size = New System.Drawing.Size(125, 24)
        Me.txtDivision.TabIndex = 31
        '
        'txtPrecioLista
        '
        Me.txtPrecioLista.Location = New System.Drawing.Point(1552, 126)
        Me.txtPrecioLista.Name = "txtPrecioLista"
        Me.txtPrecioLista.Size = New System.Drawing.Size(125, 24)
        Me.txtPrecioLista.TabIndex = 32
        '
        'txtPedida
        '
        Me.txtPedida.Location = New System.Drawing.Point(133, 126)
        Me.txtPedida.Name = "txtPedida"
        Me.txtPedida.Size = New System.Drawing.Size(125, 24)
        Me.txtPedida.TabIndex = 26
        '
        'txtDisponible
        '
        Me.txtDisponible.Location = New System.Drawing.Point(391, 126)
        Me.txtDisponible.Name = "txtDisponible"
        Me.txtDisponible.Size = New System.Drawing.Size(125, 24)
        Me.txtDisponible.TabIndex = 27
        '
        'CboTipoFactorArt
        '
        Me.CboTipoFactorArt.Location = New System.Drawing.Point(907, 66)
        Me.CboTipoFactorArt.Name = "CboTipoFactorArt"
        Me.CboTipoFactorArt.Size = New System.Drawing.Size(125, 24)
        Me.CboTipoFactorArt.TabIndex = 18
        Me.CboTipoFactorArt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'TxtExistencia
        '
        Me.TxtExistencia.Location = New System.Drawing.Point(649, 126)
        Me.TxtExistencia.Name = "TxtExistencia"
        Me.TxtExistencia.Size = New System.Drawing.Size(125, 24)
        Me.TxtExistencia.TabIndex = 28
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(1036, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Sub Total Art $"
        Me.Label11.AutoSize = True
        '
        'TxtSubTotal
        '
        Me.TxtSubTotal.Location = New System.Drawing.Point(1165, 36)
        Me.TxtSubTotal.Name = "TxtSubTotal"
        Me.TxtSubTotal.Size = New System.Drawing.Size(125, 24)
        Me.TxtSubTotal.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(520, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Importe $"
        Me.Label10.AutoSize = True
        '
        'TxtImporte
        '
        Me.TxtImporte.Location = New System.Drawing.Point(649, 36)
        Me.TxtImporte.Name = "TxtImporte"
        Me.TxtImporte.Size = New System.Drawing.Size(125, 24)
        Me.TxtImporte.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(4, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "% Dscto"
        Me.Label7.AutoSize = True
        '
        'txtPorcDescuento
        '
        Me.txtPorcDescuento.Location = New System.Drawing.Point(133, 36)
        Me.txtPorcDescuento.Name = "txtPorcDescuento"
        Me.txtPorcDescuento.Size = New System.Drawing.Size(125, 24)
        Me.txtPorcDescuento.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(778, 36)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Imp IVA $"
        Me.Label12.AutoSize = True
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(262, 36)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Descuento $"
        Me.Label13.AutoSize = True
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(778, 66)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Tipo Factor"
        Me.Label15.AutoSize = True
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(4, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Articulo"
        Me.Label17.AutoSize = True
        '
        'TxtDescuento
        '
        Me.TxtDescuento.Location = New System.Drawing.Point(391, 36)
        Me.TxtDescuento.Name = "TxtDescuento"
        Me.TxtDescuento.Size = New System.Drawing.Size(125, 24)
        Me.TxtDescuento.TabIndex = 10
        '
        'TxtImpIva
        '
        Me.TxtImpIva.Location = New System.Drawing.Point(907, 36)
        Me.TxtImpIva.Name = "TxtImpIva"
        Me.TxtImpIva.Size = New System.Drawing.Size(125, 24)
        Me.TxtImpIva.TabIndex = 12
        '
        'TxtPrecio
        '
        Me.TxtPrecio.Location = New System.Drawing.Point(1165, 6)
        Me.TxtPrecio.Name = "TxtPrecio"
        Me.TxtPrecio.Size = New System.Drawing.Size(125, 24)
        Me.TxtPrecio.TabIndex = 5
        '
        'TxtNombreArticulo
        '
        Me.TxtNombreArticulo.Location = New System.Drawing.Point(391, 6)
        Me.TxtNombreArticulo.Name = "TxtNombreArticulo"
        Me.TxtNombreArticulo.Size = New System.Drawing.Size(125, 24)
        Me.TxtNombreArticulo.TabIndex = 2
        '
        'BtnBuscarArticulo
        '
        Me.BtnBuscarArticulo.Location = New System.Drawing.Point(262, 6)
        Me.BtnBuscarArticulo.Name = "BtnBuscarArticulo"
        Me.BtnBuscarArticulo.Size = New System.Drawing.Size(125, 26)
        Me.BtnBuscarArticulo.TabIndex = 1
        Me.BtnBuscarArticulo.Text = "..."
        '
        'cmdAgregaaArt
        '
        Me.cmdAgregaaArt.Location = New System.Drawing.Point(1294, 6)
        Me.cmdAgregaaArt.Name = "cmdAgregaaArt"
        Me.cmdAgregaaArt.Size = New System.Drawing.Size(125, 26)
        Me.cmdAgregaaArt.TabIndex = 6
        Me.cmdAgregaaArt.Text = "Agregar"
        '
        'TxtCodigoArticulo
        '
        Me.TxtCodigoArticulo.Location = New System.Drawing.Point(133, 6)
        Me.TxtCodigoArticulo.Name = "TxtCodigoArticulo"
        Me.TxtCodigoArticulo.Size = New System.Drawing.Size(125, 24)
        Me.TxtCodigoArticulo.TabIndex = 0
        '
        'cmdQuitarArt
        '
        Me.cmdQuitarArt.Location = New System.Drawing.Point(1423, 6)
        Me.cmdQuitarArt.Name = "cmdQuitarArt"
        Me.cmdQuitarArt.Size = New System.Drawing.Size(125, 26)
        Me.cmdQuitarArt.TabIndex = 7
        Me.cmdQuitarArt.Text = "Quitar"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(1036, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Precio"
        Me.Label16.AutoSize = True
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(520, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Cantidad"
        Me.Label22.AutoSize = True
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(4, 126)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Pedidos"
        Me.Label18.AutoSize = True
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(262, 126)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "Disponible"
        Me.Label35.AutoSize = True
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(778, 6)
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "Unid/Vta"
        Me.Label42.AutoSize = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(520, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Existencia"
        Me.Label3.AutoSize = True
        '
        'chkSobrePedido
        '
        Me.chkSobrePedido.Location = New System.Drawing.Point(1552, 6)
        Me.chkSobrePedido.Name = "chkSobrePedido"
        Me.chkSobrePedido.Size = New System.Drawing.Size(125, 24)
        Me.chkSobrePedido.TabIndex = 8
        Me.chkSobrePedido.Text = "Sobre Pedido"
        '
        'txtInventariable
        '
        Me.txtInventariable.Location = New System.Drawing.Point(907, 156)
        Me.txtInventariable.Name = "txtInventariable"
        Me.txtInventariable.Size = New System.Drawing.Size(125, 24)
        Me.txtInventariable.TabIndex = 38
        '
        'txtPrecioEspecial
        '
        Me.txtPrecioEspecial.Location = New System.Drawing.Point(1036, 156)
        Me.txtPrecioEspecial.Name = "txtPrecioEspecial"
        Me.txtPrecioEspecial.Size = New System.Drawing.Size(125, 24)
        Me.txtPrecioEspecial.TabIndex = 39
        '
        'txtId_EmpresaExistencia
        '
        Me.txtId_EmpresaExistencia.Location = New System.Drawing.Point(1165, 156)
        Me.txtId_EmpresaExistencia.Name = "txtId_EmpresaExistencia"
        Me.txtId_EmpresaExistencia.Size = New System.Drawing.Size(125, 24)
        Me.txtId_EmpresaExistencia.TabIndex = 40
        '
        'frmFacturacionInterCias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1709, 734)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Controls.Add(Me.SSTab)
        Me.Name = "frmFacturacionInterCias"
        Me.Text = "Facturación Inter Compañías"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgQR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridArti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRefacciones.ResumeLayout(False)
        Me.tabDetalle.ResumeLayout(False)
        Me.Tab2.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.tabE.ResumeLayout(False)
        Me.gBoxDomicilio.ResumeLayout(False)
        Me.pnlTipoEntrega.ResumeLayout(False)
        Me.FrameVenta.ResumeLayout(False)
        Me.TabCaptura.ResumeLayout(False)
        Me.GroupBoxCartaPorte.ResumeLayout(False)
        Me.FrameConsultas.ResumeLayout(False)
        Me.TabConsulta.ResumeLayout(False)
        Me.SSTab.ResumeLayout(False)
        Me.FrameAcciones.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
