Partial Class frmRegistroCobranzaGerente
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistroCobranzaGerente))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabConsulta = New System.Windows.Forms.TabPage()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColAccion = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColAutorizado = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColId_Cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMovimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAcuseCANC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaContable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConcepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPoliza = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColCPoliza = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRFC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColcMotivoCANC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUUID_RelCANC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.chkPorCuentaBancaria = New System.Windows.Forms.CheckBox()
        Me.imgQR = New System.Windows.Forms.PictureBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.chk_Fact_SinAcuse = New System.Windows.Forms.CheckBox()
        Me.chkFactPendTimbrar = New System.Windows.Forms.CheckBox()
        Me.btnCancelaTimbre = New System.Windows.Forms.Button()
        Me.BtnXML = New System.Windows.Forms.Button()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.BtnPDF = New System.Windows.Forms.Button()
        Me.btnTimbrar = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CboSucursalesConsultas = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboCuentasConsultas = New System.Windows.Forms.ComboBox()
        Me.cboMonedaConsulta = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.BtnBuscaClienteConsulta = New System.Windows.Forms.Button()
        Me.TxtNombreClienteConsulta = New System.Windows.Forms.TextBox()
        Me.TxtClienteConsulta = New System.Windows.Forms.TextBox()
        Me.CmdReporte = New System.Windows.Forms.Button()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.CboEstatusConsulta = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.TabCaptura = New System.Windows.Forms.TabPage()
        Me.FrameVenta = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMovimiento = New System.Windows.Forms.TextBox()
        Me.tabE = New System.Windows.Forms.TabControl()
        Me.Tab1 = New System.Windows.Forms.TabPage()
        Me.cboUsoCfdi = New System.Windows.Forms.ComboBox()
        Me.CboMoneda = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.CboUnidadVta = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtTipoCambio = New System.Windows.Forms.TextBox()
        Me.txtDescripcionServicio = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CboFormaPago = New System.Windows.Forms.ComboBox()
        Me.txtCveProdServ = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Tab2 = New System.Windows.Forms.TabPage()
        Me.listCfdiRelacionados = New System.Windows.Forms.ListBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.cboTipoRelacionCFDI = New System.Windows.Forms.ComboBox()
        Me.FrameArticulos = New System.Windows.Forms.GroupBox()
        Me.GridAplicaciones = New System.Windows.Forms.DataGridView()
        Me.ColMovimientoApl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColParcialidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaVence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiasVencidos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCve_Aplico = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Estatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblPoliza = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GridPoliza = New System.Windows.Forms.DataGridView()
        Me.colRenglon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCuentaPoliza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNombreCta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDebe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHaber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConceptoPoliza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameEncabezados = New System.Windows.Forms.GroupBox()
        Me.chkPagoDls = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.dpFContable = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtOperacion = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtTotalDepositoDolares = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNoCtaPago = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DpFecha = New System.Windows.Forms.DateTimePicker()
        Me.CboCuentas = New System.Windows.Forms.ComboBox()
        Me.TxtCliente = New System.Windows.Forms.TextBox()
        Me.BtnBuscarCliente = New System.Windows.Forms.Button()
        Me.TxtNombreCliente = New System.Windows.Forms.TextBox()
        Me.TxtRfcCliente = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtImporteAplicado = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtImporteXaplicar = New System.Windows.Forms.TextBox()
        Me.txtEstatusCliente = New System.Windows.Forms.TextBox()
        Me.TxtTotalDepositoPesos = New System.Windows.Forms.TextBox()
        Me.TxtConcepto = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.CboBancos = New System.Windows.Forms.ComboBox()
        Me.txtRfcBanco = New System.Windows.Forms.TextBox()
        Me.cboSucursal = New System.Windows.Forms.ComboBox()
        Me.txtEstatus = New System.Windows.Forms.TextBox()
        Me.FrameAcciones = New System.Windows.Forms.GroupBox()
        Me.cmdEnviarEmailContactos = New System.Windows.Forms.Button()
        Me.btnAplicar = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.btnDesaplicar = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdConsultar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.Reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SSTab.SuspendLayout()
        Me.TabConsulta.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameConsultas.SuspendLayout()
        CType(Me.imgQR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCaptura.SuspendLayout()
        Me.FrameVenta.SuspendLayout()
        Me.tabE.SuspendLayout()
        Me.Tab1.SuspendLayout()
        Me.Tab2.SuspendLayout()
        Me.FrameArticulos.SuspendLayout()
        CType(Me.GridAplicaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridPoliza, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameEncabezados.SuspendLayout()
        Me.FrameAcciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabConsulta)
        Me.SSTab.Controls.Add(Me.TabCaptura)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(5)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1561, 709)
        Me.SSTab.TabIndex = 0
        '
        'TabConsulta
        '
        Me.TabConsulta.Controls.Add(Me.Grid)
        Me.TabConsulta.Controls.Add(Me.FrameConsultas)
        Me.TabConsulta.Location = New System.Drawing.Point(4, 29)
        Me.TabConsulta.Margin = New System.Windows.Forms.Padding(5)
        Me.TabConsulta.Name = "TabConsulta"
        Me.TabConsulta.Padding = New System.Windows.Forms.Padding(5)
        Me.TabConsulta.Size = New System.Drawing.Size(1553, 676)
        Me.TabConsulta.TabIndex = 0
        Me.TabConsulta.Text = "Consulta de Informacion"
        Me.TabConsulta.UseVisualStyleBackColor = True
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAccion, Me.ColAutorizado, Me.ColId_Cuenta, Me.ColCuenta, Me.ColDescripcion, Me.ColMovimiento, Me.ColId_Sucursal, Me.ColEstatus, Me.ColUUID, Me.ColAcuseCANC, Me.ColFecha, Me.ColFechaContable, Me.ColId_Cliente, Me.ColNombreCliente, Me.ColTipo, Me.ColMoneda, Me.ColTC, Me.ColTotal, Me.ColConcepto, Me.ColPoliza, Me.ColCPoliza, Me.ColFum, Me.ColId_Usuario, Me.ColRFC, Me.ColcMotivoCANC, Me.ColUUID_RelCANC})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(5, 5)
        Me.Grid.Margin = New System.Windows.Forms.Padding(5)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(1543, 432)
        Me.Grid.StandardTab = True
        Me.Grid.TabIndex = 1
        '
        'ColAccion
        '
        Me.ColAccion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColAccion.Frozen = True
        Me.ColAccion.HeaderText = ""
        Me.ColAccion.Name = "ColAccion"
        Me.ColAccion.Width = 5
        '
        'ColAutorizado
        '
        Me.ColAutorizado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColAutorizado.HeaderText = "Autorizado"
        Me.ColAutorizado.Name = "ColAutorizado"
        Me.ColAutorizado.Width = 92
        '
        'ColId_Cuenta
        '
        Me.ColId_Cuenta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Cuenta.HeaderText = "Id"
        Me.ColId_Cuenta.Name = "ColId_Cuenta"
        Me.ColId_Cuenta.Width = 59
        '
        'ColCuenta
        '
        Me.ColCuenta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCuenta.HeaderText = "Cuenta"
        Me.ColCuenta.Name = "ColCuenta"
        Me.ColCuenta.Width = 97
        '
        'ColDescripcion
        '
        Me.ColDescripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDescripcion.HeaderText = "Descripcion"
        Me.ColDescripcion.Name = "ColDescripcion"
        Me.ColDescripcion.Width = 128
        '
        'ColMovimiento
        '
        Me.ColMovimiento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMovimiento.HeaderText = "Movimiento"
        Me.ColMovimiento.Name = "ColMovimiento"
        Me.ColMovimiento.Width = 125
        '
        'ColId_Sucursal
        '
        Me.ColId_Sucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Sucursal.HeaderText = "Id_Sucursal"
        Me.ColId_Sucursal.Name = "ColId_Sucursal"
        Me.ColId_Sucursal.Width = 130
        '
        'ColEstatus
        '
        Me.ColEstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.Name = "ColEstatus"
        '
        'ColUUID
        '
        Me.ColUUID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColUUID.HeaderText = "UUID"
        Me.ColUUID.Name = "ColUUID"
        Me.ColUUID.Width = 86
        '
        'ColAcuseCANC
        '
        Me.ColAcuseCANC.HeaderText = "AcuseCANC"
        Me.ColAcuseCANC.Name = "ColAcuseCANC"
        Me.ColAcuseCANC.Width = 91
        '
        'ColFecha
        '
        Me.ColFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.Width = 90
        '
        'ColFechaContable
        '
        Me.ColFechaContable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaContable.HeaderText = "F Contable"
        Me.ColFechaContable.Name = "ColFechaContable"
        Me.ColFechaContable.Width = 114
        '
        'ColId_Cliente
        '
        Me.ColId_Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Cliente.HeaderText = "Cliente"
        Me.ColId_Cliente.Name = "ColId_Cliente"
        Me.ColId_Cliente.Width = 94
        '
        'ColNombreCliente
        '
        Me.ColNombreCliente.HeaderText = "Nombre del Cliente"
        Me.ColNombreCliente.Name = "ColNombreCliente"
        Me.ColNombreCliente.Width = 225
        '
        'ColTipo
        '
        Me.ColTipo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipo.HeaderText = "Tipo"
        Me.ColTipo.Name = "ColTipo"
        Me.ColTipo.Width = 75
        '
        'ColMoneda
        '
        Me.ColMoneda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMoneda.HeaderText = "Moneda"
        Me.ColMoneda.Name = "ColMoneda"
        Me.ColMoneda.Width = 103
        '
        'ColTC
        '
        Me.ColTC.HeaderText = "TC"
        Me.ColTC.Name = "ColTC"
        Me.ColTC.Width = 60
        '
        'ColTotal
        '
        Me.ColTotal.HeaderText = "Total"
        Me.ColTotal.Name = "ColTotal"
        Me.ColTotal.Width = 90
        '
        'ColConcepto
        '
        Me.ColConcepto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColConcepto.HeaderText = "Concepto"
        Me.ColConcepto.Name = "ColConcepto"
        Me.ColConcepto.Width = 114
        '
        'ColPoliza
        '
        Me.ColPoliza.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPoliza.HeaderText = "Poliza"
        Me.ColPoliza.Name = "ColPoliza"
        Me.ColPoliza.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPoliza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColPoliza.Width = 87
        '
        'ColCPoliza
        '
        Me.ColCPoliza.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCPoliza.HeaderText = "PolizaCANC"
        Me.ColCPoliza.Name = "ColCPoliza"
        Me.ColCPoliza.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCPoliza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColCPoliza.Width = 131
        '
        'ColFum
        '
        Me.ColFum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.Name = "ColFum"
        Me.ColFum.Width = 77
        '
        'ColId_Usuario
        '
        Me.ColId_Usuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Usuario.HeaderText = "id_Usuario"
        Me.ColId_Usuario.Name = "ColId_Usuario"
        Me.ColId_Usuario.Width = 121
        '
        'ColRFC
        '
        Me.ColRFC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRFC.HeaderText = "RFC"
        Me.ColRFC.Name = "ColRFC"
        Me.ColRFC.Visible = False
        '
        'ColcMotivoCANC
        '
        Me.ColcMotivoCANC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColcMotivoCANC.HeaderText = "cMotivoCANC"
        Me.ColcMotivoCANC.Name = "ColcMotivoCANC"
        Me.ColcMotivoCANC.Width = 143
        '
        'ColUUID_RelCANC
        '
        Me.ColUUID_RelCANC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColUUID_RelCANC.HeaderText = "UUID_RelCANC"
        Me.ColUUID_RelCANC.Name = "ColUUID_RelCANC"
        Me.ColUUID_RelCANC.Width = 163
        '
        'FrameConsultas
        '
        Me.FrameConsultas.BackColor = System.Drawing.Color.FloralWhite
        Me.FrameConsultas.Controls.Add(Me.chkPorCuentaBancaria)
        Me.FrameConsultas.Controls.Add(Me.imgQR)
        Me.FrameConsultas.Controls.Add(Me.Label29)
        Me.FrameConsultas.Controls.Add(Me.Label75)
        Me.FrameConsultas.Controls.Add(Me.chk_Fact_SinAcuse)
        Me.FrameConsultas.Controls.Add(Me.chkFactPendTimbrar)
        Me.FrameConsultas.Controls.Add(Me.btnCancelaTimbre)
        Me.FrameConsultas.Controls.Add(Me.BtnXML)
        Me.FrameConsultas.Controls.Add(Me.Barra)
        Me.FrameConsultas.Controls.Add(Me.BtnPDF)
        Me.FrameConsultas.Controls.Add(Me.btnTimbrar)
        Me.FrameConsultas.Controls.Add(Me.Label48)
        Me.FrameConsultas.Controls.Add(Me.Label14)
        Me.FrameConsultas.Controls.Add(Me.Label4)
        Me.FrameConsultas.Controls.Add(Me.CboSucursalesConsultas)
        Me.FrameConsultas.Controls.Add(Me.Label3)
        Me.FrameConsultas.Controls.Add(Me.CboCuentasConsultas)
        Me.FrameConsultas.Controls.Add(Me.cboMonedaConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label24)
        Me.FrameConsultas.Controls.Add(Me.Label8)
        Me.FrameConsultas.Controls.Add(Me.BtnBuscaClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.TxtNombreClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.TxtClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.CmdReporte)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFin)
        Me.FrameConsultas.Controls.Add(Me.DpFechaIni)
        Me.FrameConsultas.Controls.Add(Me.BtnExporta_a_Excel)
        Me.FrameConsultas.Controls.Add(Me.CboEstatusConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.ForeColor = System.Drawing.Color.FromArgb(0, 64, 0)
        Me.FrameConsultas.Location = New System.Drawing.Point(5, 450)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(5)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(5)
        Me.FrameConsultas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConsultas.Size = New System.Drawing.Size(1543, 221)
        Me.FrameConsultas.TabIndex = 2
        Me.FrameConsultas.TabStop = False
        '
        'chkPorCuentaBancaria
        '
        Me.chkPorCuentaBancaria.AutoSize = True
        Me.chkPorCuentaBancaria.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPorCuentaBancaria.ForeColor = System.Drawing.Color.Green
        Me.chkPorCuentaBancaria.Location = New System.Drawing.Point(154, 91)
        Me.chkPorCuentaBancaria.Margin = New System.Windows.Forms.Padding(5)
        Me.chkPorCuentaBancaria.Name = "chkPorCuentaBancaria"
        Me.chkPorCuentaBancaria.Size = New System.Drawing.Size(280, 25)
        Me.chkPorCuentaBancaria.TabIndex = 579
        Me.chkPorCuentaBancaria.Text = "Mostrar Por Cuenta Bancaria"
        Me.chkPorCuentaBancaria.UseVisualStyleBackColor = True
        '
        'imgQR
        '
        Me.imgQR.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgQR.BackColor = System.Drawing.Color.White
        Me.imgQR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgQR.Location = New System.Drawing.Point(1074, 91)
        Me.imgQR.Margin = New System.Windows.Forms.Padding(5)
        Me.imgQR.Name = "imgQR"
        Me.imgQR.Size = New System.Drawing.Size(56, 30)
        Me.imgQR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgQR.TabIndex = 578
        Me.imgQR.TabStop = False
        Me.imgQR.Visible = False
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label29.ForeColor = System.Drawing.Color.Green
        Me.Label29.Location = New System.Drawing.Point(5, 109)
        Me.Label29.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(146, 38)
        Me.Label29.TabIndex = 575
        Me.Label29.Text = "Banco Destino"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Green
        Me.Label75.Location = New System.Drawing.Point(761, 94)
        Me.Label75.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label75.Size = New System.Drawing.Size(241, 21)
        Me.Label75.TabIndex = 574
        Me.Label75.Text = "_____________________"
        '
        'chk_Fact_SinAcuse
        '
        Me.chk_Fact_SinAcuse.AutoSize = True
        Me.chk_Fact_SinAcuse.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Fact_SinAcuse.ForeColor = System.Drawing.Color.Green
        Me.chk_Fact_SinAcuse.Location = New System.Drawing.Point(778, 151)
        Me.chk_Fact_SinAcuse.Margin = New System.Windows.Forms.Padding(5)
        Me.chk_Fact_SinAcuse.Name = "chk_Fact_SinAcuse"
        Me.chk_Fact_SinAcuse.Size = New System.Drawing.Size(174, 25)
        Me.chk_Fact_SinAcuse.TabIndex = 573
        Me.chk_Fact_SinAcuse.Text = "Pagos sin Acuse"
        Me.chk_Fact_SinAcuse.UseVisualStyleBackColor = True
        '
        'chkFactPendTimbrar
        '
        Me.chkFactPendTimbrar.AutoSize = True
        Me.chkFactPendTimbrar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFactPendTimbrar.ForeColor = System.Drawing.Color.Green
        Me.chkFactPendTimbrar.Location = New System.Drawing.Point(778, 122)
        Me.chkFactPendTimbrar.Margin = New System.Windows.Forms.Padding(5)
        Me.chkFactPendTimbrar.Name = "chkFactPendTimbrar"
        Me.chkFactPendTimbrar.Size = New System.Drawing.Size(189, 25)
        Me.chkFactPendTimbrar.TabIndex = 572
        Me.chkFactPendTimbrar.Text = "Pagos sin Timbrar"
        Me.chkFactPendTimbrar.UseVisualStyleBackColor = True
        '
        'btnCancelaTimbre
        '
        Me.btnCancelaTimbre.BackColor = System.Drawing.Color.Black
        Me.btnCancelaTimbre.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnCancelaTimbre.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.btnCancelaTimbre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelaTimbre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelaTimbre.ForeColor = System.Drawing.Color.White
        Me.btnCancelaTimbre.Image = CType(resources.GetObject("btnCancelaTimbre.Image"), System.Drawing.Image)
        Me.btnCancelaTimbre.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelaTimbre.Location = New System.Drawing.Point(1346, 17)
        Me.btnCancelaTimbre.Margin = New System.Windows.Forms.Padding(5)
        Me.btnCancelaTimbre.Name = "btnCancelaTimbre"
        Me.btnCancelaTimbre.Size = New System.Drawing.Size(155, 55)
        Me.btnCancelaTimbre.TabIndex = 570
        Me.btnCancelaTimbre.Tag = ""
        Me.btnCancelaTimbre.Text = "Cancelar Timbre"
        Me.btnCancelaTimbre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelaTimbre.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelaTimbre.UseVisualStyleBackColor = False
        '
        'BtnXML
        '
        Me.BtnXML.BackColor = System.Drawing.Color.White
        Me.BtnXML.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnXML.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.BtnXML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnXML.Image = CType(resources.GetObject("BtnXML.Image"), System.Drawing.Image)
        Me.BtnXML.Location = New System.Drawing.Point(1187, 74)
        Me.BtnXML.Margin = New System.Windows.Forms.Padding(5)
        Me.BtnXML.Name = "BtnXML"
        Me.BtnXML.Size = New System.Drawing.Size(155, 67)
        Me.BtnXML.TabIndex = 571
        Me.BtnXML.Text = "XML"
        Me.BtnXML.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnXML.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnXML.UseVisualStyleBackColor = False
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(1087, 0)
        Me.Barra.Margin = New System.Windows.Forms.Padding(5)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(414, 14)
        Me.Barra.TabIndex = 3
        '
        'BtnPDF
        '
        Me.BtnPDF.BackColor = System.Drawing.Color.White
        Me.BtnPDF.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnPDF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.BtnPDF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPDF.Image = CType(resources.GetObject("BtnPDF.Image"), System.Drawing.Image)
        Me.BtnPDF.Location = New System.Drawing.Point(1346, 74)
        Me.BtnPDF.Margin = New System.Windows.Forms.Padding(5)
        Me.BtnPDF.Name = "BtnPDF"
        Me.BtnPDF.Size = New System.Drawing.Size(155, 67)
        Me.BtnPDF.TabIndex = 568
        Me.BtnPDF.Text = "PDF"
        Me.BtnPDF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnPDF.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnPDF.UseVisualStyleBackColor = False
        '
        'btnTimbrar
        '
        Me.btnTimbrar.BackColor = System.Drawing.Color.Black
        Me.btnTimbrar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnTimbrar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.btnTimbrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTimbrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTimbrar.ForeColor = System.Drawing.Color.White
        Me.btnTimbrar.Image = CType(resources.GetObject("btnTimbrar.Image"), System.Drawing.Image)
        Me.btnTimbrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTimbrar.Location = New System.Drawing.Point(1182, 19)
        Me.btnTimbrar.Margin = New System.Windows.Forms.Padding(5)
        Me.btnTimbrar.Name = "btnTimbrar"
        Me.btnTimbrar.Size = New System.Drawing.Size(155, 55)
        Me.btnTimbrar.TabIndex = 569
        Me.btnTimbrar.Text = "Timbrar"
        Me.btnTimbrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTimbrar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTimbrar.UseVisualStyleBackColor = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Green
        Me.Label48.Location = New System.Drawing.Point(730, 0)
        Me.Label48.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(246, 21)
        Me.Label48.TabIndex = 567
        Me.Label48.Text = "Mostrar  :______________"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Green
        Me.Label14.Location = New System.Drawing.Point(768, 66)
        Me.Label14.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(38, 21)
        Me.Label14.TabIndex = 566
        Me.Label14.Text = "A  :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(766, 31)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(39, 21)
        Me.Label4.TabIndex = 565
        Me.Label4.Text = "De:"
        '
        'CboSucursalesConsultas
        '
        Me.CboSucursalesConsultas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursalesConsultas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSucursalesConsultas.FormattingEnabled = True
        Me.CboSucursalesConsultas.Location = New System.Drawing.Point(154, 26)
        Me.CboSucursalesConsultas.Margin = New System.Windows.Forms.Padding(5)
        Me.CboSucursalesConsultas.MaxLength = 4
        Me.CboSucursalesConsultas.Name = "CboSucursalesConsultas"
        Me.CboSucursalesConsultas.Size = New System.Drawing.Size(233, 29)
        Me.CboSucursalesConsultas.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(53, 31)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(83, 21)
        Me.Label3.TabIndex = 536
        Me.Label3.Text = "Sucursal"
        '
        'CboCuentasConsultas
        '
        Me.CboCuentasConsultas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCuentasConsultas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboCuentasConsultas.FormattingEnabled = True
        Me.CboCuentasConsultas.Location = New System.Drawing.Point(154, 119)
        Me.CboCuentasConsultas.Margin = New System.Windows.Forms.Padding(5)
        Me.CboCuentasConsultas.MaxLength = 4
        Me.CboCuentasConsultas.Name = "CboCuentasConsultas"
        Me.CboCuentasConsultas.Size = New System.Drawing.Size(550, 29)
        Me.CboCuentasConsultas.TabIndex = 4
        '
        'cboMonedaConsulta
        '
        Me.cboMonedaConsulta.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.cboMonedaConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonedaConsulta.FormattingEnabled = True
        Me.cboMonedaConsulta.Items.AddRange(New Object() {"PESOS", "DOLARES"})
        Me.cboMonedaConsulta.Location = New System.Drawing.Point(154, 61)
        Me.cboMonedaConsulta.Margin = New System.Windows.Forms.Padding(5)
        Me.cboMonedaConsulta.MaxLength = 20
        Me.cboMonedaConsulta.Name = "cboMonedaConsulta"
        Me.cboMonedaConsulta.Size = New System.Drawing.Size(233, 28)
        Me.cboMonedaConsulta.TabIndex = 11
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Green
        Me.Label24.Location = New System.Drawing.Point(58, 65)
        Me.Label24.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(78, 21)
        Me.Label24.TabIndex = 468
        Me.Label24.Text = "Moneda"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(62, 166)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 21)
        Me.Label8.TabIndex = 466
        Me.Label8.Text = "Cliente"
        '
        'BtnBuscaClienteConsulta
        '
        Me.BtnBuscaClienteConsulta.Image = CType(resources.GetObject("BtnBuscaClienteConsulta.Image"), System.Drawing.Image)
        Me.BtnBuscaClienteConsulta.Location = New System.Drawing.Point(242, 158)
        Me.BtnBuscaClienteConsulta.Margin = New System.Windows.Forms.Padding(5)
        Me.BtnBuscaClienteConsulta.Name = "BtnBuscaClienteConsulta"
        Me.BtnBuscaClienteConsulta.Size = New System.Drawing.Size(31, 35)
        Me.BtnBuscaClienteConsulta.TabIndex = 6
        Me.BtnBuscaClienteConsulta.UseVisualStyleBackColor = True
        '
        'TxtNombreClienteConsulta
        '
        Me.TxtNombreClienteConsulta.BackColor = System.Drawing.Color.White
        Me.TxtNombreClienteConsulta.Enabled = False
        Me.TxtNombreClienteConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreClienteConsulta.Location = New System.Drawing.Point(277, 161)
        Me.TxtNombreClienteConsulta.Margin = New System.Windows.Forms.Padding(5)
        Me.TxtNombreClienteConsulta.Name = "TxtNombreClienteConsulta"
        Me.TxtNombreClienteConsulta.Size = New System.Drawing.Size(425, 27)
        Me.TxtNombreClienteConsulta.TabIndex = 7
        Me.TxtNombreClienteConsulta.TabStop = False
        '
        'TxtClienteConsulta
        '
        Me.TxtClienteConsulta.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.TxtClienteConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtClienteConsulta.Location = New System.Drawing.Point(154, 161)
        Me.TxtClienteConsulta.Margin = New System.Windows.Forms.Padding(5)
        Me.TxtClienteConsulta.MaxLength = 6
        Me.TxtClienteConsulta.Name = "TxtClienteConsulta"
        Me.TxtClienteConsulta.Size = New System.Drawing.Size(89, 27)
        Me.TxtClienteConsulta.TabIndex = 5
        Me.TxtClienteConsulta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmdReporte
        '
        Me.CmdReporte.BackColor = System.Drawing.Color.White
        Me.CmdReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.CmdReporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdReporte.Image = CType(resources.GetObject("CmdReporte.Image"), System.Drawing.Image)
        Me.CmdReporte.Location = New System.Drawing.Point(1187, 145)
        Me.CmdReporte.Margin = New System.Windows.Forms.Padding(5)
        Me.CmdReporte.Name = "CmdReporte"
        Me.CmdReporte.Size = New System.Drawing.Size(155, 67)
        Me.CmdReporte.TabIndex = 13
        Me.CmdReporte.Text = "Reporte"
        Me.CmdReporte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdReporte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdReporte.UseVisualStyleBackColor = False
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(817, 62)
        Me.DpFechaFin.Margin = New System.Windows.Forms.Padding(5)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(136, 26)
        Me.DpFechaFin.TabIndex = 9
        '
        'DpFechaIni
        '
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIni.Location = New System.Drawing.Point(817, 25)
        Me.DpFechaIni.Margin = New System.Windows.Forms.Padding(5)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(136, 26)
        Me.DpFechaIni.TabIndex = 8
        '
        'BtnExporta_a_Excel
        '
        Me.BtnExporta_a_Excel.BackColor = System.Drawing.Color.White
        Me.BtnExporta_a_Excel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnExporta_a_Excel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnExporta_a_Excel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.BtnExporta_a_Excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExporta_a_Excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExporta_a_Excel.Image = CType(resources.GetObject("BtnExporta_a_Excel.Image"), System.Drawing.Image)
        Me.BtnExporta_a_Excel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(1346, 145)
        Me.BtnExporta_a_Excel.Margin = New System.Windows.Forms.Padding(5)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(156, 67)
        Me.BtnExporta_a_Excel.TabIndex = 14
        Me.BtnExporta_a_Excel.Text = "&Exportar Excel"
        Me.BtnExporta_a_Excel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExporta_a_Excel.UseVisualStyleBackColor = False
        '
        'CboEstatusConsulta
        '
        Me.CboEstatusConsulta.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.CboEstatusConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEstatusConsulta.FormattingEnabled = True
        Me.CboEstatusConsulta.Items.AddRange(New Object() {"TODOS", "CAPTURA", "ACTUALIZAD", "CANCELADO"})
        Me.CboEstatusConsulta.Location = New System.Drawing.Point(490, 30)
        Me.CboEstatusConsulta.Margin = New System.Windows.Forms.Padding(5)
        Me.CboEstatusConsulta.MaxLength = 20
        Me.CboEstatusConsulta.Name = "CboEstatusConsulta"
        Me.CboEstatusConsulta.Size = New System.Drawing.Size(166, 28)
        Me.CboEstatusConsulta.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(413, 35)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(73, 21)
        Me.Label6.TabIndex = 82
        Me.Label6.Text = "Estatus"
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
        Me.cmdRefrescar.Location = New System.Drawing.Point(1030, 145)
        Me.cmdRefrescar.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(155, 67)
        Me.cmdRefrescar.TabIndex = 12
        Me.cmdRefrescar.Text = "Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'TabCaptura
        '
        Me.TabCaptura.Controls.Add(Me.FrameVenta)
        Me.TabCaptura.Location = New System.Drawing.Point(4, 29)
        Me.TabCaptura.Margin = New System.Windows.Forms.Padding(5)
        Me.TabCaptura.Name = "TabCaptura"
        Me.TabCaptura.Padding = New System.Windows.Forms.Padding(5)
        Me.TabCaptura.Size = New System.Drawing.Size(1553, 676)
        Me.TabCaptura.TabIndex = 1
        Me.TabCaptura.Text = "Captura de Informacion"
        Me.TabCaptura.UseVisualStyleBackColor = True
        '
        'FrameVenta
        '
        Me.FrameVenta.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.FrameVenta.Controls.Add(Me.Label7)
        Me.FrameVenta.Controls.Add(Me.txtMovimiento)
        Me.FrameVenta.Controls.Add(Me.tabE)
        Me.FrameVenta.Controls.Add(Me.FrameArticulos)
        Me.FrameVenta.Controls.Add(Me.FrameEncabezados)
        Me.FrameVenta.Controls.Add(Me.txtEstatus)
        Me.FrameVenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FrameVenta.Location = New System.Drawing.Point(5, 5)
        Me.FrameVenta.Margin = New System.Windows.Forms.Padding(5)
        Me.FrameVenta.Name = "FrameVenta"
        Me.FrameVenta.Padding = New System.Windows.Forms.Padding(5)
        Me.FrameVenta.Size = New System.Drawing.Size(1543, 666)
        Me.FrameVenta.TabIndex = 466
        Me.FrameVenta.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(1063, 1)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(66, 21)
        Me.Label7.TabIndex = 642
        Me.Label7.Text = "Estatus"
        '
        'txtMovimiento
        '
        Me.txtMovimiento.BackColor = System.Drawing.Color.White
        Me.txtMovimiento.Enabled = False
        Me.txtMovimiento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMovimiento.Location = New System.Drawing.Point(794, -2)
        Me.txtMovimiento.Margin = New System.Windows.Forms.Padding(5)
        Me.txtMovimiento.Name = "txtMovimiento"
        Me.txtMovimiento.ReadOnly = True
        Me.txtMovimiento.Size = New System.Drawing.Size(190, 27)
        Me.txtMovimiento.TabIndex = 34
        Me.txtMovimiento.TabStop = False
        Me.txtMovimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMovimiento.Visible = False
        '
        'tabE
        '
        Me.tabE.Controls.Add(Me.Tab1)
        Me.tabE.Controls.Add(Me.Tab2)
        Me.tabE.Location = New System.Drawing.Point(557, 12)
        Me.tabE.Margin = New System.Windows.Forms.Padding(5)
        Me.tabE.Name = "tabE"
        Me.tabE.SelectedIndex = 0
        Me.tabE.Size = New System.Drawing.Size(545, 181)
        Me.tabE.TabIndex = 642
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.cboUsoCfdi)
        Me.Tab1.Controls.Add(Me.CboMoneda)
        Me.Tab1.Controls.Add(Me.Label37)
        Me.Tab1.Controls.Add(Me.CboUnidadVta)
        Me.Tab1.Controls.Add(Me.Label42)
        Me.Tab1.Controls.Add(Me.txtTipoCambio)
        Me.Tab1.Controls.Add(Me.txtDescripcionServicio)
        Me.Tab1.Controls.Add(Me.Label15)
        Me.Tab1.Controls.Add(Me.Label73)
        Me.Tab1.Controls.Add(Me.Label2)
        Me.Tab1.Controls.Add(Me.Label11)
        Me.Tab1.Controls.Add(Me.CboFormaPago)
        Me.Tab1.Controls.Add(Me.txtCveProdServ)
        Me.Tab1.Controls.Add(Me.Label13)
        Me.Tab1.Location = New System.Drawing.Point(4, 29)
        Me.Tab1.Margin = New System.Windows.Forms.Padding(5)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Windows.Forms.Padding(5)
        Me.Tab1.Size = New System.Drawing.Size(537, 148)
        Me.Tab1.TabIndex = 0
        Me.Tab1.Text = "General"
        Me.Tab1.UseVisualStyleBackColor = True
        '
        'cboUsoCfdi
        '
        Me.cboUsoCfdi.BackColor = System.Drawing.Color.LightCyan
        Me.cboUsoCfdi.Enabled = False
        Me.cboUsoCfdi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUsoCfdi.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.cboUsoCfdi.FormattingEnabled = True
        Me.cboUsoCfdi.Location = New System.Drawing.Point(108, 5)
        Me.cboUsoCfdi.Margin = New System.Windows.Forms.Padding(5)
        Me.cboUsoCfdi.MaxLength = 4
        Me.cboUsoCfdi.Name = "cboUsoCfdi"
        Me.cboUsoCfdi.Size = New System.Drawing.Size(410, 29)
        Me.cboUsoCfdi.TabIndex = 636
        '
        'CboMoneda
        '
        Me.CboMoneda.BackColor = System.Drawing.Color.LightCyan
        Me.CboMoneda.Enabled = False
        Me.CboMoneda.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMoneda.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.CboMoneda.FormattingEnabled = True
        Me.CboMoneda.Location = New System.Drawing.Point(108, 107)
        Me.CboMoneda.Margin = New System.Windows.Forms.Padding(5)
        Me.CboMoneda.MaxLength = 4
        Me.CboMoneda.Name = "CboMoneda"
        Me.CboMoneda.Size = New System.Drawing.Size(256, 29)
        Me.CboMoneda.TabIndex = 631
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label37.Location = New System.Drawing.Point(-1, 10)
        Me.Label37.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(94, 21)
        Me.Label37.TabIndex = 635
        Me.Label37.Text = "♦Uso CFDI "
        '
        'CboUnidadVta
        '
        Me.CboUnidadVta.BackColor = System.Drawing.Color.LightCyan
        Me.CboUnidadVta.Enabled = False
        Me.CboUnidadVta.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboUnidadVta.FormattingEnabled = True
        Me.CboUnidadVta.Location = New System.Drawing.Point(402, 72)
        Me.CboUnidadVta.Margin = New System.Windows.Forms.Padding(5)
        Me.CboUnidadVta.MaxLength = 4
        Me.CboUnidadVta.Name = "CboUnidadVta"
        Me.CboUnidadVta.Size = New System.Drawing.Size(114, 29)
        Me.CboUnidadVta.TabIndex = 628
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label42.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label42.Location = New System.Drawing.Point(325, 78)
        Me.Label42.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(70, 21)
        Me.Label42.TabIndex = 627
        Me.Label42.Text = "♦Unidad"
        '
        'txtTipoCambio
        '
        Me.txtTipoCambio.BackColor = System.Drawing.Color.White
        Me.txtTipoCambio.Enabled = False
        Me.txtTipoCambio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoCambio.Location = New System.Drawing.Point(397, 106)
        Me.txtTipoCambio.Margin = New System.Windows.Forms.Padding(5)
        Me.txtTipoCambio.Name = "txtTipoCambio"
        Me.txtTipoCambio.Size = New System.Drawing.Size(119, 27)
        Me.txtTipoCambio.TabIndex = 10
        Me.txtTipoCambio.TabStop = False
        Me.txtTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDescripcionServicio
        '
        Me.txtDescripcionServicio.BackColor = System.Drawing.Color.Azure
        Me.txtDescripcionServicio.Enabled = False
        Me.txtDescripcionServicio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcionServicio.Location = New System.Drawing.Point(334, 36)
        Me.txtDescripcionServicio.Margin = New System.Windows.Forms.Padding(5)
        Me.txtDescripcionServicio.MaxLength = 300
        Me.txtDescripcionServicio.Name = "txtDescripcionServicio"
        Me.txtDescripcionServicio.Size = New System.Drawing.Size(185, 27)
        Me.txtDescripcionServicio.TabIndex = 629
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label15.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label15.Location = New System.Drawing.Point(365, 110)
        Me.Label15.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(30, 21)
        Me.Label15.TabIndex = 634
        Me.Label15.Text = "TC"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label73.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label73.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label73.Location = New System.Drawing.Point(-5, 47)
        Me.Label73.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label73.Size = New System.Drawing.Size(111, 21)
        Me.Label73.TabIndex = 626
        Me.Label73.Text = "♦CveProdServ"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(-5, 77)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(107, 21)
        Me.Label2.TabIndex = 575
        Me.Label2.Text = "♦Forma Pago"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label11.Location = New System.Drawing.Point(229, 42)
        Me.Label11.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(105, 21)
        Me.Label11.TabIndex = 630
        Me.Label11.Text = "♦Descripcion"
        '
        'CboFormaPago
        '
        Me.CboFormaPago.BackColor = System.Drawing.Color.LightCyan
        Me.CboFormaPago.Enabled = False
        Me.CboFormaPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboFormaPago.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.CboFormaPago.FormattingEnabled = True
        Me.CboFormaPago.Location = New System.Drawing.Point(108, 73)
        Me.CboFormaPago.Margin = New System.Windows.Forms.Padding(5)
        Me.CboFormaPago.Name = "CboFormaPago"
        Me.CboFormaPago.Size = New System.Drawing.Size(215, 29)
        Me.CboFormaPago.TabIndex = 574
        '
        'txtCveProdServ
        '
        Me.txtCveProdServ.BackColor = System.Drawing.Color.LightCyan
        Me.txtCveProdServ.Enabled = False
        Me.txtCveProdServ.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCveProdServ.Location = New System.Drawing.Point(108, 37)
        Me.txtCveProdServ.Margin = New System.Windows.Forms.Padding(5)
        Me.txtCveProdServ.Name = "txtCveProdServ"
        Me.txtCveProdServ.Size = New System.Drawing.Size(118, 28)
        Me.txtCveProdServ.TabIndex = 625
        Me.txtCveProdServ.TabStop = False
        Me.txtCveProdServ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label13.Location = New System.Drawing.Point(-2, 109)
        Me.Label13.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(82, 21)
        Me.Label13.TabIndex = 633
        Me.Label13.Text = "♦Moneda "
        '
        'Tab2
        '
        Me.Tab2.Controls.Add(Me.listCfdiRelacionados)
        Me.Tab2.Controls.Add(Me.btnAdd)
        Me.Tab2.Controls.Add(Me.Label76)
        Me.Tab2.Controls.Add(Me.btnDel)
        Me.Tab2.Controls.Add(Me.cboTipoRelacionCFDI)
        Me.Tab2.Location = New System.Drawing.Point(4, 29)
        Me.Tab2.Margin = New System.Windows.Forms.Padding(5)
        Me.Tab2.Name = "Tab2"
        Me.Tab2.Padding = New System.Windows.Forms.Padding(5)
        Me.Tab2.Size = New System.Drawing.Size(537, 148)
        Me.Tab2.TabIndex = 1
        Me.Tab2.Text = "CFDI Relacionados"
        Me.Tab2.UseVisualStyleBackColor = True
        '
        'listCfdiRelacionados
        '
        Me.listCfdiRelacionados.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.listCfdiRelacionados.ForeColor = System.Drawing.Color.RoyalBlue
        Me.listCfdiRelacionados.FormattingEnabled = True
        Me.listCfdiRelacionados.ItemHeight = 20
        Me.listCfdiRelacionados.Location = New System.Drawing.Point(10, 42)
        Me.listCfdiRelacionados.Margin = New System.Windows.Forms.Padding(5)
        Me.listCfdiRelacionados.Name = "listCfdiRelacionados"
        Me.listCfdiRelacionados.Size = New System.Drawing.Size(372, 62)
        Me.listCfdiRelacionados.TabIndex = 562
        '
        'btnAdd
        '
        Me.btnAdd.Enabled = False
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me.btnAdd.ForeColor = System.Drawing.Color.Blue
        Me.btnAdd.Location = New System.Drawing.Point(390, 43)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(5)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(110, 41)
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
        Me.Label76.Location = New System.Drawing.Point(0, 2)
        Me.Label76.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label76.Size = New System.Drawing.Size(161, 21)
        Me.Label76.TabIndex = 561
        Me.Label76.Text = "♦Tipo Relacion CFDI"
        '
        'btnDel
        '
        Me.btnDel.Enabled = False
        Me.btnDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDel.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me.btnDel.ForeColor = System.Drawing.Color.Red
        Me.btnDel.Location = New System.Drawing.Point(390, 85)
        Me.btnDel.Margin = New System.Windows.Forms.Padding(5)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(110, 37)
        Me.btnDel.TabIndex = 558
        Me.btnDel.Text = "- Eliminar"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'cboTipoRelacionCFDI
        '
        Me.cboTipoRelacionCFDI.BackColor = System.Drawing.Color.LightCyan
        Me.cboTipoRelacionCFDI.Enabled = False
        Me.cboTipoRelacionCFDI.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoRelacionCFDI.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.cboTipoRelacionCFDI.FormattingEnabled = True
        Me.cboTipoRelacionCFDI.Location = New System.Drawing.Point(157, 2)
        Me.cboTipoRelacionCFDI.Margin = New System.Windows.Forms.Padding(5)
        Me.cboTipoRelacionCFDI.Name = "cboTipoRelacionCFDI"
        Me.cboTipoRelacionCFDI.Size = New System.Drawing.Size(350, 29)
        Me.cboTipoRelacionCFDI.TabIndex = 560
        '
        'FrameArticulos
        '
        Me.FrameArticulos.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.FrameArticulos.Controls.Add(Me.GridAplicaciones)
        Me.FrameArticulos.Controls.Add(Me.lblPoliza)
        Me.FrameArticulos.Controls.Add(Me.Label25)
        Me.FrameArticulos.Controls.Add(Me.GridPoliza)
        Me.FrameArticulos.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameArticulos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameArticulos.Location = New System.Drawing.Point(5, 234)
        Me.FrameArticulos.Margin = New System.Windows.Forms.Padding(5)
        Me.FrameArticulos.Name = "FrameArticulos"
        Me.FrameArticulos.Padding = New System.Windows.Forms.Padding(5)
        Me.FrameArticulos.Size = New System.Drawing.Size(1533, 421)
        Me.FrameArticulos.TabIndex = 45
        Me.FrameArticulos.TabStop = False
        Me.FrameArticulos.Text = "Detalle de la Poliza Contable"
        '
        'GridAplicaciones
        '
        Me.GridAplicaciones.AllowUserToAddRows = False
        Me.GridAplicaciones.AllowUserToDeleteRows = False
        Me.GridAplicaciones.BackgroundColor = System.Drawing.Color.White
        Me.GridAplicaciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GridAplicaciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridAplicaciones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMovimientoApl, Me.DataGridViewTextBoxColumn2, Me.ColParcialidad, Me.ColFechaVence, Me.ColFechaPago, Me.ColDiasVencidos, Me.Documento, Me.DataGridViewTextBoxColumn3, Me.ColCve_Aplico, Me.colNumero, Me.Estatus, Me.Cargo, Me.Abono, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn15})
        Me.GridAplicaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridAplicaciones.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridAplicaciones.Location = New System.Drawing.Point(5, 228)
        Me.GridAplicaciones.Margin = New System.Windows.Forms.Padding(5)
        Me.GridAplicaciones.Name = "GridAplicaciones"
        Me.GridAplicaciones.Size = New System.Drawing.Size(1523, 188)
        Me.GridAplicaciones.TabIndex = 551
        '
        'ColMovimientoApl
        '
        Me.ColMovimientoApl.Frozen = True
        Me.ColMovimientoApl.HeaderText = "Movimiento Aplicacion"
        Me.ColMovimientoApl.Name = "ColMovimientoApl"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn2.Frozen = True
        Me.DataGridViewTextBoxColumn2.HeaderText = "Fecha Documento"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 165
        '
        'ColParcialidad
        '
        Me.ColParcialidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColParcialidad.Frozen = True
        Me.ColParcialidad.HeaderText = "Parcialidad"
        Me.ColParcialidad.Name = "ColParcialidad"
        Me.ColParcialidad.Width = 126
        '
        'ColFechaVence
        '
        Me.ColFechaVence.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaVence.Frozen = True
        Me.ColFechaVence.HeaderText = "FechaVence"
        Me.ColFechaVence.Name = "ColFechaVence"
        Me.ColFechaVence.Width = 135
        '
        'ColFechaPago
        '
        Me.ColFechaPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaPago.Frozen = True
        Me.ColFechaPago.HeaderText = "FechaPago"
        Me.ColFechaPago.Name = "ColFechaPago"
        Me.ColFechaPago.Width = 126
        '
        'ColDiasVencidos
        '
        Me.ColDiasVencidos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDiasVencidos.Frozen = True
        Me.ColDiasVencidos.HeaderText = "DiasVencidos"
        Me.ColDiasVencidos.Name = "ColDiasVencidos"
        Me.ColDiasVencidos.Width = 145
        '
        'Documento
        '
        Me.Documento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Documento.Frozen = True
        Me.Documento.HeaderText = "Documento"
        Me.Documento.Name = "Documento"
        Me.Documento.Width = 131
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn3.Frozen = True
        Me.DataGridViewTextBoxColumn3.HeaderText = "Fecha Aplicacion"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 156
        '
        'ColCve_Aplico
        '
        Me.ColCve_Aplico.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCve_Aplico.Frozen = True
        Me.ColCve_Aplico.HeaderText = "Movimiento"
        Me.ColCve_Aplico.Name = "ColCve_Aplico"
        Me.ColCve_Aplico.Width = 131
        '
        'colNumero
        '
        Me.colNumero.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colNumero.HeaderText = "No Aplicacion"
        Me.colNumero.Name = "colNumero"
        Me.colNumero.Width = 134
        '
        'Estatus
        '
        Me.Estatus.HeaderText = "Estatus"
        Me.Estatus.Name = "Estatus"
        '
        'Cargo
        '
        Me.Cargo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cargo.HeaderText = "Cargo"
        Me.Cargo.Name = "Cargo"
        Me.Cargo.Width = 89
        '
        'Abono
        '
        Me.Abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Abono.HeaderText = "Abono"
        Me.Abono.Name = "Abono"
        Me.Abono.Width = 93
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn16.HeaderText = "id_Usuario"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Width = 124
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn15.HeaderText = "Fum"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 78
        '
        'lblPoliza
        '
        Me.lblPoliza.AutoSize = True
        Me.lblPoliza.BackColor = System.Drawing.Color.Silver
        Me.lblPoliza.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPoliza.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoliza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPoliza.Location = New System.Drawing.Point(1253, 0)
        Me.lblPoliza.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblPoliza.Name = "lblPoliza"
        Me.lblPoliza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPoliza.Size = New System.Drawing.Size(0, 29)
        Me.lblPoliza.TabIndex = 550
        Me.lblPoliza.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(444, 5)
        Me.Label25.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(299, 24)
        Me.Label25.TabIndex = 550
        Me.Label25.Text = "Aplicacion de Saldo a Documentos"
        '
        'GridPoliza
        '
        Me.GridPoliza.AllowUserToAddRows = False
        Me.GridPoliza.AllowUserToDeleteRows = False
        Me.GridPoliza.BackgroundColor = System.Drawing.Color.White
        Me.GridPoliza.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridPoliza.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridPoliza.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRenglon, Me.colCuentaPoliza, Me.colNombreCta, Me.colDebe, Me.colHaber, Me.colReferencia, Me.ColConceptoPoliza})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridPoliza.DefaultCellStyle = DataGridViewCellStyle3
        Me.GridPoliza.Dock = System.Windows.Forms.DockStyle.Top
        Me.GridPoliza.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.GridPoliza.Location = New System.Drawing.Point(5, 25)
        Me.GridPoliza.Margin = New System.Windows.Forms.Padding(5)
        Me.GridPoliza.Name = "GridPoliza"
        Me.GridPoliza.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.GridPoliza.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.GridPoliza.Size = New System.Drawing.Size(1523, 203)
        Me.GridPoliza.TabIndex = 46
        '
        'colRenglon
        '
        Me.colRenglon.HeaderText = "Ren"
        Me.colRenglon.Name = "colRenglon"
        Me.colRenglon.ReadOnly = True
        Me.colRenglon.Width = 30
        '
        'colCuentaPoliza
        '
        Me.colCuentaPoliza.HeaderText = "Cuenta"
        Me.colCuentaPoliza.Name = "colCuentaPoliza"
        Me.colCuentaPoliza.Width = 160
        '
        'colNombreCta
        '
        Me.colNombreCta.HeaderText = "Nombre"
        Me.colNombreCta.Name = "colNombreCta"
        Me.colNombreCta.Width = 250
        '
        'colDebe
        '
        Me.colDebe.HeaderText = "Debe"
        Me.colDebe.Name = "colDebe"
        Me.colDebe.ReadOnly = True
        '
        'colHaber
        '
        Me.colHaber.HeaderText = "Haber"
        Me.colHaber.Name = "colHaber"
        '
        'colReferencia
        '
        Me.colReferencia.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colReferencia.HeaderText = "Referencia"
        Me.colReferencia.Name = "colReferencia"
        Me.colReferencia.ReadOnly = True
        Me.colReferencia.Width = 125
        '
        'ColConceptoPoliza
        '
        Me.ColConceptoPoliza.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColConceptoPoliza.HeaderText = "Concepto"
        Me.ColConceptoPoliza.Name = "ColConceptoPoliza"
        '
        'FrameEncabezados
        '
        Me.FrameEncabezados.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.FrameEncabezados.Controls.Add(Me.chkPagoDls)
        Me.FrameEncabezados.Controls.Add(Me.Label30)
        Me.FrameEncabezados.Controls.Add(Me.dpFContable)
        Me.FrameEncabezados.Controls.Add(Me.Label16)
        Me.FrameEncabezados.Controls.Add(Me.Label28)
        Me.FrameEncabezados.Controls.Add(Me.Label22)
        Me.FrameEncabezados.Controls.Add(Me.Label27)
        Me.FrameEncabezados.Controls.Add(Me.txtOperacion)
        Me.FrameEncabezados.Controls.Add(Me.Label18)
        Me.FrameEncabezados.Controls.Add(Me.Label17)
        Me.FrameEncabezados.Controls.Add(Me.TxtTotalDepositoDolares)
        Me.FrameEncabezados.Controls.Add(Me.Label5)
        Me.FrameEncabezados.Controls.Add(Me.txtNoCtaPago)
        Me.FrameEncabezados.Controls.Add(Me.Label19)
        Me.FrameEncabezados.Controls.Add(Me.Label23)
        Me.FrameEncabezados.Controls.Add(Me.Label9)
        Me.FrameEncabezados.Controls.Add(Me.DpFecha)
        Me.FrameEncabezados.Controls.Add(Me.CboCuentas)
        Me.FrameEncabezados.Controls.Add(Me.TxtCliente)
        Me.FrameEncabezados.Controls.Add(Me.BtnBuscarCliente)
        Me.FrameEncabezados.Controls.Add(Me.TxtNombreCliente)
        Me.FrameEncabezados.Controls.Add(Me.TxtRfcCliente)
        Me.FrameEncabezados.Controls.Add(Me.Label10)
        Me.FrameEncabezados.Controls.Add(Me.Label20)
        Me.FrameEncabezados.Controls.Add(Me.TxtImporteAplicado)
        Me.FrameEncabezados.Controls.Add(Me.Label21)
        Me.FrameEncabezados.Controls.Add(Me.Label12)
        Me.FrameEncabezados.Controls.Add(Me.TxtImporteXaplicar)
        Me.FrameEncabezados.Controls.Add(Me.txtEstatusCliente)
        Me.FrameEncabezados.Controls.Add(Me.TxtTotalDepositoPesos)
        Me.FrameEncabezados.Controls.Add(Me.TxtConcepto)
        Me.FrameEncabezados.Controls.Add(Me.Label26)
        Me.FrameEncabezados.Controls.Add(Me.Label33)
        Me.FrameEncabezados.Controls.Add(Me.Label36)
        Me.FrameEncabezados.Controls.Add(Me.CboBancos)
        Me.FrameEncabezados.Controls.Add(Me.txtRfcBanco)
        Me.FrameEncabezados.Controls.Add(Me.cboSucursal)
        Me.FrameEncabezados.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameEncabezados.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FrameEncabezados.Location = New System.Drawing.Point(5, 24)
        Me.FrameEncabezados.Margin = New System.Windows.Forms.Padding(5)
        Me.FrameEncabezados.Name = "FrameEncabezados"
        Me.FrameEncabezados.Padding = New System.Windows.Forms.Padding(5)
        Me.FrameEncabezados.Size = New System.Drawing.Size(1533, 210)
        Me.FrameEncabezados.TabIndex = 24
        Me.FrameEncabezados.TabStop = False
        '
        'chkPagoDls
        '
        Me.chkPagoDls.AutoSize = True
        Me.chkPagoDls.BackColor = System.Drawing.Color.White
        Me.chkPagoDls.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.chkPagoDls.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.chkPagoDls.Location = New System.Drawing.Point(562, 178)
        Me.chkPagoDls.Margin = New System.Windows.Forms.Padding(2)
        Me.chkPagoDls.Name = "chkPagoDls"
        Me.chkPagoDls.Size = New System.Drawing.Size(323, 24)
        Me.chkPagoDls.TabIndex = 644
        Me.chkPagoDls.Text = "Registro de Ganancia/Perdida Cambiaria"
        Me.chkPagoDls.UseVisualStyleBackColor = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(1099, 48)
        Me.Label30.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(89, 21)
        Me.Label30.TabIndex = 643
        Me.Label30.Text = "F Contable"
        '
        'dpFContable
        '
        Me.dpFContable.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFContable.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFContable.Location = New System.Drawing.Point(1186, 41)
        Me.dpFContable.Margin = New System.Windows.Forms.Padding(5)
        Me.dpFContable.Name = "dpFContable"
        Me.dpFContable.Size = New System.Drawing.Size(171, 27)
        Me.dpFContable.TabIndex = 642
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(1106, 155)
        Me.Label16.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(73, 21)
        Me.Label16.TabIndex = 636
        Me.Label16.Text = "Aplicado"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(295, 146)
        Me.Label28.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(85, 21)
        Me.Label28.TabIndex = 641
        Me.Label28.Text = "Operacion"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(337, 115)
        Me.Label22.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(34, 21)
        Me.Label22.TabIndex = 640
        Me.Label22.Text = "Rfc"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(233, 13)
        Me.Label27.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(72, 21)
        Me.Label27.TabIndex = 534
        Me.Label27.Text = "Sucursal"
        '
        'txtOperacion
        '
        Me.txtOperacion.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.txtOperacion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOperacion.Location = New System.Drawing.Point(379, 142)
        Me.txtOperacion.Margin = New System.Windows.Forms.Padding(5)
        Me.txtOperacion.MaxLength = 20
        Me.txtOperacion.Name = "txtOperacion"
        Me.txtOperacion.Size = New System.Drawing.Size(171, 27)
        Me.txtOperacion.TabIndex = 639
        Me.txtOperacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(1153, 122)
        Me.Label18.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(19, 21)
        Me.Label18.TabIndex = 638
        Me.Label18.Text = "$"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(1153, 96)
        Me.Label17.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(19, 21)
        Me.Label17.TabIndex = 637
        Me.Label17.Text = "$"
        '
        'TxtTotalDepositoDolares
        '
        Me.TxtTotalDepositoDolares.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.TxtTotalDepositoDolares.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TxtTotalDepositoDolares.ForeColor = System.Drawing.Color.Blue
        Me.TxtTotalDepositoDolares.Location = New System.Drawing.Point(1183, 122)
        Me.TxtTotalDepositoDolares.Margin = New System.Windows.Forms.Padding(5)
        Me.TxtTotalDepositoDolares.Name = "TxtTotalDepositoDolares"
        Me.TxtTotalDepositoDolares.Size = New System.Drawing.Size(171, 29)
        Me.TxtTotalDepositoDolares.TabIndex = 573
        Me.TxtTotalDepositoDolares.TabStop = False
        Me.TxtTotalDepositoDolares.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(-5, 146)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(128, 21)
        Me.Label5.TabIndex = 571
        Me.Label5.Text = " Cta  Ordenante"
        '
        'txtNoCtaPago
        '
        Me.txtNoCtaPago.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.txtNoCtaPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoCtaPago.Location = New System.Drawing.Point(133, 142)
        Me.txtNoCtaPago.Margin = New System.Windows.Forms.Padding(5)
        Me.txtNoCtaPago.MaxLength = 30
        Me.txtNoCtaPago.Name = "txtNoCtaPago"
        Me.txtNoCtaPago.Size = New System.Drawing.Size(161, 27)
        Me.txtNoCtaPago.TabIndex = 3
        Me.txtNoCtaPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(5, 13)
        Me.Label19.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(61, 21)
        Me.Label19.TabIndex = 478
        Me.Label19.Text = "Cliente"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(1211, 70)
        Me.Label23.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(97, 21)
        Me.Label23.TabIndex = 528
        Me.Label23.Text = "Monto Pago"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(1099, 13)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(60, 21)
        Me.Label9.TabIndex = 103
        Me.Label9.Text = "F Pago"
        '
        'DpFecha
        '
        Me.DpFecha.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFecha.Location = New System.Drawing.Point(1183, 5)
        Me.DpFecha.Margin = New System.Windows.Forms.Padding(5)
        Me.DpFecha.Name = "DpFecha"
        Me.DpFecha.Size = New System.Drawing.Size(171, 27)
        Me.DpFecha.TabIndex = 11
        '
        'CboCuentas
        '
        Me.CboCuentas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCuentas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboCuentas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboCuentas.FormattingEnabled = True
        Me.CboCuentas.Location = New System.Drawing.Point(134, 174)
        Me.CboCuentas.Margin = New System.Windows.Forms.Padding(5)
        Me.CboCuentas.MaxLength = 4
        Me.CboCuentas.Name = "CboCuentas"
        Me.CboCuentas.Size = New System.Drawing.Size(414, 29)
        Me.CboCuentas.TabIndex = 7
        '
        'TxtCliente
        '
        Me.TxtCliente.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.TxtCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCliente.Location = New System.Drawing.Point(106, 7)
        Me.TxtCliente.Margin = New System.Windows.Forms.Padding(5)
        Me.TxtCliente.MaxLength = 6
        Me.TxtCliente.Name = "TxtCliente"
        Me.TxtCliente.Size = New System.Drawing.Size(88, 27)
        Me.TxtCliente.TabIndex = 1
        Me.TxtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnBuscarCliente
        '
        Me.BtnBuscarCliente.BackColor = System.Drawing.Color.White
        Me.BtnBuscarCliente.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnBuscarCliente.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.BtnBuscarCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBuscarCliente.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBuscarCliente.ForeColor = System.Drawing.Color.Black
        Me.BtnBuscarCliente.Image = CType(resources.GetObject("BtnBuscarCliente.Image"), System.Drawing.Image)
        Me.BtnBuscarCliente.Location = New System.Drawing.Point(194, 7)
        Me.BtnBuscarCliente.Margin = New System.Windows.Forms.Padding(5)
        Me.BtnBuscarCliente.Name = "BtnBuscarCliente"
        Me.BtnBuscarCliente.Size = New System.Drawing.Size(37, 34)
        Me.BtnBuscarCliente.TabIndex = 26
        Me.BtnBuscarCliente.Text = " Articulo (Enter)"
        Me.BtnBuscarCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBuscarCliente.UseVisualStyleBackColor = False
        '
        'TxtNombreCliente
        '
        Me.TxtNombreCliente.BackColor = System.Drawing.Color.White
        Me.TxtNombreCliente.Enabled = False
        Me.TxtNombreCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreCliente.Location = New System.Drawing.Point(133, 42)
        Me.TxtNombreCliente.Margin = New System.Windows.Forms.Padding(5)
        Me.TxtNombreCliente.Name = "TxtNombreCliente"
        Me.TxtNombreCliente.ReadOnly = True
        Me.TxtNombreCliente.Size = New System.Drawing.Size(417, 27)
        Me.TxtNombreCliente.TabIndex = 28
        Me.TxtNombreCliente.TabStop = False
        '
        'TxtRfcCliente
        '
        Me.TxtRfcCliente.BackColor = System.Drawing.Color.White
        Me.TxtRfcCliente.Enabled = False
        Me.TxtRfcCliente.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRfcCliente.Location = New System.Drawing.Point(106, 10)
        Me.TxtRfcCliente.Margin = New System.Windows.Forms.Padding(5)
        Me.TxtRfcCliente.Name = "TxtRfcCliente"
        Me.TxtRfcCliente.ReadOnly = True
        Me.TxtRfcCliente.Size = New System.Drawing.Size(207, 27)
        Me.TxtRfcCliente.TabIndex = 27
        Me.TxtRfcCliente.TabStop = False
        Me.TxtRfcCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtRfcCliente.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(986, 179)
        Me.Label10.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(88, 21)
        Me.Label10.TabIndex = 564
        Me.Label10.Text = "Importe  $"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(1, 48)
        Me.Label20.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(68, 21)
        Me.Label20.TabIndex = 479
        Me.Label20.Text = "Nombre"
        '
        'TxtImporteAplicado
        '
        Me.TxtImporteAplicado.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.TxtImporteAplicado.Enabled = False
        Me.TxtImporteAplicado.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtImporteAplicado.Location = New System.Drawing.Point(1078, 174)
        Me.TxtImporteAplicado.Margin = New System.Windows.Forms.Padding(5)
        Me.TxtImporteAplicado.Name = "TxtImporteAplicado"
        Me.TxtImporteAplicado.Size = New System.Drawing.Size(134, 27)
        Me.TxtImporteAplicado.TabIndex = 43
        Me.TxtImporteAplicado.TabStop = False
        Me.TxtImporteAplicado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(233, 12)
        Me.Label21.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(70, 19)
        Me.Label21.TabIndex = 480
        Me.Label21.Text = "RFC        :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(1234, 156)
        Me.Label12.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(90, 21)
        Me.Label12.TabIndex = 563
        Me.Label12.Text = "Por Aplicar"
        '
        'TxtImporteXaplicar
        '
        Me.TxtImporteXaplicar.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.TxtImporteXaplicar.Enabled = False
        Me.TxtImporteXaplicar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtImporteXaplicar.Location = New System.Drawing.Point(1218, 175)
        Me.TxtImporteXaplicar.Margin = New System.Windows.Forms.Padding(5)
        Me.TxtImporteXaplicar.Name = "TxtImporteXaplicar"
        Me.TxtImporteXaplicar.Size = New System.Drawing.Size(134, 27)
        Me.TxtImporteXaplicar.TabIndex = 44
        Me.TxtImporteXaplicar.TabStop = False
        Me.TxtImporteXaplicar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEstatusCliente
        '
        Me.txtEstatusCliente.BackColor = System.Drawing.Color.White
        Me.txtEstatusCliente.Enabled = False
        Me.txtEstatusCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstatusCliente.Location = New System.Drawing.Point(106, 6)
        Me.txtEstatusCliente.Margin = New System.Windows.Forms.Padding(5)
        Me.txtEstatusCliente.Name = "txtEstatusCliente"
        Me.txtEstatusCliente.ReadOnly = True
        Me.txtEstatusCliente.Size = New System.Drawing.Size(141, 27)
        Me.txtEstatusCliente.TabIndex = 32
        Me.txtEstatusCliente.TabStop = False
        Me.txtEstatusCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtEstatusCliente.Visible = False
        '
        'TxtTotalDepositoPesos
        '
        Me.TxtTotalDepositoPesos.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.TxtTotalDepositoPesos.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TxtTotalDepositoPesos.ForeColor = System.Drawing.Color.Green
        Me.TxtTotalDepositoPesos.Location = New System.Drawing.Point(1183, 90)
        Me.TxtTotalDepositoPesos.Margin = New System.Windows.Forms.Padding(5)
        Me.TxtTotalDepositoPesos.Name = "TxtTotalDepositoPesos"
        Me.TxtTotalDepositoPesos.Size = New System.Drawing.Size(171, 29)
        Me.TxtTotalDepositoPesos.TabIndex = 12
        Me.TxtTotalDepositoPesos.TabStop = False
        Me.TxtTotalDepositoPesos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtConcepto
        '
        Me.TxtConcepto.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.TxtConcepto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtConcepto.Location = New System.Drawing.Point(133, 77)
        Me.TxtConcepto.Margin = New System.Windows.Forms.Padding(5)
        Me.TxtConcepto.MaxLength = 100
        Me.TxtConcepto.Name = "TxtConcepto"
        Me.TxtConcepto.Size = New System.Drawing.Size(417, 27)
        Me.TxtConcepto.TabIndex = 1
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(-7, 170)
        Me.Label26.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(156, 38)
        Me.Label26.TabIndex = 493
        Me.Label26.Text = "Cta Banco Destino"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(-1, 115)
        Me.Label33.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(114, 21)
        Me.Label33.TabIndex = 471
        Me.Label33.Text = "Banco Origen "
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(0, 82)
        Me.Label36.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(79, 21)
        Me.Label36.TabIndex = 539
        Me.Label36.Text = "Concepto"
        '
        'CboBancos
        '
        Me.CboBancos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboBancos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboBancos.FormattingEnabled = True
        Me.CboBancos.Location = New System.Drawing.Point(133, 108)
        Me.CboBancos.Margin = New System.Windows.Forms.Padding(5)
        Me.CboBancos.MaxLength = 4
        Me.CboBancos.Name = "CboBancos"
        Me.CboBancos.Size = New System.Drawing.Size(194, 29)
        Me.CboBancos.TabIndex = 4
        '
        'txtRfcBanco
        '
        Me.txtRfcBanco.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.txtRfcBanco.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRfcBanco.Location = New System.Drawing.Point(379, 108)
        Me.txtRfcBanco.Margin = New System.Windows.Forms.Padding(5)
        Me.txtRfcBanco.MaxLength = 12
        Me.txtRfcBanco.Name = "txtRfcBanco"
        Me.txtRfcBanco.Size = New System.Drawing.Size(171, 27)
        Me.txtRfcBanco.TabIndex = 5
        Me.txtRfcBanco.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboSucursal
        '
        Me.cboSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSucursal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboSucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSucursal.FormattingEnabled = True
        Me.cboSucursal.Location = New System.Drawing.Point(310, 7)
        Me.cboSucursal.Margin = New System.Windows.Forms.Padding(5)
        Me.cboSucursal.MaxLength = 4
        Me.cboSucursal.Name = "cboSucursal"
        Me.cboSucursal.Size = New System.Drawing.Size(238, 29)
        Me.cboSucursal.TabIndex = 6
        '
        'txtEstatus
        '
        Me.txtEstatus.BackColor = System.Drawing.Color.White
        Me.txtEstatus.Enabled = False
        Me.txtEstatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstatus.Location = New System.Drawing.Point(1138, -2)
        Me.txtEstatus.Margin = New System.Windows.Forms.Padding(5)
        Me.txtEstatus.Name = "txtEstatus"
        Me.txtEstatus.ReadOnly = True
        Me.txtEstatus.Size = New System.Drawing.Size(191, 27)
        Me.txtEstatus.TabIndex = 39
        Me.txtEstatus.TabStop = False
        Me.txtEstatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FrameAcciones
        '
        Me.FrameAcciones.Controls.Add(Me.cmdEnviarEmailContactos)
        Me.FrameAcciones.Controls.Add(Me.btnAplicar)
        Me.FrameAcciones.Controls.Add(Me.CmdSalir)
        Me.FrameAcciones.Controls.Add(Me.CmdCancela)
        Me.FrameAcciones.Controls.Add(Me.btnDesaplicar)
        Me.FrameAcciones.Controls.Add(Me.CmdAceptar)
        Me.FrameAcciones.Controls.Add(Me.cmdEliminar)
        Me.FrameAcciones.Controls.Add(Me.cmdConsultar)
        Me.FrameAcciones.Controls.Add(Me.cmdModificar)
        Me.FrameAcciones.Controls.Add(Me.cmdNuevo)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 702)
        Me.FrameAcciones.Margin = New System.Windows.Forms.Padding(5)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Padding = New System.Windows.Forms.Padding(5)
        Me.FrameAcciones.Size = New System.Drawing.Size(1561, 90)
        Me.FrameAcciones.TabIndex = 16
        Me.FrameAcciones.TabStop = False
        '
        'cmdEnviarEmailContactos
        '
        Me.cmdEnviarEmailContactos.BackColor = System.Drawing.Color.White
        Me.cmdEnviarEmailContactos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEnviarEmailContactos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.cmdEnviarEmailContactos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEnviarEmailContactos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEnviarEmailContactos.Image = CType(resources.GetObject("cmdEnviarEmailContactos.Image"), System.Drawing.Image)
        Me.cmdEnviarEmailContactos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEnviarEmailContactos.Location = New System.Drawing.Point(895, 17)
        Me.cmdEnviarEmailContactos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdEnviarEmailContactos.Name = "cmdEnviarEmailContactos"
        Me.cmdEnviarEmailContactos.Size = New System.Drawing.Size(174, 67)
        Me.cmdEnviarEmailContactos.TabIndex = 557
        Me.cmdEnviarEmailContactos.Text = "Email a Contactos"
        Me.cmdEnviarEmailContactos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEnviarEmailContactos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEnviarEmailContactos.UseVisualStyleBackColor = False
        '
        'btnAplicar
        '
        Me.btnAplicar.BackColor = System.Drawing.Color.White
        Me.btnAplicar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnAplicar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.btnAplicar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAplicar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAplicar.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.btnAplicar.Image = CType(resources.GetObject("btnAplicar.Image"), System.Drawing.Image)
        Me.btnAplicar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAplicar.Location = New System.Drawing.Point(594, 29)
        Me.btnAplicar.Margin = New System.Windows.Forms.Padding(5)
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.Size = New System.Drawing.Size(138, 48)
        Me.btnAplicar.TabIndex = 546
        Me.btnAplicar.Text = "Aplica"
        Me.btnAplicar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAplicar.UseVisualStyleBackColor = False
        Me.btnAplicar.Visible = False
        '
        'CmdSalir
        '
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.ForeColor = System.Drawing.Color.Black
        Me.CmdSalir.Image = CType(resources.GetObject("CmdSalir.Image"), System.Drawing.Image)
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(1355, 17)
        Me.CmdSalir.Margin = New System.Windows.Forms.Padding(5)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(150, 67)
        Me.CmdSalir.TabIndex = 23
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'CmdCancela
        '
        Me.CmdCancela.BackColor = System.Drawing.Color.White
        Me.CmdCancela.Enabled = False
        Me.CmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdCancela.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancela.ForeColor = System.Drawing.Color.Black
        Me.CmdCancela.Image = CType(resources.GetObject("CmdCancela.Image"), System.Drawing.Image)
        Me.CmdCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancela.Location = New System.Drawing.Point(1224, 17)
        Me.CmdCancela.Margin = New System.Windows.Forms.Padding(5)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(127, 67)
        Me.CmdCancela.TabIndex = 14
        Me.CmdCancela.Text = "Cancelar"
        Me.CmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancela.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdCancela.UseVisualStyleBackColor = False
        '
        'btnDesaplicar
        '
        Me.btnDesaplicar.BackColor = System.Drawing.Color.White
        Me.btnDesaplicar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnDesaplicar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.btnDesaplicar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDesaplicar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesaplicar.ForeColor = System.Drawing.Color.Maroon
        Me.btnDesaplicar.Image = CType(resources.GetObject("btnDesaplicar.Image"), System.Drawing.Image)
        Me.btnDesaplicar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDesaplicar.Location = New System.Drawing.Point(742, 29)
        Me.btnDesaplicar.Margin = New System.Windows.Forms.Padding(5)
        Me.btnDesaplicar.Name = "btnDesaplicar"
        Me.btnDesaplicar.Size = New System.Drawing.Size(144, 49)
        Me.btnDesaplicar.TabIndex = 545
        Me.btnDesaplicar.Text = "Desaplica"
        Me.btnDesaplicar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDesaplicar.UseVisualStyleBackColor = False
        Me.btnDesaplicar.Visible = False
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.White
        Me.CmdAceptar.Enabled = False
        Me.CmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.ForeColor = System.Drawing.Color.Black
        Me.CmdAceptar.Image = CType(resources.GetObject("CmdAceptar.Image"), System.Drawing.Image)
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(1093, 17)
        Me.CmdAceptar.Margin = New System.Windows.Forms.Padding(5)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(127, 67)
        Me.CmdAceptar.TabIndex = 13
        Me.CmdAceptar.Text = "Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'cmdEliminar
        '
        Me.cmdEliminar.BackColor = System.Drawing.Color.White
        Me.cmdEliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdEliminar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEliminar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.cmdEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEliminar.ForeColor = System.Drawing.Color.Black
        Me.cmdEliminar.Image = CType(resources.GetObject("cmdEliminar.Image"), System.Drawing.Image)
        Me.cmdEliminar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEliminar.Location = New System.Drawing.Point(408, 17)
        Me.cmdEliminar.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(127, 67)
        Me.cmdEliminar.TabIndex = 18
        Me.cmdEliminar.Text = "&Cancelar"
        Me.cmdEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEliminar.UseVisualStyleBackColor = False
        '
        'cmdConsultar
        '
        Me.cmdConsultar.BackColor = System.Drawing.Color.White
        Me.cmdConsultar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdConsultar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.cmdConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConsultar.ForeColor = System.Drawing.Color.Black
        Me.cmdConsultar.Image = CType(resources.GetObject("cmdConsultar.Image"), System.Drawing.Image)
        Me.cmdConsultar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdConsultar.Location = New System.Drawing.Point(276, 17)
        Me.cmdConsultar.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdConsultar.Name = "cmdConsultar"
        Me.cmdConsultar.Size = New System.Drawing.Size(127, 67)
        Me.cmdConsultar.TabIndex = 17
        Me.cmdConsultar.Text = "&Consultar"
        Me.cmdConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdConsultar.UseVisualStyleBackColor = False
        '
        'cmdModificar
        '
        Me.cmdModificar.BackColor = System.Drawing.Color.White
        Me.cmdModificar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdModificar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.cmdModificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificar.ForeColor = System.Drawing.Color.Black
        Me.cmdModificar.Image = CType(resources.GetObject("cmdModificar.Image"), System.Drawing.Image)
        Me.cmdModificar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdModificar.Location = New System.Drawing.Point(145, 17)
        Me.cmdModificar.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(127, 67)
        Me.cmdModificar.TabIndex = 16
        Me.cmdModificar.Text = "&Modificar"
        Me.cmdModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdModificar.UseVisualStyleBackColor = False
        '
        'cmdNuevo
        '
        Me.cmdNuevo.BackColor = System.Drawing.Color.White
        Me.cmdNuevo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdNuevo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.cmdNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNuevo.ForeColor = System.Drawing.Color.Black
        Me.cmdNuevo.Image = CType(resources.GetObject("cmdNuevo.Image"), System.Drawing.Image)
        Me.cmdNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdNuevo.Location = New System.Drawing.Point(23, 17)
        Me.cmdNuevo.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(120, 67)
        Me.cmdNuevo.TabIndex = 15
        Me.cmdNuevo.Text = "&Nuevo"
        Me.cmdNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdNuevo.UseVisualStyleBackColor = False
        '
        'frmRegistroCobranzaGerente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(144.0!, 144.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1561, 792)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Controls.Add(Me.SSTab)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "frmRegistroCobranzaGerente"
        Me.Text = "Registro de Cobranza a Clientes"
        Me.SSTab.ResumeLayout(False)
        Me.TabConsulta.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        CType(Me.imgQR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCaptura.ResumeLayout(False)
        Me.FrameVenta.ResumeLayout(False)
        Me.FrameVenta.PerformLayout()
        Me.tabE.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        Me.Tab2.ResumeLayout(False)
        Me.Tab2.PerformLayout()
        Me.FrameArticulos.ResumeLayout(False)
        Me.FrameArticulos.PerformLayout()
        CType(Me.GridAplicaciones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridPoliza, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameEncabezados.ResumeLayout(False)
        Me.FrameEncabezados.PerformLayout()
        Me.FrameAcciones.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
