' Lists the intercompany invoice flow for a date range, with each grid row carrying the
' intercompany order, invoice and receipt columns the reader returns. Segment, channel, region,
' zone and branch list boxes are mirrored into one-column DataTables by ValoresSelecciones
' whenever their selection changes. Regions cascade to zones, and zones cascade to branches, by
' refilling the next list. RellenaGrid passes those tables, with client, currency and dates, to a
' Conexiones query and streams the reader into the grid. The aminlb flag lets the list handlers
' set their select-all check boxes without those boxes' handlers changing the lists back.
Imports System.Data.SqlClient

Public Class frmFlujoFacturasInterCia

    Private Periodo1 As String
    Private Periodo2 As String
    Private Periodo3 As String
    Private Periodo4 As String
    Private Periodo5 As String
    Private TotSaldo As Decimal
    Private TotSaldoNormal As Decimal
    Private TotSaldoVencido As Decimal
    Private TotSaldoxAplicar As Decimal
    Private TotSaldo1 As Decimal
    Private TotSaldo2 As Decimal
    Private TotSaldo3 As Decimal
    Private TotSaldo4 As Decimal
    Private TotSaldo5 As Decimal
    Private iMon As Integer
    Private Cliente As String
    Private NombreCliente As String
    ''' <summary>
    ''' Scratch row reused by ValoresSelecciones for every row it adds; after a call it holds only
    ''' the last row built.
    ''' </summary>
    Private RowTemDetalle As DataRow
    Private iOpcCbo As Integer

    ''' <summary>
    ''' Each table holds one row per selected item of its list box, in a "valor" column. They stay
    ''' Nothing until Load creates them, so every list handler that clears them relies on Load
    ''' having run that step first.
    ''' </summary>
    Private dtVtsRegiones As DataTable = Nothing
    Private dtVtsZonas As DataTable = Nothing
    Private dtVtsSucursales As DataTable = Nothing
    Private dtVtsSegmentos As DataTable = Nothing
    Private dtVtsCanales As DataTable = Nothing

    ''' <summary>
    ''' True while a list handler is updating its select-all check box. The region, zone and branch
    ''' check-box handlers then do nothing, so the programmatic Checked change doesn't reselect or
    ''' clear the list being handled.
    ''' </summary>
    Dim aminlb As Boolean = False
    Dim miBackWorker As New miBackWorker

    ''' <summary>
    ''' Columns are looked up by name, so renaming a designer column without updating these names
    ''' fails at load.
    ''' </summary>
    Private Sub FormateaGrid()
        Grid.Columns("ColCosto_OC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColCosto_RecPed").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColCosto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColCosto_Fact_InterCia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColPrecioVta_Fact_InterCia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid.Columns("ColOC_InterCia").DefaultCellStyle.BackColor = Color.LightGreen
        Grid.Columns("ColCosto_OC").DefaultCellStyle.BackColor = Color.LightGreen

        Grid.Columns("ColFactura_InterCia").DefaultCellStyle.BackColor = Color.Bisque
        Grid.Columns("ColCosto_Fact_InterCia").DefaultCellStyle.BackColor = Color.Bisque
        Grid.Columns("ColPrecioVta_Fact_InterCia").DefaultCellStyle.BackColor = Color.Bisque
        Grid.Columns("ColPolizaVta_Factura_InterCia").DefaultCellStyle.BackColor = Color.Bisque
        Grid.Columns("ColPolizaAlm_Factura_InterCia").DefaultCellStyle.BackColor = Color.Bisque

        Grid.Columns("ColRecPed_InterCia").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColCosto_RecPed").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColPolizaRecPed_Factura_InterCia").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow

        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25!, FontStyle.Regular)
    End Sub

    Private Sub frmFlujoFacturasInterCia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        VOficina.btnMostrar(cmdRefrescar)

        iMon = 0
        FormateaGrid()

        iOpcCbo = 0
        iOpcCbo = 1
        CatalogosSAT.pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        CboMoneda.SelectedValue = "MXN"
        iMon = 1

        ' The tables must exist before the seleccionarTodo calls below, because selecting items
        ' raises the SelectedIndexChanged handlers, which clear and fill these tables.
        dtVtsRegiones = New DataTable("dtVtsRegiones") : VOficina.CrearDtTempString(dtVtsRegiones)
        dtVtsZonas = New DataTable("dtVtsZonas") : VOficina.CrearDtTempString(dtVtsZonas)
        dtVtsSucursales = New DataTable("dtVtsSucursales") : VOficina.CrearDtTempString(dtVtsSucursales)

        dtVtsSegmentos = New DataTable("dtVtsSegmentos") : VOficina.CrearDtTempString(dtVtsSegmentos)
        dtVtsCanales = New DataTable("dtVtsCanales") : VOficina.CrearDtTempString(dtVtsCanales)

        Conexiones.pubRellenarSegmentosCanalaes(lbSegmentos, "SEGMENTO", True)
        Conexiones.pubRellenarSegmentosCanalaes(lbCanales, "CANAL", True)

        Conexiones.RellenarListaRegiones(lbRegion, Nothing)
        VOficina.seleccionarTodo(lbSegmentos)
        VOficina.seleccionarTodo(lbCanales)

        ' Order matters. Selecting every region fills lbZonas and lbSucursales through the region
        ' handler. Selecting every zone then refills lbSucursales. Selecting every branch finally
        ' fills dtVtsSucursales, which RellenaGrid requires to be non-empty.
        VOficina.seleccionarTodo(lbRegion)
        VOficina.seleccionarTodo(lbZonas)
        VOficina.seleccionarTodo(lbSucursales)
    End Sub

    Private Sub lbRegion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbRegion.SelectedIndexChanged
        ' The guard goes up before ChkRegiones is touched. The box is reset to False and set True
        ' only when every region is selected, and its handler stays idle meanwhile.
        aminlb = True
        ChkRegiones.Checked = False
        If lbRegion.SelectedItems.Count = 0 Then ChkRegiones.Checked = False
        If lbRegion.Items.Count = lbRegion.SelectedItems.Count Then ChkRegiones.Checked = True
        ' All three tables are cleared because a region change invalidates the zones and branches
        ' chosen under the old regions.
        dtVtsRegiones.Rows.Clear() : dtVtsZonas.Rows.Clear() : dtVtsSucursales.Rows.Clear()

        ' Only the first two characters of each region are stored; an item "05 Norte" gives "05".
        ' Zones are reloaded from those codes, and the zone table is rebuilt from whatever the
        ' reloaded list has selected.
        ValoresSelecciones(dtVtsRegiones, lbRegion, 0, 2)
        Conexiones.RellenarListaZonas(lbZonas, dtVtsRegiones, Nothing)

        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)
        Conexiones.RellenarListaSucursales(lbSucursales, dtVtsZonas, Nothing)
        aminlb = False
        ' This runs after the guard is lowered, so if either box was checked its handler runs
        ' against the new lists; unchecking ChkZonas clears the zone selection.
        ChkZonas.Checked = False : ChkSucursales.Checked = False
    End Sub

    ''' <summary>
    ''' Builds one row per selected item. With opt 0 the "valor" column gets the item text, cut to
    ''' nLen characters when nLen is positive; any other opt adds rows with no value. Returns True
    ''' when at least one item was selected; on an empty selection dt is left as it was and False is
    ''' returned.
    ''' </summary>
    Private Function ValoresSelecciones(dt As DataTable, lista As ListBox, opt As Integer, Optional nLen As Integer = 0) As Boolean
        Dim HayAlgunoSeleccionado As Boolean = False
        ' Each selected item is converted to String, so the lists must hold items convertible to
        ' text.
        For Each Item As String In lista.SelectedItems
            RowTemDetalle = dt.NewRow
            If opt = 0 Then
                If nLen > 0 Then
                    RowTemDetalle("valor") = Mid(Item, 1, nLen)
                Else
                    RowTemDetalle("valor") = Item
                End If

            End If
            dt.Rows.Add(RowTemDetalle)
            HayAlgunoSeleccionado = True
        Next Item
        Return HayAlgunoSeleccionado
    End Function

    ''' <summary>
    ''' Checking selects every region and unchecking clears them. Either way the region handler
    ''' rebuilds zones and branches, and both lower-level boxes are reset.
    ''' </summary>
    Private Sub ChkRegiones_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkRegiones.CheckedChanged
        If aminlb = False Then
            If ChkRegiones.Checked = True Then
                VOficina.seleccionarTodo(lbRegion)
            Else
                lbRegion.ClearSelected()
            End If
            ChkZonas.Checked = False
            ChkSucursales.Checked = False
        End If
    End Sub

    Private Sub frmFlujoFacturasInterCia_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Any error raised while resizing is ignored, and the next line still runs.
        On Error Resume Next
        SSTab.Height = Me.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 30
    End Sub

    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Requires at least one branch in dtVtsSucursales. A blank client box is sent as an empty
    ''' string; otherwise its text is sent unchanged. The currency is the trimmed, upper-cased combo
    ''' value.
    ''' </summary>
    Private Sub RellenaGrid()
        ' This local Cliente hides the form field of the same name, so the field is not set here.
        Dim Cliente As String = ""
        Dim Moneda As String
        Dim Tot1 As Decimal

        Tot1 = 0
        If dtVtsSucursales.Rows.Count <= 0 Then
            MsgBox("Debes especificar al menos una Sucursal", MsgBoxStyle.Information, "Atencion!!") : Exit Sub
        End If

        If Len(Trim(txtCliente.Text)) = 0 Then Cliente = "" Else Cliente = txtCliente.Text
        Moneda = UCase(Trim(CboMoneda.SelectedValue))

        cmdRefrescar.Enabled = False
        ' Keep this paired with CancelarModal and the re-enable below, which run in the Finally
        ' block once the read loop ends or fails.
        miBackWorker.IniciarModal(2)

        Dim dr As SqlDataReader = Nothing
        Dim i As Integer = 0
        ' There is no Catch. An error from the query or from reading propagates to the caller
        ' after the Finally has closed the reader, ended the modal and re-enabled the button.
        Try
        dr = Conexiones.Vtas_SPR_Listar_Flujo_FacturasInterCia(dtVtsSegmentos, dtVtsCanales, dtVtsSucursales, Cliente, Moneda, Conexiones.Pub_FechayHora_Str(DpFechaIni.Value, 1), Conexiones.Pub_FechayHora_Str(DpFechaFin.Value, 2))

        Grid.Rows.Clear()
        Grid.Rows.Clear()
        If dr.HasRows Then
            While dr.Read
                ' Rows.Add fills cells by position, so the argument order must match the grid's
                ' column order. The date goes in as text in dd/MM/yyyy form.
                Grid.Rows.Add(Trim(dr.Item("Id_Empresa")), Trim(dr.Item("Id_Sucursal")), Format(dr.Item("Fecha"), "dd/MM/yyyy"), Trim(dr.Item("Id_Cliente")), Trim(dr.Item("Cliente")), dr.Item("Movimiento_Fact"), dr.Item("Articulo"), dr.Item("Cantidad"), dr.Item("CostoArt"), dr.Item("PrecioVta"),
                              dr.Item("OC_InterCia"), dr.Item("Costo_OC"), dr.Item("Factura_InterCia"), dr.Item("Costo_Fact_InterCia"), dr.Item("Precio_Fact_InterCia"), dr.Item("PolizaVta_Factura_InterCia"), dr.Item("PolizaAlm_Factura_InterCia"),
                              dr.Item("RecPed_InterCia"), dr.Item("Poliza_RecPed_InterCia"), dr.Item("Costo_RecPed"))
                i += 1
                Tot1 += dr.Item("Cantidad")
            End While
        End If
        ' i counts the rows added; 37 rows gives the product name followed by "(37) Registros
        ' Encontrados".
        Me.Text = My.Application.Info.ProductName & " (" & CStr(i) & ") Registros Encontrados "
        Finally
            If dr IsNot Nothing Then dr.Close()
            miBackWorker.CancelarModal()
            cmdRefrescar.Enabled = True
        End Try
    End Sub

    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        Dim resp As Microsoft.VisualBasic.MsgBoxResult = MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Exportar a Excel")
        If resp = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Call Exporta_a_Excel(Me.Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        Reset()
        Me.Close()
    End Sub

    Private Sub txtCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged
        ' Any non-numeric content empties the whole box rather than dropping the last character,
        ' so typing "12a" leaves "". Setting Text raises this event again, and the empty string
        ' passes the test.
        If Not IsNumeric(txtCliente.Text) And Trim(txtCliente.Text) <> "" Then
            txtCliente.Text = ""
        End If
    End Sub
    Private Sub TxtCliente_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.GotFocus
        pubResalta(txtCliente)
    End Sub
    Private Sub TxtCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCliente.KeyDown
        If IsNumeric(txtCliente.Text) Then
            ' On Enter the number is padded to four digits, so 25 becomes "0025", before the
            ' lookup. The name shown is read from Glb_NombreCliente after the call. Moving focus
            ' then raises LostFocus, which repeats the lookup and pads to six digits, giving
            ' "000025".
            If e.KeyCode = Keys.Enter And IsNumeric(txtCliente.Text) Then
                txtCliente.Text = String.Format("{0:0000}", CInt(txtCliente.Text))
                CLI_SP_TraerDatosxCliente(RTrim(txtCliente.Text))
                txtNombreCliente.Text = Glb_NombreCliente
                BtnBuscarCliente.Focus()
            End If
        End If
    End Sub
    Private Sub TxtCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCliente.KeyPress
        ' Enter is marked as handled so the text box doesn't process it as a character. The lookup
        ' itself happens in KeyDown, which is raised before KeyPress.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub
    Private Sub TxtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.LostFocus
        ' A blank or non-numeric box becomes "000000". Once focus has left the box, RellenaGrid
        ' therefore sends "000000" rather than an empty client.
        If Not IsNumeric(txtCliente.Text) Then
            txtCliente.Text = "000000"
        End If
        CLI_SP_TraerDatosxCliente(RTrim(txtCliente.Text))
        txtNombreCliente.Text = Glb_NombreCliente
        ' The extra "CLIENTE" argument has no placeholder in the format string and is ignored.
        txtCliente.Text = String.Format("{0:000000}", CInt(txtCliente.Text), "CLIENTE")
    End Sub


    Private Sub BtnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click
        ' Errors from the dialog or the copy are ignored. The box and name take whatever
        ' Glb_IdCliente and Glb_NombreCliente hold after the dialog closes.
        On Error Resume Next
        frmSelCliente.ShowDialog()
        txtCliente.Text = Glb_IdCliente
        txtNombreCliente.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    Private Sub Grid_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles Grid.SortCompare
        ' Every comparison during a column sort is delegated to OrdenaGrid.
        OrdenaGrid(sender, e)
    End Sub

    ''' <summary>
    ''' Not guarded by aminlb. The segment and channel lists have no cascade, so their check boxes
    ''' only select or clear their own list.
    ''' </summary>
    Private Sub ChkSegmentos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSegmentos.CheckedChanged
        If ChkSegmentos.Checked = True Then
            Call seleccionarTodo(lbSegmentos)
        Else
            Call lbSegmentos.ClearSelected()
        End If
    End Sub
    Private Sub ChkCanales_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCanales.CheckedChanged
        If ChkCanales.Checked = True Then
            Call seleccionarTodo(lbCanales)
        Else
            Call lbCanales.ClearSelected()
        End If
    End Sub
    ''' <summary>
    ''' When zones were selected, unchecking clears them, and the zone handler then empties
    ''' dtVtsZonas and dtVtsSucursales before reloading the branch list.
    ''' </summary>
    Private Sub ChkZonas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkZonas.CheckedChanged
        If aminlb = False Then
            If ChkZonas.Checked = True Then
                Call seleccionarTodo(lbZonas)
            Else
                Call lbZonas.ClearSelected()
            End If
            ChkSucursales.Checked = False
        End If
    End Sub

    Private Sub ChkSucursales_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSucursales.CheckedChanged
        If aminlb = False Then
            If ChkSucursales.Checked = True Then
                Call seleccionarTodo(lbSucursales)
            Else
                Call lbSucursales.ClearSelected()
            End If
        End If
    End Sub

    Private Sub lbSegmentos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbSegmentos.SelectedIndexChanged
        ' The check box follows the list only at the extremes: False when nothing is selected,
        ' True when everything is. A partial selection leaves it as it was, and setting it True
        ' reruns seleccionarTodo on a list that is already fully selected.
        If lbSegmentos.SelectedItems.Count = 0 Then ChkSegmentos.Checked = False
        If lbSegmentos.Items.Count = lbSegmentos.SelectedItems.Count Then ChkSegmentos.Checked = True

        dtVtsSegmentos.Rows.Clear()
        ' Segment and channel values keep the full item text (nLen 0), unlike regions and zones.
        ValoresSelecciones(dtVtsSegmentos, lbSegmentos, 0, 0)
    End Sub

    Private Sub lbCanales_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbCanales.SelectedIndexChanged
        If lbCanales.SelectedItems.Count = 0 Then ChkCanales.Checked = False
        If lbCanales.Items.Count = lbCanales.SelectedItems.Count Then ChkCanales.Checked = True

        dtVtsCanales.Rows.Clear()
        ValoresSelecciones(dtVtsCanales, lbCanales, 0, 0)
    End Sub


    Private Sub lbZonas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbZonas.SelectedIndexChanged
        ' Same guard pattern as the region handler. ChkZonas ends True only when every zone is
        ' selected.
        aminlb = True
        ChkZonas.Checked = False
        If lbZonas.SelectedItems.Count = 0 Then ChkZonas.Checked = False
        If lbZonas.Items.Count = lbZonas.SelectedItems.Count Then ChkZonas.Checked = True

        dtVtsZonas.Rows.Clear() : dtVtsSucursales.Rows.Clear()
        ' Zones also keep two characters, and the branch list is reloaded from them.
        ' dtVtsSucursales is emptied here and refilled only by the branch handler.
        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)

        Conexiones.RellenarListaSucursales(lbSucursales, dtVtsZonas, Nothing)
        aminlb = False
        ChkSucursales.Checked = False
    End Sub

    Private Sub lbSucursales_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbSucursales.SelectedIndexChanged
        ' Branch values keep the full item text. This is the table RellenaGrid checks for at least
        ' one row before querying.
        aminlb = True
        ChkSucursales.Checked = False
        If lbSucursales.SelectedItems.Count = 0 Then ChkSucursales.Checked = False
        If lbSucursales.Items.Count = lbSucursales.SelectedItems.Count Then ChkSucursales.Checked = True

        dtVtsSucursales.Rows.Clear()
        ValoresSelecciones(dtVtsSucursales, lbSucursales, 0, 0)
        aminlb = False
    End Sub
End Class
