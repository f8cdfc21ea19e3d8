Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting

Public Class frmAnalisisCobranza

    ''' <summary>
    ''' Maps a payment-form code to its readable name, filled by CargarCatalogoSat and read only
    ''' through NombreForma.
    ''' </summary>
    Private FormaPagoSat As New Dictionary(Of String, String)()
    ''' <summary>
    ''' Holds the six big value labels of the KPI cards, indexed 0 to 5 in the order of the titles
    ''' in CrearTarjetasKpi; CargarDatos writes to them by index, so CrearTarjetasKpi must run
    ''' first.
    ''' </summary>
    Private kpiValor(5) As Label
    ''' <summary>
    ''' Holds the small caption label under each KPI value, with the same indexes as kpiValor.
    ''' </summary>
    Private kpiSub(5) As Label

    ''' <summary>
    ''' Filter values from the last CargarDatos run; the drill-down dialogs use these rather than
    ''' the current combo and date values, so a detail view matches the figures on screen even after
    ''' the user edits the filters without pressing Filtrar.
    ''' </summary>
    Private sEmpresaAct As String = "0"
    Private sFiniAct As String = ""
    Private sFfinAct As String = ""
    Private sSucAct As String = "0"
    Private sIntercAct As String = "excluir"

    ''' <summary>
    ''' Builds the catalog and KPI cards before anything reads them, fills the filters, hooks the
    ''' drill-down handlers and styles the controls, then loads data once with the default filters.
    ''' </summary>
    Private Sub frmAnalisisCobranza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargarCatalogoSat()
        CrearTarjetasKpi()

        pubRellenarCboSucursales(CboSucursal, True, Glb_TipoSucursales_Clientes)
        pubRellenarCboEmpresas(CboEmpresa, True)
        CboEmpresa.Text = "TODOS"

        CboIntercompania.Items.Clear()
        CboIntercompania.Items.Add("Excluir")
        CboIntercompania.Items.Add("Incluir")
        CboIntercompania.Items.Add("Solo")
        ' Index 0 ("Excluir") agrees with the field default "excluir" and with the fallback in
        ' IntercompaniaParam.
        CboIntercompania.SelectedIndex = 0

        ' The default range runs from January 1 of the current year through today.
        DpFechaIni.Value = New Date(Now.Year, 1, 1)
        DpFechaFin.Value = Now.Date

        ' Doble clic en las tablas del Corte Diario para ver el detalle de cada cifra
        AddHandler gridPue.CellDoubleClick, Sub(s As Object, ev As DataGridViewCellEventArgs) AbrirCorteDia("contado_pendiente", gridPue, ev)
        ' Each Corte Diario grid passes its own query kind, so the same handler opens a different
        ' detail for each table.
        AddHandler gridConc.CellDoubleClick, Sub(s As Object, ev As DataGridViewCellEventArgs) AbrirCorteDia("pagos_sin_conciliar", gridConc, ev)
        AddHandler gridTimb.CellDoubleClick, Sub(s As Object, ev As DataGridViewCellEventArgs) AbrirCorteDia("pagos_sin_timbrar", gridTimb, ev)

        ' Doble clic en Crédito/Contado y Formas de Pago para ver los comprobantes
        AddHandler GridCC.CellDoubleClick, AddressOf GridCC_DobleClick
        AddHandler GridFormas.CellDoubleClick, AddressOf GridFormas_DobleClick

        ' === Estilo limpio tipo tablero ===
        Me.BackColor = Color.White
        ' Makes the panels match the white background of the form.
        For Each c As Control In New Control() {pnlContent, pnlCorte, pnlCC, pnlFormas, pnlTend, pnlKpis}
            c.BackColor = Color.White
        Next
        For Each g As DataGridView In New DataGridView() {GridCC, GridFormas, gridPue, gridConc, gridTimb}
            EstiloGrid(g)
        Next
        If ChartFormas.Legends IsNot Nothing Then ChartFormas.Legends(0).Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom ' Mono's Chart has no Legends
        If ChartFormas.Legends IsNot Nothing Then ChartFormas.Legends(0).Alignment = StringAlignment.Center ' Mono's Chart has no Legends

        CargarDatos()
    End Sub

    ''' <summary>
    ''' Shared, so it needs no form instance and takes any grid; it only sets appearance and does
    ''' not touch data or columns.
    ''' </summary>
    Public Shared Sub EstiloGrid(ByVal g As DataGridView)
        g.BackgroundColor = Color.White
        g.BorderStyle = BorderStyle.None
        g.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
        g.GridColor = Color.FromArgb(232, 232, 232)
        g.EnableHeadersVisualStyles = False
        g.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        g.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(244, 246, 249)
        g.ColumnHeadersDefaultCellStyle.ForeColor = Color.FromArgb(60, 60, 60)
        g.ColumnHeadersDefaultCellStyle.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold)
        g.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        g.ColumnHeadersHeight = 30
        g.RowTemplate.Height = 26
        g.RowHeadersVisible = False
        g.AllowUserToResizeRows = False
        g.DefaultCellStyle.SelectionBackColor = Color.FromArgb(213, 228, 255)
        g.DefaultCellStyle.SelectionForeColor = Color.Black
        g.DefaultCellStyle.Padding = New Padding(4, 0, 4, 0)
        g.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(249, 250, 252)
    End Sub

    ' Vacía una tabla del Corte Diario y le pone encabezados en español
    Private Sub BindCorte(ByVal grid As DataGridView, ByVal dt As DataTable, ByVal h0 As String, ByVal h1 As String, ByVal h2 As String, ByVal h3 As String)
        ' Columns come from the DataTable, so the headers are renamed after binding, and only
        ' where the result set has a column with that name.
        grid.DataSource = dt
        If grid.Columns.Contains("dia") Then grid.Columns("dia").HeaderText = h0
        If grid.Columns.Contains("n") Then grid.Columns("n").HeaderText = h1
        If grid.Columns.Contains("monto") Then
            grid.Columns("monto").HeaderText = h2
            grid.Columns("monto").DefaultCellStyle.Format = "C0"
            grid.Columns("monto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
        If grid.Columns.Contains("saldo") Then
            ' An empty h3 keeps the saldo column's own name, as the conciliation and timbrado
            ' grids do, but the currency format is still applied.
            If h3 <> "" Then grid.Columns("saldo").HeaderText = h3
            grid.Columns("saldo").DefaultCellStyle.Format = "C0"
            grid.Columns("saldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
    End Sub

    ' Doble clic en el Corte Diario → detalle del día
    Private Sub AbrirCorteDia(ByVal q As String, ByVal grid As DataGridView, ByVal e As DataGridViewCellEventArgs)
        ' RowIndex is -1 for a header double-click; a grid bound without a "dia" column has no day
        ' to open.
        If e.RowIndex < 0 OrElse Not grid.Columns.Contains("dia") Then Exit Sub
        Dim dia As String = Convert.ToString(grid.Rows(e.RowIndex).Cells("dia").Value)
        If dia = "" Then Exit Sub
        ' Any query kind other than the first two gets the "sin timbrar" title.
        Dim titulo As String = If(q = "contado_pendiente", "Contado (PUE) pendiente", If(q = "pagos_sin_conciliar", "Pagos aplicados sin conciliar", "Pagos PPD sin timbrar"))
        ' Passes the query kind, an empty filter value and the clicked day, plus the filter
        ' snapshot from the last load.
        Dim dlg As New frmAnalisisCobranzaDetalle(titulo & " — " & dia, q, "", dia, sEmpresaAct, sFiniAct, sFfinAct, sSucAct, sIntercAct)
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub

    ' Doble clic en Crédito vs Contado → facturas del periodo de ese método
    Private Sub GridCC_DobleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        ' The method is read from the row's first cell text; UCase also turns "é" into "É", so
        ' "Crédito (PPD)" becomes "CRÉDITO (PPD)" and maps to PPD, and any other text maps to PUE.
        Dim t As String = UCase(Convert.ToString(GridCC.Rows(e.RowIndex).Cells(0).Value))
        Dim met As String = If(t.Contains("PPD") OrElse t.Contains("CRÉDITO") OrElse t.Contains("CREDITO"), "PPD", "PUE")
        Dim dlg As New frmAnalisisCobranzaDetalle("Facturas " & met, "metodo", met, "", sEmpresaAct, sFiniAct, sFfinAct, sSucAct, sIntercAct)
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub

    ' Doble clic en Formas de Pago → pagos (de la cobranza real) de esa forma
    Private Sub GridFormas_DobleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        ' The Tag holds the bare code saved during loading, because the visible cell reads like
        ' "Transferencia  (03)".
        Dim f As String = Convert.ToString(GridFormas.Rows(e.RowIndex).Tag)
        ' Code "99" opens a separate query kind, "forma99"; every other code uses "forma" with the
        ' code as the filter.
        Dim comp As String = If(f = "99", "forma99", "forma")
        Dim dlg As New frmAnalisisCobranzaDetalle("Pagos forma " & f, comp, f, "", sEmpresaAct, sFiniAct, sFfinAct, sSucAct, sIntercAct)
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub

    ' Convierte una tabla de salida del SP en DataTable
    Private Function ReaderToTable(ByVal rs As SqlDataReader) As DataTable
        ' Column names and types come from the reader's current result set, and rows are read
        ' until Read returns False, which leaves the reader at the end of that set so NextResult
        ' can move on.
        Dim dt As New DataTable()
        For i As Integer = 0 To rs.FieldCount - 1
            dt.Columns.Add(rs.GetName(i), rs.GetFieldType(i))
        Next
        Do While rs.Read()
            ' Sized to FieldCount, so GetValues fills one slot per column, in the same order as
            ' the columns added above.
            Dim valores(rs.FieldCount - 1) As Object
            rs.GetValues(valores)
            dt.Rows.Add(valores)
        Loop
        Return dt
    End Function

    ' Código SAT -> descripción legible (la BD guarda sólo el código).
    Private Sub CargarCatalogoSat()
        ' Dictionary.Add throws on a duplicate key, so clearing first lets this run again without
        ' failing.
        FormaPagoSat.Clear()
        FormaPagoSat.Add("01", "Efectivo") : FormaPagoSat.Add("02", "Cheque nominativo")
        FormaPagoSat.Add("03", "Transferencia") : FormaPagoSat.Add("04", "Tarjeta de crédito")
        FormaPagoSat.Add("05", "Monedero electrónico") : FormaPagoSat.Add("06", "Dinero electrónico")
        FormaPagoSat.Add("08", "Vales de despensa") : FormaPagoSat.Add("12", "Dación en pago")
        FormaPagoSat.Add("15", "Condonación") : FormaPagoSat.Add("17", "Compensación")
        FormaPagoSat.Add("23", "Novación") : FormaPagoSat.Add("28", "Tarjeta de débito")
        FormaPagoSat.Add("29", "Tarjeta de servicios") : FormaPagoSat.Add("30", "Aplicación de anticipos")
        FormaPagoSat.Add("31", "Intermediario pagos") : FormaPagoSat.Add("99", "Por definir")
    End Sub

    ' Crea dinámicamente las 6 tarjetas KPI (valor grande + etiqueta + barrita de color arriba).
    Private Sub CrearTarjetasKpi()
        Dim titulos() As String = {"MIX CRÉDITO / CONTADO", "DSO CRÉDITO", "DÍAS COBRO CONTADO", "PAGO EN 1 EXHIBICIÓN", "% COBRADO A TIEMPO", "CONTADO PENDIENTE"}
        Dim colores() As Color = {Color.SteelBlue, Color.MediumSeaGreen, Color.Goldenrod, Color.MediumPurple, Color.DarkOrange, Color.Firebrick}
        pnlKpis.Controls.Clear()
        ' Each card stacks a colored bar on top, a gray title at y=10, the value at y=28 and the
        ' caption at y=62; the labels are kept in kpiValor and kpiSub under the same index as
        ' their title.
        For i As Integer = 0 To 5
            Dim card As New Panel()
            card.Size = New Size(184, 86)
            card.Margin = New Padding(3)
            card.BorderStyle = BorderStyle.FixedSingle
            card.BackColor = Color.White

            Dim barra As New Panel()
            barra.Dock = DockStyle.Top
            barra.Height = 4
            barra.BackColor = colores(i)
            card.Controls.Add(barra)

            Dim lblT As New Label()
            lblT.Text = titulos(i)
            lblT.Font = New Font("Segoe UI", 7.5!, FontStyle.Bold)
            lblT.ForeColor = Color.Gray
            lblT.Location = New Point(8, 10)
            lblT.AutoSize = True
            card.Controls.Add(lblT)

            Dim lblV As New Label()
            lblV.Text = "—"
            lblV.Font = New Font("Segoe UI", 16.0!, FontStyle.Bold)
            lblV.ForeColor = colores(i)
            lblV.Location = New Point(6, 28)
            lblV.AutoSize = True
            card.Controls.Add(lblV)
            kpiValor(i) = lblV

            Dim lblS As New Label()
            lblS.Text = ""
            lblS.Font = New Font("Segoe UI", 7.5!)
            lblS.ForeColor = Color.DimGray
            lblS.Location = New Point(8, 62)
            lblS.Size = New Size(172, 20)
            card.Controls.Add(lblS)
            kpiSub(i) = lblS

            pnlKpis.Controls.Add(card)
        Next
    End Sub

    Private Sub cmdFiltrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFiltrar.Click
        CargarDatos()
    End Sub

    Private Function EmpresaParam() As String
        Dim s As String = Trim(UCase(CboEmpresa.Text))
        If s = "TODOS" Or s = "TODAS" Or s = "" Or s = "0" Then Return "0"
        Return Trim(CboEmpresa.Text)
    End Function

    Private Function SucursalParam() As String
        Dim s As String = Trim(UCase(CboSucursal.Text))
        If s = "TODAS" Or s = "TODOS" Or s = "" Or s = "0" Then Return "0"
        Return Trim(CboSucursal.Text)
    End Function

    ''' <summary>
    ''' Any text other than Incluir or Solo, blank included, falls back to "excluir".
    ''' </summary>
    Private Function IntercompaniaParam() As String
        Dim s As String = Trim(UCase(CboIntercompania.Text))
        If s = "INCLUIR" Then Return "incluir"
        If s = "SOLO" Then Return "solo"
        Return "excluir"
    End Function

    Private Sub CargarDatos()
        Dim FIni As String, FFin As String
        Dim rs As SqlDataReader = Nothing
        ' Any runtime error from here on jumps to Error_consulta, which closes the reader and
        ' restores the cursor and progress bar; grids filled before the error keep their partial
        ' content.
        On Error GoTo Error_consulta

        Me.Cursor = Cursors.WaitCursor
        Barra.Style = ProgressBarStyle.Marquee

        ' Dates go to the procedure as year-month-day strings.
        FIni = DpFechaIni.Value.ToString("yyyy-MM-dd")
        FFin = DpFechaFin.Value.ToString("yyyy-MM-dd")
        ' The snapshot fields are set before the query runs, so they hold the new filters even
        ' when the query fails.
        sEmpresaAct = EmpresaParam()
        sFiniAct = FIni : sFfinAct = FFin
        sSucAct = SucursalParam()
        sIntercAct = IntercompaniaParam()

        ' The result sets are read strictly in order: methods, payment forms, monthly trend,
        ' totals, then the Corte Diario tables.
        rs = RPT_SP_ANALISIS_COBRANZA(sEmpresaAct, FIni, FFin, sSucAct, sIntercAct)

        ' --- Tarjeta "Tipo de venta": Crédito y Contado (una fila por método) + KPIs ---
        GridCC.Rows.Clear()
        Dim dsoTxt As String = "—"
        Dim pue1Txt As String = "—"
        Dim pctCredito As Integer = 0
        Dim pctContado As Integer = 0
        Dim nATiempo As Integer = 0
        Dim nPagadas As Integer = 0
        ' Expects one row per payment method. Every row goes into the grid and adds to the on-time
        ' counters, but only rows with metodo "PPD" or "PUE" feed the mix and days KPIs; if
        ' neither appears, the mix shows "0% / 0%" and the days show "—".
        While rs.Read()
            Dim etiqueta As String = SafeStr(rs("etiqueta"))
            Dim metodo As String = SafeStr(rs("metodo"))
            Dim n As Integer = SafeInt(rs("n"))
            Dim monto As Decimal = SafeDec(rs("monto"))
            Dim pctM As Integer = SafeInt(rs("pct_monto"))
            Dim ticket As Decimal = SafeDec(rs("ticket"))
            ' These columns stay as Object so a DBNull can be shown as "—" by the IIf helpers
            ' instead of turning into 0.
            Dim promPag As Object = rs("prom_pagos")
            Dim pct1 As Object = rs("pct_un_pago")
            Dim dias As Object = rs("dias_prom_cobro")
            Dim pctT As Object = rs("pct_a_tiempo")
            nATiempo += SafeInt(rs("n_a_tiempo")) : nPagadas += SafeInt(rs("n_pagadas"))

            GridCC.Rows.Add(etiqueta, Format(n, "#,##0"), FormatCurrency(monto, 0),
                            pctM & "%", FormatCurrency(ticket, 0), IIfNum(promPag, "0.00"),
                            IIfPct(pct1), IIfDias(dias), IIfPct(pctT))
            If metodo = "PPD" Then
                pctCredito = pctM : dsoTxt = IIfDias(dias)
            ElseIf metodo = "PUE" Then
                pctContado = pctM : pue1Txt = IIfDias(dias)
            End If
        End While

        ' --- Tarjeta "Formas de pago": Crédito + Contado por cada forma SAT ---
        rs.NextResult()
        GridFormas.Rows.Clear()
        Dim fNombres As New List(Of String)()
        Dim fMontos As New List(Of Double)()
        While rs.Read()
            Dim cod As String = SafeStr(rs("codigo"))
            Dim lbl As String = NombreForma(cod)
            Dim n As Integer = SafeInt(rs("n"))
            Dim monto As Decimal = SafeDec(rs("monto"))
            Dim pct As Decimal = SafeDec(rs("pct"))
            Dim dias As Object = rs("dias_prom")
            Dim nConc As Integer = SafeInt(rs("n_conc"))
            Dim pctConc As Decimal = SafeDec(rs("pct_conc"))
            ' Rows.Add returns the new row's index, which is used to attach the raw code as the
            ' Tag; the last cell reads like "80.0%  (8/10)" for 8 conciliated out of 10.
            Dim idxG As Integer = GridFormas.Rows.Add(lbl & "  (" & cod & ")", Format(n, "#,##0"), FormatCurrency(monto, 0),
                            Format(pct, "0.0") & "%", IIfDias(dias), Format(pctConc, "0.0") & "%  (" & nConc & "/" & n & ")")
            GridFormas.Rows(idxG).Tag = cod
            ' The two lists are parallel, so index i in each describes the same payment form for
            ' the pie points.
            fNombres.Add(lbl) : fMontos.Add(CDbl(monto))
        End While
        If ChartFormas.Series.Count > 0 Then ' Mono's Chart takes no Series
        ChartFormas.Series(0).Points.Clear()
        For i As Integer = 0 To fNombres.Count - 1
            ' AddY returns the new point's index, which is used to set that point's legend text
            ' and tooltip.
            Dim idx As Integer = ChartFormas.Series(0).Points.AddY(fMontos(i))
            ChartFormas.Series(0).Points(idx).LegendText = fNombres(i)
            ChartFormas.Series(0).Points(idx).ToolTip = fNombres(i) & ": " & FormatCurrency(fMontos(i), 0)
        Next
        End If

        ' --- Gráfica de tendencia mensual (serie temporal) ---
        rs.NextResult()
        ' The old series are removed and new ones built on every load; a chart rejects a second
        ' series with the same name, and reloading without clearing would stack duplicates.
        ChartTendencia.Series.Clear()
        Dim sCred As New System.Windows.Forms.DataVisualization.Charting.Series("Crédito")
        sCred.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedColumn
        sCred.Color = Color.SteelBlue
        Dim sCont As New System.Windows.Forms.DataVisualization.Charting.Series("Contado")
        sCont.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedColumn
        sCont.Color = Color.MediumSeaGreen
        While rs.Read()
            Dim mes As String = SafeStr(rs("mes"))
            Dim vc As Double = CDbl(SafeDec(rs("monto_credito")))
            Dim vo As Double = CDbl(SafeDec(rs("monto_contado")))
            ' The month text is the category on the X axis, and the StackedColumn type puts credit
            ' and cash for that month in one column.
            If sCred.Points IsNot Nothing Then sCred.Points.AddXY(mes, New Object() {vc}) ' Mono's Series has no Points
            If sCont.Points IsNot Nothing Then sCont.Points.AddXY(mes, New Object() {vo}) ' Mono's Series has no Points
        End While
        If ChartTendencia.ChartAreas.Count > 0 Then ChartTendencia.Series.Add(sCred) ' Mono's Chart takes no areas or Series
        If ChartTendencia.ChartAreas.Count > 0 Then ChartTendencia.Series.Add(sCont) ' Mono's Chart takes no areas or Series

        ' --- Total de facturas + KPI "pagos en 1 solo pago" del total + saldo de contado pendiente ---
        rs.NextResult()
        Dim totFact As Integer = 0, totMonto As Decimal = 0
        Dim pctUnPagoGlob As String = "—"
        Dim cpN As Integer = 0
        Dim cpSaldo As Decimal = 0
        If rs.Read() Then
            totFact = SafeInt(rs("total_facturas"))
            totMonto = SafeDec(rs("total_monto"))
            pctUnPagoGlob = IIfPct(rs("pct_un_pago_global"))
            cpN = SafeInt(rs("cp_n"))
            cpSaldo = SafeDec(rs("cp_saldo"))
        End If

        ' --- Corte Diario: lee cada tabla del SP y la pasa al grid que toque ---
        rs.NextResult()
        Dim dtPue As DataTable = ReaderToTable(rs)
        ' The sixth result set is skipped without being read; the seventh is the unconciled
        ' payments.
        rs.NextResult() : rs.NextResult()
        Dim dtConc As DataTable = ReaderToTable(rs)
        rs.NextResult()
        Dim dtTimb As DataTable = ReaderToTable(rs)

        ' The reader is closed once all sets are read; the DataTables stay usable after that.
        rs.Close()

        ' Only the pending-cash grid names the saldo column; the other two pass "" and keep the
        ' name they came with.
        BindCorte(gridPue, dtPue, "Día (emisión)", "Facturas pendientes", "Facturado", "$ por cobrar")
        BindCorte(gridConc, dtConc, "Día (pago)", "Pagos sin conciliar", "Monto", "")
        BindCorte(gridTimb, dtTimb, "Día (pago)", "Pagos sin timbrar", "Monto", "")

        ' --- KPIs ---
        kpiValor(0).Text = CStr(pctCredito) & "% / " & CStr(pctContado) & "%"
        kpiSub(0).Text = "del monto facturado (crédito / contado)"
        kpiValor(1).Text = dsoTxt
        kpiSub(1).Text = "días promedio de cobro (PPD)"
        kpiValor(2).Text = pue1Txt
        kpiSub(2).Text = "PUE (debería ≈0; mide la realidad)"
        kpiValor(3).Text = pctUnPagoGlob
        kpiSub(3).Text = "facturas saldadas con un solo pago"
        ' Guarded against division by zero. With 45 on time out of 60 paid, 45*100/60 = 75 gives
        ' "75%"; CInt rounds, so 2 of 3 gives 66.67, shown as "67%".
        If nPagadas > 0 Then
            kpiValor(4).Text = CStr(CInt(nATiempo * 100 / nPagadas)) & "%"
            kpiSub(4).Text = Format(nATiempo, "#,##0") & " / " & Format(nPagadas, "#,##0") & " pagadas a tiempo"
        Else
            kpiValor(4).Text = "—"
            kpiSub(4).Text = "facturas pagadas en o antes del vencimiento"
        End If
        kpiValor(5).Text = Format(cpN, "#,##0")
        kpiSub(5).Text = FormatCurrency(cpSaldo, 0) & " por cobrar"

        ' The summary line uses the same date strings that were sent to the query.
        lblResumen.Text = "Facturas emitidas " & FIni & " a " & FFin & "  ·  " & Format(totFact, "#,##0") & " facturas  ·  " & FormatCurrency(totMonto, 0)

        Barra.Style = ProgressBarStyle.Blocks
        Me.Cursor = Cursors.Default
        ' Leaves before the error label so the success path does not run the error handling.
        Exit Sub

