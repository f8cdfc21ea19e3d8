''' <summary>The reports of the Reportes menu: each one asks the host for its report with the filters
''' typed in and shows the rows and their totals.</summary>
<Collection("Ventanas")>
Public Class ReportesTests
    Implements IDisposable

    ''' <summary>Each test starts and leaves the program as a fresh start finds it.</summary>
    Public Sub New()
        ' Running the teardown first means a main window, pooled connection or host answer left by
        ' an earlier test does not carry into this one. The Ventanas collection also keeps these
        ' tests from running in parallel with each other.
        Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the default MdiPrincipal instance lets the next access through My.Forms create a
        ' new main window, so each Abrir starts with no report children.
        torreVio.My.MyProject.Forms.MdiPrincipal.Close()
        ' Clearing the pools drops the connections this test opened, so the next test opens new
        ' ones to the host.
        SqlClient.SqlConnection.ClearAllPools()
        ' OlvidarRespuestas is called after the window and the pools are cleared, so answers
        ' queued with Responder or ResponderSalida here are dropped together with the program
        ' state.
        Anfitrion.Servidor.OlvidarRespuestas()
    End Sub

    ''' <summary>The rows the reports' combos and lists read on Load: one branch, the peso, one seller.</summary>
    Private Shared Sub Catalogos()
        ' There is one branch, "05". The tests that set SelectedIndex = 1 expect @Sucursal='05',
        ' so the form puts another entry at index 0. FacturasPendientes sets no branch and expects
        ' @Sucursal='0'.
        Anfitrion.Servidor.Responder("Sucursales", Tabla({"Id", "Id_Sucursal"}, {1, "05"}))
        ' The single currency is the one the reports send as @Moneda='MXN' when the test picks
        ' none.
        Anfitrion.Servidor.Responder("c_Moneda", Tabla({"Clave", "Descripcion"}, {"MXN", "MXN - PESO MEXICANO"}))
        ' VentasPorSucursal picks index 1 of the seller combo and expects @Id_Vendedor='V1' from
        ' this row.
        Anfitrion.Servidor.Responder("Vendedores", Tabla({"Id_Vendedor", "Nombre"}, {"V1", "VENDEDOR UNO"}))
        ' This one row answers both the segment and the channel lists of Remisiones. That call
        ' carries @dtSegmentos and @dtCanales as [('01 MAYOREO')], which is Valor and Descripcion
        ' joined by a space.
        Anfitrion.Servidor.Responder("XmlTablas", Tabla({"Valor", "Descripcion"}, {"01", "MAYOREO"}))
        ' Regions, zones and document types only need to load without a message box. No test
        ' asserts their values.
        Anfitrion.Servidor.Responder("Gob_Regiones", Tabla({"Id_Region", "Region"}, {"07", "NORTE"}))
        Anfitrion.Servidor.Responder("Gob_Zonas", Tabla({"Id_Zona", "Zona"}, {"03", "MONTERREY"}))
        Anfitrion.Servidor.Responder("CLI_TipoDoctos", Tabla({"Tipo", "Descripcion"}, {"FACTURA", "FACTURA"}))
    End Sub

    ''' <summary>Opens a report from the Reportes menu and hands it back.</summary>
    Private Shared Function Abrir(Of T As Form)(Texto As String) As T
        ' The catalogues must be queued before the menu click, because the report reads them while
        ' it loads.
        Catalogos()
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        ' The main window has to be shown before its menu item is clicked, so the report opens as
        ' an MDI child of it.
        Principal.Show()
        Using A As New Avisos(DialogResult.OK)
            Opcion(Principal.MnuReportes, Texto).PerformClick()
            ' Opening a report must not show a message box, so a failure while it loads makes the
            ' test fail here.
            Assert.Empty(A.Mensajes)
        End Using
        ' Last takes the most recently opened child of type T, which is the one this click
        ' created.
        Return Principal.MdiChildren.OfType(Of T)().Last()
    End Function

    Private Shared Function Llamada(Procedimiento As String) As String
        ' Assert.Single requires exactly one call to the procedure since the last LimpiarRegistro.
        ' No call or a repeated call fails the test, and the line itself is handed back for
        ' inspection.
        Return Assert.Single(RepartoTests.Llamadas(Procedimiento))
    End Function

    ''' <summary>Pedidos atorados: the checked statuses, days and branch go to the host; rows of 90 days or more are amber, of 180 or more red; with no status nothing is asked.</summary>
    <Fact>
    Public Sub AuditoriaBuscaPedidosAtoradosConSusFiltros()
        Dim F = Abrir(Of torreVio.frmAuditoriaInterCia)("Auditoría / Análisis InterCia")
        Ctl(Of ComboBox)(F, "CboSucursal").SelectedIndex = 1
        Ctl(Of NumericUpDown)(F, "NudDiasP1").Value = 45
        ' Only Captura is set here, yet the call lists COLOCADO,BACKORDER,CAPTURA. So Colocado and
        ' Backorder start checked and En proceso does not.
        Ctl(Of CheckBox)(F, "chkCaptura").Checked = True
        Ctl(Of ComboBox)(F, "CboTipoP1").SelectedItem = "TODOS"
        ' The Dias values test the colour thresholds. 200 is at least 180, so the row is red. 95
        ' is at least 90 but under 180, so it is amber. 50 is under both.
        Anfitrion.Servidor.Responder("CLI_SP_Audit_PedidosAtorados", Tabla({"Sucursal", "Tipo", "Pedido", "Estatus", "Fecha", "Dias", "Cliente", "Total"},
            {"05", "PEDIDO_VTA", "PV-1", "COLOCADO", #1/2/2026#, 200, "CLIENTE UNO", 116D},
            {"05", "REMISION", "RM-2", "CAPTURA", #3/2/2026#, 95, "CLIENTE DOS", 58D},
            {"05", "COTIZACION", "CT-3", "BACKORDER", #5/2/2026#, 50, "CLIENTE TRES", 10D}))
        ' The register is cleared after the answer is queued and before the click. Llamada then
        ' sees only the search, not the catalogue reads done on Load.
        Anfitrion.Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "BtnBuscarP1")
            Assert.Empty(A.Mensajes)
        End Using
        Dim Linea = Llamada("CLI_SP_Audit_PedidosAtorados")
        ' Contains is used so that any other parameters on the line do not matter. @DiasMin goes
        ' unquoted, as a number.
        Assert.Contains("@Sucursal='05', @DiasMin=45, @Estatus='COLOCADO,BACKORDER,CAPTURA', @TiposDocto='PEDIDO_VTA,COTIZACION,PREFACTURA,REMISION'", Linea)
        Dim Grid = Ctl(Of DataGridView)(F, "GridP1")
        ' The label counts the three data rows; this grid has no total row.
        Assert.Equal("3 registro(s)", Ctl(Of Label)(F, "lblTotP1").Text)
        Assert.Equal("PV-1", Grid.Rows(0).Cells("Pedido").Value)
        ' The host's Pedido column keeps its name for cell lookups but is shown under the header
        ' Movimiento.
        Assert.Equal("Movimiento", Grid.Columns("Pedido").HeaderText)
        Assert.Equal(Drawing.Color.FromArgb(250, 222, 222), Grid.Rows(0).DefaultCellStyle.BackColor)
        Assert.Equal(Drawing.Color.FromArgb(255, 244, 214), Grid.Rows(1).DefaultCellStyle.BackColor)
        ' The third row (50 days) is only checked not to be amber; its exact colour is left open.
        Assert.NotEqual(Drawing.Color.FromArgb(255, 244, 214), Grid.Rows(2).DefaultCellStyle.BackColor)

        'With no status checked the host is not asked
        For Each Nombre In {"chkColocado", "chkBackorder", "chkCaptura", "chkEnproceso"}
            ' All four status boxes are cleared, including the ones the form checked by default.
            Ctl(Of CheckBox)(F, Nombre).Checked = False
        Next
        Anfitrion.Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "BtnBuscarP1")
            Assert.Equal({"Selecciona al menos un estatus."}, A.Mensajes)
        End Using
        Assert.Empty(RepartoTests.Llamadas("CLI_SP_Audit_PedidosAtorados"))
        F.Close()
    End Sub

    ''' <summary>Cobranza diaria: the period, branch, customer and status go to the host; the grid shows each document and a yellow total row.</summary>
    <Fact>
    Public Sub CobranzaDiariaListaElPeriodoConSuTotal()
        Dim F = Abrir(Of torreVio.frmFactCobranzaDiaria)("Cobranza Diaria - Facturas Pendientes")
        Ctl(Of DateTimePicker)(F, "DpFechaIni").Value = #1/1/2026#
        Ctl(Of DateTimePicker)(F, "DpFechaFin").Value = #1/31/2026#
        Ctl(Of ComboBox)(F, "CboSucursalConsulta").SelectedIndex = 1
        Ctl(Of ComboBox)(F, "CboEstatus").SelectedItem = "CANCELADO"
        Ctl(Of TextBox)(F, "txtCliente").Text = "000042"
        ' Totals 1000 and 500.5 give the grand total 1500.5 that the extra row shows.
        Anfitrion.Servidor.Responder("RPT_SP_COBRANZADIARIA", Tabla({"fecha", "id_cliente", "Nombre", "tipodoc", "Numero", "Descripcion", "id_sucursal", "concepto", "total", "c_moneda", "sestatus"},
            {#1/5/2026#, "000042", "CLIENTE UNO", "FACTURA", "A123", "EFECTIVO", "05", "VENTA", 1000D, "MXN", "CANCELADO"},
            {#1/6/2026#, "000042", "CLIENTE UNO", "FACTURA", "A124", "EFECTIVO", "05", "VENTA", 500.5D, "MXN", "CANCELADO"}))
        Anfitrion.Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "cmdRefrescar")
            Assert.Empty(A.Mensajes)
        End Using
        ' The dates go as yyyy-MM-dd. @Id_Empresa='1' is not set by the test, so it comes from the
        ' program's own state.
        Assert.Equal("RPC RPT_SP_COBRANZADIARIA @Id_Empresa='1', @FechaIni='2026-01-01', @FechaFin='2026-01-31', @Sucursal='05', @Cliente='000042', @Estatus='CANCELADO'", Llamada("RPT_SP_COBRANZADIARIA"))
        Dim Grid = Ctl(Of DataGridView)(F, "Grid")
        ' Three rows means the two documents plus the appended total row at index 2.
        Assert.Equal(3, Grid.Rows.Count)
        Assert.Equal("A124", Grid.Rows(1).Cells("Col_Movimiento").Value)
        ' The expected text is built with FormatCurrency, so the comparison follows the running
        ' culture's currency format rather than a fixed string.
        Assert.Equal(FormatCurrency(1500.5D, 2), Grid.Rows(2).Cells("Col_Total").Value)
        Assert.Equal(Drawing.Color.Yellow, Grid.Rows(2).DefaultCellStyle.BackColor)
        F.Close()
    End Sub

    ''' <summary>Facturas pendientes: asks for the balances at today with all branches and customers, totals them, and the list goes to Excel with its total row.</summary>
    <Fact>
    Public Sub FacturasPendientesSeTotalizanYSeExportan()
        Dim F = Abrir(Of torreVio.frmFactPendientes)("Facturas Pendientes")
        ' The dates arrive as text. Total 1160+580 = 1740 and saldoafecha 160+580 = 740 are the
        ' sums the total row must show.
        Anfitrion.Servidor.Responder("RPT_SP_FACTURASPEND", Tabla({"id_cliente", "Nombre", "tipodoc", "numero", "fecha", "fechavence", "DV", "Serie", "Poliza", "id_sucursal", "total", "saldoafecha", "c_Moneda", "Movimiento"},
            {"000042", "CLIENTE UNO", "FACTURA", "123", "01/01/2026", "31/01/2026", "15", "A", "P-1", "05", 1160D, 160D, "MXN", "A123"},
            {"000043", "CLIENTE DOS", "FACTURA", "124", "02/01/2026", "01/02/2026", "14", "A", "P-2", "05", 580D, 580D, "MXN", "A124"}))
        Anfitrion.Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "cmdRefrescar")
            Assert.Empty(A.Mensajes)
        End Using
        ' With no filters touched, the end date is today, and branch and customer both go as '0'.
        Assert.Equal("RPC RPT_SP_FACTURASPEND @Id_Empresa='1', @FechaFin='" & Today.ToString("yyyy-MM-dd") & "', @Sucursal='0', @Cliente='0'", Llamada("RPT_SP_FACTURASPEND"))
        Dim Grid = Ctl(Of DataGridView)(F, "Grid")
        Assert.Equal("CLIENTE DOS", Grid.Rows(1).Cells("ColNomCliente").Value)
        ' The sum of total (1160+580) is read from the Col_deSerie cell of the total row at index
        ' 2, formatted with thousands separator and two decimals.
        Assert.Equal("1,740.00", Grid.Rows(2).Cells("Col_deSerie").Value)
        Assert.Equal("740.00", Grid.Rows(2).Cells("Col_desaldoafecha2").Value)

        ' A fresh GUID in the name keeps parallel or repeated runs from reading each other's
        ' workbook.
        Dim Archivo = IO.Path.Combine(IO.Path.GetTempPath(), "pendientes_" & Guid.NewGuid().ToString("N") & ".xlsx")
        ' The confirmation box is answered Yes, and the file dialog is handed to ElegirArchivo,
        ' which types this path and accepts.
        Using A As New Avisos(DialogResult.Yes, Sub(D) ElegirArchivo(D, Archivo))
            Pulsar(F, "BtnExporta_a_Excel")
            Assert.Equal({"Deseas exportar la informacion mostrada en el Grid a Microsoft Excel"}, A.Mensajes)
        End Using
        ' Row 1 of the sheet holds the headers and rows 2–3 the data, so the total row is row 4.
        ' Columns follow the grid's display order, and DisplayIndex + 1 turns it into a 1-based
        ' sheet column.
        Using Libro As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(Archivo))
            Dim Hoja = Libro.Workbook.Worksheets(1)
            Assert.Equal(Grid.Columns("ColNomCliente").HeaderText, Hoja.Cells(1, 2).Text)
            Assert.Equal("CLIENTE UNO", Hoja.Cells(2, 2).Text)
            Assert.Equal("1,740.00", Hoja.Cells(4, Grid.Columns("Col_deSerie").DisplayIndex + 1).Text)
        End Using
        ' The workbook is deleted only after the package is disposed, and is left behind if an
        ' assertion above fails.
        IO.File.Delete(Archivo)
        F.Close()
    End Sub

    ''' <summary>Facturación diaria RENNOVIA: branch, customer, currency and dates go to the host; the grid totals quantity and litres and the caption counts the rows.</summary>
    <Fact>
    Public Sub FacturacionRennoviaTotalizaCantidadYLitros()
        Dim F = Abrir(Of torreVio.frmFactDiariaDetRENNOVIA)("Facturacion Diaria Detalle RENNOVIA")
        Ctl(Of DateTimePicker)(F, "DpFechaIni").Value = #1/1/2026#
        Ctl(Of DateTimePicker)(F, "DpFechaFin").Value = #1/31/2026#
        Ctl(Of ComboBox)(F, "CboSucursalConsulta").SelectedIndex = 1
        Dim Fila = Function(Mov As String, Cantidad As Decimal, Litros As Decimal) New Object() {Mov, "", "05", #1/2/2026#, #1/2/2026#, 2026, 1, 2, "202601", "V1", "VENDEDOR UNO", "C1", "CLIENTE UNO", "LUB", "ACE", "MOTOR", "ACE-1", "ACEITE", "LT", "FACTURA", 123, Cantidad, 1D, Litros, 25D, 0.16D, 116D, 100D, 60D, "ACTIVA", #1/2/2026#, "P-1", "4100", 100D, 0D}
        ' Quantities 4+2 = 6 and litres 4+38 = 42 are the totals expected in row 2.
        Anfitrion.Servidor.Responder("RPT_SP_VENTAS_INDIRECTAS_DIARIAS_DET", Tabla(
            {"Movimiento_Fact", "Movimiento_ReFact", "Sucursal", "Fecha_Fact", "Fecha_ReFact", "año", "mes", "dia", "año_mes", "Id_Vendedor", "Vendedor", "Id_Cliente", "Cliente", "Division", "Depto", "Familia", "Articulo", "Descripcion", "Unidad_Vta", "TipoDocto", "Folio", "Cantidad", "Capo", "Litros", "Precio", "iva", "Importe_Con_Iva", "Importe_Sin_Iva", "Importe_Costo", "Estatus", "Cancelacion_Factura", "Poliza", "Id_CuentaCtb", "DebePoliza", "HaberPoliza"},
            Fila("A123", 4D, 4D), Fila("A124", 2D, 38D)))
        Anfitrion.Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "cmdRefrescar")
            Assert.Empty(A.Mensajes)
        End Using
        Dim Linea = Llamada("RPT_SP_VENTAS_INDIRECTAS_DIARIAS_DET")
        ' No customer goes as an empty string here, unlike the '0' of the other reports. The dates
        ' are checked only with Contains, so any time part or format around them passes.
        Assert.StartsWith("RPC RPT_SP_VENTAS_INDIRECTAS_DIARIAS_DET @Id_Empresa='1', @Sucursal='05', @Cliente='', @Moneda='MXN', @FechaIni=", Linea)
        Assert.Contains("2026-01-01", Linea)
        Assert.Contains("2026-01-31", Linea)
        Dim Grid = Ctl(Of DataGridView)(F, "Grid")
        Assert.Equal("A124", Grid.Rows(1).Cells("ColMovimiento").Value)
        Assert.Equal("6.00", Grid.Rows(2).Cells("ColCantidad").Value)
        Assert.Equal("42.00", Grid.Rows(2).Cells("collitros").Value)
        ' The caption counts the two data rows, not the total row.
        Assert.EndsWith(" (2) Registros Encontrados ", F.Text)
        F.Close()
    End Sub

    ''' <summary>Facturación por sucursales: a coordinator's report goes out with his seller key and type (from EsCoordinador), with the period and branch; the grid totals its amounts.</summary>
    <Fact>
    Public Sub FacturacionPorSucursalLlevaElVendedorDelCoordinador()
        ' The coordinator answer changes these globals, so they are saved here and put back in
        ' Finally even when an assertion fails, keeping later tests off seller V7.
        Dim Vendedor = torreVio.NetVariables.Glb_Id_Vendedor
        Dim Tipo = torreVio.NetVariables.Glb_Id_Tipo
        Try
            Anfitrion.Servidor.ResponderSalida("EsCoordinador", "@iTipo", 2)
            Anfitrion.Servidor.ResponderSalida("EsCoordinador", "@Id_Vendedor", "V7")
            Dim F = Abrir(Of torreVio.frmFactPorSucursal)("Facturacion por Sucursales")
            Ctl(Of DateTimePicker)(F, "DpFechaIni").Value = #1/1/2026#
            Ctl(Of DateTimePicker)(F, "DpFechaFin").Value = #1/31/2026#
            Ctl(Of ComboBox)(F, "CboSucursalConsulta").SelectedIndex = 1
            ' Importe_Con_Iva is SinIva × 1.16. The rows (4, 100) and (1, 25) give 116 and 29, so
            ' the total row shows 5, 125 and 145.
            Dim Fila = Function(Cantidad As Decimal, SinIva As Decimal) New Object() {"05", #1/2/2026#, 2026, 1, 2, "202601", "V7", "VENDEDOR SIETE", "C1", "CLIENTE UNO", "LUB", "ACE", "MOTOR", "ACE-1", "ACEITE", "LT", "FACTURA", "CREDITO", 123, Cantidad, 1D, Cantidad, 25D, 0.16D, SinIva * 1.16D, SinIva, "ACTIVA", #1/2/2026#}
            Anfitrion.Servidor.Responder("RPT_SP_FACTURAS_SUCURSAL", Tabla(
                {"Sucursal", "Fecha", "año", "mes", "dia", "año_mes", "Id_Vendedor", "Vendedor", "Id_Cliente", "Cliente", "Division", "Depto", "Familia", "Articulo", "Descripcion", "Unidad_Vta", "TipoDocto", "TipoCredito", "Folio", "Cantidad", "Factor", "Litros", "Precio", "iva", "Importe_Con_Iva", "Importe_Sin_Iva", "Estatus", "Cancelacion_Factura"},
                Fila(4D, 100D), Fila(1D, 25D)))
            Anfitrion.Servidor.LimpiarRegistro()
            Using A As New Avisos(DialogResult.OK)
                Pulsar(F, "cmdRefrescar")
                Assert.Empty(A.Mensajes)
            End Using
            ' This report sends its dates with a 00:00:00 time part. No customer goes as '0'.
            Assert.Equal("RPC RPT_SP_FACTURAS_SUCURSAL @Id_Empresa='1', @FechaIni='2026-01-01 00:00:00', @FechaFin='2026-01-31 00:00:00', @Sucursal='05', @Id_Vendedor='V7', @Id_Tipo=2, @Cliente='0'", Llamada("RPT_SP_FACTURAS_SUCURSAL"))
            Dim Grid = Ctl(Of DataGridView)(F, "Grid")
            Assert.Equal("VENDEDOR SIETE", Grid.Rows(0).Cells("ColNomVendedor").Value)
            Assert.Equal("5.00", Grid.Rows(2).Cells("ColCantidad").Value)
            Assert.Equal("125.00", Grid.Rows(2).Cells("ColImp_Sin_Iva").Value)
            Assert.Equal("145.00", Grid.Rows(2).Cells("ColImpconIva").Value)
            F.Close()
        Finally
            torreVio.NetVariables.Glb_Id_Vendedor = Vendedor
            torreVio.NetVariables.Glb_Id_Tipo = Tipo
        End Try
    End Sub

    ''' <summary>Ventas por sucursal: the branches' sales come with their litres total; a click on a branch asks for its sellers with the same filters.</summary>
    <Fact>
    Public Sub VentasPorSucursalBajaDeLaSucursalASusVendedores()
        Dim F = Abrir(Of torreVio.frmVentasxSucursal_1)("Ventas por Sucursal")
        Ctl(Of DateTimePicker)(F, "DpFechaini").Value = #1/1/2026#
        Ctl(Of DateTimePicker)(F, "DpFechaFin").Value = #1/31/2026#
        Ctl(Of ComboBox)(F, "CboVendedorConsulta").SelectedIndex = 1
        ' Litres 10.5 + 4 = 14.5, which the total box shows as 14.50.
        Anfitrion.Servidor.Responder("RPT_SP_VENTAS_X_SUCURSAL_1", Tabla({"Sucursal", "Lts", "Pzas", "Importe"}, {"05", 10.5D, 3D, 300D}, {"06", 4D, 1D, 90D}))
        Anfitrion.Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "cmdRefrescar")
            Assert.Empty(A.Mensajes)
        End Using
        Dim Linea = Llamada("RPT_SP_VENTAS_X_SUCURSAL_1")
        ' Seller index 1 gives 'V1'. Customer and department go as '0' because they were left
        ' untouched.
        Assert.StartsWith("RPC RPT_SP_VENTAS_X_SUCURSAL_1 @Id_Empresa='1', @Cliente='0', @Id_Vendedor='V1', @Depto='0', @FechaIni=", Linea)
        Assert.EndsWith("@Moneda='MXN'", Linea)
        Dim Grid = Ctl(Of DataGridView)(F, "Grid")
        Assert.Equal("06", Grid.Rows(1).Cells("ColSucursal").Value)
        Assert.Equal("14.50", Ctl(Of TextBox)(F, "txtLitrosTotales").Text)
        ' txtReg counts the two branch rows.
        Assert.Equal("2", Ctl(Of TextBox)(F, "txtReg").Text)

        Anfitrion.Servidor.Responder("RPT_SP_VENTAS_X_VENDEDOR_1", Tabla({"id_vendedor", "Vendedor", "Lts", "Pzas", "Importe"}, {"V1", "VENDEDOR UNO", 4D, 1D, 90D}))
        ' Clearing the register again lets Llamada find only the sellers' query the cell click
        ' makes.
        Anfitrion.Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            ' Clicking the content of row 1 sends its branch, '06', together with the same
            ' customer, seller and department filters as the first query.
            ClicContenido(Grid, "ColSucursal", 1)
            Assert.Empty(A.Mensajes)
        End Using
        Assert.StartsWith("RPC RPT_SP_VENTAS_X_VENDEDOR_1 @Id_Empresa='1', @Sucursal='06', @Cliente='0', @Id_Vendedor='V1', @Depto='0'", Llamada("RPT_SP_VENTAS_X_VENDEDOR_1"))
        Assert.Equal("V1", Ctl(Of DataGridView)(F, "Grid2").Rows(0).Cells("Col_Id_Vendedor").Value)
        ' After the drill-down the form moves to the sellers' tab.
        Assert.Equal("TabG2", Ctl(Of TabControl)(F, "SSTab").SelectedTab.Name)
        F.Close()
    End Sub

    ''' <summary>Ventas por sucursal (litros): the branches' litres come as the host's table with the period as text; the total box sums them.</summary>
    <Fact>
    Public Sub VentasPorSucursalEnLitrosSumaElTotal()
        Dim F = Abrir(Of torreVio.frmVentasxSucursalLts)("Ventas por Sucursal (Litros)")
        Ctl(Of DateTimePicker)(F, "DpFechaini").Value = #1/1/2026#
        Ctl(Of DateTimePicker)(F, "DpFechaFin").Value = #1/31/2026#
        ' 120.25 + 79.75 = 200, which this form shows with four decimals as 200.0000.
        Anfitrion.Servidor.Responder("RPT_SP_VENTAS_X_SUCURSAL_LTS", Tabla({"Sucursal", "Total"}, {"05", 120.25D}, {"06", 79.75D}))
        Anfitrion.Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "cmdRefrescar")
            Assert.Empty(A.Mensajes)
        End Using
        ' This report sends its dates as yyyy/MM/dd, and no seller goes as '0'.
        Assert.Equal("RPC RPT_SP_VENTAS_X_SUCURSAL_LTS @Id_Empresa='1', @Cliente='0', @Id_Vendedor='0', @FechaIni='2026/01/01', @FechaFin='2026/01/31', @Moneda='MXN'", Llamada("RPT_SP_VENTAS_X_SUCURSAL_LTS"))
        Dim Grid = Ctl(Of DataGridView)(F, "Grid")
        Assert.Equal("06", Grid.Rows(1).Cells("ColSucursal").Value)
        Assert.Equal("200.0000", Ctl(Of TextBox)(F, "txtLitrosTotales").Text)
        Assert.Equal("2", Ctl(Of TextBox)(F, "txtReg").Text)
        F.Close()
    End Sub

    ''' <summary>Remisiones diaria: the chosen branches, segments and channels go as tables with the day range and status, under the wait dialog; with no branch chosen nothing is asked.</summary>
    <Fact>
    Public Sub RemisionesDiariasPorSucursalesYEstatus()
        Dim F = Abrir(Of torreVio.FrmRemisionesDiariaDet)("Remisiones Diaria Detalle")
        Ctl(Of DateTimePicker)(F, "DpFechaIni").Value = #1/1/2026#
        Ctl(Of DateTimePicker)(F, "DpFechaFin").Value = #1/31/2026#
        Ctl(Of ComboBox)(F, "CboEstatus").SelectedItem = "FACTURADO"
        Anfitrion.Servidor.Responder("CLI_SP_RPT_VENTAS_DIARIAS_DET_REMISIONES", Tabla(
            {"Movimiento", "Movimiento_ReFact", "OC", "Sucursal", "Fecha_Fact", "Fecha_ReFact", "año", "mes", "dia", "año_mes", "Id_Vendedor", "Vendedor", "Id_Cliente", "Cliente", "Division", "Depto", "Familia", "Articulo", "Descripcion", "Unidad_Vta", "TipoDocto", "Folio", "Cantidad", "Capacidad_Op", "Litros", "Precio", "iva", "Importe_Con_Iva", "Importe_Sin_Iva", "Importe_Costo", "Importe_Costo_Canc", "Estatus", "Fecha_Cancelacion", "Observaciones"},
            {"R-77", "A123", "OC-1", "05", #1/2/2026#, #1/3/2026#, 2026, 1, 2, "202601", "V1", "VENDEDOR UNO", "C1", "CLIENTE UNO", "LUB", "ACE", "MOTOR", "ACE-1", "ACEITE", "LT", "REMISION", 77, 6D, 1D, 6D, 25D, 0.16D, 174D, 150D, 90D, 0D, "FACTURADO", #1/2/2026#, ""}))
        Anfitrion.Servidor.LimpiarRegistro()
        ' The dialog handler does nothing, so the loading window is left to close by itself
        ' instead of being answered.
        Using A As New Avisos(DialogResult.OK, Sub(D) Return)
            Pulsar(F, "cmdRefrescar")
            Assert.Empty(A.Mensajes)
        End Using
        ' The search finishes in the background, so the call and the grid are read only once the
        ' button is enabled again and no loading window is visible. The wait gives up after 30
        ' seconds.
        Esperar(Function() Ctl(Of Button)(F, "cmdRefrescar").Enabled AndAlso Not Application.OpenForms.OfType(Of torreVio.frm_modalCargando)().Any(Function(E) E.Visible))
        ' The branch, segment and channel choices go as table parameters. The end date carries
        ' 23:59:59, so the whole last day is included. The '05' row shows that the only branch
        ' starts selected.
        Assert.Equal("RPC CLI_SP_RPT_VENTAS_DIARIAS_DET_REMISIONES @Id_Empresa='1', @dtSegmentos=[('01 MAYOREO')], @dtCanales=[('01 MAYOREO')], @dtSucursales=[('05')], @Cliente='', @Moneda='MXN', @FechaIni='20260101 00:00:00', @FechaFin='20260131 23:59:59', @Estatus='FACTURADO'", Llamada("CLI_SP_RPT_VENTAS_DIARIAS_DET_REMISIONES"))
        Dim Grid = Ctl(Of DataGridView)(F, "Grid")
        Assert.Equal("R-77", Grid.Rows(0).Cells("ColMovimiento").Value)
        ' The single remisión is followed by the total row at index 1, holding its quantity and
        ' litres of 6.
        Assert.Equal("6.00", Grid.Rows(1).Cells("Col_deCantidad").Value)
        Assert.Equal("6.00", Grid.Rows(1).Cells("Col_delitros").Value)

        'No branch chosen: the report is not asked for
        Ctl(Of ListBox)(F, "lbSucursales").SetSelected(0, False)
        ' Deselecting index 0, the only branch, leaves the list with no selection.
        Anfitrion.Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "cmdRefrescar")
            Assert.Equal({"Debes especificar al menos una Sucursal"}, A.Mensajes)
        End Using
        ' The warning stops the report before the host is called, so the register has no line for
        ' the procedure.
        Assert.Empty(RepartoTests.Llamadas("CLI_SP_RPT_VENTAS_DIARIAS_DET_REMISIONES"))
        F.Close()
    End Sub
End Class
