' Loads the per-branch detail of reprogrammed collection objectives into the detail grid and a
' top-five balance bar chart, and keeps the region, zone, branch, segment and channel filter lists
' in step with their "select all" check boxes. Selecting a region refills the zone list and
' selecting a zone refills the branch list. The current selections are copied into the dtVts
' tables at each step. The shared flag aminlb is raised while a list handler adjusts its check
' box, so the check-box handlers do not select all items or clear the list in return. Tab changes
' are blocked unless iSelectTab is 1, and the form also handles Excel export, bordered header
' panels and re-placing the circular progress bars on resize.
Imports torreVio.CircularProgressBar

Partial Public Class frmObjReprogramados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queries the detail data set for one branch, using the consolidated flag, the chosen currency
    ''' and the start and end dates, and fills dgDetalle from the first table and the chart from the
    ''' second. The refresh button stays disabled and the modal progress stays open while this runs.
    ''' </summary>
    Public Sub CargarDatosDetalle(Sucursal As String)
        Dim strMonedaBusqueda As String
        ' The currency code is trimmed and upper-cased before it is sent, so " mxn " from the
        ' combo is searched as "MXN".
        strMonedaBusqueda = UCase(Trim(CboMoneda.SelectedValue))
        cmdRefrescar.Enabled = False
        miBackWorker.IniciarModal(2)
        Dim _Datos As DataSet = Conexiones.ROP_SPR_Cobranza_ObjPorReprogramadosSucursalDetalle(Me.chkConsolidado.Checked, Sucursal, strMonedaBusqueda, Pub_FechayHora_Str(DpFechaIni.Value, 1), Pub_FechayHora_Str(DpFechaFin.Value, 2))
        ' Counts the rows added so the window title can report them; it stays 0 when the query
        ' returns no tables.
        Dim iRow As Integer = 0

        With dgDetalle
            ' Clearing first makes each load replace the previous branch's rows instead of
            ' appending to them.
            .Rows.Clear()

            If Not _Datos Is Nothing AndAlso _Datos.Tables.Count > 0 Then

                Dim DTInfo As DataTable = _Datos.Tables(0)

                For Each r As DataRow In DTInfo.Rows
                    ' Text columns are trimmed and numeric columns are added as Double values
                    ' rather than text. Each Add raises dgDetalle_RowsAdded, which colours the
                    ' status-days cell of the new row.
                    .Rows.Add(
                        Trim(r("Id_Cliente")),
                        Trim(r("Nombre")),
                        Trim(r("Estatus")),
                        Trim(r("Cve_Documento")),
                        Trim(r("FechaFactura")),
                        Trim(r("FechaVence")),
                        Trim(r("FechaPago")),
                        Trim(r("EstatusDias")),
                        Trim(r("Responsable")),
                        Trim(r("Vendedor")),
                        CDbl(r("DV")),
                        CDbl(r("DC")),
                        CDbl(r("TotalFactura")),
                        CDbl(r("SaldoV")),
                        CDbl(r("CobranzaNormal")),
                        CDbl(r("NCR")),
                        CDbl(r("TotalCobranza")),
                        CDbl(r("SaldoPendiente")),
                        Trim(r("Observaciones"))
                    )
                    iRow += 1
                Next

                ' The second table supplies the chart; the Series(0) clear on the next line runs
                ' even when that table is empty, so a branch with no top balances leaves an empty
                ' chart rather than the previous branch's bars.
                Dim DTInfoTop As DataTable = _Datos.Tables(1)
                If ChartHighSaldoCli.Series.Count > 0 Then ChartHighSaldoCli.Series(0).Points.Clear() ' Mono's Chart takes no Series

                ' === Gráfico Top 5 Saldos ===
                If DTInfoTop.Rows.Count > 0 AndAlso ChartHighSaldoCli.Series.Count > 0 Then ' Mono's Chart takes no Series
                    ' Sorts descending, so the chart shows the five highest outstanding balances.
                    ' Take(5) also keeps i within the five entries of coloresClaros below; a
                    ' longer colour list or a larger Take must change together.
                    Dim dtSorted = DTInfoTop.AsEnumerable().OrderByDescending(Function(r) Convert.ToDecimal(r("SaldoPendiente"))).Take(5).ToList()
                    Dim coloresClaros As New List(Of Color) From {
                        System.Drawing.ColorTranslator.FromHtml("#FFFDD0"),
                        System.Drawing.ColorTranslator.FromHtml("#FFFFCC"),
                        System.Drawing.ColorTranslator.FromHtml("#FFFFBA"),
                        System.Drawing.ColorTranslator.FromHtml("#FFDFBA"),
                        System.Drawing.ColorTranslator.FromHtml("#FFB3BA")}

                    ' El Chart debe tener su ChartArea y Series predefinidos por el diseñador, o añadirlos por código
                    Dim serieTopSaldo As DataVisualization.Charting.Series = ChartHighSaldoCli.Series(0)
                    ' Because the points start empty, the i-th AddXY lands at index i, which is
                    ' what lets the loop read the point back with Points(i).
                    serieTopSaldo.Points.Clear()
                    ' Titles are removed on every load so they do not pile up across refreshes.
                    ChartHighSaldoCli.Titles.Clear()
                    serieTopSaldo("BarLabelStyle") = "Right"
                    serieTopSaldo("LabelStyle") = "Right"

                    For i As Integer = 0 To dtSorted.Count - 1
                        Dim row = dtSorted(i)
                        Dim nombre As String = row("Nombre").ToString()
                        ' Names longer than 25 characters are cut to 15 characters plus an
                        ' ellipsis. A 30-character name becomes 15 characters and "…", while a
                        ' 25-character name is kept whole; the tooltip below still shows the full
                        ' name.
                        Dim nombreCorto As String = If(nombre.Length > 25, nombre.Substring(0, 15) & "…", nombre)
                        Dim saldo As Decimal = Convert.ToDecimal(row("SaldoPendiente"))

                        serieTopSaldo.Points.AddXY(nombreCorto, saldo)
                        Dim dp = serieTopSaldo.Points(i)
                        dp.ToolTip = $"{nombre} - ${saldo:N2}"
                        ' With "#,##0.##", 12345.5 shows as "12,345.5" and 1000 as "1,000", while
                        ' the tooltip uses N2 and shows "12,345.50".
                        dp.Label = saldo.ToString("#,##0.##") ' Muestra el número sin símbolo
                        dp.LabelForeColor = Color.Maroon
                        dp.Font = New Font("Arial", 8, FontStyle.Bold)

                        ' The colour list is indexed by position, so the highest balance gets the
                        ' first colour and the fifth gets the last.
                        dp.Color = coloresClaros(i) ' Asignar color claro a cada barra
                    Next
                    ' Margins, grid lines, tick marks and Y-axis labels are all switched off; each
                    ' bar carries its own value label, so the Y scale is not needed.
                    With ChartHighSaldoCli.ChartAreas(0)
                        .AxisX.IsMarginVisible = False
                        .AxisY.IsMarginVisible = False

                        .AxisX.MajorGrid.Enabled = False
                        .AxisY.MajorGrid.Enabled = False
                        .AxisX.MajorTickMark.Enabled = False ' Sin marca en eje X
                        .AxisY.MajorTickMark.Enabled = False
                        .AxisY.LabelStyle.Enabled = False

                    End With
                End If

            End If
        End With
        ' For 12 loaded rows the title reads the product name followed by " (12) Registros
        ' Encontrados ".
        Me.Text = My.Application.Info.ProductName & " (" & iRow & ") Registros Encontrados "

        ' Closing the modal and re-enabling the button here balances the IniciarModal call and the
        ' disabled button at the start of the method.
        miBackWorker.CancelarModal()
        cmdRefrescar.Enabled = True
    End Sub
    ''' <summary>
    ''' Draws a 2-pixel red frame around the top menu panel on every repaint; subtracting 1 from
    ''' width and height keeps the right and bottom edges on the last visible pixel.
    ''' </summary>
    Private Sub TLP_MenuSuperior_Paint(sender As Object, e As PaintEventArgs) Handles TLP_MenuSuperior.Paint

        Dim borderColor As Color = System.Drawing.Color.Red ' Color del borde
        Dim borderWidth As Integer = 2 ' Ancho del borde
        Using pen As New System.Drawing.Pen(borderColor, borderWidth)
            e.Graphics.DrawRectangle(pen, 0, 0, Me.TLP_MenuSuperior.Width - 1, Me.TLP_MenuSuperior.Height - 1)
        End Using
    End Sub

    ''' <summary>
    ''' Same red frame as the general menu panel, drawn for the detail menu panel.
    ''' </summary>
    Private Sub TLP_MenuSuperiorDet_Paint(sender As Object, e As PaintEventArgs) Handles TLP_MenuSuperiorDet.Paint
        Dim borderColor As Color = System.Drawing.Color.Red ' Color del borde
        Dim borderWidth As Integer = 2 ' Ancho del borde
        Using pen As New System.Drawing.Pen(borderColor, borderWidth)
            e.Graphics.DrawRectangle(pen, 0, 0, Me.TLP_MenuSuperiorDet.Width - 1, Me.TLP_MenuSuperiorDet.Height - 1)
        End Using
    End Sub
    Private Sub CmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs once for every row added through Rows.Add in CargarDatosDetalle and colours only the
    ''' ColEstatusDias cell of that row. The match ignores case and surrounding spaces, and any
    ''' status not listed keeps the light yellow default.
    ''' </summary>
    Private Sub dgDetalle_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgDetalle.RowsAdded
        If e.RowIndex >= 0 Then
            Dim cellValue As Object = dgDetalle.Rows(e.RowIndex).Cells("ColEstatusDias").Value
            If cellValue IsNot Nothing Then
                Dim defaultBackColor As Color = Color.LightYellow ' Color por defecto
                Select Case UCase(Trim(cellValue))
                    Case "POR VENCER 01-07"
                        defaultBackColor = System.Drawing.Color.FromArgb(255, 239, 213)   ' PapayaWhip (Muy Claro )
                    Case "POR VENCER 08-15"
                        defaultBackColor = System.Drawing.Color.FromArgb(255, 222, 173)   ' NavajoWhite (Muy Claro )
                    Case "POR VENCER 16-30"
                        defaultBackColor = System.Drawing.Color.FromArgb(255, 160, 122)  ' lightOrange (lightSalmon )
                    Case "POR VENCER 31-45"
                        defaultBackColor = System.Drawing.Color.FromArgb(255, 99, 71)   ' tomato (Tomate)
                    Case "POR VENCER MÁS 45"
                        defaultBackColor = System.Drawing.Color.FromArgb(255, 69, 0)   ' orangeRed (Rojo anaranjado )
                End Select
                ' Asignar el color de fondo y el color de letra a la celda
                dgDetalle.Rows(e.RowIndex).Cells("ColEstatusDias").Style.BackColor = defaultBackColor
                dgDetalle.Rows(e.RowIndex).Cells("ColEstatusDias").Style.ForeColor = Color.DarkBlue
            End If
        End If
    End Sub
    ''' <summary>
    ''' Cancels every tab change unless iSelectTab is 1. An allowed change resets it to 0, so each
    ''' permit covers exactly one switch and clicking the tab headers does nothing on its own.
    ''' </summary>
    Private Sub SSTab_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SSTab.Selecting
        Select Case iSelectTab
            Case 1
                e.Cancel = False
                iSelectTab = 0
            Case Else
                e.Cancel = True
        End Select
    End Sub

    Private Sub CmdRegresar_Click(sender As System.Object, e As System.EventArgs) Handles CmdRegresar.Click
        CambioTab(1)
    End Sub
    ''' <summary>
    ''' Rebuilds the cascade whenever the region selection changes: region codes go to
    ''' dtVtsRegiones, the zone list is refilled from them, and the zone selection that remains is
    ''' copied before the branch list is refilled.
    ''' </summary>
    Private Sub lbRegion_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lbRegion.SelectedIndexChanged
        ' While aminlb is True the check-box handlers do nothing, so setting ChkRegiones here only
        ' mirrors the selection state. An empty list counts as fully selected and leaves the box
        ' checked.
        aminlb = True
        ChkRegiones.Checked = False
        If lbRegion.SelectedItems.Count = 0 Then
            ChkRegiones.Checked = False
        End If
        If lbRegion.Items.Count = lbRegion.SelectedItems.Count Then
            ChkRegiones.Checked = True
        End If

        Call dtVtsRegiones.Rows.Clear()
        Call dtVtsZonas.Rows.Clear()
        Call dtVtsSucursales.Rows.Clear()

        ' Stores only the first 2 characters of each selected region, so an item such as "01
        ' Norte" is stored as "01".
        Call ValoresSelecciones(dtVtsRegiones, lbRegion, 0, 2)
        Call Conexiones.RellenarListaZonas(lbZonas, dtVtsRegiones, Nothing)
        Call ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)
        Call Conexiones.RellenarListaSucursales(lbSucursales, dtVtsZonas, Nothing)
        aminlb = False
        ' These run after aminlb is cleared, so if either box was checked its handler runs and
        ' clears the matching list's selection.
        ChkZonas.Checked = False
        ChkSucursales.Checked = False
    End Sub
    ''' <summary>
    ''' Adds one row to dt for each selected item and returns True if at least one row was added.
    ''' With opt 0 the "valor" column holds the item text, cut to nLen characters when nLen is
    ''' greater than 0; any other opt adds rows with "valor" left unset. Items must be strings, and
    ''' the new row is held in the form-level RowTemDetalle rather than a local.
    ''' </summary>
    Private Function ValoresSelecciones(dt As DataTable, lista As Windows.Forms.ListBox, opt As Integer, Optional nLen As Integer = 0) As Boolean
        Dim band As Boolean = False
        For Each item As String In lista.SelectedItems()
            RowTemDetalle = dt.NewRow
            If opt = 0 Then
                If nLen > 0 Then
                    RowTemDetalle("valor") = Mid(item, 1, nLen)
                Else
                    RowTemDetalle("valor") = item
                End If
            End If
            dt.Rows.Add(RowTemDetalle)
            band = True
        Next
        Return band
    End Function
    ''' <summary>
    ''' Acts only on user clicks, since the list handlers raise aminlb while they change this box.
    ''' Checking selects every region, and unchecking clears them; either way the zone and branch
    ''' boxes are reset.
    ''' </summary>
    Private Sub ChkRegiones_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkRegiones.CheckedChanged
        If Not aminlb Then
            If ChkRegiones.Checked Then
                Call VOficina.seleccionarTodo(lbRegion)
            Else
                lbRegion.ClearSelected()
            End If
            ChkZonas.Checked = False
            ChkSucursales.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Segments and channels have no aminlb guard. When their list handlers check the box because
    ''' every item is selected, this handler runs and selects all again, which leaves the selection
    ''' unchanged.
    ''' </summary>
    Private Sub ChkSegmentos_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkSegmentos.CheckedChanged
        If ChkSegmentos.Checked Then
            Call VOficina.seleccionarTodo(lbSegmentos)
        Else
            lbSegmentos.ClearSelected()
        End If
    End Sub
    Private Sub ChkCanales_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkCanales.CheckedChanged
        If ChkCanales.Checked Then
            Call VOficina.seleccionarTodo(lbCanales)
        Else
            lbCanales.ClearSelected()
        End If
    End Sub
    Private Sub ChkZonas_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkZonas.CheckedChanged
        If Not aminlb Then
            If ChkZonas.Checked Then
                Call VOficina.seleccionarTodo(lbZonas)
            Else
                lbZonas.ClearSelected()
            End If
            ChkSucursales.Checked = False
        End If
    End Sub
    Private Sub ChkSucursales_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkSucursales.CheckedChanged
        If Not aminlb Then
            If ChkSucursales.Checked Then
                Call VOficina.seleccionarTodo(lbSucursales)
            Else
                lbSucursales.ClearSelected()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Segment values are stored as the full item text, since no length is passed to
    ''' ValoresSelecciones.
    ''' </summary>
    Private Sub lbSegmentos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbSegmentos.SelectedIndexChanged
        If lbSegmentos.SelectedItems.Count = 0 Then
            ChkSegmentos.Checked = False
        End If
        If lbSegmentos.Items.Count = lbSegmentos.SelectedItems.Count Then
            ChkSegmentos.Checked = True
        End If

        Call dtVtsSegmentos.Rows.Clear()
        Call ValoresSelecciones(dtVtsSegmentos, lbSegmentos, 0)

    End Sub
    Private Sub lbCanales_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lbCanales.SelectedIndexChanged
        If lbCanales.SelectedItems.Count = 0 Then
            ChkCanales.Checked = False
        End If
        If lbCanales.Items.Count = lbCanales.SelectedItems.Count Then
            ChkCanales.Checked = True
        End If

        Call dtVtsCanales.Rows.Clear()
        Call ValoresSelecciones(dtVtsCanales, lbCanales, 0)

    End Sub
    ''' <summary>
    ''' Same pattern as the region handler one level down: the selected zone codes are cut to 2
    ''' characters and used to refill the branch list, and then the branch box is reset once aminlb
    ''' is cleared.
    ''' </summary>
    Private Sub lbZonas_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lbZonas.SelectedIndexChanged
        aminlb = True
        ChkZonas.Checked = False
        If lbZonas.SelectedItems.Count = 0 Then
            ChkZonas.Checked = False
        End If
        If lbZonas.Items.Count = lbZonas.SelectedItems.Count Then
            ChkZonas.Checked = True
        End If

        Call dtVtsZonas.Rows.Clear()
        Call dtVtsSucursales.Rows.Clear()

        Call ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)
        Call Conexiones.RellenarListaSucursales(lbSucursales, dtVtsZonas, Nothing)
        aminlb = False
        ChkSucursales.Checked = False
    End Sub

    ''' <summary>
    ''' Branch values are stored in full; this is the last level of the cascade, so nothing else is
    ''' refilled.
    ''' </summary>
    Private Sub lbSucursales_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lbSucursales.SelectedIndexChanged
        aminlb = True
        ChkSucursales.Checked = False
        If lbSucursales.SelectedItems.Count = 0 Then
            ChkSucursales.Checked = False
        End If
        If lbSucursales.Items.Count = lbSucursales.SelectedItems.Count Then
            ChkSucursales.Checked = True
        End If

        Call dtVtsSucursales.Rows.Clear()
        Call ValoresSelecciones(dtVtsSucursales, lbSucursales, 0)
        aminlb = False
    End Sub
    ''' <summary>
    ''' Exports the general grid only when it has rows and the user answers Yes. Any error raised
    ''' after On Error jumps to Salir, which closes the modal and shows Err.Description; on the
    ''' normal path Err.Number is 0, so no message appears.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If dgGral.Rows.Count > 0 Then
            If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = vbYes Then
                On Error GoTo Salir
                miBackWorker.IniciarModal(2)
                Exporta_a_Excel(dgGral)
                miBackWorker.CancelarModal()
            End If
Salir:
            miBackWorker.CancelarModal()
            If Err.Number <> 0 Then MsgBox("No se pudo exportar a Excel: " & Err.Description, MsgBoxStyle.Exclamation, "Exportar a Excel")
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the general export, applied to the detail grid.
    ''' </summary>
    Private Sub Btn_ExportaDet_Excel_Click(sender As Object, e As EventArgs) Handles Btn_ExportaDet_Excel.Click
        If dgDetalle.Rows.Count > 0 Then
            If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = vbYes Then
                On Error GoTo Salir
                miBackWorker.IniciarModal(2)
                Conexiones.Exporta_a_Excel(dgDetalle)
                miBackWorker.CancelarModal()
            End If
Salir:
            miBackWorker.CancelarModal()
            If Err.Number <> 0 Then MsgBox("No se pudo exportar a Excel: " & Err.Description, MsgBoxStyle.Exclamation, "Exportar a Excel")
        End If
    End Sub

    ''' <summary>
    ''' Both circular bars are placed again in their panels on every resize, and each call passes
    ''' the bar's own current Value back in.
    ''' </summary>
    Private Sub frmObjReprogramados_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        AgregaCircularBar(Me.cpb, Me.pnlGrafica_Gral, Me.cpb.Value, System.Drawing.Color.DodgerBlue, 10, 1)
        AgregaCircularBar(Me.cpbDet, Me.pnlGrafica_Det, Me.cpbDet.Value, System.Drawing.Color.DodgerBlue, 10, 3)
    End Sub

End Class
