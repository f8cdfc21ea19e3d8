' Lists daily remission sale detail lines for a date range, currency, status, optional customer
' and cascading filter lists, and can print the CFDI of a selected line. Each list box's selection
' is copied into a single-column DataTable by ValoresSelecciones. Picking regions refills the
' zones list, and picking zones refills the branches list. RellenaGrid passes only the branch,
' segment and channel tables to the data call, so it refuses to run while no branch is selected.
' The aminlb flag stops the "select all" checkbox handlers from reacting while a list handler is
' setting those checkboxes itself.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient


Public Class FrmRemisionesDiariaDet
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
    ''' Typed table for the CFDI report; Button1_Click clears it and fills it again for each print.
    ''' </summary>
    Private dtRptCFDI_Factura As New dsClientes.RptCFDI_33ADataTable
    ''' <summary>
    ''' Scratch row shared by every ValoresSelecciones call; it is only valid until the next row is
    ''' created.
    ''' </summary>
    Private RowTemDetalle As DataRow
    Private iOpcCbo As Integer

    ''' <summary>
    ''' Hold the current selection of each filter list, one row per selected item in a "valor"
    ''' column; list handlers clear them and rebuild them on every selection change.
    ''' </summary>
    Dim dtVtsRegiones As DataTable = Nothing
    Dim dtVtsZonas As DataTable = Nothing
    Dim dtVtsSucursales As DataTable = Nothing
    Dim dtVtsSegmentos As DataTable = Nothing
    Dim dtVtsCanales As DataTable = Nothing
    ''' <summary>
    ''' True while a list SelectedIndexChanged handler is itself changing a Chk* box, so the guarded
    ''' CheckedChanged handlers skip selecting or clearing lists; without it, setting
    ''' ChkRegiones.Checked = False inside lbRegion's handler would wipe lbRegion's own selection.
    ''' </summary>
    Dim aminlb As Boolean = False

    ''' <summary>
    ''' Shows a modal progress indicator while RellenaGrid waits on the query; CancelarModal in
    ''' RellenaGrid's Finally always closes it.
    ''' </summary>
    Private miBackWorker As New miBackWorker

    Private Sub FrmRemisionesDiariaDet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        VOficina.btnMostrar(cmdRefrescar)
        iMon = 0
        iOpcCbo = 0
        iOpcCbo = 1
        ' The currency combo is filled from the "MONEDA" catalog and defaults to MXN; RellenaGrid
        ' sends its SelectedValue trimmed and upper-cased.
        CatalogosSAT.pubRellenarCboCatalogos(Me.CboMoneda, "MONEDA", False)
        Me.CboMoneda.SelectedValue = "MXN"
        iMon = 1

        '-----------------relleno las lista para crear dts de filtros------------------------------------------
        dtVtsRegiones = New DataTable("dtVtsRegiones")
        ' The tables must exist before the lists are filled and selected, because selection
        ' changes run handlers that clear and write these tables.
        VOficina.CrearDtTempString(dtVtsRegiones)

        dtVtsZonas = New DataTable("dtVtsZonas")
        VOficina.CrearDtTempString(dtVtsZonas)

        dtVtsSucursales = New DataTable("dtVtsSucursales")
        VOficina.CrearDtTempString(dtVtsSucursales)

        dtVtsSegmentos = New DataTable("dtVtsSegmentos")
        VOficina.CrearDtTempString(dtVtsSegmentos)

        dtVtsCanales = New DataTable("dtVtsCanales")
        VOficina.CrearDtTempString(dtVtsCanales)

        '----------segmentos/canales--------------------------------
        pubRellenarSegmentosCanalaes(lbSegmentos, "SEGMENTO", True)
        pubRellenarSegmentosCanalaes(lbCanales, "CANAL", True)

        '-------------region/zona/sucursales
        RellenarListaRegiones(lbRegion, Nothing)
        ' Order matters: selecting every region runs lbRegion's handler, which fills lbZonas;
        ' selecting every zone then fills lbSucursales. After that the branch list has items to
        ' select and dtVtsSucursales is populated.
        VOficina.seleccionarTodo(lbSegmentos)
        VOficina.seleccionarTodo(lbCanales)
        VOficina.seleccionarTodo(lbRegion)
        VOficina.seleccionarTodo(lbZonas)
        VOficina.seleccionarTodo(lbSucursales)
        CboEstatus.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Handles the same Load event as FrmRemisionesDiariaDet_Load, so both run when the form opens.
    ''' Whichever runs second creates the filter tables again and repeats the list selection. This
    ''' one does not set CboEstatus.
    ''' </summary>
    Private Sub frmSaldosClientes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        VOficina.btnMostrar(cmdRefrescar)
        iMon = 0
        iOpcCbo = 0
        iOpcCbo = 1
        CatalogosSAT.pubRellenarCboCatalogos(Me.CboMoneda, "MONEDA", False)
        Me.CboMoneda.SelectedValue = "MXN"
        iMon = 1

        '-----------------relleno las lista para crear dts de filtros------------------------------------------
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

        '----------segmentos/canales--------------------------------
        pubRellenarSegmentosCanalaes(lbSegmentos, "SEGMENTO", True)
        pubRellenarSegmentosCanalaes(lbCanales, "CANAL", True)

        '-------------region/zona/sucursales
        RellenarListaRegiones(lbRegion, Nothing)
        VOficina.seleccionarTodo(lbSegmentos)
        VOficina.seleccionarTodo(lbCanales)
        VOficina.seleccionarTodo(lbRegion)
        VOficina.seleccionarTodo(lbZonas)
        VOficina.seleccionarTodo(lbSucursales)
    End Sub

    Private Sub lbRegion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbRegion.SelectedIndexChanged
        aminlb = True
        ' The box is first unchecked, then checked only when every region is selected, so it ends
        ' up reflecting an all-selected list.
        ChkRegiones.Checked = False
        If lbRegion.SelectedItems.Count = 0 Then
            ChkRegiones.Checked = False
        End If
        If lbRegion.Items.Count = lbRegion.SelectedItems.Count Then
            ChkRegiones.Checked = True
        End If
        ' Zones and branches depend on the chosen regions, so all three tables are emptied before
        ' the cascade rebuilds them.
        Me.dtVtsRegiones.Rows.Clear()
        Me.dtVtsZonas.Rows.Clear()
        Me.dtVtsSucursales.Rows.Clear()

        ' Only the first two characters of each region item are kept as its code; for example, an
        ' item "07 Centro" is stored as "07". RellenarListaZonas then lists the zones of those
        ' codes.
        ValoresSelecciones(Me.dtVtsRegiones, lbRegion, 0, 2)
        RellenarListaZonas(lbZonas, Me.dtVtsRegiones, Nothing)
        ' Copies whatever zones are selected after the refill, then rebuilds the branch list from
        ' those zone codes.
        ValoresSelecciones(Me.dtVtsZonas, lbZonas, 0, 2)
        RellenarListaSucursales(lbSucursales, Me.dtVtsZonas, Nothing)
        ' aminlb is cleared before the two boxes are unchecked. If either box was checked, its
        ' handler runs normally and clears that list's selection, so zones or branches must be
        ' chosen again after a region change.
        aminlb = False
        ChkZonas.Checked = False
        ChkSucursales.Checked = False
    End Sub


    ''' <summary>
    ''' Appends one row per selected item to dt without clearing it first, so callers empty the
    ''' table before calling. With opt = 0, "valor" holds the item text, or its first nLen
    ''' characters when nLen &gt; 0; Mid returns the whole text when it is shorter. Any other opt
    ''' adds rows with "valor" unset. Returns True when at least one row was added.
    ''' </summary>
    Private Function ValoresSelecciones(ByVal dt As DataTable, ByVal lista As ListBox, ByVal opt As Integer, Optional ByVal nLen As Integer = 0) As Boolean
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

    Private Sub ChkRegiones_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRegiones.CheckedChanged
        ' Only user-driven toggles act. Selecting all or clearing lbRegion fires lbRegion's
        ' handler, which rebuilds the zone and branch lists.
        If Me.aminlb = False Then
            If ChkRegiones.Checked = True Then
                VOficina.seleccionarTodo(lbRegion)
            Else
                lbRegion.ClearSelected()
            End If
            ChkZonas.Checked = False
            ChkSucursales.Checked = False
        End If
    End Sub

    Private Sub frmSaldosClientes_SizeChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.SizeChanged
        ' Errors raised while resizing are ignored, so a very small form does not stop on the
        ' height assignments.
        On Error Resume Next
        SSTab.Height = Me.Height - 40

        ' The grid takes the tab's height minus the filter frame and a 30-pixel margin.
        Grid.Height = SSTab.Height - FrameConsultas.Height - 30
    End Sub


    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click

        RellenaGrid()

    End Sub

    Private Sub RellenaGrid()
        Dim Cte, Mon As String
        Dim i As Integer
        Dim dTotalLts As Decimal = 0
        Dim dTotalCant As Decimal = 0

        Cte = ""

        ' Only the branch selection is required; empty segment or channel tables are passed
        ' through as they are.
        If dtVtsSucursales.Rows.Count <= 0 Then
            MsgBox("Debes especificar al menos una Sucursal", vbInformation, "Atencion!!")
            Exit Sub
        End If

        If Len(Trim(Me.txtCliente.Text)) = 0 Then
            Cte = ""
        Else
            Cte = Me.txtCliente.Text
        End If

        Mon = UCase(Trim(CType(Me.CboMoneda.SelectedValue, String)))
        Dim estus As String
        If Trim(UCase(CboEstatus.Text)) = "TODOS" Or Trim(UCase(CboEstatus.Text)) = "TODOS" Or Trim(UCase(CboEstatus.Text)) = "0" Then
            estus = "TODOS"
        Else
            estus = CboEstatus.Text
        End If

        ' The button stays disabled and the modal stays up until the Finally block runs, whether
        ' the query succeeds or fails.
        Me.cmdRefrescar.Enabled = False
        miBackWorker.IniciarModal(2)

        Dim drDatosI As SqlDataReader = Nothing
        Try
        drDatosI = CLI_SP_RPT_VENTAS_DIARIAS_DET_REMISIONES(dtVtsSegmentos, dtVtsCanales, dtVtsSucursales, Cte, Mon, Pub_FechayHora_Str(DpFechaIni.Value, 1), Pub_FechayHora_Str(DpFechaFin.Value, 2), estus)

        i = 0
        ' Old rows, including the previous totals row, are removed before the new result is
        ' loaded.
        Me.Grid.Rows.Clear()
        Me.Grid.Rows.Clear()
        If drDatosI.HasRows = True Then
            Do While drDatosI.Read()
                Grid.Rows.Add(Trim(drDatosI!Movimiento),
                              Trim(drDatosI!Movimiento_ReFact),
                               Trim(drDatosI!OC),
                              Trim(drDatosI!Sucursal),
                              Format(drDatosI!Fecha_Fact, "dd/MM/yyyy"),
                              Format(drDatosI!Fecha_ReFact, "dd/MM/yyyy"),
                              drDatosI!año,
                              drDatosI!mes,
                              drDatosI!dia,
                              drDatosI!año_mes,
                              drDatosI!Id_Vendedor,
                              drDatosI!Vendedor,
                              drDatosI!Id_Cliente,
                              drDatosI!Cliente,
                              drDatosI!Division,
                              drDatosI!Depto,
                              drDatosI!Familia,
                              drDatosI!Articulo,
                              drDatosI!Descripcion,
                              drDatosI!Unidad_Vta,
                              drDatosI!TipoDocto,
                              drDatosI!Folio,
                              drDatosI!Cantidad,
                              drDatosI!Capacidad_Op,
                              drDatosI!Litros,
                              FormatNumber(drDatosI!Precio, 2),
                              FormatNumber(drDatosI!iva),
                              FormatNumber(drDatosI!Importe_Con_Iva, 2),
                              FormatNumber(drDatosI!Importe_Sin_Iva, 2),
                              FormatNumber(drDatosI!Importe_Costo, 2),
                              FormatNumber(drDatosI.Item("Importe_Costo_Canc"), 2),
                              drDatosI!Estatus,
                              Format(drDatosI!Fecha_Cancelacion, "dd/MM/yyyy"),
                              Trim(drDatosI!Observaciones))
                ' i counts data rows only. Cantidad and Litros are summed through late binding, so
                ' a null in either column raises an error that the Catch reports.
                i = i + 1
                dTotalCant = dTotalCant + drDatosI!Cantidad
                dTotalLts = dTotalLts + drDatosI!Litros
            Loop
        End If
        ' A yellow totals row is always appended, even when no rows came back. For example, three
        ' lines with Cantidad 2, 5 and 1 produce 8.00 here and the title "(3) Registros
        ' Encontrados".
        Me.Grid.Rows.Add()
        Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("Col_deCantidad").Value = FormatNumber(dTotalCant, 2)
        Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("col_delitros").Value = FormatNumber(dTotalLts, 2)
        Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
        Me.Text = My.Application.Info.ProductName & " (" & i & ") Registros Encontrados "

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
        Finally
            If drDatosI IsNot Nothing Then drDatosI.Close()
            miBackWorker.CancelarModal()
            Me.cmdRefrescar.Enabled = True
        End Try
    End Sub


    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        Dim r As MsgBoxResult

        r = MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel")
        ' The export receives the whole grid, so the yellow totals row is exported with the data.
        If r = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Me.Grid)
            Me.Cursor = Cursors.Default
        Else
            Exit Sub
        End If
    End Sub

    Private Sub CmdSalir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSalir.Click

        Reset()

        Me.Close()

    End Sub

    Private Sub txtCliente_TextChanged(sender As Object, e As EventArgs) Handles txtCliente.TextChanged

        ' Any non-blank, non-numeric text is wiped at once; for example, typing "12a" empties the
        ' box. That reassignment fires this handler again with "", which passes.
        If Not IsNumeric(Me.txtCliente.Text) And Trim(Me.txtCliente.Text) <> "" Then
            Me.txtCliente.Text = ""
        End If


    End Sub
    Private Sub TxtCliente_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCliente.GotFocus

        pubResalta(txtCliente)

    End Sub

    Private Sub TxtCliente_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtCliente.KeyDown

        If IsNumeric(Me.txtCliente.Text) AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter And IsNumeric(Me.txtCliente.Text)) Then
            ' On Enter with numeric text, the id is padded to four digits ("25" becomes "0025")
            ' and looked up. Moving focus to the search button then fires LostFocus, which repeats
            ' the lookup and pads to six digits ("000025"). CInt rounds fractions, so "1.5"
            ' becomes "0002".
            Me.txtCliente.Text = String.Format("{0:0000}", CInt(Me.txtCliente.Text))
            CLI_SP_TraerDatosxCliente(RTrim(Me.txtCliente.Text))
            Me.txtNombreCliente.Text = Glb_NombreCliente
            BtnBuscarCliente.Focus()
        End If

    End Sub

    Private Sub TxtCliente_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCliente.KeyPress

        If eventArgs.KeyChar = Convert.ToChar(13) Then
            ' Marks Enter as handled so it adds no character and the TextBox does not beep;
            ' KeyDown has already acted on it.
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub TxtCliente_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCliente.LostFocus

        If Not IsNumeric(Me.txtCliente.Text) Then
            ' A blank or non-numeric id becomes "000000". After the box loses focus it always
            ' holds six digits, so RellenaGrid never sees it blank and sends it as the customer
            ' filter.
            Me.txtCliente.Text = "000000"
        End If
        CLI_SP_TraerDatosxCliente(RTrim(Me.txtCliente.Text))
        Me.txtNombreCliente.Text = Glb_NombreCliente
        ' The format string uses only {0}, so the extra "CLIENTE" argument has no effect on the
        ' text.
        Me.txtCliente.Text = String.Format("{0:000000}", CInt(Me.txtCliente.Text), "CLIENTE")
    End Sub

    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        ' Errors from the dialog are ignored. The global id and name are copied whatever the
        ' dialog's outcome, and setting the text runs txtCliente_TextChanged, which drops a
        ' non-numeric id.
        On Error Resume Next
        frmSelCliente.ShowDialog()
        Me.txtCliente.Text = Glb_IdCliente
        Me.txtNombreCliente.Text = Glb_NombreCliente
        Me.cmdRefrescar.Focus()
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error GoTo MError
        Dim iRow As Integer
        Dim sMecanico As String = ""

        ' With no current row, CurrentRow is Nothing and the error jumps to MError. Selecting the
        ' yellow totals row passes its empty ColMovimiento value to the report query.
        iRow = Grid.CurrentRow.Index
        Cursor.Current = Cursors.WaitCursor
        If iRow < 0 Then
            Exit Sub
        End If
        Dim drReporte As SqlDataReader
        drReporte = SP_ReporteCFDI_33_A(Grid.Rows(iRow).Cells("ColMovimiento").Value)

        dtRptCFDI_Factura.Rows.Clear()

        ' Each reader row becomes one report row, with the header and fiscal data repeated next to
        ' each article line.
        While drReporte.Read
            Dim Row As DataRow
            Row = dtRptCFDI_Factura.NewRow
            Row("uuid") = drReporte("uuid").ToString
            Row("fechatimbrado") = drReporte("fechatimbrado").ToString
            Row("sellocfd") = drReporte("sellocfd").ToString
            Row("sellosat") = drReporte("sellosat").ToString
            Row("nocertificado") = drReporte("nocertificado").ToString
            Row("nocertificadosat") = drReporte("nocertificadosat").ToString
            Row("cadenasat") = drReporte("cadenasat").ToString
            Row("nombreempresa") = drReporte("nombreempresa").ToString
            Row("detalle1") = drReporte("detalle1").ToString
            Row("telefonoempresa") = drReporte("telefonoempresa").ToString
            Row("detalle2") = RTrim(drReporte("detalle2").ToString)
            Row("rfcempresa") = drReporte("rfcempresa").ToString
            Row("lugarexpedicion") = drReporte("lugarexpedicion").ToString
            Row("regimenfiscal") = drReporte("regimenfiscal").ToString
            Row("usocfdi") = drReporte("usocfdi").ToString
            Row("metodopago") = drReporte("metodopago").ToString
            Row("formapago") = drReporte("formapago").ToString
            Row("noctapago") = drReporte("noctapago").ToString
            Row("moneda") = drReporte("moneda").ToString
            Row("tcambio") = drReporte("tcambio").ToString
            Row("observaciones") = drReporte("observaciones").ToString
            Row("tipodocto") = drReporte("tipodocto").ToString
            Row("seriefiscal") = drReporte("seriefiscal").ToString
            Row("folio") = drReporte("folio").ToString
            Row("fecha") = Format(drReporte("fecha"), "dd/MM/yyyy HH:mm:ss")
            Row("movimiento") = drReporte("movimiento").ToString
            Row("id_cliente") = drReporte("id_cliente").ToString
            Row("nombre") = drReporte("nombre").ToString
            Row("rfc") = drReporte("rfc").ToString
            Row("direccion") = drReporte("direccion").ToString
            Row("entrecalles") = drReporte("entrecalles").ToString
            Row("colonia") = drReporte("colonia").ToString
            Row("ciudad") = drReporte("ciudad").ToString
            Row("edo") = drReporte("edo").ToString
            Row("pais") = drReporte("pais").ToString
            Row("cp") = drReporte("cp").ToString
            Row("tipocredito") = drReporte("tipocredito").ToString
            Row("plazo") = drReporte("plazo").ToString
            Row("fechavence") = Format(drReporte("fechavence"), "dd/MM/yyyy HH:mm:ss")
            Row("concepto") = drReporte("concepto").ToString
            Row("id_vendedor") = drReporte("id_vendedor").ToString
            Row("nombrevendedor") = drReporte("nombrevendedor").ToString
            Row("emailvendedor") = drReporte("emailvendedor").ToString
            Row("c_claveprodserv") = drReporte("c_claveprodserv").ToString
            Row("c_claveunidad") = drReporte("c_claveunidad").ToString
            Row("articulo") = drReporte("articulo").ToString
            Row("descripcion") = drReporte("descripcion").ToString
            Row("unidadvta") = drReporte("unidadvta").ToString
            Row("cantidad") = drReporte("cantidad").ToString
            Row("precioventa") = drReporte("precioventa").ToString
            Row("importeart") = drReporte("importeart").ToString
            Row("ivaart") = drReporte("ivaart").ToString
            Row("impuesto") = drReporte("impuesto").ToString
            Row("impuestoart") = drReporte("impuestoart").ToString
            Row("descuentoart") = drReporte("descuentoart").ToString
            Row("subtotalart") = drReporte("subtotalart").ToString
            Row("subtotal") = drReporte("subtotal").ToString
            Row("impuestos") = drReporte("impuestos").ToString
            Row("impuestos") = drReporte("impuestos").ToString
            Row("descuentos") = drReporte("descuentos").ToString
            Row("total") = drReporte("total").ToString
            Row("renglones") = drReporte("renglones").ToString
            Row("caso") = drReporte("caso").ToString
            Row("serviciotaller") = drReporte("serviciotaller").ToString
            Row("mecanico") = drReporte("mecanico").ToString
            Row("Cfdi_TipoRelacion") = drReporte("Cfdi_TipoRelacion").ToString
            Row("CFDI_Rel") = drReporte("CFDI_Relacionados").ToString
            ' The first non-blank mechanic is kept and reused for every later row. DataTable
            ' column lookup ignores case here, so this overwrites the "mecanico" value set above;
            ' "Caso" likewise replaces "caso" with the raw value.
            If Len(Trim(sMecanico)) <= 0 Then sMecanico = drReporte("Mecanico").ToString
            Row("Mecanico") = sMecanico
            Row("Caso") = drReporte("Caso")

            Dim sImporteLetra As String = ""
            Dim sCbb As String = ""
            ' The total is converted to words in the currency given by c_Moneda.
            sImporteLetra = NumeroaPesos(drReporte("total"), drReporte("c_Moneda").ToString)
            Row("ImporteconLetra") = sImporteLetra.Trim()

            sCbb = drReporte("cbb").ToString
            ' The QR is built from the cbb string and shown in imgQR before its bytes are stored.
            ' The previous image is disposed only after the new one is assigned, so the PictureBox
            ' never holds a disposed image.
            Dim imgAnterior As System.Drawing.Image = imgQR.Image
            imgQR.Image = GeneraQR(sCbb)
            Row("qr") = imgToByteConverter(imgQR.Image)
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
            dtRptCFDI_Factura.Rows.Add(Row)

        End While
        drReporte.Close()

        Dim ifrmr As New FrmReporte
        Dim oReporte As New ReportDocument
        ' The report file is chosen per prefix and loaded from GlbRutaAccesoReportes\Glb_Modulo.
        NombreReporteCrystal = "CFDI33_A_" & Glb_Prefijo_Reporte & ".rpt"

        oReporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))

        oReporte.SetDataSource(dtRptCFDI_Factura)
        ifrmr.Visor.ReportSource = oReporte
        ifrmr.WindowState = FormWindowState.Maximized
        ' The viewer opens without blocking, so several CFDIs can be open at once.
        ifrmr.Show()
        Exit Sub
