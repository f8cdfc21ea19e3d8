' Drives the indirect-invoicing form. Clicks on the document grid authorize a quote for the
' client, update a captured quote's status, invoice a prefactured quote, revoke an authorized
' document or open its accounting policy. The grid click and the report button both re-read the
' document's status from the database before choosing a branch. The report button copies a
' stored-procedure reader into an in-memory table and passes it to a Crystal Reports document,
' shown in a separate viewer form, with a quote layout or an invoice layout by document type.
' Other handlers regenerate the PAC text file for a non-quote document and recompute a line's
' amounts when its price is edited; successful grid actions call RellenaGrid to reload the rows.
Imports CrystalDecisions.CrystalReports
Partial Public Class frmFact_Cli_Indirectos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches on the clicked column's name. A header click gives a negative row index and
    ''' returns before anything changes. Any runtime error jumps to L2, which reports it and
    ''' restores the cursor; steps already done are not undone here.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        On Error GoTo L2

        Dim Renglon As Integer
        Dim Cotizacion As String
        Dim StEstatus As String, sTipoDocumento As String, sTerminado As String

        Renglon = e.RowIndex

        If Renglon < 0 Then
            Exit Sub
        Else
            Me.Cursor = Cursors.WaitCursor
            ' Cotizacion is the document number from ColVenta. The wait cursor is set only once a
            ' real row is known, and each exit below resets it.
            Cotizacion = Grid.Rows(Renglon).Cells("ColVenta").Value
        End If

        Dim sMsg() As String
        Dim estatuscotizacion() As String
        ' The returned array is read by position: 0 is a found flag ("0" means nothing was found),
        ' 1 the status, 2 the document type, 3 whether the client has authorized ("1") or not
        ' ("0"), 4 the authorized flag and 5 the pending action. The branch therefore follows the
        ' database rather than the possibly stale grid row.
        estatuscotizacion = Conexiones.DameEstatusPedidoVenta(Cotizacion)
        If estatuscotizacion(0) = "0" Then
            MsgBox("No se ha podido localizado informacion para la cotizacion : " & Cotizacion, MsgBoxStyle.Exclamation, "Error al verificar datos de cotizacion")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        StEstatus = estatuscotizacion(1)
        sTipoDocumento = estatuscotizacion(2)
        sTerminado = estatuscotizacion(3).ToString.Trim
        ' sAutorizado and sAccion are form-level fields, so they keep these values after the
        ' handler returns; the revocation step below reads them.
        sAutorizado = estatuscotizacion(4)
        sAccion = estatuscotizacion(5)


        ' With an empty grid or a current row past the end, none of the column actions run.
        If Grid.CurrentCell.RowIndex <= Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            If Grid.Columns.Item(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then
                ' Action column on a quote. A quote the client has not authorized ("0") is
                ' refused. In CAPTURA the user confirms a status update, and in PREFACTURA the
                ' user confirms invoicing; any other status falls through to the revocation check.
                If sTipoDocumento.Trim.ToUpper = "COTIZACION" Then
                    If sTerminado.ToString.Trim = "0" Then
                        MsgBox("No puede prefacturar la cotizacion si no ha sido autorizada por el cliente", MsgBoxStyle.Information, "Imposible Prefacturar")
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    If StEstatus.Trim.ToUpper = "CAPTURA" Then
                        If MsgBox("¿Deseas actualizar la cotizacion " & Cotizacion & "? , una vez actualizada no sera posible modificar la informacion", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Actualizar Cotizacion para ser Facturada") = MsgBoxResult.Yes Then
                            ' On success the grid is reloaded so the row shows its new status; on
                            ' failure the handler stops with the cursor reset.
                            If ActualizaEstausCotizacion(Cotizacion.Trim) Then
                                RellenaGrid()
                            Else
                                MsgBox("No se ha podido actualizar correctamente el estatus de la Cotizacion", MsgBoxStyle.Information, "Error al actualizar estatus")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        Else
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                    ElseIf StEstatus.Trim.ToUpper = "PREFACTURA" Then
                        If MsgBox("¿Deseas Facturar la cotizacion " & Cotizacion & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Generar Factura") = MsgBoxResult.Yes Then
                            Conexiones.Glb_cnnServer.Dispose()
                            ' Element 0 of "0" means the procedure generated the invoice, and
                            ' element 1 then holds the new invoice number. Any other code is
                            ' reported as a failure and the grid is not reloaded.
                            sMsg = Conexiones.CLI_SP_GeneraFactura_Indirecta(Cotizacion.Trim)
                            If sMsg(0) = "0" Then
                                MsgBox("Se ha generado la Factura " & sMsg(1) & " satisfactoriamente ", MsgBoxStyle.Information, "Cotizacion Facturada ")
                                RellenaGrid()
                            Else
                                MsgBox("Ha ocurrido un error al intentar facturar la cotizacion : " & Cotizacion.Trim, MsgBoxStyle.Exclamation, "Operacion Cancelada ")
                            End If
                        Else
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If
                End If
                ' Runs for any document type clicked in the action column, including a quote just
                ' updated or invoiced above. sAccion still holds the value read before those
                ' changes.
                Select Case sAccion
                    Case "REVOCAR", "CANCELAR"
                        ' Revocation needs the authorized flag to equal "SI" after trimming and
                        ' upper-casing; otherwise the click ends here.
                        If UCase(Trim(sAutorizado)) = "SI" Then
                            If MsgBox("Deseas Revocar  el Documento : " & Trim(Cotizacion) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then
                                Dim StRazon As String = InputBox("Razon de Cancelacion:", "Revocar Factura : " & Cotizacion.Trim)
                                ' InputBox returns an empty string when the user cancels, so
                                ' cancelling and leaving the box blank both abort. The trimmed
                                ' reason must be 1 to 200 characters; a 201-character reason is
                                ' rejected and the user has to start again.
                                If StRazon.Trim.Length = 0 Then
                                    MsgBox("La operacion solicitada ha sido cancelada ", MsgBoxStyle.Information, "Revocacion de Movimiento")
                                    Me.Cursor = Cursors.Default
                                    Exit Sub
                                ElseIf StRazon.Trim.Length > 200 Then
                                    MsgBox("La Razon de Recocacion  es demasiado extensa, intente nuevamente ", MsgBoxStyle.Information, "Recoacion de Movimiento")
                                    Me.Cursor = Cursors.Default
                                    Exit Sub
                                End If

                                Dim sMsgCancelar As String() = Conexiones.CLI_SP_CancelaFactura(Cotizacion.Trim, StRazon.Trim)
                                ' Success and failure each show a message. Element 2 holds the
                                ' cancellation movement number shown to the user.
                                If sMsgCancelar(0).ToString.Trim = "0" Then
                                    MsgBox("La factura " & Cotizacion.Trim & " ha sido Revocada satisfactoriamente con el movimiento de Cancelacion " & sMsgCancelar(2).ToString.Trim, MsgBoxStyle.Exclamation, "Atencion")
                                    RellenaGrid()
                                Else
                                    MsgBox("No se ha podido revocar la factura : " & Cotizacion.Trim, MsgBoxStyle.Exclamation, "Operacion Cancelada ")
                                End If
                            End If
                        End If
                End Select

            ElseIf Grid.Columns.Item(e.ColumnIndex).Name.ToUpper.Trim = "COLAUTORIZOCLIENTE" Then
                ' The client-authorization column acts only on quotes. A quote already marked "1"
                ' is ignored without a message; otherwise, after confirmation, the authorization
                ' procedure runs and the grid reloads on success.
                If sTipoDocumento.Trim.ToUpper = "COTIZACION" Then
                    If sTerminado.ToString.Trim = "1" Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Else
                        If MsgBox("¿Estas seguro que el cliente autorizo la cotizacion " & Cotizacion & "? , una vez autorizada por el cliente no sera posible modificar la informacion", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Autorizacion de Cotizacion ") = MsgBoxResult.Yes Then
                            Dim sMsgSelecta(2) As String
                            ' The declared array is replaced by the one the procedure returns. Val
                            ' reads the leading number of element 0, so a "0" code counts as
                            ' success and any non-zero code shows the failure message.
                            sMsgSelecta = Conexiones.CLI_SP_AutorizaCotizacion(Cotizacion.Trim)
                            If Val(sMsgSelecta(0)) = 0 Then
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
                End If

            ElseIf (Grid.Columns.Item(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns.Item(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA") Then

                ' Either policy column opens the accounting-policy viewer in consultation mode for
                ' the code in the clicked column. A blank code does nothing.
                Dim sCodigoPoliza As String
                If Grid.Columns.Item(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                    sCodigoPoliza = Trim(Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                Else
                    sCodigoPoliza = Trim(Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)
                End If
                If Trim(sCodigoPoliza) = "" Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                ' The viewer is filled through its controls before ShowDialog, so the company, the
                ' policy code and the CONSULTA action must be set first. The dialog blocks until
                ' closed, and then the reference is cleared.
                frmVerCtbPoliza.CmbEmpresa.Text = NetVariables.Glb_Id_Empresa
                frmVerCtbPoliza.TxtPoliza.Text = sCodigoPoliza
                frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                frmVerCtbPoliza.ShowDialog()
                frmVerCtbPoliza.Close()
                frmVerCtbPoliza = Nothing
            End If
        End If

L1:

        Me.Cursor = Cursors.Default

        Exit Sub

L2:
        ' Reached from any runtime error in the handler; the text and number come from the Err
        ' object.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number.ToString)
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Prints the selected row's document. A quote in CAPTURA uses the quote layout, an INDIRECTA
    ''' document uses the CFDI invoice layout, and any other type shows a message. rdrAbierto keeps
    ''' the open reader so the L0 error path can close it.
    ''' </summary>
    Private Sub CmdReporte_Click(sender As Object, e As EventArgs) Handles CmdReporte.Click
        On Error GoTo L0
        Dim Renglon As Integer
        Dim Cotizacion As String
        Dim cliente As String
        Dim estatus As String
        Dim tipodocto As String
        Dim StMecanico As String = ""
        Dim rdrAbierto As SqlClient.SqlDataReader = Nothing

        ' With no current row, CurrentRow is Nothing, so reading Index raises an error that goes
        ' to L0.
        Renglon = Grid.CurrentRow.Index
        Cursor.Current = Cursors.WaitCursor

        If Renglon < 0 Then
            Exit Sub
        Else
            Cotizacion = Grid.Rows.Item(Renglon).Cells("ColVenta").Value
            cliente = Grid.Rows.Item(Renglon).Cells("ColCliente").Value
        End If

        ' Only element 1 (status) and element 2 (document type) of the fresh status read are used
        ' here.
        Dim estatuscotizacion As String() = Conexiones.DameEstatusPedidoVenta(Cotizacion)
        estatus = estatuscotizacion(1)
        tipodocto = estatuscotizacion(2)

        If tipodocto.Trim.ToUpper = "COTIZACION" Then

            If (estatus.Trim.ToUpper = "CAPTURA") Then
                Dim myReader As SqlClient.SqlDataReader
                Dim myRow As DataRow
                Dim Flete As Integer = 0
                Dim TiempoEntrega As Integer = 0

                ' Each reader row is one quote line with the header fields repeated, and every row
                ' is copied into dtReporte. The table is cleared first so lines from an earlier
                ' print are not kept.
                myReader = Conexiones.SP_ReporteVentas(Cotizacion)
                rdrAbierto = myReader
                dtReporte.Rows.Clear()

                While myReader.Read
                    myRow = dtReporte.NewRow
                    myRow("NombreEmpresa") = myReader("NombreEmpresa").ToString
                    myRow("Detalle1") = myReader("Detalle1").ToString
                    myRow("Detalle2") = RTrim(myReader("Detalle2").ToString)
                    myRow("RFCEmpresa") = myReader("RFCEmpresa").ToString
                    myRow("TelefonoEmpresa") = myReader("TelefonoEmpresa").ToString
                    ' TiempoEntrega is overwritten on each row, so the formula field gets the last
                    ' row's value. CInt raises an error on non-numeric text, which goes to L0.
                    TiempoEntrega = CInt(myReader("TiempoEntrega").ToString)
                    myRow("tipodocto") = myReader("tipodocto").ToString
                    myRow("folio") = myReader("folio").ToString
                    myRow("fecha") = Format(myReader("fecha"), "dd/MM/yyyy HH:mm:ss")
                    myRow("movimiento") = myReader("movimiento").ToString
                    myRow("id_cliente") = myReader("id_cliente").ToString
                    myRow("Nombre") = myReader("Nombre").ToString
                    myRow("direccion") = myReader("direccion").ToString
                    myRow("entrecalles") = myReader("entrecalles").ToString
                    myRow("colonia") = myReader("colonia").ToString
                    myRow("ciudad") = myReader("ciudad").ToString
                    myRow("edo") = myReader("edo").ToString
                    myRow("pais") = myReader("pais").ToString
                    myRow("cp") = myReader("cp").ToString
                    myRow("rfc") = myReader("rfc").ToString
                    myRow("moneda") = myReader("moneda").ToString
                    myRow("tcambio") = myReader("tcambio").ToString
                    myRow("tipocredito") = myReader("tipocredito").ToString
                    myRow("PLAZO") = myReader("PLAZO").ToString
                    myRow("fechavence") = myReader("fechavence").ToString
                    myRow("concepto") = myReader("concepto").ToString
                    myRow("ID_VENDEDOR") = myReader("ID_VENDEDOR").ToString
                    myRow("NombreVendedor") = myReader("NombreVendedor").ToString
                    myRow("SobrePedido") = myReader("SobrePedido").ToString
                    ' Flete changes only on rows where SobrePedido is above zero: it becomes 1
                    ' when Porc_Sobre_Pedido is also above zero, and 0 otherwise. Other rows keep
                    ' the previous value. For example, rows (SobrePedido 2, Porc 5) then (0, 0)
                    ' leave Flete at 1.
                    If CInt(myReader("SobrePedido").ToString) > 0 Then
                        If CInt(myReader("Porc_Sobre_Pedido").ToString) > 0 Then
                            Flete = 1
                        Else
                            Flete = 0
                        End If
                    End If

                    myRow("articulo") = myReader("articulo").ToString
                    myRow("Descripcion") = myReader("Descripcion").ToString
                    myRow("unidadvta") = myReader("unidadvta").ToString
                    myRow("cantidad") = myReader("cantidad").ToString
                    myRow("precioventa") = myReader("precioventa").ToString
                    myRow("importeart") = myReader("importeart").ToString
                    myRow("ivaart") = myReader("ivaart").ToString
                    myRow("impuestoart") = myReader("impuestoart").ToString
                    myRow("descuentoart") = myReader("descuentoart").ToString
                    myRow("subtotalart") = myReader("subtotalart").ToString
                    myRow("subtotal") = myReader("subtotal").ToString
                    myRow("impuesto") = myReader("impuesto").ToString
                    myRow("total") = myReader("total").ToString
                    myRow("Caso") = myReader("Caso").ToString
                    myRow("ServicioTaller") = myReader("ServicioTaller").ToString

                    ' The first non-blank Mecanico is kept and written to every later row. Rows
                    ' before it carry their own blank value.
                    If Len(Trim(StMecanico)) <= 0 Then
                        StMecanico = myReader("Mecanico").ToString
                    End If
                    myRow("Mecanico") = StMecanico
                    dtReporte.Rows.Add(myRow)
                End While
                myReader.Close()

                Dim frmR As New FrmReporte
                ' The layout name depends on Glb_Prefijo_Reporte and is loaded from the Glb_Modulo
                ' folder under GlbRutaAccesoReportes. The shared Reporte object is reloaded on
                ' every print.
                NombreReporteCrystal = "rptCotizacion_" & Glb_Prefijo_Reporte & ".rpt"
                Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
                ' The integers become the formula text, so TiempoEntrega 15 and Flete 1 give the
                ' formulas "15" and "1".
                Reporte.DataDefinition.FormulaFields("TiempoEntrega").Text = TiempoEntrega
                Reporte.DataDefinition.FormulaFields("ConFlete").Text = Flete
                Reporte.SetDataSource(dtReporte)
                frmR.Visor.ReportSource = Reporte
                frmR.WindowState = FormWindowState.Maximized
                ' The viewer is shown modeless, so the handler returns while the report is still
                ' open.
                frmR.Show()
            Else
                MsgBox("La cotizacion no presenta un estatus Captura, imposible generar impresion", MsgBoxStyle.Information, "Impresion de Cotizacion")
            End If

        ElseIf tipodocto.Trim.ToUpper = "INDIRECTA" Then

            Dim myReader As SqlClient.SqlDataReader

            ' When the history checkbox is ticked, the historic procedure name is passed to the
            ' same reader method; otherwise the method gets only the document number.
            If chkhistorico.Checked Then
                myReader = Conexiones.SP_ReporteCFDI_33_A(Cotizacion, "SP_ReporteCFDI_33_H")
            Else
                myReader = Conexiones.SP_ReporteCFDI_33_A(Cotizacion)
            End If
            rdrAbierto = myReader

            Dim myRow As DataRow

            dtRptCFDI_Factura.Rows.Clear()

            ' Each row is one invoice line, with the fiscal stamp, issuer, client and totals
            ' repeated.
            While myReader.Read
                myRow = dtRptCFDI_Factura.NewRow
                myRow("uuid") = myReader("uuid").ToString
                myRow("fechatimbrado") = myReader("fechatimbrado").ToString
                myRow("sellocfd") = myReader("sellocfd").ToString
                myRow("sellosat") = myReader("sellosat").ToString
                myRow("nocertificado") = myReader("nocertificado").ToString
                myRow("nocertificadosat") = myReader("nocertificadosat").ToString
                myRow("cadenasat") = myReader("cadenasat").ToString
                myRow("nombreempresa") = myReader("nombreempresa").ToString
                myRow("detalle1") = myReader("detalle1").ToString
                myRow("telefonoempresa") = myReader("telefonoempresa").ToString
                myRow("detalle2") = RTrim(myReader("detalle2").ToString)
                myRow("rfcempresa") = myReader("rfcempresa").ToString
                myRow("lugarexpedicion") = myReader("lugarexpedicion").ToString
                myRow("regimenfiscal") = myReader("regimenfiscal").ToString
                myRow("usocfdi") = myReader("usocfdi").ToString
                myRow("metodopago") = myReader("metodopago").ToString
                myRow("formapago") = myReader("formapago").ToString
                myRow("noctapago") = myReader("noctapago").ToString
                myRow("moneda") = myReader("moneda").ToString
                myRow("tcambio") = myReader("tcambio").ToString
                myRow("observaciones") = myReader("observaciones").ToString
                myRow("tipodocto") = myReader("tipodocto").ToString
                myRow("seriefiscal") = myReader("seriefiscal").ToString
                myRow("folio") = myReader("folio").ToString
                myRow("fecha") = Format(myReader("fecha"), "dd/MM/yyyy HH:mm:ss")
                myRow("movimiento") = myReader("movimiento").ToString
                myRow("id_cliente") = myReader("id_cliente").ToString
                myRow("nombre") = myReader("nombre").ToString
                myRow("rfc") = myReader("rfc").ToString
                myRow("direccion") = myReader("direccion").ToString
                myRow("entrecalles") = myReader("entrecalles").ToString
                myRow("colonia") = myReader("colonia").ToString
                myRow("ciudad") = myReader("ciudad").ToString
                myRow("edo") = myReader("edo").ToString
                myRow("pais") = myReader("pais").ToString
                myRow("cp") = myReader("cp").ToString
                myRow("tipocredito") = myReader("tipocredito").ToString
                myRow("plazo") = myReader("plazo").ToString
                myRow("fechavence") = Format(myReader("fechavence"), "dd/MM/yyyy HH:mm:ss")
                myRow("concepto") = myReader("concepto").ToString
                myRow("id_vendedor") = myReader("id_vendedor").ToString
                myRow("nombrevendedor") = myReader("nombrevendedor").ToString
                myRow("emailvendedor") = myReader("emailvendedor").ToString
                myRow("c_claveprodserv") = myReader("c_claveprodserv").ToString
                myRow("c_claveunidad") = myReader("c_claveunidad").ToString
                myRow("articulo") = myReader("articulo").ToString
                myRow("descripcion") = myReader("descripcion").ToString
                myRow("unidadvta") = myReader("unidadvta").ToString
                myRow("cantidad") = myReader("cantidad").ToString
                myRow("precioventa") = myReader("precioventa").ToString
                myRow("importeart") = myReader("importeart").ToString
                myRow("ivaart") = myReader("ivaart").ToString
                myRow("impuesto") = myReader("impuesto").ToString
                myRow("impuestoart") = myReader("impuestoart").ToString
                myRow("descuentoart") = myReader("descuentoart").ToString
                myRow("subtotalart") = myReader("subtotalart").ToString
                myRow("subtotal") = myReader("subtotal").ToString
                myRow("impuestos") = myReader("impuestos").ToString
                myRow("impuestos") = myReader("impuestos").ToString
                myRow("descuentos") = myReader("descuentos").ToString
                myRow("total") = myReader("total").ToString
                myRow("renglones") = myReader("renglones").ToString
                myRow("caso") = myReader("caso").ToString
                myRow("serviciotaller") = myReader("serviciotaller").ToString
                myRow("mecanico") = myReader("mecanico").ToString
                myRow("Cfdi_TipoRelacion") = myReader("Cfdi_TipoRelacion").ToString
                myRow("CFDI_Rel") = myReader("CFDI_Relacionados").ToString
                ' StMecanico takes the Oc column on every row. Each row stores its own value,
                ' while the Mecanico formula field below receives the last row's value.
                StMecanico = myReader("Oc").ToString
                myRow("Mecanico") = StMecanico
                myRow("Caso") = myReader("Caso")

                Dim Leyenda As String = ""
                Dim sImporteLetra As String = ""
                ' The amount in words is built for each row from its total and its currency code.
                sImporteLetra = NumeroaPesos(myReader("total"), myReader("c_Moneda").ToString)
                myRow("ImporteconLetra") = sImporteLetra.Trim
                Leyenda = myReader("cbb").ToString
                ' The QR image is generated from the cbb text and placed in imgQR. The image it
                ' replaces is disposed, so images do not pile up across rows, and the new image's
                ' bytes are stored in the row for the report.
                Dim imgAnterior As System.Drawing.Image = imgQR.Image
                imgQR.Image = GeneraQR(Leyenda)
                If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
                myRow("qr") = imgToByteConverter(imgQR.Image)
                ' The logo is taken from the main MDI form's picture and stored as bytes on every
                ' row.
                myRow("logo") = imgToByteConverter(MdiPrincipal.PicLogo.Image)
                dtRptCFDI_Factura.Rows.Add(myRow)
            End While
            myReader.Close()

            Dim frmR As New FrmReporte
            NombreReporteCrystal = "F_INDIRECTA.rpt"
            Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
            ' The last row's Oc value is wrapped in single quotes so Crystal reads the formula as
            ' a string literal.
            Reporte.DataDefinition.FormulaFields("Mecanico").Text = "'" & StMecanico & "'"
            Reporte.SetDataSource(dtRptCFDI_Factura)
            frmR.Visor.ReportSource = Reporte
            frmR.WindowState = FormWindowState.Maximized
            frmR.Show()
        Else
            ' Any document type other than COTIZACION or INDIRECTA lands here.
            MsgBox("La cotizacion no presenta un estatus Actualizado, imposible generar impresion", MsgBoxStyle.Information, "Impresion de Cotizacion")
        End If

        Exit Sub
L0:
        ' The reader is closed only if one was opened and is still open when the error occurred,
        ' so the connection is not left holding an open reader.
        If rdrAbierto IsNot Nothing AndAlso Not rdrAbierto.IsClosed Then rdrAbierto.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar generar el reporte")

    End Sub

    Private Sub BtnBuscarArticulo_Click_1(sender As Object, e As EventArgs) Handles BtnBuscarArticulo.Click
        ' With Resume Next, a failing step is skipped and the next one runs. The code is read from
        ' Glb_Articulo after the selection dialog closes, and the name is looked up for that code.
        On Error Resume Next
        frmSelArticulo.ShowDialog()
        TxtCodigoArticulo.Text = Glb_Articulo
        TxtNombreArticulo.Text = Conexiones.TraeArticulo(TxtCodigoArticulo.Text, "")

        ' Calling the leave handler directly runs the same processing as when the user leaves the
        ' code box.
        TxtCodigoArticulo_LostFocus(sender, e)
    End Sub

    ''' <summary>
    ''' Regenerates the text file for the PAC for the selected row and skips quotes. The type comes
    ''' from the grid's ColTipoDocto column, not from a fresh status read.
    ''' </summary>
    Private Sub cmdRegenerarTXT_Click(sender As Object, e As EventArgs) Handles cmdRegenerarTXT.Click

        Dim StMsgTXT As String
        Dim Renglon As Integer
        Dim Cotizacion As String

        If Grid.CurrentRow Is Nothing Then Exit Sub
        Renglon = Grid.CurrentRow.Index
        If Renglon >= 0 Then
            Cotizacion = Grid.Rows.Item(Renglon).Cells("ColVenta").Value
            If CStr(Grid.Rows.Item(Renglon).Cells("ColTipoDocto").Value).Trim.ToUpper <> "COTIZACION" Then
                StMsgTXT = Conexiones.SP_GeneraCadenaTXTPAC(Cotizacion)
                ' A blank string from the procedure stops before any file is written.
                If StMsgTXT.Trim.Length <= 0 Then
                    MsgBox("La cadena  del archivo txt no regreso ningun valor, imposible generar archivo para timbrar documento ,verifique SP", MsgBoxStyle.Information, "Cadena vacia SP_Genera_TXT_Factura")
                    Exit Sub
                Else
                    ' Only a False result is reported; success shows nothing.
                    If Conexiones.SP_GeneraTXTPAC(StMsgTXT, Cotizacion) = False Then
                        MsgBox("Error al intentar generar el archivo para PAC txt", MsgBoxStyle.Information, "Error SP_GeneraTXTPAC")
                    End If
                End If

            End If
        End If


    End Sub

    Private Sub GridArti_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles GridArti.CellBeginEdit

    End Sub

    ''' <summary>
    ''' Recomputes a line after its sale price is edited, and only while AccionPedidoVenta is 1 or
    ''' 2. iva is a percentage: price 100, quantity 3 and iva 16 give importe 300.00, ImpIVA 48.00
    ''' and subtotal 348.00.
    ''' </summary>
    Private Sub GridArti_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GridArti.CellEndEdit
        Dim dblCantidad As Double
        Dim dblPrecio As Double
        Dim dblDscto As Double
        Dim dblIva As Double
        Dim dblImporte As Double
        Dim DblIVAUnitario As Double
        Dim dblSubtotalUnitario As Double

        If GridArti.Rows.Count > 0 And GridArti.Columns.Item(e.ColumnIndex).Name.Trim.ToUpper = "PRECIOVTA" And (AccionPedidoVenta = 1 Or AccionPedidoVenta = 2) Then
            Dim drSel As DataRow = CType(GridArti.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            ' The edited value is copied into the bound DataRow so the row's other amounts are
            ' derived from the same price the grid shows.
            drSel("preciovta") = GridArti.Rows(e.RowIndex).Cells("preciovta").Value

            dblPrecio = GridArti.Rows(e.RowIndex).Cells("preciovta").Value
            dblCantidad = GridArti.Rows(e.RowIndex).Cells("Cantidad").Value
            dblIva = GridArti.Rows(e.RowIndex).Cells("iva").Value

            dblDscto = GridArti.Rows(e.RowIndex).Cells("Dscto").Value

            dblImporte = dblPrecio * dblCantidad
            DblIVAUnitario = dblImporte * (dblIva / 100)
            dblSubtotalUnitario = dblImporte + DblIVAUnitario
            ' FormatNumber rounds to two decimals and adds group separators by the current
            ' culture, so 1234.567 is stored as the text 1,234.57 in an en-US culture.
            drSel("subtotal") = FormatNumber(dblSubtotalUnitario, 2, , , )
            drSel("ImpIVA") = FormatNumber(DblIVAUnitario, 2, , , )
            drSel("importe") = FormatNumber(dblImporte, 2, , , )

            TotalesCotizacion()

            GridArti.CurrentCell.ReadOnly = True 'Esto es para evitar una doble edición en el grid, sobretodo en la columna cantidad
            ' The row is highlighted to mark that its price was edited.
            GridArti.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.GreenYellow

        End If

    End Sub
End Class
