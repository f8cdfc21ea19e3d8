' Shows a weekly collection-efficiency report: the user picks segments, channels, regions, zones,
' branches, currency and a date range, and Conexiones.ROP_SPR_Cobranza_EficienciaSemanal returns a
' table that fills dgGral and a line chart. Each filter list keeps a matching DataTable in step
' through its SelectedIndexChanged handler, and CargarDatos passes those tables to the query. The
' lists form a chain: a region change refills the zones list, and a zone change refills the
' branches list. The aminlb flag stops the "select all" check boxes from acting while a list
' handler is updating them.
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient

Public Class frmCobranzaEficienciaSemanal

    ''' <summary>
    ''' Loading dialog shown by BackgroundWorker1_DoWork.
    ''' </summary>
    Private _modalInicio As New frm_modalCargando

    Dim opc As Integer

    ''' <summary>
    ''' Selection tables for regions, zones, branches, segments and channels. Each holds one row per
    ''' selected list item in its "valor" column, and each is rebuilt by its list's
    ''' SelectedIndexChanged handler.
    ''' </summary>
    Dim dtVtsRegiones As DataTable = Nothing
    Dim dtVtsZonas As DataTable = Nothing
    Dim dtVtsSucursales As DataTable = Nothing
    Dim dtVtsSegmentos As DataTable = Nothing
    Dim dtVtsCanales As DataTable = Nothing

    Dim miBackWorker As miBackWorker = New miBackWorker()

    ''' <summary>
    ''' dgGral_Sorted only moves the TOTAL row when this field is set.
    ''' </summary>
    Dim totalRow As DataGridViewRow = Nothing
    Private totalEficienciaGral As Double
    Private totalEficienciaCredito As Double
    Dim cpbGral As CircularProgressBar = New CircularProgressBar
    Dim cpbCredito As CircularProgressBar = New CircularProgressBar
    Dim cpbDet As CircularProgressBar = New CircularProgressBar
    Dim dtObjPorSucursal As New DataTable("dtObjPorSucursal")
    Dim iSelectTab As Integer
    ''' <summary>
    ''' True while a list's SelectedIndexChanged handler sets its own check box. The check-box
    ''' handlers then return early instead of selecting or clearing the whole list again.
    ''' </summary>
    Dim aminlb As Boolean = False
    ''' <summary>
    ''' Scratch row that ValoresSelecciones fills before adding it to the target table.
    ''' </summary>
    Dim RowTemDetalle As DataRow

    Public Sub New()
        Try
            ' InitializeComponent() carga el diseño y los controles
            InitializeComponent()

            ' Activamos DoubleBuffered en el Form completo para reducir parpadeos
            Me.DoubleBuffered = True

            ' Y específicamente en el DataGridView
            SetDoubleBuffered(dgGral)
        Catch ex As Exception
            MessageBox.Show("Error en New(): " & ex.Message & vbCrLf & "Inner: " & If(ex.InnerException Is Nothing, "Sin inner", ex.InnerException.Message))
        End Try
    End Sub

    ''' <summary>
    ''' DoubleBuffered is a protected member of Control, so it is found and set through reflection;
    ''' if no such property exists, nothing happens.
    ''' </summary>
    Private Sub SetDoubleBuffered(ctrl As System.Windows.Forms.Control)
        Dim prop = ctrl.GetType().GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        If prop IsNot Nothing Then
            prop.SetValue(ctrl, True, Nothing)
        End If
    End Sub

    Private Sub frmObjPorVencer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            AddHandler CboMoneda.KeyPress, AddressOf Conexiones.NoEscribir

            FormateaGrid()

            opc = 1
            CambioTab(1)

            ' The selection tables are created before the lists are filled and selected, because
            ' the lists' SelectedIndexChanged handlers write into them.
            dtVtsRegiones = New DataTable("dtVtsRegiones")
            VOficina.CrearDtTempString(dtVtsRegiones)

            dtVtsZonas = New DataTable("dtVtsZonas")
            VOficina.CrearDtTempString(dtVtsZonas)

            dtVtsSucursales = New DataTable("dtVtsSucursales")
            VOficina.CrearDtTempString(dtVtsSucursales)

            dtVtsSegmentos = New DataTable("dtVtsSegmentos")
            VOficina.CrearDtTempString(dtVtsSegmentos)

            dtVtsCanales = New DataTable("dtVtsCanales")
            VOficina.CrearDtTempString(dtVtsCanales)

            Conexiones.pubRellenarSegmentosCanalaes(lbSegmentos, "SEGMENTO", True)
            Conexiones.pubRellenarSegmentosCanalaes(lbCanales, "CANAL", True)

            Conexiones.RellenarListaRegiones(lbRegion, Nothing)

            ' Regions are selected before zones and branches because the region handler refills
            ' the zone and branch lists, which would undo earlier selections there.
            VOficina.seleccionarTodo(lbSegmentos)
            VOficina.seleccionarTodo(lbCanales)
            VOficina.seleccionarTodo(lbRegion)
            VOficina.seleccionarTodo(lbZonas)
            VOficina.seleccionarTodo(lbSucursales)

            ' The start date is the first day of the current month at midnight, so a load on the
            ' 17th starts on day 1 of that month.
            DpFechaIni.Value = New Date(Now.Year, Now.Month, 1)
            CatalogosSAT.pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        Catch ex As Exception
            MessageBox.Show("Error en New(): " & ex.Message & vbCrLf & "Inner: " & If(ex.InnerException Is Nothing, "Sin inner", ex.InnerException.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Sizes the bar as a square with a side equal to the panel's client height and centres it
    ''' vertically. iOpt 1 puts it at x=80, iOpt 2 at x=210, and any other value aligns it to the
    ''' right edge. For a 300x60 panel and iOpt 3, the bar is 60x60 at (240, 0).
    ''' </summary>
    Private Sub CrearCircularProgressBar(cb As CircularProgressBar, panel As Panel, valor As Integer, color As Color, anchoLinea As Integer, iOpt As Integer)
        cb.Minimum = 0
        cb.Maximum = 100
        cb.Value = valor
        cb.LineWidth = anchoLinea
        cb.ProgressColor = color
        Dim Alto As Integer = panel.ClientSize.Height
        Dim Ancho As Integer = panel.ClientSize.Width
        cb.Size = New Size(Alto, Alto)
        If iOpt = 1 Then
            cb.Location = New Point(80, (Alto - cb.Height) \ 2)
        ElseIf iOpt = 2 Then
            cb.Location = New Point(210, (Alto - cb.Height) \ 2)
        Else
            cb.Location = New Point(Ancho - cb.Width, (Alto - cb.Height) \ 2)
        End If
        panel.Controls.Add(cb)
    End Sub

    Private Sub panelEncabezado_Paint(sender As Object, e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim r1 As Rectangle = dgGral.GetCellDisplayRectangle(0, -1, True)
        Dim r2 As Rectangle = dgGral.GetCellDisplayRectangle(7, -1, True)
        Dim r3 As Rectangle = dgGral.GetCellDisplayRectangle(12, -1, True)
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

    End Sub

    Sub FormateaGrid()
    End Sub

    ''' <summary>
    ''' Tab 1 shows the first page, blanks the second page's caption and enables the filter frame.
    ''' Tab 2 shows the second page and locks the filters. Any other value changes nothing.
    ''' </summary>
    Private Sub CambioTab(tab As Integer)
        Select Case tab
            Case 1
                iSelectTab = 1
                SSTab.SelectedIndex = 0
                TabPage2.Text = ""
                FrameConsultas.Enabled = True
            Case 2
                iSelectTab = 2
                SSTab.SelectedIndex = 1
                FrameConsultas.Enabled = False
        End Select
    End Sub

    Private Sub btn_Salir_Click(sender As Object, e As EventArgs)
        Dispose()
        Me.Close()
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        CheckForIllegalCrossThreadCalls = False
        _modalInicio.ShowDialog()
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
    End Sub

    Private Sub btn_exportar_Click(sender As Object, e As EventArgs)
        miBackWorker.IniciarModal(2)

        On Error GoTo Salir

        Cursor = Cursors.Default
        miBackWorker.CancelarModal()
        Exit Sub

Salir:
        miBackWorker.CancelarModal()
        Cursor = Cursors.Default
        MsgBox(Err.Description, vbOKOnly, "Error ( Exporta_a_Excel_ObjetivosPorVencerPorSucursal )")
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        CargarDatos()
    End Sub


    ''' <summary>
    ''' At least one branch must be selected. The button is disabled and the loading modal opened
    ''' until the Finally block, which closes the modal and re-enables the button whether the query
    ''' succeeds or fails.
    ''' </summary>
    Sub CargarDatos()
        Dim sFamilias, sMoneda As String
        Dim dt As DataTable

        sFamilias = ""

        If dtVtsSucursales.Rows.Count <= 0 Then
            MsgBox("Debes especificar al menos una Sucursal", MsgBoxStyle.Information, "Atencion!!")
            Exit Sub
        End If

        ' The currency code is trimmed and upper-cased before it is sent to the query.
        sMoneda = UCase(Trim(CStr(CboMoneda.SelectedValue)))

        cmdRefrescar.Enabled = False
        miBackWorker.IniciarModal(2)
        Try

        ' The old binding is dropped before the new table is bound.
        dgGral.DataSource = Nothing


        ' The family filter is always sent as an empty string. The two dates are formatted by
        ' Pub_FechayHora_Str with modes 1 and 2 for the start and end of the range.
        dt = Conexiones.ROP_SPR_Cobranza_EficienciaSemanal(dtVtsSegmentos, dtVtsCanales, dtVtsSucursales, sFamilias, sMoneda,
        Conexiones.Pub_FechayHora_Str(DpFechaIni.Value, 1),
        Conexiones.Pub_FechayHora_Str(DpFechaFin.Value, 2))

        dgGral.DataSource = dt

        LlenarGraficaLineal(ChartCumplimiento, dt)

        Text = My.Application.Info.ProductName & " (" & dt.Rows.Count & ") Registros Encontrados "

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( CargarDatos )")
        Finally
            miBackWorker.CancelarModal()

            cmdRefrescar.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Builds one line series per row, named from its "Sucursal" value. Every column after the
    ''' first becomes a point, with the column name on X and the cell value on Y. Column 0 is
    ''' therefore taken to be the branch name.
    ''' </summary>
    Public Sub LlenarGraficaLineal(chartControl As System.Windows.Forms.DataVisualization.Charting.Chart, dt As DataTable)
        If chartControl.ChartAreas.Count = 0 Then Exit Sub ' Mono's Chart takes no chart area (its Add is not implemented): nothing to plot there
        chartControl.Series.Clear()

        ' Definir ejes
        chartControl.ChartAreas(0).AxisX.Title = "Semana"
        chartControl.ChartAreas(0).AxisY.Title = "Eficiencia (%)"
        chartControl.ChartAreas(0).RecalculateAxesScale()

        ' Para cada fila (Sucursal), creamos una serie
        For Each row As DataRow In dt.Rows
            Dim sucursal As String = row("Sucursal").ToString
            ' Validación para evitar error si ya existe una serie con ese nombre
            If chartControl.Series.IndexOf(sucursal) >= 0 Then
                chartControl.Series.Remove(chartControl.Series(sucursal))
            End If

            Dim serie As New DataVisualization.Charting.Series(sucursal) With {
            .ChartType = DataVisualization.Charting.SeriesChartType.Line,
            .BorderWidth = 2
        }
            ' Iteramos todas las columnas de semanas (empezando con la primera después de "Sucursal")
            For i As Integer = 1 To dt.Columns.Count - 1
                Dim semanaNombre As String = dt.Columns(i).ColumnName
                ' The "%" sign is stripped and the text is parsed with the current culture, so
                ' "45.5%" plots as 45.5. Text that does not parse plots as 0.
                Dim valor As String = row(i).ToString().Replace("%", "").Trim()
                Dim porcentaje As Double = 0
                Double.TryParse(valor, porcentaje)
                serie.Points.AddXY(semanaNombre, porcentaje)
            Next

            chartControl.Series.Add(serie)
        Next
    End Sub

    ''' <summary>
    ''' Finds the first row whose ColSucursal value is "TOTAL" in any letter case, removes it and
    ''' adds it back so it ends up last after the sort.
    ''' </summary>
    Private Sub dgGral_Sorted(sender As Object, e As EventArgs) Handles dgGral.Sorted
        If totalRow IsNot Nothing Then
            Dim totalRowIndex As Integer = -1
            ' Recorremos el DataGridView para buscar la fila cuyo valor en la columna "Sucursal" es "TOTAL"
            For i As Integer = 0 To dgGral.Rows.Count - 1
                If UCase(dgGral.Rows(i).Cells("ColSucursal").Value.ToString()) = "TOTAL" Then
                    totalRowIndex = i
                    Exit For
                End If
            Next

            ' Si se encontró la fila TOTAL, la eliminamos y la reinsertamos al final
            If totalRowIndex >= 0 Then
                Dim totalRowTemp As DataGridViewRow = dgGral.Rows(totalRowIndex)
                dgGral.Rows.RemoveAt(totalRowIndex)
                dgGral.Rows.Add(totalRowTemp)
            End If
        End If
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The check box is set while aminlb is True, so its handler does not select or clear the list
    ''' again. It ends checked only when every region is selected.
    ''' </summary>
    Private Sub lbRegion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbRegion.SelectedIndexChanged
        aminlb = True
        ChkRegiones.Checked = False
        If lbRegion.SelectedItems.Count = 0 Then
            ChkRegiones.Checked = False
        End If
        If lbRegion.Items.Count = lbRegion.SelectedItems.Count Then
            ChkRegiones.Checked = True
        End If

        ' Regions, zones and branches are cleared together because the zone and branch lists are
        ' rebuilt from the new regions. Values are cut to their first 2 characters before they are
        ' used as filter keys.
        dtVtsRegiones.Rows.Clear()
        dtVtsZonas.Rows.Clear()
        dtVtsSucursales.Rows.Clear()
        ValoresSelecciones(dtVtsRegiones, lbRegion, 0, 2)        ' busquemos valores seleccionados
        Conexiones.RellenarListaZonas(lbZonas, dtVtsRegiones, Nothing)
        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)        ' busquemos valores seleccionados
        Conexiones.RellenarListaSucursales(lbSucursales, dtVtsZonas, Nothing)
        aminlb = False
        ' These run after aminlb is reset. If either box was checked, its handler runs and clears
        ' the selection in the zone or branch list, and also unchecks branches.
        ChkZonas.Checked = False
        ChkSucursales.Checked = False
    End Sub

    ''' <summary>
    ''' Adds one row per selected item and returns True if there was at least one. With opt 0 and
    ''' nLen &gt; 0, Mid keeps the first nLen characters, so nLen 2 turns "01 Norte" into "01". With
    ''' any other opt, an empty row is still added for each item.
    ''' </summary>
    Private Function ValoresSelecciones(dt As DataTable, lista As ListBox, opt As Integer, Optional nLen As Integer = 0) As Boolean
        Dim HayAlgunoSeleccionado As Boolean = False
        For Each item As String In lista.SelectedItems
            RowTemDetalle = dt.NewRow
            If opt = 0 Then
                If nLen > 0 Then
                    RowTemDetalle("valor") = Mid(item, 1, nLen)
                Else
                    RowTemDetalle("valor") = item
                End If
            End If
            dt.Rows.Add(RowTemDetalle)
            HayAlgunoSeleccionado = True
        Next
        Return HayAlgunoSeleccionado
    End Function

    ''' <summary>
    ''' Checking the box selects all regions and unchecking it clears them. Each change then
    ''' cascades through lbRegion_SelectedIndexChanged.
    ''' </summary>
    Private Sub ChkRegiones_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRegiones.CheckedChanged
        If aminlb = True Then Exit Sub

        If ChkRegiones.Checked = True Then
            VOficina.seleccionarTodo(lbRegion)
        Else
            lbRegion.ClearSelected()
        End If
        ChkZonas.Checked = False
        ChkSucursales.Checked = False
    End Sub

    Private Sub ChkSegmentos_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSegmentos.CheckedChanged
        If ChkSegmentos.Checked = True Then
            VOficina.seleccionarTodo(lbSegmentos)
        Else
            lbSegmentos.ClearSelected()
        End If
    End Sub

    Private Sub ChkCanales_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCanales.CheckedChanged
        If ChkCanales.Checked = True Then
            VOficina.seleccionarTodo(lbCanales)
        Else
            lbCanales.ClearSelected()
        End If
    End Sub

    Private Sub ChkZonas_CheckedChanged(sender As Object, e As EventArgs) Handles ChkZonas.CheckedChanged
        If aminlb = True Then Exit Sub

        If ChkZonas.Checked = True Then
            VOficina.seleccionarTodo(lbZonas)
        Else
            lbZonas.ClearSelected()
        End If
        ChkSucursales.Checked = False
    End Sub

    Private Sub ChkSucursales_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSucursales.CheckedChanged
        If aminlb = True Then Exit Sub

        If ChkSucursales.Checked = True Then
            VOficina.seleccionarTodo(lbSucursales)
        Else
            lbSucursales.ClearSelected()
        End If
    End Sub

    Private Sub lbSegmentos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbSegmentos.SelectedIndexChanged
        If lbSegmentos.SelectedItems.Count = 0 Then
            ChkSegmentos.Checked = False
        End If
        If lbSegmentos.Items.Count = lbSegmentos.SelectedItems.Count Then
            ChkSegmentos.Checked = True
        End If
        dtVtsSegmentos.Rows.Clear()
        ValoresSelecciones(dtVtsSegmentos, lbSegmentos, 0)        ' busquemos valores seleccionados
    End Sub

    Private Sub lbCanales_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbCanales.SelectedIndexChanged
        If lbCanales.SelectedItems.Count = 0 Then
            ChkCanales.Checked = False
        End If
        If lbCanales.Items.Count = lbCanales.SelectedItems.Count Then
            ChkCanales.Checked = True
        End If
        dtVtsCanales.Rows.Clear()
        ValoresSelecciones(dtVtsCanales, lbCanales, 0)        ' busquemos valores seleccionados
    End Sub

    ''' <summary>
    ''' Same guarded pattern as the region handler, one level down: the zone selection is rebuilt
    ''' with 2-character keys and the branch list is refilled from it.
    ''' </summary>
    Private Sub lbZonas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbZonas.SelectedIndexChanged
        aminlb = True
        ChkZonas.Checked = False
        If lbZonas.SelectedItems.Count = 0 Then
            ChkZonas.Checked = False
        End If
        If lbZonas.Items.Count = lbZonas.SelectedItems.Count Then
            ChkZonas.Checked = True
        End If

        dtVtsZonas.Rows.Clear()
        dtVtsSucursales.Rows.Clear()
        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)        ' busquemos valores seleccionados
        Conexiones.RellenarListaSucursales(lbSucursales, dtVtsZonas, Nothing)
        aminlb = False
        ChkSucursales.Checked = False
    End Sub

    ''' <summary>
    ''' The branch table is rebuilt with the full item text, with no truncation, and CargarDatos
    ''' checks this table before querying.
    ''' </summary>
    Private Sub lbSucursales_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbSucursales.SelectedIndexChanged
        aminlb = True
        ChkSucursales.Checked = False
        If lbSucursales.SelectedItems.Count = 0 Then
            ChkSucursales.Checked = False
        End If
        If lbSucursales.Items.Count = lbSucursales.SelectedItems.Count Then
            ChkSucursales.Checked = True
        End If

        dtVtsSucursales.Rows.Clear()
        ValoresSelecciones(dtVtsSucursales, lbSucursales, 0)        ' busquemos valores seleccionados
        aminlb = False
    End Sub

    ''' <summary>
    ''' Colours each non-branch cell by its percentage: below 10 is red, below 40 is tomato, below
    ''' 60 is orange, and 60 or more is dark green. For example, "35%" shows in tomato and exactly
    ''' 60 shows green. Text that does not parse keeps its default colour.
    ''' </summary>
    Private Sub dgGral_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgGral.CellFormatting
        Dim dgv = DirectCast(sender, DataGridView)

        ' Se salta la columna "Sucursal"
        If dgv.Columns(e.ColumnIndex).Name.ToUpper().Contains("SUCURSAL") Then
            Return
        End If

        ' Si la celda tiene un valor, lo transformamos a Double para comparar con 10, 40, 60, etc.
        If e.Value IsNot Nothing Then
            Dim textoPorcentaje As String = e.Value.ToString().Replace("%", "").Trim()
            Dim valor As Double = 0
            If Double.TryParse(textoPorcentaje, valor) Then
                Select Case valor
                    Case Is < 10
                        e.CellStyle.ForeColor = Color.Red
                    Case Is < 40
                        e.CellStyle.ForeColor = Color.Tomato    ' naranja rojizo
                    Case Is < 60
                        e.CellStyle.ForeColor = Color.Orange
                    Case Else        'Verde 
                        e.CellStyle.ForeColor = Color.DarkGreen
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' A successful export also falls through to Err_Exportar, so CancelarModal runs a second time.
    ''' The Err.Number check keeps the message box for real errors only. Nothing happens when the
    ''' grid has no rows.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If dgGral.Rows.Count > 0 Then
            If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbYesNo + vbQuestion, "Exportar a Excel") = MsgBoxResult.Yes Then
                On Error GoTo Err_Exportar
                miBackWorker.IniciarModal(2)
                Conexiones.Exporta_a_Excel(dgGral)
                miBackWorker.CancelarModal()
            End If
Err_Exportar:      miBackWorker.CancelarModal()
            If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "Error ( Exporta_a_Excel )")
        End If

    End Sub
End Class
