Partial Class frmRemisiones
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRemisiones))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'Barra
        '
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(419, 12)
        Me.Barra.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Green
        Me.Label14.Location = New System.Drawing.Point(744, 64)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(31, 17)
        Me.Label14.TabIndex = 453
        Me.Label14.Text = "A  :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(744, 39)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(31, 17)
        Me.Label4.TabIndex = 452
        Me.Label4.Text = "De:"
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DpFechaFin.Location = New System.Drawing.Point(784, 62)
        Me.DpFechaFin.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(125, 24)
        Me.DpFechaFin.TabIndex = 5
        '
        'DpFechaIni
        '
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DpFechaIni.Location = New System.Drawing.Point(784, 34)
        Me.DpFechaIni.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(125, 24)
        Me.DpFechaIni.TabIndex = 4
        '
        'CboEstatusConsulta
        '
        Me.CboEstatusConsulta.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.CboEstatusConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEstatusConsulta.FormattingEnabled = True
        Me.CboEstatusConsulta.Items.AddRange(New Object() {"TODOS", "CAPTURA", "ACTUALIZAD", "CANCELADO", "REVOCADO"})
        Me.CboEstatusConsulta.Location = New System.Drawing.Point(503, 28)
        Me.CboEstatusConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboEstatusConsulta.MaxLength = 20
        Me.CboEstatusConsulta.Name = "CboEstatusConsulta"
        Me.CboEstatusConsulta.Size = New System.Drawing.Size(136, 25)
        Me.CboEstatusConsulta.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(398, 28)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(65, 17)
        Me.Label6.TabIndex = 82
        Me.Label6.Text = "Estatus:"
        '
        'CboTipoCreditoConsulta
        '
        Me.CboTipoCreditoConsulta.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.CboTipoCreditoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoCreditoConsulta.FormattingEnabled = True
        Me.CboTipoCreditoConsulta.Items.AddRange(New Object() {"TODOS", "CREDITO", "CONTADO"})
        Me.CboTipoCreditoConsulta.Location = New System.Drawing.Point(503, 102)
        Me.CboTipoCreditoConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboTipoCreditoConsulta.MaxLength = 20
        Me.CboTipoCreditoConsulta.Name = "CboTipoCreditoConsulta"
        Me.CboTipoCreditoConsulta.Size = New System.Drawing.Size(125, 25)
        Me.CboTipoCreditoConsulta.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(393, 110)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(102, 17)
        Me.Label5.TabIndex = 80
        Me.Label5.Text = "Tipo Credito :"
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.BackColor = System.Drawing.Color.White
        Me.cmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.cmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefrescar.Image = CType(resources.GetObject("cmdRefrescar.Image"), System.Drawing.Image)
        Me.cmdRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRefrescar.Location = New System.Drawing.Point(957, 123)
        Me.cmdRefrescar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(137, 55)
        Me.cmdRefrescar.TabIndex = 9
        Me.cmdRefrescar.Text = "Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAccion, Me.ColTipoDocto, Me.Col_solAut, Me.ColSucursal, Me.ColEntrega, Me.ColTipoServicio, Me.ColServicio, Me.ColReferencia, Me.ColVenta, Me.ColUUID, Me.ColEstatus, Me.Col_SAT_Estado, Me.ColTipoCanc, Me.ColAcuseCANC, Me.ColFecha, Me.ColCotizacion, Me.ColPoliza, Me.ColCPoliza, Me.ColCliente, Me.ColNombreCliente, Me.ColConcepto, Me.ColRenglones, Me.ColPedida, Me.ColSubtotal, Me.ColImpIva, Me.ColDescuento, Me.ColImporte, Me.ColMoneda, Me.ColTC, Me.ColTipoCredito, Me.ColFum, Me.ColId_Usuario, Me.ColRFC, Me.ColcMotivoCANC, Me.ColMotivoCANC, Me.ColUUID_RelCANC})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(4, 4)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4)
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersWidth = 51
        Me.Grid.Size = New System.Drawing.Size(1693, 389)
        Me.Grid.TabIndex = 1
        '
        'ColAccion
        '
        Me.ColAccion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColAccion.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColAccion.Frozen = True
        Me.ColAccion.HeaderText = ""
        Me.ColAccion.MinimumWidth = 6
        Me.ColAccion.Name = "ColAccion"
        Me.ColAccion.Width = 6
        '
        'ColTipoDocto
        '
        Me.ColTipoDocto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoDocto.HeaderText = "Tipo_Docto"
        Me.ColTipoDocto.MinimumWidth = 6
        Me.ColTipoDocto.Name = "ColTipoDocto"
        Me.ColTipoDocto.Width = 110
        '
        'Col_solAut
        '
        Me.Col_solAut.HeaderText = "Sol. Autorizacion"
        Me.Col_solAut.MinimumWidth = 6
        Me.Col_solAut.Name = "Col_solAut"
        Me.Col_solAut.Width = 125
        '
        'ColSucursal
        '
        Me.ColSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSucursal.HeaderText = "Sucursal"
        Me.ColSucursal.MinimumWidth = 6
        Me.ColSucursal.Name = "ColSucursal"
        Me.ColSucursal.Width = 92
        '
        'ColEntrega
        '
        Me.ColEntrega.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColEntrega.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColEntrega.HeaderText = "Entrega"
        Me.ColEntrega.MinimumWidth = 6
        Me.ColEntrega.Name = "ColEntrega"
        Me.ColEntrega.Width = 87
        '
        'ColTipoServicio
        '
        Me.ColTipoServicio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoServicio.HeaderText = "Tipo Servicio"
        Me.ColTipoServicio.MinimumWidth = 6
        Me.ColTipoServicio.Name = "ColTipoServicio"
        Me.ColTipoServicio.Visible = False
        '
        'ColServicio
        '
        Me.ColServicio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColServicio.HeaderText = "Servicio"
        Me.ColServicio.MinimumWidth = 6
        Me.ColServicio.Name = "ColServicio"
        Me.ColServicio.Visible = False
        '
        'ColReferencia
        '
        Me.ColReferencia.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColReferencia.HeaderText = "Caso"
        Me.ColReferencia.MinimumWidth = 6
        Me.ColReferencia.Name = "ColReferencia"
        Me.ColReferencia.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColReferencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColReferencia.Visible = False
        '
        'ColVenta
        '
        Me.ColVenta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColVenta.HeaderText = "Cve_Documento"
        Me.ColVenta.MinimumWidth = 6
        Me.ColVenta.Name = "ColVenta"
        Me.ColVenta.Width = 141
        '
        'ColUUID
        '
        Me.ColUUID.HeaderText = "UUID"
        Me.ColUUID.MinimumWidth = 6
        Me.ColUUID.Name = "ColUUID"
        Me.ColUUID.Width = 125
        '
        'ColEstatus
        '
        Me.ColEstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.MinimumWidth = 6
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.Width = 84
        '
        'Col_SAT_Estado
        '
        Me.Col_SAT_Estado.HeaderText = "Estado SAT"
        Me.Col_SAT_Estado.MinimumWidth = 8
        Me.Col_SAT_Estado.Name = "Col_SAT_Estado"
        Me.Col_SAT_Estado.Width = 150
        '
        'ColTipoCanc
        '
        Me.ColTipoCanc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoCanc.HeaderText = "Es Cancelable"
        Me.ColTipoCanc.MinimumWidth = 8
        Me.ColTipoCanc.Name = "ColTipoCanc"
        Me.ColTipoCanc.Width = 117
        '
        'ColAcuseCANC
        '
        Me.ColAcuseCANC.HeaderText = "Acuse Cancelacion"
        Me.ColAcuseCANC.MinimumWidth = 6
        Me.ColAcuseCANC.Name = "ColAcuseCANC"
        Me.ColAcuseCANC.Width = 125
        '
        'ColFecha
        '
        Me.ColFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.MinimumWidth = 6
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.Width = 76
        '
        'ColCotizacion
        '
        Me.ColCotizacion.HeaderText = "Cotizacion"
        Me.ColCotizacion.MinimumWidth = 6
        Me.ColCotizacion.Name = "ColCotizacion"
        Me.ColCotizacion.Width = 125
        '
        'ColPoliza
        '
        Me.ColPoliza.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPoliza.HeaderText = "Poliza"
        Me.ColPoliza.MinimumWidth = 6
        Me.ColPoliza.Name = "ColPoliza"
        Me.ColPoliza.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPoliza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColPoliza.Width = 75
        '
        'ColCPoliza
        '
        Me.ColCPoliza.HeaderText = "Poliza Cancelacion"
        Me.ColCPoliza.MinimumWidth = 6
        Me.ColCPoliza.Name = "ColCPoliza"
        Me.ColCPoliza.Width = 125
        '
        'ColCliente
        '
        Me.ColCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCliente.HeaderText = "Cliente"
        Me.ColCliente.MinimumWidth = 6
        Me.ColCliente.Name = "ColCliente"
        Me.ColCliente.Width = 80
        '
        'ColNombreCliente
        '
        Me.ColNombreCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNombreCliente.HeaderText = "Nombre del Cliente"
        Me.ColNombreCliente.MinimumWidth = 6
        Me.ColNombreCliente.Name = "ColNombreCliente"
        Me.ColNombreCliente.Width = 105
        '
        'ColConcepto
        '
        Me.ColConcepto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColConcepto.HeaderText = "Concepto"
        Me.ColConcepto.MinimumWidth = 6
        Me.ColConcepto.Name = "ColConcepto"
        Me.ColConcepto.Width = 97
        '
        'ColRenglones
        '
        Me.ColRenglones.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRenglones.HeaderText = "Reng"
        Me.ColRenglones.MinimumWidth = 6
        Me.ColRenglones.Name = "ColRenglones"
        Me.ColRenglones.Width = 71
        '
        'ColPedida
        '
        Me.ColPedida.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPedida.HeaderText = "Cant_Pedida"
        Me.ColPedida.MinimumWidth = 6
        Me.ColPedida.Name = "ColPedida"
        Me.ColPedida.Width = 118
        '
        'ColSubtotal
        '
        Me.ColSubtotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSubtotal.HeaderText = "SubTotal"
        Me.ColSubtotal.MinimumWidth = 6
        Me.ColSubtotal.Name = "ColSubtotal"
        Me.ColSubtotal.Width = 94
        '
        'ColImpIva
        '
        Me.ColImpIva.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColImpIva.HeaderText = "ImpIva"
        Me.ColImpIva.MinimumWidth = 6
        Me.ColImpIva.Name = "ColImpIva"
        Me.ColImpIva.Width = 77
        '
        'ColDescuento
        '
        Me.ColDescuento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDescuento.HeaderText = "Descuento"
        Me.ColDescuento.MinimumWidth = 6
        Me.ColDescuento.Name = "ColDescuento"
        Me.ColDescuento.Width = 105
        '
        'ColImporte
        '
        Me.ColImporte.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColImporte.HeaderText = "Importe"
        Me.ColImporte.MinimumWidth = 6
        Me.ColImporte.Name = "ColImporte"
        Me.ColImporte.Width = 84
        '
        'ColMoneda
        '
        Me.ColMoneda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMoneda.HeaderText = "Moneda"
        Me.ColMoneda.MinimumWidth = 6
        Me.ColMoneda.Name = "ColMoneda"
        Me.ColMoneda.Width = 88
        '
        'ColTC
        '
        Me.ColTC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTC.HeaderText = "TC"
        Me.ColTC.MinimumWidth = 6
        Me.ColTC.Name = "ColTC"
        Me.ColTC.Width = 55
        '
        'ColTipoCredito
        '
        Me.ColTipoCredito.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoCredito.HeaderText = "Tipo_Credito"
        Me.ColTipoCredito.MinimumWidth = 6
        Me.ColTipoCredito.Name = "ColTipoCredito"
        Me.ColTipoCredito.Width = 118
        '
        'ColFum
        '
        Me.ColFum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.MinimumWidth = 6
        Me.ColFum.Name = "ColFum"
        Me.ColFum.Width = 64
        '
        'ColId_Usuario
        '
        Me.ColId_Usuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Usuario.HeaderText = "id_Usuario"
        Me.ColId_Usuario.MinimumWidth = 6
        Me.ColId_Usuario.Name = "ColId_Usuario"
        Me.ColId_Usuario.Width = 105
        '
        'ColRFC
        '
        Me.ColRFC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRFC.HeaderText = "RFC"
        Me.ColRFC.MinimumWidth = 6
        Me.ColRFC.Name = "ColRFC"
        Me.ColRFC.Visible = False
        '
        'ColcMotivoCANC
        '
        Me.ColcMotivoCANC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColcMotivoCANC.HeaderText = "cMotivoCANC"
        Me.ColcMotivoCANC.MinimumWidth = 8
        Me.ColcMotivoCANC.Name = "ColcMotivoCANC"
        Me.ColcMotivoCANC.Visible = False
        '
        'ColMotivoCANC
        '
        Me.ColMotivoCANC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMotivoCANC.HeaderText = "MotivoCANC"
        Me.ColMotivoCANC.MinimumWidth = 8
        Me.ColMotivoCANC.Name = "ColMotivoCANC"
        Me.ColMotivoCANC.Visible = False
        '
        'ColUUID_RelCANC
        '
        Me.ColUUID_RelCANC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColUUID_RelCANC.HeaderText = "UUID_RelCANC"
        Me.ColUUID_RelCANC.MinimumWidth = 8
        Me.ColUUID_RelCANC.Name = "ColUUID_RelCANC"
        Me.ColUUID_RelCANC.Width = 136
        '
        'imgQR
        '
        Me.imgQR.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgQR.BackColor = System.Drawing.Color.White
        Me.imgQR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgQR.Location = New System.Drawing.Point(478, 114)
        Me.imgQR.Margin = New System.Windows.Forms.Padding(4)
        Me.imgQR.Name = "imgQR"
        Me.imgQR.Size = New System.Drawing.Size(400, 100)
        Me.imgQR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgQR.TabIndex = 565
        Me.imgQR.TabStop = False
        Me.imgQR.Visible = False
        '
        'TabCaptura
        '
        Me.TabCaptura.Controls.Add(Me.GridArti)
        Me.TabCaptura.Controls.Add(Me.FrameVenta)
        Me.TabCaptura.Controls.Add(Me.tabDetalle)
        Me.TabCaptura.Location = New System.Drawing.Point(4, 25)
        Me.TabCaptura.Margin = New System.Windows.Forms.Padding(4)
        Me.TabCaptura.Name = "TabCaptura"
        Me.TabCaptura.Padding = New System.Windows.Forms.Padding(4)
        Me.TabCaptura.Size = New System.Drawing.Size(1701, 631)
        Me.TabCaptura.TabIndex = 1
        Me.TabCaptura.Text = "Captura de Informacion"
        Me.TabCaptura.UseVisualStyleBackColor = True
        '
        'GridArti
        '
        Me.GridArti.AllowUserToAddRows = False
        Me.GridArti.AllowUserToDeleteRows = False
        Me.GridArti.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridArti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GridArti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridArti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSobrePedido, Me.CodigoArticulo, Me.Descripcion, Me.Cantidad, Me.ColDisponible, Me.ColPendiente, Me.UnidadVta, Me.PrecioVta, Me.Precio, Me.iva, Me.ImpIVA, Me.Importe, Me.PorcDscto, Me.Dscto, Me.ret, Me.impRet, Me.subtotal, Me.Id_Precio, Me.PrecioLista, Me.Id_Empleado, Me.PedidoTaller, Me.Movimientodet, Me.ColDivision, Me.ColDepto, Me.ColFamilia, Me.ColPorcSobrePedido, Me.ColInventariable, Me.ColCosto, Me.Colc_ClaveProdServ, Me.Colc_ClaveUnidad, Me.Colc_Impuesto, Me.Colc_TipoFactor, Me.Colc_Tasa, Me.c_ImpuestoR, Me.c_TipoFactorR, Me.c_TasaR})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridArti.DefaultCellStyle = DataGridViewCellStyle4
        Me.GridArti.Dock = System.Windows.Forms.DockStyle.Top
        Me.GridArti.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.GridArti.Location = New System.Drawing.Point(4, 242)
        Me.GridArti.Margin = New System.Windows.Forms.Padding(4)
        Me.GridArti.Name = "GridArti"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridArti.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.GridArti.RowHeadersWidth = 51
        Me.GridArti.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.GridArti.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.GridArti.Size = New System.Drawing.Size(1693, 139)
        Me.GridArti.StandardTab = True
        Me.GridArti.TabIndex = 469
        '
        'ColSobrePedido
        '
        Me.ColSobrePedido.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSobrePedido.DataPropertyName = "SobrePedido"
        Me.ColSobrePedido.HeaderText = "Sobre Pedido"
        Me.ColSobrePedido.MinimumWidth = 6
        Me.ColSobrePedido.Name = "ColSobrePedido"
        Me.ColSobrePedido.ReadOnly = True
        Me.ColSobrePedido.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSobrePedido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColSobrePedido.Width = 123
        '
        'CodigoArticulo
        '
        Me.CodigoArticulo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CodigoArticulo.DataPropertyName = "CodigoArticulo"
        Me.CodigoArticulo.HeaderText = "Articulo"
        Me.CodigoArticulo.MinimumWidth = 6
        Me.CodigoArticulo.Name = "CodigoArticulo"
        Me.CodigoArticulo.ReadOnly = True
        Me.CodigoArticulo.Width = 84
        '
        'Descripcion
        '
        Me.Descripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Descripcion.DataPropertyName = "Descripcion"
        Me.Descripcion.HeaderText = "Descripcion"
        Me.Descripcion.MinimumWidth = 6
        Me.Descripcion.Name = "Descripcion"
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.Width = 111
        '
        'Cantidad
        '
        Me.Cantidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cantidad.DataPropertyName = "Cantidad"
        Me.Cantidad.HeaderText = "Cantidad"
        Me.Cantidad.MinimumWidth = 6
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.ReadOnly = True
        Me.Cantidad.Width = 93
        '
        'ColDisponible
        '
        Me.ColDisponible.DataPropertyName = "disponible"
        Me.ColDisponible.HeaderText = "Disponible"
        Me.ColDisponible.MinimumWidth = 6
        Me.ColDisponible.Name = "ColDisponible"
        Me.ColDisponible.ReadOnly = True
        Me.ColDisponible.Width = 125
        '
        'ColPendiente
        '
        Me.ColPendiente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPendiente.DataPropertyName = "cantPendiente"
        Me.ColPendiente.HeaderText = "BackOrder"
        Me.ColPendiente.Name = "ColPendiente"
        Me.ColPendiente.ReadOnly = True
        Me.ColPendiente.Width = 105
        '
        'UnidadVta
        '
        Me.UnidadVta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.UnidadVta.DataPropertyName = "UnidadVta"
        Me.UnidadVta.HeaderText = "UnidadVta"
        Me.UnidadVta.MinimumWidth = 6
        Me.UnidadVta.Name = "UnidadVta"
        Me.UnidadVta.ReadOnly = True
        Me.UnidadVta.Width = 103
        '
        'PrecioVta
        '
        Me.PrecioVta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PrecioVta.DataPropertyName = "PrecioVta"
        Me.PrecioVta.HeaderText = "Precio_Uni"
        Me.PrecioVta.MinimumWidth = 6
        Me.PrecioVta.Name = "PrecioVta"
        Me.PrecioVta.ReadOnly = True
        Me.PrecioVta.Width = 106
        '
        'Precio
        '
        Me.Precio.DataPropertyName = "Precio"
        Me.Precio.HeaderText = "Precio"
        Me.Precio.MinimumWidth = 8
        Me.Precio.Name = "Precio"
        Me.Precio.Visible = False
        Me.Precio.Width = 150
        '
        'iva
        '
        Me.iva.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.iva.DataPropertyName = "iva"
        Me.iva.HeaderText = "Iva"
        Me.iva.MinimumWidth = 6
        Me.iva.Name = "iva"
        Me.iva.ReadOnly = True
        Me.iva.Width = 55
        '
        'ImpIVA
        '
        Me.ImpIVA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ImpIVA.DataPropertyName = "ImpIVA"
        Me.ImpIVA.HeaderText = "Importe IVA"
        Me.ImpIVA.MinimumWidth = 6
        Me.ImpIVA.Name = "ImpIVA"
        Me.ImpIVA.ReadOnly = True
        Me.ImpIVA.Width = 109
        '
        'Importe
        '
        Me.Importe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Importe.DataPropertyName = "Importe"
        Me.Importe.HeaderText = "Importe"
        Me.Importe.MinimumWidth = 6
        Me.Importe.Name = "Importe"
        Me.Importe.ReadOnly = True
        Me.Importe.Width = 84
        '
        'PorcDscto
        '
        Me.PorcDscto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PorcDscto.DataPropertyName = "PorcDscto"
        Me.PorcDscto.HeaderText = "%Dto"
        Me.PorcDscto.MinimumWidth = 6
        Me.PorcDscto.Name = "PorcDscto"
        Me.PorcDscto.ReadOnly = True
        Me.PorcDscto.Width = 71
        '
        'Dscto
        '
        Me.Dscto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Dscto.DataPropertyName = "Dscto"
        Me.Dscto.HeaderText = "Descuento"
        Me.Dscto.MinimumWidth = 6
        Me.Dscto.Name = "Dscto"
        Me.Dscto.ReadOnly = True
        Me.Dscto.Width = 105
        '
        'ret
        '
        Me.ret.DataPropertyName = "ret"
        Me.ret.HeaderText = "%Ret"
        Me.ret.MinimumWidth = 6
        Me.ret.Name = "ret"
        Me.ret.Width = 125
        '
        'impRet
        '
        Me.impRet.DataPropertyName = "impRet"
        Me.impRet.HeaderText = "Imp Retencion"
        Me.impRet.MinimumWidth = 6
        Me.impRet.Name = "impRet"
        Me.impRet.Width = 125
        '
        'subtotal
        '
        Me.subtotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.subtotal.DataPropertyName = "subtotal"
        Me.subtotal.HeaderText = "Subtotal"
        Me.subtotal.MinimumWidth = 6
        Me.subtotal.Name = "subtotal"
        Me.subtotal.ReadOnly = True
        Me.subtotal.Width = 89
        '
        'Id_Precio
        '
        Me.Id_Precio.DataPropertyName = "Id_Precio"
        Me.Id_Precio.HeaderText = "Id_Precio"
        Me.Id_Precio.MinimumWidth = 6
        Me.Id_Precio.Name = "Id_Precio"
        Me.Id_Precio.ReadOnly = True
        Me.Id_Precio.Visible = False
        Me.Id_Precio.Width = 125
        '
        'PrecioLista
        '
        Me.PrecioLista.DataPropertyName = "PrecioLista"
        Me.PrecioLista.HeaderText = "PrecioLista"
        Me.PrecioLista.MinimumWidth = 6
        Me.PrecioLista.Name = "PrecioLista"
        Me.PrecioLista.ReadOnly = True
        Me.PrecioLista.Visible = False
        Me.PrecioLista.Width = 125
        '
        'Id_Empleado
        '
        Me.Id_Empleado.DataPropertyName = "Id_Empleado"
        Me.Id_Empleado.HeaderText = "Id_Empleado"
        Me.Id_Empleado.MinimumWidth = 6
        Me.Id_Empleado.Name = "Id_Empleado"
        Me.Id_Empleado.ReadOnly = True
        Me.Id_Empleado.Visible = False
        Me.Id_Empleado.Width = 125
        '
        'PedidoTaller
        '
        Me.PedidoTaller.DataPropertyName = "PedidoTaller"
        Me.PedidoTaller.HeaderText = "PedidoTaller"
        Me.PedidoTaller.MinimumWidth = 6
        Me.PedidoTaller.Name = "PedidoTaller"
        Me.PedidoTaller.ReadOnly = True
        Me.PedidoTaller.Visible = False
        Me.PedidoTaller.Width = 125
        '
        'Movimientodet
        '
        Me.Movimientodet.DataPropertyName = "Movimiento"
        Me.Movimientodet.HeaderText = "MovimientoDet"
        Me.Movimientodet.MinimumWidth = 6
        Me.Movimientodet.Name = "Movimientodet"
        Me.Movimientodet.ReadOnly = True
        Me.Movimientodet.Visible = False
        Me.Movimientodet.Width = 125
        '
        'ColDivision
        '
        Me.ColDivision.DataPropertyName = "Division"
        Me.ColDivision.HeaderText = "Division"
        Me.ColDivision.MinimumWidth = 6
        Me.ColDivision.Name = "ColDivision"
        Me.ColDivision.Visible = False
        Me.ColDivision.Width = 125
        '
        'ColDepto
        '
        Me.ColDepto.DataPropertyName = "Depto"
        Me.ColDepto.HeaderText = "Depto"
        Me.ColDepto.MinimumWidth = 6
        Me.ColDepto.Name = "ColDepto"
        Me.ColDepto.Visible = False
        Me.ColDepto.Width = 125
        '
        'ColFamilia
        '
        Me.ColFamilia.DataPropertyName = "Familia"
        Me.ColFamilia.HeaderText = "Familia"
        Me.ColFamilia.MinimumWidth = 6
        Me.ColFamilia.Name = "ColFamilia"
        Me.ColFamilia.Visible = False
        Me.ColFamilia.Width = 125
        '
        'ColPorcSobrePedido
        '
        Me.ColPorcSobrePedido.DataPropertyName = "Porc_Sobre_Pedido"
        Me.ColPorcSobrePedido.HeaderText = "% Sobre Pedido"
        Me.ColPorcSobrePedido.MinimumWidth = 6
        Me.ColPorcSobrePedido.Name = "ColPorcSobrePedido"
        Me.ColPorcSobrePedido.Visible = False
        Me.ColPorcSobrePedido.Width = 125
        '
        'ColInventariable
        '
        Me.ColInventariable.DataPropertyName = "Inventariable"
        Me.ColInventariable.HeaderText = "Inventariable"
        Me.ColInventariable.MinimumWidth = 6
        Me.ColInventariable.Name = "ColInventariable"
        Me.ColInventariable.Visible = False
        Me.ColInventariable.Width = 125
        '
        'ColCosto
        '
        Me.ColCosto.DataPropertyName = "costo"
        Me.ColCosto.HeaderText = "Costo"
        Me.ColCosto.MinimumWidth = 6
        Me.ColCosto.Name = "ColCosto"
        Me.ColCosto.Visible = False
        Me.ColCosto.Width = 125
        '
        'Colc_ClaveProdServ
        '
        Me.Colc_ClaveProdServ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colc_ClaveProdServ.DataPropertyName = "c_ClaveProdServ"
        Me.Colc_ClaveProdServ.HeaderText = "c_ClaveProdServ"
        Me.Colc_ClaveProdServ.MinimumWidth = 6
        Me.Colc_ClaveProdServ.Name = "Colc_ClaveProdServ"
        Me.Colc_ClaveProdServ.Width = 146
        '
        'Colc_ClaveUnidad
        '
        Me.Colc_ClaveUnidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colc_ClaveUnidad.DataPropertyName = "c_ClaveUnidad"
        Me.Colc_ClaveUnidad.HeaderText = "c_ClaveUnidad"
        Me.Colc_ClaveUnidad.MinimumWidth = 6
        Me.Colc_ClaveUnidad.Name = "Colc_ClaveUnidad"
        Me.Colc_ClaveUnidad.Width = 132
        '
        'Colc_Impuesto
        '
        Me.Colc_Impuesto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colc_Impuesto.DataPropertyName = "c_Impuesto"
        Me.Colc_Impuesto.HeaderText = "c_Impuesto"
        Me.Colc_Impuesto.MinimumWidth = 6
        Me.Colc_Impuesto.Name = "Colc_Impuesto"
        Me.Colc_Impuesto.Width = 109
        '
        'Colc_TipoFactor
        '
        Me.Colc_TipoFactor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colc_TipoFactor.DataPropertyName = "c_TipoFactor"
        Me.Colc_TipoFactor.HeaderText = "c_TipoFactor"
        Me.Colc_TipoFactor.MinimumWidth = 6
        Me.Colc_TipoFactor.Name = "Colc_TipoFactor"
        Me.Colc_TipoFactor.Width = 120
        '
        'Colc_Tasa
        '
        Me.Colc_Tasa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colc_Tasa.DataPropertyName = "c_Tasa"
        Me.Colc_Tasa.HeaderText = "c_Tasa"
        Me.Colc_Tasa.MinimumWidth = 6
        Me.Colc_Tasa.Name = "Colc_Tasa"
        Me.Colc_Tasa.Width = 84
        '
        'c_ImpuestoR
        '
        Me.c_ImpuestoR.DataPropertyName = "c_ImpuestoR"
        Me.c_ImpuestoR.HeaderText = "c_ImpuestoR"
        Me.c_ImpuestoR.MinimumWidth = 6
        Me.c_ImpuestoR.Name = "c_ImpuestoR"
        Me.c_ImpuestoR.Width = 125
        '
        'c_TipoFactorR
        '
        Me.c_TipoFactorR.DataPropertyName = "c_TipoFactorR"
        Me.c_TipoFactorR.HeaderText = "c_TipoFactor"
        Me.c_TipoFactorR.MinimumWidth = 6
        Me.c_TipoFactorR.Name = "c_TipoFactorR"
        Me.c_TipoFactorR.Width = 125
        '
        'c_TasaR
        '
        Me.c_TasaR.DataPropertyName = "c_TasaR"
        Me.c_TasaR.HeaderText = "c_TasaR"
        Me.c_TasaR.MinimumWidth = 6
        Me.c_TasaR.Name = "c_TasaR"
        Me.c_TasaR.Width = 125
        '
        'FrameVenta
        '
        Me.FrameVenta.BackColor = System.Drawing.Color.White
        Me.FrameVenta.Controls.Add(Me.cboTipoDocumento)
        Me.FrameVenta.Controls.Add(Me.txtRegimenFiscal)
        Me.FrameVenta.Controls.Add(Me.txtc_RegimenFiscal)
        Me.FrameVenta.Controls.Add(Me.Label63)
        Me.FrameVenta.Controls.Add(Me.pnlTipoEntrega)
        Me.FrameVenta.Controls.Add(Me.chk_UsaIvaFrontera)
        Me.FrameVenta.Controls.Add(Me.gBoxDomicilio)
        Me.FrameVenta.Controls.Add(Me.CboMetodoPago)
        Me.FrameVenta.Controls.Add(Me.tabE)
        Me.FrameVenta.Controls.Add(Me.DpFecha)
        Me.FrameVenta.Controls.Add(Me.txtObservaciones)
        Me.FrameVenta.Controls.Add(Me.Label61)
        Me.FrameVenta.Controls.Add(Me.BtnDomicilioF)
        Me.FrameVenta.Controls.Add(Me.TxtConcepto)
        Me.FrameVenta.Controls.Add(Me.Label39)
        Me.FrameVenta.Controls.Add(Me.CboVendedor)
        Me.FrameVenta.Controls.Add(Me.Label33)
        Me.FrameVenta.Controls.Add(Me.txtOC)
        Me.FrameVenta.Controls.Add(Me.Label36)
        Me.FrameVenta.Controls.Add(Me.btnCtaBancaria)
        Me.FrameVenta.Controls.Add(Me.Label41)
        Me.FrameVenta.Controls.Add(Me.txtCtaBancaria)
        Me.FrameVenta.Controls.Add(Me.Label32)
        Me.FrameVenta.Controls.Add(Me.CboFormaPago)
        Me.FrameVenta.Controls.Add(Me.Label26)
        Me.FrameVenta.Controls.Add(Me.txtSerie)
        Me.FrameVenta.Controls.Add(Me.txtEstatusCliente)
        Me.FrameVenta.Controls.Add(Me.txtFolio)
        Me.FrameVenta.Controls.Add(Me.txtMovimiento)
        Me.FrameVenta.Controls.Add(Me.Label25)
        Me.FrameVenta.Controls.Add(Me.txtFechaVence)
        Me.FrameVenta.Controls.Add(Me.Label21)
        Me.FrameVenta.Controls.Add(Me.Label34)
        Me.FrameVenta.Controls.Add(Me.Label20)
        Me.FrameVenta.Controls.Add(Me.txtTotImporte)
        Me.FrameVenta.Controls.Add(Me.Label43)
        Me.FrameVenta.Controls.Add(Me.Label19)
        Me.FrameVenta.Controls.Add(Me.txtTotDescuentos)
        Me.FrameVenta.Controls.Add(Me.TxtRfcCliente)
        Me.FrameVenta.Controls.Add(Me.Label44)
        Me.FrameVenta.Controls.Add(Me.TxtNombreCliente)
        Me.FrameVenta.Controls.Add(Me.TxtTotImpIva)
        Me.FrameVenta.Controls.Add(Me.BtnBuscarCliente)
        Me.FrameVenta.Controls.Add(Me.Label45)
        Me.FrameVenta.Controls.Add(Me.TxtCliente)
        Me.FrameVenta.Controls.Add(Me.TxtTotSubTotal)
        Me.FrameVenta.Controls.Add(Me.Label46)
        Me.FrameVenta.Controls.Add(Me.Label9)
        Me.FrameVenta.Controls.Add(Me.TxtTotRenglones)
        Me.FrameVenta.Controls.Add(Me.TxtTotArticulos)
        Me.FrameVenta.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameVenta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameVenta.ForeColor = System.Drawing.Color.Green
        Me.FrameVenta.Location = New System.Drawing.Point(4, 4)
        Me.FrameVenta.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameVenta.Name = "FrameVenta"
        Me.FrameVenta.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameVenta.Size = New System.Drawing.Size(1693, 238)
        Me.FrameVenta.TabIndex = 466
        Me.FrameVenta.TabStop = False
        '
        'cboTipoDocumento
        '
        Me.cboTipoDocumento.BackColor = System.Drawing.Color.LightCyan
        Me.cboTipoDocumento.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
        Me.cboTipoDocumento.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.cboTipoDocumento.FormattingEnabled = True
        Me.cboTipoDocumento.Items.AddRange(New Object() {"COTIZACION", "PEDIDO_VTA"})
        Me.cboTipoDocumento.Location = New System.Drawing.Point(1291, 0)
        Me.cboTipoDocumento.Margin = New System.Windows.Forms.Padding(4)
        Me.cboTipoDocumento.MaxLength = 4
        Me.cboTipoDocumento.Name = "cboTipoDocumento"
        Me.cboTipoDocumento.Size = New System.Drawing.Size(192, 32)
        Me.cboTipoDocumento.TabIndex = 575
        Me.cboTipoDocumento.Text = "COTIZACION"
        '
        'txtRegimenFiscal
        '
        Me.txtRegimenFiscal.BackColor = System.Drawing.Color.LightCyan
        Me.txtRegimenFiscal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRegimenFiscal.Enabled = False
        Me.txtRegimenFiscal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtRegimenFiscal.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.txtRegimenFiscal.Location = New System.Drawing.Point(725, 12)
        Me.txtRegimenFiscal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRegimenFiscal.MaxLength = 60
        Me.txtRegimenFiscal.Name = "txtRegimenFiscal"
        Me.txtRegimenFiscal.Size = New System.Drawing.Size(504, 19)
        Me.txtRegimenFiscal.TabIndex = 574
        '
        'txtc_RegimenFiscal
        '
        Me.txtc_RegimenFiscal.BackColor = System.Drawing.Color.LightCyan
        Me.txtc_RegimenFiscal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtc_RegimenFiscal.Enabled = False
        Me.txtc_RegimenFiscal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtc_RegimenFiscal.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.txtc_RegimenFiscal.Location = New System.Drawing.Point(659, 12)
        Me.txtc_RegimenFiscal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtc_RegimenFiscal.MaxLength = 60
        Me.txtc_RegimenFiscal.Name = "txtc_RegimenFiscal"
        Me.txtc_RegimenFiscal.Size = New System.Drawing.Size(67, 19)
        Me.txtc_RegimenFiscal.TabIndex = 573
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label63.Location = New System.Drawing.Point(549, 12)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label63.Size = New System.Drawing.Size(107, 17)
        Me.Label63.TabIndex = 569
        Me.Label63.Text = "♦Regimen Fiscal "
        '
        'pnlTipoEntrega
        '
        Me.pnlTipoEntrega.BackColor = System.Drawing.Color.White
        Me.pnlTipoEntrega.Controls.Add(Me.Label79)
        Me.pnlTipoEntrega.Controls.Add(Me.rbReparto)
        Me.pnlTipoEntrega.Controls.Add(Me.rbCliente)
        Me.pnlTipoEntrega.Location = New System.Drawing.Point(883, 38)
        Me.pnlTipoEntrega.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlTipoEntrega.Name = "pnlTipoEntrega"
        Me.pnlTipoEntrega.Size = New System.Drawing.Size(347, 25)
        Me.pnlTipoEntrega.TabIndex = 568
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label79.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label79.Location = New System.Drawing.Point(4, 2)
        Me.Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label79.Size = New System.Drawing.Size(86, 17)
        Me.Label79.TabIndex = 555
        Me.Label79.Text = "Tipo Entrega"
        '
        'rbReparto
        '
        Me.rbReparto.AutoSize = True
        Me.rbReparto.BackColor = System.Drawing.Color.IndianRed
        Me.rbReparto.ForeColor = System.Drawing.Color.LemonChiffon
        Me.rbReparto.Location = New System.Drawing.Point(242, 5)
        Me.rbReparto.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbReparto.Name = "rbReparto"
        Me.rbReparto.Size = New System.Drawing.Size(97, 21)
        Me.rbReparto.TabIndex = 566
        Me.rbReparto.Text = "REPARTO"
        Me.rbReparto.UseVisualStyleBackColor = False
        '
        'rbCliente
        '
        Me.rbCliente.AutoSize = True
        Me.rbCliente.BackColor = System.Drawing.Color.SkyBlue
        Me.rbCliente.Checked = True
        Me.rbCliente.ForeColor = System.Drawing.Color.LemonChiffon
        Me.rbCliente.Location = New System.Drawing.Point(115, 4)
        Me.rbCliente.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbCliente.Name = "rbCliente"
        Me.rbCliente.Size = New System.Drawing.Size(92, 21)
        Me.rbCliente.TabIndex = 565
        Me.rbCliente.TabStop = True
        Me.rbCliente.Text = "CLIENTE"
        Me.rbCliente.UseVisualStyleBackColor = False
        '
        'chk_UsaIvaFrontera
        '
        Me.chk_UsaIvaFrontera.AutoSize = True
        Me.chk_UsaIvaFrontera.BackColor = System.Drawing.Color.LightBlue
        Me.chk_UsaIvaFrontera.Enabled = False
        Me.chk_UsaIvaFrontera.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_UsaIvaFrontera.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.chk_UsaIvaFrontera.Location = New System.Drawing.Point(765, 42)
        Me.chk_UsaIvaFrontera.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_UsaIvaFrontera.Name = "chk_UsaIvaFrontera"
        Me.chk_UsaIvaFrontera.Size = New System.Drawing.Size(143, 21)
        Me.chk_UsaIvaFrontera.TabIndex = 564
        Me.chk_UsaIvaFrontera.Text = "Usa Iva frontera"
        Me.chk_UsaIvaFrontera.UseVisualStyleBackColor = False
        Me.chk_UsaIvaFrontera.Visible = False
        '
        'gBoxDomicilio
        '
        Me.gBoxDomicilio.BackColor = System.Drawing.Color.White
        Me.gBoxDomicilio.Controls.Add(Me.txtcPaisCli)
        Me.gBoxDomicilio.Controls.Add(Me.txtEdoCli)
        Me.gBoxDomicilio.Controls.Add(Me.txtPaisCli)
        Me.gBoxDomicilio.Controls.Add(Me.btnActualizarDomicilioCliente)
        Me.gBoxDomicilio.Controls.Add(Me.Label54)
        Me.gBoxDomicilio.Controls.Add(Me.txtNumDirCli)
        Me.gBoxDomicilio.Controls.Add(Me.Label60)
        Me.gBoxDomicilio.Controls.Add(Me.txtCPCli)
        Me.gBoxDomicilio.Controls.Add(Me.Label59)
        Me.gBoxDomicilio.Controls.Add(Me.Label58)
        Me.gBoxDomicilio.Controls.Add(Me.Label57)
        Me.gBoxDomicilio.Controls.Add(Me.txtCiudadCli)
        Me.gBoxDomicilio.Controls.Add(Me.Label56)
        Me.gBoxDomicilio.Controls.Add(Me.txtColoniaCli)
        Me.gBoxDomicilio.Controls.Add(Me.Label55)
        Me.gBoxDomicilio.Controls.Add(Me.txtEntreCallesCli)
        Me.gBoxDomicilio.Controls.Add(Me.txtDirCli)
        Me.gBoxDomicilio.Controls.Add(Me.Label53)
        Me.gBoxDomicilio.Controls.Add(Me.btnCancelarDomicilio)
        Me.gBoxDomicilio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gBoxDomicilio.Location = New System.Drawing.Point(4, 42)
        Me.gBoxDomicilio.Margin = New System.Windows.Forms.Padding(4)
        Me.gBoxDomicilio.Name = "gBoxDomicilio"
        Me.gBoxDomicilio.Padding = New System.Windows.Forms.Padding(4)
        Me.gBoxDomicilio.Size = New System.Drawing.Size(539, 188)
        Me.gBoxDomicilio.TabIndex = 550
        Me.gBoxDomicilio.TabStop = False
        Me.gBoxDomicilio.Text = "Domicilio a Facturar :"
        Me.gBoxDomicilio.Visible = False
        '
        'txtcPaisCli
        '
        Me.txtcPaisCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.txtcPaisCli.Enabled = False
        Me.txtcPaisCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcPaisCli.Location = New System.Drawing.Point(381, 146)
        Me.txtcPaisCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcPaisCli.MaxLength = 60
        Me.txtcPaisCli.Name = "txtcPaisCli"
        Me.txtcPaisCli.Size = New System.Drawing.Size(87, 24)
        Me.txtcPaisCli.TabIndex = 572
        Me.txtcPaisCli.Visible = False
        '
        'txtEdoCli
        '
        Me.txtEdoCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.txtEdoCli.Enabled = False
        Me.txtEdoCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEdoCli.Location = New System.Drawing.Point(199, 146)
        Me.txtEdoCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEdoCli.MaxLength = 60
        Me.txtEdoCli.Name = "txtEdoCli"
        Me.txtEdoCli.Size = New System.Drawing.Size(180, 24)
        Me.txtEdoCli.TabIndex = 571
        '
        'txtPaisCli
        '
        Me.txtPaisCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.txtPaisCli.Enabled = False
        Me.txtPaisCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaisCli.Location = New System.Drawing.Point(381, 146)
        Me.txtPaisCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPaisCli.MaxLength = 60
        Me.txtPaisCli.Name = "txtPaisCli"
        Me.txtPaisCli.Size = New System.Drawing.Size(153, 24)
        Me.txtPaisCli.TabIndex = 570
        '
        'btnActualizarDomicilioCliente
        '
        Me.btnActualizarDomicilioCliente.BackColor = System.Drawing.Color.White
        Me.btnActualizarDomicilioCliente.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnActualizarDomicilioCliente.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.btnActualizarDomicilioCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActualizarDomicilioCliente.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActualizarDomicilioCliente.ForeColor = System.Drawing.Color.Black
        Me.btnActualizarDomicilioCliente.Image = CType(resources.GetObject("btnActualizarDomicilioCliente.Image"), System.Drawing.Image)
        Me.btnActualizarDomicilioCliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActualizarDomicilioCliente.Location = New System.Drawing.Point(242, 10)
        Me.btnActualizarDomicilioCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.btnActualizarDomicilioCliente.Name = "btnActualizarDomicilioCliente"
        Me.btnActualizarDomicilioCliente.Size = New System.Drawing.Size(180, 25)
        Me.btnActualizarDomicilioCliente.TabIndex = 569
        Me.btnActualizarDomicilioCliente.Text = "Actualiza Cliente"
        Me.btnActualizarDomicilioCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnActualizarDomicilioCliente.UseVisualStyleBackColor = False
        Me.btnActualizarDomicilioCliente.Visible = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Green
        Me.Label54.Location = New System.Drawing.Point(4, 75)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(89, 17)
        Me.Label54.TabIndex = 568
        Me.Label54.Text = "Entre Calles"
        '
        'txtNumDirCli
        '
        Me.txtNumDirCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.txtNumDirCli.Enabled = False
        Me.txtNumDirCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumDirCli.Location = New System.Drawing.Point(443, 71)
        Me.txtNumDirCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNumDirCli.MaxLength = 60
        Me.txtNumDirCli.Name = "txtNumDirCli"
        Me.txtNumDirCli.Size = New System.Drawing.Size(92, 24)
        Me.txtNumDirCli.TabIndex = 567
        Me.txtNumDirCli.Visible = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Green
        Me.Label60.Location = New System.Drawing.Point(405, 75)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(41, 17)
        Me.Label60.TabIndex = 566
        Me.Label60.Text = "Num"
        Me.Label60.Visible = False
        '
        'txtCPCli
        '
        Me.txtCPCli.BackColor = System.Drawing.Color.LightCyan
        Me.txtCPCli.Enabled = False
        Me.txtCPCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPCli.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.txtCPCli.Location = New System.Drawing.Point(443, 101)
        Me.txtCPCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCPCli.MaxLength = 60
        Me.txtCPCli.Name = "txtCPCli"
        Me.txtCPCli.Size = New System.Drawing.Size(95, 24)
        Me.txtCPCli.TabIndex = 564
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label59.Location = New System.Drawing.Point(407, 106)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label59.Size = New System.Drawing.Size(32, 17)
        Me.Label59.TabIndex = 565
        Me.Label59.Text = "♦CP"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Green
        Me.Label58.Location = New System.Drawing.Point(427, 130)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(35, 17)
        Me.Label58.TabIndex = 563
        Me.Label58.Text = "Pais"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Green
        Me.Label57.Location = New System.Drawing.Point(249, 130)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(56, 17)
        Me.Label57.TabIndex = 562
        Me.Label57.Text = "Estado"
        '
        'txtCiudadCli
        '
        Me.txtCiudadCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.txtCiudadCli.Enabled = False
        Me.txtCiudadCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCiudadCli.Location = New System.Drawing.Point(8, 146)
        Me.txtCiudadCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCiudadCli.MaxLength = 60
        Me.txtCiudadCli.Name = "txtCiudadCli"
        Me.txtCiudadCli.Size = New System.Drawing.Size(187, 24)
        Me.txtCiudadCli.TabIndex = 558
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Green
        Me.Label56.Location = New System.Drawing.Point(67, 130)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(56, 17)
        Me.Label56.TabIndex = 559
        Me.Label56.Text = "Ciudad"
        '
        'txtColoniaCli
        '
        Me.txtColoniaCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.txtColoniaCli.Enabled = False
        Me.txtColoniaCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColoniaCli.Location = New System.Drawing.Point(103, 100)
        Me.txtColoniaCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtColoniaCli.MaxLength = 60
        Me.txtColoniaCli.Name = "txtColoniaCli"
        Me.txtColoniaCli.Size = New System.Drawing.Size(301, 24)
        Me.txtColoniaCli.TabIndex = 556
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.txtEntreCallesCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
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
        Me.txtDirCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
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
    End Sub

End Class
