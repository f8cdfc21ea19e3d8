Partial Class frmRegistroCompensasion
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle85 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistroCompensasion))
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
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.CboSucursalesConsultas = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboCuentasConsultas = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboMonedaConsulta = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.BtnBuscaClienteConsulta = New System.Windows.Forms.Button()
        Me.TxtNombreClienteConsulta = New System.Windows.Forms.TextBox()
        Me.TxtClienteConsulta = New System.Windows.Forms.TextBox()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.CmdReporte = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.CboEstatusConsulta = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.TabCaptura = New System.Windows.Forms.TabPage()
        Me.FrameVenta = New System.Windows.Forms.GroupBox()
        Me.FrameArticulos = New System.Windows.Forms.GroupBox()
        Me.GridAplicaciones = New System.Windows.Forms.DataGridView()
        Me.ColMovimientoApl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.cmdAgregaaOC = New System.Windows.Forms.Button()
        Me.cmdQuitarOC = New System.Windows.Forms.Button()
        Me.LstListaOC = New System.Windows.Forms.ListBox()
        Me.txtCtaPro2 = New System.Windows.Forms.TextBox()
        Me.txtCtaPro1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtNombreProveedor = New System.Windows.Forms.TextBox()
        Me.BtnBuscarProveedor = New System.Windows.Forms.Button()
        Me.TxtProovedor = New System.Windows.Forms.TextBox()
        Me.TxtTotalDepositoDolares = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNoCtaPago = New System.Windows.Forms.TextBox()
        Me.CboAsistenteContable = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.chkConIVA = New System.Windows.Forms.CheckBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CboCuentas = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DpFecha = New System.Windows.Forms.DateTimePicker()
        Me.TxtCliente = New System.Windows.Forms.TextBox()
        Me.BtnBuscarCliente = New System.Windows.Forms.Button()
        Me.TxtNombreCliente = New System.Windows.Forms.TextBox()
        Me.TxtRfcCliente = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtImporteAplicado = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtMovimiento = New System.Windows.Forms.TextBox()
        Me.TxtImporteXaplicar = New System.Windows.Forms.TextBox()
        Me.txtEstatusCliente = New System.Windows.Forms.TextBox()
        Me.cboMetodoPago = New System.Windows.Forms.ComboBox()
        Me.CboMoneda = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtTotalDepositoPesos = New System.Windows.Forms.TextBox()
        Me.TxtConcepto = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.CboBancos = New System.Windows.Forms.ComboBox()
        Me.txtTipoCambio = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtReferencia = New System.Windows.Forms.TextBox()
        Me.cboSucursal = New System.Windows.Forms.ComboBox()
        Me.txtEstatus = New System.Windows.Forms.TextBox()
        Me.FrameAcciones = New System.Windows.Forms.GroupBox()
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
        Me.SSTab.SuspendLayout()
        Me.TabConsulta.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameConsultas.SuspendLayout()
        Me.TabCaptura.SuspendLayout()
        Me.FrameVenta.SuspendLayout()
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
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(904, 383)
        Me.SSTab.TabIndex = 0
        '
        'TabConsulta
        '
        Me.TabConsulta.Controls.Add(Me.Grid)
        Me.TabConsulta.Controls.Add(Me.FrameConsultas)
        Me.TabConsulta.Location = New System.Drawing.Point(4, 22)
        Me.TabConsulta.Name = "TabConsulta"
        Me.TabConsulta.Padding = New System.Windows.Forms.Padding(3)
        Me.TabConsulta.Size = New System.Drawing.Size(896, 357)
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
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAccion, Me.ColAutorizado, Me.ColId_Cuenta, Me.ColCuenta, Me.ColDescripcion, Me.ColMovimiento, Me.ColId_Sucursal, Me.ColEstatus, Me.ColFecha, Me.ColId_Cliente, Me.ColNombreCliente, Me.ColTipo, Me.ColMoneda, Me.ColTC, Me.ColTotal, Me.ColConcepto, Me.ColPoliza, Me.ColCPoliza, Me.ColFum, Me.ColId_Usuario})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(3, 3)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(890, 227)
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
        Me.ColAutorizado.Width = 63
        '
        'ColId_Cuenta
        '
        Me.ColId_Cuenta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Cuenta.HeaderText = "Id"
        Me.ColId_Cuenta.Name = "ColId_Cuenta"
        Me.ColId_Cuenta.Width = 41
        '
        'ColCuenta
        '
        Me.ColCuenta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCuenta.HeaderText = "Cuenta"
        Me.ColCuenta.Name = "ColCuenta"
        Me.ColCuenta.Width = 66
        '
        'ColDescripcion
        '
        Me.ColDescripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDescripcion.HeaderText = "Descripcion"
        Me.ColDescripcion.Name = "ColDescripcion"
        Me.ColDescripcion.Width = 88
        '
        'ColMovimiento
        '
        Me.ColMovimiento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMovimiento.HeaderText = "Movimiento"
        Me.ColMovimiento.Name = "ColMovimiento"
        Me.ColMovimiento.Width = 86
        '
        'ColId_Sucursal
        '
        Me.ColId_Sucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Sucursal.HeaderText = "Id_Sucursal"
        Me.ColId_Sucursal.Name = "ColId_Sucursal"
        Me.ColId_Sucursal.Width = 88
        '
        'ColEstatus
        '
        Me.ColEstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.Width = 67
        '
        'ColFecha
        '
        Me.ColFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.Width = 62
        '
        'ColId_Cliente
        '
        Me.ColId_Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Cliente.HeaderText = "Cliente"
        Me.ColId_Cliente.Name = "ColId_Cliente"
        Me.ColId_Cliente.Width = 64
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
        Me.ColTipo.Width = 53
        '
        'ColMoneda
        '
        Me.ColMoneda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMoneda.HeaderText = "Moneda"
        Me.ColMoneda.Name = "ColMoneda"
        Me.ColMoneda.Width = 71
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
        Me.ColConcepto.Width = 78
        '
        'ColPoliza
        '
        Me.ColPoliza.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPoliza.HeaderText = "Poliza"
        Me.ColPoliza.Name = "ColPoliza"
        Me.ColPoliza.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPoliza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColPoliza.Width = 60
        '
        'ColCPoliza
        '
        Me.ColCPoliza.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCPoliza.HeaderText = "PolizaCANC"
        Me.ColCPoliza.Name = "ColCPoliza"
        Me.ColCPoliza.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCPoliza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColCPoliza.Width = 89
        '
        'ColFum
        '
        Me.ColFum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.Name = "ColFum"
        Me.ColFum.Width = 52
        '
        'ColId_Usuario
        '
        Me.ColId_Usuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Usuario.HeaderText = "id_Usuario"
        Me.ColId_Usuario.Name = "ColId_Usuario"
        Me.ColId_Usuario.Width = 82
        '
        'FrameConsultas
        '
        Me.FrameConsultas.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FrameConsultas.Controls.Add(Me.CboSucursalesConsultas)
        Me.FrameConsultas.Controls.Add(Me.Label3)
        Me.FrameConsultas.Controls.Add(Me.CboCuentasConsultas)
        Me.FrameConsultas.Controls.Add(Me.Label1)
        Me.FrameConsultas.Controls.Add(Me.cboMonedaConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label24)
        Me.FrameConsultas.Controls.Add(Me.Label8)
        Me.FrameConsultas.Controls.Add(Me.BtnBuscaClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.TxtNombreClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.TxtClienteConsulta)
        Me.FrameConsultas.Controls.Add(Me.Barra)
        Me.FrameConsultas.Controls.Add(Me.CmdReporte)
        Me.FrameConsultas.Controls.Add(Me.Label14)
        Me.FrameConsultas.Controls.Add(Me.Label4)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFin)
        Me.FrameConsultas.Controls.Add(Me.DpFechaIni)
        Me.FrameConsultas.Controls.Add(Me.BtnExporta_a_Excel)
        Me.FrameConsultas.Controls.Add(Me.CboEstatusConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(3, 234)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConsultas.Size = New System.Drawing.Size(890, 120)
        Me.FrameConsultas.TabIndex = 2
        Me.FrameConsultas.TabStop = False
        '
        'CboSucursalesConsultas
        '
        Me.CboSucursalesConsultas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSucursalesConsultas.FormattingEnabled = True
        Me.CboSucursalesConsultas.Location = New System.Drawing.Point(91, 40)
        Me.CboSucursalesConsultas.MaxLength = 4
        Me.CboSucursalesConsultas.Name = "CboSucursalesConsultas"
        Me.CboSucursalesConsultas.Size = New System.Drawing.Size(171, 21)
        Me.CboSucursalesConsultas.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 536
        Me.Label3.Text = "Sucursal        :"
        '
        'CboCuentasConsultas
        '
        Me.CboCuentasConsultas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboCuentasConsultas.FormattingEnabled = True
        Me.CboCuentasConsultas.Location = New System.Drawing.Point(91, 65)
        Me.CboCuentasConsultas.MaxLength = 4
        Me.CboCuentasConsultas.Name = "CboCuentasConsultas"
        Me.CboCuentasConsultas.Size = New System.Drawing.Size(171, 21)
        Me.CboCuentasConsultas.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 469
        Me.Label1.Text = "Cuenta          :"
        '
        'cboMonedaConsulta
        '
        Me.cboMonedaConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboMonedaConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonedaConsulta.FormattingEnabled = True
        Me.cboMonedaConsulta.Items.AddRange(New Object() {"PESOS", "DOLARES"})
        Me.cboMonedaConsulta.Location = New System.Drawing.Point(609, 42)
        Me.cboMonedaConsulta.MaxLength = 20
        Me.cboMonedaConsulta.Name = "cboMonedaConsulta"
        Me.cboMonedaConsulta.Size = New System.Drawing.Size(85, 21)
        Me.cboMonedaConsulta.TabIndex = 11
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(481, 45)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(76, 13)
        Me.Label24.TabIndex = 468
        Me.Label24.Text = "Moneda         :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 97)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 13)
        Me.Label8.TabIndex = 466
        Me.Label8.Text = "Cliente          :"
        '
        'BtnBuscaClienteConsulta
        '
        Me.BtnBuscaClienteConsulta.Image = CType(resources.GetObject("BtnBuscaClienteConsulta.Image"), System.Drawing.Image)
        Me.BtnBuscaClienteConsulta.Location = New System.Drawing.Point(154, 91)
        Me.BtnBuscaClienteConsulta.Name = "BtnBuscaClienteConsulta"
        Me.BtnBuscaClienteConsulta.Size = New System.Drawing.Size(21, 23)
        Me.BtnBuscaClienteConsulta.TabIndex = 6
        Me.BtnBuscaClienteConsulta.UseVisualStyleBackColor = True
        '
        'TxtNombreClienteConsulta
        '
        Me.TxtNombreClienteConsulta.BackColor = System.Drawing.Color.White
        Me.TxtNombreClienteConsulta.Enabled = False
        Me.TxtNombreClienteConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreClienteConsulta.Location = New System.Drawing.Point(177, 92)
        Me.TxtNombreClienteConsulta.Name = "TxtNombreClienteConsulta"
        Me.TxtNombreClienteConsulta.Size = New System.Drawing.Size(281, 21)
        Me.TxtNombreClienteConsulta.TabIndex = 7
        Me.TxtNombreClienteConsulta.TabStop = False
        '
        'TxtClienteConsulta
        '
        Me.TxtClienteConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtClienteConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtClienteConsulta.Location = New System.Drawing.Point(90, 92)
        Me.TxtClienteConsulta.MaxLength = 6
        Me.TxtClienteConsulta.Name = "TxtClienteConsulta"
        Me.TxtClienteConsulta.Size = New System.Drawing.Size(61, 21)
        Me.TxtClienteConsulta.TabIndex = 5
        Me.TxtClienteConsulta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(8, 13)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(875, 21)
        Me.Barra.TabIndex = 3
        '
        'CmdReporte
        '
        Me.CmdReporte.BackColor = System.Drawing.Color.White
        Me.CmdReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdReporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdReporte.Image = CType(resources.GetObject("CmdReporte.Image"), System.Drawing.Image)
        Me.CmdReporte.Location = New System.Drawing.Point(696, 69)
        Me.CmdReporte.Name = "CmdReporte"
        Me.CmdReporte.Size = New System.Drawing.Size(85, 45)
        Me.CmdReporte.TabIndex = 13
        Me.CmdReporte.Text = "Reporte"
        Me.CmdReporte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdReporte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdReporte.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(267, 70)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(80, 13)
        Me.Label14.TabIndex = 453
        Me.Label14.Text = "Fecha Final     :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(267, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 452
        Me.Label4.Text = "Fecha Inicial   :"
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(353, 67)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(105, 20)
        Me.DpFechaFin.TabIndex = 9
        '
        'DpFechaIni
        '
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIni.Location = New System.Drawing.Point(353, 42)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(105, 20)
        Me.DpFechaIni.TabIndex = 8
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
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(783, 69)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(100, 45)
        Me.BtnExporta_a_Excel.TabIndex = 14
        Me.BtnExporta_a_Excel.Text = "&Exportar Excel"
        Me.BtnExporta_a_Excel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExporta_a_Excel.UseVisualStyleBackColor = False
        '
        'CboEstatusConsulta
        '
        Me.CboEstatusConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboEstatusConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEstatusConsulta.FormattingEnabled = True
        Me.CboEstatusConsulta.Items.AddRange(New Object() {"TODOS", "CAPTURA", "ACTUALIZAD", "CANCELADO"})
        Me.CboEstatusConsulta.Location = New System.Drawing.Point(479, 92)
        Me.CboEstatusConsulta.MaxLength = 20
        Me.CboEstatusConsulta.Name = "CboEstatusConsulta"
        Me.CboEstatusConsulta.Size = New System.Drawing.Size(112, 21)
        Me.CboEstatusConsulta.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(481, 71)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 82
        Me.Label6.Text = "Estatus:"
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
        Me.cmdRefrescar.Location = New System.Drawing.Point(609, 69)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(85, 45)
        Me.cmdRefrescar.TabIndex = 12
        Me.cmdRefrescar.Text = "Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'TabCaptura
        '
        Me.TabCaptura.Controls.Add(Me.FrameVenta)
        Me.TabCaptura.Location = New System.Drawing.Point(4, 22)
        Me.TabCaptura.Name = "TabCaptura"
        Me.TabCaptura.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCaptura.Size = New System.Drawing.Size(896, 357)
        Me.TabCaptura.TabIndex = 1
        Me.TabCaptura.Text = "Captura de Informacion"
        Me.TabCaptura.UseVisualStyleBackColor = True
        '
        'FrameVenta
        '
        Me.FrameVenta.BackColor = System.Drawing.Color.LightGray
        Me.FrameVenta.Controls.Add(Me.FrameArticulos)
        Me.FrameVenta.Controls.Add(Me.FrameEncabezados)
        Me.FrameVenta.Controls.Add(Me.txtEstatus)
        Me.FrameVenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FrameVenta.Location = New System.Drawing.Point(3, 3)
        Me.FrameVenta.Name = "FrameVenta"
        Me.FrameVenta.Size = New System.Drawing.Size(890, 351)
        Me.FrameVenta.TabIndex = 466
        Me.FrameVenta.TabStop = False
        '
        'FrameArticulos
        '
        Me.FrameArticulos.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameArticulos.Controls.Add(Me.GridAplicaciones)
        Me.FrameArticulos.Controls.Add(Me.lblPoliza)
        Me.FrameArticulos.Controls.Add(Me.Label25)
        Me.FrameArticulos.Controls.Add(Me.GridPoliza)
        Me.FrameArticulos.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameArticulos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameArticulos.Location = New System.Drawing.Point(3, 161)
        Me.FrameArticulos.Name = "FrameArticulos"
        Me.FrameArticulos.Size = New System.Drawing.Size(884, 181)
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
        Me.GridAplicaciones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMovimientoApl, Me.DataGridViewTextBoxColumn2, Me.ColFechaVence, Me.ColFechaPago, Me.ColDiasVencidos, Me.Documento, Me.DataGridViewTextBoxColumn3, Me.ColCve_Aplico, Me.colNumero, Me.Estatus, Me.Cargo, Me.Abono, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn15})
        Me.GridAplicaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridAplicaciones.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridAplicaciones.Location = New System.Drawing.Point(3, 152)
        Me.GridAplicaciones.Name = "GridAplicaciones"
        Me.GridAplicaciones.Size = New System.Drawing.Size(878, 26)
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
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle83
        Me.DataGridViewTextBoxColumn2.Frozen = True
        Me.DataGridViewTextBoxColumn2.HeaderText = "Fecha Documento"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 108
        '
        'ColFechaVence
        '
        Me.ColFechaVence.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaVence.Frozen = True
        Me.ColFechaVence.HeaderText = "FechaVence"
        Me.ColFechaVence.Name = "ColFechaVence"
        Me.ColFechaVence.Width = 90
        '
        'ColFechaPago
        '
        Me.ColFechaPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaPago.Frozen = True
        Me.ColFechaPago.HeaderText = "FechaPago"
        Me.ColFechaPago.Name = "ColFechaPago"
        Me.ColFechaPago.Width = 85
        '
        'ColDiasVencidos
        '
        Me.ColDiasVencidos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDiasVencidos.Frozen = True
        Me.ColDiasVencidos.HeaderText = "DiasVencidos"
        Me.ColDiasVencidos.Name = "ColDiasVencidos"
        Me.ColDiasVencidos.Width = 94
        '
        'Documento
        '
        Me.Documento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Documento.Frozen = True
        Me.Documento.HeaderText = "Documento"
        Me.Documento.Name = "Documento"
        Me.Documento.Width = 86
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle84.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle84
        Me.DataGridViewTextBoxColumn3.Frozen = True
        Me.DataGridViewTextBoxColumn3.HeaderText = "Fecha Aplicacion"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 102
        '
        'ColCve_Aplico
        '
        Me.ColCve_Aplico.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCve_Aplico.Frozen = True
        Me.ColCve_Aplico.HeaderText = "Movimiento"
        Me.ColCve_Aplico.Name = "ColCve_Aplico"
        Me.ColCve_Aplico.Width = 86
        '
        'colNumero
        '
        Me.colNumero.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colNumero.HeaderText = "No Aplicacion"
        Me.colNumero.Name = "colNumero"
        Me.colNumero.Width = 87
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
        Me.Cargo.Width = 61
        '
        'Abono
        '
        Me.Abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Abono.HeaderText = "Abono"
        Me.Abono.Name = "Abono"
        Me.Abono.Width = 63
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn16.HeaderText = "id_Usuario"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Width = 82
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn15.HeaderText = "Fum"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 52
        '
        'lblPoliza
        '
        Me.lblPoliza.AutoSize = True
        Me.lblPoliza.BackColor = System.Drawing.Color.Silver
        Me.lblPoliza.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPoliza.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoliza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPoliza.Location = New System.Drawing.Point(835, 0)
        Me.lblPoliza.Name = "lblPoliza"
        Me.lblPoliza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPoliza.Size = New System.Drawing.Size(0, 19)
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
        Me.Label25.Location = New System.Drawing.Point(296, 3)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(191, 15)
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
        DataGridViewCellStyle85.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle85.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle85.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle85.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle85.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle85.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle85.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridPoliza.DefaultCellStyle = DataGridViewCellStyle85
        Me.GridPoliza.Dock = System.Windows.Forms.DockStyle.Top
        Me.GridPoliza.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.GridPoliza.Location = New System.Drawing.Point(3, 17)
        Me.GridPoliza.Name = "GridPoliza"
        Me.GridPoliza.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridPoliza.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.GridPoliza.Size = New System.Drawing.Size(878, 135)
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
        Me.colReferencia.Width = 84
        '
        'ColConceptoPoliza
        '
        Me.ColConceptoPoliza.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColConceptoPoliza.HeaderText = "Concepto"
        Me.ColConceptoPoliza.Name = "ColConceptoPoliza"
        '
        'FrameEncabezados
        '
        Me.FrameEncabezados.Controls.Add(Me.cmdAgregaaOC)
        Me.FrameEncabezados.Controls.Add(Me.cmdQuitarOC)
        Me.FrameEncabezados.Controls.Add(Me.LstListaOC)
        Me.FrameEncabezados.Controls.Add(Me.txtCtaPro2)
        Me.FrameEncabezados.Controls.Add(Me.txtCtaPro1)
        Me.FrameEncabezados.Controls.Add(Me.Label11)
        Me.FrameEncabezados.Controls.Add(Me.Label13)
        Me.FrameEncabezados.Controls.Add(Me.TxtNombreProveedor)
        Me.FrameEncabezados.Controls.Add(Me.BtnBuscarProveedor)
        Me.FrameEncabezados.Controls.Add(Me.TxtProovedor)
        Me.FrameEncabezados.Controls.Add(Me.TxtTotalDepositoDolares)
        Me.FrameEncabezados.Controls.Add(Me.Label7)
        Me.FrameEncabezados.Controls.Add(Me.Label5)
        Me.FrameEncabezados.Controls.Add(Me.txtNoCtaPago)
        Me.FrameEncabezados.Controls.Add(Me.CboAsistenteContable)
        Me.FrameEncabezados.Controls.Add(Me.Label26)
        Me.FrameEncabezados.Controls.Add(Me.chkConIVA)
        Me.FrameEncabezados.Controls.Add(Me.Label39)
        Me.FrameEncabezados.Controls.Add(Me.Label19)
        Me.FrameEncabezados.Controls.Add(Me.CboCuentas)
        Me.FrameEncabezados.Controls.Add(Me.Label23)
        Me.FrameEncabezados.Controls.Add(Me.Label9)
        Me.FrameEncabezados.Controls.Add(Me.DpFecha)
        Me.FrameEncabezados.Controls.Add(Me.TxtCliente)
        Me.FrameEncabezados.Controls.Add(Me.BtnBuscarCliente)
        Me.FrameEncabezados.Controls.Add(Me.TxtNombreCliente)
        Me.FrameEncabezados.Controls.Add(Me.TxtRfcCliente)
        Me.FrameEncabezados.Controls.Add(Me.Label10)
        Me.FrameEncabezados.Controls.Add(Me.Label20)
        Me.FrameEncabezados.Controls.Add(Me.TxtImporteAplicado)
        Me.FrameEncabezados.Controls.Add(Me.Label21)
        Me.FrameEncabezados.Controls.Add(Me.Label12)
        Me.FrameEncabezados.Controls.Add(Me.txtMovimiento)
        Me.FrameEncabezados.Controls.Add(Me.TxtImporteXaplicar)
        Me.FrameEncabezados.Controls.Add(Me.txtEstatusCliente)
        Me.FrameEncabezados.Controls.Add(Me.cboMetodoPago)
        Me.FrameEncabezados.Controls.Add(Me.CboMoneda)
        Me.FrameEncabezados.Controls.Add(Me.Label2)
        Me.FrameEncabezados.Controls.Add(Me.TxtTotalDepositoPesos)
        Me.FrameEncabezados.Controls.Add(Me.TxtConcepto)
        Me.FrameEncabezados.Controls.Add(Me.Label27)
        Me.FrameEncabezados.Controls.Add(Me.Label33)
        Me.FrameEncabezados.Controls.Add(Me.Label29)
        Me.FrameEncabezados.Controls.Add(Me.Label36)
        Me.FrameEncabezados.Controls.Add(Me.CboBancos)
        Me.FrameEncabezados.Controls.Add(Me.txtTipoCambio)
        Me.FrameEncabezados.Controls.Add(Me.Label32)
        Me.FrameEncabezados.Controls.Add(Me.Label30)
        Me.FrameEncabezados.Controls.Add(Me.txtReferencia)
        Me.FrameEncabezados.Controls.Add(Me.cboSucursal)
        Me.FrameEncabezados.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameEncabezados.Location = New System.Drawing.Point(3, 16)
        Me.FrameEncabezados.Name = "FrameEncabezados"
        Me.FrameEncabezados.Size = New System.Drawing.Size(884, 145)
        Me.FrameEncabezados.TabIndex = 24
        Me.FrameEncabezados.TabStop = False
        '
        'cmdAgregaaOC
        '
        Me.cmdAgregaaOC.BackColor = System.Drawing.Color.LightGreen
        Me.cmdAgregaaOC.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAgregaaOC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdAgregaaOC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAgregaaOC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAgregaaOC.ForeColor = System.Drawing.Color.Black
        Me.cmdAgregaaOC.Image = CType(resources.GetObject("cmdAgregaaOC.Image"), System.Drawing.Image)
        Me.cmdAgregaaOC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregaaOC.Location = New System.Drawing.Point(379, 72)
        Me.cmdAgregaaOC.Name = "cmdAgregaaOC"
        Me.cmdAgregaaOC.Size = New System.Drawing.Size(29, 31)
        Me.cmdAgregaaOC.TabIndex = 585
        Me.cmdAgregaaOC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAgregaaOC.UseVisualStyleBackColor = False
        '
        'cmdQuitarOC
        '
        Me.cmdQuitarOC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdQuitarOC.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdQuitarOC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdQuitarOC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdQuitarOC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdQuitarOC.Image = CType(resources.GetObject("cmdQuitarOC.Image"), System.Drawing.Image)
        Me.cmdQuitarOC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdQuitarOC.Location = New System.Drawing.Point(379, 104)
        Me.cmdQuitarOC.Name = "cmdQuitarOC"
        Me.cmdQuitarOC.Size = New System.Drawing.Size(29, 31)
        Me.cmdQuitarOC.TabIndex = 586
        Me.cmdQuitarOC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdQuitarOC.UseVisualStyleBackColor = False
        '
        'LstListaOC
        '
        Me.LstListaOC.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LstListaOC.FormattingEnabled = True
        Me.LstListaOC.ItemHeight = 16
        Me.LstListaOC.Location = New System.Drawing.Point(411, 72)
        Me.LstListaOC.Name = "LstListaOC"
        Me.LstListaOC.Size = New System.Drawing.Size(297, 68)
        Me.LstListaOC.TabIndex = 584
        '
        'txtCtaPro2
        '
        Me.txtCtaPro2.BackColor = System.Drawing.Color.White
        Me.txtCtaPro2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCtaPro2.Location = New System.Drawing.Point(236, 88)
        Me.txtCtaPro2.Name = "txtCtaPro2"
        Me.txtCtaPro2.Size = New System.Drawing.Size(74, 21)
        Me.txtCtaPro2.TabIndex = 580
        Me.txtCtaPro2.TabStop = False
        Me.txtCtaPro2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCtaPro1
        '
        Me.txtCtaPro1.BackColor = System.Drawing.Color.White
        Me.txtCtaPro1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCtaPro1.Location = New System.Drawing.Point(161, 88)
        Me.txtCtaPro1.Name = "txtCtaPro1"
        Me.txtCtaPro1.Size = New System.Drawing.Size(69, 21)
        Me.txtCtaPro1.TabIndex = 579
        Me.txtCtaPro1.TabStop = False
        Me.txtCtaPro1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(5, 113)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(63, 13)
        Me.Label11.TabIndex = 578
        Me.Label11.Text = "Nombre     :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(6, 92)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 577
        Me.Label13.Text = "Proveedor:"
        '
        'TxtNombreProveedor
        '
        Me.TxtNombreProveedor.BackColor = System.Drawing.Color.White
        Me.TxtNombreProveedor.Enabled = False
        Me.TxtNombreProveedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreProveedor.Location = New System.Drawing.Point(67, 109)
        Me.TxtNombreProveedor.Name = "TxtNombreProveedor"
        Me.TxtNombreProveedor.ReadOnly = True
        Me.TxtNombreProveedor.Size = New System.Drawing.Size(278, 21)
        Me.TxtNombreProveedor.TabIndex = 576
        Me.TxtNombreProveedor.TabStop = False
        '
        'BtnBuscarProveedor
        '
        Me.BtnBuscarProveedor.BackColor = System.Drawing.Color.White
        Me.BtnBuscarProveedor.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnBuscarProveedor.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnBuscarProveedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBuscarProveedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBuscarProveedor.ForeColor = System.Drawing.Color.Black
        Me.BtnBuscarProveedor.Image = CType(resources.GetObject("BtnBuscarProveedor.Image"), System.Drawing.Image)
        Me.BtnBuscarProveedor.Location = New System.Drawing.Point(130, 88)
        Me.BtnBuscarProveedor.Name = "BtnBuscarProveedor"
        Me.BtnBuscarProveedor.Size = New System.Drawing.Size(25, 23)
        Me.BtnBuscarProveedor.TabIndex = 575
        Me.BtnBuscarProveedor.Text = " Articulo (Enter)"
        Me.BtnBuscarProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBuscarProveedor.UseVisualStyleBackColor = False
        '
        'TxtProovedor
        '
        Me.TxtProovedor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtProovedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProovedor.Location = New System.Drawing.Point(67, 88)
        Me.TxtProovedor.MaxLength = 6
        Me.TxtProovedor.Name = "TxtProovedor"
        Me.TxtProovedor.Size = New System.Drawing.Size(60, 21)
        Me.TxtProovedor.TabIndex = 574
        Me.TxtProovedor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtTotalDepositoDolares
        '
        Me.TxtTotalDepositoDolares.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtTotalDepositoDolares.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotalDepositoDolares.ForeColor = System.Drawing.Color.Blue
        Me.TxtTotalDepositoDolares.Location = New System.Drawing.Point(763, 66)
        Me.TxtTotalDepositoDolares.Name = "TxtTotalDepositoDolares"
        Me.TxtTotalDepositoDolares.Size = New System.Drawing.Size(115, 21)
        Me.TxtTotalDepositoDolares.TabIndex = 573
        Me.TxtTotalDepositoDolares.TabStop = False
        Me.TxtTotalDepositoDolares.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(223, 180)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 572
        Me.Label7.Text = "Ref  :"
        Me.Label7.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(223, 158)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 571
        Me.Label5.Text = "No Cta  :"
        Me.Label5.Visible = False
        '
        'txtNoCtaPago
        '
        Me.txtNoCtaPago.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNoCtaPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoCtaPago.Location = New System.Drawing.Point(279, 152)
        Me.txtNoCtaPago.MaxLength = 4
        Me.txtNoCtaPago.Name = "txtNoCtaPago"
        Me.txtNoCtaPago.Size = New System.Drawing.Size(66, 21)
        Me.txtNoCtaPago.TabIndex = 3
        Me.txtNoCtaPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNoCtaPago.Visible = False
        '
        'CboAsistenteContable
        '
        Me.CboAsistenteContable.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboAsistenteContable.FormattingEnabled = True
        Me.CboAsistenteContable.Items.AddRange(New Object() {"Pesos", "Dolares"})
        Me.CboAsistenteContable.Location = New System.Drawing.Point(411, 147)
        Me.CboAsistenteContable.MaxLength = 4
        Me.CboAsistenteContable.Name = "CboAsistenteContable"
        Me.CboAsistenteContable.Size = New System.Drawing.Size(290, 21)
        Me.CboAsistenteContable.TabIndex = 8
        Me.CboAsistenteContable.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(351, 151)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(56, 13)
        Me.Label26.TabIndex = 493
        Me.Label26.Text = "Cuenta      :"
        Me.Label26.Visible = False
        '
        'chkConIVA
        '
        Me.chkConIVA.AutoSize = True
        Me.chkConIVA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkConIVA.Checked = True
        Me.chkConIVA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConIVA.Location = New System.Drawing.Point(406, 157)
        Me.chkConIVA.Name = "chkConIVA"
        Me.chkConIVA.Size = New System.Drawing.Size(155, 17)
        Me.chkConIVA.TabIndex = 569
        Me.chkConIVA.Text = "Para Facturas Con IVA"
        Me.chkConIVA.UseVisualStyleBackColor = False
        Me.chkConIVA.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(351, 151)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(57, 13)
        Me.Label39.TabIndex = 546
        Me.Label39.Text = "Asistente :"
        Me.Label39.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(6, 17)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(59, 13)
        Me.Label19.TabIndex = 478
        Me.Label19.Text = "Cliente     :"
        '
        'CboCuentas
        '
        Me.CboCuentas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboCuentas.FormattingEnabled = True
        Me.CboCuentas.Location = New System.Drawing.Point(411, 147)
        Me.CboCuentas.MaxLength = 4
        Me.CboCuentas.Name = "CboCuentas"
        Me.CboCuentas.Size = New System.Drawing.Size(290, 21)
        Me.CboCuentas.TabIndex = 7
        Me.CboCuentas.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(711, 46)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(50, 13)
        Me.Label23.TabIndex = 528
        Me.Label23.Text = "Total  $ :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(712, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(49, 13)
        Me.Label9.TabIndex = 103
        Me.Label9.Text = "Fecha   :"
        '
        'DpFecha
        '
        Me.DpFecha.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFecha.Location = New System.Drawing.Point(764, 0)
        Me.DpFecha.Name = "DpFecha"
        Me.DpFecha.Size = New System.Drawing.Size(115, 21)
        Me.DpFecha.TabIndex = 11
        '
        'TxtCliente
        '
        Me.TxtCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCliente.Location = New System.Drawing.Point(67, 13)
        Me.TxtCliente.MaxLength = 6
        Me.TxtCliente.Name = "TxtCliente"
        Me.TxtCliente.Size = New System.Drawing.Size(60, 21)
        Me.TxtCliente.TabIndex = 1
        Me.TxtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnBuscarCliente
        '
        Me.BtnBuscarCliente.BackColor = System.Drawing.Color.White
        Me.BtnBuscarCliente.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnBuscarCliente.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnBuscarCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBuscarCliente.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBuscarCliente.ForeColor = System.Drawing.Color.Black
        Me.BtnBuscarCliente.Image = CType(resources.GetObject("BtnBuscarCliente.Image"), System.Drawing.Image)
        Me.BtnBuscarCliente.Location = New System.Drawing.Point(130, 13)
        Me.BtnBuscarCliente.Name = "BtnBuscarCliente"
        Me.BtnBuscarCliente.Size = New System.Drawing.Size(25, 22)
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
        Me.TxtNombreCliente.Location = New System.Drawing.Point(67, 39)
        Me.TxtNombreCliente.Name = "TxtNombreCliente"
        Me.TxtNombreCliente.ReadOnly = True
        Me.TxtNombreCliente.Size = New System.Drawing.Size(279, 21)
        Me.TxtNombreCliente.TabIndex = 28
        Me.TxtNombreCliente.TabStop = False
        '
        'TxtRfcCliente
        '
        Me.TxtRfcCliente.BackColor = System.Drawing.Color.White
        Me.TxtRfcCliente.Enabled = False
        Me.TxtRfcCliente.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRfcCliente.Location = New System.Drawing.Point(251, 14)
        Me.TxtRfcCliente.Name = "TxtRfcCliente"
        Me.TxtRfcCliente.ReadOnly = True
        Me.TxtRfcCliente.Size = New System.Drawing.Size(95, 21)
        Me.TxtRfcCliente.TabIndex = 27
        Me.TxtRfcCliente.TabStop = False
        Me.TxtRfcCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(711, 103)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(77, 13)
        Me.Label10.TabIndex = 564
        Me.Label10.Text = "Imp Aplicado $"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(4, 43)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(60, 13)
        Me.Label20.TabIndex = 479
        Me.Label20.Text = "Nombre    :"
        '
        'TxtImporteAplicado
        '
        Me.TxtImporteAplicado.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtImporteAplicado.Enabled = False
        Me.TxtImporteAplicado.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtImporteAplicado.Location = New System.Drawing.Point(789, 99)
        Me.TxtImporteAplicado.Name = "TxtImporteAplicado"
        Me.TxtImporteAplicado.Size = New System.Drawing.Size(90, 21)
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
        Me.Label21.Location = New System.Drawing.Point(201, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(43, 13)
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
        Me.Label12.Location = New System.Drawing.Point(710, 124)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(78, 13)
        Me.Label12.TabIndex = 563
        Me.Label12.Text = "Imp x Aplicar $"
        '
        'txtMovimiento
        '
        Me.txtMovimiento.BackColor = System.Drawing.Color.White
        Me.txtMovimiento.Enabled = False
        Me.txtMovimiento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMovimiento.Location = New System.Drawing.Point(573, 15)
        Me.txtMovimiento.Name = "txtMovimiento"
        Me.txtMovimiento.ReadOnly = True
        Me.txtMovimiento.Size = New System.Drawing.Size(128, 21)
        Me.txtMovimiento.TabIndex = 34
        Me.txtMovimiento.TabStop = False
        Me.txtMovimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMovimiento.Visible = False
        '
        'TxtImporteXaplicar
        '
        Me.TxtImporteXaplicar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtImporteXaplicar.Enabled = False
        Me.TxtImporteXaplicar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtImporteXaplicar.Location = New System.Drawing.Point(789, 120)
        Me.TxtImporteXaplicar.Name = "TxtImporteXaplicar"
        Me.TxtImporteXaplicar.Size = New System.Drawing.Size(90, 21)
        Me.TxtImporteXaplicar.TabIndex = 44
        Me.TxtImporteXaplicar.TabStop = False
        Me.TxtImporteXaplicar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEstatusCliente
        '
        Me.txtEstatusCliente.BackColor = System.Drawing.Color.White
        Me.txtEstatusCliente.Enabled = False
        Me.txtEstatusCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstatusCliente.Location = New System.Drawing.Point(250, 15)
        Me.txtEstatusCliente.Name = "txtEstatusCliente"
        Me.txtEstatusCliente.ReadOnly = True
        Me.txtEstatusCliente.Size = New System.Drawing.Size(95, 21)
        Me.txtEstatusCliente.TabIndex = 32
        Me.txtEstatusCliente.TabStop = False
        Me.txtEstatusCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtEstatusCliente.Visible = False
        '
        'cboMetodoPago
        '
        Me.cboMetodoPago.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMetodoPago.FormattingEnabled = True
        Me.cboMetodoPago.Location = New System.Drawing.Point(87, 152)
        Me.cboMetodoPago.MaxLength = 4
        Me.cboMetodoPago.Name = "cboMetodoPago"
        Me.cboMetodoPago.Size = New System.Drawing.Size(130, 21)
        Me.cboMetodoPago.TabIndex = 2
        '
        'CboMoneda
        '
        Me.CboMoneda.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMoneda.FormattingEnabled = True
        Me.CboMoneda.Items.AddRange(New Object() {"Pesos", "Dolares"})
        Me.CboMoneda.Location = New System.Drawing.Point(411, 43)
        Me.CboMoneda.MaxLength = 4
        Me.CboMoneda.Name = "CboMoneda"
        Me.CboMoneda.Size = New System.Drawing.Size(129, 21)
        Me.CboMoneda.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 548
        Me.Label2.Text = "Metodo Pago   :"
        '
        'TxtTotalDepositoPesos
        '
        Me.TxtTotalDepositoPesos.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtTotalDepositoPesos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotalDepositoPesos.ForeColor = System.Drawing.Color.Green
        Me.TxtTotalDepositoPesos.Location = New System.Drawing.Point(763, 40)
        Me.TxtTotalDepositoPesos.Name = "TxtTotalDepositoPesos"
        Me.TxtTotalDepositoPesos.Size = New System.Drawing.Size(115, 21)
        Me.TxtTotalDepositoPesos.TabIndex = 12
        Me.TxtTotalDepositoPesos.TabStop = False
        Me.TxtTotalDepositoPesos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtConcepto
        '
        Me.TxtConcepto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtConcepto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtConcepto.Location = New System.Drawing.Point(67, 65)
        Me.TxtConcepto.MaxLength = 100
        Me.TxtConcepto.Name = "TxtConcepto"
        Me.TxtConcepto.Size = New System.Drawing.Size(279, 21)
        Me.TxtConcepto.TabIndex = 1
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(352, 19)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(54, 13)
        Me.Label27.TabIndex = 534
        Me.Label27.Text = "Sucursal  :"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(7, 177)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(78, 13)
        Me.Label33.TabIndex = 471
        Me.Label33.Text = "Banco Origen :"
        Me.Label33.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(351, 44)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(57, 13)
        Me.Label29.TabIndex = 536
        Me.Label29.Text = "Moneda    :"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(4, 69)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(60, 13)
        Me.Label36.TabIndex = 539
        Me.Label36.Text = "Concepto :"
        '
        'CboBancos
        '
        Me.CboBancos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboBancos.FormattingEnabled = True
        Me.CboBancos.Location = New System.Drawing.Point(87, 177)
        Me.CboBancos.MaxLength = 4
        Me.CboBancos.Name = "CboBancos"
        Me.CboBancos.Size = New System.Drawing.Size(130, 21)
        Me.CboBancos.TabIndex = 4
        Me.CboBancos.Visible = False
        '
        'txtTipoCambio
        '
        Me.txtTipoCambio.BackColor = System.Drawing.Color.White
        Me.txtTipoCambio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoCambio.Location = New System.Drawing.Point(573, 43)
        Me.txtTipoCambio.Name = "txtTipoCambio"
        Me.txtTipoCambio.Size = New System.Drawing.Size(128, 21)
        Me.txtTipoCambio.TabIndex = 10
        Me.txtTipoCambio.TabStop = False
        Me.txtTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(352, 151)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(48, 13)
        Me.Label32.TabIndex = 497
        Me.Label32.Text = "Cheque :"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(546, 47)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(23, 13)
        Me.Label30.TabIndex = 537
        Me.Label30.Text = "TC :"
        '
        'txtReferencia
        '
        Me.txtReferencia.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtReferencia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferencia.Location = New System.Drawing.Point(281, 177)
        Me.txtReferencia.MaxLength = 6
        Me.txtReferencia.Name = "txtReferencia"
        Me.txtReferencia.Size = New System.Drawing.Size(63, 21)
        Me.txtReferencia.TabIndex = 5
        Me.txtReferencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtReferencia.Visible = False
        '
        'cboSucursal
        '
        Me.cboSucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSucursal.FormattingEnabled = True
        Me.cboSucursal.Location = New System.Drawing.Point(411, 15)
        Me.cboSucursal.MaxLength = 4
        Me.cboSucursal.Name = "cboSucursal"
        Me.cboSucursal.Size = New System.Drawing.Size(160, 21)
        Me.cboSucursal.TabIndex = 6
        '
        'txtEstatus
        '
        Me.txtEstatus.BackColor = System.Drawing.Color.White
        Me.txtEstatus.Enabled = False
        Me.txtEstatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstatus.Location = New System.Drawing.Point(750, -5)
        Me.txtEstatus.Name = "txtEstatus"
        Me.txtEstatus.ReadOnly = True
        Me.txtEstatus.Size = New System.Drawing.Size(129, 21)
        Me.txtEstatus.TabIndex = 39
        Me.txtEstatus.TabStop = False
        Me.txtEstatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FrameAcciones
        '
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
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 382)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Size = New System.Drawing.Size(904, 60)
        Me.FrameAcciones.TabIndex = 16
        Me.FrameAcciones.TabStop = False
        '
        'btnAplicar
        '
        Me.btnAplicar.BackColor = System.Drawing.Color.White
        Me.btnAplicar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnAplicar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAplicar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAplicar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAplicar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAplicar.Image = CType(resources.GetObject("btnAplicar.Image"), System.Drawing.Image)
        Me.btnAplicar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAplicar.Location = New System.Drawing.Point(396, 19)
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.Size = New System.Drawing.Size(92, 32)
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
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.ForeColor = System.Drawing.Color.Black
        Me.CmdSalir.Image = CType(resources.GetObject("CmdSalir.Image"), System.Drawing.Image)
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(790, 11)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(100, 45)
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
        Me.CmdCancela.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancela.ForeColor = System.Drawing.Color.Black
        Me.CmdCancela.Image = CType(resources.GetObject("CmdCancela.Image"), System.Drawing.Image)
        Me.CmdCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancela.Location = New System.Drawing.Point(703, 11)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(85, 45)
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
        Me.btnDesaplicar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDesaplicar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDesaplicar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesaplicar.ForeColor = System.Drawing.Color.Maroon
        Me.btnDesaplicar.Image = CType(resources.GetObject("btnDesaplicar.Image"), System.Drawing.Image)
        Me.btnDesaplicar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDesaplicar.Location = New System.Drawing.Point(494, 19)
        Me.btnDesaplicar.Name = "btnDesaplicar"
        Me.btnDesaplicar.Size = New System.Drawing.Size(96, 33)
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
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.ForeColor = System.Drawing.Color.Black
        Me.CmdAceptar.Image = CType(resources.GetObject("CmdAceptar.Image"), System.Drawing.Image)
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(616, 11)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(85, 45)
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
        Me.cmdEliminar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEliminar.ForeColor = System.Drawing.Color.Black
        Me.cmdEliminar.Image = CType(resources.GetObject("cmdEliminar.Image"), System.Drawing.Image)
        Me.cmdEliminar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEliminar.Location = New System.Drawing.Point(272, 11)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(85, 45)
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
        Me.cmdConsultar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConsultar.ForeColor = System.Drawing.Color.Black
        Me.cmdConsultar.Image = CType(resources.GetObject("cmdConsultar.Image"), System.Drawing.Image)
        Me.cmdConsultar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdConsultar.Location = New System.Drawing.Point(184, 11)
        Me.cmdConsultar.Name = "cmdConsultar"
        Me.cmdConsultar.Size = New System.Drawing.Size(85, 45)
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
        Me.cmdModificar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdModificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificar.ForeColor = System.Drawing.Color.Black
        Me.cmdModificar.Image = CType(resources.GetObject("cmdModificar.Image"), System.Drawing.Image)
        Me.cmdModificar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdModificar.Location = New System.Drawing.Point(97, 11)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(85, 45)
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
        Me.cmdNuevo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNuevo.ForeColor = System.Drawing.Color.Black
        Me.cmdNuevo.Image = CType(resources.GetObject("cmdNuevo.Image"), System.Drawing.Image)
        Me.cmdNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdNuevo.Location = New System.Drawing.Point(15, 11)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(80, 45)
        Me.cmdNuevo.TabIndex = 15
        Me.cmdNuevo.Text = "&Nuevo"
        Me.cmdNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdNuevo.UseVisualStyleBackColor = False
        '
        'frmRegistroCompensasion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(904, 442)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Controls.Add(Me.SSTab)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRegistroCompensasion"
        Me.Text = "Registro de Compensacion"
        Me.SSTab.ResumeLayout(False)
        Me.TabConsulta.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.TabCaptura.ResumeLayout(False)
        Me.FrameVenta.ResumeLayout(False)
        Me.FrameVenta.PerformLayout()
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
