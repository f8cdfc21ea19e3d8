<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMedicionCobertura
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
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.lblSub = New System.Windows.Forms.Label()
        Me.gbOpciones = New System.Windows.Forms.GroupBox()
        Me.chkSoloVentas = New System.Windows.Forms.CheckBox()
        Me.lblPeriodo = New System.Windows.Forms.Label()
        Me.cboPeriodo = New System.Windows.Forms.ComboBox()
        Me.btnCalcular = New System.Windows.Forms.Button()
        Me.lblGeneral = New System.Windows.Forms.Label()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.tabResumen = New System.Windows.Forms.TabPage()
        Me.gridResumen = New System.Windows.Forms.DataGridView()
        Me.colRSuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRCon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRPctCon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRSin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRPctSin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRPerd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRPctPerd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRNoap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRPctNoap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRMovHoy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRMovAyer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panelTotales = New System.Windows.Forms.Panel()
        Me.lblTotales = New System.Windows.Forms.Label()
        Me.tabDetalle = New System.Windows.Forms.TabPage()
        Me.gridDetalle = New System.Windows.Forms.DataGridView()
        Me.colDSuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDNom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDCorreo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDTel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDContacto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDUltCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDPerdido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDNoAplica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnNoAplica = New System.Windows.Forms.Button()
        Me.panelDetTop = New System.Windows.Forms.Panel()
        Me.lblConteo = New System.Windows.Forms.Label()
        Me.btnQuitar = New System.Windows.Forms.Button()
        Me.btnMarcar = New System.Windows.Forms.Button()
        Me.cboFiltroContacto = New System.Windows.Forms.ComboBox()
        Me.lblFiltro = New System.Windows.Forms.Label()
        Me.cboSucursalDet = New System.Windows.Forms.ComboBox()
        Me.lblSuc = New System.Windows.Forms.Label()
        Me.tabDepto = New System.Windows.Forms.TabPage()
        Me.gridDepto = New System.Windows.Forms.DataGridView()
        Me.colXDepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colXContactos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colXClientes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblDeptoSel = New System.Windows.Forms.Label()
        Me.gridDeptoDet = New System.Windows.Forms.DataGridView()
        Me.colDDSuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDDId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDDCli = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDDContacto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDDCorreo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDDTel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblDiario = New System.Windows.Forms.Label()
        Me.PanelFooter = New System.Windows.Forms.Panel()
        Me.lblNota = New System.Windows.Forms.Label()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.PanelHeader.SuspendLayout()
        Me.gbOpciones.SuspendLayout()
        Me.SSTab.SuspendLayout()
        Me.tabResumen.SuspendLayout()
        CType(Me.gridResumen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelTotales.SuspendLayout()
        Me.tabDetalle.SuspendLayout()
        CType(Me.gridDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelDetTop.SuspendLayout()
        Me.tabDepto.SuspendLayout()
        CType(Me.gridDepto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridDeptoDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelHeader
        '
        Me.PanelHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(115, Byte), Integer))
        Me.PanelHeader.Controls.Add(Me.lblTitulo)
        Me.PanelHeader.Controls.Add(Me.lblSub)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 0)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Size = New System.Drawing.Size(1154, 58)
        Me.PanelHeader.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Segoe UI Semibold", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.White
        Me.lblTitulo.Location = New System.Drawing.Point(18, 7)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(404, 30)
        Me.lblTitulo.TabIndex = 0
        Me.lblTitulo.Text = "Medición de Cobertura de Contactos"
        '
        'lblSub
        '
        Me.lblSub.AutoSize = True
        Me.lblSub.BackColor = System.Drawing.Color.Transparent
        Me.lblSub.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lblSub.ForeColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.lblSub.Location = New System.Drawing.Point(21, 39)
        Me.lblSub.Name = "lblSub"
        Me.lblSub.Size = New System.Drawing.Size(381, 13)
        Me.lblSub.TabIndex = 1
        Me.lblSub.Text = "Avance de llenado de información de contacto de la cartera por sucursal"
        '
        'gbOpciones
        '
        Me.gbOpciones.Controls.Add(Me.chkSoloVentas)
        Me.gbOpciones.Controls.Add(Me.lblPeriodo)
        Me.gbOpciones.Controls.Add(Me.cboPeriodo)
        Me.gbOpciones.Controls.Add(Me.btnCalcular)
        Me.gbOpciones.Controls.Add(Me.lblGeneral)
        Me.gbOpciones.Controls.Add(Me.lblDiario)
        Me.gbOpciones.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbOpciones.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.gbOpciones.Location = New System.Drawing.Point(0, 58)
        Me.gbOpciones.Name = "gbOpciones"
        Me.gbOpciones.Padding = New System.Windows.Forms.Padding(8)
        Me.gbOpciones.Size = New System.Drawing.Size(1154, 72)
        Me.gbOpciones.TabIndex = 1
        Me.gbOpciones.TabStop = False
        '
        'chkSoloVentas
        '
        Me.chkSoloVentas.AutoSize = True
        Me.chkSoloVentas.Checked = True
        Me.chkSoloVentas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSoloVentas.Location = New System.Drawing.Point(14, 30)
        Me.chkSoloVentas.Name = "chkSoloVentas"
        Me.chkSoloVentas.Size = New System.Drawing.Size(241, 19)
        Me.chkSoloVentas.TabIndex = 0
        Me.chkSoloVentas.Text = "Solo clientes con ventas en el periodo"
        Me.chkSoloVentas.UseVisualStyleBackColor = True
        '
        'lblPeriodo
        '
        Me.lblPeriodo.AutoSize = True
        Me.lblPeriodo.Location = New System.Drawing.Point(284, 31)
        Me.lblPeriodo.Name = "lblPeriodo"
        Me.lblPeriodo.Size = New System.Drawing.Size(54, 15)
        Me.lblPeriodo.TabIndex = 1
        Me.lblPeriodo.Text = "Periodo:"
        '
        'cboPeriodo
        '
        Me.cboPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriodo.FormattingEnabled = True
        Me.cboPeriodo.Items.AddRange(New Object() {"Año actual", "Últimos 365 días"})
        Me.cboPeriodo.Location = New System.Drawing.Point(344, 28)
        Me.cboPeriodo.Name = "cboPeriodo"
        Me.cboPeriodo.Size = New System.Drawing.Size(180, 23)
        Me.cboPeriodo.TabIndex = 2
        '
        'btnCalcular
        '
        Me.btnCalcular.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(123, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.btnCalcular.FlatAppearance.BorderSize = 0
        Me.btnCalcular.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalcular.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnCalcular.ForeColor = System.Drawing.Color.White
        Me.btnCalcular.Location = New System.Drawing.Point(540, 22)
        Me.btnCalcular.Name = "btnCalcular"
        Me.btnCalcular.Size = New System.Drawing.Size(130, 34)
        Me.btnCalcular.TabIndex = 3
        Me.btnCalcular.Text = "Calcular"
        Me.btnCalcular.UseVisualStyleBackColor = False
        '
        'lblGeneral
        '
        Me.lblGeneral.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGeneral.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblGeneral.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(115, Byte), Integer))
        Me.lblGeneral.Location = New System.Drawing.Point(700, 16)
        Me.lblGeneral.Name = "lblGeneral"
        Me.lblGeneral.Size = New System.Drawing.Size(446, 20)
        Me.lblGeneral.TabIndex = 4
        Me.lblGeneral.Text = "Presiona Calcular para obtener la medición."
        Me.lblGeneral.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDiario
        '
        Me.lblDiario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDiario.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblDiario.ForeColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.lblDiario.Location = New System.Drawing.Point(700, 38)
        Me.lblDiario.Name = "lblDiario"
        Me.lblDiario.Size = New System.Drawing.Size(446, 20)
        Me.lblDiario.TabIndex = 5
        Me.lblDiario.Text = "Actividad de contactos — Hoy: -   Ayer: -"
        Me.lblDiario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.tabResumen)
        Me.SSTab.Controls.Add(Me.tabDetalle)
        Me.SSTab.Controls.Add(Me.tabDepto)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSTab.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.SSTab.Location = New System.Drawing.Point(0, 130)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.Padding = New System.Drawing.Point(14, 5)
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1154, 521)
        Me.SSTab.TabIndex = 2
        '
        'tabResumen
        '
        Me.tabResumen.BackColor = System.Drawing.Color.White
        Me.tabResumen.Controls.Add(Me.gridResumen)
        Me.tabResumen.Controls.Add(Me.panelTotales)
        Me.tabResumen.Location = New System.Drawing.Point(4, 27)
        Me.tabResumen.Name = "tabResumen"
        Me.tabResumen.Padding = New System.Windows.Forms.Padding(6)
        Me.tabResumen.Size = New System.Drawing.Size(1146, 490)
        Me.tabResumen.TabIndex = 0
        Me.tabResumen.Text = "  Resumen por sucursal  "
        '
        'gridResumen
        '
        Me.gridResumen.AllowUserToAddRows = False
        Me.gridResumen.AllowUserToDeleteRows = False
        Me.gridResumen.AllowUserToResizeRows = False
        Me.gridResumen.BackgroundColor = System.Drawing.Color.White
        Me.gridResumen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridResumen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRSuc, Me.colRTotal, Me.colRCon, Me.colRPctCon, Me.colRSin, Me.colRPctSin, Me.colRPerd, Me.colRPctPerd, Me.colRNoap, Me.colRPctNoap, Me.colRMovHoy, Me.colRMovAyer})
        Me.gridResumen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridResumen.Location = New System.Drawing.Point(6, 6)
        Me.gridResumen.Name = "gridResumen"
        Me.gridResumen.ReadOnly = True
        Me.gridResumen.RowHeadersVisible = False
        Me.gridResumen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridResumen.Size = New System.Drawing.Size(1134, 412)
        Me.gridResumen.TabIndex = 0
        '
        'colRSuc
        '
        Me.colRSuc.HeaderText = "Sucursal"
        Me.colRSuc.Name = "colRSuc"
        Me.colRSuc.ReadOnly = True
        Me.colRSuc.Width = 180
        '
        'colRTotal
        '
        Me.colRTotal.HeaderText = "Cartera"
        Me.colRTotal.Name = "colRTotal"
        Me.colRTotal.ReadOnly = True
        Me.colRTotal.Width = 110
        '
        'colRCon
        '
        Me.colRCon.HeaderText = "Con contacto"
        Me.colRCon.Name = "colRCon"
        Me.colRCon.ReadOnly = True
        Me.colRCon.Width = 130
        '
        'colRPctCon
        '
        Me.colRPctCon.HeaderText = "% Cobertura"
        Me.colRPctCon.Name = "colRPctCon"
        Me.colRPctCon.ReadOnly = True
        Me.colRPctCon.Width = 100
        '
        'colRSin
        '
        Me.colRSin.HeaderText = "Sin contacto"
        Me.colRSin.Name = "colRSin"
        Me.colRSin.ReadOnly = True
        Me.colRSin.Width = 130
        '
        'colRPctSin
        '
        Me.colRPctSin.HeaderText = "% Sin"
        Me.colRPctSin.Name = "colRPctSin"
        Me.colRPctSin.ReadOnly = True
        Me.colRPctSin.Width = 90
        '
        'colRPerd
        '
        Me.colRPerd.HeaderText = "Perdidos"
        Me.colRPerd.Name = "colRPerd"
        Me.colRPerd.ReadOnly = True
        Me.colRPerd.Width = 110
        '
        'colRPctPerd
        '
        Me.colRPctPerd.HeaderText = "% Perd."
        Me.colRPctPerd.Name = "colRPctPerd"
        Me.colRPctPerd.ReadOnly = True
        Me.colRPctPerd.Width = 80
        '
        'colRNoap
        '
        Me.colRNoap.HeaderText = "No aplica"
        Me.colRNoap.Name = "colRNoap"
        Me.colRNoap.ReadOnly = True
        Me.colRNoap.Width = 90
        '
        'colRPctNoap
        '
        Me.colRPctNoap.HeaderText = "% N.A."
        Me.colRPctNoap.Name = "colRPctNoap"
        Me.colRPctNoap.ReadOnly = True
        Me.colRPctNoap.Width = 80
        '
        'colRMovHoy
        '
        Me.colRMovHoy.HeaderText = "Mov. hoy"
        Me.colRMovHoy.Name = "colRMovHoy"
        Me.colRMovHoy.ReadOnly = True
        Me.colRMovHoy.Width = 90
        '
        'colRMovAyer
        '
        Me.colRMovAyer.HeaderText = "Mov. ayer"
        Me.colRMovAyer.Name = "colRMovAyer"
        Me.colRMovAyer.ReadOnly = True
        Me.colRMovAyer.Width = 90
        '
        'panelTotales
        '
        Me.panelTotales.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.panelTotales.Controls.Add(Me.lblTotales)
        Me.panelTotales.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelTotales.Location = New System.Drawing.Point(6, 418)
        Me.panelTotales.Name = "panelTotales"
        Me.panelTotales.Size = New System.Drawing.Size(1134, 66)
        Me.panelTotales.TabIndex = 1
        '
        'lblTotales
        '
        Me.lblTotales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotales.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotales.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(115, Byte), Integer))
        Me.lblTotales.Location = New System.Drawing.Point(0, 0)
        Me.lblTotales.Name = "lblTotales"
        Me.lblTotales.Size = New System.Drawing.Size(1134, 66)
        Me.lblTotales.TabIndex = 0
        Me.lblTotales.Text = "Totales:"
        Me.lblTotales.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTotales.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        '
        'tabDetalle
        '
        Me.tabDetalle.BackColor = System.Drawing.Color.White
        Me.tabDetalle.Controls.Add(Me.gridDetalle)
        Me.tabDetalle.Controls.Add(Me.panelDetTop)
        Me.tabDetalle.Location = New System.Drawing.Point(4, 27)
        Me.tabDetalle.Name = "tabDetalle"
        Me.tabDetalle.Padding = New System.Windows.Forms.Padding(6)
        Me.tabDetalle.Size = New System.Drawing.Size(1146, 490)
        Me.tabDetalle.TabIndex = 1
        Me.tabDetalle.Text = "  Detalle de clientes  "
        '
        'gridDetalle
        '
        Me.gridDetalle.AllowUserToAddRows = False
        Me.gridDetalle.AllowUserToDeleteRows = False
        Me.gridDetalle.AllowUserToResizeRows = False
        Me.gridDetalle.AutoGenerateColumns = False
        Me.gridDetalle.BackgroundColor = System.Drawing.Color.White
        Me.gridDetalle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridDetalle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDSuc, Me.colDId, Me.colDNom, Me.colDCorreo, Me.colDTel, Me.colDContacto, Me.colDVenta, Me.colDUltCompra, Me.colDPerdido, Me.colDNoAplica})
        Me.gridDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridDetalle.Location = New System.Drawing.Point(6, 50)
        Me.gridDetalle.Name = "gridDetalle"
        Me.gridDetalle.ReadOnly = True
        Me.gridDetalle.RowHeadersVisible = False
        Me.gridDetalle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridDetalle.Size = New System.Drawing.Size(1134, 434)
        Me.gridDetalle.TabIndex = 1
        '
        'colDSuc
        '
        Me.colDSuc.DataPropertyName = "Sucursal"
        Me.colDSuc.HeaderText = "Sucursal"
        Me.colDSuc.Name = "colDSuc"
        Me.colDSuc.ReadOnly = True
        Me.colDSuc.Width = 150
        '
        'colDId
        '
        Me.colDId.DataPropertyName = "id_cliente"
        Me.colDId.HeaderText = "Cliente"
        Me.colDId.Name = "colDId"
        Me.colDId.ReadOnly = True
        Me.colDId.Width = 80
        '
        'colDNom
        '
        Me.colDNom.DataPropertyName = "Nombre"
        Me.colDNom.HeaderText = "Nombre"
        Me.colDNom.Name = "colDNom"
        Me.colDNom.ReadOnly = True
        Me.colDNom.Width = 360
        '
        'colDCorreo
        '
        Me.colDCorreo.DataPropertyName = "CorreoTxt"
        Me.colDCorreo.HeaderText = "Correo"
        Me.colDCorreo.Name = "colDCorreo"
        Me.colDCorreo.ReadOnly = True
        Me.colDCorreo.Width = 80
        '
        'colDTel
        '
        Me.colDTel.DataPropertyName = "TelTxt"
        Me.colDTel.HeaderText = "Teléfono"
        Me.colDTel.Name = "colDTel"
        Me.colDTel.ReadOnly = True
        Me.colDTel.Width = 80
        '
        'colDContacto
        '
        Me.colDContacto.DataPropertyName = "ContactoTxt"
        Me.colDContacto.HeaderText = "Tiene contacto"
        Me.colDContacto.Name = "colDContacto"
        Me.colDContacto.ReadOnly = True
        Me.colDContacto.Width = 120
        '
        'colDVenta
        '
        Me.colDVenta.DataPropertyName = "VentaTxt"
        Me.colDVenta.HeaderText = "Venta periodo"
        Me.colDVenta.Name = "colDVenta"
        Me.colDVenta.ReadOnly = True
        Me.colDVenta.Width = 100
        '
        'colDUltCompra
        '
        Me.colDUltCompra.DataPropertyName = "UltCompraTxt"
        Me.colDUltCompra.HeaderText = "Última compra"
        Me.colDUltCompra.Name = "colDUltCompra"
        Me.colDUltCompra.ReadOnly = True
        Me.colDUltCompra.Width = 110
        '
        'colDPerdido
        '
        Me.colDPerdido.DataPropertyName = "PerdidoTxt"
        Me.colDPerdido.HeaderText = "Perdido"
        Me.colDPerdido.Name = "colDPerdido"
        Me.colDPerdido.ReadOnly = True
        Me.colDPerdido.Width = 90
        '
        'colDNoAplica
        '
        Me.colDNoAplica.DataPropertyName = "NoAplicaTxt"
        Me.colDNoAplica.HeaderText = "No aplica"
        Me.colDNoAplica.Name = "colDNoAplica"
        Me.colDNoAplica.ReadOnly = True
        Me.colDNoAplica.Width = 80
        '
        'btnNoAplica
        '
        Me.btnNoAplica.BackColor = System.Drawing.Color.FromArgb(CType(CType(108, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.btnNoAplica.FlatAppearance.BorderSize = 0
        Me.btnNoAplica.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNoAplica.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnNoAplica.ForeColor = System.Drawing.Color.White
        Me.btnNoAplica.Location = New System.Drawing.Point(640, 8)
        Me.btnNoAplica.Name = "btnNoAplica"
        Me.btnNoAplica.Size = New System.Drawing.Size(150, 28)
        Me.btnNoAplica.TabIndex = 7
        Me.btnNoAplica.Text = "Marcar No aplica"
        Me.btnNoAplica.UseVisualStyleBackColor = False
        '
        'panelDetTop
        '
        Me.panelDetTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.panelDetTop.Controls.Add(Me.lblConteo)
        Me.panelDetTop.Controls.Add(Me.btnQuitar)
        Me.panelDetTop.Controls.Add(Me.btnNoAplica)
        Me.panelDetTop.Controls.Add(Me.btnMarcar)
        Me.panelDetTop.Controls.Add(Me.cboFiltroContacto)
        Me.panelDetTop.Controls.Add(Me.lblFiltro)
        Me.panelDetTop.Controls.Add(Me.cboSucursalDet)
        Me.panelDetTop.Controls.Add(Me.lblSuc)
        Me.panelDetTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelDetTop.Location = New System.Drawing.Point(6, 6)
        Me.panelDetTop.Name = "panelDetTop"
        Me.panelDetTop.Size = New System.Drawing.Size(1134, 44)
        Me.panelDetTop.TabIndex = 0
        '
        'lblConteo
        '
        Me.lblConteo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblConteo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblConteo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(115, Byte), Integer))
        Me.lblConteo.Location = New System.Drawing.Point(947, 14)
        Me.lblConteo.Name = "lblConteo"
        Me.lblConteo.Size = New System.Drawing.Size(180, 17)
        Me.lblConteo.TabIndex = 6
        Me.lblConteo.Text = "0 clientes"
        Me.lblConteo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnQuitar
        '
        Me.btnQuitar.BackColor = System.Drawing.Color.FromArgb(CType(CType(108, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.btnQuitar.FlatAppearance.BorderSize = 0
        Me.btnQuitar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuitar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnQuitar.ForeColor = System.Drawing.Color.White
        Me.btnQuitar.Location = New System.Drawing.Point(794, 8)
        Me.btnQuitar.Name = "btnQuitar"
        Me.btnQuitar.Size = New System.Drawing.Size(128, 28)
        Me.btnQuitar.TabIndex = 5
        Me.btnQuitar.Text = "Quitar marca"
        Me.btnQuitar.UseVisualStyleBackColor = False
        '
        'btnMarcar
        '
        Me.btnMarcar.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnMarcar.FlatAppearance.BorderSize = 0
        Me.btnMarcar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMarcar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnMarcar.ForeColor = System.Drawing.Color.White
        Me.btnMarcar.Location = New System.Drawing.Point(488, 8)
        Me.btnMarcar.Name = "btnMarcar"
        Me.btnMarcar.Size = New System.Drawing.Size(148, 28)
        Me.btnMarcar.TabIndex = 4
        Me.btnMarcar.Text = "Marcar perdido"
        Me.btnMarcar.UseVisualStyleBackColor = False
        '
        'cboFiltroContacto
        '
        Me.cboFiltroContacto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFiltroContacto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboFiltroContacto.FormattingEnabled = True
        Me.cboFiltroContacto.Items.AddRange(New Object() {"Todos", "Solo SIN contacto", "Solo CON contacto", "Solo perdidos", "Solo No aplica"})
        Me.cboFiltroContacto.Location = New System.Drawing.Point(300, 10)
        Me.cboFiltroContacto.Name = "cboFiltroContacto"
        Me.cboFiltroContacto.Size = New System.Drawing.Size(180, 23)
        Me.cboFiltroContacto.TabIndex = 3
        '
        'lblFiltro
        '
        Me.lblFiltro.AutoSize = True
        Me.lblFiltro.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblFiltro.Location = New System.Drawing.Point(260, 14)
        Me.lblFiltro.Name = "lblFiltro"
        Me.lblFiltro.Size = New System.Drawing.Size(38, 15)
        Me.lblFiltro.TabIndex = 2
        Me.lblFiltro.Text = "Filtro:"
        '
        'cboSucursalDet
        '
        Me.cboSucursalDet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSucursalDet.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboSucursalDet.FormattingEnabled = True
        Me.cboSucursalDet.Location = New System.Drawing.Point(80, 10)
        Me.cboSucursalDet.Name = "cboSucursalDet"
        Me.cboSucursalDet.Size = New System.Drawing.Size(170, 23)
        Me.cboSucursalDet.TabIndex = 1
        '
        'lblSuc
        '
        Me.lblSuc.AutoSize = True
        Me.lblSuc.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblSuc.Location = New System.Drawing.Point(12, 14)
        Me.lblSuc.Name = "lblSuc"
        Me.lblSuc.Size = New System.Drawing.Size(58, 15)
        Me.lblSuc.TabIndex = 0
        Me.lblSuc.Text = "Sucursal:"
        '
        'tabDepto
        '
        Me.tabDepto.BackColor = System.Drawing.Color.White
        Me.tabDepto.Controls.Add(Me.gridDeptoDet)
        Me.tabDepto.Controls.Add(Me.lblDeptoSel)
        Me.tabDepto.Controls.Add(Me.gridDepto)
        Me.tabDepto.Location = New System.Drawing.Point(4, 27)
        Me.tabDepto.Name = "tabDepto"
        Me.tabDepto.Padding = New System.Windows.Forms.Padding(6)
        Me.tabDepto.Size = New System.Drawing.Size(1146, 490)
        Me.tabDepto.TabIndex = 2
        Me.tabDepto.Text = "  Contactos por departamento  "
        '
        'gridDepto
        '
        Me.gridDepto.AllowUserToAddRows = False
        Me.gridDepto.AllowUserToDeleteRows = False
        Me.gridDepto.AllowUserToResizeRows = False
        Me.gridDepto.BackgroundColor = System.Drawing.Color.White
        Me.gridDepto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridDepto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colXDepto, Me.colXContactos, Me.colXClientes})
        Me.gridDepto.Dock = System.Windows.Forms.DockStyle.Top
        Me.gridDepto.Location = New System.Drawing.Point(6, 6)
        Me.gridDepto.Name = "gridDepto"
        Me.gridDepto.ReadOnly = True
        Me.gridDepto.RowHeadersVisible = False
        Me.gridDepto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridDepto.Size = New System.Drawing.Size(1134, 230)
        Me.gridDepto.TabIndex = 0
        '
        'colXDepto
        '
        Me.colXDepto.HeaderText = "Departamento"
        Me.colXDepto.Name = "colXDepto"
        Me.colXDepto.ReadOnly = True
        Me.colXDepto.Width = 320
        '
        'colXContactos
        '
        Me.colXContactos.HeaderText = "Contactos con info"
        Me.colXContactos.Name = "colXContactos"
        Me.colXContactos.ReadOnly = True
        Me.colXContactos.Width = 160
        '
        'colXClientes
        '
        Me.colXClientes.HeaderText = "Clientes distintos"
        Me.colXClientes.Name = "colXClientes"
        Me.colXClientes.ReadOnly = True
        Me.colXClientes.Width = 160
        '
        'lblDeptoSel
        '
        Me.lblDeptoSel.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.lblDeptoSel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDeptoSel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblDeptoSel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(115, Byte), Integer))
        Me.lblDeptoSel.Location = New System.Drawing.Point(6, 236)
        Me.lblDeptoSel.Name = "lblDeptoSel"
        Me.lblDeptoSel.Padding = New System.Windows.Forms.Padding(4, 6, 0, 4)
        Me.lblDeptoSel.Size = New System.Drawing.Size(1134, 27)
        Me.lblDeptoSel.TabIndex = 1
        Me.lblDeptoSel.Text = "Doble clic en un departamento para ver de qué clientes y sucursales son sus conta" & _
    "ctos."
        '
        'gridDeptoDet
        '
        Me.gridDeptoDet.AllowUserToAddRows = False
        Me.gridDeptoDet.AllowUserToDeleteRows = False
        Me.gridDeptoDet.AllowUserToResizeRows = False
        Me.gridDeptoDet.BackgroundColor = System.Drawing.Color.White
        Me.gridDeptoDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridDeptoDet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDDSuc, Me.colDDId, Me.colDDCli, Me.colDDContacto, Me.colDDCorreo, Me.colDDTel})
        Me.gridDeptoDet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridDeptoDet.Location = New System.Drawing.Point(6, 263)
        Me.gridDeptoDet.Name = "gridDeptoDet"
        Me.gridDeptoDet.ReadOnly = True
        Me.gridDeptoDet.RowHeadersVisible = False
        Me.gridDeptoDet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridDeptoDet.Size = New System.Drawing.Size(1134, 221)
        Me.gridDeptoDet.TabIndex = 2
        '
        'colDDSuc
        '
        Me.colDDSuc.HeaderText = "Sucursal"
        Me.colDDSuc.Name = "colDDSuc"
        Me.colDDSuc.ReadOnly = True
        Me.colDDSuc.Width = 150
        '
        'colDDId
        '
        Me.colDDId.HeaderText = "Cliente"
        Me.colDDId.Name = "colDDId"
        Me.colDDId.ReadOnly = True
        Me.colDDId.Width = 80
        '
        'colDDCli
        '
        Me.colDDCli.HeaderText = "Nombre del cliente"
        Me.colDDCli.Name = "colDDCli"
        Me.colDDCli.ReadOnly = True
        Me.colDDCli.Width = 320
        '
        'colDDContacto
        '
        Me.colDDContacto.HeaderText = "Nombre del contacto"
        Me.colDDContacto.Name = "colDDContacto"
        Me.colDDContacto.ReadOnly = True
        Me.colDDContacto.Width = 250
        '
        'colDDCorreo
        '
        Me.colDDCorreo.HeaderText = "Correo"
        Me.colDDCorreo.Name = "colDDCorreo"
        Me.colDDCorreo.ReadOnly = True
        Me.colDDCorreo.Width = 220
        '
        'colDDTel
        '
        Me.colDDTel.HeaderText = "Teléfono"
        Me.colDDTel.Name = "colDDTel"
        Me.colDDTel.ReadOnly = True
        Me.colDDTel.Width = 130
        '
        'PanelFooter
        '
        Me.PanelFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.PanelFooter.Controls.Add(Me.lblNota)
        Me.PanelFooter.Controls.Add(Me.btnCerrar)
        Me.PanelFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelFooter.Location = New System.Drawing.Point(0, 651)
        Me.PanelFooter.Name = "PanelFooter"
        Me.PanelFooter.Size = New System.Drawing.Size(1154, 50)
        Me.PanelFooter.TabIndex = 3
        '
        'lblNota
        '
        Me.lblNota.AutoSize = True
        Me.lblNota.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lblNota.ForeColor = System.Drawing.Color.Gray
        Me.lblNota.Location = New System.Drawing.Point(14, 18)
        Me.lblNota.Name = "lblNota"
        Me.lblNota.Size = New System.Drawing.Size(560, 13)
        Me.lblNota.TabIndex = 1
        Me.lblNota.Text = "Solo se cuenta como contacto válido el que tiene correo o teléfono. Los clientes p" & _
    "erdidos se muestran como categoría aparte."
        '
        'btnCerrar
        '
        Me.btnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerrar.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.btnCerrar.FlatAppearance.BorderSize = 0
        Me.btnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCerrar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnCerrar.ForeColor = System.Drawing.Color.White
        Me.btnCerrar.Location = New System.Drawing.Point(1042, 8)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(100, 34)
        Me.btnCerrar.TabIndex = 0
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.UseVisualStyleBackColor = False
        '
        'frmMedicionCobertura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1154, 701)
        Me.Controls.Add(Me.SSTab)
        Me.Controls.Add(Me.PanelFooter)
        Me.Controls.Add(Me.gbOpciones)
        Me.Controls.Add(Me.PanelHeader)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MinimumSize = New System.Drawing.Size(1000, 600)
        Me.Name = "frmMedicionCobertura"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Medición de Cobertura de Contactos"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelHeader.ResumeLayout(False)
        Me.PanelHeader.PerformLayout()
        Me.gbOpciones.ResumeLayout(False)
        Me.gbOpciones.PerformLayout()
        Me.SSTab.ResumeLayout(False)
        Me.tabResumen.ResumeLayout(False)
        CType(Me.gridResumen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelTotales.ResumeLayout(False)
        Me.tabDetalle.ResumeLayout(False)
        CType(Me.gridDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelDetTop.ResumeLayout(False)
        Me.panelDetTop.PerformLayout()
        Me.tabDepto.ResumeLayout(False)
        Me.tabDepto.PerformLayout()
        CType(Me.gridDepto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridDeptoDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelFooter.ResumeLayout(False)
        Me.PanelFooter.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelHeader As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents lblSub As System.Windows.Forms.Label
    Friend WithEvents gbOpciones As System.Windows.Forms.GroupBox
    Friend WithEvents chkSoloVentas As System.Windows.Forms.CheckBox
    Friend WithEvents lblPeriodo As System.Windows.Forms.Label
    Friend WithEvents cboPeriodo As System.Windows.Forms.ComboBox
    Friend WithEvents btnCalcular As System.Windows.Forms.Button
    Friend WithEvents lblGeneral As System.Windows.Forms.Label
    Friend WithEvents lblDiario As System.Windows.Forms.Label
    Friend WithEvents SSTab As System.Windows.Forms.TabControl
    Friend WithEvents tabResumen As System.Windows.Forms.TabPage
    Friend WithEvents gridResumen As System.Windows.Forms.DataGridView
    Friend WithEvents panelTotales As System.Windows.Forms.Panel
    Friend WithEvents lblTotales As System.Windows.Forms.Label
    Friend WithEvents tabDetalle As System.Windows.Forms.TabPage
    Friend WithEvents panelDetTop As System.Windows.Forms.Panel
    Friend WithEvents lblSuc As System.Windows.Forms.Label
    Friend WithEvents cboSucursalDet As System.Windows.Forms.ComboBox
    Friend WithEvents lblFiltro As System.Windows.Forms.Label
    Friend WithEvents cboFiltroContacto As System.Windows.Forms.ComboBox
    Friend WithEvents btnMarcar As System.Windows.Forms.Button
    Friend WithEvents btnQuitar As System.Windows.Forms.Button
    Friend WithEvents lblConteo As System.Windows.Forms.Label
    Friend WithEvents gridDetalle As System.Windows.Forms.DataGridView
    Friend WithEvents tabDepto As System.Windows.Forms.TabPage
    Friend WithEvents gridDepto As System.Windows.Forms.DataGridView
    Friend WithEvents lblDeptoSel As System.Windows.Forms.Label
    Friend WithEvents gridDeptoDet As System.Windows.Forms.DataGridView
    Friend WithEvents colDDSuc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDDId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDDCli As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDDContacto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDDCorreo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDDTel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PanelFooter As System.Windows.Forms.Panel
    Friend WithEvents lblNota As System.Windows.Forms.Label
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents colRSuc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRCon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRPctCon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRSin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRPctSin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRPerd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRPctPerd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRNoap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRPctNoap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRMovHoy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRMovAyer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDSuc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDNom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDCorreo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDTel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDContacto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDUltCompra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDPerdido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDNoAplica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnNoAplica As System.Windows.Forms.Button
    Friend WithEvents colXDepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colXContactos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colXClientes As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
