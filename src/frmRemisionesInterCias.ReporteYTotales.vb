' Builds and shows Crystal Reports previews for the sale selected in Grid, and keeps the
' sale-entry totals and the article grid's warning colours up to date. The print handler asks for
' the document's status and type, then takes one of two paths. Quotations or orders in capture
' status fill dtReporte and load rptCotizacion.rpt. Remissions fill dtRptCFDI_Factura and
' dtRptCFDI_InfoBancaria and load CFDI33_A.rpt. Both paths share the form-level Reporte and
' NombreReporteCrystal, close each SqlDataReader once it has been read, and on error close it
' before showing the message. The two search buttons open modal selectors and then copy global
' values into the text boxes.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports ThoughtWorks.QRCode.Codec
Imports System.Data.OleDb
Imports System.Drawing.Imaging

Partial Public Class frmRemisionesInterCias
    Inherits Form

    ''' <summary>
    ''' Reads the sale and client of the current Grid row. Conexiones.DameEstatusPedidoVenta returns
    ''' an array whose element 1 is the status and element 2 is the document type, and these choose
    ''' the report. Any runtime error jumps to ManError.
    ''' </summary>
    Private Sub CmdReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdReporte.Click

        '--
        '-- Funcion      : Generación de Reporte para dar Salida a la Remision
        '--
        On Error GoTo ManError
        Dim iRen As Integer
        Dim sMovimiento As String
        Dim SMovimientoCliente As String
        Dim Estatus As String
        Dim sTipoDocumento As String
        Dim vs() As String
        ' Keeps the first non-blank mechanic name read, so once one row supplies a name every
        ' later row repeats it. Rows read before that keep the blank.
        Dim Mecánico As String = ""
        Dim objData As SqlDataReader
        Dim newRow As DataRow


        ' When no row is current, CurrentRow is Nothing and reading Index raises an error that
        ' ManError reports, so the check below never sees that case.
        iRen = Grid.CurrentRow.Index
        Cursor.Current = Cursors.WaitCursor
        If iRen < 0 Then
            Exit Sub
        End If

        sMovimiento = UCase(Grid.Rows(iRen).Cells("ColVenta").Value)
        SMovimientoCliente = UCase(Grid.Rows(iRen).Cells("ColCliente").Value)


        ' In VB a comparison with "" is also true for Nothing, so an empty sale cell ends the
        ' handler quietly.
        If sMovimiento = "" Then
            Exit Sub
        End If
        ' The array must have at least three elements, or the indexing below raises an error that
        ' goes to ManError.
        vs = Conexiones.DameEstatusPedidoVenta(sMovimiento)
        Estatus = vs(1)
        sTipoDocumento = vs(2)

        'VALIDAR EL ESTATUS DEL DOCUMENTO, SI NO ESTA ACTUALIZADO, NO SE PERMITE SU IMPRESION
        'YA QUE ESTE FOMATO SI SE UTILIZA POSTERIOR A SU TIMBRADO
        If sTipoDocumento.Trim.ToUpper = "COTIZACION" Or sTipoDocumento.Trim.ToUpper = "PEDIDO_VTA" Then
            ' A quotation or order prints only while its status is CAPTURA. Any other status shows
            ' the message in the Else branch.
            If Estatus.Trim.ToUpper = "CAPTURA" Then
                ' SobrePedido is overwritten on every row, so it ends up holding the TiempoEntrega
                ' of the last row read. BndSobrePedido changes only on rows whose SobrePedido is
                ' above 0: it becomes 1 when Porc_Sobre_Pedido is also above 0 and 0 otherwise.
                ' For example, rows (2, 5) then (0, 0) leave it at 1, while rows (2, 5) then (1,
                ' 0) leave it at 0.
                Dim SobrePedido As Integer = 0
                Dim BndSobrePedido As Integer = 0
                '**********************************************************
                objData = Conexiones.SP_ReporteVentas(sMovimiento)

                ' Clears the rows from any earlier print so that they do not mix into this report.
                dtReporte.Rows.Clear()
                While objData.Read()
                    newRow = dtReporte.NewRow
                    newRow("NombreEmpresa") = objData("NombreEmpresa").ToString
                    newRow("Detalle1") = objData("Detalle1").ToString
                    newRow("Detalle2") = RTrim(objData("Detalle2").ToString)
                    newRow("RFCEmpresa") = objData("RFCEmpresa").ToString
                    newRow("TelefonoEmpresa") = objData("TelefonoEmpresa").ToString
                    ' CInt on an empty or non-numeric text raises an error, which aborts the whole
                    ' print through ManError.
                    SobrePedido = CInt(objData("TiempoEntrega").ToString)
                    newRow("tipodocto") = objData("tipodocto").ToString
                    newRow("folio") = objData("folio").ToString
                    newRow("fecha") = Format(objData("fecha"), "dd/MM/yyyy HH:mm:ss")
                    newRow("movimiento") = objData("movimiento").ToString
                    newRow("id_cliente") = objData("id_cliente").ToString
                    newRow("Nombre") = objData("Nombre").ToString
                    newRow("direccion") = objData("direccion").ToString
                    newRow("entrecalles") = objData("entrecalles").ToString
                    newRow("colonia") = objData("colonia").ToString
                    newRow("ciudad") = objData("ciudad").ToString
                    newRow("edo") = objData("edo").ToString
                    newRow("pais") = objData("pais").ToString
                    newRow("cp") = objData("cp").ToString
                    newRow("rfc") = objData("rfc").ToString
                    newRow("moneda") = objData("moneda").ToString
                    newRow("tcambio") = objData("tcambio").ToString
                    newRow("observaciones") = objData("observaciones").ToString
                    newRow("oc") = objData("oc").ToString
                    newRow("tipocredito") = objData("tipocredito").ToString
                    newRow("PLAZO") = objData("PLAZO").ToString
                    newRow("fechavence") = objData("fechavence").ToString
                    newRow("concepto") = objData("concepto").ToString
                    newRow("ID_VENDEDOR") = objData("ID_VENDEDOR").ToString
                    newRow("NombreVendedor") = objData("NombreVendedor").ToString
                    newRow("SobrePedido") = objData("SobrePedido").ToString
                    ' Both checks convert text with CInt, so a blank value in either column also
                    ' ends in ManError.
                    If CInt(objData("SobrePedido").ToString) > 0 Then
                        If CInt(objData("Porc_Sobre_Pedido").ToString) > 0 Then
                            BndSobrePedido = 1
                        Else
                            BndSobrePedido = 0
                        End If
                    End If
                    newRow("articulo") = objData("articulo").ToString
                    newRow("Descripcion") = objData("Descripcion").ToString
                    newRow("unidadvta") = objData("unidadvta").ToString
                    newRow("cantidad") = objData("cantidad").ToString
                    newRow("precioventa") = objData("precioventa").ToString
                    newRow("importeart") = objData("importeart").ToString
                    newRow("ivaart") = objData("ivaart").ToString
                    newRow("impuestoart") = objData("impuestoart").ToString
                    newRow("descuentoart") = objData("descuentoart").ToString
                    newRow("subtotalart") = objData("subtotalart").ToString
                    newRow("subtotal") = objData("subtotal").ToString
                    newRow("impuesto") = objData("impuesto").ToString
                    newRow("descuento") = objData("descuento").ToString
                    newRow("total") = objData("total").ToString
                    newRow("Caso") = objData("Caso").ToString
                    newRow("ServicioTaller") = objData("ServicioTaller").ToString
                    If Len(Trim(Mecánico)) <= 0 Then Mecánico = objData("Mecanico").ToString
                    newRow("Mecanico") = Mecánico
                    ' The logo is converted again for each row, so every detail row carries its
                    ' own copy of the image bytes.
                    newRow("logo") = Conexiones.imgToByteConverter(MdiPrincipal.PicLogo.Image)
                    dtReporte.Rows.Add(newRow)
                End While
                objData.Close()
                '*************************************************************
                Dim frmRptCotizacion As New FrmReporte
                ' The report path is GlbRutaAccesoReportes, then Glb_Modulo, then the file name,
                ' joined with the system separator.
                NombreReporteCrystal = "rptCotizacion.rpt"
                Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
                ' The integers become the formula text. A delivery time of 3 gives the formula
                ' "3", and the flag gives "1" or "0".
                Reporte.DataDefinition.FormulaFields("TiempoEntrega").Text = SobrePedido
                Reporte.DataDefinition.FormulaFields("ConFlete").Text = BndSobrePedido
                ' The data source is set after Load, because loading a file replaces the report
                ' definition and its data.
                Reporte.SetDataSource(dtReporte)
                frmRptCotizacion.Visor.ReportSource = Reporte
                frmRptCotizacion.WindowState = FormWindowState.Maximized
                frmRptCotizacion.Show()
                '*************************************************************
            Else
                MsgBox("La cotizacion no presenta un estatus Captura, imposible generar impresion", vbInformation + vbOKOnly, "Impresion de Cotizacion")
            End If
        ElseIf sTipoDocumento.Trim.ToUpper = "REMISION" Then

            Dim objCartaPorte As torreVio.CreacionCartaPorte.OperacionesController
            Dim sCCPorte As String


            ' With the history box checked, the same helper is given the SP_ReporteCFDI_33_H
            ' procedure name. Otherwise its default form is used.
            If chkhistorico.Checked = True Then
                objData = Conexiones.SP_ReporteCFDI_33_A(sMovimiento, "SP_ReporteCFDI_33_H")
            Else
                objData = Conexiones.SP_ReporteCFDI_33_A(sMovimiento)

            End If

            dtRptCFDI_Factura.Rows.Clear()

            ' The carta porte complement text is asked for once per sale and copied into every
            ' detail row further down.
            objCartaPorte = New CreacionCartaPorte.OperacionesController
            sCCPorte = objCartaPorte.ComplementoCartaPorteFactura(sMovimiento)

            Do While objData.Read()
                newRow = dtRptCFDI_Factura.NewRow
                newRow("versionCFDI") = objData("version_cfdi").ToString
                newRow("uuid") = objData("uuid").ToString
                newRow("fechatimbrado") = objData("fechatimbrado").ToString
                newRow("sellocfd") = objData("sellocfd").ToString
                newRow("sellosat") = objData("sellosat").ToString
                newRow("nocertificado") = objData("nocertificado").ToString
                newRow("nocertificadosat") = objData("nocertificadosat").ToString
                newRow("cadenasat") = objData("cadenasat").ToString

                newRow("nombreempresa") = objData("nombreempresa").ToString
                newRow("detalle1") = objData("detalle1").ToString
                newRow("telefonoempresa") = objData("telefonoempresa").ToString
                newRow("detalle2") = RTrim(objData("detalle2").ToString)
                newRow("rfcempresa") = objData("rfcempresa").ToString
                newRow("lugarexpedicion") = objData("lugarexpedicion").ToString
                newRow("ExpedidoEn") = objData("ExpedidoEn").ToString

                newRow("regimenfiscal") = objData("regimenfiscal").ToString
                newRow("usocfdi") = objData("usocfdi").ToString
                newRow("metodopago") = objData("metodopago").ToString
                newRow("formapago") = objData("formapago").ToString
                newRow("noctapago") = objData("noctapago").ToString
                newRow("moneda") = objData("moneda").ToString
                newRow("tcambio") = objData("tcambio").ToString
                newRow("observaciones") = objData("observaciones").ToString
                newRow("oc") = objData("oc").ToString

                newRow("tipodocto") = objData("tipodocto").ToString
                newRow("seriefiscal") = objData("seriefiscal").ToString
                newRow("folio") = objData("folio").ToString
                ' MMMM writes the full month name in the current culture, and UCase turns it to
                ' capitals.
                newRow("fecha") = UCase(Format(objData("fecha"), "dd/MMMM/yyyy HH:mm:ss"))
                newRow("movimiento") = objData("movimiento").ToString
                newRow("id_cliente") = objData("id_cliente").ToString
                newRow("nombre") = objData("nombre").ToString
                ' The client's fiscal regime comes from the cli_RegimenFiscal column but is stored
                ' under regimen_cliente.
                newRow("regimen_cliente") = objData("cli_RegimenFiscal").ToString
                newRow("rfc") = objData("rfc").ToString
                newRow("direccion") = objData("direccion").ToString
                newRow("entrecalles") = objData("entrecalles").ToString
                newRow("colonia") = objData("colonia").ToString
                newRow("ciudad") = objData("ciudad").ToString
                newRow("edo") = objData("edo").ToString
                newRow("pais") = objData("pais").ToString
                newRow("cp") = objData("cp").ToString
                newRow("tipocredito") = objData("tipocredito").ToString
                newRow("plazo") = objData("plazo").ToString
                newRow("fechavence") = UCase(Format(objData("fechavence"), "dd/MMMM/yyyy"))
                newRow("concepto") = objData("concepto").ToString
                newRow("id_vendedor") = objData("id_vendedor").ToString
                newRow("nombrevendedor") = objData("nombrevendedor").ToString
                newRow("emailvendedor") = objData("emailvendedor").ToString

                newRow("c_claveprodserv") = objData("c_claveprodserv").ToString()
                newRow("c_claveunidad") = objData("c_claveunidad").ToString()

                newRow("articulo") = objData("articulo").ToString
                newRow("descripcion") = objData("descripcion").ToString
                newRow("unidadvta") = objData("unidadvta").ToString
                newRow("cantidad") = objData("cantidad").ToString
                newRow("precioventa") = objData("precioventa").ToString
                newRow("importeart") = objData("importeart").ToString
                newRow("ivaart") = objData("ivaart").ToString
                newRow("impuesto") = objData("impuesto").ToString
                newRow("impuestoart") = objData("impuestoart").ToString
                newRow("descuentoart") = objData("descuentoart").ToString
                newRow("subtotalart") = objData("subtotalart").ToString
                newRow("subtotal") = objData("subtotal").ToString
                newRow("impuestos") = objData("impuestos").ToString
                newRow("impuestosret") = objData("impuestosret").ToString

                newRow("descuentos") = objData("descuentos").ToString
                newRow("total") = objData("total").ToString
                newRow("renglones") = objData("renglones").ToString
                newRow("caso") = objData("caso").ToString
                newRow("serviciotaller") = objData("serviciotaller").ToString
                newRow("mecanico") = objData("mecanico").ToString

                newRow("Cfdi_TipoRelacion") = objData("Cfdi_TipoRelacion").ToString
                newRow("CFDI_Rel") = objData("CFDI_Relacionados").ToString


                ' DataRow column lookup falls back to a case-insensitive match, so these writes
                ' replace the mecanico and caso values set above. Mecanico takes the first
                ' non-blank name, and Caso takes the raw value instead of its text.
                If Len(Trim(Mecánico)) <= 0 Then Mecánico = objData("Mecanico").ToString
                newRow("Mecanico") = Mecánico
                newRow("Caso") = objData("Caso")

                Dim cbb As String = ""
                Dim Textxletras As String = ""

                ' Builds the total in words from the numeric total and the row's c_Moneda code.
                Textxletras = Conexiones.NumeroaPesos(objData("total"), objData("c_Moneda").ToString)
                newRow("ImporteconLetra") = Textxletras.Trim
                cbb = objData("cbb").ToString
                ' The previous QR bitmap is kept, so it can be disposed after imgQR shows the new
                ' one. The last QR generated stays on the form.
                Dim imgAnterior As System.Drawing.Image = imgQR.Image
                imgQR.Image = GeneraQR(cbb)
                If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
                ' The QR is stored as bytes in each row, because the report reads images from the
                ' table and not from the control.
                newRow("qr") = imgToByteConverter(imgQR.Image)
                newRow("logo") = imgToByteConverter(MdiPrincipal.PicLogo.Image)
                newRow("Text_CCPorte") = sCCPorte

                dtRptCFDI_Factura.Rows.Add(newRow)
            Loop
            objData.Close()


            'Agregar Cuentas Bancarias del Movimiento

            objData = Conexiones.CLI_SP_InfoCtaBancariasxMovto(sMovimiento)
            ' The bank accounts are cleared and reloaded for this sale only, and every row is
            ' tagged with the sale number.
            dtRptCFDI_InfoBancaria.Rows.Clear()

            Do While objData.Read()
                newRow = dtRptCFDI_InfoBancaria.NewRow
                newRow("Banco") = objData("Banco").ToString
                newRow("Cuenta") = objData("Cuenta").ToString
                newRow("Clabe") = objData("Clabe").ToString
                newRow("Movimiento") = sMovimiento

                dtRptCFDI_InfoBancaria.Rows.Add(newRow)
            Loop
            objData.Close()


            Dim frmRpt As New FrmReporte
            NombreReporteCrystal = "CFDI33_A.rpt"
            Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))

            ' Table index 0 takes the invoice data and index 1 the bank accounts. This order must
            ' match the tables defined in CFDI33_A.rpt.
            Reporte.Database.Tables(0).SetDataSource(dtRptCFDI_Factura)

            Reporte.Database.Tables(1).SetDataSource(dtRptCFDI_InfoBancaria)

            frmRpt.Visor.ReportSource = Reporte
            frmRpt.WindowState = FormWindowState.Maximized
            frmRpt.Show()

        Else
            ' Reached for any document type other than quotation, order or remission. The
            ' remission branch itself does not look at Estatus.
            MsgBox("La cotizacion no presenta un estatus Actualizado, imposible generar impresion", vbInformation + vbOKOnly, "Impresion de Cotizacion")
        End If


        Exit Sub
ManError:
        ' An error can occur while a reader is still open, so it is closed here before the message
        ' is shown.
        If objData IsNot Nothing AndAlso Not objData.IsClosed Then objData.Close()
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "Error al intentar generar el reporte")
    End Sub

    ''' <summary>
    ''' Fills dtRptFormatoArticulosPromo with the promotional articles to hand over for a sale, and
    ''' loads no report itself. The result is set to False first, so it becomes True only when at
    ''' least one row was read. On any error the table is cleared and False is returned.
    ''' </summary>
    Public Function FormatoPromociones(sMovimiento As String) As Boolean
        '--
        '-- Funcion      : Generación de Reporte de entrega de articulos
        '--
        On Error GoTo ManError
        Dim objData As SqlDataReader
        Dim dHoy As DateTime
        Dim newRow As DataRow

        FormatoPromociones = False
        objData = Conexiones.ALM_SP_FormatoEntregaArticulosRegalo(sMovimiento)
        dtRptFormatoArticulosPromo.Rows.Clear()

        Do While objData.Read()
            newRow = dtRptFormatoArticulosPromo.NewRow

            newRow("nombreempresa") = objData("nombreempresa").ToString
            newRow("detalle1") = objData("detalle1").ToString
            newRow("telefonoempresa") = objData("telefonoempresa").ToString
            newRow("detalle2") = RTrim(objData("detalle2").ToString)
            newRow("rfcempresa") = objData("rfcempresa").ToString
            newRow("uuid") = objData("uuid").ToString
            newRow("serie") = objData("seriefiscal").ToString
            newRow("folio") = objData("folio").ToString
            newRow("fecha") = UCase(Format(objData("fecha"), "dd/MMMM/yyyy"))
            newRow("movimiento") = objData("movimiento").ToString
            newRow("id_cliente") = objData("id_cliente").ToString
            newRow("nombre") = objData("nombre").ToString
            newRow("rfc") = objData("rfc").ToString
            newRow("Vendedor") = objData("nombrevendedor").ToString

            newRow("idPromo") = objData("idPromo").ToString
            newRow("clavePromo") = objData("clavePromo").ToString
            newRow("opcionPromo") = objData("opcionPromo").ToString

            ' CDate raises an error on a null vigencia, which sends control to ManError. The date
            ' is written as the day, " de ", the NombreMes name, " de " and the year: day 5 of
            ' month 3 gives "5 de " & NombreMes(3) & " de " and the year.
            dHoy = CDate(objData("vigencia"))
            newRow("vigencia") = dHoy.Day.ToString & " de " & NombreMes(dHoy.Month) & " de " & dHoy.Year.ToString


            newRow("articulo") = objData("articulo").ToString
            newRow("descripcion") = objData("descripcion").ToString
            newRow("unidadvta") = objData("unidadvta").ToString
            newRow("cantidad") = objData("cantidad").ToString

            ' Each row gets its own copy of the logo bytes, as the sale report does.
            newRow("logo") = imgToByteConverter(MdiPrincipal.PicLogo.Image)
            dtRptFormatoArticulosPromo.Rows.Add(newRow)
        Loop
        objData.Close()

        'Si se obtuvieron datos, dar por bueno
        If dtRptFormatoArticulosPromo.Rows.Count > 0 Then
            FormatoPromociones = True
        End If
        Exit Function
