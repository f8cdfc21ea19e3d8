' Handles a warranty credit-note form: choosing a client and a source invoice, editing the
' quantities put under warranty with totals recomputed as you edit, and printing a stored document
' through a Crystal report. Client and invoice selection open modal dialogs that leave their
' choice in Glb_IdCliente or Glb_sCveDocumentoFacturaRel; CargaDatosCliente or CargaFactura then
' reads that value and fills the form. AccionNCRGarantias is the shared mode: selection buttons
' and grid recalculation act only in new or modify mode, and cancelling sets it to 0. Grid edits
' write into dtDetalleNCRGarantias, whose Compute sums feed the total boxes.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Partial Public Class frmNCGarantias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the client code typed in TxtCliente through TraeDatosCliente and copies name, RFC,
    ''' status, term and price setting from fixed positions in the returned array. A first element
    ''' of "0" means nothing was found, and the form is reset instead. Errors show the number and
    ''' description run together in one message box.
    ''' </summary>
    Private Sub CargaDatosCliente()
        On Error GoTo Err_Handler
        Dim datos As Array

        datos = TraeDatosCliente(Trim(TxtCliente.Text), "", "", 1, "CLIENTE", "")

        If datos(0) <> "0" Then
            ' Datos Generales

            TxtNombreCliente.Text = datos(1)
            TxtRfcCliente.Text = datos(2)
            txtEstatusCliente.Text = datos(3)
            ' Val reads leading digits and yields 0 for text with no number, so "30 dias" gives 30
            ' and an empty entry gives 0.
            iPlazo = Val(datos(15))
            iPrecioxCliente = datos(16)

        Else

            Reset()
        End If

        Exit Sub
