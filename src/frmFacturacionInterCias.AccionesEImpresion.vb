' Runs the row actions and printing for an inter-company invoicing grid. A click on an action cell
' reads the row's document key from ColVenta and asks DameEstatusPedidoVenta for its status.
' Depending on the result, it generates a sales order, places or invoices an order, revokes an
' invoice, records client authorization, or opens an accounting policy. The report button fills
' form-level DataTables from stored procedure readers. A quotation is then split into master and
' detail tables for a web report, while an invoice is bound with its bank-account table to a
' Crystal report. Every successful action reloads the grid with RellenaGrid, and On Error handlers
' show the message and restore the cursor.
Imports System.Data.SqlClient
Partial Public Class frmFacturacionInterCias
    Inherits System.Windows.Forms.Form

#Disable Warning IDE1006 ' Naming Styles
#Enable Warning IDE1006 ' Naming Styles

    ''' <summary>
    ''' Reads the status array for the clicked document and acts on it by column. Position 0 signals
    ''' whether a record was found, 1 is the sub-status, 2 the document type, 3 the authorization
    ''' status, 4 the authorized flag and 5 the allowed action. Positions 4 and 5 are written into
    ''' the form-level fields sAutorizado and sAccion, so they stay visible to the rest of the class
    ''' after this click.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        On Error GoTo MError
        Dim iRow As Integer = e.RowIndex
        ' Header-row clicks arrive with RowIndex -1, so the handler leaves before it changes the
        ' cursor.
        If iRow < 0 Then Exit Sub
        Cursor = Cursors.WaitCursor
        Dim Movimiento As String = Grid.Rows(iRow).Cells("ColVenta").Value
        Dim vRegresaArray() As String = DameEstatusPedidoVenta(Movimiento)
        ' A "0" in position 0 means the status lookup found nothing, so no branch below would have
        ' valid positions to read.
        If vRegresaArray(0) = "0" Then
            MsgBox("No se ha podido localizado informacion para la cotizacion : " & Movimiento, vbExclamation, "Error al verificar datos de cotizacion")
            Cursor = Cursors.Default
            Exit Sub
        End If

        Dim SubMovimiento As String = vRegresaArray(1)
        Dim Tipo_movimiento As String = vRegresaArray(2)
        Dim iEstatus As String = vRegresaArray(3).ToString.Trim
        sAutorizado = vRegresaArray(4)
        sAccion = vRegresaArray(5)

        If Grid.CurrentCell.RowIndex <= Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            ' The action column first branches on document type and then on sAccion. Both parts
            ' can run on one click, and sAccion still holds the value read before any action here
            ' ran.
            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then
                If Tipo_movimiento.Trim.ToUpper = "COTIZACION" Then
                    ' A numeric zero in position 0 is treated as success, and position 2 supplies
                    ' the folio of the new order shown in the message. On failure the handler
                    ' exits without a message of its own.
                    Dim vRegresa2() As String = CLI_SP_GenerarPedidoVta(Movimiento.Trim)
                    If Val(vRegresa2(0)) = 0 Then
                        MsgBox("Se generó el Pedido de Venta  - " & Trim(vRegresa2(2)) & " Correctamente", vbInformation, "Registro de Documento")
                        RellenaGrid()
                    Else
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
                ' Orders in CAPTURA go to the default instance of frmColocarPedidoVta, while
                ' COLOCADO and BACKORDER get a new frmFacturarPedidoVta. Both forms are flagged as
                ' inter-company. ShowDialog blocks, so the grid reloads only after the dialog
                ' closes.
                If Tipo_movimiento.Trim.ToUpper = "PEDIDO_VTA" Or Tipo_movimiento.Trim.ToUpper = "PREFACTURA" Then
                    If SubMovimiento.Trim.ToUpper = "CAPTURA" Then
                        frmColocarPedidoVta.lblPedido.Text = Movimiento.Trim
                        frmColocarPedidoVta.chk_InterCia.Checked = True
                        frmColocarPedidoVta.ShowDialog()
                        RellenaGrid()
                    ElseIf SubMovimiento.Trim.ToUpper = "COLOCADO" Or SubMovimiento.Trim.ToUpper = "BACKORDER" Then
                        Dim frm As New frmFacturarPedidoVta
                        frm.lblPedido.Text = Movimiento.Trim
                        frm.chk_InterCia.Checked = True
                        frm.ShowDialog()
                        RellenaGrid()
                    End If
                End If
                ' Revocation happens only when the status reports REVOCAR or CANCELAR. It also
                ' needs sAutorizado to be "SI" after trimming, compared without regard to case;
                ' anything else exits silently.
                Select Case sAccion
                    Case "REVOCAR", "CANCELAR"
                        Dim sFechaDoc As String
                        If UCase(Trim(sAutorizado)) <> "SI" Then
                            Cursor = Cursors.Default
                            Exit Sub
                        End If

                        ' The date comes from the grid text. If parsing fails, esPeriodoDistinto
                        ' stays False and the plain confirmation is shown. A document from last
                        ' month, or from this month in an earlier year, differs in month or year
                        ' and gets the later-period warning.
                        sFechaDoc = Grid.Rows(iRow).Cells("ColFecha").Value.ToString.Trim
                        Dim _fechaDoc As DateTime
                        Dim esPeriodoDistinto As Boolean = False

                        If DateTime.TryParse(sFechaDoc, _fechaDoc) Then
                            If _fechaDoc.Month <> DateTime.Now.Month OrElse _fechaDoc.Year <> DateTime.Now.Year Then
                                esPeriodoDistinto = True
                            End If
                        End If

                        If esPeriodoDistinto Then
                            Dim _respPP = MsgBox("Esta factura es de un periodo anterior (" & Format(_fechaDoc, "MMM/yyyy") & ")." & vbCrLf & vbCrLf &
                            "El proceso de cancelacion PP liberara automaticamente los pagos aplicados." & vbCrLf &
                            "NO es necesario desaplicar pagos manualmente antes de cancelar." & vbCrLf & vbCrLf &
                            "¿Deseas continuar con la Revocacion de : " & Trim(Movimiento) & " ?",
                            vbQuestion + vbYesNo, "Cancelacion en Periodo Posterior")
                            If _respPP = vbNo Then
                                Cursor = Cursors.Default
                                Exit Sub
                            End If
                        Else
                            If MsgBox("Deseas Revocar  el Documento : " & Trim(Movimiento) & " ?", vbQuestion + vbYesNo, "Confirmar") = vbNo Then
                                Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If

                        ' The second argument is passed empty. A "0" in position 0 means success,
                        ' a position 1 starting with "PP:" marks the later-period path, and
                        ' position 2 is the cancellation document. Any other result shows nothing
                        ' here and leaves the grid as it was.
                        Dim vRegresa3() As String = CLI_SP_CancelaFactura_InterCia(Movimiento.Trim, "")
                        If vRegresa3(0).ToString.Trim = "0" Then
                            If vRegresa3(1).ToString.Trim.StartsWith("PP:") Then
                                MsgBox("Cancelacion en Periodo Posterior: La factura " & Movimiento.Trim & " ha sido Revocada. " &
                                       "Se creo documento CANC " & vRegresa3(2).ToString.Trim & ". Los pagos aplicados fueron liberados.",
                                       vbInformation, "Cancelacion PP")
                            Else
                                MsgBox("La factura " & Movimiento.Trim & " ha sido Revocada satisfactoriamente con el movimiento de Cancelacion " & vRegresa3(2).ToString.Trim, MsgBoxStyle.Exclamation, "Atencion")
                            End If
                            RellenaGrid()
                        End If

                End Select
            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLAUTORIZOCLIENTE" Then
                ' Client authorization applies only to COTIZACION and PREFACTURA documents. An
                ' authorization status of "1" in position 3 ends the click silently, so the
                ' confirmation is not offered again.
                If Tipo_movimiento.Trim.ToUpper <> "COTIZACION" And Tipo_movimiento.Trim.ToUpper <> "PREFACTURA" Then
                    Cursor = Cursors.Default
                    Exit Sub
                End If
                If iEstatus.ToString.Trim = "1" Then
                    Cursor = Cursors.Default
                    Exit Sub
                End If
                If MsgBox("¿Estas seguro que el cliente autorizo la " & " " & Tipo_movimiento.Trim.ToUpper & " -" & Movimiento & "? , una vez autorizada por el cliente no sera posible modificar la informacion", vbQuestion + vbYesNo, "Autorizacion de Cotizacion ") = vbYes Then
                    ' The empty array and the ReDim are replaced by the array returned on the next
                    ' line. Only position 0 is checked, and zero means success.
                    Dim vRegresa2() As String = {}
                    ReDim vRegresa2(2)
                    vRegresa2 = CLI_SP_AutorizaCotizacion(Movimiento.Trim)
                    If Val(vRegresa2(0)) = 0 Then
                        RellenaGrid()
                    Else
                        MsgBox("No se ha podido Autorizar la " & Tipo_movimiento.Trim.ToUpper, vbInformation, "Error al Autorizar estatus")
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                Else
                    Cursor = Cursors.Default
                    Exit Sub
                End If
            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then
                Dim sPoliza As String
                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                    sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                Else
                    sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)
                End If

                If Trim(sPoliza) = "" Then
                    Cursor = Cursors.Default
                    Exit Sub
                End If
                ' The viewer is the form's default instance. Closing it and setting it to Nothing
                ' after the modal dialog makes the next reference create a fresh instance with
                ' empty fields.
                frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                frmVerCtbPoliza.TxtPoliza.Text = sPoliza
                frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                frmVerCtbPoliza.ShowDialog()
                frmVerCtbPoliza.Close()
                frmVerCtbPoliza = Nothing

            End If

        End If