ManError:
        If objData IsNot Nothing AndAlso Not objData.IsClosed Then objData.Close()
        ' The table is cleared on error so a caller never receives a half-filled table together
        ' with a False result.
        dtRptFormatoArticulosPromo.Rows.Clear()
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "Error al intentar generar el reporte")
    End Function

    ''' <summary>
    ''' On Error Resume Next lets every step run even if an earlier one failed. The steps are: clear
    ''' the article fields, open the selector modally, copy Glb_Articulo, look up its name, then
    ''' call the lost-focus handler by hand.
    ''' </summary>
    Private Sub BtnBuscarArticulo_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles BtnBuscarArticulo.Click
        On Error Resume Next
        resetArticulo()
        Dim fbsa As New frmSelArticulo
        fbsa.ShowDialog()
        TxtCodigoArticulo.Text = Glb_Articulo
        TxtNombreArticulo.Text = TraeArticulo(TxtCodigoArticulo.Text, "") ' Sinonimos
        TxtCodigoArticulo_LostFocus(sender, e)
    End Sub


    Private Sub GridArti_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles GridArti.CellBeginEdit

    End Sub

    Private Sub GridArti_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridArti.CellEndEdit

    End Sub
    Private Sub GridArti_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridArti.CellDoubleClick

    End Sub

    ''' <summary>
    ''' Recalculates the footer from dtDetallePedidoVta with DataTable.Compute. Compute's count
    ''' skips rows whose codigoArticulo is null, while the line count uses every row. TxtTotSubTotal
    ''' shows sum(importe) and txtTotImporte shows sum(subtotal).
    ''' </summary>
    Public Sub TotalesDocumentoVta()
        If dtDetallePedidoVta.Rows.Count > 0 Then
            TxtTotArticulos.Text = FormatNumber(dtDetallePedidoVta.Compute("count(codigoArticulo)", ""), 0)
            txtTotDescuentos.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(dscto)", ""), 2)
            TxtTotImpIva.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(impiva)", ""), 2)
            TxtTotRenglones.Text = FormatNumber(dtDetallePedidoVta.Rows.Count, 0)
            TxtTotSubTotal.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(importe)", ""), 2)
            txtTotImporte.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(subtotal)", ""), 2)
        Else
            ' With no lines the boxes get a plain 0 with no formatting, so they read "0" rather
            ' than "0.00".
            TxtTotArticulos.Text = 0
            txtTotDescuentos.Text = 0
            TxtTotImpIva.Text = 0
            TxtTotRenglones.Text = 0
            TxtTotSubTotal.Text = 0
            txtTotImporte.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' Colours every newly added row, from RowIndex to RowIndex + RowCount - 1. With RowIndex 4 and
    ''' RowCount 3 this covers rows 4, 5 and 6. An error, such as a Nothing classification cell
    ''' meeting Trim, shows a message and skips the remaining rows.
    ''' </summary>
    Private Sub GridArti_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GridArti.RowsAdded
        On Error GoTo ErrorRow
        Dim iCant As Integer
        Dim iDisp As Integer
        Dim iInv As Integer
        Dim sDivision As String
        Dim sDepto As String
        Dim sFamilia As String

        For r As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            ' Assigning a cell value to an Integer converts it implicitly, so an empty value
            ' becomes 0 and a fraction is rounded.
            iCant = GridArti.Rows(r).Cells("Cantidad").Value
            iDisp = GridArti.Rows(r).Cells("ColDisponible").Value
            iInv = GridArti.Rows(r).Cells("ColInventariable").Value
            sDivision = GridArti.Rows(r).Cells("ColDivision").Value
            sDepto = GridArti.Rows(r).Cells("ColDepto").Value
            sFamilia = GridArti.Rows(r).Cells("ColFamilia").Value

            GridArti.Rows(r).Cells("Cantidad").Style.BackColor = Color.LightYellow
            ' Availability turns red only for articles that count in inventory and whose quantity
            ' is above what is available. Quantity 5, available 3 and inventariable 1 gives red;
            ' the same quantities with inventariable 0 give green yellow.
            If iCant > iDisp And iInv = 1 Then
                GridArti.Rows(r).Cells("ColDisponible").Style.BackColor = Color.Red
            Else
                GridArti.Rows(r).Cells("ColDisponible").Style.BackColor = Color.GreenYellow
            End If
            ' Division, department and family must all be non-blank. If any one of them is blank,
            ' the code and description cells are marked red.
            If sDivision.Trim.Length > 0 And sDepto.Trim.Length > 0 And sFamilia.Trim.Length > 0 Then
            Else
                GridArti.Rows(r).Cells("CodigoArticulo").Style.BackColor = Color.Red
                GridArti.Rows(r).Cells("Descripcion").Style.BackColor = Color.Red
            End If
        Next
        Exit Sub
ErrorRow:
        MsgBox(Err.Description, vbExclamation + vbOKOnly, Str(Err.Number) & "Error al Agregar el Renglon")
    End Sub
    ''' <summary>
    ''' Shows the client selector modally, copies Glb_IdCliente and Glb_NombreCliente into the query
    ''' fields, and moves the focus to the refresh button. Resume Next keeps any failure silent.
    ''' </summary>
    Private Sub BtnBuscaClienteConsulta_Click(sender As Object, e As EventArgs) Handles BtnBuscaClienteConsulta.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub


End Class
