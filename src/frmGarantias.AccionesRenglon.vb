' Event handlers on a partial form class that edit the line items of a quotation and act on the
' documents listed in a separate grid. The line items live in the DataTable dtDetallePedidoVta,
' which is bound to GridArti. Removing an item or editing a price changes that table, rebuilds the
' single freight-surcharge row where one applies, and then calls TotalesCotizacion to recompute
' the totals. Clicking a cell in Grid reads the document's state from DameEstatusPedidoVenta and
' then, through stored procedures, authorizes, advances, invoices or revokes the document, calling
' RellenaGrid to reload the grid afterwards. Other handlers print the CFDI report through Crystal
' Reports, look up an item, and regenerate the text file sent for stamping.
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmGarantias
    Inherits System.Windows.Forms.Form

    'Variables Para Grid Pedidos de Venta

    Private Sub cmdQuitarArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuitarArt.Click
        ' Any runtime error in this handler jumps to ErrorQuitar, which only shows the error text,
        ' so a failure can leave the table partly changed.
        On Error GoTo ErrorQuitar
        If GridArti.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevamente", MsgBoxStyle.Information, "No ahi Articulo seleccinado")
            Exit Sub
        End If

        ' The table row is taken from the item bound to the current grid row.
        Dim FilaActual As DataRow = CType(GridArti.CurrentRow.DataBoundItem, DataRowView).Row
        ' The "---" code marks the freight row that this handler builds itself from the surcharge
        ' items. That row is always rebuilt below, so the user may not remove it directly.
        If FilaActual.Item("CodigoArticulo").ToString.Trim = "---" Then
            MsgBox("El Articulo No se puede eliminar manualmente ", MsgBoxStyle.Information, "Atencion")
            Exit Sub
        End If

        ' Rows with an empty PedidoTaller are simply deleted. Rows that carry a PedidoTaller value
        ' are copied into dtDetallePedidoVtaTempo first, so the item is carried over to another
        ' quotation rather than lost.
        If FilaActual.Item("PedidoTaller").ToString.Length <= 0 Then
            FilaActual.Delete()
            GridArti.DataSource = dtDetallePedidoVta
        Else
            ' The copy has to happen before Delete, because the current values of a row that was
            ' already in the table can no longer be read once it is marked deleted.
            dtDetallePedidoVtaTempo.Rows.Add(FilaActual.ItemArray)
            FilaActual.Delete()
            MsgBox("El Articulo sera cargado en otra cotizacion ya que proviene de un servicio de taller y no puedes eliminarlo ", MsgBoxStyle.Information, "Atencion")

        End If

        ' Every existing freight row is dropped here, so at most one freight row exists after the
        ' rebuild below. Select skips rows that are already deleted.
        For Each rowDel As DataRow In dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
            rowDel.Delete()
        Next

        'Aplica sobre pedido
        If dtDetallePedidoVta.Compute("count(codigoArticulo)", "SobrePedido=1") > 0 Then
            ''Buscamos los registros que indican sobre pedido y calculamos el valor
            Dim total As Double = 0.0R
            ' The surcharge is the sum over the flagged rows of price times quantity times
            ' Porc_Sobre_Pedido percent. For example, price 100, quantity 2 and 5 percent give 10.
            For Each row As DataRow In dtDetallePedidoVta.Select("SobrePedido=1", "")
                total = CDbl(total + ((row.Item("PrecioVta") * row.Item("Cantidad")) * (row.Item("Porc_Sobre_Pedido") / 100)))
            Next
            ' The freight row is taxed at 16 percent, which matches the iva value of 16 stored on
            ' the row. With a total of 10 this gives an iva of 1.6 and a subtotal of 11.6.
            Dim iva As Double = total * 0.16
            Dim subtotala As Double = total + iva
            RowTemDetalle = dtDetallePedidoVta.NewRow
            RowTemDetalle.Item("Movimiento") = txtMovimiento.Text.Trim
            RowTemDetalle.Item("Division") = ""
            RowTemDetalle.Item("Depto") = ""
            RowTemDetalle.Item("Familia") = ""
            RowTemDetalle.Item("Inventariable") = 0
            ' The "---" code set here is the marker that the checks above rely on to find and
            ' remove this generated row.
            RowTemDetalle.Item("CodigoArticulo") = "---"
            RowTemDetalle.Item("Descripcion") = "SERVICIO FLETE RAPIDO"
            RowTemDetalle.Item("unidadvta") = "N/A"
            RowTemDetalle.Item("cantidad") = 1
            RowTemDetalle.Item("Disponible") = 1
            RowTemDetalle.Item("preciovta") = CDbl(total)
            RowTemDetalle.Item("iva") = CDbl(16)
            RowTemDetalle.Item("impiva") = FormatNumber(iva, 2)
            RowTemDetalle.Item("importe") = FormatNumber(total, 2)
            RowTemDetalle.Item("porcdscto") = CDbl(0)
            RowTemDetalle.Item("dscto") = FormatNumber(0, 2)
            RowTemDetalle.Item("subtotal") = FormatNumber(subtotala, 2)
            RowTemDetalle.Item("preciolista") = FormatNumber(total, 2)
            ' SobrePedido is false on the generated row, so the row is never counted in its own
            ' surcharge on a later rebuild.
            RowTemDetalle.Item("SobrePedido") = False
            RowTemDetalle.Item("Porc_Sobre_Pedido") = 0
            RowTemDetalle.Item("id_precio") = iPrecioxCliente
            RowTemDetalle.Item("id_empleado") = 0
            RowTemDetalle.Item("PedidoTaller") = ""
            dtDetallePedidoVta.Rows.Add(RowTemDetalle)
        End If
        ' The grid is rebound so that it shows the deleted and added rows before the totals are
        ' recomputed.
        GridArti.DataSource = dtDetallePedidoVta

        TotalesCotizacion()


        Exit Sub
