' Lists invoices and their payments for the chosen filters and can print the fiscal (CFDI)
' document of a selected row. The refresh button calls RellenaGrid, which turns the filter
' controls into string parameters and passes them to Conexiones.CLI_SPR_SP_FACT_COBRO. It then
' copies each returned row into Grid, where "0" stands for "no filter" on client, branch and
' credit type. The client box is padded and looked up through global variables that
' CLI_SP_TraerDatosxCliente and frmSelCliente fill. Button1 reads the selected row's movement and
' fills dtRptCFDI_Factura, adding a QR image per row. It then binds that table to a Crystal
' Reports document shown in FrmReporte.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmFactCobro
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
    ''' Reused for every report: Button1 clears it before filling, so the report only holds the rows
    ''' of the last selected movement.
    ''' </summary>
    Dim dtRptCFDI_Factura As New dsClientes.RptCFDI_33ADataTable
    Dim RowTemDetalle As DataRow

    Private Sub FormateaGrid()

    End Sub

    ''' <summary>
    ''' Fills every filter combo before any query can run, since RellenaGrid reads their Text and
    ''' SelectedValue directly.
    ''' </summary>
    Private Sub frmSaldosClientes_Load(sender As Object, e As EventArgs) Handles Me.Load

        Call VOficina.btnMostrar(Me.cmdRefrescar)
        iMon = 0
        Call FormateaGrid()
        Me.Grid.DefaultCellStyle.BackColor = Color.AliceBlue
        Me.Grid.DefaultCellStyle.Font = New Font("Calibri", 8.25, FontStyle.Regular)
        Call pubRellenarCboSucursales(Me.CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        Me.CboOrdenConsulta.SelectedIndex = 0
        Call pubRellenarCboCatalogos(Me.CboMoneda, "MONEDA", False)
        Call VOficina.pubRellenarCboTiposPago(Me.CboTipoPago, 1)
        ' Sets the start date to the first day of the current month: on the 17th, AddDays(-17 + 1)
        ' goes back 16 days to the 1st.
        Me.DpFechaIni.Value = Now.Date.AddDays(-(Now.Day) + 1)
        Me.CboTipo.Text = "PAGO"
        Me.CboMoneda.SelectedIndex = 0
        Me.CboTipoCreditoConsulta.SelectedIndex = 0
        iMon = 1
    End Sub

    Private Sub frmSaldosClientes_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Errors from resizing are ignored, so a very small window never stops the form with an
        ' error message.
        On Error Resume Next
        SSTab.Height = Me.Height - 40
        Me.Grid.Height = SSTab.Height - FrameConsultas.Height - 30

    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        Call RellenaGrid()

    End Sub

    ''' <summary>
    ''' Runs the collection query with the current filters and rebuilds the grid, keeping the
    ''' progress bar growing with the rows read; any error jumps to Salir, which restores the UI and
    ''' shows the message.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo Salir
        Dim RepCtes As SqlDataReader
        Dim Rows As Integer
        Dim sFecha1 As String
        Dim sFecha2 As String
        Dim sCliente As String
        Dim sSucursal As String, sTipoCredito As String

        ' The start date keeps whatever time the picker holds; only the end date is passed through
        ' Pub_FechayHora_Str before the call.
        sFecha1 = DpFechaIni.Value.ToString("yyyy-MM-dd HH:mm:ss")
        sFecha2 = DpFechaFin.Value.ToString("yyyy-MM-dd HH:mm:ss")
        ' An empty box or "0" both become "0", the value sent when no single client is chosen.
        If (Me.txtCliente.Text = "0" Or Me.txtCliente.Text = "") Then
            sCliente = "0"
        Else
            sCliente = Me.txtCliente.Text
        End If

        If Trim(UCase(Me.CboSucursalConsulta.Text)) = "TODOS" Or Trim(UCase(Me.CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(Me.CboSucursalConsulta.Text)) = "0" Then
            sSucursal = "0"
        Else
            sSucursal = Me.CboSucursalConsulta.Text
        End If
        If (Trim(UCase(Me.CboTipoCreditoConsulta.Text)) = "TODOS") Then
            sTipoCredito = "0"
        Else
            sTipoCredito = Me.CboTipoCreditoConsulta.Text
        End If
        ' Mode 2 of the helper is applied to the end date only, after it was first rendered as
        ' "yyyy-MM-dd HH:mm:ss".
        sFecha2 = Conexiones.Pub_FechayHora_Str(CDate(sFecha2), 2)
        RepCtes = Conexiones.CLI_SPR_SP_FACT_COBRO(Me.CboTipo.Text, sTipoCredito, CStr(Me.CboMoneda.SelectedValue), sFecha1, sFecha2, sSucursal, sCliente)
        Rows = 0
        Me.Cursor = Cursors.WaitCursor
        ' Old results are removed first, so a query returning no rows leaves the grid empty.
        Me.Grid.Rows.Clear()
        Me.Barra.Value = 0
        If RepCtes.HasRows Then
            Do While RepCtes.Read
                Me.Barra.Value = Rows
                ' The values are added by position, so their order must match the grid's column
                ' order; Button1 later reads the movement back by the column name ColMovimiento.
                Me.Grid.Rows.Add(RepCtes.Item("Orden"), RepCtes.Item("id_cliente"), RepCtes.Item("Cliente"), RepCtes.Item("sucursal"), RepCtes.Item("Movimiento"), RepCtes.Item("Cvetipodocto"), RepCtes.Item("Factura"), RepCtes.Item("Serie"), RepCtes.Item("TipoCredito"), RepCtes.Item("DiasPago"), RepCtes.Item("Poliza"), RepCtes.Item("FechaFactura"), RepCtes.Item("Pago"), RepCtes.Item("FechaPago"), RepCtes.Item("TOTALFACTURA"), RepCtes.Item("TOTALPAGO"), RepCtes.Item("SALDOFACTURA"), RepCtes.Item("TIMBRE"))
                Rows = Rows + 1
                Dim sClienteRenglon As String
                sClienteRenglon = UCase(Trim(CStr(RepCtes.Item("Cliente"))))
                ' Rows whose client text is "-" get a white background and all others AliceBlue;
                ' column 5 (the Cvetipodocto value) is black in both cases.
                If sClienteRenglon = "-" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells(5).Style.ForeColor = Color.Black
                Else
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.AliceBlue
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells(5).Style.ForeColor = Color.Black

                End If
                ' Maximum is raised to Rows + 1 after Value reaches Rows, so Value never passes
                ' it: after the third row Value is 3 and Maximum is 4.
                Me.Barra.Value = Me.Barra.Value + 1
                Me.Barra.Maximum = Rows + 1
            Loop
        End If
        Me.Cursor = Cursors.Default
        ' Fills the bar to show the load is done, even when no rows came back.
        Me.Barra.Value = Me.Barra.Maximum
        RepCtes.Close()
        RepCtes = Nothing
        Exit Sub
' Restores the cursor and bar and closes the reader only if it was opened and is still open, so an
' error before or after the query is handled the same way.
Salir: Me.Cursor = Cursors.Default
        Me.Barra.Value = Me.Barra.Maximum
        If RepCtes IsNot Nothing AndAlso Not RepCtes.IsClosed Then RepCtes.Close()
        RepCtes = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")

    End Sub

    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        ' Exports exactly what the grid currently shows, only after the user answers Yes.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            Call Exporta_a_Excel(Me.Grid)
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        ' The Visual Basic Reset statement closes any files opened with FileOpen before the form
        ' closes.
        Reset()
        Me.Close()
    End Sub

    Private Sub txtCliente_TextChanged(sender As Object, e As EventArgs) Handles txtCliente.TextChanged
        ' Blank text is allowed; any other non-numeric text is wiped as soon as it is typed.
        If Not IsNumeric(txtCliente.Text) And Trim(txtCliente.Text) <> "" Then
            txtCliente.Text = ""
            Exit Sub
        End If

    End Sub
    Private Sub TxtCliente_GotFocus(sender As Object, e As EventArgs) Handles txtCliente.GotFocus
        pubResalta(txtCliente)
    End Sub

    Private Sub TxtCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCliente.KeyDown
        If (IsNumeric(txtCliente.Text)) Then
            ' Enter on a numeric id pads it to four digits (12 becomes "0012") and moves focus to
            ' the search button, which fires LostFocus and repads it.
            If e.KeyCode = Keys.Return And IsNumeric(txtCliente.Text) Then

                txtCliente.Text = String.Format("{0:0000}", CInt(txtCliente.Text))
                BtnBuscarCliente.Focus()
            End If
        End If

    End Sub
    Private Sub TxtCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCliente.KeyPress
        ' Marks Enter as handled so the text box does not process that character further after
        ' KeyDown has acted on it.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
        End If

    End Sub

    Private Sub TxtCliente_LostFocus(sender As Object, e As EventArgs) Handles txtCliente.LostFocus
        ' A non-numeric value, including a blank one, clears both the id and the name.
        If Not IsNumeric(txtCliente.Text) Then
            txtCliente.Text = ""
            txtNombreCliente.Text = ""
            Exit Sub

        End If
        ' Pads to six digits (45 becomes "000045"); the extra "CLIENTE" argument has no
        ' placeholder in the format, so String.Format ignores it.
        txtCliente.Text = String.Format("{0:000000}", CInt(txtCliente.Text), "CLIENTE")
        ' The name is read from Glb_NombreCliente only after this lookup has run.
        CLI_SP_TraerDatosxCliente(Trim(txtCliente.Text))

        txtNombreCliente.Text = Glb_NombreCliente
    End Sub

    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        On Error Resume Next
        ' The dialog is modal, so the global id and name are read only after the user closes it;
        ' errors here are ignored.
        My.Forms.frmSelCliente.ShowDialog()
        Me.txtCliente.Text = Glb_IdCliente
        Me.txtNombreCliente.Text = Glb_NombreCliente
        Me.cmdRefrescar.Focus()

    End Sub


    Private Sub frmSaldosClientes_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Builds and shows the CFDI report of the selected grid row; errors go to salir, which closes
    ''' the reader and shows the message.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error GoTo salir
        Dim RepCFDI As SqlDataReader
        Dim Renglon As Integer
        Dim nombre As String = ""

        ' With no current row, CurrentRow is Nothing and the error goes to the handler instead of
        ' reaching the check below.
        Renglon = Grid.CurrentRow.Index
        Cursor.Current = Cursors.WaitCursor

        If Renglon < 0 Then
            Exit Sub
        End If

        ' Only the movement of the selected row is sent; each returned row becomes one row of the
        ' report table.
        RepCFDI = Conexiones.SP_ReporteCFDI_33_A(CStr(Me.Grid.Rows(Renglon).Cells("ColMovimiento").Value))
        Me.dtRptCFDI_Factura.Rows.Clear()
        Dim Row2 As DataRow

        Do While RepCFDI.Read
            Row2 = dtRptCFDI_Factura.NewRow
            Row2("uuid") = RepCFDI.Item("uuid").ToString
            Row2("fechatimbrado") = RepCFDI.Item("fechatimbrado").ToString
            Row2("sellocfd") = RepCFDI.Item("sellocfd").ToString
            Row2("sellosat") = RepCFDI.Item("sellosat").ToString
            Row2("nocertificado") = RepCFDI.Item("nocertificado").ToString
            Row2("nocertificadosat") = RepCFDI.Item("nocertificadosat").ToString
            Row2("cadenasat") = RepCFDI.Item("cadenasat").ToString
            Row2("nombreempresa") = RepCFDI.Item("nombreempresa").ToString
            Row2("detalle1") = RepCFDI.Item("detalle1").ToString
            Row2("telefonoempresa") = RepCFDI.Item("telefonoempresa").ToString
            Row2("detalle2") = RTrim(RepCFDI.Item("detalle2").ToString)
            Row2("rfcempresa") = RepCFDI.Item("rfcempresa").ToString
            Row2("lugarexpedicion") = RepCFDI.Item("lugarexpedicion").ToString
            Row2("regimenfiscal") = RepCFDI.Item("regimenfiscal").ToString
            Row2("usocfdi") = RepCFDI.Item("usocfdi").ToString
            Row2("metodopago") = RepCFDI.Item("metodopago").ToString
            Row2("formapago") = RepCFDI.Item("formapago").ToString
            Row2("noctapago") = RepCFDI.Item("noctapago").ToString
            Row2("moneda") = RepCFDI.Item("moneda").ToString
            Row2("tcambio") = RepCFDI.Item("tcambio").ToString
            Row2("observaciones") = RepCFDI.Item("observaciones").ToString
            Row2("tipodocto") = RepCFDI.Item("tipodocto").ToString
            Row2("seriefiscal") = RepCFDI.Item("seriefiscal").ToString
            Row2("folio") = RepCFDI.Item("folio").ToString
            ' Dates are stored as "dd/MM/yyyy HH:mm:ss" text, unlike the other fields, which use
            ' ToString.
            Row2("fecha") = Format(RepCFDI.Item("fecha"), "dd/MM/yyyy HH:mm:ss")
            Row2("movimiento") = RepCFDI.Item("movimiento").ToString
            Row2("id_cliente") = RepCFDI.Item("id_cliente").ToString
            Row2("nombre") = RepCFDI.Item("nombre").ToString
            Row2("rfc") = RepCFDI.Item("rfc").ToString
            Row2("direccion") = RepCFDI.Item("direccion").ToString
            Row2("entrecalles") = RepCFDI.Item("entrecalles").ToString
            Row2("colonia") = RepCFDI.Item("colonia").ToString
            Row2("ciudad") = RepCFDI.Item("ciudad").ToString
            Row2("edo") = RepCFDI.Item("edo").ToString
            Row2("pais") = RepCFDI.Item("pais").ToString
            Row2("cp") = RepCFDI.Item("cp").ToString
            Row2("tipocredito") = RepCFDI.Item("tipocredito").ToString
            Row2("plazo") = RepCFDI.Item("plazo").ToString
            Row2("fechavence") = Format(RepCFDI.Item("fechavence"), "dd/MM/yyyy HH:mm:ss")
            Row2("concepto") = RepCFDI.Item("concepto").ToString
            Row2("id_vendedor") = RepCFDI.Item("id_vendedor").ToString
            Row2("nombrevendedor") = RepCFDI.Item("nombrevendedor").ToString
            Row2("emailvendedor") = RepCFDI.Item("emailvendedor").ToString
            Row2("c_claveprodserv") = RepCFDI.Item("c_claveprodserv").ToString
            Row2("c_claveunidad") = RepCFDI.Item("c_claveunidad").ToString
            Row2("articulo") = RepCFDI.Item("articulo").ToString
            Row2("descripcion") = RepCFDI.Item("descripcion").ToString
            Row2("unidadvta") = RepCFDI.Item("unidadvta").ToString
            Row2("cantidad") = RepCFDI.Item("cantidad").ToString
            Row2("precioventa") = RepCFDI.Item("precioventa").ToString
            Row2("importeart") = RepCFDI.Item("importeart").ToString
            Row2("ivaart") = RepCFDI.Item("ivaart").ToString
            Row2("impuesto") = RepCFDI.Item("impuesto").ToString
            Row2("impuestoart") = RepCFDI.Item("impuestoart").ToString
            Row2("descuentoart") = RepCFDI.Item("descuentoart").ToString
            Row2("subtotalart") = RepCFDI.Item("subtotalart").ToString
            Row2("subtotal") = RepCFDI.Item("subtotal").ToString
            Row2("impuestos") = RepCFDI.Item("impuestos").ToString
            Row2("impuestos") = RepCFDI.Item("impuestos").ToString
            Row2("descuentos") = RepCFDI.Item("descuentos").ToString
            Row2("total") = RepCFDI.Item("total").ToString
            Row2("renglones") = RepCFDI.Item("renglones").ToString
            Row2("caso") = RepCFDI.Item("caso").ToString
            Row2("serviciotaller") = RepCFDI.Item("serviciotaller").ToString
            Row2("mecanico") = RepCFDI.Item("mecanico").ToString
            Row2("Cfdi_TipoRelacion") = RepCFDI.Item("Cfdi_TipoRelacion").ToString
            Row2("CFDI_Rel") = RepCFDI.Item("CFDI_Relacionados").ToString

            ' nombre is set from the first row whose Mecanico is not blank and is then reused for
            ' every later row, replacing the value written a few lines above.
            If Len(Trim(nombre)) <= 0 Then
                nombre = RepCFDI.Item("Mecanico").ToString
            End If

            Row2("Mecanico") = nombre
            Row2("Caso") = RepCFDI.Item("Caso")

            Dim ImpLetra2 As String = ""
            ' Converts the total into words using the row's currency code, stored trimmed for the
            ' report.
            ImpLetra2 = NumeroaPesos(CStr(RepCFDI.Item("total")), RepCFDI.Item("c_Moneda").ToString)

            Row2("ImporteconLetra") = ImpLetra2.Trim

            Dim CBB As String = ""
            CBB = RepCFDI.Item("cbb").ToString
            ' The earlier image is disposed only after imgQR holds the new one, so the picture box
            ' never points at a disposed image.
            Dim imgAnterior As System.Drawing.Image = imgQR.Image
            imgQR.Image = GeneraQR(CBB)
            ' The QR drawn from the row's cbb text is stored as bytes so the report can show it
            ' from the table.
            Row2("qr") = imgToByteConverter(imgQR.Image)
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()

            dtRptCFDI_Factura.Rows.Add(Row2)
        Loop

        RepCFDI.Close()

        Dim Rep As FrmReporte

        Rep = New FrmReporte
        ' The report file name depends on Glb_Prefijo_Reporte and is looked for under the reports
        ' path and the module folder.
        NombreReporteCrystal = "CFDI33_A_" & Glb_Prefijo_Reporte & ".rpt"

        ' One ReportDocument is created the first time and reloaded on later clicks.
        If Me.Reporte Is Nothing Then Me.Reporte = New ReportDocument
        Me.Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        ' The data source is set after Load, since loading the file resets the report's bindings.
        Me.Reporte.SetDataSource(Me.dtRptCFDI_Factura)
        Rep.Visor.ReportSource = Me.Reporte
        Rep.WindowState = FormWindowState.Maximized
        ' Show is not modal, so several report windows can be open and this method returns at
        ' once.
        Rep.Show()
        Exit Sub
salir:
        If RepCFDI IsNot Nothing AndAlso Not RepCFDI.IsClosed Then RepCFDI.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar generar el reporte")

    End Sub
End Class
