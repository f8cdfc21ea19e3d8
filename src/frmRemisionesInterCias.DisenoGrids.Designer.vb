Partial Class frmRemisionesInterCias
    Inherits System.Windows.Forms.Form

    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Friend WithEvents DpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents DpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents CboEstatusConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents CboTipoCreditoConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents imgQR As System.Windows.Forms.PictureBox
    Friend WithEvents TabCaptura As System.Windows.Forms.TabPage
    Friend WithEvents GridArti As System.Windows.Forms.DataGridView
    Friend WithEvents FrameVenta As System.Windows.Forms.GroupBox
    Friend WithEvents cboTipoDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents txtRegimenFiscal As System.Windows.Forms.TextBox
    Friend WithEvents txtc_RegimenFiscal As System.Windows.Forms.TextBox
    Friend WithEvents pnlTipoEntrega As System.Windows.Forms.Panel
    Friend WithEvents rbReparto As System.Windows.Forms.RadioButton
    Friend WithEvents rbCliente As System.Windows.Forms.RadioButton
    Friend WithEvents chk_UsaIvaFrontera As System.Windows.Forms.CheckBox
    Friend WithEvents gBoxDomicilio As System.Windows.Forms.GroupBox
    Friend WithEvents txtcPaisCli As System.Windows.Forms.TextBox
    Friend WithEvents txtEdoCli As System.Windows.Forms.TextBox
    Friend WithEvents txtPaisCli As System.Windows.Forms.TextBox
    Friend WithEvents txtNumDirCli As System.Windows.Forms.TextBox
    Friend WithEvents txtCPCli As System.Windows.Forms.TextBox
    Friend WithEvents txtCiudadCli As System.Windows.Forms.TextBox
    Friend WithEvents txtColoniaCli As System.Windows.Forms.TextBox
    Friend WithEvents cboTipoDoctoConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents ColAccion As DataGridViewButtonColumn
    Friend WithEvents ColTipoDocto As DataGridViewTextBoxColumn
    Friend WithEvents Col_solAut As DataGridViewTextBoxColumn
    Friend WithEvents ColSucursal As DataGridViewTextBoxColumn
    Friend WithEvents ColEntrega As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoServicio As DataGridViewTextBoxColumn
    Friend WithEvents ColServicio As DataGridViewTextBoxColumn
    Friend WithEvents ColReferencia As DataGridViewButtonColumn
    Friend WithEvents ColVenta As DataGridViewTextBoxColumn
    Friend WithEvents ColUUID As DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As DataGridViewTextBoxColumn
    Friend WithEvents Col_SAT_Estado As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoCanc As DataGridViewTextBoxColumn
    Friend WithEvents ColAcuseCANC As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
    Friend WithEvents ColCotizacion As DataGridViewTextBoxColumn
    Friend WithEvents ColPoliza As DataGridViewButtonColumn
    Friend WithEvents ColCPoliza As DataGridViewButtonColumn
    Friend WithEvents ColCliente As DataGridViewTextBoxColumn
    Friend WithEvents ColNombreCliente As DataGridViewTextBoxColumn
    Friend WithEvents ColConcepto As DataGridViewTextBoxColumn
    Friend WithEvents ColRenglones As DataGridViewTextBoxColumn
    Friend WithEvents ColPedida As DataGridViewTextBoxColumn
    Friend WithEvents ColSubtotal As DataGridViewTextBoxColumn
    Friend WithEvents ColImpIva As DataGridViewTextBoxColumn
    Friend WithEvents ColDescuento As DataGridViewTextBoxColumn
    Friend WithEvents ColImporte As DataGridViewTextBoxColumn
    Friend WithEvents ColMoneda As DataGridViewTextBoxColumn
    Friend WithEvents ColTC As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoCredito As DataGridViewTextBoxColumn
    Friend WithEvents ColFum As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As DataGridViewTextBoxColumn
    Friend WithEvents ColRFC As DataGridViewTextBoxColumn
    Friend WithEvents ColcMotivoCANC As DataGridViewTextBoxColumn
    Friend WithEvents ColMotivoCANC As DataGridViewTextBoxColumn
    Friend WithEvents ColUUID_RelCANC As DataGridViewTextBoxColumn
    Friend WithEvents ColSobrePedido As DataGridViewCheckBoxColumn
    Friend WithEvents ColEmpresaExistencia As DataGridViewTextBoxColumn
    Friend WithEvents CodigoArticulo As DataGridViewTextBoxColumn
    Friend WithEvents Descripcion As DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As DataGridViewTextBoxColumn
    Friend WithEvents ColDisponible As DataGridViewTextBoxColumn
    Friend WithEvents ColPendiente As DataGridViewTextBoxColumn
    Friend WithEvents UnidadVta As DataGridViewTextBoxColumn
    Friend WithEvents PrecioVta As DataGridViewTextBoxColumn
    Friend WithEvents Precio As DataGridViewTextBoxColumn
    Friend WithEvents iva As DataGridViewTextBoxColumn
    Friend WithEvents ImpIVA As DataGridViewTextBoxColumn
    Friend WithEvents Importe As DataGridViewTextBoxColumn
    Friend WithEvents PorcDscto As DataGridViewTextBoxColumn
    Friend WithEvents Dscto As DataGridViewTextBoxColumn
    Friend WithEvents ret As DataGridViewTextBoxColumn
    Friend WithEvents impRet As DataGridViewTextBoxColumn
    Friend WithEvents subtotal As DataGridViewTextBoxColumn
    Friend WithEvents Id_Precio As DataGridViewTextBoxColumn
    Friend WithEvents PrecioLista As DataGridViewTextBoxColumn
    Friend WithEvents Id_Empleado As DataGridViewTextBoxColumn
    Friend WithEvents PedidoTaller As DataGridViewTextBoxColumn
    Friend WithEvents Movimientodet As DataGridViewTextBoxColumn
    Friend WithEvents ColDivision As DataGridViewTextBoxColumn
    Friend WithEvents ColDepto As DataGridViewTextBoxColumn
    Friend WithEvents ColFamilia As DataGridViewTextBoxColumn
    Friend WithEvents ColPorcSobrePedido As DataGridViewTextBoxColumn
    Friend WithEvents ColInventariable As DataGridViewTextBoxColumn
    Friend WithEvents ColCosto As DataGridViewTextBoxColumn
    Friend WithEvents Colc_ClaveProdServ As DataGridViewTextBoxColumn
    Friend WithEvents Colc_ClaveUnidad As DataGridViewTextBoxColumn
    Friend WithEvents Colc_Impuesto As DataGridViewTextBoxColumn
    Friend WithEvents Colc_TipoFactor As DataGridViewTextBoxColumn
    Friend WithEvents Colc_Tasa As DataGridViewTextBoxColumn
    Friend WithEvents c_ImpuestoR As DataGridViewTextBoxColumn
    Friend WithEvents c_TipoFactorR As DataGridViewTextBoxColumn
    Friend WithEvents c_TasaR As DataGridViewTextBoxColumn

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRemisionesInterCias))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cboTipoDoctoConsulta.Items.AddRange(New Object() {"TODOS", "COTIZACION", "PEDIDO_VTA", "PREFACTURA", "FACTURA"})
        Me.cboTipoDoctoConsulta.Location = New System.Drawing.Point(132, 103)
        Me.cboTipoDoctoConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.cboTipoDoctoConsulta.MaxLength = 20
        Me.cboTipoDoctoConsulta.Name = "cboTipoDoctoConsulta"
        Me.cboTipoDoctoConsulta.Size = New System.Drawing.Size(248, 25)
        Me.cboTipoDoctoConsulta.TabIndex = 7
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label1.Location = New System.Drawing.Point(4, 106)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(131, 17)
        Me.Label1.TabIndex = 457
        Me.Label1.Text = "Tipo Documento :"
        Me.Barra.Location = New System.Drawing.Point(924, -2)
        Me.Barra.Margin = New System.Windows.Forms.Padding(4)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(419, 12)
        Me.Barra.TabIndex = 3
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
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DpFechaFin.Location = New System.Drawing.Point(784, 62)
        Me.DpFechaFin.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(125, 24)
        Me.DpFechaFin.TabIndex = 5
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DpFechaIni.Location = New System.Drawing.Point(784, 34)
        Me.DpFechaIni.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(125, 24)
        Me.DpFechaIni.TabIndex = 4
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
        Me.ColTipoDocto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoDocto.HeaderText = "Tipo_Docto"
        Me.ColTipoDocto.MinimumWidth = 6
        Me.ColTipoDocto.Name = "ColTipoDocto"
        Me.ColTipoDocto.Width = 110
        Me.Col_solAut.HeaderText = "Sol. Autorizacion"
        Me.Col_solAut.MinimumWidth = 6
        Me.Col_solAut.Name = "Col_solAut"
        Me.Col_solAut.Width = 125
        Me.ColSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSucursal.HeaderText = "Sucursal"
        Me.ColSucursal.MinimumWidth = 6
        Me.ColSucursal.Name = "ColSucursal"
        Me.ColSucursal.Width = 92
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
        Me.ColTipoServicio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoServicio.HeaderText = "Tipo Servicio"
        Me.ColTipoServicio.MinimumWidth = 6
        Me.ColTipoServicio.Name = "ColTipoServicio"
        Me.ColTipoServicio.Visible = False
        Me.ColServicio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColServicio.HeaderText = "Servicio"
        Me.ColServicio.MinimumWidth = 6
        Me.ColServicio.Name = "ColServicio"
        Me.ColServicio.Visible = False
        Me.ColReferencia.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColReferencia.HeaderText = "Caso"
        Me.ColReferencia.MinimumWidth = 6
        Me.ColReferencia.Name = "ColReferencia"
        Me.ColReferencia.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColReferencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColReferencia.Visible = False
        Me.ColVenta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColVenta.HeaderText = "Cve_Documento"
        Me.ColVenta.MinimumWidth = 6
        Me.ColVenta.Name = "ColVenta"
        Me.ColVenta.Width = 141
        Me.ColUUID.HeaderText = "UUID"
        Me.ColUUID.MinimumWidth = 6
        Me.ColUUID.Name = "ColUUID"
        Me.ColUUID.Width = 125
        Me.ColEstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.MinimumWidth = 6
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.Width = 84
        Me.Col_SAT_Estado.HeaderText = "Estado SAT"
        Me.Col_SAT_Estado.MinimumWidth = 8
        Me.Col_SAT_Estado.Name = "Col_SAT_Estado"
        Me.Col_SAT_Estado.Width = 150
        Me.ColTipoCanc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoCanc.HeaderText = "Es Cancelable"
        Me.ColTipoCanc.MinimumWidth = 8
        Me.ColTipoCanc.Name = "ColTipoCanc"
        Me.ColTipoCanc.Width = 117
        Me.ColAcuseCANC.HeaderText = "Acuse Cancelacion"
        Me.ColAcuseCANC.MinimumWidth = 6
        Me.ColAcuseCANC.Name = "ColAcuseCANC"
        Me.ColAcuseCANC.Width = 125
        Me.ColFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.MinimumWidth = 6
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.Width = 76
        Me.ColCotizacion.HeaderText = "Cotizacion"
        Me.ColCotizacion.MinimumWidth = 6
        Me.ColCotizacion.Name = "ColCotizacion"
        Me.ColCotizacion.Width = 125
        Me.ColPoliza.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPoliza.HeaderText = "Poliza"
        Me.ColPoliza.MinimumWidth = 6
        Me.ColPoliza.Name = "ColPoliza"
        Me.ColPoliza.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPoliza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColPoliza.Width = 75
        Me.ColCPoliza.HeaderText = "Poliza Cancelacion"
        Me.ColCPoliza.MinimumWidth = 6
        Me.ColCPoliza.Name = "ColCPoliza"
        Me.ColCPoliza.Width = 125
        Me.ColCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCliente.HeaderText = "Cliente"
        Me.ColCliente.MinimumWidth = 6
        Me.ColCliente.Name = "ColCliente"
        Me.ColCliente.Width = 80
        Me.ColNombreCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNombreCliente.HeaderText = "Nombre del Cliente"
        Me.ColNombreCliente.MinimumWidth = 6
        Me.ColNombreCliente.Name = "ColNombreCliente"
        Me.ColNombreCliente.Width = 105
        Me.ColConcepto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColConcepto.HeaderText = "Concepto"
        Me.ColConcepto.MinimumWidth = 6
        Me.ColConcepto.Name = "ColConcepto"
        Me.ColConcepto.Width = 97
        Me.ColRenglones.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRenglones.HeaderText = "Reng"
        Me.ColRenglones.MinimumWidth = 6
        Me.ColRenglones.Name = "ColRenglones"
        Me.ColRenglones.Width = 71
        Me.ColPedida.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPedida.HeaderText = "Cant_Pedida"
        Me.ColPedida.MinimumWidth = 6
        Me.ColPedida.Name = "ColPedida"
        Me.ColPedida.Width = 118
        Me.ColSubtotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSubtotal.HeaderText = "SubTotal"
        Me.ColSubtotal.MinimumWidth = 6
        Me.ColSubtotal.Name = "ColSubtotal"
        Me.ColSubtotal.Width = 94
        Me.ColImpIva.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColImpIva.HeaderText = "ImpIva"
        Me.ColImpIva.MinimumWidth = 6
        Me.ColImpIva.Name = "ColImpIva"
        Me.ColImpIva.Width = 77
        Me.ColDescuento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDescuento.HeaderText = "Descuento"
        Me.ColDescuento.MinimumWidth = 6
        Me.ColDescuento.Name = "ColDescuento"
        Me.ColDescuento.Width = 105
        Me.ColImporte.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColImporte.HeaderText = "Importe"
        Me.ColImporte.MinimumWidth = 6
        Me.ColImporte.Name = "ColImporte"
        Me.ColImporte.Width = 84
        Me.ColMoneda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMoneda.HeaderText = "Moneda"
        Me.ColMoneda.MinimumWidth = 6
        Me.ColMoneda.Name = "ColMoneda"
        Me.ColMoneda.Width = 88
        Me.ColTC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTC.HeaderText = "TC"
        Me.ColTC.MinimumWidth = 6
        Me.ColTC.Name = "ColTC"
        Me.ColTC.Width = 55
        Me.ColTipoCredito.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoCredito.HeaderText = "Tipo_Credito"
        Me.ColTipoCredito.MinimumWidth = 6
        Me.ColTipoCredito.Name = "ColTipoCredito"
        Me.ColTipoCredito.Width = 118
        Me.ColFum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.MinimumWidth = 6
        Me.ColFum.Name = "ColFum"
        Me.ColFum.Width = 64
        Me.ColId_Usuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Usuario.HeaderText = "id_Usuario"
        Me.ColId_Usuario.MinimumWidth = 6
        Me.ColId_Usuario.Name = "ColId_Usuario"
        Me.ColId_Usuario.Width = 105
        Me.ColRFC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRFC.HeaderText = "RFC"
        Me.ColRFC.MinimumWidth = 6
        Me.ColRFC.Name = "ColRFC"
        Me.ColRFC.Visible = False
        Me.ColcMotivoCANC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColcMotivoCANC.HeaderText = "cMotivoCANC"
        Me.ColcMotivoCANC.MinimumWidth = 8
        Me.ColcMotivoCANC.Name = "ColcMotivoCANC"
        Me.ColcMotivoCANC.Visible = False
        Me.ColMotivoCANC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMotivoCANC.HeaderText = "MotivoCANC"
        Me.ColMotivoCANC.MinimumWidth = 8
        Me.ColMotivoCANC.Name = "ColMotivoCANC"
        Me.ColMotivoCANC.Visible = False
        Me.ColUUID_RelCANC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColUUID_RelCANC.HeaderText = "UUID_RelCANC"
        Me.ColUUID_RelCANC.MinimumWidth = 8
        Me.ColUUID_RelCANC.Name = "ColUUID_RelCANC"
        Me.ColUUID_RelCANC.Width = 136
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
        Me.GridArti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSobrePedido, Me.ColEmpresaExistencia, Me.CodigoArticulo, Me.Descripcion, Me.Cantidad, Me.ColDisponible, Me.ColPendiente, Me.UnidadVta, Me.PrecioVta, Me.Precio, Me.iva, Me.ImpIVA, Me.Importe, Me.PorcDscto, Me.Dscto, Me.ret, Me.impRet, Me.subtotal, Me.Id_Precio, Me.PrecioLista, Me.Id_Empleado, Me.PedidoTaller, Me.Movimientodet, Me.ColDivision, Me.ColDepto, Me.ColFamilia, Me.ColPorcSobrePedido, Me.ColInventariable, Me.ColCosto, Me.Colc_ClaveProdServ, Me.Colc_ClaveUnidad, Me.Colc_Impuesto, Me.Colc_TipoFactor, Me.Colc_Tasa, Me.c_ImpuestoR, Me.c_TipoFactorR, Me.c_TasaR})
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
        Me.GridArti.Size = New System.Drawing.Size(1693, 185)
        Me.GridArti.StandardTab = True
        Me.GridArti.TabIndex = 469
        Me.ColSobrePedido.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSobrePedido.DataPropertyName = "SobrePedido"
        Me.ColSobrePedido.HeaderText = "Sobre Pedido"
        Me.ColSobrePedido.MinimumWidth = 6
        Me.ColSobrePedido.Name = "ColSobrePedido"
        Me.ColSobrePedido.ReadOnly = True
        Me.ColSobrePedido.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSobrePedido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColSobrePedido.Width = 113
        Me.ColEmpresaExistencia.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEmpresaExistencia.DataPropertyName = "Id_EmpresaExistencia"
        Me.ColEmpresaExistencia.HeaderText = "Empresa Existencia"
        Me.ColEmpresaExistencia.Name = "ColEmpresaExistencia"
        Me.ColEmpresaExistencia.Width = 146
        Me.CodigoArticulo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CodigoArticulo.DataPropertyName = "CodigoArticulo"
        Me.CodigoArticulo.HeaderText = "Articulo"
        Me.CodigoArticulo.MinimumWidth = 6
        Me.CodigoArticulo.Name = "CodigoArticulo"
        Me.CodigoArticulo.ReadOnly = True
        Me.CodigoArticulo.Width = 84
        Me.Descripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Descripcion.DataPropertyName = "Descripcion"
        Me.Descripcion.HeaderText = "Descripcion"
        Me.Descripcion.MinimumWidth = 6
        Me.Descripcion.Name = "Descripcion"
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.Width = 111
        Me.Cantidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cantidad.DataPropertyName = "Cantidad"
        Me.Cantidad.HeaderText = "Cantidad"
        Me.Cantidad.MinimumWidth = 6
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.ReadOnly = True
        Me.Cantidad.Width = 93
        Me.ColDisponible.DataPropertyName = "disponible"
        Me.ColDisponible.HeaderText = "Disponible"
        Me.ColDisponible.MinimumWidth = 6
        Me.ColDisponible.Name = "ColDisponible"
        Me.ColDisponible.Visible = False
        Me.ColDisponible.Width = 125
        Me.ColPendiente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPendiente.DataPropertyName = "cantPendiente"
        Me.ColPendiente.HeaderText = "BackOrder"
        Me.ColPendiente.Name = "ColPendiente"
        Me.ColPendiente.ReadOnly = True
        Me.ColPendiente.Width = 105
        Me.UnidadVta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.UnidadVta.DataPropertyName = "UnidadVta"
        Me.UnidadVta.HeaderText = "UnidadVta"
        Me.UnidadVta.MinimumWidth = 6
        Me.UnidadVta.Name = "UnidadVta"
        Me.UnidadVta.ReadOnly = True
        Me.UnidadVta.Width = 103
        Me.PrecioVta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PrecioVta.DataPropertyName = "PrecioVta"
        Me.PrecioVta.HeaderText = "Precio_Uni"
        Me.PrecioVta.MinimumWidth = 6
        Me.PrecioVta.Name = "PrecioVta"
        Me.PrecioVta.ReadOnly = True
        Me.PrecioVta.Width = 106
        Me.Precio.DataPropertyName = "Precio"
        Me.Precio.HeaderText = "Precio"
        Me.Precio.MinimumWidth = 8
        Me.Precio.Name = "Precio"
        Me.Precio.Visible = False
        Me.Precio.Width = 150
        Me.iva.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.iva.DataPropertyName = "iva"
        Me.iva.HeaderText = "Iva"
        Me.iva.MinimumWidth = 6
        Me.iva.Name = "iva"
        Me.iva.ReadOnly = True
        Me.iva.Width = 55
        Me.ImpIVA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ImpIVA.DataPropertyName = "ImpIVA"
        Me.ImpIVA.HeaderText = "Importe IVA"
        Me.ImpIVA.MinimumWidth = 6
        Me.ImpIVA.Name = "ImpIVA"
        Me.ImpIVA.ReadOnly = True
        Me.Importe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Importe.DataPropertyName = "Importe"
        Me.Importe.HeaderText = "Importe"
        Me.Importe.MinimumWidth = 6
        Me.Importe.Name = "Importe"
        Me.Importe.ReadOnly = True
        Me.Importe.Width = 84
        Me.PorcDscto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PorcDscto.DataPropertyName = "PorcDscto"
        Me.PorcDscto.HeaderText = "%Dto"
        Me.PorcDscto.MinimumWidth = 6
        Me.PorcDscto.Name = "PorcDscto"
        Me.PorcDscto.ReadOnly = True
        Me.PorcDscto.Width = 71
        Me.Dscto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Dscto.DataPropertyName = "Dscto"
        Me.Dscto.HeaderText = "Descuento"
        Me.Dscto.MinimumWidth = 6
        Me.Dscto.Name = "Dscto"
        Me.Dscto.ReadOnly = True
        Me.Dscto.Width = 105
        Me.ret.DataPropertyName = "ret"
        Me.ret.HeaderText = "%Ret"
        Me.ret.MinimumWidth = 6
        Me.ret.Name = "ret"
        Me.ret.Width = 125
        Me.impRet.DataPropertyName = "impRet"
        Me.impRet.HeaderText = "Imp Retencion"
        Me.impRet.MinimumWidth = 6
        Me.impRet.Name = "impRet"
        Me.impRet.Width = 125
        Me.subtotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.subtotal.DataPropertyName = "subtotal"
        Me.subtotal.HeaderText = "Subtotal"
        Me.subtotal.MinimumWidth = 6
        Me.subtotal.Name = "subtotal"
        Me.subtotal.ReadOnly = True
        Me.subtotal.Width = 89
        Me.Id_Precio.DataPropertyName = "Id_Precio"
        Me.Id_Precio.HeaderText = "Id_Precio"
        Me.Id_Precio.MinimumWidth = 6
        Me.Id_Precio.Name = "Id_Precio"
        Me.Id_Precio.ReadOnly = True
        Me.Id_Precio.Visible = False
        Me.Id_Precio.Width = 125
        Me.PrecioLista.DataPropertyName = "PrecioLista"
        Me.PrecioLista.HeaderText = "PrecioLista"
        Me.PrecioLista.MinimumWidth = 6
        Me.PrecioLista.Name = "PrecioLista"
        Me.PrecioLista.ReadOnly = True
        Me.PrecioLista.Visible = False
        Me.PrecioLista.Width = 125
        Me.Id_Empleado.DataPropertyName = "Id_Empleado"
        Me.Id_Empleado.HeaderText = "Id_Empleado"
        Me.Id_Empleado.MinimumWidth = 6
        Me.Id_Empleado.Name = "Id_Empleado"
        Me.Id_Empleado.ReadOnly = True
        Me.Id_Empleado.Visible = False
        Me.Id_Empleado.Width = 125
        Me.PedidoTaller.DataPropertyName = "PedidoTaller"
        Me.PedidoTaller.HeaderText = "PedidoTaller"
        Me.PedidoTaller.MinimumWidth = 6
        Me.PedidoTaller.Name = "PedidoTaller"
        Me.PedidoTaller.ReadOnly = True
        Me.PedidoTaller.Visible = False
        Me.PedidoTaller.Width = 125
        Me.Movimientodet.DataPropertyName = "Movimiento"
        Me.Movimientodet.HeaderText = "MovimientoDet"
        Me.Movimientodet.MinimumWidth = 6
        Me.Movimientodet.Name = "Movimientodet"
        Me.Movimientodet.ReadOnly = True
        Me.Movimientodet.Visible = False
        Me.Movimientodet.Width = 125
        Me.ColDivision.DataPropertyName = "Division"
        Me.ColDivision.HeaderText = "Division"
        Me.ColDivision.MinimumWidth = 6
        Me.ColDivision.Name = "ColDivision"
        Me.ColDivision.Visible = False
        Me.ColDivision.Width = 125
        Me.ColDepto.DataPropertyName = "Depto"
        Me.ColDepto.HeaderText = "Depto"
        Me.ColDepto.MinimumWidth = 6
        Me.ColDepto.Name = "ColDepto"
        Me.ColDepto.Visible = False
        Me.ColDepto.Width = 125
        Me.ColFamilia.DataPropertyName = "Familia"
        Me.ColFamilia.HeaderText = "Familia"
        Me.ColFamilia.MinimumWidth = 6
        Me.ColFamilia.Name = "ColFamilia"
        Me.ColFamilia.Visible = False
        Me.ColFamilia.Width = 125
        Me.ColPorcSobrePedido.DataPropertyName = "Porc_Sobre_Pedido"
        Me.ColPorcSobrePedido.HeaderText = "% Sobre Pedido"
        Me.ColPorcSobrePedido.MinimumWidth = 6
        Me.ColPorcSobrePedido.Name = "ColPorcSobrePedido"
        Me.ColPorcSobrePedido.Visible = False
        Me.ColPorcSobrePedido.Width = 125
        Me.ColInventariable.DataPropertyName = "Inventariable"
        Me.ColInventariable.HeaderText = "Inventariable"
        Me.ColInventariable.MinimumWidth = 6
        Me.ColInventariable.Name = "ColInventariable"
        Me.ColInventariable.Visible = False
        Me.ColInventariable.Width = 125
        Me.ColCosto.DataPropertyName = "costo"
        Me.ColCosto.HeaderText = "Costo"
        Me.ColCosto.MinimumWidth = 6
        Me.ColCosto.Name = "ColCosto"
        Me.ColCosto.Visible = False
        Me.ColCosto.Width = 125
        Me.Colc_ClaveProdServ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colc_ClaveProdServ.DataPropertyName = "c_ClaveProdServ"
        Me.Colc_ClaveProdServ.HeaderText = "c_ClaveProdServ"
        Me.Colc_ClaveProdServ.MinimumWidth = 6
        Me.Colc_ClaveProdServ.Name = "Colc_ClaveProdServ"
        Me.Colc_ClaveProdServ.Width = 146
        Me.Colc_ClaveUnidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colc_ClaveUnidad.DataPropertyName = "c_ClaveUnidad"
        Me.Colc_ClaveUnidad.HeaderText = "c_ClaveUnidad"
        Me.Colc_ClaveUnidad.MinimumWidth = 6
        Me.Colc_ClaveUnidad.Name = "Colc_ClaveUnidad"
        Me.Colc_ClaveUnidad.Width = 132
        Me.Colc_Impuesto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colc_Impuesto.DataPropertyName = "c_Impuesto"
        Me.Colc_Impuesto.HeaderText = "c_Impuesto"
        Me.Colc_Impuesto.MinimumWidth = 6
        Me.Colc_Impuesto.Name = "Colc_Impuesto"
        Me.Colc_Impuesto.Width = 109
        Me.Colc_TipoFactor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colc_TipoFactor.DataPropertyName = "c_TipoFactor"
        Me.Colc_TipoFactor.HeaderText = "c_TipoFactor"
        Me.Colc_TipoFactor.MinimumWidth = 6
        Me.Colc_TipoFactor.Name = "Colc_TipoFactor"
        Me.Colc_TipoFactor.Width = 120
        Me.Colc_Tasa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colc_Tasa.DataPropertyName = "c_Tasa"
        Me.Colc_Tasa.HeaderText = "c_Tasa"
        Me.Colc_Tasa.MinimumWidth = 6
        Me.Colc_Tasa.Name = "Colc_Tasa"
        Me.Colc_Tasa.Width = 84
        Me.c_ImpuestoR.DataPropertyName = "c_ImpuestoR"
        Me.c_ImpuestoR.HeaderText = "c_ImpuestoR"
        Me.c_ImpuestoR.MinimumWidth = 6
        Me.c_ImpuestoR.Name = "c_ImpuestoR"
        Me.c_ImpuestoR.Width = 125
        Me.c_TipoFactorR.DataPropertyName = "c_TipoFactorR"
        Me.c_TipoFactorR.HeaderText = "c_TipoFactor"
        Me.c_TipoFactorR.MinimumWidth = 6
        Me.c_TipoFactorR.Name = "c_TipoFactorR"
        Me.c_TipoFactorR.Width = 125
        Me.c_TasaR.DataPropertyName = "c_TasaR"
        Me.c_TasaR.HeaderText = "c_TasaR"
        Me.c_TasaR.MinimumWidth = 6
        Me.c_TasaR.Name = "c_TasaR"
        Me.c_TasaR.Width = 125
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
        Me.pnlTipoEntrega.BackColor = System.Drawing.Color.White
        Me.pnlTipoEntrega.Controls.Add(Me.Label79)
        Me.pnlTipoEntrega.Controls.Add(Me.rbReparto)
        Me.pnlTipoEntrega.Controls.Add(Me.rbCliente)
        Me.pnlTipoEntrega.Location = New System.Drawing.Point(883, 38)
        Me.pnlTipoEntrega.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlTipoEntrega.Name = "pnlTipoEntrega"
        Me.pnlTipoEntrega.Size = New System.Drawing.Size(347, 25)
        Me.pnlTipoEntrega.TabIndex = 568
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
        Me.txtEdoCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.txtEdoCli.Enabled = False
        Me.txtEdoCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEdoCli.Location = New System.Drawing.Point(199, 146)
        Me.txtEdoCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEdoCli.MaxLength = 60
        Me.txtEdoCli.Name = "txtEdoCli"
        Me.txtEdoCli.Size = New System.Drawing.Size(180, 24)
        Me.txtEdoCli.TabIndex = 571
        Me.txtPaisCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.txtPaisCli.Enabled = False
        Me.txtPaisCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaisCli.Location = New System.Drawing.Point(381, 146)
        Me.txtPaisCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPaisCli.MaxLength = 60
        Me.txtPaisCli.Name = "txtPaisCli"
        Me.txtPaisCli.Size = New System.Drawing.Size(153, 24)
        Me.txtPaisCli.TabIndex = 570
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
        Me.txtCiudadCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.txtCiudadCli.Enabled = False
        Me.txtCiudadCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCiudadCli.Location = New System.Drawing.Point(8, 146)
        Me.txtCiudadCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCiudadCli.MaxLength = 60
        Me.txtCiudadCli.Name = "txtCiudadCli"
        Me.txtCiudadCli.Size = New System.Drawing.Size(187, 24)
        Me.txtCiudadCli.TabIndex = 558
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
        Me.txtColoniaCli.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.txtColoniaCli.Enabled = False
        Me.txtColoniaCli.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColoniaCli.Location = New System.Drawing.Point(103, 100)
        Me.txtColoniaCli.Margin = New System.Windows.Forms.Padding(4)
        Me.txtColoniaCli.MaxLength = 60
        Me.txtColoniaCli.Name = "txtColoniaCli"
        Me.txtColoniaCli.Size = New System.Drawing.Size(301, 24)
        Me.txtColoniaCli.TabIndex = 556
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub
End Class