ErrorQuitar:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")

    End Sub

    ''' <summary>
    ''' Dispatches on the name of the clicked column. COLACCION moves a quotation through its states
    ''' or revokes a document, COLAUTORIZOCLIENTE records the client's approval, and COLPOLIZA or
    ''' COLCPOLIZA opens the linked accounting policy.
    ''' </summary>
    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        On Error GoTo ErrorGrid
        Dim iFila As Integer = e.RowIndex
        Dim Movimiento As String
        Dim sEstatus, sTipoDocto, sAutorizado As String
        ' A click on the header row gives a negative RowIndex and is ignored.
        If iFila < 0 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Movimiento = CStr(Grid.Rows(iFila).Cells("ColVenta").Value)
        Dim DocInfo() As String

        ' In the array returned by DameEstatusPedidoVenta, position 0 set to "0" means the
        ' document was not found. Positions 1 to 3 hold the status, the document type and the
        ' client-authorized flag. Positions 4 and 5 hold the authorization and action values that
        ' the revoke logic below reads.
        DocInfo = DameEstatusPedidoVenta(Movimiento)

        If DocInfo(0) = "0" Then
            MsgBox("No se ha podido localizado informacion para la cotizacion : " & Movimiento, MsgBoxStyle.Exclamation, "Error al verificar datos de cotizacion")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        sEstatus = DocInfo(1)
        sTipoDocto = DocInfo(2)
        sAutorizado = DocInfo(3).ToString.Trim


        ' These values are stored in form fields, not in the locals of the same name. The Select
        ' Case below reads the fields.
        Me.sAutorizado = DocInfo(4)
        Me.sAccion = DocInfo(5)

        If Grid.CurrentCell.RowIndex <= Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then

            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then
                If sTipoDocto.Trim.ToUpper = "COTIZACION" Then
                    ' A quotation cannot advance until the client has authorized it, that is,
                    ' until this flag is no longer "0".
                    If sAutorizado.ToString.Trim = "0" Then
                        MsgBox("No puede prefacturar la cotizacion si no ha sido autorizada por el cliente", MsgBoxStyle.Information, "Imposible Prefacturar")
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    ' In the CAPTURA status, confirming the dialog locks the quotation for
                    ' invoicing through ActualizaEstausCotizacion. In the PREFACTURA status,
                    ' confirming the dialog generates the invoice.
                    If sEstatus.Trim.ToUpper = "CAPTURA" Then
                        If MsgBox("¿Deseas actualizar la cotizacion " & Movimiento & "? , una vez actualizada no sera posible modificar la informacion", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Actualizar Cotizacion para ser Facturada") = MsgBoxResult.No Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If ActualizaEstausCotizacion(Movimiento.Trim) Then
                            RellenaGrid()
                        Else
                            MsgBox("No se ha podido actualizar correctamente el estatus de la Cotizacion", MsgBoxStyle.Information, "Error al actualizar estatus")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                    ElseIf sEstatus.Trim.ToUpper = "PREFACTURA" Then

                        If MsgBox("¿Deseas Facturar la cotizacion " & Movimiento & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Generar Factura") = MsgBoxResult.No Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        Glb_cnnServer.Dispose()
                        Dim aRespuestaF() As String
                        aRespuestaF = Conexiones.CLI_SP_GeneraFactura(Movimiento.Trim)
                        ' A first element of "1" means success, and the second element then holds
                        ' the new invoice number shown to the user.
                        If aRespuestaF(0) = "1" Then
                            MsgBox("Se ha generado la Factura " & aRespuestaF(1) & " satisfactoriamente ", MsgBoxStyle.Information, "Cotizacion Facturada ")
                            RellenaGrid()
                        Else
                            MsgBox("Ha ocurrido un error al intentar facturar la cotizacion : " & Movimiento.Trim, MsgBoxStyle.Exclamation, "Operacion Cancelada ")
                        End If

                    End If
                End If

                ' This check runs after the quotation branch for every document type. Revoking or
                ' cancelling goes ahead only when the stored authorization is "SI", the user
                ' confirms, and a reason of 1 to 200 characters is entered.
                Select Case sAccion
                    Case "REVOCAR", "CANCELAR"
                        If UCase(Trim(Me.sAutorizado)) <> "SI" Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If MsgBox("Deseas Revocar  el Documento : " & Trim(Movimiento) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        Dim sRazon As String = InputBox("Razon de Cancelacion:", "Revocar Factura : " & Movimiento.Trim, "")
                        If sRazon.Trim.Length = 0 Then
                            MsgBox("La operacion solicitada ha sido cancelada ", MsgBoxStyle.Information, "Revocacion de Movimiento")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If sRazon.Trim.Length > 200 Then
                            MsgBox("La Razon de Recocacion  es demasiado extensa, intente nuevamente ", MsgBoxStyle.Information, "Recoacion de Movimiento")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        Dim aCancela() As String
                        aCancela = Conexiones.CLI_SP_CancelaFactura(Movimiento.Trim, sRazon.Trim)
                        ' For cancellation, "0" in the first element means success, and the third
                        ' element holds the cancellation movement. On any other result the handler
                        ' shows no message and does not refresh the grid.
                        If aCancela(0).ToString.Trim = "0" Then
                            MsgBox("La factura " & Movimiento.Trim & " ha sido Revocada satisfactoriamente con el movimiento de Cancelacion " & aCancela(2).ToString.Trim, MsgBoxStyle.Exclamation, "Atencion")
                            RellenaGrid()
                        End If
                End Select

            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLAUTORIZOCLIENTE" Then

                ' Approval applies only to quotations that are not yet authorized. A flag of "1"
                ' ends the handler silently.
                If sTipoDocto.Trim.ToUpper = "COTIZACION" Then
                    If sAutorizado.ToString.Trim = "1" Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    If MsgBox("¿Estas seguro que el cliente autorizo la cotizacion " & Movimiento & "? , una vez autorizada por el cliente no sera posible modificar la informacion", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Autorizacion de Cotizacion ") = MsgBoxResult.Yes Then
                        Dim aRetor(2) As String
                        aRetor = Conexiones.CLI_SP_AutorizaCotizacion(Movimiento.Trim)
                        ' Val turns a missing or non-numeric code into 0, which this check treats
                        ' as success.
                        If Val(aRetor(0)) = 0 Then
                            RellenaGrid()
                        Else
                            MsgBox("No se ha podido Autorizar la Cotizacion", MsgBoxStyle.Information, "Error al Autorizar estatus")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                    Else
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If


                End If


            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then 'Poliza de cancelacion
                Dim sPoliza As String

                ' The clicked column decides whether the policy number comes from the policy cell
                ' or from the cancellation-policy cell. A blank value does nothing.
                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                    sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                Else
                    sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)
                End If
                If Trim(sPoliza) = "" Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' The policy form is filled in for read-only CONSULTA mode and shown modally. The
                ' reference is cleared after closing, so the next use starts from a new form.
                frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                frmVerCtbPoliza.TxtPoliza.Text = sPoliza
                frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                frmVerCtbPoliza.ShowDialog()

                frmVerCtbPoliza.Close()
                frmVerCtbPoliza = Nothing

            End If

        End If
        Me.Cursor = Cursors.Default
        Exit Sub

' Any error shows its number and text, and the handler restores the default cursor.
ErrorGrid:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number.ToString)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the CFDI invoice printout for the selected document. Each record returned by
    ''' SP_ReporteCFDI_33_X becomes one row of dtRptCFDI_Factura, which is then bound to a Crystal
    ''' report.
    ''' </summary>
    Private Sub CmdReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReporte.Click
        On Error GoTo Error_Reporte

        Dim Movimiento As String
        Dim Reader As SqlDataReader
        Dim iFila As Integer
        Dim sReferencia As String = ""
        iFila = Grid.CurrentRow.Index
        Cursor.Current = Cursors.WaitCursor
        ' If there is no current row, reading its Index raises an error first, and that error is
        ' handled by Error_Reporte.
        If iFila < 0 Then
            Exit Sub
        End If

        Movimiento = CStr(Grid.Rows(iFila).Cells("ColVenta").Value)
        Dim sIdCliente As String = CStr(Grid.Rows(iFila).Cells("ColCliente").Value)
        Dim DocInfo() As String
        DocInfo = DameEstatusPedidoVenta(Movimiento)
        Dim sTipoDocto, sCliente As String
        sTipoDocto = DocInfo(1)
        sCliente = DocInfo(2)
        Reader = SP_ReporteCFDI_33_X(Movimiento)
        ' The report table is cleared on each run so that rows from an earlier print are not
        ' repeated.
        dtRptCFDI_Factura.Rows.Clear()
        While Reader.Read
            Dim row As DataRow = dtRptCFDI_Factura.NewRow
            row.Item("uuid") = Reader.Item("uuid").ToString
            row.Item("fechatimbrado") = Reader.Item("fechatimbrado").ToString
            row.Item("sellocfd") = Reader.Item("sellocfd").ToString
            row.Item("sellosat") = Reader.Item("sellosat").ToString
            row.Item("nocertificado") = Reader.Item("nocertificado").ToString
            row.Item("nocertificadosat") = Reader.Item("nocertificadosat").ToString
            row.Item("cadenasat") = Reader.Item("cadenasat").ToString
            row.Item("nombreempresa") = Reader.Item("nombreempresa").ToString
            row.Item("detalle1") = Reader.Item("detalle1").ToString
            row.Item("telefonoempresa") = Reader.Item("telefonoempresa").ToString
            row.Item("detalle2") = RTrim(Reader.Item("detalle2").ToString)
            row.Item("rfcempresa") = Reader.Item("rfcempresa").ToString
            row.Item("lugarexpedicion") = Reader.Item("lugarexpedicion").ToString
            row.Item("regimenfiscal") = Reader.Item("regimenfiscal").ToString
            row.Item("usocfdi") = Reader.Item("usocfdi").ToString
            row.Item("metodopago") = Reader.Item("metodopago").ToString
            row.Item("formapago") = Reader.Item("formapago").ToString
            row.Item("noctapago") = Reader.Item("noctapago").ToString
            row.Item("moneda") = Reader.Item("moneda").ToString
            row.Item("tcambio") = Reader.Item("tcambio").ToString
            row.Item("observaciones") = Reader.Item("observaciones").ToString
            row.Item("tipodocto") = Reader.Item("tipodocto").ToString
            row.Item("seriefiscal") = Reader.Item("seriefiscal").ToString
            row.Item("folio") = Reader.Item("folio").ToString
            ' The two dates are formatted as day/month/year with a 24-hour time, and all other
            ' fields are copied as text.
            row.Item("fecha") = Format(Reader.Item("fecha"), "dd/MM/yyyy HH:mm:ss")
            row.Item("movimiento") = Reader.Item("movimiento").ToString
            row.Item("id_cliente") = Reader.Item("id_cliente").ToString
            row.Item("nombre") = Reader.Item("nombre").ToString
            row.Item("rfc") = Reader.Item("rfc").ToString
            row.Item("direccion") = Reader.Item("direccion").ToString
            row.Item("entrecalles") = Reader.Item("entrecalles").ToString
            row.Item("colonia") = Reader.Item("colonia").ToString
            row.Item("ciudad") = Reader.Item("ciudad").ToString
            row.Item("edo") = Reader.Item("edo").ToString
            row.Item("pais") = Reader.Item("pais").ToString
            row.Item("cp") = Reader.Item("cp").ToString
            row.Item("tipocredito") = Reader.Item("tipocredito").ToString
            row.Item("plazo") = Reader.Item("plazo").ToString
            row.Item("fechavence") = Format(Reader.Item("fechavence"), "dd/MM/yyyy HH:mm:ss")
            row.Item("concepto") = Reader.Item("concepto").ToString
            row.Item("id_vendedor") = Reader.Item("id_vendedor").ToString
            row.Item("nombrevendedor") = Reader.Item("nombrevendedor").ToString
            row.Item("emailvendedor") = Reader.Item("emailvendedor").ToString
            row.Item("c_claveprodserv") = Reader.Item("c_claveprodserv").ToString
            row.Item("c_claveunidad") = Reader.Item("c_claveunidad").ToString
            row.Item("articulo") = Reader.Item("articulo").ToString
            row.Item("descripcion") = Reader.Item("descripcion").ToString
            row.Item("unidadvta") = Reader.Item("unidadvta").ToString
            row.Item("cantidad") = Reader.Item("cantidad").ToString
            row.Item("precioventa") = Reader.Item("precioventa").ToString
            row.Item("importeart") = Reader.Item("importeart").ToString
            row.Item("ivaart") = Reader.Item("ivaart").ToString
            row.Item("impuesto") = Reader.Item("impuesto").ToString
            row.Item("impuestoart") = Reader.Item("impuestoart").ToString
            row.Item("descuentoart") = Reader.Item("descuentoart").ToString
            row.Item("subtotalart") = Reader.Item("subtotalart").ToString
            row.Item("subtotal") = Reader.Item("subtotal").ToString
            row.Item("impuestos") = Reader.Item("impuestos").ToString
            row.Item("impuestos") = Reader.Item("impuestos").ToString
            row.Item("descuentos") = Reader.Item("descuentos").ToString
            row.Item("total") = Reader.Item("total").ToString
            row.Item("renglones") = Reader.Item("renglones").ToString
            row.Item("caso") = Reader.Item("caso").ToString
            row.Item("serviciotaller") = Reader.Item("serviciotaller").ToString
            row.Item("mecanico") = Reader.Item("mecanico").ToString
            row.Item("Cfdi_TipoRelacion") = Reader.Item("Cfdi_TipoRelacion").ToString
            row.Item("CFDI_Rel") = Reader.Item("CFDI_Relacionados").ToString 'Relacion Entre CFDI
            ' sReferencia keeps the first non-blank Mecanico value it meets. That value is then
            ' written to the Mecanico field of every later row.
            If Len(Trim(sReferencia)) <= 0 Then
                sReferencia = Reader.Item("Mecanico").ToString
            End If
            row.Item("Mecanico") = sReferencia
            row.Item("Caso") = Reader.Item("Caso") 'REQ. 31347 FECHA:30/01/18
            Dim Total As String = ""
            Dim nf As String = ""
            '28/09/2011. Seguemos agregando los totales con letra
            nf = NumeroaPesos(CStr(Reader.Item("total")), Reader.Item("c_Moneda").ToString)
            row.Item("ImporteconLetra") = nf.Trim
            Dim sPrinter As String = ""
            sPrinter = Reader.Item("cbb").ToString
            ' Each row gets a QR image generated from its cbb field. The previous image is
            ' disposed only after the new one is assigned, so the picture box never holds a
            ' disposed image and old images do not pile up.
            Dim imgAnterior As System.Drawing.Image = imgQR.Image
            imgQR.Image = GeneraQR(sPrinter)
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
            ' The QR is stored in the row as bytes so that the report can draw it from the data
            ' source.
            row.Item("qr") = imgToByteConverter(imgQR.Image)

            dtRptCFDI_Factura.Rows.Add(row)
        End While

        Reader.Close()
        Dim frm As FrmReporte
        frm = New FrmReporte

        ' The report file is chosen by the global prefix and loaded from the folder of the current
        ' module under the reports path.
        NombreReporteCrystal = "CFDI33_X_" & Glb_Prefijo_Reporte & ".rpt"
        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))


        Reporte.SetDataSource(dtRptCFDI_Factura)
        frm.Visor.ReportSource = Reporte
        frm.WindowState = FormWindowState.Maximized
        frm.Show()


        Exit Sub
