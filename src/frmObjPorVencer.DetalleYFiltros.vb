' Drives the detail tab and the filter lists of a form that reports invoices coming due and how
' they were collected, by branch. Double-clicking a branch row in the summary grid copies its
' figures into the detail boxes and calls CargarDatosDetalle. That method fills dgDetalle from the
' first table of a stored-procedure dataset and a top-five chart from the second, and then the
' form switches tabs. The region, zone and branch lists cascade into one another and copy their
' selections into the dtVts tables, while the aminlb flag keeps the "select all" boxes from firing
' back while the lists update them. Tab changes the user makes are blocked unless iSelectTab is 1.
Imports torreVio.Conexiones
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing
Imports System.Linq
Partial Public Class frmObjPorVencer
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Queries one branch's detail using the consolidated flag, the CboMoneda value (trimmed and
    ''' upper-cased) and both date pickers formatted by Pub_FechayHora_Str in modes 1 and 2. Refresh
    ''' stays disabled and the wait dialog stays open for the whole load, and both are restored at
    ''' the end of the method even when no data comes back.
    ''' </summary>
    Public Sub CargarDatosDetalle(ByVal Sucursal As String)
        Dim sMoneda As String
        sMoneda = UCase(Trim(CboMoneda.SelectedValue))

        cmdRefrescar.Enabled = False
        miBackWorker.IniciarModal(2)

        Dim dts As DataSet = ROP_SPR_Cobranza_ObjPorVencerSucursalDetalle(chkConsolidado.Checked, Sucursal, sMoneda, Pub_FechayHora_Str(DpFechaIni.Value, 1), Pub_FechayHora_Str(DpFechaFin.Value, 2))
        ' Counts the rows added to the grid for the form caption; it stays 0 when the dataset is
        ' Nothing or has no tables.
        Dim i As Integer = 0
        ' The grid is cleared before the dataset check, so an empty result leaves an empty grid
        ' instead of the previous branch's rows.
        Me.dgDetalle.Rows.Clear()
        If Not dts Is Nothing AndAlso dts.Tables().Count > 0 Then

            Dim dt As DataTable = dts.Tables(0)
            For Each row As DataRow In dt.Rows

                ' Text columns are trimmed and numeric columns go through CDbl. The argument order
                ' must match the grid's column order, and each add raises dgDetalle_RowsAdded to
                ' colour the row's day-bucket cell.
                dgDetalle.Rows.Add(Trim(row("Id_Cliente").ToString), Trim(row("Nombre").ToString), _
                                   Trim(row("Estatus").ToString), Trim(row("Cve_Documento").ToString), Trim(row("FechaFactura").ToString), _
                                   Trim(row("FechaVence").ToString), Trim(row("FechaPago").ToString), Trim(row("EstatusDias").ToString), _
                                   Trim(row("Responsable").ToString), Trim(row("Vendedor").ToString), _
                                   CDbl(row("DPV")), CDbl(row("DC")), CDbl(row("TotalFactura")), _
                                   CDbl(row("SaldoPV")), CDbl(row("CobranzaNormal")), CDbl(row("CobranzaContado")), CDbl(row("CobranzaAnticipada")), CDbl(row("NCR")), CDbl(row("TotalCobranza")), CDbl(row("SaldoPendiente")), Trim(row("Observaciones").ToString))

                i = i + 1

            Next

            ' The second result table feeds the chart of largest pending balances.
            Dim dt2 As DataTable = dts.Tables(1)
            If ChartHighSaldoCli.Series.Count > 0 Then ChartHighSaldoCli.Series(0).Points.Clear() ' Mono's Chart takes no Series

            If dt2.Rows.Count > 0 AndAlso ChartHighSaldoCli.Series.Count > 0 Then ' Mono's Chart takes no Series

                ' Sorting descending and taking five charts the five customers with the largest
                ' pending balances in the second result table. If there are fewer than five rows,
                ' fewer bars are drawn.
                Dim miCliente = (From r In dt2.AsEnumerable()
                   Order By Convert.ToDecimal(r.Item("SaldoPendiente")) Descending
                   Take 5).ToList()
                ' One fill colour per bar, picked by index j; Take 5 keeps j within these five
                ' entries.
                Dim colores As New List(Of Color) From {
    Color.FromArgb(255, 255, 208),   ' #FFFFD0
    Color.FromArgb(245, 255, 186),   ' #F5FFBA
    Color.FromArgb(224, 255, 186),   ' #E0FFBA
    Color.FromArgb(199, 255, 186),   ' #C7FFBA
    Color.FromArgb(179, 255, 186)    ' #B3FFBA
}
                With ChartHighSaldoCli.Series(0)
                    .Points.Clear()
                    ' Titles are removed on every load and none are added back here.
                    ChartHighSaldoCli.Titles.Clear()
                    ' These custom properties place each value label to the right of its bar.
                    .Item("BarLabelStyle") = "Right"
                    .Item("LabelStyle") = "Right"
                    For j As Integer = 0 To miCliente.Count - 1
                        Dim cliente = miCliente(j)
                        Dim nombreCompleto = cliente.Item("Nombre").ToString
                        ' Names longer than 25 characters are cut to their first 15 plus an
                        ' ellipsis, so a 30-character name shows as 16 characters, while a
                        ' 20-character name is shown whole. The tooltip keeps the full name.
                        Dim nombreLabel = If(nombreCompleto.Length > 25, nombreCompleto.Substring(0, 15) & "…", nombreCompleto)
                        Dim saldo = Convert.ToDecimal(cliente.Item("SaldoPendiente"))
                        .Points.AddXY(nombreLabel, saldo)
                        ' Points(j) is the point AddXY just created, because the series was
                        ' cleared above and points are added in loop order.
                        With .Points(j)
                            .ToolTip = $"{nombreCompleto} - ${saldo:N2}"
                            ' The format drops trailing zero decimals: 1234.5 shows as 1,234.5 and
                            ' 1234 shows as 1,234.
                            .Label = saldo.ToString("#,##0.##")
                            .Font = New Font("Arial", 8, FontStyle.Bold)
                            .LabelForeColor = Color.Black
                            .Color = colores(j)
                        End With

                    Next
                End With
                ' Margins, grid lines, tick marks and Y labels are turned off, so only the bars,
                ' their names and their value labels remain.
                With ChartHighSaldoCli.ChartAreas(0)
                    .AxisX.IsMarginVisible = False
                    .AxisY.IsMarginVisible = False
                    .AxisX.MajorGrid.Enabled = False
                    .AxisY.MajorGrid.Enabled = False
                    .AxisX.MajorTickMark.Enabled = False
                    .AxisY.MajorTickMark.Enabled = False
                    .AxisY.LabelStyle.Enabled = False
                End With
            End If

        End If

        ' With 12 rows loaded, the caption reads the product name followed by " (12) Registros
        ' Encontrados ".
        Me.Text = My.Application.Info.ProductName & " (" & i & ") Registros Encontrados "
        miBackWorker.CancelarModal()
        cmdRefrescar.Enabled = True
    End Sub
    ''' <summary>
    ''' Anchors a callout showing sAnotation to point i of chart1's first series. chart1 is typed
    ''' Object, so Series and Annotations are resolved late-bound at run time, and i must be an
    ''' existing point index.
    ''' </summary>
    Private Sub CreateAnnoation(ByVal chart1 As Object, ByVal i As Integer, ByVal sAnotation As String, ByVal bcolor As Color)

        Dim CallOut143 As New CalloutAnnotation()
        CallOut143.Text = sAnotation
        CallOut143.BackColor = Color.Black
        CallOut143.LineColor = Color.Maroon
        CallOut143.ForeColor = bcolor
        CallOut143.AnchorOffsetY = 3.0
        CallOut143.AnchorOffsetX = 1.0
        CallOut143.AnchorDataPoint = chart1.Series(0).Points(i)
        chart1.Annotations.Add(CallOut143)

    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Colours the day-bucket cell of each new row by matching its trimmed, upper-cased text; text
    ''' matching no case keeps LightYellow. Rows come in one at a time from CargarDatosDetalle with
    ''' their values already set.
    ''' </summary>
    Private Sub dgDetalle_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgDetalle.RowsAdded
        If e.RowIndex >= 0 Then

            ' Obtener el valor de la celda
            Dim estatus = dgDetalle.Rows(e.RowIndex).Cells("ColEstatusDias").Value
            ' A row with no value in that cell is left unstyled.
            If estatus Is Nothing Then Exit Sub

            Dim colorFondo As Color = Color.LightYellow ' Color por defecto
            ' Definir el color según el estado
            Select Case UCase(Trim(estatus))
                Case "POR VENCER 01-07"
                    colorFondo = Color.LightYellow
                Case "POR VENCER 08-15"
                    colorFondo = Color.Yellow
                Case "POR VENCER 16-30"
                    colorFondo = Color.MintCream
                Case "POR VENCER 31-45"
                    colorFondo = Color.LightGreen
                Case "POR VENCER MÁS 45"
                    colorFondo = Color.Green
            End Select

            ' Cambiar el color de fondo de la celda
            dgDetalle.Rows(e.RowIndex).Cells("ColEstatusDias").Style.BackColor = colorFondo
            dgDetalle.Rows(e.RowIndex).Cells("ColEstatusDias").Style.ForeColor = Color.DarkBlue
        End If
    End Sub

    ''' <summary>
    ''' Cancels tab changes unless iSelectTab is 1. Resetting the flag to 0 lets exactly one change
    ''' through each time it is set.
    ''' </summary>
    Private Sub SSTab_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SSTab.Selecting
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub CmdRegresar_Click(sender As Object, e As EventArgs) Handles CmdRegresar.Click
        CambioTab(1)
    End Sub

    ''' <summary>
    ''' Sets aminlb so that setting ChkRegiones here does not make its handler reselect or clear the
    ''' list. The box ends checked only when every region is selected. The region and zone tables
    ''' are then rebuilt from the first two characters of each selected item, and the zone and
    ''' branch lists are refilled level by level.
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

        dtVtsRegiones.Rows.Clear()
        dtVtsZonas.Rows.Clear()
        dtVtsSucursales.Rows.Clear()

        ValoresSelecciones(dtVtsRegiones, lbRegion, 0, 2)
        RellenarListaZonas(lbZonas, dtVtsRegiones, Nothing)
        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)
        RellenarListaSucursales(lbSucursales, dtVtsZonas, Nothing)
        aminlb = False

        ' These run after aminlb is lowered, so if either box was checked its handler now clears
        ' that list's selection.
        ChkZonas.Checked = False
        ChkSucursales.Checked = False

    End Sub

    ''' <summary>
    ''' Appends one row per selected item to dt, using the form-level RowTemDetalle as the scratch
    ''' row. The text goes into column valor, cut to nLen characters when nLen is positive ("ABCD"
    ''' with nLen 2 stores "AB"). When opt is not 0, rows are added with valor unset. Returns False
    ''' when nothing is selected. Callers clear dt first because this only appends.
    ''' </summary>
    Private Function ValoresSelecciones(ByVal dt As DataTable, ByVal lista As ListBox, ByVal opt As Integer, Optional ByVal nLen As Integer = 0) As Boolean

        Dim sTemp As String
        Dim lselecciono As Boolean = False
        For Each sTemp In lista.SelectedItems
            RowTemDetalle = dt.NewRow
            If opt = 0 Then
                If nLen > 0 Then
                    RowTemDetalle("valor") = Mid(sTemp, 1, nLen)
                Else
                    RowTemDetalle("valor") = sTemp
                End If
            End If

            dt.Rows.Add(RowTemDetalle)
            lselecciono = True
        Next

        Return lselecciono

    End Function

    ''' <summary>
    ''' Skipped while aminlb is set, so checks made by the list handler do not select or clear the
    ''' list again. A user's check selects every region, and unchecking clears them.
    ''' </summary>
    Private Sub ChkRegiones_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRegiones.CheckedChanged
        If aminlb = True Then
            Exit Sub
        End If
        If ChkRegiones.Checked Then
            seleccionarTodo(lbRegion)
        Else
            lbRegion.ClearSelected()
        End If
        ChkZonas.Checked = False
        ChkSucursales.Checked = False
    End Sub

    ''' <summary>
    ''' Segments and channels have no dependent lists, so this box and the channel box are not
    ''' guarded by aminlb.
    ''' </summary>
    Private Sub ChkSegmentos_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSegmentos.CheckedChanged
        If ChkSegmentos.Checked Then
            seleccionarTodo(lbSegmentos)
        Else
            lbSegmentos.ClearSelected()
        End If
    End Sub

    Private Sub ChkCanales_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCanales.CheckedChanged
        If ChkCanales.Checked Then
            seleccionarTodo(lbCanales)
        Else
            lbCanales.ClearSelected()
        End If
    End Sub

    ''' <summary>
    ''' A change in zones makes the branch choice stale, so the branch box is unchecked too.
    ''' </summary>
    Private Sub ChkZonas_CheckedChanged(sender As Object, e As EventArgs) Handles ChkZonas.CheckedChanged
        If aminlb = True Then
            Exit Sub
        End If
        If ChkZonas.Checked Then
            seleccionarTodo(lbZonas)
        Else
            lbZonas.ClearSelected()
        End If
        ChkSucursales.Checked = False
    End Sub

    Private Sub ChkSucursales_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSucursales.CheckedChanged
        If aminlb = True Then
            Exit Sub
        End If
        If ChkSucursales.Checked Then
            seleccionarTodo(lbSucursales)
        Else
            lbSucursales.ClearSelected()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the "all" box in step with the list and rebuilds the segment table from the full item
    ''' text, because nLen defaults to 0.
    ''' </summary>
    Private Sub lbSegmentos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbSegmentos.SelectedIndexChanged
        If lbSegmentos.SelectedItems.Count = 0 Then
            ChkSegmentos.Checked = False
        End If
        If lbSegmentos.Items.Count = lbSegmentos.SelectedItems.Count Then
            ChkSegmentos.Checked = True
        End If

        dtVtsSegmentos.Rows.Clear()
        ValoresSelecciones(dtVtsSegmentos, lbSegmentos, 0)
    End Sub

    Private Sub lbCanales_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbCanales.SelectedIndexChanged
        If lbCanales.SelectedItems.Count = 0 Then
            ChkCanales.Checked = False
        End If
        If lbCanales.Items.Count = lbCanales.SelectedItems.Count Then
            ChkCanales.Checked = True
        End If

        dtVtsCanales.Rows.Clear()
        ValoresSelecciones(dtVtsCanales, lbCanales, 0)
    End Sub

    ''' <summary>
    ''' The same cascade as for regions, one level down: zones are stored by their first two
    ''' characters, and the branch list is refilled from them.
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

        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)
        RellenarListaSucursales(lbSucursales, dtVtsZonas, Nothing)
        aminlb = False


        ChkSucursales.Checked = False
    End Sub

    ''' <summary>
    ''' Branches are the last level, so their table keeps the full item text and nothing below is
    ''' refilled.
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
        ValoresSelecciones(dtVtsSucursales, lbSucursales, 0)
        aminlb = False
    End Sub

    ''' <summary>
    ''' Exports the summary grid after a Yes answer. Both the normal path and an error jump end at
    ''' NoExporta, which closes the wait dialog and shows a message only when Err.Number is nonzero.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If dgGral.Rows.Count > 0 Then
            If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + vbYesNo, "Exportar a Excel") = vbYes Then
                On Error GoTo NoExporta
                miBackWorker.IniciarModal(2)

                Exporta_a_Excel(dgGral)
                miBackWorker.CancelarModal()

            End If
        End If
NoExporta:
        miBackWorker.CancelarModal()
        If Err.Number <> 0 Then MsgBox("No se pudo exportar a Excel: " & Err.Description, MsgBoxStyle.Exclamation, "Exportar a Excel")
    End Sub

    ''' <summary>
    ''' Same flow as the summary export, applied to the detail grid.
    ''' </summary>
    Private Sub Btn_ExportaDet_Excel_Click(sender As Object, e As EventArgs) Handles Btn_ExportaDet_Excel.Click
        If dgDetalle.Rows.Count > 0 Then
            If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + vbYesNo, "Exportar a Excel") = vbYes Then
                On Error GoTo NoExporta
                miBackWorker.IniciarModal(2)

                Exporta_a_Excel(dgDetalle)
                miBackWorker.CancelarModal()

            End If
        End If