MError:
        ' Any error from the grid, the query or the report load ends up here, shown with its
        ' description.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar generar el reporte")
    End Sub


    Private Sub Grid_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles Grid.SortCompare
        ' OrdenaGrid decides the ordering whenever a column header is sorted.
        OrdenaGrid(sender, e)
    End Sub


    Private Sub ChkSegmentos_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSegmentos.CheckedChanged
        ' No aminlb guard is needed here: lbSegmentos's handler only sets this box when the list
        ' is already empty or fully selected, the same state this branch would produce.
        If Me.ChkSegmentos.Checked = True Then
            seleccionarTodo(lbSegmentos)
        Else
            lbSegmentos.ClearSelected()
        End If
    End Sub
    Private Sub ChkCanales_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCanales.CheckedChanged
        If Me.ChkCanales.Checked = True Then
            seleccionarTodo(lbCanales)
        Else
            lbCanales.ClearSelected()
        End If
    End Sub
    Private Sub ChkZonas_CheckedChanged(sender As Object, e As EventArgs) Handles ChkZonas.CheckedChanged
        ' The guard keeps lbZonas's handler from clearing its own selection. A user toggle selects
        ' all or clears zones, which fires lbZonas's handler and rebuilds the branches.
        If Me.aminlb = False Then
            If ChkZonas.Checked = True Then
                seleccionarTodo(lbZonas)
            Else
                lbZonas.ClearSelected()
            End If
            ChkSucursales.Checked = False
        End If
    End Sub
    Private Sub ChkSucursales_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSucursales.CheckedChanged
        If Me.aminlb = False Then
            If ChkSucursales.Checked = True Then
                seleccionarTodo(lbSucursales)
            Else
                lbSucursales.ClearSelected()
            End If
        End If
    End Sub

    Private Sub lbSegmentos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbSegmentos.SelectedIndexChanged
        If lbSegmentos.SelectedItems.Count = 0 Then
            ChkSegmentos.Checked = False
        End If
        If lbSegmentos.Items.Count = lbSegmentos.SelectedItems.Count Then
            ChkSegmentos.Checked = True
        End If
        Me.dtVtsSegmentos.Rows.Clear()
        ' Segments and channels keep their full item text, unlike the two-character region and
        ' zone codes.
        ValoresSelecciones(Me.dtVtsSegmentos, lbSegmentos, 0)

    End Sub
    Private Sub lbCanales_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbCanales.SelectedIndexChanged
        If lbCanales.SelectedItems.Count = 0 Then
            ChkCanales.Checked = False
        End If
        If lbCanales.Items.Count = lbCanales.SelectedItems.Count Then
            ChkCanales.Checked = True
        End If
        Me.dtVtsCanales.Rows.Clear()
        ValoresSelecciones(Me.dtVtsCanales, lbCanales, 0)

    End Sub
    Private Sub lbZonas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbZonas.SelectedIndexChanged
        ' Same pattern as lbRegion's handler one level down: the box mirrors an all-selected list,
        ' then branches are rebuilt from the chosen zone codes.
        aminlb = True
        ChkZonas.Checked = False
        If lbZonas.SelectedItems.Count = 0 Then
            ChkZonas.Checked = False
        End If
        If lbZonas.Items.Count = lbZonas.SelectedItems.Count Then
            ChkZonas.Checked = True
        End If
        Me.dtVtsZonas.Rows.Clear()
        Me.dtVtsSucursales.Rows.Clear()
        ValoresSelecciones(Me.dtVtsZonas, lbZonas, 0, 2)
        RellenarListaSucursales(lbSucursales, Me.dtVtsZonas, Nothing)
        aminlb = False
        ' Unchecking the branch box after aminlb is reset clears lbSucursales's selection if the
        ' box was checked, so RellenaGrid will refuse to run until branches are chosen again.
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
        Me.dtVtsSucursales.Rows.Clear()
        ' The full branch text is stored. This is the table RellenaGrid requires to have at least
        ' one row.
        ValoresSelecciones(Me.dtVtsSucursales, lbSucursales, 0)
        aminlb = False
    End Sub
End Class
