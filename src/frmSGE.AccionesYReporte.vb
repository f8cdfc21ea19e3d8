' Handles the sales screen's quote-line edits, clicks on the document grid, CFDI report printing
' and regeneration of the TXT file for the PAC. Removing an article or editing its price changes
' the rows of dtDetallePedidoVta directly, then calls TotalesCotizacion to recompute the quote
' totals from that table. A removal also deletes and rebuilds the single "---" freight line from
' the SobrePedido articles still present. Grid clicks first load the document's status, type and
' flags through Conexiones.DameEstatusPedidoVenta, then branch on the clicked column: status
' changes, client authorization, revocation or viewing a voucher. Every status change that
' succeeds ends with RellenaGrid reloading the grid.
Imports System.Web
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports Azure.Storage.Blobs
Imports System.Drawing.Imaging
Imports Azure
Imports System.Data.SqlTypes
Imports System.Data.OleDb
Imports Microsoft.Extensions.Logging
Imports PuppeteerSharp
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.[Shared]

Partial Public Class frmSGE
    Inherits System.Windows.Forms.Form

    ''Para Facturacion 


    Private Sub cmdQuitarArt_Click(sender As Object, e As System.EventArgs) Handles cmdQuitarArt.Click
        ' Any runtime error jumps to ErrorHandler, which only shows the message, so table changes
        ' already made before the error are kept.
        On Error GoTo ErrorHandler
        ' An empty grid has no current row to remove.
        If GridArti.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevamente", vbInformation, "No ahi Articulo seleccinado")
            Exit Sub
        End If

        ' The freight line is rebuilt from the SobrePedido items on every removal, so it cannot be
        ' removed by hand. The table row is taken from the item bound to the current grid row.
        Dim FilaActual As DataRow = DirectCast(GridArti.CurrentRow.DataBoundItem, DataRowView).Row
        ' "---" is the article code given to the freight line when it is rebuilt below.
        If FilaActual.Item("CodigoArticulo").ToString.Trim = "---" Then
            MsgBox("El Articulo No se puede eliminar manualmente ", vbInformation, "Atencion")
            Exit Sub
        End If

        ' A row with no PedidoTaller value is simply deleted. A row that has one is first copied
        ' by value into dtDetallePedidoVtaTempo, so it is kept for another quote; that table needs
        ' the same column layout.
        If FilaActual.Item("PedidoTaller").ToString.Length <= 0 Then
            FilaActual.Delete()
            Me.GridArti.DataSource = dtDetallePedidoVta
        Else
            dtDetallePedidoVtaTempo.Rows.Add(FilaActual.ItemArray)
            FilaActual.Delete()
            MsgBox("El Articulo sera cargado en otra cotizacion ya que proviene de un servicio de taller y no puedes eliminarlo ", vbInformation, "Atencion")
        End If

        ' All freight lines are deleted before the recalculation, so that at most one is left
        ' afterwards.
        For Each row As DataRow In dtDetallePedidoVta.Select("CodigoArticulo='---'")
            row.Delete()
        Next

        'Recalculo del servicio de flete
        If dtDetallePedidoVta.Compute("count(codigoArticulo)", "SobrePedido=1") > 0 Then
            Dim importeFlete As Double = 0
            Dim subTotalFlete As Double
            Dim ivaFlete As Double
            For Each row As DataRow In dtDetallePedidoVta.Select("SobrePedido=1")
                ' Each SobrePedido line adds its own percentage of price times quantity. For
                ' example, 100 x 2 at 10% gives 20 and 50 x 1 at 20% gives 10, so importeFlete is
                ' 30, IVA 4.80 and subtotal 34.80.
                importeFlete += row.Item("PrecioVta") * row.Item("Cantidad") * (row.Item("Porc_Sobre_Pedido") / 100)
            Next
            ' The freight IVA is fixed at 16%, whatever rates the articles carry.
            ivaFlete = importeFlete * (16.0 / 100)
            subTotalFlete = importeFlete + ivaFlete


            ' RowTemDetalle is a form-level scratch row. Its SobrePedido = False and
            ' Porc_Sobre_Pedido = 0 keep the freight line out of its own recalculation on the next
            ' removal.
            RowTemDetalle = dtDetallePedidoVta.NewRow
            RowTemDetalle("Movimiento") = txtMovimiento.Text.Trim
            RowTemDetalle("Division") = ""
            RowTemDetalle("Depto") = ""
            RowTemDetalle("Familia") = ""
            RowTemDetalle("Inventariable") = 0
            RowTemDetalle("CodigoArticulo") = "---"
            RowTemDetalle("Descripcion") = "SERVICIO FLETE RAPIDO"
            RowTemDetalle("unidadvta") = "N/A"
            RowTemDetalle("cantidad") = 1
            RowTemDetalle("Disponible") = 1
            RowTemDetalle("preciovta") = importeFlete
            RowTemDetalle("iva") = 16.0
            ' Amounts are stored as two-decimal text from FormatNumber, the same way the price
            ' edit in GridArti_CellEndEdit writes them.
            RowTemDetalle("impiva") = FormatNumber(ivaFlete, 2)
            RowTemDetalle("importe") = FormatNumber(importeFlete, 2)
            RowTemDetalle("porcdscto") = 0.0
            RowTemDetalle("dscto") = FormatNumber(0, 2)
            RowTemDetalle("subtotal") = FormatNumber(subTotalFlete, 2)
            RowTemDetalle("preciolista") = FormatNumber(importeFlete, 2)
            RowTemDetalle("SobrePedido") = False
            RowTemDetalle("Porc_Sobre_Pedido") = 0
            ' The freight line takes the price list from the form's iPrecioxCliente, as the other
            ' lines do.
            RowTemDetalle("id_precio") = Me.iPrecioxCliente
            RowTemDetalle("id_empleado") = 0
            RowTemDetalle("PedidoTaller") = ""
            dtDetallePedidoVta.Rows.Add(RowTemDetalle)
        End If


        ' The grid is rebound before TotalesCotizacion, so the totals and the grid reflect the
        ' deletions and the rebuilt freight line together.
        GridArti.DataSource = dtDetallePedidoVta
        TotalesCotizacion()


        Exit Sub
