''' <summary>
''' Shows collection objectives against amounts collected per branch for a date range and currency,
''' with a second tab that lists the documents of one branch. The filter lists cascade: selecting
''' regions rebuilds the zone list, and selecting zones rebuilds the branch list. Each selection
''' change rewrites a one-column DataTable, and CargarDatos passes these tables to the query.
''' CargarDatos fills dgGral one row at a time; dgGral_RowsAdded colours the efficiency cells and,
''' on the row named TOTAL, fills the summary boxes and the value the general gauge shows.
''' Double-clicking a branch row copies its figures to the detail boxes, switches tabs through
''' CambioTab and calls CargarDatosDetalle, whose rows dgDetalle_RowsAdded colours. Tab changes go
''' through only when CambioTab has set iSelectTab first.
''' </summary>
Public Class frmObjTotales

#Region "Declaraciones"

    ''' <summary>
    ''' Loading dialog that BackgroundWorker1_DoWork shows and that is closed when that worker
    ''' reports 100 percent progress.
    ''' </summary>
    Private _modalInicio As New frm_modalCargando()
    Private opc As Integer
    ''' <summary>
    ''' One-column filter tables with one row per selected list item. They are created in Load
    ''' before the lists are filled, rebuilt on each selection change, and passed as parameters to
    ''' the query in CargarDatos.
    ''' </summary>
    Dim dtVtsRegiones, dtVtsZonas, dtVtsSucursales, dtVtsSegmentos, dtVtsCanales As DataTable

    ''' <summary>
    ''' Shows and hides the wait modal around the queries and the export calls through IniciarModal
    ''' and CancelarModal.
    ''' </summary>
    Dim miBackWorker As New miBackWorker
    ''' <summary>
    ''' Set in dgGral_RowsAdded; dgGral_Sorted moves the TOTAL row only once this has been set.
    ''' </summary>
    Dim totalRow As DataGridViewRow ' Variable para guardar la fila TOTAL
    ''' <summary>
    ''' Credit efficiency of the TOTAL row, in percent. dgGral_RowsAdded writes it while CargarDatos
    ''' adds rows, and CargarDatos reads it at the end to set the general gauge.
    ''' </summary>
    Dim totalEficiencia As Double
    Dim totalEficienciaCredito As Double

    ''' <summary>
    ''' Gauges for the general totals and for the branch detail, placed on their panels by
    ''' AgregaCircularBar with a range of 0 to 100.
    ''' </summary>
    Dim cpbGral As New CircularProgressBar()
    Dim cpbDet As New CircularProgressBar()
    Dim dtObjPorSucursal As New DataTable("dtObjPorSucursal")
    ''' <summary>
    ''' A value of 1 lets the next SSTab.Selecting through and is reset to 0 there; any other value
    ''' cancels the change, so only CambioTab can switch tabs.
    ''' </summary>
    Dim iSelectTab As Integer 'para controlar el tabcontrol
    ''' <summary>
    ''' True while a list handler sets its own check boxes, so the CheckedChanged handlers skip
    ''' selecting or clearing the lists they control.
    ''' </summary>
    Dim aminlb As Boolean = False
    ''' <summary>
    ''' Scratch row used by ValoresSelecciones; after a call it refers to the last row added.
    ''' </summary>
    Dim RowTemDetalle As DataRow

#End Region