' Reached by falling through after any branch finishes, so the wait cursor is always cleared on
' normal completion.
Salir:
        Cursor = Cursors.Default
        Exit Sub
' Every runtime error in the handler jumps here, including index errors on the status array and
' conversion errors on cell values.
MError:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number.ToString)
        Cursor = Cursors.Default
        Exit Sub

    End Sub

    ''' <summary>
    ''' Splits the flat quotation result by column position. Columns 0 to 27 form the header, taken
    ''' from the first row only. Columns 28 onward are line detail, with one row per source row. For
    ''' example, a 40-column source with 3 rows gives a 28-column master with 1 row and a 12-column
    ''' detail with 3 rows, where source column 30 lands at detail index 2.
    ''' </summary>
    Private Sub CorizacionWeb(ByVal dtReporte As DataTable)
        Dim dtMaster As DataTable = New DataTable
        For i = 0 To 27
            dtMaster.Columns.Add(dtReporte.Columns.Item(i).ColumnName, dtReporte.Columns.Item(i).DataType)
        Next
        ' With no source rows, the master keeps its schema but has no row, and the detail loop
        ' adds nothing.
        If dtReporte.Rows.Count > 0 Then
            Dim drMaster As DataRow = dtMaster.NewRow
            For i = 0 To 27
                drMaster(i) = dtReporte.Rows(0)(i)
            Next
            dtMaster.Rows.Add(drMaster)
        End If

        Dim dtDetail As DataTable = New DataTable
        For i = 28 To dtReporte.Columns.Count - 1
            dtDetail.Columns.Add(dtReporte.Columns.Item(i).ColumnName, dtReporte.Columns.Item(i).DataType)
        Next
        For Each dr As DataRow In dtReporte.Rows
            Dim drDetail As DataRow = dtDetail.NewRow
            For j = 28 To dtReporte.Columns.Count - 1
                drDetail(j - 28) = dr(j)
            Next
            dtDetail.Rows.Add(drDetail)
        Next

        ' Both tables go together to Cotizaciones_Web.GenerarReporte, which builds the output.
        Dim cot_web As New Cotizaciones_Web
        cot_web.GenerarReporte(dtMaster, dtDetail)

    End Sub

    ''' <summary>
    ''' Prints the document on the current row. Quotations and orders in CAPTURA fill dtReporte and
    ''' pass it to CorizacionWeb. FACTURA documents fill the CFDI tables and open a Crystal report.
    ''' Any other type only shows a message.
    ''' </summary>
    Private Sub CmdReporte_Click(sender As Object, e As EventArgs) Handles CmdReporte.Click
        On Error GoTo MError
        Dim myReader As SqlDataReader = Nothing
        Dim Movimiento As String
        Dim Cliente As String
        Dim SubMovimiento As String
        Dim Tipo_Movimiento As String
        Dim sMecanico As String = ""
        Dim iEmbalaje As Integer = 0

        Dim iRow As Integer = Grid.CurrentRow.Index
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If iRow < 0 Then Exit Sub

        Movimiento = Grid.Rows(iRow).Cells("ColVenta").Value
        Cliente = Grid.Rows(iRow).Cells("ColCliente").Value
        Dim vRegresa() As String = DameEstatusPedidoVenta(Movimiento)
        SubMovimiento = vRegresa(1)
        Tipo_Movimiento = vRegresa(2)


        ' The type and sub-status come from positions 2 and 1 of the same status array the grid
        ' click uses.
        If Tipo_Movimiento.Trim.ToUpper = "COTIZACION" Or Tipo_Movimiento.Trim.ToUpper = "PEDIDO_VTA" Then
            If SubMovimiento.Trim.ToUpper = "CAPTURA" Then
                myReader = SP_ReporteVentas(Movimiento)
                ' dtReporte is a form-level table and is cleared first so rows from a previous
                ' print do not mix in. CorizacionWeb splits it by position, so its header columns
                ' must come before index 28 in the schema.
                dtReporte.Rows.Clear()
                While myReader.Read
                    Dim drNewReporte As DataRow = dtReporte.NewRow()
                    drNewReporte("NombreEmpresa") = myReader("NombreEmpresa").ToString()
                    drNewReporte("Detalle1") = myReader("Detalle1").ToString()
                    drNewReporte("Detalle2") = RTrim(myReader("Detalle2").ToString())
                    drNewReporte("RFCEmpresa") = myReader("RFCEmpresa").ToString()
                    drNewReporte("TelefonoEmpresa") = myReader("TelefonoEmpresa").ToString()
                    Dim diasEntrega As Integer = CInt(myReader("TiempoEntrega").ToString())
                    drNewReporte("tipodocto") = myReader("tipodocto").ToString()
                    drNewReporte("folio") = myReader("folio").ToString()
                    drNewReporte("fecha") = Format(myReader("fecha"), "dd/MM/yyyy HH:mm:ss")
                    drNewReporte("movimiento") = myReader("movimiento").ToString()
                    drNewReporte("id_cliente") = myReader("id_cliente").ToString()
                    drNewReporte("Nombre") = myReader("Nombre").ToString()
                    drNewReporte("direccion") = myReader("direccion").ToString()
                    drNewReporte("entrecalles") = myReader("entrecalles").ToString()
                    drNewReporte("colonia") = myReader("colonia").ToString()
                    drNewReporte("ciudad") = myReader("ciudad").ToString()
                    drNewReporte("edo") = myReader("edo").ToString()
                    drNewReporte("pais") = myReader("pais").ToString()
                    drNewReporte("cp") = myReader("cp").ToString()
                    drNewReporte("rfc") = myReader("rfc").ToString()
                    drNewReporte("moneda") = myReader("moneda").ToString()
                    drNewReporte("tcambio") = myReader("tcambio").ToString()
                    drNewReporte("observaciones") = myReader("observaciones").ToString()
                    drNewReporte("oc") = myReader("oc").ToString()
                    drNewReporte("tipocredito") = myReader("tipocredito").ToString()
                    drNewReporte("PLAZO") = myReader("PLAZO").ToString()
                    drNewReporte("fechavence") = myReader("fechavence").ToString()
                    drNewReporte("concepto") = myReader("concepto").ToString
                    drNewReporte("ID_VENDEDOR") = myReader("ID_VENDEDOR").ToString()
                    drNewReporte("NombreVendedor") = myReader("NombreVendedor").ToString()

                    drNewReporte("SobrePedido") = myReader("SobrePedido").ToString()
                    If CInt(myReader("SobrePedido").ToString()) > 0 Then
                        Dim porcSP As Integer = CInt(myReader("Porc_Sobre_Pedido").ToString())
                    End If
                    drNewReporte("articulo") = myReader("articulo").ToString
                    drNewReporte("Descripcion") = myReader("Descripcion").ToString
                    drNewReporte("unidadvta") = myReader("unidadvta").ToString
                    drNewReporte("cantidad") = myReader("cantidad").ToString
                    drNewReporte("precioventa") = myReader("precioventa").ToString
                    drNewReporte("importeart") = myReader("importeart").ToString
                    drNewReporte("ivaart") = myReader("ivaart").ToString
                    drNewReporte("impuestoart") = myReader("impuestoart").ToString
                    drNewReporte("descuentoart") = myReader("descuentoart").ToString
                    drNewReporte("subtotalart") = myReader("subtotalart").ToString
                    drNewReporte("subtotal") = myReader("subtotal").ToString
                    drNewReporte("impuesto") = myReader("impuesto").ToString
                    drNewReporte("descuento") = myReader("descuento").ToString
                    drNewReporte("total") = myReader("total").ToString
                    drNewReporte("Caso") = myReader("Caso").ToString
                    drNewReporte("ServicioTaller") = myReader("ServicioTaller").ToString
                    ' The mechanic is taken from the first row that has a non-blank value and is
                    ' repeated on every later row. For example, if row 1 is blank and row 2 has a
                    ' name, row 1 stays blank and rows 2 onward carry that name.
                    If Len(Trim(sMecanico)) <= 0 Then sMecanico = myReader("Mecanico").ToString
                    drNewReporte("Mecanico") = sMecanico
                    drNewReporte("logo") = myReader("logo")

                    dtReporte.Rows.Add(drNewReporte)
                End While
                myReader.Close()

                CorizacionWeb(dtReporte)

            Else
                MsgBox("La cotizacion no presenta un estatus Captura, imposible generar impresion", vbInformation, "Impresion de Cotizacion")
            End If

        ElseIf Tipo_Movimiento.Trim.ToUpper = "FACTURA" Then
            ' The historic checkbox passes an alternate procedure name as the second argument, so
            ' the same mapping below reads archived data.
            If chkhistorico.Checked Then
                myReader = SP_ReporteCFDI_33_A(Movimiento, "SP_ReporteCFDI_33_H")
            Else
                myReader = SP_ReporteCFDI_33_A(Movimiento)
            End If

            dtRptCFDI_Factura.Rows.Clear()
            ' The carta porte text is computed once per document and copied into every line row at
            ' Text_CCPorte.
            Dim ctpOperacionesController As New CreacionCartaPorte.OperacionesController()
            Dim sTextCCPorte As String = ctpOperacionesController.ComplementoCartaPorteFactura(Movimiento)
            While myReader.Read
                Dim drNewReporte As DataRow = dtRptCFDI_Factura.NewRow()

                ' iEmbalaje is overwritten on each row, so the last row's flag decides the report
                ' layout after the loop.
                iEmbalaje = CInt(myReader("UsarFormatoEntregaArticulosRegalo"))

                drNewReporte("versionCFDI") = myReader("version_cfdi").ToString()
                drNewReporte("uuid") = myReader("uuid").ToString()
                drNewReporte("fechatimbrado") = myReader("fechatimbrado").ToString()
                drNewReporte("sellocfd") = myReader("sellocfd").ToString()
                drNewReporte("sellosat") = myReader("sellosat").ToString()
                drNewReporte("nocertificado") = myReader("nocertificado").ToString()
                drNewReporte("nocertificadosat") = myReader("nocertificadosat").ToString()
                drNewReporte("cadenasat") = myReader("cadenasat").ToString()
                drNewReporte("nombreempresa") = myReader("nombreempresa").ToString()
                drNewReporte("detalle1") = myReader("detalle1").ToString()
                drNewReporte("telefonoempresa") = myReader("telefonoempresa").ToString()
                drNewReporte("detalle2") = RTrim(myReader("detalle2").ToString())
                drNewReporte("rfcempresa") = myReader("rfcempresa").ToString()
                drNewReporte("lugarexpedicion") = myReader("lugarexpedicion").ToString()
                drNewReporte("ExpedidoEn") = myReader("ExpedidoEn").ToString()
                drNewReporte("regimenfiscal") = myReader("regimenfiscal").ToString()
                drNewReporte("usocfdi") = myReader("usocfdi").ToString()
                drNewReporte("metodopago") = myReader("metodopago").ToString()
                drNewReporte("formapago") = myReader("formapago").ToString()
                drNewReporte("noctapago") = myReader("noctapago").ToString()
                drNewReporte("moneda") = myReader("moneda").ToString()
                drNewReporte("tcambio") = myReader("tcambio").ToString()
                drNewReporte("observaciones") = myReader("observaciones").ToString()
                drNewReporte("oc") = myReader("oc").ToString
                drNewReporte("tipodocto") = myReader("tipodocto").ToString
                drNewReporte("seriefiscal") = myReader("seriefiscal").ToString
                drNewReporte("folio") = myReader("folio").ToString
                ' Dates use a full month name in the current culture and are upper-cased for
                ' printing.
                drNewReporte("fecha") = UCase(Format(myReader("fecha"), "dd/MMMM/yyyy HH:mm:ss"))
                drNewReporte("movimiento") = myReader("movimiento").ToString
                drNewReporte("id_cliente") = myReader("id_cliente").ToString
                drNewReporte("nombre") = myReader("nombre").ToString
                drNewReporte("regimen_cliente") = myReader("cli_RegimenFiscal").ToString
                drNewReporte("rfc") = myReader("rfc").ToString
                drNewReporte("direccion") = myReader("direccion").ToString
                drNewReporte("entrecalles") = myReader("entrecalles").ToString
                drNewReporte("colonia") = myReader("colonia").ToString
                drNewReporte("ciudad") = myReader("ciudad").ToString
                drNewReporte("edo") = myReader("edo").ToString
                drNewReporte("pais") = myReader("pais").ToString
                drNewReporte("cp") = myReader("cp").ToString
                drNewReporte("tipocredito") = myReader("tipocredito").ToString
                drNewReporte("plazo") = myReader("plazo").ToString
                drNewReporte("fechavence") = UCase(Format(myReader("fechavence"), "dd/MMMM/yyyy"))
                drNewReporte("concepto") = myReader("concepto").ToString

                drNewReporte("id_vendedor") = myReader("id_vendedor").ToString
                drNewReporte("nombrevendedor") = myReader("nombrevendedor").ToString
                drNewReporte("emailvendedor") = myReader("emailvendedor").ToString

                drNewReporte("c_claveprodserv") = myReader("c_claveprodserv").ToString
                drNewReporte("c_claveunidad") = myReader("c_claveunidad").ToString

                drNewReporte("articulo") = myReader("articulo").ToString
                drNewReporte("descripcion") = myReader("descripcion").ToString
                drNewReporte("unidadvta") = myReader("unidadvta").ToString
                drNewReporte("cantidad") = myReader("cantidad").ToString
                drNewReporte("precioventa") = myReader("precioventa").ToString
                drNewReporte("importeart") = myReader("importeart").ToString
                drNewReporte("ivaart") = myReader("ivaart").ToString
                drNewReporte("impuesto") = myReader("impuesto").ToString
                drNewReporte("impuestoart") = myReader("impuestoart").ToString
                drNewReporte("descuentoart") = myReader("descuentoart").ToString
                drNewReporte("subtotalart") = myReader("subtotalart").ToString
                drNewReporte("subtotal") = myReader("subtotal").ToString
                drNewReporte("impuestos") = myReader("impuestos").ToString
                drNewReporte("impuestosret") = myReader("impuestosret").ToString
                drNewReporte("descuentos") = myReader("descuentos").ToString
                drNewReporte("total") = myReader("total").ToString
                drNewReporte("renglones") = myReader("renglones").ToString
                drNewReporte("caso") = myReader("caso").ToString
                drNewReporte("serviciotaller") = myReader("serviciotaller").ToString
                drNewReporte("mecanico") = myReader("mecanico").ToString
                drNewReporte("Cfdi_TipoRelacion") = myReader("Cfdi_TipoRelacion").ToString
                drNewReporte("CFDI_Rel") = myReader("CFDI_Relacionados").ToString

                If Len(Trim(sMecanico)) <= 0 Then sMecanico = myReader("Mecanico").ToString
                drNewReporte("Mecanico") = sMecanico
                drNewReporte("Caso") = myReader("Caso")

                Dim cimporte As String = ""
                Dim cimporteletra As String = ""
                ' The amount in words is built from the total and the currency code of the same
                ' row.
                cimporteletra = NumeroaPesos(myReader("total"), myReader("c_Moneda").ToString())
                drNewReporte("ImporteconLetra") = cimporteletra.Trim
                cimporte = myReader("cbb").ToString
                ' The QR image is regenerated for each row from the cbb text. The previous image
                ' is disposed only after the PictureBox holds the new one, and the image is stored
                ' as bytes for the report.
                Dim imgQRAnterior As System.Drawing.Image = imgQR.Image
                imgQR.Image = GeneraQR(cimporte)
                If imgQRAnterior IsNot Nothing Then imgQRAnterior.Dispose()
                drNewReporte("qr") = imgToByteConverter(imgQR.Image)
                drNewReporte("logo") = imgToByteConverter(MdiPrincipal.PicLogo.Image)

                drNewReporte("Text_CCPorte") = sTextCCPorte


                dtRptCFDI_Factura.Rows.Add(drNewReporte)
            End While
            myReader.Close()

            ' Bank accounts for the document go in a separate table, each row tagged with
            ' Movimiento so the report can link the two tables.
            myReader = CLI_SP_InfoCtaBancariasxMovto(Movimiento)
            dtRptCFDI_InfoBancaria.Rows.Clear()
            While myReader.Read()
                Dim drNewReporte As DataRow = dtRptCFDI_InfoBancaria.NewRow()
                drNewReporte("Banco") = myReader("Banco").ToString
                drNewReporte("Cuenta") = myReader("Cuenta").ToString
                drNewReporte("Clabe") = myReader("Clabe").ToString
                drNewReporte("Movimiento") = Movimiento
                dtRptCFDI_InfoBancaria.Rows.Add(drNewReporte)
            End While
            myReader.Close()
            Dim bFormatoEmbalaje As Boolean = False
            ' The default layout is CFDI33_A.rpt. When the last row's flag is 1 and
            ' FormatoPromociones returns True, the promotional layout is loaded instead. That
            ' layout embeds CFDI33_A.rpt as a subreport beside rptEntregaArticulosPromo.rpt.
            NombreReporteCrystal = "CFDI33_A.rpt"
            If iEmbalaje = 1 Then
                bFormatoEmbalaje = FormatoPromociones(Movimiento)
                If bFormatoEmbalaje = True Then
                    NombreReporteCrystal = "CFDI40_A_P.rpt"
                End If

            End If

            Dim frm As New FrmReporte
            ' The path is built from the reports folder, the module folder and the chosen file.
            ' Reporte is a shared form-level document, reloaded on each print.
            Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))

            ' Tables 0 and 1 must match the order of the layout's data tables. In the promotional
            ' layout they are bound on the named subreport, and the promotional table is bound to
            ' its own subreport.
            If bFormatoEmbalaje Then
                Reporte.Subreports.Item("CFDI33_A.rpt").Database.Tables(0).SetDataSource(dtRptCFDI_Factura)
                Reporte.Subreports.Item("CFDI33_A.rpt").Database.Tables(1).SetDataSource(dtRptCFDI_InfoBancaria)
                Reporte.Subreports.Item("rptEntregaArticulosPromo.rpt").SetDataSource(dtRptFormatoArticulosPromo)
            Else
                Reporte.Database.Tables(0).SetDataSource(dtRptCFDI_Factura)
                Reporte.Database.Tables(1).SetDataSource(dtRptCFDI_InfoBancaria)
            End If


            ' The viewer is shown non-modally and maximized, so this handler returns while the
            ' report stays bound to the form-level tables.
            frm.Visor.ReportSource = Reporte
            frm.WindowState = FormWindowState.Maximized
            frm.Show()


        Else
            MsgBox("La cotizacion no presenta un estatus Actualizado, imposible generar impresion", vbInformation, "Impresion de Cotizacion")
        End If
        Exit Sub
MError:
        ' The reader is closed only if it was opened and is still open, because the error can
        ' occur before any reader exists or after one was closed.
        If myReader IsNot Nothing AndAlso Not myReader.IsClosed Then myReader.Close()
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "Error al intentar generar el reporte")
    End Sub


End Class