ErrorHandler:
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "Error al intentar agregar articulo")
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        On Error GoTo ErrorHandler
        Dim row As Integer
        row = e.RowIndex

        ' Clicks on the header row arrive with RowIndex -1 and are ignored.
        If row < 0 Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        Dim EstatusX As String
        Dim TipoDocto As String
        Dim Poliza As String
        Dim AutorizadoX As String
        Dim sConsecutivo As String = Grid.Rows(row).Cells("ColVenta").Value
        ' The lookup returns a string array. "0" in position 0 means the document was not found;
        ' otherwise positions 1 to 5 hold status, document type, the client-authorization flag,
        ' and the sAutorizado and sAccion values kept in form fields for the revocation branch
        ' below.
        Dim Partes As String() = Conexiones.DameEstatusPedidoVenta(sConsecutivo)
        If Partes(0) = "0" Then
            MsgBox("No se ha podido localizado informacion para la cotizacion : " & sConsecutivo, vbExclamation + vbOKOnly, "Error al verificar datos de cotizacion")
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            EstatusX = Partes(1)
            TipoDocto = Partes(2)
            AutorizadoX = Partes(3).ToString.Trim
            sAutorizado = Partes(4)
            sAccion = Partes(5)

        End If

        If Grid.CurrentCell.RowIndex <= Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            ' In the action column, a quote must carry client authorization (flag other than "0").
            ' CAPTURA is then moved on by ActualizaEstausCotizacion, and PREFACTURA is turned into
            ' an invoice.
            If Grid.Columns.Item(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then
                If TipoDocto.Trim.ToUpper = "COTIZACION" Then
                    If AutorizadoX.ToString.Trim = "0" Then
                        MsgBox("No puede prefacturar la cotizacion si no ha sido autorizada por el cliente", vbInformation, "Imposible Prefacturar")
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    If EstatusX.Trim.ToUpper = "CAPTURA" Then
                        If MsgBox("¿Deseas actualizar la cotizacion " & sConsecutivo & "? , una vez actualizada no sera posible modificar la informacion", vbQuestion + vbYesNo, "Actualizar Cotizacion para ser Facturada") = MsgBoxResult.No Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        If Conexiones.ActualizaEstausCotizacion(sConsecutivo.Trim) Then
                            Call RellenaGrid()
                        Else
                            MsgBox("No se ha podido actualizar correctamente el estatus de la Cotizacion", vbInformation, "Error al actualizar estatus")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    ElseIf EstatusX.Trim.ToUpper = "PREFACTURA" Then
                        If MsgBox("¿Deseas Facturar la cotizacion " & sConsecutivo & "?", vbQuestion + vbYesNo, "Generar Factura") = MsgBoxResult.No Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        ' The shared server connection is disposed before the invoicing call is
                        ' made.
                        Glb_cnnServer.Dispose()
                        Dim Datos() As String = Conexiones.CLI_SP_GeneraFactura(sConsecutivo.Trim)
                        ' "1" in position 0 means success, and position 1 holds the new invoice
                        ' identifier shown to the user.
                        If Datos(0) = "1" Then
                            MsgBox("Se ha generado la Factura " & Datos(1) & " satisfactoriamente ", vbInformation, "Cotizacion Facturada ")
                            Call RellenaGrid()
                        Else
                            MsgBox("Ha ocurrido un error al intentar facturar la cotizacion : " & sConsecutivo.Trim, vbExclamation + vbOKOnly + vbDefaultButton1, "Operacion Cancelada ")
                        End If

                    End If
                End If

                ' This block runs after the quote branch for any document type and is driven by
                ' the sAccion read from the lookup. It goes ahead only when sAutorizado is "SI",
                ' ignoring case and surrounding spaces, and the user confirms.
                Select Case sAccion
                    Case "REVOCAR", "CANCELAR"
                        If UCase(Trim(sAutorizado)) <> "SI" Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        If MsgBox("Deseas Revocar  el Documento : " & Trim(sConsecutivo) & " ?", vbQuestion + vbYesNo, "Confirmar") = vbNo Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        ' InputBox returns an empty string both on Cancel and on a blank entry, so
                        ' either aborts. The trimmed reason must be 1 to 200 characters.
                        Dim strResp As String = InputBox("Razon de Cancelacion:", "Revocar Factura : " & sConsecutivo.Trim(), "")
                        If strResp.Trim.Length = 0 Then
                            MsgBox("La operacion solicitada ha sido cancelada ", vbInformation, "Revocacion de Movimiento")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If strResp.Trim.Length > 200 Then
                            MsgBox("La Razon de Recocacion  es demasiado extensa, intente nuevamente ", vbInformation, "Recoacion de Movimiento")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        Dim DatosRev() As String = Conexiones.CLI_SP_CancelaFactura(sConsecutivo.Trim(), strResp.Trim)
                        ' "0" in position 0 means the revocation succeeded, and position 2 holds
                        ' the cancellation movement. Any other result ends without a message.
                        If DatosRev(0).ToString().Trim = "0" Then
                            MsgBox("La factura " & sConsecutivo.Trim() & " ha sido Revocada satisfactoriamente con el movimiento de Cancelacion " & DatosRev(2).ToString.Trim, vbExclamation + vbOKOnly, "Atencion")
                            Call RellenaGrid()
                        End If

                End Select

            ElseIf Grid.Columns.Item(e.ColumnIndex).Name.ToUpper.Trim = "COLAUTORIZOCLIENTE" Then
                ' Client authorization only applies to quotes that are not yet flagged "1". The
                ' first element of the returned array being 0 counts as success.
                If TipoDocto.Trim.ToUpper = "COTIZACION" Then
                    If AutorizadoX.ToString.Trim = "1" Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    If MsgBox("¿Estas seguro que el cliente autorizo la cotizacion " & sConsecutivo & "? , una vez autorizada por el cliente no sera posible modificar la informacion", vbQuestion + vbYesNo, "Autorizacion de Cotizacion ") = vbYes Then
                        If Val(Conexiones.CLI_SP_AutorizaCotizacion(sConsecutivo.Trim())(0)) = 0 Then
                            Call RellenaGrid()
                        Else
                            MsgBox("No se ha podido Autorizar la Cotizacion", vbInformation, "Error al Autorizar estatus")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Else
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                End If
            ElseIf Grid.Columns.Item(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns.Item(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then

                ' Both voucher columns open the same viewer. Only the column the reading comes
                ' from differs, and a blank voucher does nothing.
                If Grid.Columns.Item(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                    Poliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString())
                Else
                    Poliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString())
                End If
                If Trim(Poliza) = "" Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' The voucher form opens modally in CONSULTA mode for the current company, and its
                ' reference is cleared once it closes.
                frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                frmVerCtbPoliza.TxtPoliza.Text = Poliza
                frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                frmVerCtbPoliza.ShowDialog()
                frmVerCtbPoliza.Close()
                frmVerCtbPoliza = Nothing

            End If

        End If
        ' The cursor is reset on the normal exit and in the handler, as on each early exit above.
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        MsgBox(Err.Description, vbCritical + vbOKOnly, "Error " & Err.Number.ToString)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CmdReporte_Click(sender As Object, e As EventArgs) Handles CmdReporte.Click
        On Error GoTo ErrorHandler
        'Reporte
        Dim rwDetalle As DataRow

        ' Uses the grid's current row, not a clicked cell, to pick the movement to print.
        Dim row As Integer = Grid.CurrentRow.Index
        Dim sMovimiento As String = ""

        Dim sRespuesta As String = ""

        Cursor.Current = Cursors.WaitCursor
        If row < 0 Then
            Exit Sub
        End If

        sMovimiento = CStr(Grid.Rows(row).Cells("ColVenta").Value)

        Dim Clientes As String = CStr(Grid.Rows(row).Cells("ColCliente").Value)

        Dim ArrEstatus As String() = Conexiones.DameEstatusPedidoVenta(sMovimiento)
        Dim EstatusX As String = ArrEstatus(1)
        Dim TipoDocto As String = ArrEstatus(2)


        Dim readerRPT As SqlDataReader

        ' Each record returned for the movement becomes one row of dtRptCFDI_Factura. The table is
        ' cleared first so that rows from an earlier report are not mixed in.
        readerRPT = VOficina.SP_ReporteCFDI_33_X(sMovimiento)

        dtRptCFDI_Factura.Rows.Clear()

        While readerRPT.Read
            ' Every row carries both the document-level fields (company, customer, totals, stamp
            ' data) and the fields of one article line.
            rwDetalle = dtRptCFDI_Factura.NewRow()
            rwDetalle("uuid") = readerRPT!uuid.ToString
            rwDetalle("fechatimbrado") = readerRPT!fechatimbrado.ToString
            rwDetalle("sellocfd") = readerRPT!sellocfd.ToString
            rwDetalle("sellosat") = readerRPT!sellosat.ToString
            rwDetalle("nocertificado") = readerRPT!nocertificado.ToString()
            rwDetalle("nocertificadosat") = readerRPT!nocertificadosat.ToString
            rwDetalle("cadenasat") = readerRPT!cadenasat.ToString

            rwDetalle("nombreempresa") = readerRPT!nombreempresa.ToString
            rwDetalle("detalle1") = readerRPT!detalle1.ToString
            rwDetalle("telefonoempresa") = readerRPT!telefonoempresa.ToString
            rwDetalle("detalle2") = RTrim(readerRPT!detalle2.ToString)
            rwDetalle("rfcempresa") = readerRPT!rfcempresa.ToString
            rwDetalle("lugarexpedicion") = readerRPT!lugarexpedicion.ToString
            rwDetalle("regimenfiscal") = readerRPT!regimenfiscal.ToString
            rwDetalle("usocfdi") = readerRPT!usocfdi.ToString
            rwDetalle("metodopago") = readerRPT!metodopago.ToString
            rwDetalle("formapago") = readerRPT!formapago.ToString
            rwDetalle("noctapago") = readerRPT!noctapago.ToString
            rwDetalle("moneda") = readerRPT!moneda.ToString
            rwDetalle("tcambio") = readerRPT!tcambio.ToString
            rwDetalle("observaciones") = readerRPT!observaciones.ToString
            rwDetalle("tipodocto") = readerRPT!tipodocto.ToString
            rwDetalle("seriefiscal") = readerRPT!seriefiscal.ToString()
            rwDetalle("folio") = readerRPT!folio.ToString()
            ' Dates are stored as "dd/MM/yyyy HH:mm:ss" text rather than date values.
            rwDetalle("fecha") = Format(readerRPT!fecha, "dd/MM/yyyy HH:mm:ss") ', Esta dando formato a la fecha
            rwDetalle("movimiento") = readerRPT!movimiento.ToString()

            rwDetalle("id_cliente") = readerRPT!id_cliente.ToString()
            rwDetalle("nombre") = readerRPT!nombre.ToString()
            rwDetalle("rfc") = readerRPT!rfc.ToString()
            rwDetalle("direccion") = readerRPT!direccion.ToString()
            rwDetalle("entrecalles") = readerRPT!entrecalles.ToString()
            rwDetalle("colonia") = readerRPT!colonia.ToString
            rwDetalle("ciudad") = readerRPT!ciudad.ToString
            rwDetalle("edo") = readerRPT!edo.ToString
            rwDetalle("pais") = readerRPT!pais.ToString
            rwDetalle("cp") = readerRPT!cp.ToString
            rwDetalle("tipocredito") = readerRPT!tipocredito.ToString
            rwDetalle("plazo") = readerRPT!plazo.ToString
            rwDetalle("fechavence") = Format(readerRPT!fechavence, "dd/MM/yyyy HH:mm:ss")
            rwDetalle("concepto") = readerRPT!concepto.ToString
            rwDetalle("id_vendedor") = readerRPT!id_vendedor.ToString
            rwDetalle("nombrevendedor") = readerRPT!nombrevendedor.ToString
            rwDetalle("emailvendedor") = readerRPT!emailvendedor.ToString

            '**Articulo (Reglon)
            rwDetalle("c_claveprodserv") = readerRPT!c_claveprodserv.ToString
            rwDetalle("c_claveunidad") = readerRPT!c_claveunidad.ToString

            rwDetalle("articulo") = readerRPT!articulo.ToString 'Codigo de Articulo

            rwDetalle("descripcion") = readerRPT!descripcion.ToString 'Descripcion del  Articulo 
            rwDetalle("unidadvta") = readerRPT!unidadvta.ToString
            rwDetalle("cantidad") = readerRPT!cantidad.ToString
            rwDetalle("precioventa") = readerRPT!precioventa.ToString
            rwDetalle("importeart") = readerRPT!importeart.ToString
            rwDetalle("ivaart") = readerRPT!ivaart.ToString
            rwDetalle("impuesto") = readerRPT!impuesto.ToString
            rwDetalle("impuestoart") = readerRPT!impuestoart.ToString
            rwDetalle("descuentoart") = readerRPT!descuentoart.ToString
            rwDetalle("subtotalart") = readerRPT!subtotalart.ToString

            rwDetalle("subtotal") = readerRPT!subtotal.ToString
            rwDetalle("impuestos") = readerRPT!impuestos.ToString
            rwDetalle("impuestos") = readerRPT!impuestos.ToString 'Aqui es cuando cambia por que son dos registros el total del primer registro y el segundo
            rwDetalle("descuentos") = readerRPT!descuentos.ToString

            rwDetalle("total") = readerRPT!total.ToString
            rwDetalle("renglones") = readerRPT!renglones.ToString
            rwDetalle("caso") = readerRPT!caso.ToString
            rwDetalle("serviciotaller") = readerRPT!serviciotaller.ToString

            rwDetalle("mecanico") = readerRPT!mecanico.ToString

            rwDetalle("Cfdi_TipoRelacion") = readerRPT!Cfdi_TipoRelacion.ToString
            rwDetalle("CFDI_Rel") = readerRPT!CFDI_Relacionados.ToString
            If Len(Trim(sRespuesta)) <= 0 Then
                sRespuesta = readerRPT!Mecanico.ToString
            End If

            rwDetalle("Mecanico") = sRespuesta
            rwDetalle("Caso") = readerRPT!Caso
            Dim _CentStr As String = ""
            ' The total is converted to words in the currency given by c_Moneda.
            _CentStr = Conexiones.NumeroaPesos(CStr(readerRPT!total), readerRPT!c_Moneda.ToString)
            rwDetalle("ImporteconLetra") = _CentStr.Trim
            Dim CadenaTexto As String = ""
            CadenaTexto = readerRPT!cbb.ToString
            ' The QR built from the cbb text is shown in imgQR and stored as bytes in the row. The
            ' picture box is left showing the last record's QR.
            imgQR.Image = Conexiones.GeneraQR(CadenaTexto)
            rwDetalle("qr") = Conexiones.imgToByteConverter(imgQR.Image)

            dtRptCFDI_Factura.Rows.Add(rwDetalle)
        End While

        readerRPT.Close()

        Dim Frm As New FrmReporte


        ' The report file name depends on Glb_Prefijo_Reporte, and the path is
        ' GlbRutaAccesoReportes\Glb_Modulo. The shared Reporte object is reloaded and rebound each
        ' time, and the viewer opens non-modally.
        NombreReporteCrystal = "CFDI33_X_" & Glb_Prefijo_Reporte & ".rpt"

        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        Reporte.SetDataSource(dtRptCFDI_Factura)
        Frm.Visor.ReportSource = Reporte
        Frm.WindowState = FormWindowState.Maximized
        Frm.Show()


        Exit Sub
ErrorHandler:
        If Not readerRPT Is Nothing AndAlso Not readerRPT.IsClosed Then
            readerRPT.Close()
        End If
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "Error al intentar generar el reporte")
    End Sub

    Private Sub BtnBuscarArticulo_Click_1(sender As Object, e As EventArgs) Handles BtnBuscarArticulo.Click
        ' Errors are skipped, so a failed lookup leaves the text boxes as they stand.
        On Error Resume Next
        ' The selector leaves its choice in Glb_Articulo. Calling the LostFocus handler directly
        ' applies the same processing as leaving the code box.
        frmSelArticulo.ShowDialog()
        TxtCodigoArticulo.Text = Glb_Articulo
        TxtNombreArticulo.Text = TraeArticulo(TxtCodigoArticulo.Text, "")
        Call TxtCodigoArticulo_LostFocus(sender, e)
    End Sub

    Private Sub cmdRegenerarTXT_Click(sender As Object, e As EventArgs) Handles cmdRegenerarTXT.Click
        Dim sCadenaTXT As String

        Dim row As Integer = Grid.CurrentRow.Index
        If row < 0 Then
            Exit Sub
        End If
        Dim sMovimiento As String = CStr(Grid.Rows(row).Cells("ColVenta").Value)

        ' Quotes produce no TXT file. Only other document types are sent to the PAC routine.
        If CStr(Grid.Rows(row).Cells("ColTipoDocto").Value).Trim.ToUpper = "COTIZACION" Then
            Exit Sub
        End If

        sCadenaTXT = Conexiones.SP_GeneraCadenaTXTPAC(sMovimiento)
        ' The text is first built by SP_GeneraCadenaTXTPAC. An empty result stops the process
        ' before any file is written by SP_GeneraTXTPAC.
        If sCadenaTXT.Trim.Length <= 0 Then
            MsgBox("La cadena  del archivo txt no regreso ningun valor, imposible generar archivo para timbrar documento ,verifique SP", vbInformation, "Cadena vacia SP_Genera_TXT_Factura")
            Exit Sub
        End If

        If Not Conexiones.SP_GeneraTXTPAC(sCadenaTXT, sMovimiento) Then
            MsgBox("Error al intentar generar el archivo para PAC txt", vbInformation, "Error SP_GeneraTXTPAC")
            Exit Sub
        End If
    End Sub

    Private Sub GridArti_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles GridArti.CellBeginEdit
    End Sub

    Private Sub GridArti_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GridArti.CellEndEdit
        Dim dPrecioVta As Double
        Dim dCantidad As Double
        Dim porc_iva As Double
        Dim porc_dscto As Double
        Dim dscto As Double
        Dim dSubTotal As Double
        Dim iva As Double
        Dim total As Double

        ' Only edits to the price column recalculate the line, and only while AccionPedidoVenta is
        ' 1 or 2.
        If GridArti.Rows.Count > 0 And GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "PRECIOVTA" And (Me.AccionPedidoVenta = 1 Or Me.AccionPedidoVenta = 2) Then

            ' The edited value is copied into the table so the totals read the new price.
            ' The table row is the one bound to the edited grid row, whatever the grid's order.
            Dim Fila As DataRow = DirectCast(GridArti.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            Fila.Item("preciovta") = Me.GridArti.Rows(e.RowIndex).Cells("PrecioVta").Value
            dPrecioVta = Me.GridArti.Rows(e.RowIndex).Cells("PrecioVta").Value

            dCantidad = Me.GridArti.Rows(e.RowIndex).Cells("Cantidad").Value()
            porc_iva = Me.GridArti.Rows(e.RowIndex).Cells("iva").Value()
            porc_dscto = Me.GridArti.Rows(e.RowIndex).Cells("PorcDscto").Value()
            ' For example, price 150, quantity 2 and IVA 16 give importe 300.00, ImpIVA 48.00 and
            ' subtotal 348.00. Here subtotal holds the amount including tax. The line's discount
            ' percentage is taken off before tax, as when the line was added.
            dSubTotal = dPrecioVta * dCantidad
            ' Worked with a discount: price 100, quantity 3, 10% discount and IVA 16 give importe
            ' 300, dscto 30, IVA 43.20 and subtotal 313.20.
            dscto = dSubTotal * (porc_dscto / 100)
            iva = (dSubTotal - dscto) * (porc_iva / 100) 'En Venta  el IVA se calcula sobre el TOTAL
            total = (dSubTotal - dscto) + iva

            Fila.Item("dscto") = FormatNumber(dscto, 2)
            Fila.Item("subtotal") = FormatNumber(total, 2)
            Fila.Item("ImpIVA") = FormatNumber(iva, 2)
            Fila.Item("importe") = FormatNumber(dSubTotal, 2)

            ' The quote totals are recomputed from the table after the row's amounts change.
            TotalesCotizacion()
            ' The edited price cell is locked and the row is coloured to mark the change.
            GridArti.CurrentCell.ReadOnly = True
            GridArti.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.GreenYellow
        End If
    End Sub
End Class