NoExporta:
        miBackWorker.CancelarModal()
        If Err.Number <> 0 Then MsgBox("No se pudo exportar a Excel: " & Err.Description, MsgBoxStyle.Exclamation, "Exportar a Excel")
    End Sub

    ''' <summary>
    ''' Fills the detail header from the current row, loads that branch's invoices, and only then
    ''' switches to the detail tab. A row's double click opens it (Mono raises CellContentDoubleClick
    ''' for no text cell).
    ''' </summary>
    Private Sub dgGral_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgGral.CellDoubleClick


        Dim Sucursal = ""
        Dim DPV As Double = 0 '"Por Vencer"
        Dim VN As Double = 0 '"Cobranza Normal"
        Dim VC As Double = 0 '"Cobranza Contado"
        Dim VA As Double = 0 '"Cobranza Anticipada"
        Dim TC As Double = 0 '"Total Cobrado"
        Dim NCR As Double = 0
        Dim SPC As Double = 0
        Dim CtasPorVer As Double = 0
        Dim PromPorVer As Double = 0
        Dim Eficien As Double = 0


        ' The figures come from the current cell's row, while e.RowIndex only rules out a double
        ' click on the header, whose index is -1.
        If dgGral.CurrentCell.RowIndex <= dgGral.Rows.Count - 1 And dgGral.Rows.Count >= 1 And e.RowIndex >= 0 Then
            Sucursal = UCase(dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColSucursal").Value.ToString)
            DPV = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColPorVencer").Value '"Por Vencer"
            VN = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColCobranzaNormal").Value '"Cobranza Normal"
            VC = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColCobranzaContado").Value '"Cobranza Contado"
            VA = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColCobranzaAnticipada").Value '"Cobranza Anticipada"
            TC = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColTotalCobrado").Value '"Total Cobrado"
            NCR = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColNCR").Value
            SPC = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColPendienteCobro").Value
            CtasPorVer = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ConCtasPorVencer").Value
            PromPorVer = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColPromDiasPorVencer").Value
            Eficien = dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColEficienciaGral").Value

            ' The TOTAL row has no branch detail, so double-clicking it changes nothing.
            If UCase(Sucursal) <> "TOTAL" Then
                ' "C" formats with the current culture's currency symbol and its default number of
                ' decimals.
                txtObjPorVencerDet.Text = Convert.ToDecimal(DPV).ToString("C") '"Por Vencer"
                txtCobranzaNormalDet.Text = Convert.ToDecimal(VN).ToString("C") '"Cobranza Normal"
                txtCobranzaContadoDet.Text = Convert.ToDecimal(VC).ToString("C") '"Cobranza Contado"
                txtCobranzaAnticipadaDet.Text = Convert.ToDecimal(VA).ToString("C") '"Cobranza Anticipada"
                txtNCRDet.Text = Convert.ToDecimal(NCR).ToString("C")
                txtTotalCobradoDet.Text = Convert.ToDecimal(TC).ToString("C") '"Total Cobrado"
                txtCobranzaPendienteDet.Text = Convert.ToDecimal(SPC).ToString("C") '"Cobranza Pendiente"

                ' Counts and average days are shown without currency formatting.
                txtCuentasPorVencerDet.Text = Convert.ToDecimal(CtasPorVer)
                txtPromDiasPorVencerDet.Text = Convert.ToDecimal(PromPorVer)
                ' The efficiency value is rounded to an integer for the gauge, and Convert.ToInt32
                ' rounds halves to even, so 72.5 becomes 72.
                cpbDet.Value = Convert.ToInt32(Eficien)
                TabPage2.Text = Sucursal
                ' Data is loaded before CambioTab, so the detail tab is already filled when it
                ' appears.
                CargarDatosDetalle(Sucursal)
                CambioTab(2)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Redraws all three circular gauges on every resize with their current values. The two general
    ''' gauges share pnlGrafica_Gral and are told apart by their last argument, 1 and 2, and the
    ''' detail gauge uses 3.
    ''' </summary>
    Private Sub frmObjPorVencer_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        CrearCircularProgressBar(cpbGral, pnlGrafica_Gral, cpbGral.Value, Color.DodgerBlue, 10, 1)
        CrearCircularProgressBar(cpbCredito, pnlGrafica_Gral, cpbCredito.Value, Color.DodgerBlue, 10, 2)
        CrearCircularProgressBar(cpbDet, pnlGrafica_Efi_Det, cpbDet.Value, Color.DodgerBlue, 10, 3)
    End Sub
End Class
