' Runs a detailed daily sales report in a grid, and prints the invoice behind any grid row. Filter
' lists for segment, channel, region, zone and branch feed one-column DataTables. Region and zone
' selections refill the zone and branch lists below them. RellenaGrid passes the segment, channel
' and branch tables, with client, currency and dates, to a stored procedure, fills the grid and
' adds a yellow totals row. Button1 loads the invoice data for the current row into
' dtRptCFDI_Factura with a QR image per record and shows it in a report window. The aminlb flag
' keeps list handlers and check-box handlers from re-triggering each other.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class frmFactDiariaDet
    Dim Periodo1, Periodo2, Periodo3, Periodo4, Periodo5 As String
    Dim TotSaldo, TotSaldoNormal, TotSaldoVencido, TotSaldoxAplicar As Decimal
    Dim TotSaldo1, TotSaldo2, TotSaldo3, TotSaldo4, TotSaldo5 As Decimal

    Dim iMon As Integer
    Dim Cliente As String
    Dim NombreCliente As String
    ''' <summary>
    ''' Report data source for Button1. It lives as long as the form and is cleared before each
    ''' fill, so an earlier invoice's rows never carry over.
    ''' </summary>
    Dim dtRptCFDI_Factura As New dsClientes.RptCFDI_33ADataTable
    ''' <summary>
    ''' Row most recently built by ValoresSelecciones. Button1 declares a local of the same name, so
    ''' it never touches this field.
    ''' </summary>
    Dim RowTemDetalle As DataRow
    Private iOpcCbo As Integer
    ''' <summary>
    ''' One-column filter tables created in Load. ValoresSelecciones writes into a column named
    ''' "valor". Region and zone tables keep the first two characters of each selected item;
    ''' segment, channel and branch tables keep the whole item text.
    ''' </summary>
    Private dtVtsRegiones, dtVtsZonas, dtVtsSucursales, dtVtsSegmentos, dtVtsCanales As DataTable
    ''' <summary>
    ''' True while a list box handler sets its own "all" check box. The region, zone and branch
    ''' check-box handlers then do nothing instead of reselecting or clearing the list and firing
    ''' the list handler again.
    ''' </summary>
    Private aminlb As Boolean = False
    ''' <summary>
    ''' Modal busy indicator that RellenaGrid opens before the query and closes in its Finally
    ''' block.
    ''' </summary>
    Private miBackWorker As New miBackWorker

    Sub FormateaGrid()


    End Sub

    ''' <summary>
    ''' The order of steps matters. The filter tables must exist before any list is selected,
    ''' because the selection handlers write into them. Region is selected before zones and zones
    ''' before branches, because the region and zone handlers refill the list below them. Selecting
    ''' every branch at the end leaves dtVtsSucursales non-empty, which RellenaGrid requires.
    ''' </summary>
    Private Sub frmSaldosClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        btnMostrar(cmdRefrescar)

        iMon = 0
        Call FormateaGrid()
        '
        iOpcCbo = 0
        iOpcCbo = 1
        pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        ' Default currency. RellenaGrid upper-cases and trims whatever value is selected here
        ' before sending it.
        CboMoneda.SelectedValue = "MXN"
        iMon = 1
        dtVtsRegiones = New DataTable("dtVtsRegiones")
        CrearDtTempString(dtVtsRegiones)
        dtVtsZonas = New DataTable("dtVtsZonas")
        CrearDtTempString(dtVtsZonas)
        dtVtsSucursales = New DataTable("dtVtsSucursales")
        CrearDtTempString(dtVtsSucursales)
        dtVtsSegmentos = New DataTable("dtVtsSegmentos")
        CrearDtTempString(dtVtsSegmentos)
        dtVtsCanales = New DataTable("dtVtsCanales")
        CrearDtTempString(dtVtsCanales)

        pubRellenarSegmentosCanalaes(lbSegmentos, "SEGMENTO", True) 'lbSegmentos, lbCanales
        pubRellenarSegmentosCanalaes(lbCanales, "CANAL", True) 'lbSegmentos, lbCanales

        Conexiones.RellenarListaRegiones(Me.lbRegion, Nothing) 'Regiones
        seleccionarTodo(Me.lbSegmentos) 'lbSegmentos, lbCanales
        seleccionarTodo(Me.lbCanales) 'lbSegmentos, lbCanales
        seleccionarTodo(Me.lbRegion) 'Regiones
        seleccionarTodo(Me.lbZonas) 'Regiones y Zonas
        seleccionarTodo(Me.lbSucursales) 'Regiones y Zonas y Sucursales

    End Sub

    ''' <summary>
    ''' Rebuilds the cascade from the region selection. It clears all three location tables and
    ''' stores the region prefixes. It refills the zone list from them, then copies whatever is
    ''' selected in the refilled zone list and refills branches from those zones.
    ''' </summary>
    Private Sub lbRegion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbRegion.SelectedIndexChanged

        ' Set before touching ChkRegiones so its CheckedChanged handler does not select all
        ' regions or clear them while this handler is running.
        aminlb = True
        ' Forced to False first and set True only when every item is selected, so any partial
        ' selection shows the box unchecked.
        ChkRegiones.Checked = False

        If lbRegion.SelectedItems.Count = 0 Then
            ChkRegiones.Checked = False
        End If
        If lbRegion.Items.Count = Me.lbRegion.SelectedItems.Count Then
            ChkRegiones.Checked = True
        End If
        dtVtsRegiones.Rows.Clear()
        dtVtsZonas.Rows.Clear()
        dtVtsSucursales.Rows.Clear()
        ' nLen 2 keeps only the first two characters, e.g. an item "AB-xyz" is stored as "AB".
        ValoresSelecciones(dtVtsRegiones, lbRegion, 0, 2)

        Conexiones.RellenarListaZonas(Me.lbZonas, dtVtsRegiones, Nothing)
        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)

        Conexiones.RellenarListaSucursales(Me.lbSucursales, dtVtsZonas, Nothing)
        ' Reset before the two lines below, so their handlers do run. If ChkZonas was checked,
        ' unchecking it clears the zone selection, and through lbZonas' handler the zone and
        ' branch tables empty. If it was already unchecked, no event fires.
        aminlb = False

        ChkZonas.Checked = False
        ChkSucursales.Checked = False

    End Sub

    ''' <summary>
    ''' Appends one row per selected item to dt without clearing it, so every caller clears dt
    ''' first. Items are cast to String, so the list must hold strings. With opt other than 0 a row
    ''' is still added but "valor" stays unset. Returns True when at least one item was selected;
    ''' the callers ignore the result.
    ''' </summary>
    Private Function ValoresSelecciones(ByVal dt As DataTable, ByVal lista As ListBox, ByVal opt As Integer, Optional ByVal nLen As Integer = 0) As Boolean
        Dim TieneElem As Boolean = False

        For Each Itm As String In lista.SelectedItems
            RowTemDetalle = dt.NewRow()
            If opt = 0 Then
                ' Mid keeps the whole item when it is shorter than nLen, e.g. "A" with nLen 2
                ' stays "A".
                If nLen > 0 Then
                    RowTemDetalle("valor") = Mid(Itm, 1, nLen)
                Else
                    RowTemDetalle("valor") = Itm
                End If
            End If
            dt.Rows.Add(RowTemDetalle)
            TieneElem = True
        Next
        Return TieneElem
    End Function

    ''' <summary>
    ''' Acts only on user clicks (aminlb False). Selecting all regions or clearing them fires
    ''' lbRegion's handler, which rebuilds the zone and branch lists and tables.
    ''' </summary>
    Private Sub ChkRegiones_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRegiones.CheckedChanged
        If Not aminlb Then
            If ChkRegiones.Checked = True Then
                seleccionarTodo(Me.lbRegion)
            Else
                lbRegion.ClearSelected()
            End If
            ChkZonas.Checked = False
            ChkSucursales.Checked = False
        End If

    End Sub

    Private Sub frmSaldosClientes_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' Any error while resizing is skipped, so the form still resizes.
        On Error Resume Next
        ' Tab is kept 40 pixels shorter than the form; the grid fills the tab minus the filter
        ' frame and a further 30 pixels.
        Me.SSTab.Height = Me.Height - 40
        Me.Grid.Height = Me.SSTab.Height - Me.FrameConsultas.Height - 30
    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub
    ''' <summary>
    ''' Only the branch table must be non-empty. Empty segment or channel tables are passed as they
    ''' are. Each record becomes one grid row, and Cantidad and Litros are summed into a totals row
    ''' at the end.
    ''' </summary>
    Private Sub RellenaGrid()


        Dim sCliente As String = ""
        Dim Moneda As String
        Dim CtaCantidad, CtaLitros As Decimal
        Dim SqlReader As System.Data.SqlClient.SqlDataReader
        CtaCantidad = 0
        CtaLitros = 0

        If dtVtsSucursales.Rows.Count <= 0 Then
            MsgBox("Debes especificar al menos una Sucursal", vbInformation, "Atencion!!")
            Exit Sub
        End If


        'Datos Cliente
        If Len(Trim(txtCliente.Text)) = 0 Then
            sCliente = "" 'Todos
        Else
            ' The procedure takes the client code as its @Sucursal parameter. An empty string
            ' asks for all clients.
            sCliente = txtCliente.Text 'Un Cliente
        End If

        Moneda = UCase(Trim(CboMoneda.SelectedValue))


        ' Button disabled and modal opened before the query so a second refresh cannot start;
        ' Finally undoes both whether or not an error occurs.
        cmdRefrescar.Enabled = False
        miBackWorker.IniciarModal(2)
        Try

        ' SqlReader stays Nothing if this call throws, which is why Finally checks it before
        ' closing.
        SqlReader = Conexiones.CLI_SP_RPT_VENTAS_DIARIAS_DET(dtVtsSegmentos, dtVtsCanales, dtVtsSucursales,
            sCliente, Moneda, Pub_FechayHora_Str(DpFechaIni.Value, 1), Pub_FechayHora_Str(DpFechaFin.Value, 2))


        Dim Reg As Integer
        Reg = 0

        Grid.Rows.Clear()
        Grid.Rows.Clear()
        If SqlReader.HasRows Then

            While SqlReader.Read()
                ' Values fill the grid columns by position, so this order must match the grid's
                ' column order. Dates show as dd/MM/yyyy and money with two decimals. iva uses -1,
                ' which takes the digit count from the regional settings.
                Grid.Rows.Add(Trim(SqlReader("Movimiento")),
            Trim(SqlReader("Movimiento_ReFact")), Trim(SqlReader("OC")),
            Trim(SqlReader("Sucursal")),
            Format((SqlReader("Fecha_Fact")), "dd/MM/yyyy"), Format((SqlReader("Fecha_ReFact")), "dd/MM/yyyy"),
                    SqlReader("año"),
            SqlReader("mes"),
            SqlReader("dia"),
            SqlReader("año_mes"),
            SqlReader("Id_Vendedor"),
            SqlReader("Vendedor"),
            SqlReader("Id_Cliente"),
            SqlReader("Cliente"),
            SqlReader("Division"),
            SqlReader("Depto"),
            SqlReader("Familia"),
            SqlReader("Articulo"),
            SqlReader("Descripcion"),
            SqlReader("Unidad_Vta"),
            SqlReader("TipoDocto"),
            SqlReader("Folio"),
            SqlReader("Cantidad"),
            SqlReader("Capacidad_Op"),
            SqlReader("Litros"),
            FormatNumber((SqlReader("Precio")), 2),
            FormatNumber((SqlReader("iva")), -1),
            FormatNumber((SqlReader("Importe_Con_Iva")), 2),
            FormatNumber((SqlReader("Importe_Sin_Iva")), 2),
            FormatNumber((SqlReader("Importe_Costo")), 2),
            FormatNumber((SqlReader("Importe_Costo_Canc")), 2),
            SqlReader("Estatus"),
            Format((SqlReader("Fecha_Cancelacion")), "dd/MM/yyyy"),
            Trim(SqlReader("Observaciones")),
                         SqlReader("TipoReparto"))


                Reg = Reg + 1
                ' Raw database values are summed, not the formatted text. A non-numeric Cantidad
                ' or Litros throws into Catch, leaving the rows read so far with no totals row.
                CtaCantidad += SqlReader("Cantidad")
                CtaLitros += SqlReader("Litros")
            End While
        End If

        ' Totals row is added even when nothing was found, showing 0.00 and 0.00.
        Grid.Rows.Add()
        Grid.Rows(Grid.Rows.Count - 1).Cells("Col_deCantidad").Value = FormatNumber(CtaCantidad, 2)
        Grid.Rows(Grid.Rows.Count - 1).Cells("col_delitros").Value = FormatNumber(CtaLitros, 2)
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

        ' Reg counts only data rows, so the totals row is not included in the title.
        Me.Text = My.Application.Info.ProductName & " (" & Reg & ") Registros Encontrados "
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
        Finally
            If SqlReader IsNot Nothing Then SqlReader.Close()
            miBackWorker.CancelarModal()
            cmdRefrescar.Enabled = True
        End Try

    End Sub

    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click

        ' Exports the grid as displayed, including the yellow totals row.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Cursor = Cursors.WaitCursor
            Conexiones.Exporta_a_Excel(Grid)
            Cursor = Cursors.Default
        End If
    End Sub
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Reset()
        Me.Close()
    End Sub

    Private Sub txtCliente_TextChanged(sender As Object, e As EventArgs) Handles txtCliente.TextChanged

        ' Wipes any non-numeric text. Setting Text to "" fires this handler again, which then
        ' passes.
        If Not IsNumeric(txtCliente.Text) And Trim(txtCliente.Text) <> "" Then
            txtCliente.Text = ""
        End If

    End Sub

    Private Sub TxtCliente_GotFocus(sender As Object, e As EventArgs) Handles txtCliente.GotFocus
        Conexiones.pubResalta(txtCliente)
    End Sub

    Private Sub TxtCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCliente.KeyDown

        If IsNumeric(txtCliente.Text) Then
            ' On Enter the code is padded to four digits, e.g. "7" becomes "0007", and the
            ' client's name is fetched. Moving focus to the search button then fires LostFocus,
            ' which pads it to six digits, "000007".
            If e.KeyCode = Keys.Enter And IsNumeric(txtCliente.Text) Then
                txtCliente.Text = String.Format("{0:0000}", CInt(txtCliente.Text))

                Conexiones.CLI_SP_TraerDatosxCliente(Microsoft.VisualBasic.RTrim(txtCliente.Text))
                txtNombreCliente.Text = Glb_NombreCliente 'txtNombreCliente
                BtnBuscarCliente.Focus()

            End If
        End If


    End Sub

    Private Sub TxtCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCliente.KeyPress
        ' Swallows the Enter character so it is not typed into the box after KeyDown has handled
        ' it.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtCliente_LostFocus(sender As Object, e As EventArgs) Handles txtCliente.LostFocus

        ' Blank or non-numeric text becomes "000000". After the box has lost focus once,
        ' RellenaGrid therefore sends "000000" instead of the empty all-clients value.
        If Not IsNumeric(txtCliente.Text) Then
            txtCliente.Text = "000000"
        End If
        Conexiones.CLI_SP_TraerDatosxCliente(Microsoft.VisualBasic.RTrim(txtCliente.Text))
        txtNombreCliente.Text = Glb_NombreCliente 'txtNombreCliente
        ' Pads to six digits, e.g. "45" becomes "000045".
        txtCliente.Text = String.Format("{0:000000}", CInt(txtCliente.Text), "CLIENTE")

    End Sub

    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        On Error Resume Next

        ' Selection dialog runs modally. The global client code and name are copied afterwards,
        ' and setting txtCliente.Text runs its TextChanged check.
        frmSelCliente.ShowDialog()

        txtCliente.Text = Glb_IdCliente
        txtNombreCliente.Text = Glb_NombreCliente 'txtNombreCliente
        cmdRefrescar.Focus()
    End Sub

    ''' <summary>
    ''' Any error, including a missing current row, jumps to L0, which closes the reader if open and
    ''' shows the message. Otherwise each record for the row's movement becomes one report row.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        On Error GoTo L0

        Dim SqlReader As System.Data.SqlClient.SqlDataReader
        Dim Caso As String
        Dim Fila As Integer

        Caso = ""
        ' Grid.CurrentRow is Nothing when no row is current; the resulting error goes to L0.
        Fila = Grid.CurrentRow.Index

        Cursor.Current = Cursors.WaitCursor

        If Fila < 0 Then
            Exit Sub
        End If


        SqlReader = Conexiones.SP_ReporteCFDI_33_A(Grid.Rows(Fila).Cells("ColMovimiento").Value)
        dtRptCFDI_Factura.Rows.Clear()

        Dim RowTemDetalle As DataRow
        While SqlReader.Read()
            RowTemDetalle = dtRptCFDI_Factura.NewRow()

            RowTemDetalle("uuid") = SqlReader("uuid").ToString
            RowTemDetalle("fechatimbrado") = SqlReader("fechatimbrado").ToString
            RowTemDetalle("sellocfd") = SqlReader("sellocfd").ToString
            RowTemDetalle("sellosat") = SqlReader("sellosat").ToString
            RowTemDetalle("nocertificado") = SqlReader("nocertificado").ToString
            RowTemDetalle("nocertificadosat") = SqlReader("nocertificadosat").ToString
            RowTemDetalle("cadenasat") = SqlReader("cadenasat").ToString

            RowTemDetalle("nombreempresa") = SqlReader("nombreempresa").ToString
            RowTemDetalle("detalle1") = SqlReader("detalle1").ToString
            RowTemDetalle("telefonoempresa") = SqlReader("telefonoempresa").ToString
            RowTemDetalle("detalle2") = RTrim(SqlReader("detalle2").ToString)
            RowTemDetalle("rfcempresa") = SqlReader("rfcempresa").ToString
            RowTemDetalle("lugarexpedicion") = SqlReader("lugarexpedicion").ToString
            RowTemDetalle("regimenfiscal") = SqlReader("regimenfiscal").ToString

            RowTemDetalle("usocfdi") = SqlReader("usocfdi").ToString
            RowTemDetalle("metodopago") = SqlReader("metodopago").ToString
            RowTemDetalle("formapago") = SqlReader("formapago").ToString
            RowTemDetalle("noctapago") = SqlReader("noctapago").ToString
            RowTemDetalle("moneda") = SqlReader("moneda").ToString
            RowTemDetalle("tcambio") = SqlReader("tcambio").ToString
            RowTemDetalle("observaciones") = SqlReader("observaciones").ToString
            RowTemDetalle("tipodocto") = SqlReader("tipodocto").ToString
            RowTemDetalle("seriefiscal") = SqlReader("seriefiscal").ToString
            RowTemDetalle("folio") = SqlReader("folio").ToString
            RowTemDetalle("fecha") = Format(SqlReader("fecha"), "dd/MM/yyyy HH:mm:ss")
            RowTemDetalle("movimiento") = SqlReader("movimiento").ToString
            RowTemDetalle("id_cliente") = SqlReader("id_cliente").ToString
            RowTemDetalle("nombre") = SqlReader("nombre").ToString
            RowTemDetalle("rfc") = SqlReader("rfc").ToString


            RowTemDetalle("direccion") = SqlReader("direccion").ToString
            RowTemDetalle("entrecalles") = SqlReader("entrecalles").ToString
            RowTemDetalle("colonia") = SqlReader("colonia").ToString
            RowTemDetalle("ciudad") = SqlReader("ciudad").ToString
            RowTemDetalle("edo") = SqlReader("edo").ToString
            RowTemDetalle("pais") = SqlReader("pais").ToString
            RowTemDetalle("cp") = SqlReader("cp").ToString


            RowTemDetalle("tipocredito") = SqlReader("tipocredito").ToString
            RowTemDetalle("plazo") = SqlReader("plazo").ToString
            RowTemDetalle("fechavence") = Format(SqlReader("fechavence"), "dd/MM/yyyy HH:mm:ss")
            RowTemDetalle("concepto") = SqlReader("concepto").ToString

            RowTemDetalle("id_vendedor") = SqlReader("id_vendedor").ToString
            RowTemDetalle("nombrevendedor") = SqlReader("nombrevendedor").ToString
            RowTemDetalle("emailvendedor") = SqlReader("emailvendedor").ToString

            RowTemDetalle("c_claveprodserv") = SqlReader("c_claveprodserv").ToString
            RowTemDetalle("c_claveunidad") = SqlReader("c_claveunidad").ToString

            RowTemDetalle("articulo") = SqlReader("articulo").ToString
            RowTemDetalle("descripcion") = SqlReader("descripcion").ToString
            RowTemDetalle("unidadvta") = SqlReader("unidadvta").ToString
            RowTemDetalle("cantidad") = SqlReader("cantidad").ToString
            RowTemDetalle("precioventa") = SqlReader("precioventa").ToString
            RowTemDetalle("importeart") = SqlReader("importeart").ToString
            RowTemDetalle("ivaart") = SqlReader("ivaart").ToString
            RowTemDetalle("impuesto") = SqlReader("impuesto").ToString
            RowTemDetalle("impuestoart") = SqlReader("impuestoart").ToString
            RowTemDetalle("descuentoart") = SqlReader("descuentoart").ToString
            RowTemDetalle("subtotalart") = SqlReader("subtotalart").ToString


            RowTemDetalle("subtotal") = SqlReader("subtotal").ToString
            RowTemDetalle("impuestos") = SqlReader("impuestos").ToString
            RowTemDetalle("impuestos") = SqlReader("impuestos").ToString
            RowTemDetalle("descuentos") = SqlReader("descuentos").ToString
            RowTemDetalle("total") = SqlReader("total").ToString
            RowTemDetalle("renglones") = SqlReader("renglones").ToString
            RowTemDetalle("caso") = SqlReader("caso").ToString
            RowTemDetalle("serviciotaller") = SqlReader("serviciotaller").ToString
            RowTemDetalle("mecanico") = SqlReader("mecanico").ToString
            RowTemDetalle("Cfdi_TipoRelacion") = SqlReader("Cfdi_TipoRelacion").ToString
            RowTemDetalle("CFDI_Rel") = SqlReader("CFDI_Relacionados").ToString
            ' Caso keeps the first non-blank Mecanico value in the result, and every later row
            ' reuses it.
            If Len(Trim(Caso)) <= 0 Then
                Caso = SqlReader("Mecanico").ToString
            End If

            ' DataRow lookup by name ignores case when only one column matches, so this replaces
            ' the "mecanico" value set above; "Caso" likewise replaces "caso".
            RowTemDetalle("Mecanico") = Caso
            RowTemDetalle("Caso") = SqlReader("Caso")

            ' Amount in words comes from the total and the currency code of the same record.
            RowTemDetalle("ImporteconLetra") = Conexiones.NumeroaPesos(CStr(SqlReader("total")), SqlReader("c_Moneda").ToString).Trim

            Dim cCodigo As String
            cCodigo = SqlReader("cbb").ToString
            ' The displayed image is swapped for the new QR, converted to bytes for the row, and
            ' only then is the old image disposed. The newest QR stays shown on imgQR.
            Dim imgAnterior As System.Drawing.Image = imgQR.Image
            imgQR.Image = GeneraQR(cCodigo)
            RowTemDetalle("qr") = imgToByteConverter(imgQR.Image)
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
            dtRptCFDI_Factura.Rows.Add(RowTemDetalle)

        End While
        SqlReader.Close()


        Dim frm As New FrmReporte

        ' File name is built from the global prefix, e.g. prefix "X" gives "CFDI33_A_X.rpt", and
        ' read from the module folder under GlbRutaAccesoReportes.
        NombreReporteCrystal = "CFDI33_A_" & Glb_Prefijo_Reporte & ".rpt"

        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))

        Reporte.SetDataSource(dtRptCFDI_Factura)

        frm.Visor.ReportSource = Reporte


        frm.WindowState = FormWindowState.Maximized
        ' Shown modelessly and maximized; the shared Reporte object keeps the data source just
        ' set.
        frm.Show()
        ' Leaves before the L0 error block.
        Exit Sub

L0:
        If SqlReader IsNot Nothing AndAlso Not SqlReader.IsClosed Then SqlReader.Close()
        MsgBox(Err.Description, vbExclamation, "Error al intentar generar el reporte")
    End Sub

    Private Sub Grid_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles Grid.SortCompare
        Conexiones.OrdenaGrid(sender, e)
    End Sub

    ''' <summary>
    ''' No aminlb guard. When lbSegmentos' handler sets this box, the event reselects all or clears
    ''' the list, which matches the state that caused it.
    ''' </summary>
    Private Sub ChkSegmentos_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSegmentos.CheckedChanged
        If ChkSegmentos.Checked = True Then
            seleccionarTodo(Me.lbSegmentos)
        Else
            lbSegmentos.ClearSelected()
        End If
    End Sub

    Private Sub ChkCanales_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCanales.CheckedChanged
        If ChkCanales.Checked = True Then
            seleccionarTodo(Me.lbCanales)
        Else
            lbCanales.ClearSelected()
        End If
    End Sub

    ''' <summary>
    ''' Selecting all zones fires lbZonas' handler, which refills the branch list; the branch box is
    ''' then unchecked.
    ''' </summary>
    Private Sub ChkZonas_CheckedChanged(sender As Object, e As EventArgs) Handles ChkZonas.CheckedChanged
        If Not aminlb Then
            If ChkZonas.Checked = True Then
                seleccionarTodo(Me.lbZonas)
            Else
                lbZonas.ClearSelected()
            End If
            ChkSucursales.Checked = False
        End If
    End Sub

    Private Sub ChkSucursales_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSucursales.CheckedChanged
        If Not aminlb Then
            If ChkSucursales.Checked = True Then
                seleccionarTodo(Me.lbSucursales)
            Else
                lbSucursales.ClearSelected()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stores whole segment text. The check box changes only when none or all items are selected; a
    ''' partial selection leaves it as it was.
    ''' </summary>
    Private Sub lbSegmentos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbSegmentos.SelectedIndexChanged

        If lbSegmentos.SelectedItems.Count = 0 Then
            ChkSegmentos.Checked = False
        End If
        If lbSegmentos.Items.Count = Me.lbSegmentos.SelectedItems.Count Then
            ChkSegmentos.Checked = True
        End If
        dtVtsSegmentos.Rows.Clear()
        ValoresSelecciones(dtVtsSegmentos, Me.lbSegmentos, 0, 0)

    End Sub
    Private Sub lbCanales_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbCanales.SelectedIndexChanged

        If lbCanales.SelectedItems.Count = 0 Then
            ChkCanales.Checked = False
        End If
        If lbCanales.Items.Count = Me.lbCanales.SelectedItems.Count Then
            ChkCanales.Checked = True
        End If
        dtVtsCanales.Rows.Clear()
        ValoresSelecciones(dtVtsCanales, Me.lbCanales, 0, 0)
    End Sub
    ''' <summary>
    ''' Same cascade as the region handler, one level down. aminlb stays True while branches are
    ''' refilled. Once it is cleared, unchecking ChkSucursales (if checked) clears the branch
    ''' selection, leaving dtVtsSucursales empty until branches are chosen again.
    ''' </summary>
    Private Sub lbZonas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbZonas.SelectedIndexChanged


        aminlb = True
        ChkZonas.Checked = False
        If lbZonas.SelectedItems.Count = 0 Then
            ChkZonas.Checked = False
        End If

        If lbZonas.Items.Count = Me.lbZonas.SelectedItems.Count Then
            ChkZonas.Checked = True
        End If

        dtVtsZonas.Rows.Clear()

        dtVtsSucursales.Rows.Clear()
        ValoresSelecciones(dtVtsZonas, Me.lbZonas, 0, 2)

        Conexiones.RellenarListaSucursales(Me.lbSucursales, dtVtsZonas, Nothing)
        aminlb = False

        ChkSucursales.Checked = False

    End Sub



    ''' <summary>
    ''' Feeds the table RellenaGrid requires. Full item text is stored, one row per selected branch.
    ''' </summary>
    Private Sub lbSucursales_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbSucursales.SelectedIndexChanged
        aminlb = True
        ChkSucursales.Checked = False
        If lbSucursales.SelectedItems.Count = 0 Then
            ChkSucursales.Checked = False
        End If

        If lbSucursales.Items.Count = Me.lbSucursales.SelectedItems.Count Then
            ChkSucursales.Checked = True
        End If

        dtVtsSucursales.Rows.Clear()

        ValoresSelecciones(dtVtsSucursales, Me.lbSucursales, 0, 0)
        aminlb = False
    End Sub
End Class
