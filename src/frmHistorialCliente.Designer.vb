<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHistorialCliente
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHistorialCliente))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FrameDatos = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtFolio = New System.Windows.Forms.TextBox()
        Me.CboSucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtSaldoaFavor = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CboMoneda = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtSaldoNormal = New System.Windows.Forms.TextBox()
        Me.txtUltPago = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtUltFactura = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtCreditoDisponible = New System.Windows.Forms.TextBox()
        Me.TxtSaldoVencido = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSaldoActual = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtPlazoCliente = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtLimiteCreditoCliente = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtEstatusCliente = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtRfcCliente = New System.Windows.Forms.TextBox()
        Me.TxtNombreCliente = New System.Windows.Forms.TextBox()
        Me.BtnBuscarCliente = New System.Windows.Forms.Button()
        Me.TxtCliente = New System.Windows.Forms.TextBox()
        Me.FrameAcciones = New System.Windows.Forms.GroupBox()
        Me.btnDesaplicar = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.btnAplicar = New System.Windows.Forms.Button()
        Me.CmdRegresar = New System.Windows.Forms.Button()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.pnlFiltros = New System.Windows.Forms.Panel()
        Me.pnlPeriodo = New System.Windows.Forms.Panel()
        Me.CmbMes = New System.Windows.Forms.ComboBox()
        Me.CmbEjercicio = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pnlFechas = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtnOpt3 = New System.Windows.Forms.RadioButton()
        Me.rbtnOpt2 = New System.Windows.Forms.RadioButton()
        Me.rbtnOpt1 = New System.Windows.Forms.RadioButton()
        Me.rbtn6 = New System.Windows.Forms.RadioButton()
        Me.rbtn5 = New System.Windows.Forms.RadioButton()
        Me.rbtn4 = New System.Windows.Forms.RadioButton()
        Me.rbtn3 = New System.Windows.Forms.RadioButton()
        Me.rbtn2 = New System.Windows.Forms.RadioButton()
        Me.rbtn1 = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabAplicacion = New System.Windows.Forms.TabPage()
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
        Me.TabDocumentos = New System.Windows.Forms.TabPage()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Col_Sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TipoDocto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSerieFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Serie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Folio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoServicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMovimientoTaller = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCaso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_CveDocto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Cargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_SaldoDocto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAplicacion = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Col_Concepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_FechaVence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_SaldoVencido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_DiasVencidos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Moneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TotalMXN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Cve = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.FrameDatos.SuspendLayout()
        Me.FrameAcciones.SuspendLayout()
        Me.pnlFiltros.SuspendLayout()
        Me.pnlPeriodo.SuspendLayout()
        Me.pnlFechas.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabAplicacion.SuspendLayout()
        CType(Me.GridAplicaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabDocumentos.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameDatos
        '
        Me.FrameDatos.Controls.Add(Me.Label12)
        Me.FrameDatos.Controls.Add(Me.txtFolio)
        Me.FrameDatos.Controls.Add(Me.CboSucursalConsulta)
        Me.FrameDatos.Controls.Add(Me.Label47)
        Me.FrameDatos.Controls.Add(Me.txtSaldoaFavor)
        Me.FrameDatos.Controls.Add(Me.Label11)
        Me.FrameDatos.Controls.Add(Me.CboMoneda)
        Me.FrameDatos.Controls.Add(Me.Label9)
        Me.FrameDatos.Controls.Add(Me.TxtSaldoNormal)
        Me.FrameDatos.Controls.Add(Me.txtUltPago)
        Me.FrameDatos.Controls.Add(Me.Label5)
        Me.FrameDatos.Controls.Add(Me.txtUltFactura)
        Me.FrameDatos.Controls.Add(Me.Label4)
        Me.FrameDatos.Controls.Add(Me.Label3)
        Me.FrameDatos.Controls.Add(Me.TxtCreditoDisponible)
        Me.FrameDatos.Controls.Add(Me.TxtSaldoVencido)
        Me.FrameDatos.Controls.Add(Me.Label2)
        Me.FrameDatos.Controls.Add(Me.TxtSaldoActual)
        Me.FrameDatos.Controls.Add(Me.Label1)
        Me.FrameDatos.Controls.Add(Me.Label28)
        Me.FrameDatos.Controls.Add(Me.Label25)
        Me.FrameDatos.Controls.Add(Me.TxtPlazoCliente)
        Me.FrameDatos.Controls.Add(Me.Label23)
        Me.FrameDatos.Controls.Add(Me.TxtLimiteCreditoCliente)
        Me.FrameDatos.Controls.Add(Me.Label22)
        Me.FrameDatos.Controls.Add(Me.TxtEstatusCliente)
        Me.FrameDatos.Controls.Add(Me.Label21)
        Me.FrameDatos.Controls.Add(Me.Label20)
        Me.FrameDatos.Controls.Add(Me.TxtRfcCliente)
        Me.FrameDatos.Controls.Add(Me.TxtNombreCliente)
        Me.FrameDatos.Controls.Add(Me.BtnBuscarCliente)
        Me.FrameDatos.Controls.Add(Me.TxtCliente)
        Me.FrameDatos.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameDatos.Location = New System.Drawing.Point(0, 0)
        Me.FrameDatos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameDatos.Name = "FrameDatos"
        Me.FrameDatos.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameDatos.Size = New System.Drawing.Size(1447, 129)
        Me.FrameDatos.TabIndex = 0
        Me.FrameDatos.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(369, 103)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 17)
        Me.Label12.TabIndex = 556
        Me.Label12.Text = "Folio :"
        '
        'txtFolio
        '
        Me.txtFolio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFolio.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolio.Location = New System.Drawing.Point(429, 100)
        Me.txtFolio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFolio.MaxLength = 6
        Me.txtFolio.Name = "txtFolio"
        Me.txtFolio.Size = New System.Drawing.Size(77, 24)
        Me.txtFolio.TabIndex = 555
        Me.txtFolio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CboSucursalConsulta
        '
        Me.CboSucursalConsulta.BackColor = System.Drawing.Color.White
        Me.CboSucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursalConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSucursalConsulta.FormattingEnabled = True
        Me.CboSucursalConsulta.Items.AddRange(New Object() {"TODAS"})
        Me.CboSucursalConsulta.Location = New System.Drawing.Point(99, 100)
        Me.CboSucursalConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboSucursalConsulta.Name = "CboSucursalConsulta"
        Me.CboSucursalConsulta.Size = New System.Drawing.Size(248, 25)
        Me.CboSucursalConsulta.TabIndex = 553
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(19, 103)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(68, 17)
        Me.Label47.TabIndex = 554
        Me.Label47.Text = "Sucursal :"
        '
        'txtSaldoaFavor
        '
        Me.txtSaldoaFavor.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtSaldoaFavor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldoaFavor.Location = New System.Drawing.Point(724, 46)
        Me.txtSaldoaFavor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSaldoaFavor.Name = "txtSaldoaFavor"
        Me.txtSaldoaFavor.ReadOnly = True
        Me.txtSaldoaFavor.Size = New System.Drawing.Size(159, 26)
        Me.txtSaldoaFavor.TabIndex = 507
        Me.txtSaldoaFavor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(609, 50)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(113, 16)
        Me.Label11.TabIndex = 506
        Me.Label11.Text = "Saldo a Favor"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CboMoneda
        '
        Me.CboMoneda.BackColor = System.Drawing.Color.BlanchedAlmond
        Me.CboMoneda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMoneda.FormattingEnabled = True
        Me.CboMoneda.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CboMoneda.Items.AddRange(New Object() {"PESOS", "DOLARES"})
        Me.CboMoneda.Location = New System.Drawing.Point(431, 36)
        Me.CboMoneda.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboMoneda.MaxLength = 20
        Me.CboMoneda.Name = "CboMoneda"
        Me.CboMoneda.Size = New System.Drawing.Size(165, 25)
        Me.CboMoneda.TabIndex = 505
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(899, 17)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(113, 16)
        Me.Label9.TabIndex = 504
        Me.Label9.Text = "Saldo Normal "
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtSaldoNormal
        '
        Me.TxtSaldoNormal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtSaldoNormal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoNormal.ForeColor = System.Drawing.Color.Red
        Me.TxtSaldoNormal.Location = New System.Drawing.Point(1011, 14)
        Me.TxtSaldoNormal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtSaldoNormal.Name = "TxtSaldoNormal"
        Me.TxtSaldoNormal.ReadOnly = True
        Me.TxtSaldoNormal.Size = New System.Drawing.Size(159, 26)
        Me.TxtSaldoNormal.TabIndex = 503
        Me.TxtSaldoNormal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUltPago
        '
        Me.txtUltPago.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtUltPago.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUltPago.Location = New System.Drawing.Point(1287, 46)
        Me.txtUltPago.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtUltPago.Name = "txtUltPago"
        Me.txtUltPago.ReadOnly = True
        Me.txtUltPago.Size = New System.Drawing.Size(159, 26)
        Me.txtUltPago.TabIndex = 502
        Me.txtUltPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(1168, 49)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(113, 16)
        Me.Label5.TabIndex = 501
        Me.Label5.Text = "Ult Abono"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtUltFactura
        '
        Me.txtUltFactura.BackColor = System.Drawing.Color.Yellow
        Me.txtUltFactura.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUltFactura.Location = New System.Drawing.Point(1287, 15)
        Me.txtUltFactura.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtUltFactura.Name = "txtUltFactura"
        Me.txtUltFactura.ReadOnly = True
        Me.txtUltFactura.Size = New System.Drawing.Size(159, 26)
        Me.txtUltFactura.TabIndex = 500
        Me.txtUltFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(1169, 17)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(113, 16)
        Me.Label4.TabIndex = 499
        Me.Label4.Text = "Ult Documento"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(1171, 84)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(113, 16)
        Me.Label3.TabIndex = 498
        Me.Label3.Text = "Credito Dispon "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtCreditoDisponible
        '
        Me.TxtCreditoDisponible.BackColor = System.Drawing.Color.Ivory
        Me.TxtCreditoDisponible.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCreditoDisponible.Location = New System.Drawing.Point(1287, 80)
        Me.TxtCreditoDisponible.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtCreditoDisponible.Name = "TxtCreditoDisponible"
        Me.TxtCreditoDisponible.ReadOnly = True
        Me.TxtCreditoDisponible.Size = New System.Drawing.Size(159, 26)
        Me.TxtCreditoDisponible.TabIndex = 497
        Me.TxtCreditoDisponible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtSaldoVencido
        '
        Me.TxtSaldoVencido.BackColor = System.Drawing.Color.Crimson
        Me.TxtSaldoVencido.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoVencido.ForeColor = System.Drawing.Color.White
        Me.TxtSaldoVencido.Location = New System.Drawing.Point(1011, 46)
        Me.TxtSaldoVencido.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtSaldoVencido.Name = "TxtSaldoVencido"
        Me.TxtSaldoVencido.ReadOnly = True
        Me.TxtSaldoVencido.Size = New System.Drawing.Size(159, 26)
        Me.TxtSaldoVencido.TabIndex = 496
        Me.TxtSaldoVencido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(897, 50)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(113, 16)
        Me.Label2.TabIndex = 495
        Me.Label2.Text = "Saldo Vencido "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtSaldoActual
        '
        Me.TxtSaldoActual.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtSaldoActual.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSaldoActual.ForeColor = System.Drawing.Color.Maroon
        Me.TxtSaldoActual.Location = New System.Drawing.Point(724, 14)
        Me.TxtSaldoActual.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtSaldoActual.Name = "TxtSaldoActual"
        Me.TxtSaldoActual.ReadOnly = True
        Me.TxtSaldoActual.Size = New System.Drawing.Size(159, 26)
        Me.TxtSaldoActual.TabIndex = 494
        Me.TxtSaldoActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(612, 18)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(113, 16)
        Me.Label1.TabIndex = 493
        Me.Label1.Text = "Saldo Actual"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(427, 16)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(62, 17)
        Me.Label28.TabIndex = 491
        Me.Label28.Text = "Moneda :"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(609, 84)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(113, 16)
        Me.Label25.TabIndex = 490
        Me.Label25.Text = "Plazo Credito"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtPlazoCliente
        '
        Me.TxtPlazoCliente.BackColor = System.Drawing.Color.White
        Me.TxtPlazoCliente.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPlazoCliente.Location = New System.Drawing.Point(724, 80)
        Me.TxtPlazoCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtPlazoCliente.Name = "TxtPlazoCliente"
        Me.TxtPlazoCliente.ReadOnly = True
        Me.TxtPlazoCliente.Size = New System.Drawing.Size(159, 26)
        Me.TxtPlazoCliente.TabIndex = 484
        Me.TxtPlazoCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(893, 81)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(113, 16)
        Me.Label23.TabIndex = 489
        Me.Label23.Text = "Limite Credito "
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtLimiteCreditoCliente
        '
        Me.TxtLimiteCreditoCliente.BackColor = System.Drawing.Color.Beige
        Me.TxtLimiteCreditoCliente.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLimiteCreditoCliente.Location = New System.Drawing.Point(1011, 80)
        Me.TxtLimiteCreditoCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtLimiteCreditoCliente.Name = "TxtLimiteCreditoCliente"
        Me.TxtLimiteCreditoCliente.ReadOnly = True
        Me.TxtLimiteCreditoCliente.Size = New System.Drawing.Size(159, 26)
        Me.TxtLimiteCreditoCliente.TabIndex = 485
        Me.TxtLimiteCreditoCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(285, 18)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(52, 17)
        Me.Label22.TabIndex = 488
        Me.Label22.Text = "Estatus "
        '
        'TxtEstatusCliente
        '
        Me.TxtEstatusCliente.BackColor = System.Drawing.Color.White
        Me.TxtEstatusCliente.Enabled = False
        Me.TxtEstatusCliente.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEstatusCliente.Location = New System.Drawing.Point(288, 36)
        Me.TxtEstatusCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtEstatusCliente.Name = "TxtEstatusCliente"
        Me.TxtEstatusCliente.ReadOnly = True
        Me.TxtEstatusCliente.Size = New System.Drawing.Size(132, 24)
        Me.TxtEstatusCliente.TabIndex = 483
        Me.TxtEstatusCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(143, 18)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(32, 17)
        Me.Label21.TabIndex = 487
        Me.Label21.Text = "RFC "
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(16, 20)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(47, 17)
        Me.Label20.TabIndex = 486
        Me.Label20.Text = "Cliente"
        '
        'TxtRfcCliente
        '
        Me.TxtRfcCliente.BackColor = System.Drawing.Color.White
        Me.TxtRfcCliente.Enabled = False
        Me.TxtRfcCliente.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRfcCliente.ForeColor = System.Drawing.Color.DarkBlue
        Me.TxtRfcCliente.Location = New System.Drawing.Point(147, 37)
        Me.TxtRfcCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtRfcCliente.Name = "TxtRfcCliente"
        Me.TxtRfcCliente.ReadOnly = True
        Me.TxtRfcCliente.Size = New System.Drawing.Size(132, 24)
        Me.TxtRfcCliente.TabIndex = 482
        Me.TxtRfcCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtNombreCliente
        '
        Me.TxtNombreCliente.BackColor = System.Drawing.Color.White
        Me.TxtNombreCliente.Enabled = False
        Me.TxtNombreCliente.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreCliente.ForeColor = System.Drawing.Color.DarkBlue
        Me.TxtNombreCliente.Location = New System.Drawing.Point(19, 66)
        Me.TxtNombreCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtNombreCliente.Name = "TxtNombreCliente"
        Me.TxtNombreCliente.ReadOnly = True
        Me.TxtNombreCliente.Size = New System.Drawing.Size(577, 24)
        Me.TxtNombreCliente.TabIndex = 481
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
        Me.BtnBuscarCliente.Location = New System.Drawing.Point(105, 37)
        Me.BtnBuscarCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnBuscarCliente.Name = "BtnBuscarCliente"
        Me.BtnBuscarCliente.Size = New System.Drawing.Size(33, 31)
        Me.BtnBuscarCliente.TabIndex = 480
        Me.BtnBuscarCliente.Text = " Articulo (Enter)"
        Me.BtnBuscarCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBuscarCliente.UseVisualStyleBackColor = False
        '
        'TxtCliente
        '
        Me.TxtCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtCliente.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCliente.Location = New System.Drawing.Point(19, 38)
        Me.TxtCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtCliente.MaxLength = 6
        Me.TxtCliente.Name = "TxtCliente"
        Me.TxtCliente.Size = New System.Drawing.Size(77, 24)
        Me.TxtCliente.TabIndex = 479
        Me.TxtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FrameAcciones
        '
        Me.FrameAcciones.Controls.Add(Me.btnDesaplicar)
        Me.FrameAcciones.Controls.Add(Me.CmdSalir)
        Me.FrameAcciones.Controls.Add(Me.btnAplicar)
        Me.FrameAcciones.Controls.Add(Me.CmdRegresar)
        Me.FrameAcciones.Controls.Add(Me.Barra)
        Me.FrameAcciones.Controls.Add(Me.BtnExporta_a_Excel)
        Me.FrameAcciones.Controls.Add(Me.cmdRefrescar)
        Me.FrameAcciones.Controls.Add(Me.pnlFiltros)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 414)
        Me.FrameAcciones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameAcciones.Size = New System.Drawing.Size(1447, 112)
        Me.FrameAcciones.TabIndex = 2
        Me.FrameAcciones.TabStop = False
        '
        'btnDesaplicar
        '
        Me.btnDesaplicar.BackColor = System.Drawing.Color.White
        Me.btnDesaplicar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnDesaplicar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDesaplicar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDesaplicar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesaplicar.Image = CType(resources.GetObject("btnDesaplicar.Image"), System.Drawing.Image)
        Me.btnDesaplicar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDesaplicar.Location = New System.Drawing.Point(952, 53)
        Me.btnDesaplicar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnDesaplicar.Name = "btnDesaplicar"
        Me.btnDesaplicar.Size = New System.Drawing.Size(108, 49)
        Me.btnDesaplicar.TabIndex = 544
        Me.btnDesaplicar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDesaplicar.UseVisualStyleBackColor = False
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
        Me.CmdSalir.Location = New System.Drawing.Point(1327, 53)
        Me.CmdSalir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(113, 49)
        Me.CmdSalir.TabIndex = 541
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'btnAplicar
        '
        Me.btnAplicar.BackColor = System.Drawing.Color.White
        Me.btnAplicar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnAplicar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAplicar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAplicar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAplicar.Image = CType(resources.GetObject("btnAplicar.Image"), System.Drawing.Image)
        Me.btnAplicar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAplicar.Location = New System.Drawing.Point(968, 53)
        Me.btnAplicar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.Size = New System.Drawing.Size(108, 49)
        Me.btnAplicar.TabIndex = 543
        Me.btnAplicar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAplicar.UseVisualStyleBackColor = False
        '
        'CmdRegresar
        '
        Me.CmdRegresar.BackColor = System.Drawing.Color.White
        Me.CmdRegresar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdRegresar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdRegresar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRegresar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRegresar.Image = CType(resources.GetObject("CmdRegresar.Image"), System.Drawing.Image)
        Me.CmdRegresar.Location = New System.Drawing.Point(1083, 53)
        Me.CmdRegresar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdRegresar.Name = "CmdRegresar"
        Me.CmdRegresar.Size = New System.Drawing.Size(123, 49)
        Me.CmdRegresar.TabIndex = 542
        Me.CmdRegresar.Text = "&Regresar"
        Me.CmdRegresar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRegresar.UseVisualStyleBackColor = False
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(1059, 12)
        Me.Barra.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(380, 18)
        Me.Barra.TabIndex = 521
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
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(1205, 53)
        Me.BtnExporta_a_Excel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(120, 49)
        Me.BtnExporta_a_Excel.TabIndex = 520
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
        Me.cmdRefrescar.Location = New System.Drawing.Point(1081, 53)
        Me.cmdRefrescar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(120, 49)
        Me.cmdRefrescar.TabIndex = 457
        Me.cmdRefrescar.Text = "&Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'pnlFiltros
        '
        Me.pnlFiltros.Controls.Add(Me.pnlPeriodo)
        Me.pnlFiltros.Controls.Add(Me.pnlFechas)
        Me.pnlFiltros.Controls.Add(Me.Panel1)
        Me.pnlFiltros.Controls.Add(Me.rbtn6)
        Me.pnlFiltros.Controls.Add(Me.rbtn5)
        Me.pnlFiltros.Controls.Add(Me.rbtn4)
        Me.pnlFiltros.Controls.Add(Me.rbtn3)
        Me.pnlFiltros.Controls.Add(Me.rbtn2)
        Me.pnlFiltros.Controls.Add(Me.rbtn1)
        Me.pnlFiltros.Controls.Add(Me.Label7)
        Me.pnlFiltros.Location = New System.Drawing.Point(8, 6)
        Me.pnlFiltros.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlFiltros.Name = "pnlFiltros"
        Me.pnlFiltros.Size = New System.Drawing.Size(961, 100)
        Me.pnlFiltros.TabIndex = 543
        '
        'pnlPeriodo
        '
        Me.pnlPeriodo.Controls.Add(Me.CmbMes)
        Me.pnlPeriodo.Controls.Add(Me.CmbEjercicio)
        Me.pnlPeriodo.Controls.Add(Me.Label8)
        Me.pnlPeriodo.Controls.Add(Me.Label10)
        Me.pnlPeriodo.Location = New System.Drawing.Point(660, 1)
        Me.pnlPeriodo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlPeriodo.Name = "pnlPeriodo"
        Me.pnlPeriodo.Size = New System.Drawing.Size(297, 95)
        Me.pnlPeriodo.TabIndex = 551
        Me.pnlPeriodo.Visible = False
        '
        'CmbMes
        '
        Me.CmbMes.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbMes.FormattingEnabled = True
        Me.CmbMes.Items.AddRange(New Object() {"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE"})
        Me.CmbMes.Location = New System.Drawing.Point(120, 55)
        Me.CmbMes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmbMes.Name = "CmbMes"
        Me.CmbMes.Size = New System.Drawing.Size(155, 25)
        Me.CmbMes.TabIndex = 523
        '
        'CmbEjercicio
        '
        Me.CmbEjercicio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbEjercicio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEjercicio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEjercicio.FormattingEnabled = True
        Me.CmbEjercicio.Items.AddRange(New Object() {"1991", "1992", "1993", "1994", "1995", "1996", "1997", "1998", "1999", "2000", "2001", "2002", "2003", "2004", "2005", "2006", "2007", "2008", "2009", "2010", "2011", "2012", "2013", "2014", "2015", "2016", "2017", "2018", "2019", "2020"})
        Me.CmbEjercicio.Location = New System.Drawing.Point(120, 22)
        Me.CmbEjercicio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmbEjercicio.Name = "CmbEjercicio"
        Me.CmbEjercicio.Size = New System.Drawing.Size(83, 25)
        Me.CmbEjercicio.TabIndex = 522
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(27, 59)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 17)
        Me.Label8.TabIndex = 525
        Me.Label8.Text = "Mes :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(27, 30)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 17)
        Me.Label10.TabIndex = 524
        Me.Label10.Text = "Ejercicio :"
        '
        'pnlFechas
        '
        Me.pnlFechas.Controls.Add(Me.Label14)
        Me.pnlFechas.Controls.Add(Me.Label6)
        Me.pnlFechas.Controls.Add(Me.DpFechaFin)
        Me.pnlFechas.Controls.Add(Me.DpFechaIni)
        Me.pnlFechas.Location = New System.Drawing.Point(656, 4)
        Me.pnlFechas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlFechas.Name = "pnlFechas"
        Me.pnlFechas.Size = New System.Drawing.Size(297, 95)
        Me.pnlFechas.TabIndex = 550
        Me.pnlFechas.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(153, 31)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(74, 17)
        Me.Label14.TabIndex = 510
        Me.Label14.Text = "Fecha Fin :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(4, 31)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(75, 17)
        Me.Label6.TabIndex = 509
        Me.Label6.Text = "Fecha Ini  :"
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(155, 49)
        Me.DpFechaFin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(125, 22)
        Me.DpFechaFin.TabIndex = 508
        '
        'DpFechaIni
        '
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIni.Location = New System.Drawing.Point(8, 50)
        Me.DpFechaIni.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(125, 22)
        Me.DpFechaIni.TabIndex = 507
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbtnOpt3)
        Me.Panel1.Controls.Add(Me.rbtnOpt2)
        Me.Panel1.Controls.Add(Me.rbtnOpt1)
        Me.Panel1.Location = New System.Drawing.Point(527, 15)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(153, 78)
        Me.Panel1.TabIndex = 548
        '
        'rbtnOpt3
        '
        Me.rbtnOpt3.AutoSize = True
        Me.rbtnOpt3.Location = New System.Drawing.Point(4, 54)
        Me.rbtnOpt3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbtnOpt3.Name = "rbtnOpt3"
        Me.rbtnOpt3.Size = New System.Drawing.Size(104, 21)
        Me.rbtnOpt3.TabIndex = 535
        Me.rbtnOpt3.Text = "Por Periodo"
        Me.rbtnOpt3.UseVisualStyleBackColor = True
        '
        'rbtnOpt2
        '
        Me.rbtnOpt2.AutoSize = True
        Me.rbtnOpt2.Location = New System.Drawing.Point(4, 32)
        Me.rbtnOpt2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbtnOpt2.Name = "rbtnOpt2"
        Me.rbtnOpt2.Size = New System.Drawing.Size(101, 21)
        Me.rbtnOpt2.TabIndex = 534
        Me.rbtnOpt2.Text = "Por Fechas"
        Me.rbtnOpt2.UseVisualStyleBackColor = True
        '
        'rbtnOpt1
        '
        Me.rbtnOpt1.AutoSize = True
        Me.rbtnOpt1.Checked = True
        Me.rbtnOpt1.Location = New System.Drawing.Point(4, 10)
        Me.rbtnOpt1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbtnOpt1.Name = "rbtnOpt1"
        Me.rbtnOpt1.Size = New System.Drawing.Size(69, 21)
        Me.rbtnOpt1.TabIndex = 533
        Me.rbtnOpt1.TabStop = True
        Me.rbtnOpt1.Text = "Todos"
        Me.rbtnOpt1.UseVisualStyleBackColor = True
        '
        'rbtn6
        '
        Me.rbtn6.AutoSize = True
        Me.rbtn6.Location = New System.Drawing.Point(307, 68)
        Me.rbtn6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbtn6.Name = "rbtn6"
        Me.rbtn6.Size = New System.Drawing.Size(206, 21)
        Me.rbtn6.TabIndex = 547
        Me.rbtn6.Text = "Solo Movimientos con Saldo"
        Me.rbtn6.UseVisualStyleBackColor = True
        '
        'rbtn5
        '
        Me.rbtn5.AutoSize = True
        Me.rbtn5.Location = New System.Drawing.Point(307, 47)
        Me.rbtn5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbtn5.Name = "rbtn5"
        Me.rbtn5.Size = New System.Drawing.Size(207, 21)
        Me.rbtn5.TabIndex = 546
        Me.rbtn5.Text = "Solo Documentos con Saldo"
        Me.rbtn5.UseVisualStyleBackColor = True
        '
        'rbtn4
        '
        Me.rbtn4.AutoSize = True
        Me.rbtn4.Location = New System.Drawing.Point(308, 26)
        Me.rbtn4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbtn4.Name = "rbtn4"
        Me.rbtn4.Size = New System.Drawing.Size(140, 21)
        Me.rbtn4.TabIndex = 545
        Me.rbtn4.Text = "Solo Documentos"
        Me.rbtn4.UseVisualStyleBackColor = True
        '
        'rbtn3
        '
        Me.rbtn3.AutoSize = True
        Me.rbtn3.Location = New System.Drawing.Point(23, 66)
        Me.rbtn3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbtn3.Name = "rbtn3"
        Me.rbtn3.Size = New System.Drawing.Size(139, 21)
        Me.rbtn3.TabIndex = 544
        Me.rbtn3.Text = "Solo Movimientos"
        Me.rbtn3.UseVisualStyleBackColor = True
        '
        'rbtn2
        '
        Me.rbtn2.AutoSize = True
        Me.rbtn2.Location = New System.Drawing.Point(23, 47)
        Me.rbtn2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbtn2.Name = "rbtn2"
        Me.rbtn2.Size = New System.Drawing.Size(268, 21)
        Me.rbtn2.TabIndex = 543
        Me.rbtn2.Text = "Documentos y Movimientos con Saldo"
        Me.rbtn2.UseVisualStyleBackColor = True
        '
        'rbtn1
        '
        Me.rbtn1.AutoSize = True
        Me.rbtn1.Checked = True
        Me.rbtn1.Location = New System.Drawing.Point(23, 26)
        Me.rbtn1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbtn1.Name = "rbtn1"
        Me.rbtn1.Size = New System.Drawing.Size(267, 21)
        Me.rbtn1.TabIndex = 542
        Me.rbtn1.TabStop = True
        Me.rbtn1.Text = "Todos los Documentos y Movimientos"
        Me.rbtn1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 2)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(509, 17)
        Me.Label7.TabIndex = 541
        Me.Label7.Text = "Ver :                                                                          " &
    "                                            "
        '
        'TabAplicacion
        '
        Me.TabAplicacion.Controls.Add(Me.GridAplicaciones)
        Me.TabAplicacion.Location = New System.Drawing.Point(4, 25)
        Me.TabAplicacion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabAplicacion.Name = "TabAplicacion"
        Me.TabAplicacion.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabAplicacion.Size = New System.Drawing.Size(1439, 264)
        Me.TabAplicacion.TabIndex = 2
        Me.TabAplicacion.Text = "Aplicacion"
        Me.TabAplicacion.UseVisualStyleBackColor = True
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
        Me.GridAplicaciones.Location = New System.Drawing.Point(4, 4)
        Me.GridAplicaciones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GridAplicaciones.Name = "GridAplicaciones"
        Me.GridAplicaciones.Size = New System.Drawing.Size(1431, 256)
        Me.GridAplicaciones.TabIndex = 3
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
        Me.DataGridViewTextBoxColumn2.Width = 139
        '
        'ColFechaVence
        '
        Me.ColFechaVence.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaVence.HeaderText = "FechaVence"
        Me.ColFechaVence.Name = "ColFechaVence"
        Me.ColFechaVence.Width = 116
        '
        'ColFechaPago
        '
        Me.ColFechaPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaPago.HeaderText = "FechaPago"
        Me.ColFechaPago.Name = "ColFechaPago"
        Me.ColFechaPago.Width = 109
        '
        'ColDiasVencidos
        '
        Me.ColDiasVencidos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDiasVencidos.HeaderText = "DiasVencidos"
        Me.ColDiasVencidos.Name = "ColDiasVencidos"
        Me.ColDiasVencidos.Width = 123
        '
        'Documento
        '
        Me.Documento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Documento.HeaderText = "Documento"
        Me.Documento.Name = "Documento"
        Me.Documento.Width = 109
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn3.HeaderText = "Fecha Aplicacion"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 132
        '
        'ColCve_Aplico
        '
        Me.ColCve_Aplico.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCve_Aplico.HeaderText = "Movimiento"
        Me.ColCve_Aplico.Name = "ColCve_Aplico"
        Me.ColCve_Aplico.Width = 108
        '
        'colNumero
        '
        Me.colNumero.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colNumero.HeaderText = "No Aplicacion"
        Me.colNumero.Name = "colNumero"
        Me.colNumero.Width = 113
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
        Me.Cargo.Width = 75
        '
        'Abono
        '
        Me.Abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Abono.HeaderText = "Abono"
        Me.Abono.Name = "Abono"
        Me.Abono.Width = 78
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn16.HeaderText = "id_Usuario"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Width = 105
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn15.HeaderText = "Fum"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 64
        '
        'TabDocumentos
        '
        Me.TabDocumentos.Controls.Add(Me.Grid)
        Me.TabDocumentos.Location = New System.Drawing.Point(4, 25)
        Me.TabDocumentos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabDocumentos.Name = "TabDocumentos"
        Me.TabDocumentos.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabDocumentos.Size = New System.Drawing.Size(1439, 264)
        Me.TabDocumentos.TabIndex = 1
        Me.TabDocumentos.Text = "Documentos del Cliente"
        Me.TabDocumentos.UseVisualStyleBackColor = True
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Sucursal, Me.Col_TipoDocto, Me.ColSerieFiscal, Me.Col_Serie, Me.Col_Folio, Me.Col_Fecha, Me.ColTipoServicio, Me.ColMovimientoTaller, Me.ColCaso, Me.Col_CveDocto, Me.Col_Cargo, Me.Col_Abono, Me.Col_SaldoDocto, Me.ColAplicacion, Me.Col_Concepto, Me.Col_Referencia, Me.Col_FechaVence, Me.Col_SaldoVencido, Me.Col_DiasVencidos, Me.Col_Importe, Me.Col_Iva, Me.Col_Total, Me.Col_Moneda, Me.Col_TCambio, Me.Col_TotalMXN, Me.Col_Cve})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(4, 4)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Grid.Size = New System.Drawing.Size(1431, 256)
        Me.Grid.TabIndex = 3
        '
        'Col_Sucursal
        '
        Me.Col_Sucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Sucursal.HeaderText = "Sucursal"
        Me.Col_Sucursal.Name = "Col_Sucursal"
        Me.Col_Sucursal.Width = 92
        '
        'Col_TipoDocto
        '
        Me.Col_TipoDocto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_TipoDocto.HeaderText = "Tipo Docto"
        Me.Col_TipoDocto.Name = "Col_TipoDocto"
        Me.Col_TipoDocto.Width = 98
        '
        'ColSerieFiscal
        '
        Me.ColSerieFiscal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSerieFiscal.HeaderText = "Serie Fiscal"
        Me.ColSerieFiscal.Name = "ColSerieFiscal"
        Me.ColSerieFiscal.Width = 101
        '
        'Col_Serie
        '
        Me.Col_Serie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Serie.HeaderText = "Serie"
        Me.Col_Serie.Name = "Col_Serie"
        Me.Col_Serie.Width = 70
        '
        'Col_Folio
        '
        Me.Col_Folio.HeaderText = "Folio"
        Me.Col_Folio.Name = "Col_Folio"
        '
        'Col_Fecha
        '
        Me.Col_Fecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Col_Fecha.DefaultCellStyle = DataGridViewCellStyle4
        Me.Col_Fecha.HeaderText = "Fecha"
        Me.Col_Fecha.Name = "Col_Fecha"
        Me.Col_Fecha.Width = 76
        '
        'ColTipoServicio
        '
        Me.ColTipoServicio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoServicio.HeaderText = "Tipo Servicio"
        Me.ColTipoServicio.Name = "ColTipoServicio"
        Me.ColTipoServicio.Width = 109
        '
        'ColMovimientoTaller
        '
        Me.ColMovimientoTaller.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColMovimientoTaller.HeaderText = "Servicio"
        Me.ColMovimientoTaller.Name = "ColMovimientoTaller"
        Me.ColMovimientoTaller.Width = 87
        '
        'ColCaso
        '
        Me.ColCaso.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCaso.HeaderText = "Caso"
        Me.ColCaso.Name = "ColCaso"
        Me.ColCaso.Width = 69
        '
        'Col_CveDocto
        '
        Me.Col_CveDocto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_CveDocto.HeaderText = "Cve Documento"
        Me.Col_CveDocto.Name = "Col_CveDocto"
        Me.Col_CveDocto.Width = 126
        '
        'Col_Cargo
        '
        Me.Col_Cargo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Cargo.HeaderText = "Cargo"
        Me.Col_Cargo.Name = "Col_Cargo"
        Me.Col_Cargo.Width = 75
        '
        'Col_Abono
        '
        Me.Col_Abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Abono.HeaderText = "Abono"
        Me.Col_Abono.Name = "Col_Abono"
        Me.Col_Abono.Width = 78
        '
        'Col_SaldoDocto
        '
        Me.Col_SaldoDocto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_SaldoDocto.HeaderText = "Saldo Docto"
        Me.Col_SaldoDocto.Name = "Col_SaldoDocto"
        Me.Col_SaldoDocto.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col_SaldoDocto.Width = 105
        '
        'ColAplicacion
        '
        Me.ColAplicacion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColAplicacion.HeaderText = "Aplicaciones"
        Me.ColAplicacion.Name = "ColAplicacion"
        Me.ColAplicacion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAplicacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColAplicacion.Width = 116
        '
        'Col_Concepto
        '
        Me.Col_Concepto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Concepto.HeaderText = "Concepto"
        Me.Col_Concepto.Name = "Col_Concepto"
        Me.Col_Concepto.Width = 97
        '
        'Col_Referencia
        '
        Me.Col_Referencia.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Referencia.HeaderText = "Referencia"
        Me.Col_Referencia.Name = "Col_Referencia"
        Me.Col_Referencia.Width = 106
        '
        'Col_FechaVence
        '
        Me.Col_FechaVence.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_FechaVence.HeaderText = "Fecha Vence"
        Me.Col_FechaVence.Name = "Col_FechaVence"
        Me.Col_FechaVence.Width = 110
        '
        'Col_SaldoVencido
        '
        Me.Col_SaldoVencido.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_SaldoVencido.HeaderText = "$ Vencido"
        Me.Col_SaldoVencido.Name = "Col_SaldoVencido"
        Me.Col_SaldoVencido.Width = 92
        '
        'Col_DiasVencidos
        '
        Me.Col_DiasVencidos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_DiasVencidos.HeaderText = "Dias Vencidos"
        Me.Col_DiasVencidos.Name = "Col_DiasVencidos"
        Me.Col_DiasVencidos.Width = 117
        '
        'Col_Importe
        '
        Me.Col_Importe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Importe.HeaderText = "Importe"
        Me.Col_Importe.Name = "Col_Importe"
        Me.Col_Importe.Width = 84
        '
        'Col_Iva
        '
        Me.Col_Iva.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Iva.HeaderText = "Iva"
        Me.Col_Iva.Name = "Col_Iva"
        Me.Col_Iva.Width = 55
        '
        'Col_Total
        '
        Me.Col_Total.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Total.HeaderText = "Total"
        Me.Col_Total.Name = "Col_Total"
        Me.Col_Total.Width = 69
        '
        'Col_Moneda
        '
        Me.Col_Moneda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Moneda.HeaderText = "Moneda"
        Me.Col_Moneda.Name = "Col_Moneda"
        Me.Col_Moneda.Width = 88
        '
        'Col_TCambio
        '
        Me.Col_TCambio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_TCambio.HeaderText = "Tipo Cambio"
        Me.Col_TCambio.Name = "Col_TCambio"
        Me.Col_TCambio.Width = 107
        '
        'Col_TotalMXN
        '
        Me.Col_TotalMXN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_TotalMXN.HeaderText = "Total MXN"
        Me.Col_TotalMXN.Name = "Col_TotalMXN"
        Me.Col_TotalMXN.Width = 95
        '
        'Col_Cve
        '
        Me.Col_Cve.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Cve.HeaderText = "Clave"
        Me.Col_Cve.Name = "Col_Cve"
        Me.Col_Cve.Width = 72
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabDocumentos)
        Me.SSTab.Controls.Add(Me.TabAplicacion)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Location = New System.Drawing.Point(0, 129)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1447, 293)
        Me.SSTab.TabIndex = 1
        '
        'frmHistorialCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1447, 526)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Controls.Add(Me.SSTab)
        Me.Controls.Add(Me.FrameDatos)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmHistorialCliente"
        Me.Text = "Historial de Documentos y Movimientos Por Cliente"
        Me.FrameDatos.ResumeLayout(False)
        Me.FrameDatos.PerformLayout()
        Me.FrameAcciones.ResumeLayout(False)
        Me.pnlFiltros.ResumeLayout(False)
        Me.pnlFiltros.PerformLayout()
        Me.pnlPeriodo.ResumeLayout(False)
        Me.pnlPeriodo.PerformLayout()
        Me.pnlFechas.ResumeLayout(False)
        Me.pnlFechas.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabAplicacion.ResumeLayout(False)
        CType(Me.GridAplicaciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabDocumentos.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FrameDatos As System.Windows.Forms.GroupBox
    Friend WithEvents txtUltPago As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtUltFactura As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtCreditoDisponible As System.Windows.Forms.TextBox
    Friend WithEvents TxtSaldoVencido As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtSaldoActual As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TxtPlazoCliente As System.Windows.Forms.TextBox
    Public WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtLimiteCreditoCliente As System.Windows.Forms.TextBox
    Public WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TxtEstatusCliente As System.Windows.Forms.TextBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtRfcCliente As System.Windows.Forms.TextBox
    Friend WithEvents TxtNombreCliente As System.Windows.Forms.TextBox
    Private WithEvents BtnBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents TxtCliente As System.Windows.Forms.TextBox
    Friend WithEvents FrameAcciones As System.Windows.Forms.GroupBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtSaldoNormal As System.Windows.Forms.TextBox
    Friend WithEvents CboMoneda As System.Windows.Forms.ComboBox
    Private WithEvents BtnExporta_a_Excel As System.Windows.Forms.Button
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Private WithEvents CmdSalir As System.Windows.Forms.Button
    Friend WithEvents TabAplicacion As System.Windows.Forms.TabPage
    Friend WithEvents GridAplicaciones As System.Windows.Forms.DataGridView
    Friend WithEvents TabDocumentos As System.Windows.Forms.TabPage
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents SSTab As System.Windows.Forms.TabControl
    Private WithEvents CmdRegresar As System.Windows.Forms.Button
    Friend WithEvents pnlFiltros As System.Windows.Forms.Panel
    Friend WithEvents pnlPeriodo As System.Windows.Forms.Panel
    Friend WithEvents CmbMes As System.Windows.Forms.ComboBox
    Friend WithEvents CmbEjercicio As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents pnlFechas As System.Windows.Forms.Panel
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents DpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbtnOpt3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnOpt2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnOpt1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn6 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn1 As System.Windows.Forms.RadioButton
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSaldoaFavor As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents btnDesaplicar As System.Windows.Forms.Button
    Private WithEvents btnAplicar As System.Windows.Forms.Button
    Private WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents ColMovimientoApl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaVence As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDiasVencidos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCve_Aplico As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Estatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cargo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Abono As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Sucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_TipoDocto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSerieFiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Serie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Folio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipoServicio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMovimientoTaller As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCaso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_CveDocto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Cargo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Abono As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_SaldoDocto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAplicacion As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Col_Concepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_FechaVence As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_SaldoVencido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_DiasVencidos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Moneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_TCambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_TotalMXN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Cve As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CboSucursalConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtFolio As System.Windows.Forms.TextBox
End Class
