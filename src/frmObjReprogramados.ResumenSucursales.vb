' A Windows form that summarizes outstanding and rescheduled collection objectives by branch. On
' load it styles the two grids, creates the five string filter tables, fills and selects the
' filter lists, and places two circular progress rings. Refresh reads a stored-procedure result
' into dgGral one row at a time. Each added row fires dgGral_RowsAdded, which colours the
' efficiency cell and, for the TOTAL row, stores the row and its efficiency and fills the summary
' text boxes; CargarDatos then puts that efficiency on the general ring. A panel above the grid
' paints three group captions, sorting keeps TOTAL last, and double-clicking a branch row fills
' the detail boxes and moves to the second tab.
Partial Public Class frmObjReprogramados
    Inherits Form

    ''' <summary>
    ''' The grid columns are styled by name before any data exists, and the filter tables are
    ''' created before the list boxes are filled and selected.
    ''' </summary>
    Private Sub frmObjReprogramados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The header panel's Paint handler draws its captions at the full panel height, so 40
        ' pixels is also the caption height.
        pnlCabeceraGrid.Height = 40

        Try
            AddHandler pnlCabeceraGrid.Paint, AddressOf panelEncabezado_Paint
            AddHandler CboMoneda.KeyPress, AddressOf NoEscribir
            Call FormateaGrid()
            CrearDTable()
            opc = 1
            pnlCabeceraGrid.Invalidate()

            ' Opens the first tab, clears the second tab's caption and enables the filter frame.
            Call CambioTab(1)

            dtVtsRegiones = New DataTable("dtVtsRegiones")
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

            seleccionarTodo(lbSegmentos)
            seleccionarTodo(lbCanales)
            seleccionarTodo(lbRegion)
            seleccionarTodo(lbZonas)
            seleccionarTodo(lbSucursales)

            ' Only the start date is set, to day 1 of the current month and year; the end picker
            ' keeps its designer value.
            DpFechaIni.Value = New Date(Now.Year, Now.Month, 1)

            ' Passing each ring's current Value keeps it unchanged. Option 1 puts the general ring
            ' 80 pixels from the left, and option 3 centres the detail ring at a quarter of its
            ' panel's width.
            AgregaCircularBar(cpb, pnlGrafica_Gral, cpb.Value, Color.DodgerBlue, 10, 1)
            AgregaCircularBar(cpbDet, pnlGrafica_Det, cpbDet.Value, Color.DodgerBlue, 10, 3)

            ' CargarDatos later trims and uppercases this combo's SelectedValue to get the
            ' currency code.
            Call pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        Catch ex As Exception
            ' Any step that fails stops the rest of the load. The form stays open with the steps
            ' already done, and the message adds the inner exception text or "Sin inner".
            MessageBox.Show("Error en New(): " & ex.Message & vbCrLf & "Inner: " & (If(ex.InnerException?.Message, "Sin inner")))

        End Try

    End Sub


    ''' <summary>
    ''' Sets a 0 to 100 range and makes the ring a square as tall as the panel's client area,
    ''' centred vertically. For example, in a 400 by 120 panel with iOpt 3 the ring is 120 by 120 at
    ''' (100, 0). iOpt 1 and 2 use fixed x positions of 80 and 210, and any other value uses a
    ''' quarter of the width.
    ''' </summary>
    Sub AgregaCircularBar(cb As CircularProgressBar, panel As Panel, valor As Integer, color As Color,
                                 anchoLinea As Integer, iOpt As Integer)

        With cb
            .Minimum = 0
            .Maximum = 100
            .Value = valor
            .LineWidth = anchoLinea
            .ProgressColor = color

            Dim panelHeight As Integer = panel.ClientSize.Height
            Dim panelWidth As Integer = panel.ClientSize.Width
            ' The size is set before the location, so the vertical offset uses the new height; y
            ' comes out as 0 unless the control changes the size it was given.
            .Size = New Size(panelHeight, panelHeight)

            If iOpt = 1 Then
                .Location = New Point(80, (panelHeight - cb.Height) \ 2)
            ElseIf iOpt = 2 Then
                .Location = New Point(210, (panelHeight - cb.Height) \ 2)
            Else
                ' CInt rounds half to even, so a 402-pixel-wide panel gives 100.5, which becomes
                ' 100.
                .Location = New Point(CInt(panelWidth / 4), (panelHeight - cb.Height) \ 2)
            End If
        End With

        ' Calling this again only moves and restyles the ring and does not add it to the panel a
        ' second time.
        If Not panel.Controls.Contains(cb) Then panel.Controls.Add(cb)

    End Sub

    ''' <summary>
    ''' Adds 17 typed columns to dtObjPorSucursal. DataTable throws DuplicateNameException on a
    ''' repeated column name, so this must run only once for each table instance.
    ''' </summary>
    Sub CrearDTable()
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
    ''' The three group captions cover dgGral columns 0 to 10, 11 to 15, and 16 to the grid's right
    ''' edge. Their widths come from the header cells' current on-screen positions. For example, if
    ''' column 0 starts at 0 and column 11 at 520, the first caption is 520 wide.
    ''' </summary>
    Private Sub panelEncabezado_Paint(sender As Object, e As PaintEventArgs)
        ' Dibujamos el encabezado combinado en el Panel

        Dim g As Graphics = e.Graphics
        ' A header cell that is scrolled out of view returns an empty rectangle, and its Left then
        ' reads as 0.
        Dim rectCol1 As Rectangle = dgGral.GetCellDisplayRectangle(0, -1, True)
        Dim rectCol2 As Rectangle = dgGral.GetCellDisplayRectangle(11, -1, True)
        Dim rectCol3 As Rectangle = dgGral.GetCellDisplayRectangle(16, -1, True)

        ' Definimos los rectángulos donde se dibujarán los encabezados combinados
        Dim rect1 As New Rectangle(rectCol1.Left, 0, rectCol2.Left - rectCol1.Left, pnlCabeceraGrid.Height)
        Dim rect2 As New Rectangle(rectCol2.Left, 0, rectCol3.Left - rectCol2.Left, pnlCabeceraGrid.Height)
        ' The last caption runs to the grid's full width and does not stop at the last visible
        ' column.
        Dim rect3 As New Rectangle(rectCol3.Left, 0, dgGral.Width - rectCol3.Left, pnlCabeceraGrid.Height)

        ' Formato para alinear el texto al centro
        Dim sf As New StringFormat() With {
            .Alignment = StringAlignment.Center,
            .LineAlignment = StringAlignment.Center
        }

        ' Dibujamos el encabezado 1
        Using brochaFondo As New SolidBrush(Color.White), lapizBorde As New Pen(Color.Black)
            ' Fill before outline, so the black border stays visible on top of the white
            ' background.
            g.FillRectangle(brochaFondo, rect1)
            g.DrawRectangle(lapizBorde, rect1)
            ' The caption text uses the grid's font, so it follows any font change made to dgGral.
            g.DrawString("Sucursales con Mayor Saldo por Vencer", dgGral.Font, Brushes.Blue, rect1, sf)

            ' Dibujamos el encabezado 2
            g.FillRectangle(brochaFondo, rect2)
            g.DrawRectangle(lapizBorde, rect2)
            g.DrawString("Distribución en %", dgGral.Font, Brushes.Blue, rect2, sf)

            ' Dibujamos el encabezado 3
            g.FillRectangle(brochaFondo, rect3)
            g.DrawRectangle(lapizBorde, rect3)
            g.DrawString("Distribución de Objetivos por Vencer en Días", dgGral.Font, Brushes.Blue, rect3, sf)
        End Using
    End Sub

    ''' <summary>
    ''' Header cell positions change when the grid scrolls, so the panel is repainted to recompute
    ''' the caption rectangles. The handler also runs for vertical scrolling.
    ''' </summary>
    Private Sub dgGral_Scroll(sender As Object, e As ScrollEventArgs) Handles dgGral.Scroll
        ' Invalidamos el Panel cuando el DataGridView haga scroll horizontal
        pnlCabeceraGrid.Invalidate()
    End Sub

    ''' <summary>
    ''' Right-aligns every dgGral column except ColSucursal with the format "0.##" (12.5 shows as
    ''' "12.5", 3.456 as "3.46"). CargarDatos later replaces that format with N2. In dgDetalle, six
    ''' amount columns use the culture's currency format.
    ''' </summary>
    Sub FormateaGrid()
        For Each c As DataGridViewColumn In dgGral.Columns
            If c.Name <> "ColSucursal" Then
                c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                c.DefaultCellStyle.Format = "0.##"
            End If
        Next

        For Each dt As DataGridViewColumn In dgDetalle.Columns
            ' These are the detail grid's amount columns, so they are formatted as currency; its
            ' other columns keep their designer format.
            If dt.Name = "ColTotalFactura" Or
                dt.Name = "ColSaldoVencido" Or
                dt.Name = "ColCobradoD" Or
                dt.Name = "ColNCRD" Or
                dt.Name = "ColTotalCobradoD" Or
                dt.Name = "ColSaldoPendienteD" Then

                dt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dt.DefaultCellStyle.Format = "C"

            End If
        Next

        ' Alineamos el texto a la izquierda en la primera columna
        dgGral.Columns("ColSucursal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        ' Ajustamos los colores de las columnas numéricas
        dgGral.Columns("ColEficiencia").DefaultCellStyle.ForeColor = Color.DarkRed

        ' The day-range bands get darker from 7 days to more than 45. From 30 days on they have
        ' bold white text, and each Obj column uses the same colour as its Por column.
        dgGral.Columns("ColPor7D").DefaultCellStyle.BackColor = Color.FromArgb(255, 239, 213)
        dgGral.Columns("ColPor15D").DefaultCellStyle.BackColor = Color.FromArgb(255, 222, 173)
        dgGral.Columns("ColPor30D").DefaultCellStyle.BackColor = Color.FromArgb(255, 160, 122)
        dgGral.Columns("ColPor30D").DefaultCellStyle.ForeColor = Color.White
        dgGral.Columns("ColPor30D").DefaultCellStyle.Font = New Font(dgGral.Font, FontStyle.Bold)
        dgGral.Columns("ColPor45D").DefaultCellStyle.BackColor = Color.FromArgb(255, 99, 71)
        dgGral.Columns("ColPor45D").DefaultCellStyle.ForeColor = Color.White
        dgGral.Columns("ColPor45D").DefaultCellStyle.Font = New Font(dgGral.Font, FontStyle.Bold)

        dgGral.Columns("ColPorMayor45D").DefaultCellStyle.BackColor = Color.FromArgb(255, 69, 0)
        dgGral.Columns("ColPorMayor45D").DefaultCellStyle.ForeColor = Color.White
        dgGral.Columns("ColPorMayor45D").DefaultCellStyle.Font = New Font(dgGral.Font, FontStyle.Bold)

        dgGral.Columns("ColObj7D").DefaultCellStyle.BackColor = Color.FromArgb(255, 239, 213)
        dgGral.Columns("ColObj15D").DefaultCellStyle.BackColor = Color.FromArgb(255, 222, 173)
        dgGral.Columns("ColObj30D").DefaultCellStyle.BackColor = Color.FromArgb(255, 160, 122)
        dgGral.Columns("ColObj30D").DefaultCellStyle.ForeColor = Color.White
        dgGral.Columns("ColObj30D").DefaultCellStyle.Font = New Font(dgGral.Font, FontStyle.Bold)
        dgGral.Columns("ColObj45D").DefaultCellStyle.BackColor = Color.FromArgb(255, 99, 71)
        dgGral.Columns("ColObj45D").DefaultCellStyle.ForeColor = Color.White
        dgGral.Columns("ColObj45D").DefaultCellStyle.Font = New Font(dgGral.Font, FontStyle.Bold)

        dgGral.Columns("ColObjMayor45D").DefaultCellStyle.BackColor = Color.FromArgb(255, 69, 0)
        dgGral.Columns("ColObjMayor45D").DefaultCellStyle.ForeColor = Color.White
        dgGral.Columns("ColObjMayor45D").DefaultCellStyle.Font = New Font(dgGral.Font, FontStyle.Bold)

        dgDetalle.Columns("ColIdCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgDetalle.Columns("ColNombre").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgDetalle.Columns("ColAgente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' Date columns are right-aligned, while the customer, name and agent columns stay
        ' left-aligned.
        dgDetalle.Columns("ColFechaFactura").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgDetalle.Columns("ColFechaVence").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgDetalle.Columns("ColFechaPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


    End Sub

    ''' <summary>
    ''' Tab 2 shows the detail page and disables the filter frame so filters can't change while a
    ''' branch detail is open; tab 1 enables it again. Other values do nothing.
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
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Control.CheckForIllegalCrossThreadCalls = False
        _modalInicio.ShowDialog()
    End Sub
    ''' <summary>
    ''' Only a report of exactly 100 percent closes the modal window opened in DoWork.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        If e.ProgressPercentage = 100 Then
            Control.CheckForIllegalCrossThreadCalls = False
            _modalInicio.Close()
        End If
    End Sub
    Private Sub btn_exportar_Click(sender As Object, e As EventArgs)

        Me.miBackWorker.IniciarModal(TipoModal.Modal_2)

        On Error GoTo Error_Renamed
        Me.Cursor = Cursors.Default
        Me.miBackWorker.CancelarModal()
        Exit Sub
Error_Renamed:
        Me.miBackWorker.CancelarModal()
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Exporta_a_Excel_ObjetivosPorVencerPorSucursal )")

    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        Call CargarDatos()
    End Sub

    ''' <summary>
    ''' Requires at least one row in dtVtsSucursales. If there is none, it shows a message and
    ''' returns before the button is disabled or the modal opens. The Finally block closes the
    ''' reader, cancels the modal and enables the button again even when the query or a conversion
    ''' throws. With no Catch here, the exception goes on to the click handler.
    ''' </summary>
    Sub CargarDatos()

        ' The route argument is always sent as an empty string.
        Dim vRuta As String = ""

        If dtVtsSucursales.Rows.Count <= 0 Then
            MsgBox("Debes especificar al menos una Sucursal", vbInformation, "Atencion!!")
            Exit Sub
        End If

        Dim sMoneda As String = UCase(Trim(CboMoneda.SelectedValue))

        cmdRefrescar.Enabled = False

        Me.miBackWorker.IniciarModal(TipoModal.Modal_2)

        Dim dr As SqlClient.SqlDataReader = Nothing
        Try

        ' In Visual Basic, CInt(True) is -1, so a checked consolidated box sends -1 and an
        ' unchecked one sends 0.
        dr = ROP_SPR_Cobranza_ObjReprogramadosSucursal(CInt(chkConsolidado.Checked), dtVtsSegmentos, dtVtsCanales, dtVtsSucursales, _
                                                      vRuta, sMoneda, Pub_FechayHora_Str(DpFechaIni.Value, 1), Pub_FechayHora_Str(DpFechaFin.Value, 2))

        Dim cont = 0

        ' Clearing first makes each refresh replace the rows; an empty result leaves the grid
        ' empty and the count at 0.
        dgGral.Rows.Clear()

        If dr.HasRows Then
            While dr.Read
                Dim Fila = CType(dgGral.RowTemplate.Clone(), DataGridViewRow) ' Mono's Rows.Add(values) raises RowsAdded before it sets them
                ' The 21 values must match dgGral's column order. CDbl throws on a DBNull field,
                ' which stops the load at that row. Trimming the branch name lets a padded "TOTAL"
                ' still match in dgGral_RowsAdded.
                Fila.CreateCells(dgGral, {Trim(dr("Sucursal")),
                             CDbl(dr("SaldoVencido")),
                             CDbl(dr("CobranzaNormal")),
                             CDbl(dr("NCR")),
                             CDbl(dr("TotalCobranza")),
                             CDbl(dr("PendienteCobro")),
                             CDbl(dr("Eficiencia")),
                             CDbl(dr("CuentasVencidas")),
                             CDbl(dr("CuentasReprogramadas")),
                             CDbl(dr("CuentasSinReprogramar")),
                             CDbl(dr("PromDiasVencidos")),
                             CDbl(dr("Por7D")),
                             CDbl(dr("Por15D")),
                             CDbl(dr("Por30D")),
                             CDbl(dr("Por45D")),
                             CDbl(dr("PorMayor45D")),
                              CDbl(dr("Obj7D")),
                             CDbl(dr("Obj15D")),
                             CDbl(dr("Obj30D")),
                             CDbl(dr("Obj45D")),
                             CDbl(dr("ObjMayor45D"))
                             })
                ' Adding the row fires dgGral_RowsAdded, which colours it and, for the TOTAL row,
                ' sets totalRow, totalEficiencia and the summary boxes.
                dgGral.Rows.Add(Fila)
                cont = cont + 1
            End While
        End If

        ' N2 replaces the "0.##" format, so 12.5 now shows as "12.50", with group separators.
        For Each c As DataGridViewColumn In dgGral.Columns
            If c.Name <> "ColSucursal" Then
                c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                c.DefaultCellStyle.Format = "N2"
            End If
        Next

        ' totalEficiencia comes from the TOTAL row seen in dgGral_RowsAdded. Convert.ToInt32
        ' rounds half to even (87.5 becomes 88, 86.5 becomes 86). If no TOTAL row arrives, the
        ' previous value stays.
        cpb.Value = Convert.ToInt32(totalEficiencia)

        ' The count includes the TOTAL row, so 12 branches plus TOTAL shows 13.
        Me.Text = My.Application.Info.ProductName & " (" & cont & ") Registros Encontrados "

        Finally
        If dr IsNot Nothing Then dr.Close()
        Me.miBackWorker.CancelarModal()
        cmdRefrescar.Enabled = True
        End Try

    End Sub
    ''' <summary>
    ''' Also fires when dgGral_Sorted adds the TOTAL row again, so the summary boxes are refilled
    ''' then.
    ''' </summary>
    Private Sub dgGral_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgGral.RowsAdded
        If e.RowIndex >= 0 Then
            ' Color dinámico para ColEficiencia
            Dim eficienciaValue = dgGral.Rows(e.RowIndex).Cells("ColEficiencia").Value
            Dim eficiencia As Double
            ' A missing or non-numeric efficiency keeps the column's default dark red.
            If Not eficienciaValue Is Nothing AndAlso Double.TryParse(eficienciaValue.ToString(), eficiencia) Then
                Dim colorEficiencia As Color = Color.DarkRed
                ' Cases are tested in order and the first match wins: 95 gives orange, 100 or more
                ' gives green, 60 to below 90 gives red, and anything below 60 stays dark red.
                Select Case eficiencia
                    Case >= 100.0 : colorEficiencia = Color.Green
                    Case >= 90.0 : colorEficiencia = Color.Orange
                    Case >= 60.0 : colorEficiencia = Color.Red
                End Select
                dgGral.Rows(e.RowIndex).Cells("ColEficiencia").Style.ForeColor = colorEficiencia
            End If

            ' --- SI ES LA FILA TOTAL: guardar y pintar ---
            Dim sucursalVal = dgGral.Rows(e.RowIndex).Cells("ColSucursal").Value
            ' UCase makes the match case-insensitive, so "total" and "Total" also count as the
            ' TOTAL row.
            If Not sucursalVal Is Nothing AndAlso UCase(sucursalVal.ToString()) = "TOTAL" Then
                totalRow = dgGral.Rows(e.RowIndex)
                totalEficiencia = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColEficiencia").Value)

                ' Datos generales para los TextBox
                txtObjVencidos.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColPorVencer").Value).ToString("C")
                txtCobranzaVencida.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColCobranzaNormal").Value).ToString("C")
                txtNCR.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColNCR").Value).ToString("C")
                txtTotalCobrado.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColTotalCobrado").Value).ToString("C")
                txtCobranzaVencidaPendiente.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColSaldoPendiente").Value).ToString("C")
                ' Under implicit conversion the Decimal becomes plain text with no currency
                ' format, so 12 shows as "12".
                txtCuentasVencidas.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColCtasVencidas").Value)
                txtCuentasReprogramadas.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColCtasReprogramadas").Value)
                txtCuentasSinReprogramación.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColCtasSinReprogramar").Value)
                txtPromDiasVencidos.Text = Convert.ToDecimal(dgGral.Rows(e.RowIndex).Cells("ColPromDiasVencidos").Value)

                Dim filaTotal As DataGridViewRow = dgGral.Rows(e.RowIndex)

                ' Estilo para TOTAL
                filaTotal.DefaultCellStyle.BackColor = Color.LightYellow
                ' The row's style takes precedence over the column styles, so the band background
                ' colours give way to light yellow here.
                filaTotal.DefaultCellStyle.Font = New Font(dgGral.Font, FontStyle.Bold)

                ' Blanquea números en TOTAL para las columnas de rango (localiza por NOMBRE, no por índice)
                Dim rangoCols As String() = {
                "ColPor30D", "ColPor45D", "ColPorMayor45D", "ColObj30D", "ColObj45D", "ColObjMayor45D"
                }
                ' The white text of these bands would still apply on the light yellow background,
                ' so each cell is set back to black. Looking the columns up by name skips any that
                ' are missing instead of throwing.
                For Each col In rangoCols
                    If dgGral.Columns.Contains(col) Then
                        filaTotal.Cells(col).Style.ForeColor = Color.Black
                    End If
                Next
            End If
        End If
    End Sub
    ' Evitar que el total se traslade al ordenar
    Private Sub dgGral_Sorted(sender As Object, e As EventArgs) Handles dgGral.Sorted
        ' Runs only after a load has stored a TOTAL row. It finds the first row whose branch reads
        ' "TOTAL" and moves it to the end, so TOTAL stays last whichever column is sorted. Every
        ' row must have a ColSucursal value.
        If totalRow IsNot Nothing Then
            Dim iTotal As Integer = -1
            For i As Integer = 0 To dgGral.Rows.Count - 1
                If UCase(dgGral.Rows(i).Cells("ColSucursal").Value.ToString) = "TOTAL" Then
                    iTotal = i
                    Exit For
                End If
            Next
            If iTotal >= 0 Then
                Dim filaTotal = dgGral.Rows(iTotal)
                dgGral.Rows.RemoveAt(iTotal)
                dgGral.Rows.Add(filaTotal)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Acts on the current cell's row, not on e.RowIndex. A TOTAL row is read but shows no detail.
    ''' </summary>
    Private Sub dgGral_CellContentDoubleClick(sender As Object,
                                           e As DataGridViewCellEventArgs) _
                                           Handles dgGral.CellDoubleClick
        Dim vSucursal As String = ""
        Dim vCuentas As Double = 0
        Dim vImporteSaldoVencido As Double = 0
        Dim vNCR As Double = 0
        Dim vtotalCobrado As Double = 0
        Dim vSaldoPendiente As Double = 0
        Dim vCuentasVencidas As Double = 0
        Dim vCuentasReprogramadas As Double = 0
        Dim vCuentasSinReprogramar As Double = 0
        Dim vPromDiasVencidos As Double = 0
        Dim vEficiencia As Double = 0

        ' Reads the row only when the current row index is inside the grid and the grid has at
        ' least one row.
        If dgGral.CurrentCell.RowIndex <= dgGral.Rows.Count - 1 And dgGral.Rows.Count >= 1 Then
            vSucursal = UCase(dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColSucursal").Value.ToString)
            ' vCuentas holds the ColPorVencer amount and is shown as currency in the detail boxes.
            vCuentas = CDbl(dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColPorVencer").Value)
            vImporteSaldoVencido = CDbl(dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColCobranzaNormal").Value)
            vNCR = CDbl(dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColNCR").Value)
            vtotalCobrado = CDbl(dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColTotalCobrado").Value)
            vSaldoPendiente = CDbl(dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColSaldoPendiente").Value)
            vCuentasVencidas = CDbl(dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColCtasVencidas").Value)
            vCuentasReprogramadas = CDbl(dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColCtasReprogramadas").Value)
            vCuentasSinReprogramar = CDbl(dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColCtasSinReprogramar").Value)
            vPromDiasVencidos = CDbl(dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColPromDiasVencidos").Value)
            vEficiencia = CDbl(dgGral.Rows(dgGral.CurrentCell.RowIndex).Cells("ColEficiencia").Value)

            If Not vSucursal = "TOTAL" Then

                txtObjVencidosDet.Text = Convert.ToDecimal(vCuentas).ToString("C")
                txtCobranzaVencidaDet.Text = Convert.ToDecimal(vImporteSaldoVencido).ToString("C")
                txtNCRDet.Text = Convert.ToDecimal(vNCR).ToString("C")
                txtTotalCobradoDet.Text = Convert.ToDecimal(vtotalCobrado).ToString("C")
                txtCobranzaVencidaPendienteDet.Text = Convert.ToDecimal(vSaldoPendiente).ToString("C")
                txtCuentasVencidasDet.Text = Convert.ToDecimal(vCuentasVencidas)
                txtCuentasReprogramadasDet.Text = Convert.ToDecimal(vCuentasReprogramadas)
                txtCuentasSinReprogramaciónDet.Text = Convert.ToDecimal(vCuentasSinReprogramar)
                txtPromDiasVencidosDet.Text = Convert.ToDecimal(vPromDiasVencidos)
                ' The detail ring uses the same half-to-even rounding as the general ring, so 59.5
                ' becomes 60.
                cpbDet.Value = Convert.ToInt32(vEficiencia)

                TabPage2.Text = vSucursal
                ' The branch name passed here is uppercased, so it can differ from the grid text
                ' when that text is mixed-case.
                CargarDatosDetalle(vSucursal)
                ' Switches tabs only after the detail is loaded, which also disables the filter
                ' frame.
                CambioTab(2)

            End If

        End If

    End Sub



End Class
