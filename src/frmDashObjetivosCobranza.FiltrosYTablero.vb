Partial Public Class frmDashObjetivosCobranza
    Inherits System.Windows.Forms.Form

    Private Sub lbZonas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbZonas.SelectedIndexChanged
        aminlb = True
        ChkZonas.Checked = False
        If lbZonas.SelectedItems.Count = 0 Then
            ChkZonas.Checked = False
        End If
        ' The "all" box ends checked only when every item is selected; an empty list counts too,
        ' since 0 items equals 0 selected.
        If lbZonas.Items.Count = lbZonas.SelectedItems.Count Then
            ChkZonas.Checked = True
        End If

        ' Branch choices depend on the chosen zones, so both tables are emptied and the branch
        ' list is rebuilt from the new zones.
        dtVtsZonas.Rows.Clear()
        dtVtsSucursales.Rows.Clear()
        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)
        RellenarListaSucursales(lbSucursales, dtVtsZonas, Nothing)
        aminlb = False

        ' This runs after aminlb is back to False.
        ChkSucursales.Checked = False
    End Sub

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
        ValoresSelecciones(dtVtsSucursales, lbSucursales, 0, 0)
        aminlb = False

    End Sub

    Private Sub frmDashObjetivosCobranza_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Integer division; Panel2 takes the remainder, so a 1001-pixel client splits into 500 and
        ' 501 with no gap.
        Panel1.Width = Me.ClientSize.Width \ 2
        Panel1.Height = Me.ClientSize.Height
        Panel2.Left = Panel1.Right

        Panel2.Width = Me.ClientSize.Width - Panel1.Width
        Panel2.Height = Me.ClientSize.Height
        pnlDivPV.Width = Panel1.Width
    End Sub

    Private Sub DpFechaIni_ValueChanged(sender As Object, e As EventArgs) Handles DpFechaIni.ValueChanged
        CambiaTitulo()
    End Sub
    Sub CambiaTitulo()
        ' Both date pickers call this, so the title follows either end of the range.
        lblTitulo.Text = "Objetivos Cobranza del " & Pub_Muestra_Fecha(DpFechaIni.Value, 0) & "  al  " & Pub_Muestra_Fecha(DpFechaFin.Value, 0)
    End Sub

    Private Sub DpFechaFin_ValueChanged(sender As Object, e As EventArgs) Handles DpFechaFin.ValueChanged
        CambiaTitulo()
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    ''' <summary>Appends one row per selected item to dt (column "valor"; cut to nLen characters when
    ''' nLen is over 0, left unset when opt is not 0). False when nothing is selected.</summary>
    Private Function ValoresSelecciones(dt As DataTable, lista As ListBox, opt As Integer, Optional nLen As Integer = 0) As Boolean
        Dim HayAlgunoSeleccionado As Boolean = False
        For Each item As String In lista.SelectedItems
            RowTemDetalle = dt.NewRow
            If opt = 0 Then RowTemDetalle("valor") = If(nLen > 0, Mid(item, 1, nLen), item)
            dt.Rows.Add(RowTemDetalle)
            HayAlgunoSeleccionado = True
        Next
        Return HayAlgunoSeleccionado
    End Function

    Private Sub frmDashObjetivosCobranza_Load(sender As Object, e As EventArgs) Handles Me.Load
        AddHandler CboMoneda.KeyPress, AddressOf NoEscribir

        'Setear los DataTable (CrearDtTempString crea cada uno con su columna "valor")
        CrearDtTempString(dtVtsRegiones)
        CrearDtTempString(dtVtsZonas)
        CrearDtTempString(dtVtsSucursales)
        CrearDtTempString(dtVtsSegmentos)
        CrearDtTempString(dtVtsCanales)

        'Llenar los listbox correspondientes
        pubRellenarSegmentosCanalaes(lbSegmentos, "SEGMENTO", True)
        pubRellenarSegmentosCanalaes(lbCanales, "CANAL", True)
        RellenarListaRegiones(lbRegion, Nothing)

        'Seleccionar todos los elementos para que se carguen todas las zonas
        seleccionarTodo(lbSegmentos)
        seleccionarTodo(lbCanales)
        seleccionarTodo(lbRegion)
        seleccionarTodo(lbZonas)
        seleccionarTodo(lbSucursales)

        DpFechaIni.Value = New Date(Now.Year, Now.Month, 1)
        CambiaTitulo()
        pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>Each box selects or clears all of its list. A region or zone box also clears the
    ''' boxes of the lists that depend on it; none acts while a list handler syncs its box (aminlb).</summary>
    Private Sub ChkListas_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRegiones.CheckedChanged, ChkZonas.CheckedChanged, ChkSucursales.CheckedChanged, ChkSegmentos.CheckedChanged, ChkCanales.CheckedChanged
        If aminlb Then Exit Sub
        Dim Lista As ListBox = If(sender Is ChkRegiones, lbRegion, If(sender Is ChkZonas, lbZonas, If(sender Is ChkSucursales, lbSucursales, If(sender Is ChkSegmentos, lbSegmentos, lbCanales))))
        If CType(sender, CheckBox).Checked Then
            seleccionarTodo(Lista)
        Else
            Lista.ClearSelected()
        End If
        If sender Is ChkRegiones Then ChkZonas.Checked = False
        If sender Is ChkRegiones OrElse sender Is ChkZonas Then ChkSucursales.Checked = False
    End Sub

    ''' <summary>The box is checked only with the whole list selected; the picks go to the query's table.</summary>
    Private Sub lbSegmentosCanales_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbSegmentos.SelectedIndexChanged, lbCanales.SelectedIndexChanged
        Dim Lista As ListBox = sender
        Dim Casilla As CheckBox = If(Lista Is lbSegmentos, ChkSegmentos, ChkCanales)
        Dim dt As DataTable = If(Lista Is lbSegmentos, dtVtsSegmentos, dtVtsCanales)
        If Lista.SelectedItems.Count = 0 Then Casilla.Checked = False
        If Lista.Items.Count = Lista.SelectedItems.Count Then Casilla.Checked = True
        dt.Rows.Clear()
        ValoresSelecciones(dt, Lista, 0)
    End Sub

    ''' <summary>The zones listed are those of the picked regions (their first two characters), and
    ''' the branches those of the zones picked (lbZonas_SelectedIndexChanged rebuilds them).</summary>
    Private Sub lbRegion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbRegion.SelectedIndexChanged
        aminlb = True
        ChkRegiones.Checked = (lbRegion.Items.Count = lbRegion.SelectedItems.Count)
        dtVtsRegiones.Rows.Clear()
        ValoresSelecciones(dtVtsRegiones, lbRegion, 0, 2)
        RellenarListaZonas(lbZonas, dtVtsRegiones, Nothing)
        lbZonas_SelectedIndexChanged(lbZonas, EventArgs.Empty)
        aminlb = False
        ChkZonas.Checked = False
        ChkSucursales.Checked = False
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        If dtVtsSucursales.Rows.Count <= 0 Then
            MsgBox("Debes especificar al menos una Sucursal", vbInformation, "Atencion!!")
            Exit Sub
        End If
        ' The worker runs both objective queries with the picks while the wait dialog shows here;
        ' its report of 100 fills the board.
        cmdRefrescar.Enabled = False
        miBackWorker.IniciarModal(2)
        BackgroundWorker1.RunWorkerAsync(New Object() {chkConsolidado.Checked, UCase(Trim(CboMoneda.SelectedValue)),
                                                       Pub_FechayHora_Str(DpFechaIni.Value, 1), Pub_FechayHora_Str(DpFechaFin.Value, 2)})
    End Sub

    ''' <summary>On the worker's thread: only the host is asked (not yet due, then overdue and
    ''' rescheduled objectives), no control is touched. The tables, or the error, go with the report.</summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim p() As Object = e.Argument
        Dim PorVencer As New DataTable, Vencidos As New DataTable
        Try
            Using dr = ROP_SPR_Cobranza_ObjPorVencerSucursal(p(0), dtVtsSegmentos, dtVtsCanales, dtVtsSucursales, "", p(1), p(2), p(3))
                PorVencer.Load(dr)
            End Using
            Using dr = ROP_SPR_Cobranza_ObjReprogramadosSucursal(If(p(0), 1, 0), dtVtsSegmentos, dtVtsCanales, dtVtsSucursales, "", p(1), p(2), p(3))
                Vencidos.Load(dr)
            End Using
            BackgroundWorker1.ReportProgress(100, New DataTable() {PorVencer, Vencidos})
        Catch ex As Exception
            BackgroundWorker1.ReportProgress(100, ex.Message)
        End Try
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        If e.ProgressPercentage <> 100 Then Exit Sub
        miBackWorker.CancelarModal()
        cmdRefrescar.Enabled = True
        If TypeOf e.UserState Is String Then
            MsgBox(e.UserState, vbOKOnly, "Error ( Objetivos Cobranza )")
        Else
            MostrarTablero(FilaTotal(e.UserState(0)), FilaTotal(e.UserState(1)))
        End If
    End Sub

    ''' <summary>The query's TOTAL row (branch column TOTAL, in any case), Nothing when it has none.</summary>
    Private Function FilaTotal(dt As DataTable) As DataRow
        If Not dt.Columns.Contains("Sucursal") Then Return Nothing
        Return dt.AsEnumerable().FirstOrDefault(Function(F) UCase(Trim(F("Sucursal").ToString)) = "TOTAL")
    End Function

    ''' <summary>A number of the TOTAL row; 0 when there is no row or value.</summary>
    Private Function Num(Fila As DataRow, Campo As String) As Double
        If Fila Is Nothing OrElse Not Fila.Table.Columns.Contains(Campo) OrElse IsDBNull(Fila(Campo)) Then Return 0
        Return CDbl(Fila(Campo))
    End Function

    ''' <summary>Not yet due objectives on the left, overdue ones on the right, both together above;
    ''' each share of the portfolio is of the objectives' sum.</summary>
    Private Sub MostrarTablero(PV As DataRow, V As DataRow)
        Dim ObjPV As Double = Num(PV, "SaldoporVencer"), ObjV As Double = Num(V, "SaldoVencido")
        Dim Objetivos As Double = ObjPV + ObjV
        Dim Cobrado As Double = Num(PV, "TotalCobranza") + Num(V, "TotalCobranza")
        Dim Eficiencia As Double = If(Objetivos > 0, Cobrado / Objetivos * 100, 0)
        txtTotalObjetivos.Text = FormatCurrency(Objetivos)
        txtTotalCobranza.Text = FormatCurrency(Cobrado)
        txtPorcentajeTotalCobrado.Text = Format(Eficiencia, "0.00")
        Barra(pnlBarraEG, lblValEG, Eficiencia)
        txtTotalCobradoVencido.Text = FormatCurrency(Num(V, "TotalCobranza"))

        txtObjetivosPorVencer.Text = FormatCurrency(ObjPV)
        txtPorcSCarteraPV.Text = Format(If(Objetivos > 0, ObjPV / Objetivos * 100, 0), "0.00")
        txtCobranzaNormal.Text = FormatCurrency(Num(PV, "CobranzaNormal"))
        Barra(pnlBarraPV, lblValPV, Num(PV, "EficienciaGral"))
        txtCobranzaPendiente.Text = FormatCurrency(Num(PV, "PendienteCobro"))
        txtCuentasPorVencer.Text = Num(PV, "CuentasPorVencer")
        lbl_PV_PromDias.Text = Num(PV, "PromDiasPorVencer") & " Dias"
        Distribucion(PV, {lbl_PV_Por7d, lbl_PV_Por15d, lbl_PV_Por30d, lbl_PV_Por45d, lbl_PV_PorMas45d}, {lbl_PV_Obj7d, lbl_PV_Obj15d, lbl_PV_Obj30d, lbl_PV_Obj45d, lbl_PV_ObjMas45d})

        txtObjetivosVencidos.Text = FormatCurrency(ObjV)
        txtPorcSCarteraV.Text = Format(If(Objetivos > 0, ObjV / Objetivos * 100, 0), "0.00")
        txtCobranzaVencidos.Text = FormatCurrency(Num(V, "CobranzaNormal"))
        Barra(pnlBarraV, lblValV, Num(V, "Eficiencia"))
        txtCobranzaVencidaPendiente.Text = FormatCurrency(Num(V, "PendienteCobro"))
        txtCuentasVencidas.Text = Num(V, "CuentasVencidas")
        txtCuentasReprogramadas.Text = Num(V, "CuentasReprogramadas")
        txtCuentasSinReprogramar.Text = Num(V, "CuentasSinReprogramar")
        lbl_V_PromDias.Text = Num(V, "PromDiasVencidos") & " Dias"
        Distribucion(V, {lbl_V_Por7d, lbl_V_Por15d, lbl_V_Por30d, lbl_V_Por45d, lbl_V_PorMas45d}, {lbl_V_Obj7d, lbl_V_Obj15d, lbl_V_Obj30d, lbl_V_Obj45d, lbl_V_ObjMas45d})
    End Sub

    ''' <summary>The bar fills its container to the percentage (0 to 100) and the label tells it.</summary>
    Private Sub Barra(Barra As Panel, Valor As Label, Porcentaje As Double)
        Barra.Width = CInt(Barra.Parent.ClientSize.Width * Math.Min(Math.Max(Porcentaje, 0), 100) / 100)
        Valor.Text = Format(Porcentaje, "0") & "%"
    End Sub

    ''' <summary>The 7, 15, 30, 45 and over 45 days buckets: the share (Por, in percent) and the
    ''' objective (Obj).</summary>
    Private Sub Distribucion(Fila As DataRow, Por() As Label, Obj() As Label)
        Dim Tramos() As String = {"7D", "15D", "30D", "45D", "Mayor45D"}
        For i = 0 To Tramos.Length - 1
            Por(i).Text = Format(Num(Fila, "Por" & Tramos(i)), "0.##") & "%"
            Obj(i).Text = FormatCurrency(Num(Fila, "Obj" & Tramos(i)), 0)
        Next
    End Sub
End Class