Err_Handler:
        MsgBox(Err.Number.ToString & Err.Description)
    End Sub

    ''' <summary>
    ''' Setting AccionNCRGarantias to 0 takes the form out of new and modify mode, so the client and
    ''' invoice buttons and the grid edit handler, which all check that mode, stop acting.
    ''' </summary>
    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        RellenaGrid()
        AccionNCRGarantias = 0
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        Reset()
        ResetTABS()
        CmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName & " Consulta de Documentos de Clientes "
    End Sub

    ''' <summary>
    ''' ABRE PADRON UNICO
    ''' </summary>
    Private Sub BtnBuscarArticulo_Click(sender As Object, e As EventArgs)
        ' Errors are skipped and execution continues, so a failed dialog still leads to reading
        ' Glb_IdCliente and loading whatever client code it holds.
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtCliente.Text = Glb_IdCliente
        CargaDatosCliente()
    End Sub

    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        On Error Resume Next
        ' Selection is allowed only while creating or modifying a note; in any other mode the
        ' click does nothing.
        If AccionNCRGarantias = evTipoAccionNCRGarantias.NuevaNCRGarantias Or AccionNCRGarantias = evTipoAccionNCRGarantias.NCRGarantias_Mod Then
            ' ShowDialog blocks until the selector closes, so Glb_IdCliente is read only after the
            ' selector has had its chance to set it; a cancelled selection leaves the previous
            ' value in place.
            frmSelCliente.ShowDialog()
            TxtCliente.Text = Glb_IdCliente
            CargaDatosCliente()
        End If
    End Sub

    Private Sub cmdQuitarArt_Click(sender As Object, e As EventArgs)
        ' An empty grid has no current row, so the method stops here before dereferencing
        ' CurrentRow.
        If Me.GridArti.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevamente", MsgBoxStyle.Information, "No ahi Articulo seleccinado")

            Exit Sub
        End If

        ' The table row bound to the grid's current row is deleted. The grid is then rebound
        ' to the same table.
        CType(GridArti.CurrentRow.DataBoundItem, DataRowView).Row.Delete()

        ' In ADO.NET, deleting a newly added row removes it outright, while deleting a loaded row
        ' only marks it Deleted, and the bound view then hides it.
        GridArti.DataSource = dtDetalleNCRGarantias

    End Sub

    ''' <summary>
    ''' Prints the note selected in Grid: its number is passed to DameEstatusPedidoVenta, and only
    ''' when element 2 of the result is "GARANTIA" are the report rows read from
    ''' SP_ReporteCFDI_33_A. Those rows are copied into dtRptCFDI_Factura and shown in a maximized
    ''' FrmReporte.
    ''' </summary>
    Private Sub CmdReporte_Click(sender As Object, e As EventArgs) Handles CmdReporte.Click

        Dim IndexRen As Integer
        Dim Cte, Ncr As String

        If Grid.CurrentRow Is Nothing Then Exit Sub
        IndexRen = Grid.CurrentRow.Index
        Dim sMecanico As String = ""
        If (IndexRen >= 0) Then
            Cte = Grid.Rows(IndexRen).Cells("ColCliente").Value
            Ncr = Grid.Rows(IndexRen).Cells("ColNCRGarantia").Value
            Dim datosV() = DameEstatusPedidoVenta(Ncr)
            Dim FolioV As String = datosV(1)
            Dim tipoDocto As String = datosV(2)

            ' The type is trimmed and upper-cased before comparing, so " garantia " also
            ' qualifies.
            If (tipoDocto.Trim().ToUpper() = "GARANTIA") Then
                Dim TablaRDV As SqlDataReader
                TablaRDV = SP_ReporteCFDI_33_A(Ncr)

                ' Clearing first keeps rows from a previous print out of this report.
                dtRptCFDI_Factura.Rows.Clear()
                Dim dRenglon As DataRow
                Dim frml As FrmReporte
                Dim CodQR As String
                Dim ImportePalLetra As String
                ' Each reader row, one per article line, becomes one table row; header, client and
                ' total fields are repeated on every row.
                Do While TablaRDV.Read

                    dRenglon = dtRptCFDI_Factura.NewRow

                    dRenglon("versionCFDI") = TablaRDV("version_cfdi").ToString
                    dRenglon("uuid") = TablaRDV("uuid").ToString
                    dRenglon("fechatimbrado") = TablaRDV("fechatimbrado").ToString
                    dRenglon("sellocfd") = TablaRDV("sellocfd").ToString
                    dRenglon("sellosat") = TablaRDV("sellosat").ToString
                    dRenglon("nocertificado") = TablaRDV("nocertificado").ToString
                    dRenglon("nocertificadosat") = TablaRDV("nocertificadosat").ToString
                    dRenglon("cadenasat") = TablaRDV("cadenasat").ToString


                    dRenglon("nombreempresa") = TablaRDV("nombreempresa").ToString
                    dRenglon("detalle1") = TablaRDV("detalle1").ToString
                    dRenglon("telefonoempresa") = TablaRDV("telefonoempresa").ToString
                    dRenglon("detalle2") = TablaRDV("detalle2").ToString
                    dRenglon("rfcempresa") = TablaRDV("rfcempresa").ToString
                    dRenglon("lugarexpedicion") = TablaRDV("lugarexpedicion").ToString
                    dRenglon("regimenfiscal") = TablaRDV("regimenfiscal").ToString
                    dRenglon("usocfdi") = TablaRDV("usocfdi").ToString
                    dRenglon("metodopago") = TablaRDV("metodopago").ToString
                    dRenglon("formapago") = TablaRDV("formapago").ToString
                    dRenglon("noctapago") = TablaRDV("noctapago").ToString
                    dRenglon("moneda") = TablaRDV("moneda").ToString
                    dRenglon("tcambio") = TablaRDV("tcambio").ToString

                    dRenglon("observaciones") = TablaRDV("observaciones").ToString


                    dRenglon("tipodocto") = TablaRDV("tipodocto").ToString
                    dRenglon("seriefiscal") = TablaRDV("seriefiscal").ToString

                    dRenglon("folio") = TablaRDV("folio").ToString
                    ' The date is formatted as text, day first with 24-hour time and seconds,
                    ' rather than stored as a date value.
                    dRenglon("fecha") = Format(TablaRDV("fecha"), "dd/MM/yyyy HH:mm:ss")
                    dRenglon("movimiento") = TablaRDV("movimiento").ToString
                    dRenglon("id_cliente") = TablaRDV("id_cliente").ToString
                    dRenglon("nombre") = TablaRDV("nombre").ToString
                    dRenglon("regimen_cliente") = TablaRDV("RegimenFiscal").ToString
                    dRenglon("rfc") = TablaRDV("rfc").ToString
                    dRenglon("direccion") = TablaRDV("direccion").ToString
                    dRenglon("entrecalles") = TablaRDV("entrecalles").ToString
                    dRenglon("colonia") = TablaRDV("colonia").ToString
                    dRenglon("ciudad") = TablaRDV("ciudad").ToString
                    dRenglon("edo") = TablaRDV("edo").ToString
                    dRenglon("pais") = TablaRDV("pais").ToString
                    dRenglon("cp") = TablaRDV("cp").ToString
                    dRenglon("tipocredito") = TablaRDV("tipocredito").ToString
                    dRenglon("plazo") = TablaRDV("plazo").ToString
                    dRenglon("fechavence") = Format(TablaRDV("fechavence"), "dd/MM/yyyy HH:mm:ss")
                    dRenglon("concepto") = TablaRDV("concepto").ToString
                    dRenglon("id_vendedor") = TablaRDV("id_vendedor").ToString
                    dRenglon("nombrevendedor") = TablaRDV("nombrevendedor").ToString
                    dRenglon("emailvendedor") = TablaRDV("emailvendedor").ToString

                    dRenglon("c_claveprodserv") = TablaRDV("c_claveprodserv").ToString
                    dRenglon("c_claveunidad") = TablaRDV("c_claveunidad").ToString

                    dRenglon("articulo") = TablaRDV("articulo").ToString
                    dRenglon("descripcion") = TablaRDV("descripcion").ToString
                    dRenglon("unidadvta") = TablaRDV("unidadvta").ToString
                    dRenglon("cantidad") = TablaRDV("cantidad").ToString
                    dRenglon("precioventa") = TablaRDV("precioventa").ToString
                    dRenglon("importeart") = TablaRDV("importeart").ToString
                    dRenglon("ivaart") = TablaRDV("ivaart").ToString
                    dRenglon("impuesto") = TablaRDV("impuesto").ToString
                    dRenglon("impuestoart") = TablaRDV("impuestoart").ToString
                    dRenglon("descuentoart") = TablaRDV("descuentoart").ToString
                    dRenglon("subtotalart") = TablaRDV("subtotalart").ToString

                    dRenglon("subtotal") = TablaRDV("subtotal").ToString
                    dRenglon("impuestos") = TablaRDV("impuestos").ToString
                    dRenglon("impuestos") = TablaRDV("impuestos").ToString
                    dRenglon("descuentos") = TablaRDV("descuentos").ToString
                    dRenglon("total") = TablaRDV("total").ToString
                    dRenglon("renglones") = TablaRDV("renglones").ToString
                    dRenglon("caso") = TablaRDV("caso").ToString
                    dRenglon("serviciotaller") = TablaRDV("serviciotaller").ToString
                    dRenglon("mecanico") = TablaRDV("mecanico").ToString

                    dRenglon("Cfdi_TipoRelacion") = TablaRDV("Cfdi_TipoRelacion").ToString
                    dRenglon("CFDI_Rel") = TablaRDV("CFDI_Relacionados").ToString

                    ' The first non-blank mechanic read is kept and written to every later row;
                    ' rows read before it keep a blank value.
                    If (Len(Trim(sMecanico)) <= 0) Then
                        sMecanico = TablaRDV("Mecanico").ToString()
                    End If
                    dRenglon("Mecanico") = sMecanico

                    ' DataColumn lookup by name falls back to a case-insensitive match, so "Caso"
                    ' and "Mecanico" can reach the same columns as "caso" and "mecanico" above; in
                    ' that case these later assignments win. This one stores the raw value, not
                    ' its text.
                    dRenglon("Caso") = TablaRDV("Caso")

                    ImportePalLetra = ""
                    Dim Mneto As String = ""
                    ' The amount in words comes from NumeroaPesos, given the row total and the
                    ' c_Moneda code, trimmed.
                    Mneto = NumeroaPesos(TablaRDV("total"), TablaRDV("c_Moneda").ToString())
                    ImportePalLetra = Mneto.Trim()

                    dRenglon("ImporteconLetra") = ImportePalLetra.Trim()

                    CodQR = TablaRDV("cbb").ToString()

                    ' The old image is kept and disposed only after the new QR replaces it, so the
                    ' picture box never holds a disposed image. A QR is generated for every row
                    ' from its cbb text and stored as bytes.
                    Dim imgAnterior As System.Drawing.Image = imgQR.Image
                    imgQR.Image = GeneraQR(CodQR)
                    If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
                    dRenglon("qr") = imgToByteConverter(imgQR.Image)
                    dRenglon("logo") = imgToByteConverter(MdiPrincipal.PicLogo.Image)

                    dtRptCFDI_Factura.Rows.Add(dRenglon)

                Loop

                TablaRDV.Close()

                frml = New FrmReporte
                ' The report file is loaded from GlbRutaAccesoReportes combined with the
                ' Glb_Modulo folder.
                NombreReporteCrystal = "CFDI33_A.rpt"
                Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
                ' The report is bound to the table filled above; the viewer opens non-modally, so
                ' this method returns while it is still on screen.
                Reporte.SetDataSource(dtRptCFDI_Factura)
                frml.Visor.ReportSource = Reporte
                frml.WindowState = FormWindowState.Maximized
                frml.Show()
            Else
                MsgBox("La cotizacion no presenta un estatus Actualizado, imposible generar impresion", MsgBoxStyle.Information, "Impresion de Cotizacion")

            End If
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Needs a client code and new or modify mode. The invoice selector is pre-filled with that
    ''' client, and a non-blank invoice key from it triggers CargaFactura. Errors are skipped.
    ''' </summary>
    Private Sub btnSelFactura_Click(sender As Object, e As EventArgs) Handles btnSelFactura.Click
        On Error Resume Next
        If TxtCliente.Text.Trim.Length <= 0 Then
            Exit Sub

        End If

        If AccionNCRGarantias = evTipoAccionNCRGarantias.NuevaNCRGarantias Or AccionNCRGarantias = evTipoAccionNCRGarantias.NCRGarantias_Mod Then

            frmSelFacturas.txtId_Cliente.Text = TxtCliente.Text.Trim()
            frmSelFacturas.txtNombrecliente.Text = TxtNombreCliente.Text

            frmSelFacturas.ShowDialog()

            txtMovimientoFactura.Text = Glb_sCveDocumentoFacturaRel.ToString().Trim()


            If txtMovimientoFactura.Text.Trim.Length > 0 Then
                CargaFactura()
            End If

        End If


    End Sub


    ''' <summary>
    ''' Reads the invoice whose movimiento is in txtMovimientoFactura and fills the invoice fields.
    ''' It copies the same figures into the note totals, then loads the article detail grid. The
    ''' inner join with Clientes means an invoice whose client is missing there returns no rows, and
    ''' the form is left unchanged.
    ''' </summary>
    Public Sub CargaFactura()
        On Error GoTo Err_Handler

        Dim strSQL As String
        Dim cmdFacturas As SqlCommand
        Dim rstFacturas As SqlDataReader

        ' iOpcEx1 stays 0 unless rows are found; it is set to 1 just before RellenaGridDetalle
        ' runs.
        iOpcEx1 = 0

        strSQL = ""
        'datos de ventas
        strSQL = strSQL & "   Select Fact.movimiento,  Fact.Serie, Fact.Folio, Fact.Fecha, Fact.id_sucursal, Fact.ID_Cliente ,  "
        strSQL = strSQL & " Fact.NomFac, Fact.rfc, Fact.concepto, Fact.moneda, Fact.tcambio,"
        strSQL = strSQL & " Fact.Renglones, Fact.cantidad, Fact.Subtotal, Fact.impuestoart, Fact.Descuentoart, Fact.neto, Fact.Estatus"
        strSQL = strSQL & " From  Facturas Fact   "
        strSQL = strSQL & " inner join Clientes C on Fact.id_Cliente = C.id_Cliente      "
        ' The key is passed as a parameter, so its text is never spliced into the SQL.
        strSQL = strSQL & " Where Fact.movimiento = @movimiento"


        cmdFacturas = New SqlCommand(strSQL, Glb_cnnServer)
        cmdFacturas.Parameters.AddWithValue("@movimiento", Trim(txtMovimientoFactura.Text.Trim))
        rstFacturas = cmdFacturas.ExecuteReader()

        If rstFacturas.HasRows Then

            ' If several rows match, each one overwrites the fields, and the last row read wins.
            While rstFacturas.Read() = True

                dpFechaFactura.Value = CDate(rstFacturas.Item("Fecha"))
                txtMovimientoFactura.Text = Trim(rstFacturas.Item("movimiento"))
                txtFolioFactura.Text = Trim(rstFacturas.Item("Folio"))
                txtSerieFactura.Text = rstFacturas.Item("Serie").ToString().Trim()
                TxtConceptoFactura.Text = rstFacturas.Item("Concepto").ToString().Trim()

                TxtTotRenglonesFact.Text = Trim(rstFacturas.Item("Renglones"))
                TxtTotArticulosFact.Text = Trim(rstFacturas.Item("Cantidad"))
                ' FormatNumber with 2 gives two decimals with group separators of the current
                ' culture, e.g. 1234.5 becomes "1,234.50".
                TxtTotSubTotalFact.Text = FormatNumber(rstFacturas.Item("Subtotal"), 2)
                TxtTotImpIvaFact.Text = FormatNumber(rstFacturas.Item("impuestoart"), 2)
                txtTotDescuentosFact.Text = FormatNumber(rstFacturas.Item("Descuentoart"), 2)
                txtTotImporteFact.Text = FormatNumber(rstFacturas.Item("neto"), 2)


                ' The note's totals start equal to the whole invoice; GridArti_CellEndEdit
                ' recomputes them once a warranty quantity is edited.
                TxtTotRenglones.Text = Trim(rstFacturas.Item("Renglones"))
                TxtTotArticulos.Text = Trim(rstFacturas.Item("Cantidad"))
                TxtTotSubTotal.Text = FormatNumber(rstFacturas.Item("Subtotal"), 2)
                TxtTotImpIva.Text = FormatNumber(rstFacturas.Item("impuestoart"), 2)
                txtTotDescuentos.Text = FormatNumber(rstFacturas.Item("Descuentoart"), 2)
                txtTotImporte.Text = FormatNumber(rstFacturas.Item("neto"), 2)

            End While
            'PRODUCTOS
            iOpcEx1 = 1
            ' The detail grid is filled only when the invoice was found, using its movimiento and
            ' mode 2.
            RellenaGridDetalle("", txtMovimientoFactura.Text.Trim, 2)

        End If

        rstFacturas.Close()

        rstFacturas = Nothing

        Exit Sub
Err_Handler:
        ' rstFacturas is Nothing if the error occurred before ExecuteReader, hence the check
        ' before closing.
        If rstFacturas IsNot Nothing Then rstFacturas.Close()
        rstFacturas = Nothing

        MsgBox(Err.Description, vbOKOnly, "Error ( TraerDatosNCR )")

    End Sub

    ''' <summary>
    ''' A tab change goes through only when iSelectTab is 1, and the flag is reset at once. Code
    ''' must set it to 1 before each switch it makes itself, and user clicks on tabs are cancelled.
    ''' </summary>
    Private Sub SSTab_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SSTab.Selecting
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True

        End If
    End Sub
    Private Sub GridArti_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles GridArti.CellBeginEdit
    End Sub


    ''' <summary>
    ''' Runs only when the edited cell is ColEnGarantia, the grid has rows, and the form is in new
    ''' or modify mode. It recalculates that line from the warranty quantity, writes the result into
    ''' dtDetalleNCRGarantias, and refreshes the note totals from the table.
    ''' </summary>
    Private Sub GridArti_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GridArti.CellEndEdit

        Dim dCantidad As Double = 0
        Dim dPrecioUS As Double = 0
        Dim dPorcDscto As Double = 0
        Dim dImporte As Double = 0
        Dim dImpIva As Double = 0
        Dim CantFact As Double = 0

        'Se Actualiza los datos
        If GridArti.Rows.Count > 0 And GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COLENGARANTIA" And (AccionNCRGarantias = evTipoAccionNCRGarantias.NuevaNCRGarantias Or AccionNCRGarantias = evTipoAccionNCRGarantias.NCRGarantias_Mod) Then

            'Conversion de variables
            dCantidad = Val(GridArti.Rows(e.RowIndex).Cells("ColFacturado").Value)
            ' The warranty quantity is capped at the invoiced one; with 5 invoiced and 8 typed, 5
            ' is used. Non-numeric input gives 0.
            CantFact = Val(GridArti.Rows(e.RowIndex).Cells("ColEnGarantia").Value)
            If (CantFact > dCantidad) Then
                CantFact = dCantidad
            End If
            dPrecioUS = Val(GridArti.Rows(e.RowIndex).Cells("PrecioVta").Value)
            dImpIva = Val(GridArti.Rows(e.RowIndex).Cells("ColIva").Value)
            dPorcDscto = Val(GridArti.Rows(e.RowIndex).Cells("colPorcDscto").Value)


            dImporte = dPrecioUS * CantFact

            'se recalcula Importes.
            Dim iva As Double = 0
            Dim Total As Double = 0

            ' ColIva holds a percentage. For example, price 100 × 3 units gives 300, 10 % off
            ' takes 30, and IVA 16 adds 43.20, so Total is 313.20.
            Dim dDscto As Double = dImporte * (dPorcDscto / 100)
            iva = (dImporte - dDscto) * (dImpIva / 100)
            Total = dImporte - dDscto + iva


            ' The table row bound to the edited grid row is updated in dtDetalleNCRGarantias.
            Dim drFila As DataRow = CType(GridArti.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            ' Cantidad receives the capped warranty quantity, and CantFact the invoiced quantity.
            drFila.Item("Cantidad") = CantFact
            drFila.Item("CantFact") = dCantidad
            ' The "subtotal" column receives the discounted amount including IVA, and
            ' "ImporteGarantia" the amount before discount and IVA. Both are stored as formatted
            ' text with two decimals.
            drFila.Item("subtotal") = FormatNumber(Total, 2)
            drFila.Item("impuesto") = FormatNumber(iva, 2)
            drFila.Item("dscto") = FormatNumber(dDscto, 2)
            drFila.Item("ImporteGarantia") = FormatNumber(dImporte, 2)


            ' Each sum counts only rows with Cantidad above 0, so lines left at zero drop out of
            ' the totals and the line count. Compute returns DBNull when no row matches, which
            ' becomes 0. With rows of 2 and 0 units, articles total 2 and lines total 1.
            Dim TotalArt As Double = IIf(IsDBNull(dtDetalleNCRGarantias.Compute("sum(Cantidad)", "Cantidad>0")), 0, dtDetalleNCRGarantias.Compute("sum(Cantidad)", "Cantidad>0"))
            Dim TotalDscto As Double = IIf(IsDBNull(dtDetalleNCRGarantias.Compute("sum(dscto)", "Cantidad>0")), 0, dtDetalleNCRGarantias.Compute("sum(dscto)", "Cantidad>0"))
            Dim totalImp As Double = IIf(IsDBNull(dtDetalleNCRGarantias.Compute("sum(impuesto)", "Cantidad>0")), 0, dtDetalleNCRGarantias.Compute("sum(impuesto)", "Cantidad>0"))
            Dim totalRenglones As Double = IIf(IsDBNull(dtDetalleNCRGarantias.Compute("count(Articulo)", "Cantidad>0")), 0, dtDetalleNCRGarantias.Compute("count(Articulo)", "Cantidad>0"))
            Dim dteGrid As Double = IIf(IsDBNull(dtDetalleNCRGarantias.Compute("sum(ImporteGarantia)", "Cantidad>0")), 0, dtDetalleNCRGarantias.Compute("sum(ImporteGarantia)", "Cantidad>0"))
            Dim dSubTotal As Double = IIf(IsDBNull(dtDetalleNCRGarantias.Compute("sum(subtotal)", "Cantidad>0")), 0, dtDetalleNCRGarantias.Compute("sum(subtotal)", "Cantidad>0"))

            TxtTotArticulos.Text = FormatNumber(TotalArt, 0)
            txtTotDescuentos.Text = FormatNumber(TotalDscto, 2)
            TxtTotImpIva.Text = FormatNumber(totalImp, 2)

            TxtTotRenglones.Text = FormatNumber(totalRenglones, 0)
            ' The subtotal box gets the sum of ImporteGarantia, before discount and IVA, while the
            ' total box gets the sum of the subtotal column, after discount and with IVA.
            TxtTotSubTotal.Text = FormatNumber(dteGrid, 2)
            txtTotImporte.Text = FormatNumber(dSubTotal, 2)

        End If

    End Sub

End Class