Error_Reporte:


        ' If the error happened while reading, the data reader is closed so that it does not keep
        ' the connection busy.
        If Not Reader Is Nothing AndAlso Not Reader.IsClosed Then
            Reader.Close()
        End If
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar generar el reporte")

    End Sub

    ''' <summary>
    ''' With On Error Resume Next, a failing step is skipped and the remaining steps still run.
    ''' After the modal picker closes, the chosen code is read from Glb_Articulo.
    ''' </summary>
    Private Sub BtnBuscarArticulo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarArticulo.Click
        On Error Resume Next
        frmSelArticulo.ShowDialog()
        TxtCodigoArticulo.Text = Glb_Articulo
        TxtNombreArticulo.Text = TraeArticulo(TxtCodigoArticulo.Text, "")
        ' The LostFocus handler is called directly so that its logic for the code field runs
        ' without a change of focus.
        TxtCodigoArticulo_LostFocus(sender, e)

    End Sub

    ''' <summary>
    ''' Rebuilds the text file used for stamping a non-quotation document. The text comes from
    ''' SP_GeneraCadenaTXTPAC and is written by SP_GeneraTXTPAC.
    ''' </summary>
    Private Sub cmdRegenerarTXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegenerarTXT.Click
        Dim iFila As Integer = Grid.CurrentRow.Index
        Dim Movimiento As String
        Dim sCodigo As String
        If iFila < 0 Then
            Exit Sub
        End If

        Movimiento = CStr(Grid.Rows(iFila).Cells("ColVenta").Value)
        Dim sTipoDocto As String
        sTipoDocto = CStr(Grid.Rows(iFila).Cells("ColTipoDocto").Value).Trim.ToUpper

        ' Quotations are not stamped, so no file is made for them.
        If sTipoDocto = "COTIZACION" Then
            Exit Sub
        End If

        sCodigo = Conexiones.SP_GeneraCadenaTXTPAC(Movimiento)
        ' An empty string from the procedure means there is nothing to write, so the handler stops
        ' before trying to generate a file.
        If sCodigo.Trim.Length <= 0 Then
            MsgBox("La cadena  del archivo txt no regreso ningun valor, imposible generar archivo para timbrar documento ,verifique SP", MsgBoxStyle.Information, "Cadena vacia SP_Genera_TXT_Factura")
            Exit Sub
        End If

        If Not Conexiones.SP_GeneraTXTPAC(sCodigo, Movimiento) Then
            MsgBox("Error al intentar generar el archivo para PAC txt", MsgBoxStyle.Information, "Error SP_GeneraTXTPAC")
        End If

    End Sub

    Private Sub GridArti_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles GridArti.CellBeginEdit


    End Sub

    ''' <summary>
    ''' Recomputes a line after its price is edited, but only for the PRECIOVTA column and only when
    ''' AccionPedidoVenta is 1 or 2. Quantity, VAT rate and discount percent are read from the other
    ''' cells of the same grid row.
    ''' </summary>
    Private Sub GridArti_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridArti.CellEndEdit
        Dim iva, subtotal, importe, dImpIva, precioventa, dCantidad, total As Double
        If GridArti.Rows.Count > 0 And GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "PRECIOVTA" And (AccionPedidoVenta = 1 Or AccionPedidoVenta = 2) Then
            '12/03/2012. REQ.11336
            ' The table row is the one bound to the edited grid row, whatever the grid's order.
            Dim Fila As DataRow = DirectCast(GridArti.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            ' The new price is written to the bound row explicitly, so the row's value matches the
            ' cell before the computed columns are set.
            Fila.Item("preciovta") = GridArti.Rows(e.RowIndex).Cells("preciovta").Value
            precioventa = GridArti.Rows(e.RowIndex).Cells("preciovta").Value
            dCantidad = CDbl(GridArti.Rows(e.RowIndex).Cells("Cantidad").Value)
            iva = CDbl(GridArti.Rows(e.RowIndex).Cells("iva").Value)
            importe = CDbl(precioventa * dCantidad)
            Dim dDscto As Double = importe * (CDbl(GridArti.Rows(e.RowIndex).Cells("PorcDscto").Value) / 100)
            dImpIva = CDbl((importe - dDscto) * (iva / 100))
            ' For example, price 100, quantity 3, 10 percent discount and 16 percent VAT give an
            ' importe of 300, a dscto of 30, an ImpIVA of 43.2 and a subtotal of 313.2.
            total = CDbl(importe - dDscto + dImpIva)

            Fila.Item("dscto") = FormatNumber(dDscto, 2)
            Fila.Item("subtotal") = FormatNumber(total, 2)
            Fila.Item("ImpIVA") = FormatNumber(dImpIva, 2)
            Fila.Item("importe") = FormatNumber(importe, 2)


            ' The totals are recomputed only after all four computed columns of the row are
            ' updated.
            TotalesCotizacion()

            ' After one price edit the cell is locked and the row is highlighted, so each row's
            ' price can be changed only once in this handler.
            GridArti.CurrentCell.ReadOnly = True ' Una vez editado el campo la propiedad read only se pone en true
            GridArti.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.GreenYellow ' y se cambia de color la fila
        End If

    End Sub


End Class
