' Shows document lines for a date range, optionally filtered by branch and client, in a grid with
' a yellow totals row, and opens a Crystal report for the document in the selected row. On load,
' the form sets Glb_Id_Tipo from the user's role and fills the combos. RellenaGrid then passes
' Glb_Id_Vendedor, Glb_Id_Tipo and the filters to RPT_SP_FACTURAS_SUCURSAL. The client box events
' pad the typed id and look up the client name. Button1 takes the ColMovimiento cell of the
' current row, fills dtRptCFDI_Factura from SP_ReporteCFDI_33_A and binds that table to the
' report.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmFactPorSucursal

#Region "Variables capa"

    Private Sub FormateaGrid()


    End Sub

#End Region

#Region "Eventos Formulario"


    Private Sub frmFactPorSucursal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        EsCoordinador(Glb_Usuario)
        ' EsCoordinador returns 1 for Glb_Id_Tipo 1, 2 for 2, and any other value for 3. All three
        ' branches fill CboVendedores the same way, so only Glb_Id_Tipo differs, and RellenaGrid
        ' later sends it to the stored procedure.
        If EsCoordinador(Glb_Usuario) = 1 Then
            pubRellenarCboVendedoresCoord(CboVendedores, Glb_Id_Vendedor, True)
            Glb_Id_Tipo = 1 'Vendedor
        Else
            If EsCoordinador(Glb_Usuario) = 2 Then
                Glb_Id_Tipo = 2 'Coordinador
                pubRellenarCboVendedoresCoord(CboVendedores, Glb_Id_Vendedor, True)
            Else
                Glb_Id_Tipo = 3 'Gerente de Vtas y Sistema no debe traer filtro
                pubRellenarCboVendedoresCoord(CboVendedores, Glb_Id_Vendedor, True)
            End If

        End If


        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        CboOrdenConsulta.SelectedIndex = 0
        pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        ' CargaDatosCliente passes this SelectedValue to TraeDatosCliente, so the client lookup
        ' starts in MXN.
        CboMoneda.SelectedValue = "MXN"
        ' Moves back to the first day of the current month: on the 17th it adds -16 days. The end
        ' date keeps its designer value.
        DpFechaIni.Value = Now.Date.AddDays((Now.Day - 1) * (-1))

    End Sub

    Private Sub frmFactPorSucursal_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Any error raised while resizing is skipped, so layout never stops the form.
        On Error Resume Next
        SSTab.Height = Me.Height - 40
        ' The grid takes the tab height minus the query frame and a 30-pixel margin.
        Grid.Height = SSTab.Height - FrameConsultas.Height - 30


    End Sub