' Reached only through On Error; the reader may never have been assigned, or may already be
' closed, so it is checked before closing.
Error_consulta:
        If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        Barra.Style = ProgressBarStyle.Blocks
        Me.Cursor = Cursors.Default
        MsgBox(Err().Description, MsgBoxStyle.OkOnly, "Error ( Análisis de Cobranza )")
    End Sub

    Private Function NombreForma(ByVal cod As String) As String
        ' The code is trimmed before lookup; a blank code gives "Sin dato", and a code missing
        ' from the catalog is shown as is, for example "03" gives "Transferencia" while an
        ' unlisted code comes back unchanged.
        Dim c As String = Trim(cod)
        If c = "" Then Return "Sin dato"
        If FormaPagoSat.ContainsKey(c) Then Return FormaPagoSat(c)
        Return c
    End Function

    Private Function SafeStr(ByVal o As Object) As String
        ' DBNull and Nothing both become an empty string, and any other value is trimmed.
        If o Is Nothing OrElse IsDBNull(o) Then Return ""
        Return Trim(o.ToString())
    End Function

    Private Function SafeInt(ByVal o As Object) As Integer
        If o Is Nothing OrElse IsDBNull(o) Then Return 0
        ' CInt rounds rather than truncates, with halves going to the even number, so 2.5 gives 2
        ' and 3.5 gives 4.
        Return CInt(o)
    End Function

    Private Function SafeDec(ByVal o As Object) As Decimal
        If o Is Nothing OrElse IsDBNull(o) Then Return 0
        Return CDec(o)
    End Function

    ''' <summary>
    ''' Shows whole days, for example 12.6 gives "13 d"; a null shows "—" so a missing average is
    ''' not mistaken for zero.
    ''' </summary>
    Private Function IIfDias(ByVal o As Object) As String
        If o Is Nothing OrElse IsDBNull(o) Then Return "—"
        Return CInt(o) & " d"
    End Function

    ''' <summary>
    ''' A null percentage shows "—"; other values are rounded to a whole percent, for example 66.7
    ''' gives "67%".
    ''' </summary>
    Private Function IIfPct(ByVal o As Object) As String
        If o Is Nothing OrElse IsDBNull(o) Then Return "—"
        Return CInt(o) & "%"
    End Function

    ''' <summary>
    ''' Formats through Decimal with the given pattern, for example 1.5 with "0.00" gives "1.50".
    ''' </summary>
    Private Function IIfNum(ByVal o As Object, ByVal fmt As String) As String
        If o Is Nothing OrElse IsDBNull(o) Then Return "—"
        Return Format(CDec(o), fmt)
    End Function

    Private Sub BtnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExcel.Click
        ' Exits only when both grids are empty; otherwise both are exported one after the other,
        ' including an empty one.
        If (GridFormas.Rows.Count = 0) And (GridCC.Rows.Count = 0) Then
            Exit Sub
        End If
        If MsgBox("¿Deseas exportar las tablas a Microsoft Excel?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(GridCC)
            Exporta_a_Excel(GridFormas)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub
End Class