#Region "Metodos Base"
    ''' <summary>
    ''' Errors from designer initialization are shown in a message box rather than thrown, so the
    ''' form is still created.
    ''' </summary>
    Public Sub New()
        Try
            ' Llamada necesaria para inicializar los componentes
            InitializeComponent()
            ' Double buffering the form and the grid cuts flicker when the grid and the custom
            ' header panel repaint together.
            Me.DoubleBuffered = True
            SetDoubleBuffered(Me.dgGral)
        Catch ex As Exception
            MessageBox.Show("Error en New(): " & ex.Message &
                    vbCrLf & "Inner: " & If(ex.InnerException IsNot Nothing,
                                            ex.InnerException.Message,
                                            "Sin inner"))
        End Try
    End Sub
    ''' <summary>
    ''' DataGridView.DoubleBuffered is a protected property, so it is set through reflection; if the
    ''' property is not found, the control is left unchanged.
    ''' </summary>
    Private Sub SetDoubleBuffered(ctrl As Control)
        Dim pi = ctrl.GetType().GetProperty("DoubleBuffered",
                                            System.Reflection.BindingFlags.Instance Or
                                            System.Reflection.BindingFlags.NonPublic)
        If pi IsNot Nothing Then pi.SetValue(ctrl, True, Nothing)
    End Sub

    ''' <summary>
    ''' The order of steps matters: the filter DataTables are created before the lists are filled,
    ''' because the lists' SelectedIndexChanged handlers write into those tables.
    ''' </summary>
    Private Sub frmObjTotales_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        pnlCabeceraGrid.Height = 40

        Try
            AddHandler pnlCabeceraGrid.Paint, AddressOf panelEncabezado_Paint
            AddHandler CboMoneda.KeyPress, AddressOf Conexiones.NoEscribir

            FormateaGrid()

            'Crear la Tabla con los encabezados de las nuevas columnas
            CrearDTable()

            opc = 1

            pnlCabeceraGrid.Invalidate()

            ' Starts on the general tab with the filter frame enabled.
            CambioTab(1)

            'Setear los DataTable
            dtVtsRegiones = New DataTable("dtVtsRegiones")
            ' Each filter table gets its schema from VOficina.CrearDtTempString;
            ' ValoresSelecciones writes to a column named valor, so that schema must include it.
            VOficina.CrearDtTempString(dtVtsRegiones)

            dtVtsZonas = New DataTable("dtVtsZonas")
            VOficina.CrearDtTempString(dtVtsZonas)

            dtVtsSucursales = New DataTable("dtVtsSucursales")
            VOficina.CrearDtTempString(dtVtsSucursales)

            dtVtsSegmentos = New DataTable("dtVtsSegmentos")
            VOficina.CrearDtTempString(dtVtsSegmentos)

            dtVtsCanales = New DataTable("dtVtsCanales")
            VOficina.CrearDtTempString(dtVtsCanales)

            'Llenar los listbox correspondientes
            Conexiones.pubRellenarSegmentosCanalaes(lbSegmentos, "SEGMENTO", True)
            Conexiones.pubRellenarSegmentosCanalaes(lbCanales, "CANAL", True)
            ' Only regions are loaded here; zones and branches are loaded later from the region
            ' and zone selections.
            Conexiones.RellenarListaRegiones(lbRegion, Nothing)

            'Seleccionar todos los elementos para que se carguen todas las zonas
            VOficina.seleccionarTodo(lbSegmentos)
            VOficina.seleccionarTodo(lbCanales)
            ' Lists are selected from the top down. lbRegion's handler refills lbZonas and
            ' lbSucursales, and lbZonas's handler refills lbSucursales, so each lower list is
            ' selected only after its contents are rebuilt. Selecting lbSucursales fills
            ' dtVtsSucursales, which CargarDatos requires to have rows.
            VOficina.seleccionarTodo(lbRegion)
            VOficina.seleccionarTodo(lbZonas)
            VOficina.seleccionarTodo(lbSucursales)

            ' The start date defaults to day 1 of the current month; the end picker keeps whatever
            ' value it already has.
            DpFechaIni.Value = New Date(Now.Year, Now.Month, 1)

            AgregaCircularBar()

            'Cargar los catalogos SAT
            CatalogosSAT.pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)

        Catch ex As Exception
            MessageBox.Show("Error en New(): " & ex.Message &
                    vbCrLf & "Inner: " & If(ex.InnerException IsNot Nothing,
                                            ex.InnerException.Message,
                                            "Sin inner"))

        End Try

    End Sub

    ''' <summary>
    ''' Sizes the gauge as a square whose side equals the panel's client height, so the vertical
    ''' offset (altoPanel - cb.Height) \ 2 comes to 0. For example, a 60-pixel panel gives a 60 by
    ''' 60 gauge at x 180, y 0.
    ''' </summary>
    Private Sub CrearCircularProgressBar(cb As CircularProgressBar, panel As Panel, valor As Integer, color As System.Drawing.Color, anchoLinea As Integer, iOpt As Integer)

        cb.Minimum = 0
        cb.Maximum = 100
        cb.Value = valor
        cb.LineWidth = anchoLinea
        cb.ProgressColor = color

        Dim altoPanel As Integer = panel.ClientSize.Height

        cb.Size = New Size(altoPanel, altoPanel)

        If iOpt = 1 Then
            cb.Location = New System.Drawing.Point(180, (altoPanel - cb.Height) \ 2)
        Else
            cb.Location = New System.Drawing.Point(180, (altoPanel - cb.Height) \ 2)
        End If

        ' Adding the gauge to panel.Controls makes the panel its parent, so it is laid out and
        ' disposed with that panel.
        panel.Controls.Add(cb)


    End Sub

    ''' <summary>
    ''' Called once from Load; both gauges start at 15.
    ''' </summary>
    Public Sub AgregaCircularBar()

        CrearCircularProgressBar(cpbGral, pnlGrafica_Gral, 15, Color.DodgerBlue, 10, 1)
        CrearCircularProgressBar(cpbDet, pnlGrafica_Det, 15, Color.DodgerBlue, 10, 2)

    End Sub

    ''' <summary>
    ''' Columns.Add throws DuplicateNameException when a name already exists, so this must run only
    ''' once per form instance, as it does from Load.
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
    ''' Draws a two-part banner above dgGral's column headers. The first box runs from column 0's
    ''' left edge to column 8's left edge, and the second from column 8 to the panel's right edge.
    ''' For example, if column 0 starts at 1, column 8 at 700 and the panel is 1000 wide, the boxes
    ''' cover 1 to 700 and 700 to 1000.
    ''' </summary>
    Private Sub panelEncabezado_Paint(sender As Object, e As PaintEventArgs)

        Dim g As Graphics = e.Graphics

        ' 1) Obtener los rectángulos de las columnas
        Dim rectCol0 As Rectangle = dgGral.GetCellDisplayRectangle(0, -1, True)
        ' Row index -1 asks for the header cell, so the rectangles follow horizontal scrolling. A
        ' column that is scrolled out of view yields an empty rectangle whose Left is 0.
        Dim rectCol8 As Rectangle = dgGral.GetCellDisplayRectangle(8, -1, True)

        ' 2) Crear rectángulos combinando columnas
        Dim rectCombined1 As New Rectangle(rectCol0.Left, 0, rectCol8.Left - rectCol0.Left, pnlCabeceraGrid.Height)
        Dim rectCombined2 As New Rectangle(rectCol8.Left, 0, pnlCabeceraGrid.Width - rectCol8.Left, pnlCabeceraGrid.Height)

        Dim style As New StringFormat With {
            .Alignment = StringAlignment.Center,
            .LineAlignment = StringAlignment.Center
        }
        ' 4) Dibujar el fondo y borde
        Using backColorBrush As New SolidBrush(Color.White)
            Using borderPen As New Pen(Color.Black)
                ' Primera parte (columnas 1 a 8)
                g.FillRectangle(backColorBrush, rectCombined1)
                g.DrawRectangle(borderPen, rectCombined1)
                g.DrawString("Objetivos y Cobros", dgGral.Font, Brushes.Blue, rectCombined1, style)

                ' Segunda parte (desde la columna 8)
                g.FillRectangle(backColorBrush, rectCombined2)
                g.DrawRectangle(borderPen, rectCombined2)
                g.DrawString("Saldos Pendientes", dgGral.Font, Brushes.Blue, rectCombined2, style)
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Horizontal scrolling moves the header cells, so the banner is repainted to recompute the
    ''' column rectangles.
    ''' </summary>
    Private Sub dgGral_Scroll(sender As Object, e As ScrollEventArgs) Handles dgGral.Scroll
        pnlCabeceraGrid.Invalidate()
    End Sub

    ''' <summary>
    ''' Sets display formats once at load. Every dgGral column except ColSucursal is right-aligned
    ''' with format 0.##, which shows up to two decimals and drops trailing zeros: 7 shows as 7 and
    ''' 3.5 as 3.5. CargarDatos later replaces that format with N2.
    ''' </summary>
    Sub FormateaGrid()

        For Each col As DataGridViewColumn In dgGral.Columns
            If col.Name <> "ColSucursal" Then
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                col.DefaultCellStyle.Format = "0.##"
            End If

            If col.Name = "ColCobranzaCredito" Then
                col.HeaderCell.Style.ForeColor = Color.Red
            End If
            If col.Name = "ColCobranzaContado" Then
                col.HeaderCell.Style.ForeColor = Color.Green
            End If
            If col.Name = "ColCobranzaAnticipada" Then
                col.HeaderCell.Style.ForeColor = Color.SteelBlue
            End If
        Next

        ' Only these money columns of dgDetalle get C, the current culture's currency format; the
        ' other detail columns keep their designer settings apart from the alignments set below.
        For Each col As DataGridViewColumn In dgDetalle.Columns
            If col.Name = "ColTotalFactura" Or col.Name = "ColSaldoPorVencer" Or col.Name = "ColCobranzaNormalD" Or
                    col.Name = "ColCobranzaContadoD" Or col.Name = "ColCobranzaAnticipadaD" Or
                    col.Name = "ColNCRD" Or col.Name = "ColTotalCobradoD" Or col.Name = "ColSaldoPendienteD" Then
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                col.DefaultCellStyle.Format = "C"
            End If
        Next

        dgGral.Columns("ColSucursal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgGral.Columns("ColEficiencia").DefaultCellStyle.ForeColor = Color.DarkRed

        dgDetalle.Columns("ColIdCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgDetalle.Columns("ColNombre").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgDetalle.Columns("ColAgente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dgDetalle.Columns("ColFechaFactura").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgDetalle.Columns("ColFechaVence").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgDetalle.Columns("ColFechaPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

    End Sub

    ''' <summary>
    ''' Sets iSelectTab before changing SelectedIndex so SSTab_Selecting lets the change through.
    ''' Tab 1 clears the detail tab's caption and enables the filter frame again; tab 2 locks the
    ''' filters while a branch detail is shown. Any other value does nothing.
    ''' </summary>
    Private Sub CambioTab(tab As Integer)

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
        MyBase.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the loading dialog modally on the worker's thread, so this call blocks that thread
    ''' until ProgressChanged closes the dialog. The cross-thread check is turned off so the dialog
    ''' can be used off the UI thread.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Control.CheckForIllegalCrossThreadCalls = False
        _modalInicio.ShowDialog()
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' Only a report of exactly 100 closes the dialog; smaller percentages leave it open.
        If e.ProgressPercentage = 100 Then
            Control.CheckForIllegalCrossThreadCalls = False
            _modalInicio.Close()
        End If
    End Sub

