' Builds a per-branch summary of balances not yet due and their collection. On load it formats two
' grids, fills the segment, channel, region, zone and branch filter lists, selects every item in
' them and places circular progress bars on two panels. A refresh runs CargarDatos, which needs at
' least one branch in the branch filter table, shows a loading modal and adds one grid row per
' record returned by ROP_SPR_Cobranza_ObjPorVencerSucursal. Each added row raises
' dgGral_RowsAdded, which colours the efficiency cells and, for the row named TOTAL, stores totals
' in shared fields that CargarDatos then copies into the progress bars. Sorting moves the TOTAL
' row back to the bottom, and scrolling repaints a panel that draws grouped header bands aligned
' with grid columns 0, 12 and 17.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmObjPorVencer
    Inherits System.Windows.Forms.Form

    Private WithEvents ChartHighSaldoCli As Chart

    ''' <summary>
    ''' Loading dialog shown by BackgroundWorker1_DoWork and closed by
    ''' BackgroundWorker1_ProgressChanged, so one instance is shared by both handlers for the life
    ''' of the form.
    ''' </summary>
    Dim _modalInicio As New frm_modalCargando
    Dim miBackWorker As New miBackWorker
    Public Sub New()
        Try
            ' Llamada al diseñador
            InitializeComponent()
            ' Double buffering is turned on for both the form and the main grid to cut flicker
            ' when the grid and the header panel repaint together during scrolling.
            Me.DoubleBuffered = True
            SetDoubleBuffered(dgGral)          ' para el grid general
            ' Agregue cualquier código de inicialización después de la llamada a InitializeComponent().

        Catch ex As Exception
            MessageBox.Show("Error en New(): " & ex.Message & vbCrLf &
                        "Inner: " & (If(ex.InnerException?.Message, "Sin inner")))
        End Try
    End Sub
    ''' <summary>
    ''' DoubleBuffered is protected on Control, so it can only be set from outside the control's own
    ''' class through reflection with NonPublic instance binding.
    ''' </summary>
    Private Sub SetDoubleBuffered(ByVal ctrl As Control)
        ' Utiliza Reflection para acceder a la propiedad protegida DoubleBuffered
        Dim pi As PropertyInfo = ctrl.GetType().GetProperty("DoubleBuffered",
            BindingFlags.Instance Or BindingFlags.NonPublic)
        ' If the control type exposes no such property, the lookup returns Nothing and the control
        ' is left as it was.
        If pi IsNot Nothing Then
            pi.SetValue(ctrl, True, Nothing)
        End If
    End Sub
    Private Sub frmObjPorVencer_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This height is also the height of every header band drawn in panelEncabezado_Paint.
        pnlCabeceraGrid.Height = 40
        Try
            ' Attached by hand instead of with Handles, so the header bands are drawn only after
            ' the form has loaded and the grid has its columns.
            AddHandler pnlCabeceraGrid.Paint, AddressOf panelEncabezado_Paint
            AddHandler CboMoneda.KeyPress, AddressOf NoEscribir
            ' Column formats are set before any data exists; CargarDatos later switches the
            ' numeric format of dgGral to N2 on every refresh.
            Call FormateaGrid()
            ' CrearDTable must run once per form instance, because adding a column name that
            ' already exists throws.
            Call CrearDTable()
            opc = 1                  'llenar el combo con los datos solo la primera vez 
            pnlCabeceraGrid.Invalidate()
            Call CambioTab(1)
            'Inicializar el datatable con los datos de la configuracion de BD
            dtVtsRegiones = New DataTable("dtVtsRegiones")
            ' Each filter table gets the same structure from CrearDtTempString; CargarDatos passes
            ' the segment, channel and branch tables to the query and refuses to run while the
            ' branch table is empty.
            Call CrearDtTempString(dtVtsRegiones)

            dtVtsZonas = New DataTable("dtVtsZonas")
            Call CrearDtTempString(dtVtsZonas)

            dtVtsSucursales = New DataTable("dtVtsSucursales")
            Call CrearDtTempString(dtVtsSucursales)

            dtVtsSegmentos = New DataTable("dtVtsSegmentos")
            Call CrearDtTempString(dtVtsSegmentos)
            dtVtsCanales = New DataTable("dtVtsCanales")
            Call CrearDtTempString(dtVtsCanales)

            pubRellenarSegmentosCanalaes(lbSegmentos, "SEGMENTO", True)
            pubRellenarSegmentosCanalaes(lbCanales, "CANAL", True)
            RellenarListaRegiones(lbRegion, Nothing)

            ' Every list starts fully selected, so the first refresh covers all segments,
            ' channels, regions, zones and branches.
            seleccionarTodo(lbSegmentos)
            seleccionarTodo(lbCanales)
            seleccionarTodo(lbRegion)
            seleccionarTodo(lbZonas)
            seleccionarTodo(lbSucursales)
            ' The start date is set to day 1 of the current month and year, whatever day the form
            ' opens.
            DpFechaIni.Value = New Date(Now.Year, Now.Month, 1)
            ' Placed after the panels exist, because the bar sizes and positions come from the
            ' panels' client sizes.
            AgregaCircularBar()
            If ChartHighSaldoCli.Series.Count > 0 Then ChartHighSaldoCli.Series(0).Points.Clear() ' Mono's Chart takes no Series
            'pasamos la sobrecarga del elemento
            pubRellenarCboCatalogos(Me.CboMoneda, "MONEDA", False)
        Catch ex As Exception
            MessageBox.Show("Error en New(): " & ex.Message & vbCrLf &
                        "Inner: " & (If(ex.InnerException?.Message, "Sin inner")))
        End Try

    End Sub

    ' Parámetros para la personalización general de las barras de progreso circular
    Private Sub CrearCircularProgressBar(cb As CircularProgressBar, panel As Panel, valor As Integer, color As Color, anchoLinea As Integer, iOpt As Integer)
        ' The range is fixed at 0 to 100, so the efficiency values assigned in CargarDatos are
        ' read as percentages.
        cb.Minimum = 0
        cb.Maximum = 100
        cb.Value = valor
        cb.LineWidth = anchoLinea
        cb.ProgressColor = color

        ' Calcular el tamaño de la barra de progreso
        Dim tamanio As Integer = panel.ClientSize.Height
        Dim tamanioWidth As Integer = panel.ClientSize.Width
        ' Crear un tamaño cuadrado
        ' hight iguala al width
        cb.Size = New Size(tamanio, tamanio)

        ' Código para ubicar la posición inicial en la grafica
        If iOpt = 1 Then
            ' With the size just set to the panel height, for example 120, the vertical offset is
            ' normally (120 - 120) \ 2 = 0, so the bar sits at the top edge at x = 80.
            cb.Location = New Point(80, (tamanio - (cb.Height)) \ 2)
        ElseIf iOpt = 2 Then
            cb.Location = New Point(210, (tamanio - (cb.Height)) \ 2)
        Else
            ' The width is divided with floating-point division and converted to Integer for the
            ' point; a 500-pixel wide panel puts the bar at x = 125.
            cb.Location = New Point((tamanioWidth / 4), (tamanio - (cb.Height)) \ 2)
        End If

        ' Agregar cpb si no se encuentra en el panel
        If Not panel.Controls.Contains(cb) Then
            ' The Contains check lets the method be called again to resize or move a bar without
            ' adding it to the panel a second time.
            panel.Controls.Add(cb)
        End If
    End Sub

    ' Variables globales 
    ' Barras de progreso
    Private cpbGral As New CircularProgressBar
    Private cpbCredito As New CircularProgressBar
    Private cpbDet As New CircularProgressBar
    ''' <summary>
    ''' The general and credit bars share pnlGrafica_Gral and sit side by side at x = 80 and x =
    ''' 210, while the detail bar uses the third placement on its own panel; the starting values 15
    ''' and 10 are shown until data is loaded.
    ''' </summary>
    Public Sub AgregaCircularBar()

        ' Parametros Barra de progreso general
        CrearCircularProgressBar(cpbGral, pnlGrafica_Gral, 15, Color.DodgerBlue, 10, 1)
        CrearCircularProgressBar(cpbCredito, pnlGrafica_Gral, 15, Color.DodgerBlue, 10, 2)

        ' Parametros Barras de progreso del detalle
        CrearCircularProgressBar(cpbDet, pnlGrafica_Efi_Det, 10, Color.DodgerBlue, 10, 3)

    End Sub
    ' Inicializamos las variables globales
    Dim dtObjPorSucursal As New DataTable("dtObjPorSucursal")
    Dim aminlb As Boolean = False
    ''' <summary>
    ''' Defines the column layout of dtObjPorSucursal, with amounts as Decimal, efficiency and
    ''' average days as Double and the account count as Integer.
    ''' </summary>
    Public Sub CrearDTable()
        dtObjPorSucursal.Columns.Add("Sucursal", GetType(String))
        dtObjPorSucursal.Columns.Add("PorVencer", GetType(Decimal))
        dtObjPorSucursal.Columns.Add("CobranzaNormal", GetType(Decimal))
        dtObjPorSucursal.Columns.Add("PendienteCobro", GetType(Decimal))
        dtObjPorSucursal.Columns.Add("Eficiencia", GetType(Double))
        dtObjPorSucursal.Columns.Add("CtasPorVencer", GetType(Integer))
        dtObjPorSucursal.Columns.Add("PromDiasPorVencer", GetType(Double))
        dtObjPorSucursal.Columns.Add("Por7D", GetType(Decimal))
        dtObjPorSucursal.Columns.Add("Por15D", GetType(Decimal))
        dtObjPorSucursal.Columns.Add("Por30D", GetType(Decimal))
        dtObjPorSucursal.Columns.Add("Por45D", GetType(Decimal))
        dtObjPorSucursal.Columns.Add("PorMayor45D", GetType(Decimal))
        dtObjPorSucursal.Columns.Add("Obj7D", GetType(Decimal))
        dtObjPorSucursal.Columns.Add("Obj15D", GetType(Decimal))
        dtObjPorSucursal.Columns.Add("Obj30D", GetType(Decimal))
        dtObjPorSucursal.Columns.Add("Obj45D", GetType(Decimal))
        dtObjPorSucursal.Columns.Add("ObjMayor45D", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Draws three labelled bands above the grid, each spanning from the left edge of one starting
    ''' header cell to the next; for example, with column 0 at x = 0 and column 12 at x = 900, the
    ''' first band is 900 pixels wide and covers columns 0 through 11.
    ''' </summary>
    Private Sub panelEncabezado_Paint(sender As Object, e As PaintEventArgs)
        Dim g As Graphics = e.Graphics

        ' Obtener los rectángulos de las columnas
        Dim rect1 As Rectangle = dgGral.GetCellDisplayRectangle(0, -1, True) ' Columna de "Sucursales"
        ' Columns 12 and 17 are where the header groups start. If columns are added or reordered in
        ' the grid, these indexes must move with them. A header cell that is scrolled out of view
        ' gives an empty rectangle, so its Left is 0.
        Dim rect2 As Rectangle = dgGral.GetCellDisplayRectangle(12, -1, True) ' Columna de "Distribucion en %"
        Dim rect3 As Rectangle = dgGral.GetCellDisplayRectangle(17, -1, True) ' Columna de "Distribucion en Días"

        Dim rect4 As Rectangle = New Rectangle(rect1.Left, 0, rect2.Left - rect1.Left, pnlCabeceraGrid.Height)
        Dim rect5 As Rectangle = New Rectangle(rect2.Left, 0, rect3.Left - rect2.Left, pnlCabeceraGrid.Height)
        ' The last band has no following column to stop at, so it runs to the right edge of the
        ' grid.
        Dim rect6 As Rectangle = New Rectangle(rect3.Left, 0, dgGral.Width - rect3.Left, pnlCabeceraGrid.Height)

        ' Establecer formato para texto centrado
        Dim stringFormat As New StringFormat()
        stringFormat.Alignment = StringAlignment.Center
        stringFormat.LineAlignment = StringAlignment.Center

        ' Dibujar el contorno del texto
        Using brush As New SolidBrush(Color.White), pen As New Pen(Color.Black)
            g.FillRectangle(brush, rect4)
            g.DrawRectangle(pen, rect4)
            ' The text is centred in each band both ways by the shared StringFormat and uses the
            ' grid's font so it matches the column headers.
            g.DrawString("Sucursales con Mayor Saldo por Vencer", dgGral.Font, Brushes.Blue, rect4, stringFormat)

            g.FillRectangle(brush, rect5)
            g.DrawRectangle(pen, rect5)
            g.DrawString("Distribución en %", dgGral.Font, Brushes.Blue, rect5, stringFormat)

            g.FillRectangle(brush, rect6)
            g.DrawRectangle(pen, rect6)
            g.DrawString("Distribución de Objetivos por Vencer en Días", dgGral.Font, Brushes.Blue, rect6, stringFormat)
        End Using
    End Sub
    Private Sub dgGral_Scroll(sender As Object, e As ScrollEventArgs) Handles dgGral.Scroll
        ' Header cell positions change on horizontal scroll, so the panel is invalidated to redraw
        ' the bands at their new positions.
        pnlCabeceraGrid.Invalidate()
    End Sub
    ''' <summary>
    ''' Gives every grid column except the branch name right alignment with up to two decimals, and
    ''' gives only the listed amount columns of the detail grid currency format.
    ''' </summary>
    Sub FormateaGrid()
        ' Configuramos el formato de las columnas
        For Each col As DataGridViewColumn In dgGral.Columns
            If col.Name <> "ColSucursal" Then
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                col.DefaultCellStyle.Format = ("0.##")
            End If
        Next

        For Each col As DataGridViewColumn In dgDetalle.Columns
            If col.Name = "ColTotalFactura" Or col.Name = "ColSaldoPorVencer" Or col.Name = "ColCobranzaNormalD" Or col.Name = "ColCobranzaContadoD" Or col.Name = "ColCobranzaAnticipadaD" Or col.Name = "ColNCRD" Or col.Name = "ColTotalCobradoD" Or col.Name = "ColSaldoPendienteD" Then
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                col.DefaultCellStyle.Format = ("C")
            End If
        Next
        ' Ajustamos la alineación de las columnas dentro del DataGridView
        dgGral.Columns("ColSucursal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        'cambiamos de color la letra de eficiencias
        dgGral.Columns("ColEficienciaGral").DefaultCellStyle.ForeColor = Color.DarkRed
        'Colores
        dgGral.Columns("ColPor7D").DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 153)
        ' Matching colours on the Por and Obj columns of the same day range let the two
        ' distribution groups be compared by colour.
        dgGral.Columns("ColPor15D").DefaultCellStyle.BackColor = Color.FromArgb(204, 255, 204)
        dgGral.Columns("ColPor30D").DefaultCellStyle.BackColor = Color.FromArgb(204, 255, 204)
        dgGral.Columns("ColPor45D").DefaultCellStyle.BackColor = Color.FromArgb(153, 255, 153)
        dgGral.Columns("ColPorMayor45D").DefaultCellStyle.BackColor = Color.FromArgb(153, 255, 153)

        dgGral.Columns("ColObj7D").DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 153)
        dgGral.Columns("ColObj15D").DefaultCellStyle.BackColor = Color.FromArgb(204, 255, 204)
        dgGral.Columns("ColObj30D").DefaultCellStyle.BackColor = Color.FromArgb(204, 255, 204)
        dgGral.Columns("ColObj45D").DefaultCellStyle.BackColor = Color.FromArgb(153, 255, 153)
        dgGral.Columns("ColObjMayor45D").DefaultCellStyle.BackColor = Color.FromArgb(153, 255, 153)

        'Formato de columnas
        dgDetalle.Columns("ColIdCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgDetalle.Columns("ColNombre").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgDetalle.Columns("ColAgente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgDetalle.Columns("ColFechaFactura").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgDetalle.Columns("ColFechaVence").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgDetalle.Columns("ColFechaPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

    End Sub
    ''' <summary>
    ''' Value 1 shows the first tab and enables the filter frame, value 2 shows the second tab and
    ''' disables it; any other value changes nothing.
    ''' </summary>
    Private Sub CambioTab(ByVal tab As Integer)
        Select Case tab
            Case 1
                iSelectTab = 1
                SSTab.SelectedIndex = 0
                TabPage2.Text = ""
                FrameConsultas.Enabled = True
            Case 2
                iSelectTab = 1
                SSTab.SelectedIndex = 1
                FrameConsultas.Enabled = False
        End Select
    End Sub
    Private Sub btn_Salir_Click(sender As Object, e As EventArgs)
        Me.Dispose()
        Me.Close()
    End Sub
    ''' <summary>
    ''' ShowDialog blocks the worker thread until the dialog is closed, which happens when progress
    ''' 100 is reported to the ProgressChanged handler.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        CheckForIllegalCrossThreadCalls = False
        _modalInicio.ShowDialog()
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' Only a report of exactly 100 closes the loading dialog; lower values leave it open.
        If e.ProgressPercentage = 100 Then
            CheckForIllegalCrossThreadCalls = False
            _modalInicio.Close()
        End If
    End Sub
    ' Dibujar la línea debajo de la franja
    Private Sub TLP_MenuSuperior_Paint(sender As Object, e As PaintEventArgs) Handles TLP_MenuSuperior.Paint
        Dim colorLinea As Color = Color.Navy
        Dim grosorLinea As Integer = 2

        Using pen As New Pen(colorLinea, grosorLinea)
            ' The line is drawn one pixel above the bottom edge so it stays inside the panel's
            ' client area.
            e.Graphics.DrawLine(pen, 0, TLP_MenuSuperior.Height - 1, TLP_MenuSuperior.Width, TLP_MenuSuperior.Height - 1)
        End Using
    End Sub
    Private Sub TLP_MenuSuperiorDet_Paint(sender As Object, e As PaintEventArgs) Handles TLP_MenuSuperiorDet.Paint
        Dim colorLinea As Color = Color.Navy
        Dim grosorLinea As Integer = 2

        Using pen As New Pen(colorLinea, grosorLinea)
            e.Graphics.DrawLine(pen, 0, TLP_MenuSuperiorDet.Height - 1, TLP_MenuSuperiorDet.Width, TLP_MenuSuperiorDet.Height - 1)
        End Using
    End Sub
    Private Sub btn_exportar_Click(sender As Object, e As EventArgs)
        Me.miBackWorker.IniciarModal(2)
        ' Any error after this point jumps to TrapError, which closes the modal and restores the
        ' cursor before showing the message.
        On Error GoTo TrapError
        Me.Cursor = Cursors.Default
        Me.miBackWorker.CancelarModal()
        Exit Sub
TrapError:
        Me.miBackWorker.CancelarModal()
        Me.Cursor = Cursors.Default
        Dim intResponse As Integer = MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Exporta_a_Excel_ObjetivosPorVencerPorSucursal )")
    End Sub
    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        CargarDatos()
    End Sub
    ''' <summary>
    ''' Runs the query for the selected filters and date range, refills dgGral and updates the
    ''' efficiency bars; the refresh button is disabled for the whole run and re-enabled in Finally
    ''' even when the query fails.
    ''' </summary>
    Public Sub CargarDatos()
        Dim criterio As String = ""

        ' With no branches in the filter table the method returns before disabling the button or
        ' showing the modal.
        If dtVtsSucursales.Rows.Count <= 0 Then
            'no hay sucursales, no cargamos datos
            MsgBox("Debes especificar al menos una Sucursal", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Atencion!!")
            Exit Sub
        End If
        ' The currency code is trimmed and upper-cased before being passed as a query parameter.
        Dim sMoneda As String = UCase(Trim(CboMoneda.SelectedValue))
        cmdRefrescar.Enabled = False

        Me.miBackWorker.IniciarModal(2)
        Dim reader As SqlDataReader = Nothing
        Try
        'se cambia la tabla de base de datos de prueba con la nueva obj_por_sucursal
        reader = ROP_SPR_Cobranza_ObjPorVencerSucursal(chkConsolidado.Checked, dtVtsSegmentos, dtVtsCanales, dtVtsSucursales, criterio, sMoneda, Pub_FechayHora_Str(DpFechaIni.Value, 1), Pub_FechayHora_Str(DpFechaFin.Value, 2))

        Dim vcont As Integer = 0
        ' Existing rows are cleared first, so each refresh replaces the grid instead of appending
        ' to it.
        dgGral.Rows.Clear()
        If reader.HasRows Then
            'aqui ya tengo cuales sucursales hay objetivos
            'si regresa, agrego la sucursal con datos vacios, porque podria ser que el objetivo este en cero
            'recorro las sucursales y relleno los datos del resultado obtenido

            Do While reader.Read()
                Dim Fila = CType(dgGral.RowTemplate.Clone(), DataGridViewRow) ' Mono's Rows.Add(values) raises RowsAdded before it sets them
                ' CreateCells fills cells in grid column order, so this value order must match the
                ' grid's columns, including the Por7D value at index 12 and the Obj7D value at
                ' index 17 that the header bands use.
                Fila.CreateCells(dgGral, {Trim(CStr(reader.Item("Sucursal"))),
                                CDbl(reader.Item("SaldoporVencer")),
                                CDbl(reader.Item("CobranzaNormal")),
                                CDbl(reader.Item("CobranzaContado")),
                                CDbl(reader.Item("CobranzaAnticipada")),
                                CDbl(reader.Item("NCR")),
                                CDbl(reader.Item("TotalCobranza")),
                                CDbl(reader.Item("PendienteCobro")),
                                CDbl(reader.Item("EficienciaGral")),
                                CDbl(reader.Item("EficienciaCredito")),
                                CDbl(reader.Item("CuentasPorVencer")),
                                CDbl(reader.Item("PromDiasPorVencer")),
                                CDbl(reader.Item("Por7D")),
                                CDbl(reader.Item("Por15D")),
                                CDbl(reader.Item("Por30D")),
                                CDbl(reader.Item("Por45D")),
                                CDbl(reader.Item("PorMayor45D")),
                                CDbl(reader.Item("Obj7D")),
                                CDbl(reader.Item("Obj15D")),
                                CDbl(reader.Item("Obj30D")),
                                CDbl(reader.Item("Obj45D")),
                                CDbl(reader.Item("ObjMayor45D"))})
                ' Adding the row raises dgGral_RowsAdded at once, so the efficiency colours and,
                ' for the TOTAL row, the total fields are set before the loop goes on.
                dgGral.Rows.Add(Fila)
                ' The count includes every returned row, including a TOTAL row if the query
                ' returns one, and is shown in the window title.
                vcont = vcont + 1
            Loop
        End If

        For Each col As DataGridViewColumn In dgGral.Columns
            If col.Name <> "ColSucursal" Then
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                col.DefaultCellStyle.Format = ("N2")
            End If
        Next

        ' These fields are set only when a TOTAL row was added, so with none in the result the
        ' bars keep their previous values. Convert.ToInt32 rounds half to even, so 87.5 becomes 88
        ' and 86.5 becomes 86.
        cpbGral.Value = Convert.ToInt32(totalEficienciaGral)
        cpbCredito.Value = Convert.ToInt32(totalEficienciaCredito)

        Me.Text = My.Application.Info.ProductName & " (" & vcont & ") Registros Encontrados "
        Finally
            ' The reader is closed and the modal dismissed even if reading or conversion fails
            ' partway through the rows.
            If reader IsNot Nothing Then reader.Close()
            Me.miBackWorker.CancelarModal()
            cmdRefrescar.Enabled = True
        End Try

    End Sub

    Private Sub dgGral_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgGral.RowsAdded
        ' A negative index means there is no real row to style, so nothing is done.
        If e.RowIndex < 0 Then Return

        Dim val = dgGral.Rows(e.RowIndex).Cells("ColEficienciaGral").Value
        If val IsNot Nothing Then
            Dim d As Double
            ' The value is read through its text form, so a cell whose text does not parse as a
            ' number keeps the column's default colour.
            If Double.TryParse(val.ToString(), d) Then
                Dim colorEfi As Color = Color.DarkRed
                ' Cases are checked from the top and the first match wins: 95 gives orange, 75
                ' gives red, and anything under 60, such as 59.9, keeps the dark red default.
                Select Case d
                    Case >= 100
                        colorEfi = Color.Green
                    Case >= 90
                        colorEfi = Color.Orange
                    Case >= 60
                        colorEfi = Color.Red
                End Select
                dgGral.Rows(e.RowIndex).Cells("ColEficienciaGral").Style.ForeColor = colorEfi
            End If
        End If
        val = dgGral.Rows(e.RowIndex).Cells("ColEficienciaCredito").Value
        If val IsNot Nothing Then
            Dim d As Double
            If Double.TryParse(val.ToString(), d) Then
                Dim colorEfi As Color = Color.DarkRed
                Select Case d
                    Case >= 100
                        colorEfi = Color.Green
                    Case >= 90
                        colorEfi = Color.Orange
                    Case >= 60
                        colorEfi = Color.Red
                End Select
                dgGral.Rows(e.RowIndex).Cells("ColEficienciaCredito").Style.ForeColor = colorEfi
            End If
        End If
        Dim cellValue = dgGral.Rows(e.RowIndex).Cells("ColSucursal").Value
        ' The branch name is compared in upper case, so "Total" and "TOTAL" both count as the
        ' totals row.
        If cellValue IsNot Nothing AndAlso UCase(cellValue.ToString()) = "TOTAL" Then
            ' Guarda referencia y espera a que termine el ordenamiento
            totalRow = dgGral.Rows(e.RowIndex)
            ' These two fields carry the overall efficiencies from this handler to CargarDatos,
            ' which assigns them to the circular bars after the loop.
            totalEficienciaGral = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColEficienciaGral").Value)
            totalEficienciaCredito = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColEficienciaCredito").Value)
            ' The summary boxes show amounts in the current culture's currency format, while the
            ' account count and average days are shown as plain numbers.
            txtObjPorVencer.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColPorVencer").Value).ToString("C")
            txtCobranzaNormal.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColCobranzaNormal").Value).ToString("C")
            txtCobranzaContado.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColCobranzaContado").Value).ToString("C")
            txtCobranzaAnticipada.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColCobranzaAnticipada").Value).ToString("C")
            txtNCR.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColNCR").Value).ToString("C")
            txtTotalCobrado.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColTotalCobrado").Value).ToString("C")
            txtCobranzaPendiente.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColPendienteCobro").Value).ToString("C")
            txtCuentasPorVencer.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ConCtasPorVencer").Value)
            txtPromDiasPorVencer.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColPromDiasPorVencer").Value)
            ' The whole totals row gets a light yellow background so it stands out from the branch
            ' rows.
            dgGral.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightYellow

        End If
    End Sub
    ''' <summary>
    ''' Keeps the totals row last after any column sort, whatever order the sort gave it.
    ''' </summary>
    Private Sub dgGral_Sorted(sender As Object, e As EventArgs) Handles dgGral.Sorted
        ' Nothing is done until a totals row has been seen in at least one load.
        If totalRow Is Nothing Then Return

        ' 1) Busca el índice actual de la fila virtual
        Dim idxTotal As Integer = -1
        ' Only the first row whose branch name is TOTAL is moved; the search stops there.
        For i As Integer = 0 To dgGral.Rows.Count - 1
            If UCase(dgGral.Rows(i).Cells("ColSucursal").Value.ToString()) = "TOTAL" Then
                idxTotal = i
                Exit For
            End If
        Next
        If idxTotal < 0 Then Return

        ' 2) Si lo encontró, lo “eleva” al último lugar
        Dim fila As DataGridViewRow = dgGral.Rows(idxTotal)
        dgGral.Rows.RemoveAt(idxTotal)
        ' Removing and adding the row again raises dgGral_RowsAdded for it, which sets the total
        ' fields, summary boxes and highlight again from the same cells.
        dgGral.Rows.Add(fila)
    End Sub


End Class
