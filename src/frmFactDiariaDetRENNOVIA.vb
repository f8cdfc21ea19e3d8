' Shows the invoice and re-invoice detail lines for a branch, customer, currency and date range,
' and can print the fiscal invoice of the selected line. RellenaGrid reads
' RPT_SP_VENTAS_INDIRECTAS_DIARIAS_DET into Grid, adds up quantity and litres in a yellow totals
' row, and puts the record count in the caption. The customer box accepts only numbers, pads them
' to six digits when it loses focus, and looks up the name through CargaDatosCliente or the
' selection dialog. Button1 sends the current row's ColMovimiento to SP_ReporteCFDI_33_A, fills
' dtRptCFDI_Factura with one QR image per row, and shows the result through a Crystal report in
' FrmReporte. The Excel export receives the whole Grid as it currently stands.
Imports System.Data.OleDb
Imports System.Math
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Net.Mime.MediaTypeNames


Public Class frmFactDiariaDetRENNOVIA

    Dim Periodo1 As String
    Dim Periodo2 As String
    Dim Periodo3 As String
    Dim Periodo4 As String
    Dim Periodo5 As String
    Dim TotSaldo As Decimal
    Dim TotSaldoNormal As Decimal
    Dim TotSaldoVencido As Decimal
    Dim TotSaldoxAplicar As Decimal
    Dim TotSaldo1 As Decimal
    Dim TotSaldo2 As Decimal
    Dim TotSaldo3 As Decimal
    Dim TotSaldo4 As Decimal
    Dim TotSaldo5 As Decimal
    Dim iMon As Integer
    Dim Cliente As String
    Dim NombreCliente As String
    ''' <summary>
    ''' Button1 clears this table before each fill, so the report gets only the lines of the most
    ''' recently requested movement.
    ''' </summary>
    Private dtRptCFDI_Factura As New dsClientes.RptCFDI_33ADataTable
    Dim RowTemDetalle As DataRow
    Private Sub FormateaGrid()

    End Sub

    ''' <summary>
    ''' iMon is 0 while the combos are filled and becomes 1 only after the default currency is set.
    ''' </summary>
    Private Sub frmSaldosClientes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
 
        VOficina.btnMostrar(cmdRefrescar)

        iMon = 0
        Call FormateaGrid()

        Call pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)

        CboOrdenConsulta.SelectedIndex = 0
        Call pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        ' MXN is selected only after the MONEDA catalog has filled CboMoneda, so the value exists
        ' among its items.
        CboMoneda.SelectedValue = "MXN"
        iMon = 1
    End Sub

    Private Sub frmSaldosClientes_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Any error from a height that cannot be applied is skipped, so a resize never stops the
        ' form.
        On Error Resume Next
        ' Grid fills the tab below the filter frame with a 30 px margin, e.g. a 700 px form gives
        ' a 660 px tab and a grid of 630 px minus the frame height.
        SSTab.Height = Me.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 30

    End Sub

    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        Call RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        Dim sSucursal As String
        Dim SqlCliente As String = ""
        Dim SqlMoneda As String
        Dim TmpReg As Integer = 0

        Dim TotCant As Decimal = 0.0
        Dim totLitro As Decimal = 0.0
        Dim tReader As SqlDataReader

        ' Blank or whitespace-only text sends an empty customer filter. Otherwise the text is sent
        ' as it is, already padded to six digits by TxtCliente_LostFocus.
        If Len(Trim(txtCliente.Text)) = 0 Then
            SqlCliente = ""
        Else
            SqlCliente = txtCliente.Text
        End If

        SqlMoneda = UCase(Trim(CboMoneda.SelectedValue))

        If Trim(UCase(CboSucursalConsulta.Text)) = "TODOS" Or Trim(UCase(CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(CboSucursalConsulta.Text)) = "0" Then
            sSucursal = "0"
        Else
            sSucursal = CboSucursalConsulta.Text
        End If

        tReader = RPT_SP_VENTAS_INDIRECTAS_DIARIAS_DET(sSucursal, SqlCliente, SqlMoneda, DpFechaIni.Value, DpFechaFin.Value)

        Me.Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()
        Barra.Value = 0
        Grid.Rows.Clear()
        ' Grid.Rows.Add takes values by position, so this list must stay in the same order as the
        ' grid columns. Dates show as dd/MM/yyyy, money with two decimals, and iva with
        ' FormatNumber's default digits.
        If tReader.HasRows Then
            Do While tReader.Read
                Barra.Value = TmpReg


                Grid.Rows.Add( _
                                Trim(tReader("Movimiento_Fact")), _
                                Trim(tReader("Movimiento_ReFact")), _
                                Trim(tReader("Sucursal")), _
                                Format(tReader("Fecha_Fact"), "dd/MM/yyyy"), _
                                Format(tReader("Fecha_ReFact"), "dd/MM/yyyy"), _
                                tReader("año"), _
                                tReader("mes"), _
                                tReader("dia"), _
                                tReader("año_mes"), _
                                tReader("Id_Vendedor"), _
                                tReader("Vendedor"), _
                                tReader("Id_Cliente"), _
                                tReader("Cliente"), _
                                tReader("Division"), _
                                tReader("Depto"), _
                                tReader("Familia"), _
                                tReader("Articulo"), _
                                tReader("Descripcion"), _
                                tReader("Unidad_Vta"), _
                                tReader("TipoDocto"), _
                                tReader("Folio"), _
                                tReader("Cantidad"), _
                                tReader("Capo"), _
                                tReader("Litros"), _
                                FormatNumber(tReader("Precio"), 2), _
                                FormatNumber(tReader("iva")), _
                                FormatNumber(tReader("Importe_Con_Iva"), 2), _
                                FormatNumber(tReader("Importe_Sin_Iva"), 2), _
                                FormatNumber(tReader("Importe_Costo"), 2), _
                                tReader("Estatus"), Format(tReader("Cancelacion_Factura"), "dd/MM/yyyy"), _
                                Trim(tReader("Poliza")), _
                                Trim(tReader("Id_CuentaCtb")), _
                                FormatNumber(tReader("DebePoliza"), 2), _
                                FormatNumber(tReader("HaberPoliza"), 2) _
                                )
                
                TmpReg += 1

                ' The totals add the raw Cantidad and Litros values, not the formatted text; e.g.
                ' quantities 10, 5.5 and 2 give 17.50.
                TotCant += tReader("Cantidad")
                totLitro += tReader("Litros")

                ' The total row count is not known in advance, so Maximum stays one step ahead:
                ' after row n, Value is n and Maximum is n+1.
                Barra.Value += 1
                Barra.Maximum = TmpReg + 1
            Loop
        End If
        ' The reader is closed before the grid gets its totals row.
        tReader.Close()

        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum

        ' The totals row is appended even when no rows were read, and then shows 0.00 and 0.00.
        ' Only the quantity and litres cells are filled.
        Grid.Rows.Add()
        Grid.Rows(Grid.Rows.Count - 1).Cells("ColCantidad").Value = FormatNumber(TotCant, 2)
        Grid.Rows(Grid.Rows.Count - 1).Cells("collitros").Value = FormatNumber(totLitro, 2)

        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow ' coloca color de linea de totales      
        Barra.Value = Barra.Maximum
        ' The caption shows TmpReg, which counts only data rows and leaves out the totals row.
        Me.Text = My.Application.Info.ProductName & " (" & TmpReg & ") Registros Encontrados "

    End Sub

    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        Dim Razon As Integer
        ' Only a Yes answer exports. The wait cursor stays on for the whole export.
        Razon = MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel")
        If Razon = MsgBoxResult.Yes Then
            Cursor = Cursors.WaitCursor
            Call Exporta_a_Excel(Grid)
            Cursor = Cursors.Default
            Exit Sub
        Else
            Exit Sub
        End If

    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        ' Reset closes any files opened through the Visual Basic FileOpen functions before the
        ' form closes.
        FileSystem.Reset()
        Me.Close()

    End Sub

    Private Sub txtCliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged
        ' Any non-blank text that IsNumeric rejects empties the box, e.g. "12a" becomes "". Values
        ' such as "1.5" pass this check and are rounded later by CInt.
        If Not IsNumeric(txtCliente.Text) And Trim(txtCliente.Text) <> "" Then
            txtCliente.Text = ""
            Exit Sub
        End If

    End Sub

    Private Sub TxtCliente_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCliente.GotFocus
        Call pubResalta(txtCliente)
    End Sub

    Private Sub TxtCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCliente.KeyDown
        ' On Enter, numeric text is padded to four digits ("25" becomes "0025"). Moving focus to
        ' the search button then fires LostFocus, which pads it again to "000025".
        If IsNumeric(txtCliente.Text) And e.KeyCode = Keys.Enter And IsNumeric(txtCliente.Text) Then
            txtCliente.Text = String.Format("{0:0000}", CInt(txtCliente.Text))
            BtnBuscarCliente.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub TxtCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCliente.KeyPress
        ' Marking Enter as handled stops its character from reaching the text box.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Non-numeric text, including an empty box, becomes "000000" so that the CInt below always
    ''' gets a number.
    ''' </summary>
    Private Sub TxtCliente_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCliente.LostFocus
        If Not IsNumeric(txtCliente.Text) Then
            txtCliente.Text = "000000"
        End If

        ' Pads to six digits, e.g. "25" becomes "000025", and then loads the customer's name for
        ' that id in the selected currency.
        txtCliente.Text = String.Format("{0:000000}", CInt(txtCliente.Text), "INDIRECTO")
        Call CargaDatosCliente()

    End Sub

    Private Sub CargaDatosCliente()
        Dim Arreglo As Array

        ' TraeDatosCliente returns an array: element 0 is "1" when the customer was found, and
        ' element 1 then holds the name.
        Arreglo = TraeDatosCliente(txtCliente.Text.Trim, CboMoneda.SelectedValue, "", 1, "", "")
        If Arreglo(0).ToString.Trim = "1" Then
            txtNombreCliente.Text = Arreglo(1)
        Else
            txtNombreCliente.Text = "NO LOCALIZADO"
        End If
    End Sub

    Private Sub BtnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click
        ' Errors are ignored here. After the dialog closes, the form copies whatever Glb_IdCliente
        ' and Glb_NombreCliente hold.
        On Error Resume Next

        frmSelCliente.ShowDialog()
        txtCliente.Text = Glb_IdCliente
        txtNombreCliente.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any runtime error jumps to L0, which shows its description in a message box.
        On Error GoTo L0
        Dim oReader As SqlDataReader
        Dim RegActivo As Integer
        Dim cMecanico As String = ""
        Dim RowTemDetalle As DataRow

        RegActivo = Grid.CurrentRow.Index

        Cursor.Current = Cursors.WaitCursor

        ' With no current row the method leaves before reading or showing anything.
        If RegActivo < 0 Then Exit Sub

        ' The movement of the selected grid row decides which invoice the stored procedure
        ' returns.
        oReader = SP_ReporteCFDI_33_A(Grid.Rows(RegActivo).Cells("ColMovimiento").Value)
        dtRptCFDI_Factura.Rows.Clear()

        ' Each reader row becomes one report row. Most fields are copied with ToString, so DBNull
        ' values arrive as empty strings. The dates are formatted with the time included.
        While oReader.Read
            'Empezar a crear el datarow
            RowTemDetalle = dtRptCFDI_Factura.NewRow()
            RowTemDetalle("uuid") = oReader.Item("uuid").ToString
            RowTemDetalle("fechatimbrado") = oReader.Item("fechatimbrado").ToString
            RowTemDetalle("sellocfd") = oReader.Item("sellocfd").ToString
            RowTemDetalle("sellosat") = oReader.Item("sellosat").ToString
            RowTemDetalle("nocertificado") = oReader.Item("nocertificado").ToString
            RowTemDetalle("nocertificadosat") = oReader.Item("nocertificadosat").ToString
            RowTemDetalle("cadenasat") = oReader.Item("cadenasat").ToString
            RowTemDetalle("nombreempresa") = oReader.Item("nombreempresa").ToString
            RowTemDetalle("detalle1") = oReader.Item("detalle1").ToString
            RowTemDetalle("telefonoempresa") = oReader.Item("telefonoempresa").ToString
            RowTemDetalle("detalle2") = RTrim(oReader.Item("detalle2").ToString)
            RowTemDetalle("rfcempresa") = oReader.Item("rfcempresa").ToString
            RowTemDetalle("lugarexpedicion") = oReader.Item("lugarexpedicion").ToString
            RowTemDetalle("regimenfiscal") = oReader.Item("regimenfiscal").ToString
            RowTemDetalle("usocfdi") = oReader.Item("usocfdi").ToString
            RowTemDetalle("metodopago") = oReader.Item("metodopago").ToString
            RowTemDetalle("formapago") = oReader.Item("formapago").ToString
            RowTemDetalle("noctapago") = oReader.Item("noctapago").ToString
            RowTemDetalle("moneda") = oReader.Item("moneda").ToString
            RowTemDetalle("tcambio") = oReader.Item("tcambio").ToString
            RowTemDetalle("observaciones") = oReader.Item("observaciones").ToString
            RowTemDetalle("tipodocto") = oReader.Item("tipodocto").ToString
            RowTemDetalle("seriefiscal") = oReader.Item("seriefiscal").ToString
            RowTemDetalle("folio") = oReader.Item("folio").ToString
            RowTemDetalle("fecha") = Format(oReader.Item("fecha"), "dd/MM/yyyy HH:mm:ss")
            RowTemDetalle("movimiento") = oReader.Item("movimiento").ToString
            RowTemDetalle("id_cliente") = oReader.Item("id_cliente").ToString
            RowTemDetalle("nombre") = oReader.Item("nombre").ToString
            RowTemDetalle("rfc") = oReader.Item("rfc").ToString
            RowTemDetalle("direccion") = oReader.Item("direccion").ToString
            RowTemDetalle("entrecalles") = oReader.Item("entrecalles").ToString
            RowTemDetalle("colonia") = oReader.Item("colonia").ToString
            RowTemDetalle("ciudad") = oReader.Item("ciudad").ToString
            RowTemDetalle("edo") = oReader.Item("edo").ToString
            RowTemDetalle("pais") = oReader.Item("pais").ToString
            RowTemDetalle("cp") = oReader.Item("cp").ToString
            RowTemDetalle("tipocredito") = oReader.Item("tipocredito").ToString
            RowTemDetalle("plazo") = oReader.Item("plazo").ToString
            RowTemDetalle("fechavence") = Format(oReader.Item("fechavence"), "dd/MM/yyyy HH:mm:ss")
            RowTemDetalle("concepto") = oReader.Item("concepto").ToString
            RowTemDetalle("id_vendedor") = oReader.Item("id_vendedor").ToString
            RowTemDetalle("nombrevendedor") = oReader.Item("nombrevendedor").ToString
            RowTemDetalle("emailvendedor") = oReader.Item("emailvendedor").ToString
            RowTemDetalle("c_claveprodserv") = oReader.Item("c_claveprodserv").ToString
            RowTemDetalle("c_claveunidad") = oReader.Item("c_claveunidad").ToString
            RowTemDetalle("articulo") = oReader.Item("articulo").ToString
            RowTemDetalle("descripcion") = oReader.Item("descripcion").ToString
            RowTemDetalle("unidadvta") = oReader.Item("unidadvta").ToString
            RowTemDetalle("cantidad") = oReader.Item("cantidad").ToString
            RowTemDetalle("precioventa") = oReader.Item("precioventa").ToString
            RowTemDetalle("importeart") = oReader.Item("importeart").ToString
            RowTemDetalle("ivaart") = oReader.Item("ivaart").ToString
            RowTemDetalle("impuesto") = oReader.Item("impuesto").ToString
            RowTemDetalle("impuestoart") = oReader.Item("impuestoart").ToString
            RowTemDetalle("descuentoart") = oReader.Item("descuentoart").ToString
            RowTemDetalle("subtotalart") = oReader.Item("subtotalart").ToString
            RowTemDetalle("subtotal") = oReader.Item("subtotal").ToString
            RowTemDetalle("impuestos") = oReader.Item("impuestos").ToString
            RowTemDetalle("impuestos") = oReader.Item("impuestos").ToString
            RowTemDetalle("descuentos") = oReader.Item("descuentos").ToString
            RowTemDetalle("total") = oReader.Item("total").ToString
            RowTemDetalle("renglones") = oReader.Item("renglones").ToString
            RowTemDetalle("caso") = oReader.Item("caso").ToString
            RowTemDetalle("serviciotaller") = oReader.Item("serviciotaller").ToString
            RowTemDetalle("mecanico") = oReader.Item("mecanico").ToString
            RowTemDetalle("Cfdi_TipoRelacion") = oReader.Item("Cfdi_TipoRelacion").ToString
            ' The reader column CFDI_Relacionados is stored in the table column CFDI_Rel.
            RowTemDetalle("CFDI_Rel") = oReader.Item("CFDI_Relacionados").ToString
            ' cMecanico keeps the first non-blank mechanic and repeats it on every later row; rows
            ' with "", "A" and "B" give "", "A" and "A".
            If Len(Trim(cMecanico)) <= 0 Then cMecanico = oReader.Item("Mecanico").ToString
            RowTemDetalle("Mecanico") = cMecanico

            ' Caso is written again here, this time with the raw reader value instead of the text
            ' copy made above.
            RowTemDetalle("Caso") = oReader.Item("Caso")
            Dim cCbb As String = ""
            Dim ImporteconLetra As String = ""
            ' The total is turned into words according to the row's c_Moneda value.
            ImporteconLetra = NumeroaPesos(oReader.Item("total"), oReader.Item("c_Moneda").ToString)
            RowTemDetalle("ImporteconLetra") = ImporteconLetra.Trim

            cCbb = oReader.Item("cbb").ToString
            ' The old image is disposed only after imgQR already shows the new one, so the
            ' PictureBox never holds a disposed image. The QR built from the cbb text is stored in
            ' the row as bytes.
            Dim imgAnterior As System.Drawing.Image = imgQR.Image
            imgQR.Image = GeneraQR(cCbb)
            RowTemDetalle("qr") = imgToByteConverter(imgQR.Image)
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
            'Agrergar el datarow al datatable
            dtRptCFDI_Factura.Rows.Add(RowTemDetalle)
        End While

        ' The reader is closed before the report loads.
        oReader.Close()

        Dim Forma As FrmReporte = New FrmReporte

        ' The report file name depends on Glb_Prefijo_Reporte. The path combines the reports root,
        ' the application title and that file name.
        NombreReporteCrystal = "CFDI33_A_" & Glb_Prefijo_Reporte & ".rpt"
        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, My.Application.Info.Title, NombreReporteCrystal))
        ' The filled table is the report's only data source set here. The viewer form opens
        ' maximized and without being modal.
        Reporte.SetDataSource(dtRptCFDI_Factura)
        Forma.Visor.ReportSource = Reporte
        Forma.WindowState = FormWindowState.Maximized
        Forma.Show()

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar generar el reporte")
    End Sub
End Class