#End Region

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click

        RellenaGrid()

    End Sub

    Private Sub RellenaGrid()
        ' Any failure jumps to e1, which restores the cursor, fills the progress bar and closes
        ' the reader.
        On Error GoTo e1

        Dim TotCantidad As Decimal = 0
        Dim TotLitros As Decimal = 0
        Dim TotImporteSIva As Decimal = 0
        Dim TotImporteConIva As Decimal = 0

        Dim FechaIni As String
        Dim FechaFin As String
        Dim lsSucursal As String
        Dim lscliente As String

        ' Both dates are sent as strings that include the time, so the time part of DpFechaFin
        ' also limits the range.
        FechaIni = DpFechaIni.Value.ToString("yyyy-MM-dd HH:mm:ss")
        FechaFin = DpFechaFin.Value.ToString("yyyy-MM-dd HH:mm:ss")

        ' A blank box and "0" are both sent as "0". After LostFocus, a blank box holds "000000",
        ' which is sent as typed.
        If txtCliente.Text = "0" Or txtCliente.Text = "" Then
            lscliente = "0"
        Else
            lscliente = txtCliente.Text
        End If
        If Trim(UCase(CboSucursalConsulta.Text)) = "TODOS" Or Trim(UCase(CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(CboSucursalConsulta.Text)) = "0" Then
            lsSucursal = "0"
        Else
            lsSucursal = CboSucursalConsulta.Text
        End If

        If Trim(UCase(CboMoneda.Text)) = "MXN Pesos" Then

        End If

        Dim Rs As SqlDataReader

        Rs = RPT_SP_FACTURAS_SUCURSAL(FechaIni, FechaFin, lsSucursal, Glb_Id_Vendedor, Glb_Id_Tipo, lscliente)

        Dim i As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        ' Clearing first makes each refresh replace the earlier result instead of adding to it.
        Grid.Rows.Clear()
        Barra.Value = 0

        If Rs.HasRows = True Then

            While Rs.Read()

                ' Value is set to i, then to i+1, and only then is Maximum raised to i+1. On the
                ' second row Value reaches 2 while Maximum is still 2 from the first row, so Value
                ' never goes above Maximum.
                Barra.Value = i
                ' The values are positional and must stay in the grid's column order. Dates become
                ' dd/MM/yyyy strings, and the money columns become strings with two decimals.
                Grid.Rows.Add(Trim(Rs("Sucursal")), Format(Rs("Fecha"), "dd/MM/yyyy"), Rs("año"), Rs("mes"), Rs("dia"), Rs("año_mes"),
                                 Rs("Id_Vendedor"), Rs("Vendedor"), Rs("Id_Cliente"), Rs("Cliente"), Rs("Division"), Rs("Depto"), Rs("Familia"),
                                 Rs("Articulo"), Rs("Descripcion"), Rs("Unidad_Vta"), Rs("TipoDocto"), Rs("TipoCredito"), Rs("Folio"), Rs("Cantidad"), Rs("Factor"), Rs("Litros"),
                                 FormatNumber(Rs("Precio"), 2), FormatNumber(Rs("iva")), FormatNumber(Rs("Importe_Con_Iva"), 2), FormatNumber(Rs("Importe_Sin_Iva"), 2), Rs("Estatus"),
                                 Format(Rs("Cancelacion_Factura"), "dd/MM/yyyy"))

                i = i + 1

                Barra.Value = Barra.Value + 1
                Barra.Maximum = i + 1

                ' Totals add the raw reader values, not the formatted strings already placed in
                ' the grid.
                TotCantidad = TotCantidad + Rs("Cantidad")
                TotLitros = TotLitros + Rs("Litros")
                TotImporteSIva = TotImporteSIva + Rs("Importe_Sin_Iva")
                TotImporteConIva = TotImporteConIva + Rs("Importe_Con_Iva")

            End While

        End If
        Me.Cursor = Cursors.Default
        ' The totals row is added even when the reader had no rows, and then shows zeros. It is
        ' the last grid row, so Export and Button1 can also reach it.
        Grid.Rows.Add()
        ' These cells are found by column name, so renaming those grid columns breaks the totals
        ' row.
        Grid.Rows(Grid.Rows.Count - 1).Cells("ColCantidad").Value = FormatNumber(TotCantidad, 2)
        Grid.Rows(Grid.Rows.Count - 1).Cells("Litros").Value = FormatNumber(TotLitros, 2)
        Grid.Rows(Grid.Rows.Count - 1).Cells("ColImpconIva").Value = FormatNumber(TotImporteConIva, 2)
        Grid.Rows(Grid.Rows.Count - 1).Cells("ColImp_Sin_Iva").Value = FormatNumber(TotImporteSIva, 2)
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

        Barra.Value = Barra.Maximum

        Rs.Close()
        Rs = Nothing

        Exit Sub


e1:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        If Not Rs Is Nothing Then Rs.Close()
        Rs = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")

    End Sub
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click

        ' Exports everything in the grid, the totals row included, and only after the user answers
        ' Yes.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If

    End Sub
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click

        Reset()
        Me.Close()

    End Sub

    Private Sub txtCliente_TextChanged(sender As Object, e As EventArgs) Handles txtCliente.TextChanged
        ' Non-numeric text is wiped as it is typed, while an empty or all-blank box is left alone.
        If Not (IsNumeric(txtCliente.Text)) And Trim(txtCliente.Text) <> "" Then
            txtCliente.Text = ""
        End If

    End Sub


    Private Sub TxtCliente_GotFocus(sender As Object, e As EventArgs) Handles txtCliente.GotFocus
        pubResalta(txtCliente)
    End Sub

    Private Sub TxtCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCliente.KeyDown
        If IsNumeric(txtCliente.Text) Then
            If e.KeyCode = Keys.Enter And IsNumeric(txtCliente.Text) Then
                ' Enter pads a numeric id to four digits, e.g. 25 becomes "0025". Moving focus to
                ' the search button then fires LostFocus, which pads it to six: "000025".
                txtCliente.Text = String.Format("{0:0000}", CInt(txtCliente.Text))
                BtnBuscarCliente.Focus()
            End If
        End If
    End Sub

    Private Sub TxtCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCliente.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            ' Marking Enter as handled keeps the key character from reaching the text box.
            e.Handled = True
        End If
    End Sub

    Private Sub TxtCliente_LostFocus(sender As Object, e As EventArgs) Handles txtCliente.LostFocus

        ' Text that cannot be parsed becomes "000000", so the CInt below always gets a number.
        If Not IsNumeric(txtCliente.Text) Then txtCliente.Text = "000000"
        ' The format has a single placeholder, so the extra "CLIENTE" argument does not appear in
        ' the result.
        txtCliente.Text = String.Format("{0:000000}", CInt(txtCliente.Text), "CLIENTE")

        CargaDatosCliente()

    End Sub

    Private Sub CargaDatosCliente()
        Dim Datos As Array

        ' Element 0 of the returned array is "1" when the client is found, and element 1 then
        ' holds its name.
        Datos = TraeDatosCliente(txtCliente.Text.Trim, CboMoneda.SelectedValue, "", 1, "", "")

        If Datos(0).ToString.Trim = "1" Then
            txtNombreCliente.Text = Datos(1)
        Else
            txtNombreCliente.Text = "NO LOCALIZADO"
        End If


    End Sub

    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        ' Errors while opening the selector or copying its result are skipped.
        On Error Resume Next

        frmSelCliente.ShowDialog()
        ' After the dialog closes, the chosen client is read from Glb_IdCliente and
        ' Glb_NombreCliente.
        txtCliente.Text = Glb_IdCliente
        txtNombreCliente.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    Private Sub frmSaldosClientes_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        On Error GoTo e1

        Dim current As Integer

        Dim Row As DataRow
        Dim FrmReporte As FrmReporte

        Dim ldMecanico As String = ""

        ' When there is no current row, CurrentRow is Nothing and the error goes to e1.
        current = Grid.CurrentRow.Index
        Cursor.Current = Cursors.WaitCursor
        If current < 0 Then
            Exit Sub
        End If
        Dim Rs As SqlDataReader

        ' The ColMovimiento cell of the selected row picks the document; the totals row leaves
        ' this cell empty.
        Rs = SP_ReporteCFDI_33_A(Grid.Rows(current).Cells("ColMovimiento").Value)

        ' The shared table is cleared so the report holds only this document's rows.
        dtRptCFDI_Factura.Rows.Clear()
        Dim CadenaQR As String
        ' Each reader row becomes one table row, and header fields such as the client and totals
        ' are repeated on each.
        While Rs.Read()
            Row = dtRptCFDI_Factura.NewRow()
            Row("uuid") = Rs("uuid").ToString()
            Row("fechatimbrado") = Rs("fechatimbrado").ToString()
            Row("sellocfd") = Rs("sellocfd").ToString()
            Row("sellosat") = Rs("sellosat").ToString()
            Row("nocertificado") = Rs("nocertificado").ToString()
            Row("nocertificadosat") = Rs("nocertificadosat").ToString()
            Row("cadenasat") = Rs("cadenasat").ToString()
            Row("nombreempresa") = Rs("nombreempresa").ToString()
            Row("detalle1") = Rs("detalle1").ToString()

            Row("telefonoempresa") = Rs("telefonoempresa").ToString()
            Row("detalle2") = RTrim(Rs("detalle2").ToString())

            Row("rfcempresa") = Rs("rfcempresa").ToString()
            Row("lugarexpedicion") = Rs("lugarexpedicion").ToString()
            Row("regimenfiscal") = Rs("regimenfiscal").ToString()

            Row("usocfdi") = Rs("usocfdi").ToString()

            Row("metodopago") = Rs("metodopago").ToString()
            Row("formapago") = Rs("formapago").ToString()
            Row("noctapago") = Rs("noctapago").ToString()

            Row("moneda") = Rs("moneda").ToString()
            Row("tcambio") = Rs("tcambio").ToString()
            Row("observaciones") = Rs("observaciones").ToString()


            Row("tipodocto") = Rs("tipodocto").ToString()
            Row("seriefiscal") = Rs("seriefiscal").ToString()
            Row("folio") = Rs("folio").ToString()
            Row("fecha") = Format(Rs("fecha"), "dd/MM/yyyy HH:mm:ss")

            Row("movimiento") = Rs("movimiento").ToString()
            Row("id_cliente") = Rs("id_cliente").ToString()
            Row("nombre") = Rs("nombre").ToString()
            Row("rfc") = Rs("rfc").ToString()
            Row("direccion") = Rs("direccion").ToString()
            Row("entrecalles") = Rs("entrecalles").ToString()
            Row("colonia") = Rs("colonia").ToString()
            Row("ciudad") = Rs("ciudad").ToString()
            Row("edo") = Rs("edo").ToString()
            Row("pais") = Rs("pais").ToString()
            Row("cp") = Rs("cp").ToString()
            Row("tipocredito") = Rs("tipocredito").ToString()
            Row("plazo") = Rs("plazo").ToString()
            Row("fechavence") = Format(Rs("fechavence"), "dd/MM/yyyy HH:mm:ss")

            Row("concepto") = Rs("concepto").ToString()


            Row("id_vendedor") = Rs("id_vendedor").ToString()
            Row("nombrevendedor") = Rs("nombrevendedor").ToString()
            Row("emailvendedor") = Rs("emailvendedor").ToString()

            Row("c_claveprodserv") = Rs("c_claveprodserv").ToString()
            Row("c_claveunidad") = Rs("c_claveunidad").ToString()
            Row("articulo") = Rs("articulo").ToString()
            Row("descripcion") = Rs("descripcion").ToString()
            Row("unidadvta") = Rs("unidadvta").ToString()
            Row("cantidad") = Rs("cantidad").ToString()
            Row("precioventa") = Rs("precioventa").ToString()
            Row("importeart") = Rs("importeart").ToString()
            Row("ivaart") = Rs("ivaart").ToString()
            Row("impuesto") = Rs("impuesto").ToString()
            Row("impuestoart") = Rs("impuestoart").ToString()
            Row("descuentoart") = Rs("descuentoart").ToString()
            Row("subtotalart") = Rs("subtotalart").ToString()
            Row("subtotal") = Rs("subtotal").ToString()
            Row("impuestos") = Rs("impuestos").ToString()
            Row("impuestos") = Rs("impuestos").ToString()
            Row("descuentos") = Rs("descuentos").ToString()
            Row("total") = Rs("total").ToString()
            Row("renglones") = Rs("renglones").ToString()
            Row("caso") = Rs("caso").ToString()
            Row("serviciotaller") = Rs("serviciotaller").ToString()
            Row("mecanico") = Rs("mecanico").ToString()
            Row("Cfdi_TipoRelacion") = Rs("Cfdi_TipoRelacion").ToString()
            Row("CFDI_Rel") = Rs("CFDI_Relacionados").ToString

            ' ldMecanico keeps the first non-blank Mecanico seen. If row 1 is blank and row 2 is
            ' "X", row 1 keeps blank and every row from row 2 on carries "X".
            If Len(Trim(ldMecanico)) <= 0 Then ldMecanico = Rs("Mecanico").ToString()


            Row("Mecanico") = ldMecanico

            Row("Caso") = Rs("Caso")
            Dim TotLetra As String = ""
            ' The total is written out in words using the document's currency code from c_Moneda.
            TotLetra = NumeroaPesos(Rs("total"), Rs("c_Moneda").ToString())
            Row("ImporteconLetra") = TotLetra.Trim

            CadenaQR = Rs("cbb").ToString()
            ' The QR image is made for each row and shown in imgQR, then converted to bytes for
            ' the report. The previous image is disposed only after it has been replaced, which
            ' frees it without leaving imgQR pointing at a disposed image.
            Dim imgAnterior As System.Drawing.Image = imgQR.Image
            imgQR.Image = GeneraQR(CadenaQR)
            Row("qr") = imgToByteConverter(imgQR.Image)
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()

            dtRptCFDI_Factura.Rows.Add(Row)
        End While
        Rs.Close()


        FrmReporte = New FrmReporte()

        ' The file name depends on Glb_Prefijo_Reporte, and the path is GlbRutaAccesoReportes,
        ' then the application title folder, then the file.
        NombreReporteCrystal = "CFDI33_A_" & Glb_Prefijo_Reporte & ".rpt"
        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, My.Application.Info.Title, NombreReporteCrystal))
        Reporte.SetDataSource(dtRptCFDI_Factura)

        FrmReporte.Visor.ReportSource = Reporte
        FrmReporte.WindowState = FormWindowState.Maximized
        ' Show is not modal, so each click opens another report window.
        FrmReporte.Show()

        Exit Sub
e1:
        ' Closes the reader if it was opened before the error, then shows the error text.
        If Not Rs Is Nothing Then Rs.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar generar el reporte")

    End Sub


#Region "Variables Form"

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
    ''' One typed table serves every Button1 click; Button1 clears it before each load.
    ''' </summary>
    Dim dtRptCFDI_Factura As New dsClientes.RptCFDI_33ADataTable()
    Dim RowTemDetalle As DataRow

#End Region


End Class
