Partial Class frmAnalisisCliente
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnalisisCliente))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PanelBotonera = New System.Windows.Forms.Panel()
        Me.LblCargando = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbMargenC = New System.Windows.Forms.RadioButton()
        Me.rbMargen = New System.Windows.Forms.RadioButton()
        Me.Txtid_cliente = New System.Windows.Forms.TextBox()
        Me.gbFechas = New System.Windows.Forms.GroupBox()
        Me.dtFechaInicio = New System.Windows.Forms.DateTimePicker()
        Me.dtFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.BtnBuscaClienteConsulta = New System.Windows.Forms.Button()
        Me.TxtNombreCliente = New System.Windows.Forms.TextBox()
        Me.BtnConsultar = New System.Windows.Forms.Button()
        Me.cmbSucursales = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelTabs = New System.Windows.Forms.Panel()
        Me.TabAnalisisCliente = New System.Windows.Forms.TabControl()
        Me.TabDiasPago = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblImporte = New System.Windows.Forms.Label()
        Me.dgvDiasPago = New System.Windows.Forms.DataGridView()
        Me.Coldpid_cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColdpCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColdpSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColdpTipoDoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColdpFolioFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColdpAMFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColdpFechaFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColdpAMPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColdpFechaPagoFinal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColdpDiasPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColdpImporteFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanelGrafica = New System.Windows.Forms.Panel()
        Me.GraficaDiasPago = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.dgvPromedio = New System.Windows.Forms.DataGridView()
        Me.ColPromedioSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPromedioTotalDias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPromedio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblTotalFacturas = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblPlazoMayor = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblPlazo = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblpromedio = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabCartera = New System.Windows.Forms.TabPage()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvCartera = New System.Windows.Forms.DataGridView()
        Me.ColCarsucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCarId_Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCarCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCarFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCarFechaFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCarFechaVence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCarPlazo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCarDiasVencidos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCarDiasCartera = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCarSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lblFecha2 = New System.Windows.Forms.Label()
        Me.lblSaldoVencido = New System.Windows.Forms.Label()
        Me.lblSaldoTotal = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblfecha1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabVentaCliente = New System.Windows.Forms.TabPage()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvVentasClienteT = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn54 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn55 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn56 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn57 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn58 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn59 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn60 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn61 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn62 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn63 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn64 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn65 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn66 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn67 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn68 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn69 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn70 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn71 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn72 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvVentasCliente = New System.Windows.Forms.DataGridView()
        Me.ColVcSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVcCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVcProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVcPresentacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcFactor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMes1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMes2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMes3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMes4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMes5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMes6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMes7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMes8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMes9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMes10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMes11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMes12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMes13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMes14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargen1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargen2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargen3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargen4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargen5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargen6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargen7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargen8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargen9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargen10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargen11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargen12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargen13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargen14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargenC1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargenC2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargenC3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargenC4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargenC5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargenC6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargenC7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargenC8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargenC9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargenC10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargenC11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargenC12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargenC13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcMargenC14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcPrecioPromedio1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcPrecioPromedio2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcPrecioPromedio3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcPrecioPromedio4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcPrecioPromedio5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcPrecioPromedio6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcPrecioPromedio7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcPrecioPromedio8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcPrecioPromedio9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcPrecioPromedio10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcPrecioPromedio11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcPrecioPromedio12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcPrecioPromedio13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColvcPrecioPromedio14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbEmpresas = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PanelBotonera.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbFechas.SuspendLayout()
        Me.PanelTabs.SuspendLayout()
        Me.TabAnalisisCliente.SuspendLayout()
        Me.TabDiasPago.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvDiasPago, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.PanelGrafica.SuspendLayout()
        Try : CType(Me.GraficaDiasPago, System.ComponentModel.ISupportInitialize).BeginInit() : Catch ex As NotImplementedException : End Try ' Mono's Chart has no BeginInit
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.dgvPromedio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.TabCartera.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dgvCartera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.TabVentaCliente.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.dgvVentasClienteT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvVentasCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelBotonera
        '
        Me.PanelBotonera.Controls.Add(Me.cmbEmpresas)
        Me.PanelBotonera.Controls.Add(Me.Label15)
        Me.PanelBotonera.Controls.Add(Me.LblCargando)
        Me.PanelBotonera.Controls.Add(Me.GroupBox1)
        Me.PanelBotonera.Controls.Add(Me.Txtid_cliente)
        Me.PanelBotonera.Controls.Add(Me.gbFechas)
        Me.PanelBotonera.Controls.Add(Me.Label8)
        Me.PanelBotonera.Controls.Add(Me.BtnBuscaClienteConsulta)
        Me.PanelBotonera.Controls.Add(Me.TxtNombreCliente)
        Me.PanelBotonera.Controls.Add(Me.BtnConsultar)
        Me.PanelBotonera.Controls.Add(Me.cmbSucursales)
        Me.PanelBotonera.Controls.Add(Me.Label1)
        Me.PanelBotonera.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBotonera.Location = New System.Drawing.Point(0, 539)
        Me.PanelBotonera.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PanelBotonera.Name = "PanelBotonera"
        Me.PanelBotonera.Size = New System.Drawing.Size(1154, 93)
        Me.PanelBotonera.TabIndex = 1
        '
        'LblCargando
        '
        Me.LblCargando.AutoSize = True
        Me.LblCargando.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblCargando.Location = New System.Drawing.Point(528, 54)
        Me.LblCargando.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblCargando.Name = "LblCargando"
        Me.LblCargando.Size = New System.Drawing.Size(185, 17)
        Me.LblCargando.TabIndex = 472
        Me.LblCargando.Text = "Cargando Informacion ...."
        Me.LblCargando.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbMargenC)
        Me.GroupBox1.Controls.Add(Me.rbMargen)
        Me.GroupBox1.Location = New System.Drawing.Point(296, 35)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(103, 48)
        Me.GroupBox1.TabIndex = 471
        Me.GroupBox1.TabStop = False
        '
        'rbMargenC
        '
        Me.rbMargenC.AutoSize = True
        Me.rbMargenC.Location = New System.Drawing.Point(6, 29)
        Me.rbMargenC.Name = "rbMargenC"
        Me.rbMargenC.Size = New System.Drawing.Size(71, 17)
        Me.rbMargenC.TabIndex = 1
        Me.rbMargenC.Text = "Margen C"
        Me.rbMargenC.UseVisualStyleBackColor = True
        '
        'rbMargen
        '
        Me.rbMargen.AutoSize = True
        Me.rbMargen.Checked = True
        Me.rbMargen.Location = New System.Drawing.Point(6, 9)
        Me.rbMargen.Name = "rbMargen"
        Me.rbMargen.Size = New System.Drawing.Size(61, 17)
        Me.rbMargen.TabIndex = 0
        Me.rbMargen.TabStop = True
        Me.rbMargen.Text = "Margen"
        Me.rbMargen.UseVisualStyleBackColor = True
        '
        'Txtid_cliente
        '
        Me.Txtid_cliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txtid_cliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtid_cliente.Location = New System.Drawing.Point(307, 10)
        Me.Txtid_cliente.MaxLength = 6
        Me.Txtid_cliente.Name = "Txtid_cliente"
        Me.Txtid_cliente.Size = New System.Drawing.Size(70, 21)
        Me.Txtid_cliente.TabIndex = 467
        Me.Txtid_cliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gbFechas
        '
        Me.gbFechas.Controls.Add(Me.dtFechaInicio)
        Me.gbFechas.Controls.Add(Me.dtFechaFin)
        Me.gbFechas.Controls.Add(Me.Label2)
        Me.gbFechas.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFechas.Location = New System.Drawing.Point(10, 32)
        Me.gbFechas.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.gbFechas.Name = "gbFechas"
        Me.gbFechas.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.gbFechas.Size = New System.Drawing.Size(164, 47)
        Me.gbFechas.TabIndex = 3
        Me.gbFechas.TabStop = False
        Me.gbFechas.Text = "Fecha"
        '
        'dtFechaInicio
        '
        Me.dtFechaInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaInicio.Location = New System.Drawing.Point(219, 13)
        Me.dtFechaInicio.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.dtFechaInicio.Name = "dtFechaInicio"
        Me.dtFechaInicio.Size = New System.Drawing.Size(126, 24)
        Me.dtFechaInicio.TabIndex = 473
        Me.dtFechaInicio.Visible = False
        '
        'dtFechaFin
        '
        Me.dtFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaFin.Location = New System.Drawing.Point(15, 19)
        Me.dtFechaFin.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.dtFechaFin.Name = "dtFechaFin"
        Me.dtFechaFin.Size = New System.Drawing.Size(126, 24)
        Me.dtFechaFin.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(170, 19)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 17)
        Me.Label2.TabIndex = 472
        Me.Label2.Text = "Inicio"
        Me.Label2.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(252, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 17)
        Me.Label8.TabIndex = 470
        Me.Label8.Text = "Cliente     "
        '
        'BtnBuscaClienteConsulta
        '
        Me.BtnBuscaClienteConsulta.Image = CType(resources.GetObject("BtnBuscaClienteConsulta.Image"), System.Drawing.Image)
        Me.BtnBuscaClienteConsulta.Location = New System.Drawing.Point(378, 9)
        Me.BtnBuscaClienteConsulta.Name = "BtnBuscaClienteConsulta"
        Me.BtnBuscaClienteConsulta.Size = New System.Drawing.Size(21, 23)
        Me.BtnBuscaClienteConsulta.TabIndex = 468
        Me.BtnBuscaClienteConsulta.UseVisualStyleBackColor = True
        '
        'TxtNombreCliente
        '
        Me.TxtNombreCliente.BackColor = System.Drawing.Color.White
        Me.TxtNombreCliente.Enabled = False
        Me.TxtNombreCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreCliente.Location = New System.Drawing.Point(401, 11)
        Me.TxtNombreCliente.Name = "TxtNombreCliente"
        Me.TxtNombreCliente.Size = New System.Drawing.Size(322, 21)
        Me.TxtNombreCliente.TabIndex = 469
        Me.TxtNombreCliente.TabStop = False
        '
        'BtnConsultar
        '
        Me.BtnConsultar.Location = New System.Drawing.Point(190, 49)
        Me.BtnConsultar.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BtnConsultar.Name = "BtnConsultar"
        Me.BtnConsultar.Size = New System.Drawing.Size(104, 26)
        Me.BtnConsultar.TabIndex = 2
        Me.BtnConsultar.Text = "Consultar"
        Me.BtnConsultar.UseVisualStyleBackColor = True
        '
        'cmbSucursales
        '
        Me.cmbSucursales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSucursales.FormattingEnabled = True
        Me.cmbSucursales.Location = New System.Drawing.Point(91, 11)
        Me.cmbSucursales.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmbSucursales.Name = "cmbSucursales"
        Me.cmbSucursales.Size = New System.Drawing.Size(145, 21)
        Me.cmbSucursales.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sucursales"
        '
        'PanelTabs
        '
        Me.PanelTabs.Controls.Add(Me.TabAnalisisCliente)
        Me.PanelTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTabs.Location = New System.Drawing.Point(0, 0)
        Me.PanelTabs.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PanelTabs.Name = "PanelTabs"
        Me.PanelTabs.Size = New System.Drawing.Size(1154, 539)
        Me.PanelTabs.TabIndex = 2
        '
        'TabAnalisisCliente
        '
        Me.TabAnalisisCliente.Controls.Add(Me.TabDiasPago)
        Me.TabAnalisisCliente.Controls.Add(Me.TabCartera)
        Me.TabAnalisisCliente.Controls.Add(Me.TabVentaCliente)
        Me.TabAnalisisCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabAnalisisCliente.Location = New System.Drawing.Point(0, 0)
        Me.TabAnalisisCliente.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabAnalisisCliente.Name = "TabAnalisisCliente"
        Me.TabAnalisisCliente.SelectedIndex = 0
        Me.TabAnalisisCliente.Size = New System.Drawing.Size(1154, 539)
        Me.TabAnalisisCliente.TabIndex = 0
        '
        'TabDiasPago
        '
        Me.TabDiasPago.Controls.Add(Me.Panel2)
        Me.TabDiasPago.Controls.Add(Me.Panel1)
        Me.TabDiasPago.Location = New System.Drawing.Point(4, 22)
        Me.TabDiasPago.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabDiasPago.Name = "TabDiasPago"
        Me.TabDiasPago.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabDiasPago.Size = New System.Drawing.Size(1146, 513)
        Me.TabDiasPago.TabIndex = 0
        Me.TabDiasPago.Text = "Dias Pago"
        Me.TabDiasPago.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(2, 178)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1142, 333)
        Me.Panel2.TabIndex = 1
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblImporte, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvDiasPago, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1142, 333)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblImporte
        '
        Me.lblImporte.AutoSize = True
        Me.lblImporte.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblImporte.Location = New System.Drawing.Point(2, 311)
        Me.lblImporte.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblImporte.Name = "lblImporte"
        Me.lblImporte.Size = New System.Drawing.Size(114, 17)
        Me.lblImporte.TabIndex = 2
        Me.lblImporte.Text = "Total Importe: "
        '
        'dgvDiasPago
        '
        Me.dgvDiasPago.AllowUserToAddRows = False
        Me.dgvDiasPago.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDiasPago.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Coldpid_cliente, Me.ColdpCliente, Me.ColdpSucursal, Me.ColdpTipoDoc, Me.ColdpFolioFactura, Me.ColdpAMFactura, Me.ColdpFechaFactura, Me.ColdpAMPago, Me.ColdpFechaPagoFinal, Me.ColdpDiasPago, Me.ColdpImporteFactura})
        Me.dgvDiasPago.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDiasPago.Location = New System.Drawing.Point(2, 2)
        Me.dgvDiasPago.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.dgvDiasPago.Name = "dgvDiasPago"
        Me.dgvDiasPago.RowHeadersWidth = 51
        Me.dgvDiasPago.RowTemplate.Height = 24
        Me.dgvDiasPago.Size = New System.Drawing.Size(1138, 307)
        Me.dgvDiasPago.TabIndex = 1
        '
        'Coldpid_cliente
        '
        Me.Coldpid_cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Coldpid_cliente.DataPropertyName = "id_cliente"
        Me.Coldpid_cliente.HeaderText = "Id Cliente"
        Me.Coldpid_cliente.MinimumWidth = 6
        Me.Coldpid_cliente.Name = "Coldpid_cliente"
        Me.Coldpid_cliente.Width = 70
        '
        'ColdpCliente
        '
        Me.ColdpCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColdpCliente.DataPropertyName = "Cliente"
        Me.ColdpCliente.HeaderText = "Cliente"
        Me.ColdpCliente.MinimumWidth = 6
        Me.ColdpCliente.Name = "ColdpCliente"
        Me.ColdpCliente.Width = 64
        '
        'ColdpSucursal
        '
        Me.ColdpSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColdpSucursal.DataPropertyName = "Sucursal"
        Me.ColdpSucursal.HeaderText = "Sucursal"
        Me.ColdpSucursal.MinimumWidth = 6
        Me.ColdpSucursal.Name = "ColdpSucursal"
        Me.ColdpSucursal.Width = 73
        '
        'ColdpTipoDoc
        '
        Me.ColdpTipoDoc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColdpTipoDoc.DataPropertyName = "TipoDocto"
        Me.ColdpTipoDoc.HeaderText = "Tipo Documento"
        Me.ColdpTipoDoc.MinimumWidth = 6
        Me.ColdpTipoDoc.Name = "ColdpTipoDoc"
        Me.ColdpTipoDoc.Width = 102
        '
        'ColdpFolioFactura
        '
        Me.ColdpFolioFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColdpFolioFactura.DataPropertyName = "Folio"
        Me.ColdpFolioFactura.HeaderText = "Folio Factura"
        Me.ColdpFolioFactura.MinimumWidth = 6
        Me.ColdpFolioFactura.Name = "ColdpFolioFactura"
        Me.ColdpFolioFactura.Width = 86
        '
        'ColdpAMFactura
        '
        Me.ColdpAMFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColdpAMFactura.DataPropertyName = "AMF"
        Me.ColdpAMFactura.HeaderText = "Año-Mes Factura"
        Me.ColdpAMFactura.MinimumWidth = 6
        Me.ColdpAMFactura.Name = "ColdpAMFactura"
        Me.ColdpAMFactura.Width = 104
        '
        'ColdpFechaFactura
        '
        Me.ColdpFechaFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColdpFechaFactura.DataPropertyName = "FechaFactura"
        Me.ColdpFechaFactura.HeaderText = "Fecha Factura"
        Me.ColdpFechaFactura.MinimumWidth = 6
        Me.ColdpFechaFactura.Name = "ColdpFechaFactura"
        Me.ColdpFechaFactura.Width = 93
        '
        'ColdpAMPago
        '
        Me.ColdpAMPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColdpAMPago.DataPropertyName = "AMP"
        Me.ColdpAMPago.HeaderText = "Año-Mes Pago"
        Me.ColdpAMPago.MinimumWidth = 6
        Me.ColdpAMPago.Name = "ColdpAMPago"
        Me.ColdpAMPago.Width = 94
        '
        'ColdpFechaPagoFinal
        '
        Me.ColdpFechaPagoFinal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColdpFechaPagoFinal.DataPropertyName = "FechaPagoFinal"
        Me.ColdpFechaPagoFinal.HeaderText = "Fecha Pago Final"
        Me.ColdpFechaPagoFinal.MinimumWidth = 6
        Me.ColdpFechaPagoFinal.Name = "ColdpFechaPagoFinal"
        Me.ColdpFechaPagoFinal.Width = 86
        '
        'ColdpDiasPago
        '
        Me.ColdpDiasPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColdpDiasPago.DataPropertyName = "DiasPago"
        Me.ColdpDiasPago.HeaderText = "Dias Pago"
        Me.ColdpDiasPago.MinimumWidth = 6
        Me.ColdpDiasPago.Name = "ColdpDiasPago"
        Me.ColdpDiasPago.Width = 75
        '
        'ColdpImporteFactura
        '
        Me.ColdpImporteFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColdpImporteFactura.DataPropertyName = "Importe"
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.ColdpImporteFactura.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColdpImporteFactura.HeaderText = "Importe Factura"
        Me.ColdpImporteFactura.MinimumWidth = 6
        Me.ColdpImporteFactura.Name = "ColdpImporteFactura"
        Me.ColdpImporteFactura.Width = 97
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PanelGrafica)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1142, 176)
        Me.Panel1.TabIndex = 0
        '
        'PanelGrafica
        '
        Me.PanelGrafica.Controls.Add(Me.GraficaDiasPago)
        Me.PanelGrafica.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGrafica.Location = New System.Drawing.Point(534, 0)
        Me.PanelGrafica.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PanelGrafica.Name = "PanelGrafica"
        Me.PanelGrafica.Size = New System.Drawing.Size(608, 176)
        Me.PanelGrafica.TabIndex = 4
        '
        'GraficaDiasPago
        '
        Me.GraficaDiasPago.BorderlineWidth = 0
        If ChartArea4.AxisX IsNot Nothing Then ChartArea4.AxisX.MajorGrid.LineWidth = 0 ' Mono's ChartArea has no AxisX
        ChartArea4.Name = "ChartArea1"
        Try : Me.GraficaDiasPago.ChartAreas.Add(ChartArea4) : Catch ex As NotImplementedException : End Try ' Mono's Chart takes no ChartAreas
        Me.GraficaDiasPago.Dock = System.Windows.Forms.DockStyle.Fill
        Legend4.Name = "Legend1"
        If Me.GraficaDiasPago.Legends IsNot Nothing Then Me.GraficaDiasPago.Legends.Add(Legend4) ' Mono's Chart has no Legends
        Me.GraficaDiasPago.Location = New System.Drawing.Point(0, 0)
        Me.GraficaDiasPago.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GraficaDiasPago.Name = "GraficaDiasPago"
        Series5.BorderWidth = 4
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Color = System.Drawing.Color.DarkOrange
        Series5.Legend = "Legend1"
        Series5.Name = "Plazo"
        Series6.BorderWidth = 5
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series6.Color = System.Drawing.Color.SteelBlue
        Series6.Legend = "Legend1"
        Series6.Name = "DiasPago"
        Try : Me.GraficaDiasPago.Series.Add(Series5) : Catch ex As NotImplementedException : End Try ' Mono's Chart takes no Series
        Try : Me.GraficaDiasPago.Series.Add(Series6) : Catch ex As NotImplementedException : End Try ' Mono's Chart takes no Series
        Me.GraficaDiasPago.Size = New System.Drawing.Size(608, 176)
        Me.GraficaDiasPago.TabIndex = 0
        Me.GraficaDiasPago.Text = "Chart1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(534, 176)
        Me.Panel3.TabIndex = 3
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel7)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 50)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(534, 126)
        Me.Panel5.TabIndex = 1
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.dgvPromedio)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(534, 114)
        Me.Panel7.TabIndex = 1
        '
        'dgvPromedio
        '
        Me.dgvPromedio.AllowUserToAddRows = False
        Me.dgvPromedio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPromedio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColPromedioSucursal, Me.ColPromedioTotalDias, Me.ColPromedio})
        Me.dgvPromedio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPromedio.Location = New System.Drawing.Point(0, 0)
        Me.dgvPromedio.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.dgvPromedio.Name = "dgvPromedio"
        Me.dgvPromedio.RowHeadersWidth = 51
        Me.dgvPromedio.RowTemplate.Height = 24
        Me.dgvPromedio.Size = New System.Drawing.Size(534, 114)
        Me.dgvPromedio.TabIndex = 2
        '
        'ColPromedioSucursal
        '
        Me.ColPromedioSucursal.HeaderText = "Sucursales"
        Me.ColPromedioSucursal.MinimumWidth = 6
        Me.ColPromedioSucursal.Name = "ColPromedioSucursal"
        Me.ColPromedioSucursal.Width = 150
        '
        'ColPromedioTotalDias
        '
        Me.ColPromedioTotalDias.HeaderText = "Total Dias"
        Me.ColPromedioTotalDias.MinimumWidth = 6
        Me.ColPromedioTotalDias.Name = "ColPromedioTotalDias"
        Me.ColPromedioTotalDias.Visible = False
        Me.ColPromedioTotalDias.Width = 125
        '
        'ColPromedio
        '
        Me.ColPromedio.HeaderText = "Promedio"
        Me.ColPromedio.MinimumWidth = 6
        Me.ColPromedio.Name = "ColPromedio"
        Me.ColPromedio.Width = 125
        '
        'Panel6
        '
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 114)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(534, 12)
        Me.Panel6.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblTotalFacturas)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.lblPlazoMayor)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.lblPlazo)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.lblpromedio)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(534, 50)
        Me.Panel4.TabIndex = 0
        '
        'lblTotalFacturas
        '
        Me.lblTotalFacturas.AutoSize = True
        Me.lblTotalFacturas.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotalFacturas.Location = New System.Drawing.Point(173, 24)
        Me.lblTotalFacturas.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTotalFacturas.Name = "lblTotalFacturas"
        Me.lblTotalFacturas.Size = New System.Drawing.Size(17, 17)
        Me.lblTotalFacturas.TabIndex = 6
        Me.lblTotalFacturas.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(4, 24)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 17)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Total Facturas :"
        '
        'lblPlazoMayor
        '
        Me.lblPlazoMayor.AutoSize = True
        Me.lblPlazoMayor.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblPlazoMayor.Location = New System.Drawing.Point(368, 3)
        Me.lblPlazoMayor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPlazoMayor.Name = "lblPlazoMayor"
        Me.lblPlazoMayor.Size = New System.Drawing.Size(17, 17)
        Me.lblPlazoMayor.TabIndex = 4
        Me.lblPlazoMayor.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(250, 3)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 17)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Plazo Excedido  :"
        '
        'lblPlazo
        '
        Me.lblPlazo.AutoSize = True
        Me.lblPlazo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblPlazo.Location = New System.Drawing.Point(305, 23)
        Me.lblPlazo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPlazo.Name = "lblPlazo"
        Me.lblPlazo.Size = New System.Drawing.Size(17, 17)
        Me.lblPlazo.TabIndex = 2
        Me.lblPlazo.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(250, 23)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 17)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Plazo :"
        '
        'lblpromedio
        '
        Me.lblpromedio.AutoSize = True
        Me.lblpromedio.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblpromedio.Location = New System.Drawing.Point(173, 3)
        Me.lblpromedio.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblpromedio.Name = "lblpromedio"
        Me.lblpromedio.Size = New System.Drawing.Size(17, 17)
        Me.lblpromedio.TabIndex = 1
        Me.lblpromedio.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(4, 3)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(175, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Dias de pago Promedio :"
        '
        'TabCartera
        '
        Me.TabCartera.Controls.Add(Me.Panel10)
        Me.TabCartera.Controls.Add(Me.Panel9)
        Me.TabCartera.Controls.Add(Me.Panel8)
        Me.TabCartera.Location = New System.Drawing.Point(4, 22)
        Me.TabCartera.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabCartera.Name = "TabCartera"
        Me.TabCartera.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabCartera.Size = New System.Drawing.Size(1146, 513)
        Me.TabCartera.TabIndex = 1
        Me.TabCartera.Text = "Cartera"
        Me.TabCartera.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(2, 51)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(1142, 452)
        Me.Panel10.TabIndex = 2
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.dgvCartera, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 293.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1142, 452)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'dgvCartera
        '
        Me.dgvCartera.AllowUserToAddRows = False
        Me.dgvCartera.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCartera.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCarsucursal, Me.ColCarId_Cliente, Me.ColCarCliente, Me.ColCarFolio, Me.ColCarFechaFactura, Me.ColCarFechaVence, Me.ColCarPlazo, Me.ColCarDiasVencidos, Me.ColCarDiasCartera, Me.ColCarSaldo})
        Me.dgvCartera.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCartera.Location = New System.Drawing.Point(2, 2)
        Me.dgvCartera.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.dgvCartera.Name = "dgvCartera"
        Me.dgvCartera.RowHeadersWidth = 51
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvCartera.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCartera.RowTemplate.Height = 24
        Me.dgvCartera.Size = New System.Drawing.Size(1138, 448)
        Me.dgvCartera.TabIndex = 2
        '
        'ColCarsucursal
        '
        Me.ColCarsucursal.DataPropertyName = "id_sucursal"
        Me.ColCarsucursal.HeaderText = "Sucursal"
        Me.ColCarsucursal.MinimumWidth = 6
        Me.ColCarsucursal.Name = "ColCarsucursal"
        Me.ColCarsucursal.Width = 125
        '
        'ColCarId_Cliente
        '
        Me.ColCarId_Cliente.DataPropertyName = "id_cliente"
        Me.ColCarId_Cliente.HeaderText = "id_cliente"
        Me.ColCarId_Cliente.MinimumWidth = 6
        Me.ColCarId_Cliente.Name = "ColCarId_Cliente"
        Me.ColCarId_Cliente.Visible = False
        Me.ColCarId_Cliente.Width = 125
        '
        'ColCarCliente
        '
        Me.ColCarCliente.DataPropertyName = "Cliente"
        Me.ColCarCliente.HeaderText = "Cliente"
        Me.ColCarCliente.MinimumWidth = 6
        Me.ColCarCliente.Name = "ColCarCliente"
        Me.ColCarCliente.Visible = False
        Me.ColCarCliente.Width = 125
        '
        'ColCarFolio
        '
        Me.ColCarFolio.DataPropertyName = "numero"
        Me.ColCarFolio.HeaderText = "Folio"
        Me.ColCarFolio.MinimumWidth = 6
        Me.ColCarFolio.Name = "ColCarFolio"
        Me.ColCarFolio.Width = 125
        '
        'ColCarFechaFactura
        '
        Me.ColCarFechaFactura.DataPropertyName = "fecha"
        Me.ColCarFechaFactura.HeaderText = "Fecha Factura"
        Me.ColCarFechaFactura.MinimumWidth = 6
        Me.ColCarFechaFactura.Name = "ColCarFechaFactura"
        Me.ColCarFechaFactura.Width = 125
        '
        'ColCarFechaVence
        '
        Me.ColCarFechaVence.DataPropertyName = "fechavence"
        Me.ColCarFechaVence.HeaderText = "Fecha Vencimiento"
        Me.ColCarFechaVence.MinimumWidth = 6
        Me.ColCarFechaVence.Name = "ColCarFechaVence"
        Me.ColCarFechaVence.Width = 125
        '
        'ColCarPlazo
        '
        Me.ColCarPlazo.DataPropertyName = "Plazo"
        Me.ColCarPlazo.HeaderText = "Plazo"
        Me.ColCarPlazo.MinimumWidth = 6
        Me.ColCarPlazo.Name = "ColCarPlazo"
        Me.ColCarPlazo.Visible = False
        Me.ColCarPlazo.Width = 125
        '
        'ColCarDiasVencidos
        '
        Me.ColCarDiasVencidos.DataPropertyName = "DiasVencidos"
        Me.ColCarDiasVencidos.HeaderText = "Dias Vencidos"
        Me.ColCarDiasVencidos.MinimumWidth = 6
        Me.ColCarDiasVencidos.Name = "ColCarDiasVencidos"
        Me.ColCarDiasVencidos.Width = 125
        '
        'ColCarDiasCartera
        '
        Me.ColCarDiasCartera.DataPropertyName = "DiasCartera"
        Me.ColCarDiasCartera.HeaderText = "Dias Cartera"
        Me.ColCarDiasCartera.MinimumWidth = 6
        Me.ColCarDiasCartera.Name = "ColCarDiasCartera"
        Me.ColCarDiasCartera.Width = 125
        '
        'ColCarSaldo
        '
        Me.ColCarSaldo.DataPropertyName = "total"
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.ColCarSaldo.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColCarSaldo.HeaderText = "Saldo"
        Me.ColCarSaldo.MinimumWidth = 6
        Me.ColCarSaldo.Name = "ColCarSaldo"
        Me.ColCarSaldo.Width = 125
        '
        'Panel9
        '
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel9.Location = New System.Drawing.Point(2, 503)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1142, 8)
        Me.Panel9.TabIndex = 1
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.lblFecha2)
        Me.Panel8.Controls.Add(Me.lblSaldoVencido)
        Me.Panel8.Controls.Add(Me.lblSaldoTotal)
        Me.Panel8.Controls.Add(Me.Label12)
        Me.Panel8.Controls.Add(Me.lblfecha1)
        Me.Panel8.Controls.Add(Me.Label10)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(2, 2)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1142, 49)
        Me.Panel8.TabIndex = 0
        '
        'lblFecha2
        '
        Me.lblFecha2.AutoSize = True
        Me.lblFecha2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblFecha2.Location = New System.Drawing.Point(476, 12)
        Me.lblFecha2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFecha2.Name = "lblFecha2"
        Me.lblFecha2.Size = New System.Drawing.Size(99, 17)
        Me.lblFecha2.TabIndex = 7
        Me.lblFecha2.Text = "03-Feb-2022"
        '
        'lblSaldoVencido
        '
        Me.lblSaldoVencido.AutoSize = True
        Me.lblSaldoVencido.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSaldoVencido.Location = New System.Drawing.Point(228, 13)
        Me.lblSaldoVencido.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSaldoVencido.Name = "lblSaldoVencido"
        Me.lblSaldoVencido.Size = New System.Drawing.Size(30, 17)
        Me.lblSaldoVencido.TabIndex = 6
        Me.lblSaldoVencido.Text = "$ 0"
        '
        'lblSaldoTotal
        '
        Me.lblSaldoTotal.AutoSize = True
        Me.lblSaldoTotal.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSaldoTotal.Location = New System.Drawing.Point(598, 13)
        Me.lblSaldoTotal.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSaldoTotal.Name = "lblSaldoTotal"
        Me.lblSaldoTotal.Size = New System.Drawing.Size(30, 17)
        Me.lblSaldoTotal.TabIndex = 5
        Me.lblSaldoTotal.Text = "$ 0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(384, 12)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(94, 17)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Saldo Total :"
        '
        'lblfecha1
        '
        Me.lblfecha1.AutoSize = True
        Me.lblfecha1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblfecha1.Location = New System.Drawing.Point(119, 12)
        Me.lblfecha1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblfecha1.Name = "lblfecha1"
        Me.lblfecha1.Size = New System.Drawing.Size(99, 17)
        Me.lblfecha1.TabIndex = 3
        Me.lblfecha1.Text = "03-Feb-2022"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(4, 12)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(124, 17)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Saldo Vencido al "
        '
        'TabVentaCliente
        '
        Me.TabVentaCliente.Controls.Add(Me.Panel14)
        Me.TabVentaCliente.Controls.Add(Me.Panel13)
        Me.TabVentaCliente.Controls.Add(Me.Panel11)
        Me.TabVentaCliente.Location = New System.Drawing.Point(4, 22)
        Me.TabVentaCliente.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabVentaCliente.Name = "TabVentaCliente"
        Me.TabVentaCliente.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabVentaCliente.Size = New System.Drawing.Size(1146, 513)
        Me.TabVentaCliente.TabIndex = 2
        Me.TabVentaCliente.Text = "Venta Cliente"
        Me.TabVentaCliente.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel14.Location = New System.Drawing.Point(2, 18)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(1142, 485)
        Me.Panel14.TabIndex = 2
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.dgvVentasClienteT, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.dgvVentasCliente, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 57.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1142, 485)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'dgvVentasClienteT
        '
        Me.dgvVentasClienteT.AllowUserToAddRows = False
        Me.dgvVentasClienteT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVentasClienteT.ColumnHeadersVisible = False
        Me.dgvVentasClienteT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn34, Me.DataGridViewTextBoxColumn35, Me.DataGridViewTextBoxColumn36, Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38, Me.DataGridViewTextBoxColumn39, Me.DataGridViewTextBoxColumn40, Me.DataGridViewTextBoxColumn41, Me.DataGridViewTextBoxColumn42, Me.DataGridViewTextBoxColumn43, Me.DataGridViewTextBoxColumn44, Me.DataGridViewTextBoxColumn45, Me.DataGridViewTextBoxColumn46, Me.DataGridViewTextBoxColumn47, Me.DataGridViewTextBoxColumn48, Me.DataGridViewTextBoxColumn49, Me.DataGridViewTextBoxColumn50, Me.DataGridViewTextBoxColumn51, Me.DataGridViewTextBoxColumn52, Me.DataGridViewTextBoxColumn53, Me.DataGridViewTextBoxColumn54, Me.DataGridViewTextBoxColumn55, Me.DataGridViewTextBoxColumn56, Me.DataGridViewTextBoxColumn57, Me.DataGridViewTextBoxColumn58, Me.DataGridViewTextBoxColumn59, Me.DataGridViewTextBoxColumn60, Me.DataGridViewTextBoxColumn61, Me.DataGridViewTextBoxColumn62, Me.DataGridViewTextBoxColumn63, Me.DataGridViewTextBoxColumn64, Me.DataGridViewTextBoxColumn65, Me.DataGridViewTextBoxColumn66, Me.DataGridViewTextBoxColumn67, Me.DataGridViewTextBoxColumn68, Me.DataGridViewTextBoxColumn69, Me.DataGridViewTextBoxColumn70, Me.DataGridViewTextBoxColumn71, Me.DataGridViewTextBoxColumn72})
        Me.dgvVentasClienteT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvVentasClienteT.Location = New System.Drawing.Point(2, 430)
        Me.dgvVentasClienteT.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.dgvVentasClienteT.Name = "dgvVentasClienteT"
        Me.dgvVentasClienteT.RowHeadersWidth = 51
        Me.dgvVentasClienteT.RowTemplate.Height = 24
        Me.dgvVentasClienteT.Size = New System.Drawing.Size(1138, 53)
        Me.dgvVentasClienteT.TabIndex = 2
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Sucursal"
        Me.DataGridViewTextBoxColumn12.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 125
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Codigo"
        Me.DataGridViewTextBoxColumn13.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 125
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn14.HeaderText = "Producto"
        Me.DataGridViewTextBoxColumn14.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 6
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Presentacion"
        Me.DataGridViewTextBoxColumn15.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 125
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Factor"
        Me.DataGridViewTextBoxColumn16.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Width = 125
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "Volumen Litros"
        Me.DataGridViewTextBoxColumn17.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Width = 125
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "Volumen Litros "
        Me.DataGridViewTextBoxColumn18.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Width = 125
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn19.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.Width = 125
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn20.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.Width = 125
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn21.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Width = 125
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn22.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.Width = 125
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn23.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.Width = 125
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn24.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.Width = 125
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn25.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.Width = 125
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn26.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.Width = 125
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn27.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.Width = 125
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn28.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.Width = 125
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn29.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.Width = 125
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn30.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.Width = 125
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "Margen"
        Me.DataGridViewTextBoxColumn31.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.Width = 125
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn32.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.Width = 125
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn33.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.Width = 125
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn34.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.Width = 125
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn35.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.Width = 125
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn36.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.Width = 125
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn37.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.Width = 125
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn38.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.Width = 125
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn39.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.Width = 125
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn40.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.Width = 125
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn41.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.Width = 125
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn42.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.Width = 125
        '
        'DataGridViewTextBoxColumn43
        '
        Me.DataGridViewTextBoxColumn43.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn43.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.Width = 125
        '
        'DataGridViewTextBoxColumn44
        '
        Me.DataGridViewTextBoxColumn44.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn44.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.Width = 125
        '
        'DataGridViewTextBoxColumn45
        '
        Me.DataGridViewTextBoxColumn45.HeaderText = "Margen"
        Me.DataGridViewTextBoxColumn45.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        Me.DataGridViewTextBoxColumn45.Width = 125
        '
        'DataGridViewTextBoxColumn46
        '
        Me.DataGridViewTextBoxColumn46.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn46.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        Me.DataGridViewTextBoxColumn46.Width = 125
        '
        'DataGridViewTextBoxColumn47
        '
        Me.DataGridViewTextBoxColumn47.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn47.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        Me.DataGridViewTextBoxColumn47.Width = 125
        '
        'DataGridViewTextBoxColumn48
        '
        Me.DataGridViewTextBoxColumn48.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn48.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        Me.DataGridViewTextBoxColumn48.Width = 125
        '
        'DataGridViewTextBoxColumn49
        '
        Me.DataGridViewTextBoxColumn49.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn49.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        Me.DataGridViewTextBoxColumn49.Width = 125
        '
        'DataGridViewTextBoxColumn50
        '
        Me.DataGridViewTextBoxColumn50.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn50.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        Me.DataGridViewTextBoxColumn50.Width = 125
        '
        'DataGridViewTextBoxColumn51
        '
        Me.DataGridViewTextBoxColumn51.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn51.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        Me.DataGridViewTextBoxColumn51.Width = 125
        '
        'DataGridViewTextBoxColumn52
        '
        Me.DataGridViewTextBoxColumn52.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn52.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        Me.DataGridViewTextBoxColumn52.Width = 125
        '
        'DataGridViewTextBoxColumn53
        '
        Me.DataGridViewTextBoxColumn53.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn53.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn53.Name = "DataGridViewTextBoxColumn53"
        Me.DataGridViewTextBoxColumn53.Width = 125
        '
        'DataGridViewTextBoxColumn54
        '
        Me.DataGridViewTextBoxColumn54.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn54.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn54.Name = "DataGridViewTextBoxColumn54"
        Me.DataGridViewTextBoxColumn54.Width = 125
        '
        'DataGridViewTextBoxColumn55
        '
        Me.DataGridViewTextBoxColumn55.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn55.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn55.Name = "DataGridViewTextBoxColumn55"
        Me.DataGridViewTextBoxColumn55.Width = 125
        '
        'DataGridViewTextBoxColumn56
        '
        Me.DataGridViewTextBoxColumn56.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn56.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn56.Name = "DataGridViewTextBoxColumn56"
        Me.DataGridViewTextBoxColumn56.Width = 125
        '
        'DataGridViewTextBoxColumn57
        '
        Me.DataGridViewTextBoxColumn57.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn57.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn57.Name = "DataGridViewTextBoxColumn57"
        Me.DataGridViewTextBoxColumn57.Width = 125
        '
        'DataGridViewTextBoxColumn58
        '
        Me.DataGridViewTextBoxColumn58.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn58.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn58.Name = "DataGridViewTextBoxColumn58"
        Me.DataGridViewTextBoxColumn58.Width = 125
        '
        'DataGridViewTextBoxColumn59
        '
        Me.DataGridViewTextBoxColumn59.HeaderText = "Precio Promedio"
        Me.DataGridViewTextBoxColumn59.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn59.Name = "DataGridViewTextBoxColumn59"
        Me.DataGridViewTextBoxColumn59.Width = 125
        '
        'DataGridViewTextBoxColumn60
        '
        Me.DataGridViewTextBoxColumn60.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn60.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn60.Name = "DataGridViewTextBoxColumn60"
        Me.DataGridViewTextBoxColumn60.Width = 125
        '
        'DataGridViewTextBoxColumn61
        '
        Me.DataGridViewTextBoxColumn61.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn61.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        Me.DataGridViewTextBoxColumn61.Width = 125
        '
        'DataGridViewTextBoxColumn62
        '
        Me.DataGridViewTextBoxColumn62.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn62.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn62.Name = "DataGridViewTextBoxColumn62"
        Me.DataGridViewTextBoxColumn62.Width = 125
        '
        'DataGridViewTextBoxColumn63
        '
        Me.DataGridViewTextBoxColumn63.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn63.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn63.Name = "DataGridViewTextBoxColumn63"
        Me.DataGridViewTextBoxColumn63.Width = 125
        '
        'DataGridViewTextBoxColumn64
        '
        Me.DataGridViewTextBoxColumn64.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn64.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn64.Name = "DataGridViewTextBoxColumn64"
        Me.DataGridViewTextBoxColumn64.Width = 125
        '
        'DataGridViewTextBoxColumn65
        '
        Me.DataGridViewTextBoxColumn65.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn65.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn65.Name = "DataGridViewTextBoxColumn65"
        Me.DataGridViewTextBoxColumn65.Width = 125
        '
        'DataGridViewTextBoxColumn66
        '
        Me.DataGridViewTextBoxColumn66.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn66.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn66.Name = "DataGridViewTextBoxColumn66"
        Me.DataGridViewTextBoxColumn66.Width = 125
        '
        'DataGridViewTextBoxColumn67
        '
        Me.DataGridViewTextBoxColumn67.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn67.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn67.Name = "DataGridViewTextBoxColumn67"
        Me.DataGridViewTextBoxColumn67.Width = 125
        '
        'DataGridViewTextBoxColumn68
        '
        Me.DataGridViewTextBoxColumn68.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn68.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn68.Name = "DataGridViewTextBoxColumn68"
        Me.DataGridViewTextBoxColumn68.Width = 125
        '
        'DataGridViewTextBoxColumn69
        '
        Me.DataGridViewTextBoxColumn69.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn69.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn69.Name = "DataGridViewTextBoxColumn69"
        Me.DataGridViewTextBoxColumn69.Width = 125
        '
        'DataGridViewTextBoxColumn70
        '
        Me.DataGridViewTextBoxColumn70.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn70.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn70.Name = "DataGridViewTextBoxColumn70"
        Me.DataGridViewTextBoxColumn70.Width = 125
        '
        'DataGridViewTextBoxColumn71
        '
        Me.DataGridViewTextBoxColumn71.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn71.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn71.Name = "DataGridViewTextBoxColumn71"
        Me.DataGridViewTextBoxColumn71.Width = 125
        '
        'DataGridViewTextBoxColumn72
        '
        Me.DataGridViewTextBoxColumn72.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn72.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn72.Name = "DataGridViewTextBoxColumn72"
        Me.DataGridViewTextBoxColumn72.Width = 125
        '
        'dgvVentasCliente
        '
        Me.dgvVentasCliente.AllowUserToAddRows = False
        Me.dgvVentasCliente.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVentasCliente.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColVcSucursal, Me.ColVcCodigo, Me.ColVcProducto, Me.ColVcPresentacion, Me.ColvcFactor, Me.ColvcMes1, Me.ColvcMes2, Me.ColvcMes3, Me.ColvcMes4, Me.ColvcMes5, Me.ColvcMes6, Me.ColvcMes7, Me.ColvcMes8, Me.ColvcMes9, Me.ColvcMes10, Me.ColvcMes11, Me.ColvcMes12, Me.ColvcMes13, Me.ColvcMes14, Me.ColvcMargen1, Me.ColvcMargen2, Me.ColvcMargen3, Me.ColvcMargen4, Me.ColvcMargen5, Me.ColvcMargen6, Me.ColvcMargen7, Me.ColvcMargen8, Me.ColvcMargen9, Me.ColvcMargen10, Me.ColvcMargen11, Me.ColvcMargen12, Me.ColvcMargen13, Me.ColvcMargen14, Me.ColvcMargenC1, Me.ColvcMargenC2, Me.ColvcMargenC3, Me.ColvcMargenC4, Me.ColvcMargenC5, Me.ColvcMargenC6, Me.ColvcMargenC7, Me.ColvcMargenC8, Me.ColvcMargenC9, Me.ColvcMargenC10, Me.ColvcMargenC11, Me.ColvcMargenC12, Me.ColvcMargenC13, Me.ColvcMargenC14, Me.ColvcPrecioPromedio1, Me.ColvcPrecioPromedio2, Me.ColvcPrecioPromedio3, Me.ColvcPrecioPromedio4, Me.ColvcPrecioPromedio5, Me.ColvcPrecioPromedio6, Me.ColvcPrecioPromedio7, Me.ColvcPrecioPromedio8, Me.ColvcPrecioPromedio9, Me.ColvcPrecioPromedio10, Me.ColvcPrecioPromedio11, Me.ColvcPrecioPromedio12, Me.ColvcPrecioPromedio13, Me.ColvcPrecioPromedio14})
        Me.dgvVentasCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvVentasCliente.Location = New System.Drawing.Point(2, 2)
        Me.dgvVentasCliente.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.dgvVentasCliente.Name = "dgvVentasCliente"
        Me.dgvVentasCliente.RowHeadersWidth = 51
        Me.dgvVentasCliente.RowTemplate.Height = 24
        Me.dgvVentasCliente.Size = New System.Drawing.Size(1138, 424)
        Me.dgvVentasCliente.TabIndex = 1
        '
        'ColVcSucursal
        '
        Me.ColVcSucursal.HeaderText = "Sucursal"
        Me.ColVcSucursal.MinimumWidth = 6
        Me.ColVcSucursal.Name = "ColVcSucursal"
        Me.ColVcSucursal.Width = 125
        '
        'ColVcCodigo
        '
        Me.ColVcCodigo.HeaderText = "Codigo"
        Me.ColVcCodigo.MinimumWidth = 6
        Me.ColVcCodigo.Name = "ColVcCodigo"
        Me.ColVcCodigo.Width = 125
        '
        'ColVcProducto
        '
        Me.ColVcProducto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColVcProducto.HeaderText = "Producto"
        Me.ColVcProducto.MinimumWidth = 6
        Me.ColVcProducto.Name = "ColVcProducto"
        Me.ColVcProducto.Width = 75
        '
        'ColVcPresentacion
        '
        Me.ColVcPresentacion.HeaderText = "Presentacion"
        Me.ColVcPresentacion.MinimumWidth = 6
        Me.ColVcPresentacion.Name = "ColVcPresentacion"
        Me.ColVcPresentacion.Width = 125
        '
        'ColvcFactor
        '
        Me.ColvcFactor.HeaderText = "Factor"
        Me.ColvcFactor.MinimumWidth = 6
        Me.ColvcFactor.Name = "ColvcFactor"
        Me.ColvcFactor.Width = 125
        '
        'ColvcMes1
        '
        Me.ColvcMes1.HeaderText = "VL1"
        Me.ColvcMes1.MinimumWidth = 6
        Me.ColvcMes1.Name = "ColvcMes1"
        Me.ColvcMes1.Width = 125
        '
        'ColvcMes2
        '
        Me.ColvcMes2.HeaderText = "VL2"
        Me.ColvcMes2.MinimumWidth = 6
        Me.ColvcMes2.Name = "ColvcMes2"
        Me.ColvcMes2.Width = 125
        '
        'ColvcMes3
        '
        Me.ColvcMes3.HeaderText = "VL3"
        Me.ColvcMes3.MinimumWidth = 6
        Me.ColvcMes3.Name = "ColvcMes3"
        Me.ColvcMes3.Width = 125
        '
        'ColvcMes4
        '
        Me.ColvcMes4.HeaderText = "VL4"
        Me.ColvcMes4.MinimumWidth = 6
        Me.ColvcMes4.Name = "ColvcMes4"
        Me.ColvcMes4.Width = 125
        '
        'ColvcMes5
        '
        Me.ColvcMes5.HeaderText = "VL5"
        Me.ColvcMes5.MinimumWidth = 6
        Me.ColvcMes5.Name = "ColvcMes5"
        Me.ColvcMes5.Width = 125
        '
        'ColvcMes6
        '
        Me.ColvcMes6.HeaderText = "VL6"
        Me.ColvcMes6.MinimumWidth = 6
        Me.ColvcMes6.Name = "ColvcMes6"
        Me.ColvcMes6.Width = 125
        '
        'ColvcMes7
        '
        Me.ColvcMes7.HeaderText = "VL7"
        Me.ColvcMes7.MinimumWidth = 6
        Me.ColvcMes7.Name = "ColvcMes7"
        Me.ColvcMes7.Width = 125
        '
        'ColvcMes8
        '
        Me.ColvcMes8.HeaderText = "VL8"
        Me.ColvcMes8.MinimumWidth = 6
        Me.ColvcMes8.Name = "ColvcMes8"
        Me.ColvcMes8.Width = 125
        '
        'ColvcMes9
        '
        Me.ColvcMes9.HeaderText = "VL9"
        Me.ColvcMes9.MinimumWidth = 6
        Me.ColvcMes9.Name = "ColvcMes9"
        Me.ColvcMes9.Width = 125
        '
        'ColvcMes10
        '
        Me.ColvcMes10.HeaderText = "VL10"
        Me.ColvcMes10.MinimumWidth = 6
        Me.ColvcMes10.Name = "ColvcMes10"
        Me.ColvcMes10.Width = 125
        '
        'ColvcMes11
        '
        Me.ColvcMes11.HeaderText = "VL11"
        Me.ColvcMes11.MinimumWidth = 6
        Me.ColvcMes11.Name = "ColvcMes11"
        Me.ColvcMes11.Width = 125
        '
        'ColvcMes12
        '
        Me.ColvcMes12.HeaderText = "VL12"
        Me.ColvcMes12.MinimumWidth = 6
        Me.ColvcMes12.Name = "ColvcMes12"
        Me.ColvcMes12.Width = 125
        '
        'ColvcMes13
        '
        Me.ColvcMes13.HeaderText = "VL13"
        Me.ColvcMes13.MinimumWidth = 6
        Me.ColvcMes13.Name = "ColvcMes13"
        Me.ColvcMes13.Width = 125
        '
        'ColvcMes14
        '
        Me.ColvcMes14.HeaderText = "VL14"
        Me.ColvcMes14.MinimumWidth = 6
        Me.ColvcMes14.Name = "ColvcMes14"
        Me.ColvcMes14.Width = 125
        '
        'ColvcMargen1
        '
        Me.ColvcMargen1.HeaderText = "vcMargen1"
        Me.ColvcMargen1.MinimumWidth = 6
        Me.ColvcMargen1.Name = "ColvcMargen1"
        Me.ColvcMargen1.Width = 125
        '
        'ColvcMargen2
        '
        Me.ColvcMargen2.HeaderText = "vcMargen2"
        Me.ColvcMargen2.MinimumWidth = 6
        Me.ColvcMargen2.Name = "ColvcMargen2"
        Me.ColvcMargen2.Width = 125
        '
        'ColvcMargen3
        '
        Me.ColvcMargen3.HeaderText = "vcMargen3"
        Me.ColvcMargen3.MinimumWidth = 6
        Me.ColvcMargen3.Name = "ColvcMargen3"
        Me.ColvcMargen3.Width = 125
        '
        'ColvcMargen4
        '
        Me.ColvcMargen4.HeaderText = "vcMargen4"
        Me.ColvcMargen4.MinimumWidth = 6
        Me.ColvcMargen4.Name = "ColvcMargen4"
        Me.ColvcMargen4.Width = 125
        '
        'ColvcMargen5
        '
        Me.ColvcMargen5.HeaderText = "vcMargen5"
        Me.ColvcMargen5.MinimumWidth = 6
        Me.ColvcMargen5.Name = "ColvcMargen5"
        Me.ColvcMargen5.Width = 125
        '
        'ColvcMargen6
        '
        Me.ColvcMargen6.HeaderText = "vcMargen6"
        Me.ColvcMargen6.MinimumWidth = 6
        Me.ColvcMargen6.Name = "ColvcMargen6"
        Me.ColvcMargen6.Width = 125
        '
        'ColvcMargen7
        '
        Me.ColvcMargen7.HeaderText = "vcMargen7"
        Me.ColvcMargen7.MinimumWidth = 6
        Me.ColvcMargen7.Name = "ColvcMargen7"
        Me.ColvcMargen7.Width = 125
        '
        'ColvcMargen8
        '
        Me.ColvcMargen8.HeaderText = "vcMargen8"
        Me.ColvcMargen8.MinimumWidth = 6
        Me.ColvcMargen8.Name = "ColvcMargen8"
        Me.ColvcMargen8.Width = 125
        '
        'ColvcMargen9
        '
        Me.ColvcMargen9.HeaderText = "vcMargen9"
        Me.ColvcMargen9.MinimumWidth = 6
        Me.ColvcMargen9.Name = "ColvcMargen9"
        Me.ColvcMargen9.Width = 125
        '
        'ColvcMargen10
        '
        Me.ColvcMargen10.HeaderText = "vcMargen10"
        Me.ColvcMargen10.MinimumWidth = 6
        Me.ColvcMargen10.Name = "ColvcMargen10"
        Me.ColvcMargen10.Width = 125
        '
        'ColvcMargen11
        '
        Me.ColvcMargen11.HeaderText = "vcMargen11"
        Me.ColvcMargen11.MinimumWidth = 6
        Me.ColvcMargen11.Name = "ColvcMargen11"
        Me.ColvcMargen11.Width = 125
        '
        'ColvcMargen12
        '
        Me.ColvcMargen12.HeaderText = "vcMargen12"
        Me.ColvcMargen12.MinimumWidth = 6
        Me.ColvcMargen12.Name = "ColvcMargen12"
        Me.ColvcMargen12.Width = 125
        '
        'ColvcMargen13
        '
        Me.ColvcMargen13.HeaderText = "vcMargen13"
        Me.ColvcMargen13.MinimumWidth = 6
        Me.ColvcMargen13.Name = "ColvcMargen13"
        Me.ColvcMargen13.Width = 125
        '
        'ColvcMargen14
        '
        Me.ColvcMargen14.HeaderText = "vcMargen14"
        Me.ColvcMargen14.MinimumWidth = 6
        Me.ColvcMargen14.Name = "ColvcMargen14"
        Me.ColvcMargen14.Width = 125
        '
        'ColvcMargenC1
        '
        Me.ColvcMargenC1.HeaderText = "vcMargenC1"
        Me.ColvcMargenC1.MinimumWidth = 6
        Me.ColvcMargenC1.Name = "ColvcMargenC1"
        Me.ColvcMargenC1.Width = 125
        '
        'ColvcMargenC2
        '
        Me.ColvcMargenC2.HeaderText = "vcMargenC2"
        Me.ColvcMargenC2.MinimumWidth = 6
        Me.ColvcMargenC2.Name = "ColvcMargenC2"
        Me.ColvcMargenC2.Width = 125
        '
        'ColvcMargenC3
        '
        Me.ColvcMargenC3.HeaderText = "vcMargenC3"
        Me.ColvcMargenC3.MinimumWidth = 6
        Me.ColvcMargenC3.Name = "ColvcMargenC3"
        Me.ColvcMargenC3.Width = 125
        '
        'ColvcMargenC4
        '
        Me.ColvcMargenC4.HeaderText = "vcMargenC4"
        Me.ColvcMargenC4.MinimumWidth = 6
        Me.ColvcMargenC4.Name = "ColvcMargenC4"
        Me.ColvcMargenC4.Width = 125
        '
        'ColvcMargenC5
        '
        Me.ColvcMargenC5.HeaderText = "vcMargenC5"
        Me.ColvcMargenC5.MinimumWidth = 6
        Me.ColvcMargenC5.Name = "ColvcMargenC5"
        Me.ColvcMargenC5.Width = 125
        '
        'ColvcMargenC6
        '
        Me.ColvcMargenC6.HeaderText = "vcMargenC6"
        Me.ColvcMargenC6.MinimumWidth = 6
        Me.ColvcMargenC6.Name = "ColvcMargenC6"
        Me.ColvcMargenC6.Width = 125
        '
        'ColvcMargenC7
        '
        Me.ColvcMargenC7.HeaderText = "vcMargenC7"
        Me.ColvcMargenC7.MinimumWidth = 6
        Me.ColvcMargenC7.Name = "ColvcMargenC7"
        Me.ColvcMargenC7.Width = 125
        '
        'ColvcMargenC8
        '
        Me.ColvcMargenC8.HeaderText = "vcMargenC8"
        Me.ColvcMargenC8.MinimumWidth = 6
        Me.ColvcMargenC8.Name = "ColvcMargenC8"
        Me.ColvcMargenC8.Width = 125
        '
        'ColvcMargenC9
        '
        Me.ColvcMargenC9.HeaderText = "vcMargenC9"
        Me.ColvcMargenC9.MinimumWidth = 6
        Me.ColvcMargenC9.Name = "ColvcMargenC9"
        Me.ColvcMargenC9.Width = 125
        '
        'ColvcMargenC10
        '
        Me.ColvcMargenC10.HeaderText = "vcMargenC10"
        Me.ColvcMargenC10.MinimumWidth = 6
        Me.ColvcMargenC10.Name = "ColvcMargenC10"
        Me.ColvcMargenC10.Width = 125
        '
        'ColvcMargenC11
        '
        Me.ColvcMargenC11.HeaderText = "vcMargenC11"
        Me.ColvcMargenC11.MinimumWidth = 6
        Me.ColvcMargenC11.Name = "ColvcMargenC11"
        Me.ColvcMargenC11.Width = 125
        '
        'ColvcMargenC12
        '
        Me.ColvcMargenC12.HeaderText = "vcMargenC12"
        Me.ColvcMargenC12.MinimumWidth = 6
        Me.ColvcMargenC12.Name = "ColvcMargenC12"
        Me.ColvcMargenC12.Width = 125
        '
        'ColvcMargenC13
        '
        Me.ColvcMargenC13.HeaderText = "vcMargenC13"
        Me.ColvcMargenC13.MinimumWidth = 6
        Me.ColvcMargenC13.Name = "ColvcMargenC13"
        Me.ColvcMargenC13.Width = 125
        '
        'ColvcMargenC14
        '
        Me.ColvcMargenC14.HeaderText = "vcMargenC14"
        Me.ColvcMargenC14.MinimumWidth = 6
        Me.ColvcMargenC14.Name = "ColvcMargenC14"
        Me.ColvcMargenC14.Width = 125
        '
        'ColvcPrecioPromedio1
        '
        Me.ColvcPrecioPromedio1.HeaderText = "vcPrecioPromedio1"
        Me.ColvcPrecioPromedio1.MinimumWidth = 6
        Me.ColvcPrecioPromedio1.Name = "ColvcPrecioPromedio1"
        Me.ColvcPrecioPromedio1.Width = 125
        '
        'ColvcPrecioPromedio2
        '
        Me.ColvcPrecioPromedio2.HeaderText = "vcPrecioPromedio2"
        Me.ColvcPrecioPromedio2.MinimumWidth = 6
        Me.ColvcPrecioPromedio2.Name = "ColvcPrecioPromedio2"
        Me.ColvcPrecioPromedio2.Width = 125
        '
        'ColvcPrecioPromedio3
        '
        Me.ColvcPrecioPromedio3.HeaderText = "vcPrecioPromedio3"
        Me.ColvcPrecioPromedio3.MinimumWidth = 6
        Me.ColvcPrecioPromedio3.Name = "ColvcPrecioPromedio3"
        Me.ColvcPrecioPromedio3.Width = 125
        '
        'ColvcPrecioPromedio4
        '
        Me.ColvcPrecioPromedio4.HeaderText = "vcPrecioPromedio4"
        Me.ColvcPrecioPromedio4.MinimumWidth = 6
        Me.ColvcPrecioPromedio4.Name = "ColvcPrecioPromedio4"
        Me.ColvcPrecioPromedio4.Width = 125
        '
        'ColvcPrecioPromedio5
        '
        Me.ColvcPrecioPromedio5.HeaderText = "vcPrecioPromedio5"
        Me.ColvcPrecioPromedio5.MinimumWidth = 6
        Me.ColvcPrecioPromedio5.Name = "ColvcPrecioPromedio5"
        Me.ColvcPrecioPromedio5.Width = 125
        '
        'ColvcPrecioPromedio6
        '
        Me.ColvcPrecioPromedio6.HeaderText = "vcPrecioPromedio6"
        Me.ColvcPrecioPromedio6.MinimumWidth = 6
        Me.ColvcPrecioPromedio6.Name = "ColvcPrecioPromedio6"
        Me.ColvcPrecioPromedio6.Width = 125
        '
        'ColvcPrecioPromedio7
        '
        Me.ColvcPrecioPromedio7.HeaderText = "vcPrecioPromedio8"
        Me.ColvcPrecioPromedio7.MinimumWidth = 6
        Me.ColvcPrecioPromedio7.Name = "ColvcPrecioPromedio7"
        Me.ColvcPrecioPromedio7.Width = 125
        '
        'ColvcPrecioPromedio8
        '
        Me.ColvcPrecioPromedio8.HeaderText = "vcPrecioPromedio9"
        Me.ColvcPrecioPromedio8.MinimumWidth = 6
        Me.ColvcPrecioPromedio8.Name = "ColvcPrecioPromedio8"
        Me.ColvcPrecioPromedio8.Width = 125
        '
        'ColvcPrecioPromedio9
        '
        Me.ColvcPrecioPromedio9.HeaderText = "vcPrecioPromedio10"
        Me.ColvcPrecioPromedio9.MinimumWidth = 6
        Me.ColvcPrecioPromedio9.Name = "ColvcPrecioPromedio9"
        Me.ColvcPrecioPromedio9.Width = 125
        '
        'ColvcPrecioPromedio10
        '
        Me.ColvcPrecioPromedio10.HeaderText = "vcPrecioPromedio11"
        Me.ColvcPrecioPromedio10.MinimumWidth = 6
        Me.ColvcPrecioPromedio10.Name = "ColvcPrecioPromedio10"
        Me.ColvcPrecioPromedio10.Width = 125
        '
        'ColvcPrecioPromedio11
        '
        Me.ColvcPrecioPromedio11.HeaderText = "vcPrecioPromedio12"
        Me.ColvcPrecioPromedio11.MinimumWidth = 6
        Me.ColvcPrecioPromedio11.Name = "ColvcPrecioPromedio11"
        Me.ColvcPrecioPromedio11.Width = 125
        '
        'ColvcPrecioPromedio12
        '
        Me.ColvcPrecioPromedio12.HeaderText = "vcPrecioPromedio13"
        Me.ColvcPrecioPromedio12.MinimumWidth = 6
        Me.ColvcPrecioPromedio12.Name = "ColvcPrecioPromedio12"
        Me.ColvcPrecioPromedio12.Width = 125
        '
        'ColvcPrecioPromedio13
        '
        Me.ColvcPrecioPromedio13.HeaderText = "vcPrecioPromedio13"
        Me.ColvcPrecioPromedio13.MinimumWidth = 6
        Me.ColvcPrecioPromedio13.Name = "ColvcPrecioPromedio13"
        Me.ColvcPrecioPromedio13.Width = 125
        '
        'ColvcPrecioPromedio14
        '
        Me.ColvcPrecioPromedio14.HeaderText = "vcPrecioPromedio14"
        Me.ColvcPrecioPromedio14.MinimumWidth = 6
        Me.ColvcPrecioPromedio14.Name = "ColvcPrecioPromedio14"
        Me.ColvcPrecioPromedio14.Width = 125
        '
        'Panel13
        '
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel13.Location = New System.Drawing.Point(2, 503)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(1142, 8)
        Me.Panel13.TabIndex = 1
        '
        'Panel11
        '
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(2, 2)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(1142, 16)
        Me.Panel11.TabIndex = 0
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "id_cliente"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Id Cliente"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Cliente"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Cliente"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Sucursal"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Sucursal"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "TipoDocto"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Tipo Documento"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Folio"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Folio Factura"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "AMF"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Año-Mes Factura"
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "FechaFactura"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Fecha Factura"
        Me.DataGridViewTextBoxColumn7.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "AMP"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Año-Mes Pago"
        Me.DataGridViewTextBoxColumn8.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "FechaPagoFinal"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Fecha Pago Final"
        Me.DataGridViewTextBoxColumn9.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "DiasPago"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Dias Pago"
        Me.DataGridViewTextBoxColumn10.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "Importe"
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn11.HeaderText = "Importe Factura"
        Me.DataGridViewTextBoxColumn11.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'cmbEmpresas
        '
        Me.cmbEmpresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmpresas.FormattingEnabled = True
        Me.cmbEmpresas.Location = New System.Drawing.Point(404, 61)
        Me.cmbEmpresas.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbEmpresas.Name = "cmbEmpresas"
        Me.cmbEmpresas.Size = New System.Drawing.Size(103, 21)
        Me.cmbEmpresas.TabIndex = 631
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(401, 42)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(75, 17)
        Me.Label15.TabIndex = 630
        Me.Label15.Text = "Empresas"
        '
        'frmAnalisisCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1154, 632)
        Me.Controls.Add(Me.PanelTabs)
        Me.Controls.Add(Me.PanelBotonera)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "frmAnalisisCliente"
        Me.Text = "Analisis Cliente"
        Me.PanelBotonera.ResumeLayout(False)
        Me.PanelBotonera.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbFechas.ResumeLayout(False)
        Me.gbFechas.PerformLayout()
        Me.PanelTabs.ResumeLayout(False)
        Me.TabAnalisisCliente.ResumeLayout(False)
        Me.TabDiasPago.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvDiasPago, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.PanelGrafica.ResumeLayout(False)
        Try : CType(Me.GraficaDiasPago, System.ComponentModel.ISupportInitialize).EndInit() : Catch ex As NotImplementedException : End Try ' Mono's Chart has no EndInit
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        CType(Me.dgvPromedio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabCartera.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.dgvCartera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.TabVentaCliente.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.dgvVentasClienteT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvVentasCliente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