#End Region

#Region "Botones"
    Private Sub TLP_MenuSuperior_Paint(sender As Object, e As PaintEventArgs) Handles TLP_MenuSuperior.Paint
        ' Dibuja una línea en la parte inferior del TableLayoutPanel
        Dim colorLinea As Color = Color.Navy  ' Puedes ajustar el color de la línea a tu preferencia
        Dim grosorLinea As Integer = 1  ' Grosor de la línea

        Using p As New Pen(colorLinea, grosorLinea)
            ' Drawing at y = Height - 1 keeps the line on the last visible pixel row of the panel.
            e.Graphics.DrawLine(p, 0, TLP_MenuSuperior.Height - 1, TLP_MenuSuperior.Width, TLP_MenuSuperior.Height - 1)
        End Using
    End Sub
    ''' <summary>
    ''' The modal is closed both on the normal path and at the error label; Exit Sub keeps the
    ''' normal path from running the error handler.
    ''' </summary>
    Private Sub btn_exportar_Click(sender As Object, e As EventArgs)

        miBackWorker.IniciarModal(2)

        On Error GoTo Error_exportar

        Me.Cursor = Cursors.Default
        miBackWorker.CancelarModal()

        Exit Sub
Error_exportar:
        miBackWorker.CancelarModal()
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, vbOKOnly, "Error ( Exporta_a_Excel_ObjetivosPorVencerPorSucursal )")

    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click

        CargarDatos()

    End Sub
    ''' <summary>
    ''' Runs the branch totals query with the consolidated flag, the segment, channel and branch
    ''' filter tables, the currency and both dates, then rebuilds dgGral one row at a time.
    ''' dgGral_RowsAdded reacts to each added row, so the TOTAL row returned by the query fills the
    ''' summary boxes and totalEficiencia during this loop. The Finally block closes the reader,
    ''' hides the modal and enables the button again, whether or not the query or a conversion
    ''' throws.
    ''' </summary>
    Public Sub CargarDatos()
        Dim Sucursal As String = ""

        ' dtVtsSucursales is filled from the branch list selection; when no branch is selected, no
        ' query is sent.
        If dtVtsSucursales.Rows.Count <= 0 Then
            MsgBox("Debes especificar al menos una Sucursal", vbInformation, "Atencion!!")
            Exit Sub
        End If

        ' The currency combo's SelectedValue is trimmed and upper-cased; with no selection, Trim
        ' yields an empty string.
        Dim Moneda As String = UCase(Trim(CboMoneda.SelectedValue))

        ' The button stays disabled until Finally, so a second refresh cannot start while this one
        ' runs.
        cmdRefrescar.Enabled = False
        miBackWorker.IniciarModal(2)
        Dim drSucursales As SqlClient.SqlDataReader = Nothing
        Try
        drSucursales = Conexiones.ROP_SPR_Cobranza_ObjTotalesSucursal(chkConsolidado.Checked, dtVtsSegmentos, dtVtsCanales, dtVtsSucursales, Sucursal, Moneda,
                                                  Conexiones.Pub_FechayHora_Str(DpFechaIni.Value, 1),
                                                  Conexiones.Pub_FechayHora_Str(DpFechaFin.Value, 2))

        Dim iCont As Integer = 0

        ' Rows are cleared only after the query returns, so if the query throws, the previous
        ' results stay on screen.
        dgGral.Rows.Clear()

        Dim SaldoObjetivo As Double
        Dim CobranzaTotal As Double
        Dim CobranzaContado As Double
        Dim EficienciaCredito As Double

        If drSucursales.HasRows = True Then

            While drSucursales.Read()

                ' Fields are read by name with late binding and converted to Double; a DBNull in
                ' any of them throws, and the load ends through Finally.
                SaldoObjetivo = drSucursales!SaldoObjetivo
                CobranzaContado = drSucursales!CobranzaContado
                CobranzaTotal = drSucursales!CobranzaTotal
                EficienciaCredito = 0

                ' Credit efficiency is total collections minus cash collections, divided by the
                ' objective, in percent. An objective of 1000, a total of 900 and cash of 100 give
                ' (900 - 100) / 1000 * 100 = 80. A zero or negative objective leaves the value at
                ' 0 instead of dividing by it.
                If SaldoObjetivo > 0 Then
                    EficienciaCredito = ((CobranzaTotal - CobranzaContado) / SaldoObjetivo) * 100 ' Calculo de la Eficiencia de Credito
                End If

                Dim Fila = CType(dgGral.RowTemplate.Clone(), DataGridViewRow) ' Mono's Rows.Add(values) raises RowsAdded before it sets them
                ' CreateCells fills cells by position, so these values must follow dgGral's column
                ' order.
                Fila.CreateCells(dgGral, Trim(drSucursales!Sucursal),
                                SaldoObjetivo,
                                CDbl(drSucursales!CobranzaCredito),
                                CobranzaContado,
                                CDbl(drSucursales!CobranzaAnticipada),
                                CDbl(drSucursales!NCR),
                                CobranzaTotal,
                                EficienciaCredito,
                                CDbl(drSucursales!SaldoPendiente),
                                CDbl(drSucursales!SaldoPendientePorVencer),
                                CDbl(drSucursales!PorcSaldoPendientePorVencer),
                                CDbl(drSucursales!SaldoPendienteVencido),
                                CDbl(drSucursales!PorcSaldoPendienteVencido))
                dgGral.Rows.Add(Fila)

                iCont = iCont + 1

            End While

        End If

        ' Replaces FormateaGrid's 0.## format with N2, so every numeric column shows two decimals
        ' with group separators. For example, 1234.5 shows as 1,234.50 in a culture that groups
        ' with commas.
        For Each col As DataGridViewColumn In dgGral.Columns
            If col.Name <> "ColSucursal" Then ' Y OTRAS QUE NO QUIERAS
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                col.DefaultCellStyle.Format = "N2"
            End If
        Next

        ' totalEficiencia comes from the TOTAL row seen by dgGral_RowsAdded during the loop.
        ' Convert.ToInt32 rounds halves to the even number, so 80.5 becomes 80 and 81.5 becomes
        ' 82.
        cpbGral.Value = Convert.ToInt32(totalEficiencia)

        ' The count includes every row added, including the TOTAL row when the query returns one.
        Me.Text = My.Application.Info.ProductName & " (" & iCont & ") Registros Encontrados "
        Finally
            If drSucursales IsNot Nothing Then drSucursales.Close()
            miBackWorker.CancelarModal()
            cmdRefrescar.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Runs for each added row, including the re-add done by dgGral_Sorted. It looks only at
    ''' e.RowIndex, which is enough because rows are added one per call. Values are read back as
    ''' text and parsed, so a cell that does not parse keeps its existing colour.
    ''' </summary>
    Private Sub dgGral_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgGral.RowsAdded

        If e.RowIndex < 0 Then Exit Sub

        ' 1) Asegurarse de tener el objeto de la celda "ColEficiencia"
        Dim objEficiencia = dgGral.Rows(e.RowIndex).Cells("ColEficiencia").Value
        If objEficiencia IsNot Nothing Then

            ' 2) Convertir a numérico (decimal o double). Ajusta según tu formato
            Dim valor As Double
            If Double.TryParse(objEficiencia.ToString(), valor) Then

                ' 3) Elegir color de primer plano (texto)
                Dim colorTexto As Color = Color.DarkRed ' Valor por defecto (opcional)

                ' Efficiency bands: 100 or more is green, 80 up to but not including 100 is
                ' orange, and below 80 is red. For example, 95 is orange and 79.9 is red.
                Select Case valor
                    Case >= 100
                        colorTexto = Color.Green
                    Case >= 80
                        colorTexto = Color.Orange
                    Case Else
                        colorTexto = Color.Red

                End Select

                ' 4) Aplicar el color al texto de la celda
                dgGral.Rows(e.RowIndex).Cells("ColEficiencia").Style.ForeColor = colorTexto

            End If
        End If

        Dim objPorcSaldoPorVencer = dgGral.Rows(e.RowIndex).Cells("ColPorcSaldoPorVencer").Value
        If objPorcSaldoPorVencer IsNot Nothing Then

            ' 2) Convertir a numérico (decimal o double). Ajusta según tu formato
            Dim valorPorc As Double
            If Double.TryParse(objPorcSaldoPorVencer.ToString(), valorPorc) Then

                ' 3) Elegir color de primer plano (texto)
                Dim colorTexto As Color = Color.DarkRed ' Valor por defecto (opcional)

                ' For the share of the balance not yet due, lower is better: below 10 is green, 10
                ' up to but not including 20 is orange, and 20 or more is red. For example, 15 is
                ' orange.
                Select Case valorPorc
                    Case < 10
                        colorTexto = Color.Green
                    Case < 20
                        colorTexto = Color.Orange
                    Case Else
                        colorTexto = Color.Red

                End Select

                ' 4) Aplicar el color al texto de la celda
                dgGral.Rows(e.RowIndex).Cells("ColPorcSaldoPorVencer").Style.ForeColor = colorTexto

            End If
        End If

        Dim objSucursal = dgGral.Rows(e.RowIndex).Cells("ColSucursal").Value
        ' The TOTAL row is recognised by its branch text compared in upper case, so total and
        ' Total match as well.
        If objSucursal IsNot Nothing AndAlso UCase(objSucursal.ToString()) = "TOTAL" Then
            ' Besides recording the row for dgGral_Sorted, this branch fills the general summary
            ' boxes in currency format and highlights the row.
            totalRow = dgGral.Rows(e.RowIndex)

            ' The gauge takes the efficiency of the TOTAL row as computed for that row in CargarDatos,
            ' not an average of the branch rows.
            totalEficiencia = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColEficiencia").Value)

            txtObjPorVencer.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColObjetivo").Value).ToString("C")
            txtCobranzaNormal.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColCobranzaCredito").Value).ToString("C")
            txtCobranzaContado.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColCobranzaContado").Value).ToString("C")
            txtCobranzaAnticipada.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColCobranzaAnticipada").Value).ToString("C")
            txtNCR.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColNCR").Value).ToString("C")
            txtCobranzaTotal.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColCobranzaTotal").Value).ToString("C")
            txtSaldoPendiente.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColSaldoPendiente").Value).ToString("C")

            ' Opcional: formatear la fila TOTAL para destacarla
            dgGral.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightYellow

        End If
    End Sub

    ''' <summary>
    ''' Sorting moves the TOTAL row, so after each sort the row is found again by its text and added
    ''' back at the end. Adding it back raises RowsAdded, which refills the summary boxes and
    ''' applies the highlight again.
    ''' </summary>
    Private Sub dgGral_Sorted(sender As Object, e As EventArgs) Handles dgGral.Sorted
        If totalRow IsNot Nothing Then
            Dim totalRowIndex As Integer = -1

            ' Buscar el índice de la fila TOTAL
            For i As Integer = 0 To dgGral.Rows.Count - 1
                If UCase(dgGral.Rows(i).Cells("ColSucursal").Value.ToString()) = "TOTAL" Then
                    totalRowIndex = i
                    Exit For
                End If
            Next

            ' Si se encontró la fila TOTAL, moverla al final
            If totalRowIndex >= 0 Then
                ' The same row object is removed and added back, so its values and cell styles are
                ' kept.
                Dim totalRowCopy As DataGridViewRow = dgGral.Rows(totalRowIndex)
                dgGral.Rows.RemoveAt(totalRowIndex)
                dgGral.Rows.Add(totalRowCopy)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the row from CurrentCell rather than from e.RowIndex and reads cell values through
    ''' implicit conversion to Double. Double-clicking the TOTAL row does nothing. The upper-cased
    ''' branch name becomes the detail tab caption and is also the key passed to CargarDatosDetalle.
    ''' </summary>
    Private Sub dgGral_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgGral.CellDoubleClick

        Dim Sucursal As String = ""
        Dim SaldoPorVencer As Double = 0
        Dim SaldoCredito As Double = 0
        Dim SaldoContado As Double = 0
        Dim SaldoAnticipado As Double = 0
        Dim CobranzaTotal As Double = 0
        Dim SaldoNCR As Double = 0
        Dim PendienteCobro As Double = 0
        Dim Eficiencia As Double = 0

        If dgGral.CurrentCell.RowIndex <= dgGral.Rows.Count - 1 And dgGral.Rows.Count >= 1 Then

            Sucursal = UCase(dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColSucursal").Value.ToString())
            SaldoPorVencer = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColSaldoPorVencer").Value
            SaldoCredito = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColCobranzaCredito").Value
            SaldoContado = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColCobranzaContado").Value
            SaldoAnticipado = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColCobranzaAnticipada").Value
            CobranzaTotal = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColCobranzaTotal").Value
            SaldoNCR = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColNCR").Value
            PendienteCobro = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColSaldoPendiente").Value
            Eficiencia = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColEficiencia").Value

            If Sucursal <> "TOTAL" Then

                txtObjPorVencerDet.Text = Convert.ToDecimal(SaldoPorVencer).ToString("C")
                txtCobranzaNormalDet.Text = Convert.ToDecimal(SaldoCredito).ToString("C")
                txtCobranzaContadoDet.Text = Convert.ToDecimal(SaldoContado).ToString("C")
                txtCobranzaAnticipadaDet.Text = Convert.ToDecimal(SaldoAnticipado).ToString("C")
                txtNCRDet.Text = Convert.ToDecimal(SaldoNCR).ToString("C")
                txtTotalCobradoDet.Text = Convert.ToDecimal(CobranzaTotal).ToString("C")
                txtSaldoPendienteDet.Text = Convert.ToDecimal(PendienteCobro).ToString("C")
                ' The detail gauge shows the branch's credit efficiency as computed in CargarDatos.
                cpbDet.Value = Convert.ToInt32(Eficiencia)

                TabPage2.Text = Sucursal

                ' The tab switches before the query, so the detail tab is already showing while
                ' its rows load.
                CambioTab(2)
                CargarDatosDetalle(Sucursal)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Loads one branch's documents using the same currency, dates and consolidated flag as the
    ''' general query. Each Rows.Add passes twenty values that must follow dgDetalle's column order.
    ''' Text fields are trimmed and amounts are converted to Double, so a DBNull amount throws.
    ''' dgDetalle_RowsAdded colours each row's status cell as it is added.
    ''' </summary>
    Public Sub CargarDatosDetalle(ByVal Sucursal As String)
        Dim Moneda As String = UCase(Trim(CboMoneda.SelectedValue))

        cmdRefrescar.Enabled = False
        miBackWorker.IniciarModal(2)
        Dim drDetalle = Conexiones.ROP_SPR_Cobranza_ObjTotalesSucursalDetalle(chkConsolidado.Checked, Sucursal, Moneda,
                                                  Conexiones.Pub_FechayHora_Str(DpFechaIni.Value, 1),
                                                  Conexiones.Pub_FechayHora_Str(DpFechaFin.Value, 2))

        Dim iCont As Integer = 0

        dgDetalle.Rows.Clear()

        If drDetalle.HasRows = True Then

            While drDetalle.Read()

                dgDetalle.Rows.Add(Trim(drDetalle!Id_Cliente),
                                Trim(drDetalle!Nombre),
                                Trim(drDetalle!Estatus),
                                Trim(drDetalle!Cve_Documento),
                                Trim(drDetalle!FechaFactura),
                                Trim(drDetalle!FechaVence),
                                Trim(drDetalle!FechaPago),
                                Trim(drDetalle!EstatusDias),
                                Trim(drDetalle!Responsable),
                                Trim(drDetalle!Vendedor),
                                CDbl(drDetalle!DPV),
                                CDbl(drDetalle!DC),
                                CDbl(drDetalle!TotalFactura),
                                CDbl(drDetalle!SaldoPV),
                                CDbl(drDetalle!CobranzaNormal),
                                CDbl(drDetalle!CobranzaContado),
                                CDbl(drDetalle!CobranzaAnticipada),
                                CDbl(drDetalle!NCR),
                                CDbl(drDetalle!TotalCobranza),
                                CDbl(drDetalle!SaldoPendiente))

                iCont = iCont + 1

            End While

        End If

        ' The caption then shows the detail count, replacing the general count set by CargarDatos.
        Me.Text = My.Application.Info.ProductName & " (" & iCont & ") Registros Encontrados "
        miBackWorker.CancelarModal()
        cmdRefrescar.Enabled = True
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Colours the days-status cell by its label: due in 1-7 days is light yellow, 8-15 yellow,
    ''' 16-30 mint cream, 31-45 light green, and over 45 green. Text that matches no label keeps the
    ''' light-yellow default, the same colour as the 1-7 band.
    ''' </summary>
    Private Sub dgDetalle_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgDetalle.RowsAdded
        If e.RowIndex < 0 Then Exit Sub

        ' 1) Obtener el valor de la celda para estatus dias
        Dim objDuracion = dgDetalle.Rows(e.RowIndex).Cells("ColEstatusDias").Value
        If objDuracion IsNot Nothing Then
            Dim backColor As Color = Color.LightYellow ' Valor por defecto
            ' Trim converts the cell object to text, and upper-casing lets any casing of the
            ' labels match.
            Dim valor As String = UCase(Trim(objDuracion))

            ' 2) Evaluar rangos de duración y asignamos color de fondo
            Select Case valor
                Case "POR VENCER 01-07"
                    backColor = Color.LightYellow
                Case "POR VENCER 08-15"
                    backColor = Color.Yellow
                Case "POR VENCER 16-30"
                    backColor = Color.MintCream
                Case "POR VENCER 31-45"
                    backColor = Color.LightGreen
                Case "POR VENCER MÁS 45"
                    backColor = Color.Green
            End Select

            ' 3) Asignamos el color de fondo y el color de texto
            dgDetalle.Rows(e.RowIndex).Cells("ColEstatusDias").Style.BackColor = backColor
            dgDetalle.Rows(e.RowIndex).Cells("ColEstatusDias").Style.ForeColor = Color.DarkBlue
        End If

    End Sub

    ''' <summary>
    ''' Blocks tab changes made by clicking the tab headers. Only a change started by CambioTab,
    ''' which sets iSelectTab to 1, goes through, and the flag is reset so the next change is
    ''' blocked again.
    ''' </summary>
    Private Sub SSTab_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SSTab.Selecting
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Going back enables the filter frame again through CambioTab(1).
    ''' </summary>
    Private Sub CmdRegresar_Click(sender As Object, e As EventArgs) Handles CmdRegresar.Click
        CambioTab(1)
    End Sub
    ''' <summary>
    ''' Rebuilds the filter cascade from the region selection. The region table is refilled, zones
    ''' are reloaded for those regions, the zone table is refilled from whatever zone selection
    ''' remains after that reload, and branches are reloaded for those zones. aminlb stays True
    ''' while the check boxes are set, so their handlers leave the lists alone.
    ''' </summary>
    Private Sub lbRegion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbRegion.SelectedIndexChanged
        aminlb = True
        ' The box is cleared first, then checked only when every region is selected: 4 of 4
        ' selected checks it, 3 of 4 leaves it clear.
        ChkRegiones.Checked = False 'resetear el checkbox al seleccionar un valor 
        If lbRegion.SelectedItems.Count = 0 Then
            ChkRegiones.Checked = False
        End If
        If lbRegion.Items.Count = lbRegion.SelectedItems.Count Then
            ChkRegiones.Checked = True
        End If
        dtVtsRegiones.Rows.Clear()
        dtVtsZonas.Rows.Clear()
        dtVtsSucursales.Rows.Clear()
        ' Only the first two characters of each selected region text are stored.
        ValoresSelecciones(dtVtsRegiones, lbRegion, 0, 2)
        Conexiones.RellenarListaZonas(lbZonas, dtVtsRegiones, Nothing)
        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)
        Conexiones.RellenarListaSucursales(lbSucursales, dtVtsZonas, Nothing)
        ' These two resets run after aminlb is cleared, so if either box was checked, its handler
        ' runs and clears the zone or branch selection.
        aminlb = False
        ChkZonas.Checked = False 'resetear el checkbox al seleccionar un valor 
        ChkSucursales.Checked = False 'resetear el checkbox al seleccionar un valor 
    End Sub

    'Funciones de apoyo
    Private Function ValoresSelecciones(ByVal dt As DataTable, ByVal lista As System.Windows.Forms.ListBox, ByVal opt As Integer, Optional ByVal nLen As Integer = 0) As Boolean
        ' Adds one row per selected list item to dt, in its valor column. With nLen above 0 only
        ' the first nLen characters are kept: nLen 2 turns AB-NORTE into AB, and a one-character
        ' item stays whole. Items are cast to String, so the list must hold strings. Returns True
        ' when at least one item was selected. Callers clear dt first, so each call rewrites the
        ' whole filter.
        Dim band As Boolean = False
        'agreGar los datos seleccionados
        For Each items As String In lista.SelectedItems

            RowTemDetalle = dt.NewRow
            If opt = 0 Then

                If nLen > 0 Then
                    RowTemDetalle("valor") = Mid(items, 1, nLen)
                Else
                    RowTemDetalle("valor") = items
                End If

            End If

            dt.Rows.Add(RowTemDetalle)
            band = True
        Next
        Return band
    End Function
    ''' <summary>
    ''' Ignored while aminlb is set. Checking the box selects every region and unchecking clears the
    ''' selection; either way lbRegion's handler runs and rebuilds zones and branches. The zone and
    ''' branch boxes are then unchecked.
    ''' </summary>
    Private Sub ChkRegiones_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRegiones.CheckedChanged
        If Not aminlb Then
            If ChkRegiones.Checked = True Then
                'seleccionar todos los elementos del listbox
                VOficina.seleccionarTodo(lbRegion)
            Else
                'quita la seleccion 
                lbRegion.ClearSelected()
            End If
            ChkZonas.Checked = False
            ChkSucursales.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Segments and channels do not cascade into other lists, so these handlers need no aminlb
    ''' guard; the list's own handler refreshes its filter table.
    ''' </summary>
    Private Sub ChkSegmentos_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSegmentos.CheckedChanged
        If ChkSegmentos.Checked = True Then
            'seleccionar todos los elementos del listbox
            VOficina.seleccionarTodo(lbSegmentos)
        Else
            'quita la seleccion 
            lbSegmentos.ClearSelected()
        End If
    End Sub

    Private Sub ChkCanales_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCanales.CheckedChanged
        If ChkCanales.Checked = True Then
            'seleccionar todos los elementos del listbox
            VOficina.seleccionarTodo(lbCanales)
        Else
            'quita la seleccion 
            lbCanales.ClearSelected()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same guard as the region box; changing the zone selection triggers lbZonas's
    ''' handler, which reloads the branch list.
    ''' </summary>
    Private Sub ChkZonas_CheckedChanged(sender As Object, e As EventArgs) Handles ChkZonas.CheckedChanged
        If Not aminlb Then
            If ChkZonas.Checked = True Then
                'seleccionar todos los elementos del listbox
                VOficina.seleccionarTodo(lbZonas)
            Else
                'quita la seleccion 
                lbZonas.ClearSelected()
            End If
            ChkSucursales.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Selecting all branches fills dtVtsSucursales through lbSucursales's handler, and CargarDatos
    ''' needs that table filled.
    ''' </summary>
    Private Sub ChkSucursales_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSucursales.CheckedChanged
        If Not aminlb Then
            If ChkSucursales.Checked = True Then
                'seleccionar todos los elementos del listbox
                VOficina.seleccionarTodo(lbSucursales)
            Else
                'quita la seleccion 
                lbSucursales.ClearSelected()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The box is checked only when every segment is selected and cleared when none is. The filter
    ''' table is then rewritten with the full text of each selected item, with no length limit.
    ''' </summary>
    Private Sub lbSegmentos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbSegmentos.SelectedIndexChanged
        'resetear el checkbox al seleccionar un valor 
        If lbSegmentos.SelectedItems.Count = 0 Then
            ChkSegmentos.Checked = False
        End If
        If lbSegmentos.Items.Count = lbSegmentos.SelectedItems.Count Then
            ChkSegmentos.Checked = True
        End If
        dtVtsSegmentos.Rows.Clear()
        'rellenar dt para consulta
        ValoresSelecciones(dtVtsSegmentos, lbSegmentos, 0)

    End Sub
    ''' <summary>
    ''' Follows the same rule as segments, applied to channels.
    ''' </summary>
    Private Sub lbCanales_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbCanales.SelectedIndexChanged
        'resetear el checkbox al seleccionar un valor 
        If lbCanales.SelectedItems.Count = 0 Then
            ChkCanales.Checked = False
        End If
        If lbCanales.Items.Count = lbCanales.SelectedItems.Count Then
            ChkCanales.Checked = True
        End If

        dtVtsCanales.Rows.Clear()
        'rellenar dt para consulta
        ValoresSelecciones(dtVtsCanales, lbCanales, 0)

    End Sub

    ''' <summary>
    ''' Works like the region handler one level down: zone texts are cut to two characters, and the
    ''' branch list is reloaded for them.
    ''' </summary>
    Private Sub lbZonas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbZonas.SelectedIndexChanged
        aminlb = True
        ChkZonas.Checked = False 'resetear el checkbox al seleccionar un valor 
        If lbZonas.SelectedItems.Count = 0 Then
            ChkZonas.Checked = False
        End If
        If lbZonas.Items.Count = lbZonas.SelectedItems.Count Then
            ChkZonas.Checked = True
        End If
        dtVtsZonas.Rows.Clear()
        dtVtsSucursales.Rows.Clear()
        'agreGar los datos seleccionados
        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)
        'llenar la lista de sucursales
        Conexiones.RellenarListaSucursales(lbSucursales, dtVtsZonas, Nothing)
        aminlb = False
        ChkSucursales.Checked = False 'resetear el checkbox al seleccionar un valor 
    End Sub

    ''' <summary>
    ''' Branch texts are stored whole; this is the table CargarDatos checks and sends as the branch
    ''' filter.
    ''' </summary>
    Private Sub lbSucursales_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbSucursales.SelectedIndexChanged
        aminlb = True
        ChkSucursales.Checked = False 'resetear el checkbox al seleccionar un valor 
        If lbSucursales.SelectedItems.Count = 0 Then
            ChkSucursales.Checked = False
        End If
        If lbSucursales.Items.Count = lbSucursales.SelectedItems.Count Then
            ChkSucursales.Checked = True
        End If

        dtVtsSucursales.Rows.Clear()

        'agreGar los datos seleccionados
        ValoresSelecciones(dtVtsSucursales, lbSucursales, 0)
        aminlb = False
    End Sub
    ''' <summary>
    ''' Exports the general grid after the user confirms. The fin label is reached on every path,
    ''' including a No answer, so CancelarModal runs there too. The error box appears only when
    ''' Err.Number is not zero.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If dgGral.Rows.Count > 0 Then
            Dim resp As Integer
            resp = MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel")
            If resp = vbYes Then
                On Error GoTo fin
                miBackWorker.IniciarModal(2)
                Conexiones.Exporta_a_Excel(dgGral)
                miBackWorker.CancelarModal()
            End If
fin:
            miBackWorker.CancelarModal()
            If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "Error ( Exportar a Excel )")
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as the general export, applied to the detail grid.
    ''' </summary>
    Private Sub Btn_ExportaDet_Excel_Click(sender As Object, e As EventArgs) Handles Btn_ExportaDet_Excel.Click
        Dim resp As Integer
        If dgDetalle.Rows.Count > 0 Then
            resp = MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel")
            If resp = vbYes Then
                On Error GoTo fin
                miBackWorker.IniciarModal(2)
                Conexiones.Exporta_a_Excel(dgDetalle)
                miBackWorker.CancelarModal()
            End If
fin:
            miBackWorker.CancelarModal()
            If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "Error ( Exportar a Excel )")
        End If
    End Sub

#End Region


End Class
