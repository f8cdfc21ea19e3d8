' Lists open balances for a cutoff date, optionally narrowed to one branch and one client, and
' prints the fiscal invoice report for a selected row. Load fills the filter combo boxes, and the
' refresh button then runs RellenaGrid, which reads rows from Conexiones.RPT_SP_FACTURASPEND into
' the grid and appends a yellow totals row. The client box is validated and zero-padded as the
' user types and leaves it. Client lookups and the selection dialog pass their results back
' through the shared NetVariables globals. Button1 turns the selected row's movimiento into report
' rows, with a generated QR image for each, and opens them in a report viewer.
Imports System.Data.SqlClient

Public Class frmFactPendientes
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
    ''' Typed table that feeds the report. It lives as long as the form and is cleared before each
    ''' report run, so rows from an earlier print never carry over.
    ''' </summary>
    Dim dtRptCFDI_Factura As New dsClientes.RptCFDI_33ADataTable
    Dim RowTemDetalle As DataRow

    Private Sub FormateaGrid()

    End Sub

    ''' <summary>
    ''' Fills the combo boxes and sets the default dates. iMon is 0 while the combos are being
    ''' filled and is set to 1 only after every filter has its starting value.
    ''' </summary>
    Private Sub frmSaldosClientes_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        ' The end-date picker is disabled, so users cannot change the cutoff date that RellenaGrid
        ' sends to the query.
        DpFechaFin.Enabled = False


        VOficina.btnMostrar(Me.cmdRefrescar)

        iMon = 0

        FormateaGrid()
        Conexiones.pubRellenarCboSucursales(Me.CboSucursalConsulta, True, NetVariables.Glb_TipoSucursales_Clientes)
        CboOrdenConsulta.SelectedIndex = 0

        CatalogosSAT.pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)

        Conexiones.pubRellenarCboVendedores(CboVendedor, True, "", "")


        VOficina.pubRellenarCboTiposPago(CboTipoPago, 1)

        Conexiones.pubRellenarCboTipoDocto(Me.CboTipoDocto, NetVariables.Glb_Id_Empresa, "'I','E'", "'FACTURA'")
        ' Moves the start date back to the first day of the current month. For example, on the
        ' 17th, AddDays(-17 + 1) subtracts 16 days and lands on the 1st.
        DpFechaIni.Value = Now.Date.AddDays(-Now.Day + 1)
        ' Preselects the document type that the combo was just filled with ("'FACTURA'" in the
        ' filter above).
        CboTipoDocto.SelectedValue = "FACTURA"

        iMon = 1
    End Sub
    ''' <summary>
    ''' Errors are ignored so that a resize never interrupts the user. The tab fills the form less
    ''' 40 pixels, and the grid fills the tab less the filter frame and 30 pixels.
    ''' </summary>
    Private Sub frmSaldosClientes_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next

        SSTab.Height = Me.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 30
    End Sub
    Private Sub CmdRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch, summing total and saldoafecha while the rows are added. Any
    ''' runtime error jumps to L0, which restores the cursor and progress bar, closes the reader and
    ''' shows the message.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo L0
        Dim TotalFact As Decimal = 0.0
        Dim TotalVence As Decimal = 0.0

        Dim dfechai As String
        Dim dfechaf As String
        Dim idcte As String
        Dim idsuc As String

        dfechai = DpFechaIni.Value.ToString("yyyy-MM-dd")
        dfechaf = DpFechaFin.Value.ToString("yyyy-MM-dd")
        ' A blank or "0" client is sent as "0". The branch below uses the same convention.
        If txtCliente.Text = "0" Or txtCliente.Text = "" Then
            idcte = "0"
        Else
            idcte = txtCliente.Text
        End If

        If Trim(UCase(CboSucursalConsulta.Text)) = "TODOS" Or Trim(UCase(CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(CboSucursalConsulta.Text)) = "0" Then
            idsuc = "0"
        Else
            idsuc = CboSucursalConsulta.Text
        End If
        Dim sqlReader As SqlDataReader

        ' Only the end date, branch and client are passed to the query.
        sqlReader = Conexiones.RPT_SP_FACTURASPEND(dfechaf, idsuc, idcte)
        Dim renglon As Integer = 0
        Cursor = Cursors.WaitCursor

        ' Clears the old rows first, so repeated refreshes never stack results or totals rows.
        Grid.Rows.Clear()
        Barra.Value = 0

        If sqlReader.HasRows = True Then
            While sqlReader.Read
                ' The bar is reset to the row count and then raised. Maximum is always lifted
                ' before Value, so Value never exceeds Maximum, which ProgressBar rejects with an
                ' exception. First row: Value 0, then 1, Maximum 2, then Value 2.
                Barra.Value = renglon
                Grid.Rows.Add(Trim(sqlReader("id_cliente")), Trim(sqlReader("Nombre")), Trim(sqlReader("tipodoc")), Trim(sqlReader("numero")),
                            Trim(sqlReader("fecha")), Trim(sqlReader("fechavence")), Trim(sqlReader("DV")), Trim(sqlReader("Serie")), Trim(sqlReader("Poliza")), Trim(sqlReader("id_sucursal")), Trim(sqlReader("total")), Trim(sqlReader("saldoafecha")), Trim(sqlReader("c_Moneda")), Trim(sqlReader("Movimiento")))
                renglon = renglon + 1
                Barra.Value = Barra.Value + 1
                Barra.Maximum = renglon + 1
                ' Sums the raw reader values, not the trimmed text put in the grid. A value that
                ' cannot convert to Decimal sends control to L0.
                TotalFact = TotalFact + sqlReader("total")
                TotalVence = TotalVence + sqlReader("saldoafecha")
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            End While
        End If
        Cursor = Cursors.Default

        ' The totals row is added even when the query returns nothing, and then shows 0.00. The
        ' invoice total goes under the Serie column and the balance under the second saldoafecha
        ' column, each formatted to two decimals.
        Grid.Rows.Add()
        Grid.Rows(Grid.Rows.Count - 1).Cells("Col_deSerie").Value = FormatNumber(TotalFact, 2)
        Grid.Rows(Grid.Rows.Count - 1).Cells("Col_desaldoafecha2").Value = FormatNumber(TotalVence, 2)
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

        Barra.Value = Barra.Maximum
        ' The reader is closed only after every row has been read, because the grid is filled
        ' straight from the open reader.
        sqlReader.Close()
        sqlReader = Nothing
        Exit Sub
L0:
        Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        ' If the failure happened before the query returned, sqlReader is still Nothing, so Close
        ' is skipped.
        If Not sqlReader Is Nothing Then sqlReader.Close()
        sqlReader = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub

    ''' <summary>
    ''' Asks for a Yes/No confirmation, then hands the whole grid to Conexiones.Exporta_a_Excel,
    ''' including the yellow totals row.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As System.Object, e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Cursor = Cursors.WaitCursor
            Conexiones.Exporta_a_Excel(Grid)
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles CmdSalir.Click
        Reset()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears any text that is not numeric and not blank. Setting "" raises TextChanged again, and
    ''' that second pass does nothing because the text is now blank.
    ''' </summary>
    Private Sub txtCliente_TextChanged(sender As Object, e As System.EventArgs) Handles txtCliente.TextChanged
        If Not IsNumeric(txtCliente.Text) And Trim(txtCliente.Text) <> "" Then
            txtCliente.Text = ""
        End If
    End Sub

    Private Sub TxtCliente_GotFocus(sender As Object, e As System.EventArgs) Handles txtCliente.GotFocus
        Conexiones.pubResalta(txtCliente)
    End Sub

    ''' <summary>
    ''' On Enter, a numeric entry is padded to four digits ("25" becomes "0025") and focus moves to
    ''' the search button. That focus change raises LostFocus, which pads again to six digits
    ''' ("000025") and looks up the name.
    ''' </summary>
    Private Sub TxtCliente_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCliente.KeyDown
        If IsNumeric(txtCliente.Text) AndAlso e.KeyCode = Keys.Enter And IsNumeric(txtCliente.Text) Then
            txtCliente.Text = String.Format("{0:0000}", CInt(txtCliente.Text))
            BtnBuscarCliente.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Marks Enter as handled so the text box does not process the key character; KeyDown has
    ''' already acted on it.
    ''' </summary>
    Private Sub TxtCliente_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCliente.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Blank or non-numeric text clears both the client and name boxes and skips the lookup.
    ''' Otherwise the id is padded to six digits before it is used.
    ''' </summary>
    Private Sub TxtCliente_LostFocus(sender As Object, e As System.EventArgs) Handles txtCliente.LostFocus
        If Not IsNumeric(txtCliente.Text) Then
            txtCliente.Text = ""
            txtNombreCliente.Text = ""
            Exit Sub
        End If
        txtCliente.Text = String.Format("{0:000000}", CInt(txtCliente.Text))


        ' The lookup leaves its result in NetVariables.Glb_NombreCliente, which is read straight
        ' back on the next line.
        Conexiones.CLI_SP_TraerDatosxCliente(Trim(txtCliente.Text))
        txtNombreCliente.Text = NetVariables.Glb_NombreCliente
    End Sub

    ''' <summary>
    ''' Opens the selection dialog modally, then copies the client id and name from the shared
    ''' globals. The globals are read however the dialog was closed, and the new id passes through
    ''' the TextChanged check.
    ''' </summary>
    Private Sub BtnBuscarCliente_Click(sender As System.Object, e As System.EventArgs) Handles BtnBuscarCliente.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        txtCliente.Text = NetVariables.Glb_IdCliente
        txtNombreCliente.Text = NetVariables.Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub


    ''' <summary>
    ''' Builds the report data for the selected grid row and shows it in a non-modal, maximized
    ''' viewer. Errors, including having no current row, go to L0, which closes the reader if one
    ''' was opened.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0

        Dim Fila As Integer
        Dim Ejecutivo As String = ""
        Dim sqlReaderTem As SqlDataReader
        Fila = Grid.CurrentRow.Index
        Cursor.Current = Cursors.WaitCursor
        If Fila < 0 Then
            Exit Sub
        End If
        Dim sMovimiento As String
        sMovimiento = Grid.Rows(Fila).Cells("ColMovimiento").Value
        ' Drops the last six characters of the movimiento before querying. For example, a
        ' 16-character value becomes its first 10 characters. The yellow totals row has no
        ' movimiento, so selecting it ends in the error message.
        sMovimiento = sMovimiento.Substring(0, Len(sMovimiento) - 6)

        sqlReaderTem = Conexiones.SP_ReporteCFDI_33_A(sMovimiento)
        ' Emptied before refilling so that the report shows only this document.
        dtRptCFDI_Factura.Rows.Clear()
        Dim RowRptCFDI_Factura As DataRow
        While sqlReaderTem.Read
            RowRptCFDI_Factura = dtRptCFDI_Factura.NewRow()
            RowRptCFDI_Factura("uuid") = sqlReaderTem("uuid").ToString
            RowRptCFDI_Factura("fechatimbrado") = sqlReaderTem("fechatimbrado").ToString
            RowRptCFDI_Factura("sellocfd") = sqlReaderTem("sellocfd").ToString
            RowRptCFDI_Factura("sellosat") = sqlReaderTem("sellosat").ToString
            RowRptCFDI_Factura("nocertificado") = sqlReaderTem("nocertificado").ToString
            RowRptCFDI_Factura("nocertificadosat") = sqlReaderTem("nocertificadosat").ToString
            RowRptCFDI_Factura("cadenasat") = sqlReaderTem("cadenasat").ToString
            RowRptCFDI_Factura("nombreempresa") = sqlReaderTem("nombreempresa").ToString
            RowRptCFDI_Factura("detalle1") = sqlReaderTem("detalle1").ToString
            RowRptCFDI_Factura("telefonoempresa") = sqlReaderTem("telefonoempresa").ToString
            RowRptCFDI_Factura("detalle2") = RTrim(sqlReaderTem("detalle2").ToString)
            RowRptCFDI_Factura("rfcempresa") = sqlReaderTem("rfcempresa").ToString
            RowRptCFDI_Factura("lugarexpedicion") = sqlReaderTem("lugarexpedicion").ToString
            RowRptCFDI_Factura("regimenfiscal") = sqlReaderTem("regimenfiscal").ToString
            RowRptCFDI_Factura("usocfdi") = sqlReaderTem("usocfdi").ToString
            RowRptCFDI_Factura("metodopago") = sqlReaderTem("metodopago").ToString
            RowRptCFDI_Factura("formapago") = sqlReaderTem("formapago").ToString
            RowRptCFDI_Factura("noctapago") = sqlReaderTem("noctapago").ToString
            RowRptCFDI_Factura("moneda") = sqlReaderTem("moneda").ToString
            RowRptCFDI_Factura("tcambio") = sqlReaderTem("tcambio").ToString
            RowRptCFDI_Factura("observaciones") = sqlReaderTem("observaciones").ToString
            RowRptCFDI_Factura("tipodocto") = sqlReaderTem("tipodocto").ToString
            RowRptCFDI_Factura("seriefiscal") = sqlReaderTem("seriefiscal").ToString
            RowRptCFDI_Factura("folio") = sqlReaderTem("folio").ToString
            ' Dates are formatted as dd/MM/yyyy HH:mm:ss text for the report. Most other columns
            ' are copied as ToString text.
            RowRptCFDI_Factura("fecha") = Format(sqlReaderTem("fecha"), "dd/MM/yyyy HH:mm:ss")
            RowRptCFDI_Factura("movimiento") = sqlReaderTem("movimiento").ToString
            RowRptCFDI_Factura("id_cliente") = sqlReaderTem("id_cliente").ToString
            RowRptCFDI_Factura("nombre") = sqlReaderTem("nombre").ToString
            RowRptCFDI_Factura("rfc") = sqlReaderTem("rfc").ToString
            RowRptCFDI_Factura("direccion") = sqlReaderTem("direccion").ToString
            RowRptCFDI_Factura("entrecalles") = sqlReaderTem("entrecalles").ToString
            RowRptCFDI_Factura("colonia") = sqlReaderTem("colonia").ToString
            RowRptCFDI_Factura("ciudad") = sqlReaderTem("ciudad").ToString
            RowRptCFDI_Factura("edo") = sqlReaderTem("edo").ToString
            RowRptCFDI_Factura("pais") = sqlReaderTem("pais").ToString
            RowRptCFDI_Factura("cp") = sqlReaderTem("cp").ToString
            RowRptCFDI_Factura("tipocredito") = sqlReaderTem("tipocredito").ToString
            RowRptCFDI_Factura("plazo") = sqlReaderTem("plazo").ToString
            RowRptCFDI_Factura("fechavence") = Format(sqlReaderTem("fechavence"), "dd/MM/yyyy HH:mm:ss")
            RowRptCFDI_Factura("concepto") = sqlReaderTem("concepto").ToString
            RowRptCFDI_Factura("id_vendedor") = sqlReaderTem("id_vendedor").ToString
            RowRptCFDI_Factura("nombrevendedor") = sqlReaderTem("nombrevendedor").ToString
            RowRptCFDI_Factura("emailvendedor") = sqlReaderTem("emailvendedor").ToString
            RowRptCFDI_Factura("c_claveprodserv") = sqlReaderTem("c_claveprodserv").ToString
            RowRptCFDI_Factura("c_claveunidad") = sqlReaderTem("c_claveunidad").ToString
            RowRptCFDI_Factura("articulo") = sqlReaderTem("articulo").ToString
            RowRptCFDI_Factura("descripcion") = sqlReaderTem("descripcion").ToString
            RowRptCFDI_Factura("unidadvta") = sqlReaderTem("unidadvta").ToString
            RowRptCFDI_Factura("cantidad") = sqlReaderTem("cantidad").ToString
            RowRptCFDI_Factura("precioventa") = sqlReaderTem("precioventa").ToString
            RowRptCFDI_Factura("importeart") = sqlReaderTem("importeart").ToString
            RowRptCFDI_Factura("ivaart") = sqlReaderTem("ivaart").ToString
            RowRptCFDI_Factura("impuesto") = sqlReaderTem("impuesto").ToString
            RowRptCFDI_Factura("impuestoart") = sqlReaderTem("impuestoart").ToString
            RowRptCFDI_Factura("descuentoart") = sqlReaderTem("descuentoart").ToString
            RowRptCFDI_Factura("subtotalart") = sqlReaderTem("subtotalart").ToString
            RowRptCFDI_Factura("subtotal") = sqlReaderTem("subtotal").ToString
            RowRptCFDI_Factura("impuestos") = sqlReaderTem("impuestos").ToString
            RowRptCFDI_Factura("impuestos") = sqlReaderTem("impuestos").ToString
            RowRptCFDI_Factura("descuentos") = sqlReaderTem("descuentos").ToString
            RowRptCFDI_Factura("total") = sqlReaderTem("total").ToString
            RowRptCFDI_Factura("renglones") = sqlReaderTem("renglones").ToString
            RowRptCFDI_Factura("caso") = sqlReaderTem("caso").ToString
            RowRptCFDI_Factura("serviciotaller") = sqlReaderTem("serviciotaller").ToString
            RowRptCFDI_Factura("mecanico") = sqlReaderTem("mecanico").ToString
            RowRptCFDI_Factura("Cfdi_TipoRelacion") = sqlReaderTem("Cfdi_TipoRelacion").ToString
            RowRptCFDI_Factura("CFDI_Rel") = sqlReaderTem("CFDI_Relacionados").ToString


            ' Once a non-blank Mecanico is found, every later row reuses it. Mecanico values "",
            ' "A", "B" become "", "A", "A".
            If Len(Trim(Ejecutivo)) <= 0 Then
                Ejecutivo = sqlReaderTem("Mecanico").ToString
            End If
            RowRptCFDI_Factura("Mecanico") = Ejecutivo
            ' Overwrites the text value of Caso set above with the raw reader value.
            RowRptCFDI_Factura("Caso") = sqlReaderTem("Caso")

            Dim totaltem As String = ""
            ' Spells out the total in words, in the row's currency.
            totaltem = Conexiones.NumeroaPesos(sqlReaderTem("total"), sqlReaderTem("c_Moneda").ToString)
            RowRptCFDI_Factura("ImporteconLetra") = totaltem.Trim
            Dim CadenaQR As String = ""
            CadenaQR = sqlReaderTem("cbb").ToString
            ' Builds each row's QR code from its own cbb text. The image is shown in imgQR, and
            ' its bytes are stored in the qr column.
            imgQR.Image = Conexiones.GeneraQR(CadenaQR)
            RowRptCFDI_Factura("qr") = Conexiones.imgToByteConverter(imgQR.Image)


            dtRptCFDI_Factura.Rows.Add(RowRptCFDI_Factura)
        End While
        sqlReaderTem.Close()

        Dim Visor As New FrmReporte
        ' The report file is looked up as CFDI33_A_<prefix>.rpt inside a folder named after the
        ' application title, under the shared reports path.
        NombreReporteCrystal = "CFDI33_A_" & NetVariables.Glb_Prefijo_Reporte & ".rpt"
        Reporte.Load(IO.Path.Combine(NetVariables.GlbRutaAccesoReportes, My.Application.Info.Title, NombreReporteCrystal))
        Reporte.SetDataSource(dtRptCFDI_Factura)
        Visor.Visor.ReportSource = Reporte
        Visor.WindowState = FormWindowState.Maximized
        Visor.Show()

        Exit Sub
L0:
        If Not sqlReaderTem Is Nothing Then sqlReaderTem.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar generar el reporte")

    End Sub

    Private Sub Grid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    ''' <summary>
    ''' Every column sort is delegated to Conexiones.OrdenaGrid, which decides the comparison order.
    ''' </summary>
    Private Sub Grid_SortCompare(sender As Object, e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles Grid.SortCompare
        Conexiones.OrdenaGrid(sender, e)
    End Sub

    Private Sub frmFactPendientes_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated

    End Sub

    Private Sub frmFactPendientes_Deactivate(sender As Object, e As System.EventArgs) Handles MyBase.Deactivate

    End Sub
End Class
