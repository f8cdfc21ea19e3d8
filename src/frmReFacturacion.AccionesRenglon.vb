' Handles the row actions of the re-invoicing form. A click on the main Grid can update or revoke
' a re-invoice, open an authorization request, or open an accounting policy viewer, and each path
' depends on status values read through Conexiones.DameEstatusPedidoVenta. The report button
' copies a data reader into dtRptCFDI_Factura and binds that table to a Crystal report shown in a
' new FrmReporte. The regenerate button gets a text string from a stored procedure and passes it
' back to be written out. On GridArti, a double-click unlocks the price or quantity cell and the
' end-edit handler recalculates the row; fields such as MovimientoRefact, sAutorizado, sAccion and
' AccionPedidoVenta carry state between these handlers.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmReFacturacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses a path by the clicked column's name: COLACCION runs the action stored for the
    ''' document, COLAUTORIZOCLIENTE opens an authorization request, and COLPOLIZA or COLCPOLIZA
    ''' opens the policy viewer; clicks in any other column do nothing after the status lookup.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

        ' Any runtime error in this handler, such as a cell whose Value is Nothing in a ToString
        ' call, jumps to L1 and is shown with its error number.
        On Error GoTo L1

        Dim sTipoDocto As String
        Dim sPoliza As String
        Dim sStatus As String
        Dim iFilaSeleccionada As Integer

        iFilaSeleccionada = e.RowIndex

        ' Clicks on the column header give a RowIndex of -1.
        If iFilaSeleccionada < 0 Then Exit Sub

        ' The key joins the trimmed sale and client with no separator, so sale "V100" and client
        ' "C7" give "V100C7"; the pending-authorization check further down looks up this key.
        Cve_DoctoReFact = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString) & Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString)

        MovimientoRefact = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString)

        'ID obtener datos para verificar permisos o si se esta capturando
        Dim datarreglo As String()
        ' Element 0 equal to "0" means no data was found; otherwise elements 1 to 5 hold status,
        ' document type, policy, authorized flag and action, in that order.
        datarreglo = Conexiones.DameEstatusPedidoVenta(MovimientoRefact)

        If datarreglo(0) = "0" Then
            MsgBox("No se ha podido localizar informacion para la cotizacion : " & MovimientoRefact, vbExclamation, "Error al verificar datos de cotizacion")
            Exit Sub
        Else
            sStatus = datarreglo(1)
            sTipoDocto = datarreglo(2)
            ' In the policy-column path this value is replaced by the text of the clicked grid
            ' cell.
            sPoliza = datarreglo(3).ToString.Trim
            ' sAutorizado and sAccion are form fields, so they keep the values of the last clicked
            ' row after this handler returns.
            sAutorizado = datarreglo(4)
            sAccion = datarreglo(5)
        End If

        If Grid.CurrentCell.RowIndex <= (Grid.Rows.Count - 1) And Grid.Rows.Count >= 1 Then

            'LAs instrucciones siguientes aplican para las columnas del grid donde se despliegan las polizas de canelacion y las originales
            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then
                ' The stored action, not the cell text, decides what happens; actions other than
                ' ACTUALIZAR, REVOCAR and CANCELAR do nothing.
                Select Case Trim(UCase$(sAccion))
                    Case "ACTUALIZAR"
                        ' An update runs only from CAPTURA status; any other status ends the click
                        ' with no message.
                        If sStatus.Trim.ToUpper = "CAPTURA" Then
                            If MsgBox("¿Deseas Actualizar la Refactura " & MovimientoRefact & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Actualizar ReFactura") = MsgBoxResult.No Then
                                Exit Sub
                            End If

                            ' The authorization flag is checked only after the user has confirmed,
                            ' so a refusal message follows the Yes answer.
                            If UCase$(Trim(sAutorizado)) <> "SI" Then
                                MsgBox("No puede Refacturar si no ha sido autorizada la solicitud ", vbInformation, "No es Posible Refacturar")
                                Exit Sub
                            End If


                            Conexiones.Glb_cnnServer().Dispose()
                            Dim DatosArreglo As String()
                            ' Result codes: "0" is success, and element 1 is shown and the grid
                            ' reloaded; "5" opens an authorization request; any other code shows
                            ' an error.
                            DatosArreglo = Conexiones.CLI_SP_ActualizaReFactura(MovimientoRefact.Trim)

                            If DatosArreglo(0) = "0" Then
                                MsgBox("Se ha Actualizado la ReFactura " & DatosArreglo(1) & " satisfactoriamente ", vbInformation, "Cotizacion Facturada ")
                                RellenaGrid()
                            ElseIf DatosArreglo(0) = "5" Then
                                ' For code "5" the request form is filled from the clicked row
                                ' with type CARTERA_VENCIDA for department COBRANZA and a blank
                                ' document; it is shown modally and the grid is not reloaded.
                                FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "CARTERA_VENCIDA"
                                FrmCliSolicitaAutorizacion.txtDocumento.Text = ""
                                FrmCliSolicitaAutorizacion.txtId_Cliente.Text = Grid.Rows(iFilaSeleccionada).Cells("ColCliente").Value
                                FrmCliSolicitaAutorizacion.TxtCliente.Text = Grid.Rows(iFilaSeleccionada).Cells("ColNombreCliente").Value
                                FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(iFilaSeleccionada).Cells("ColSucursal").Value
                                FrmCliSolicitaAutorizacion.txtTotal.Text = Grid.Rows(iFilaSeleccionada).Cells("ColImporte").Value
                                FrmCliSolicitaAutorizacion.txtTabla.Text = "FACTURAS"
                                FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "COBRANZA"
                                FrmCliSolicitaAutorizacion.txtMovimiento.Text = MovimientoRefact
                                FrmCliSolicitaAutorizacion.txtConcepto.Text = Grid.Rows(iFilaSeleccionada).Cells("ColConcepto").Value
                                FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Now, "dd/MM/yyyy HH:mm:ss")
                                ' Only this path sets the request form's back color to maroon; the
                                ' authorization-column path does not set a color.
                                FrmCliSolicitaAutorizacion.BackColor = Color.Maroon
                                FrmCliSolicitaAutorizacion.Opacity = 0.9
                                FrmCliSolicitaAutorizacion.ShowDialog()

                            Else
                                MsgBox("Ha ocurrido un error al intentar Actualizar la Refactura : " & MovimientoRefact.Trim, vbExclamation, "Operacion Cancelada ")
                                Exit Sub
                            End If
                        End If

                    ' Both actions take the same revoke path, and only when the authorized flag is
                    ' "SI"; otherwise the click does nothing.
                    Case "REVOCAR", "CANCELAR"
                        If UCase$(Trim(sAutorizado)) = "SI" Then
                            If MsgBox("Deseas Revocar  el Documento : " & Trim(MovimientoRefact) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = MsgBoxResult.No Then
                                Exit Sub
                            End If

                            'Solicitamos la razon de la revocación , para esto se le manda un cuadro de dialogo ,
                            'si el resultado obtenido del InputBOx excede 200 caracteres se manda un aviso y se cancela la operacion
                            'si el resultado es cero caracteres la operacion se da por cancelada
                            Dim resultado As String
                            resultado = InputBox("Razon de Cancelacion:", "Revocar ReFactura : " & MovimientoRefact.Trim)
                            ' InputBox returns an empty string when the user presses Cancel, so
                            ' both Cancel and blank input end the revoke here.
                            If resultado.Trim.Length = 0 Then
                                MsgBox("La operacion solicitada ha sido cancelada ", vbInformation, "Revocacion de Movimiento")
                                Exit Sub
                            End If

                            ' The limit applies to the trimmed text, and the trimmed text is what
                            ' gets sent; 205 characters that include 10 trailing spaces count as
                            ' 195 and pass.
                            If resultado.Trim.Length > 200 Then
                                MsgBox("La Razon de Recocacion  es demasiado extensa, intente nuevamente ", vbInformation, "Recoacion de Movimiento")
                                Exit Sub
                            End If

                            Dim DatosArreglo As String()
                            ' Element 0 is the status and element 2 is the cancellation movement
                            ' named in the success message.
                            DatosArreglo = Conexiones.CLI_SP_CancelaReFactura(MovimientoRefact.Trim, resultado.Trim)

                            ' A non-zero result ends the revoke here after showing a message.
                            If DatosArreglo(0).ToString.Trim <> "0" Then
                                MsgBox("Ha ocurrido un error al intentar Revocar la Refactura : " & MovimientoRefact.Trim, vbExclamation, "Operacion Cancelada ")
                                Exit Sub
                            End If

                            MsgBox("La factura " & MovimientoRefact.Trim & " ha sido Revocada satisfactoriamente con el movimiento de Cancelacion " & DatosArreglo(2).ToString.Trim, vbExclamation, "Atencion")
                            'Actualizamos el Grid
                            RellenaGrid()
                        End If
                End Select
            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLAUTORIZOCLIENTE" Then

                ' A request is offered only for a REFACTURA in CAPTURA status whose authorization
                ' is still PEND; any other combination does nothing.
                If sTipoDocto.Trim.ToUpper = "REFACTURA" Then
                    If UCase$(Trim(sStatus)) = "CAPTURA" Then
                        If UCase$(Trim(sAutorizado)) = "PEND" Then
                            ' The existing-request lookup uses the composite key, table FACTURAS
                            ' and action ACTUALIZAR; when a request already exists the user may
                            ' still send another one.
                            If Conexiones.ExisteCliSolicitudAutorizacion(Cve_DoctoReFact, "FACTURAS", "ACTUALIZAR") Then
                                If MsgBox("Ya existe una Solicitud de Autorizacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Solicitud de Autorizacion ") = MsgBoxResult.No Then
                                    Exit Sub
                                End If
                            End If

                            ' Unlike the "5" path, this request uses type ACTUALIZAR, takes its
                            ' document from ColTipoDocto and goes to department CONTROL.
                            FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "ACTUALIZAR"
                            FrmCliSolicitaAutorizacion.txtDocumento.Text = Grid.Rows(iFilaSeleccionada).Cells("ColTipoDocto").Value
                            FrmCliSolicitaAutorizacion.txtId_Cliente.Text = Grid.Rows(iFilaSeleccionada).Cells("ColCliente").Value
                            FrmCliSolicitaAutorizacion.TxtCliente.Text = Grid.Rows(iFilaSeleccionada).Cells("ColNombreCliente").Value
                            FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(iFilaSeleccionada).Cells("ColSucursal").Value
                            FrmCliSolicitaAutorizacion.txtTotal.Text = Grid.Rows(iFilaSeleccionada).Cells("ColImporte").Value
                            FrmCliSolicitaAutorizacion.txtTabla.Text = "FACTURAS"
                            FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "CONTROL"
                            FrmCliSolicitaAutorizacion.txtMovimiento.Text = MovimientoRefact
                            FrmCliSolicitaAutorizacion.txtConcepto.Text = Grid.Rows(iFilaSeleccionada).Cells("ColConcepto").Value
                            FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Now, "dd/MM/yyyy HH:mm:ss")
                            FrmCliSolicitaAutorizacion.Opacity = 0.9
                            FrmCliSolicitaAutorizacion.ShowDialog()
                        End If
                    End If
                End If

            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then

                ' The policy comes from the clicked column's own cell, and a blank value ends the
                ' click.
                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                    sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                Else
                    sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)
                End If
                If Trim(sPoliza) = "" Then Exit Sub
                ' The viewer opens in CONSULTA mode for the global company.
                FrmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                FrmVerCtbPoliza.TxtPoliza.Text = sPoliza
                FrmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                FrmVerCtbPoliza.ShowDialog()
                FrmVerCtbPoliza.Close()
                ' Setting the default instance to Nothing after closing it makes the next use
                ' create a fresh viewer with no state from this one.
                FrmVerCtbPoliza = Nothing

            End If
        End If

        ' Exits before the error label so a normal run does not show the error box.
        Exit Sub
L1:
        MsgBox(Err.Description, vbCritical, "Error " & Err.Number.ToString)
    End Sub

    ''' <summary>
    ''' Builds and shows the printed document for the current Grid row, but only when the stored
    ''' document type is REFACTURA; other types get a message instead.
    ''' </summary>
    Private Sub CmdReporte_Click(sender As Object, e As EventArgs) Handles CmdReporte.Click
        On Error GoTo L0
        Dim sSeguridadPag As String
        Dim iRenglon As Integer
        Dim Id_Cliente As String
        Dim ColumnaVenta As String
        Dim sTipoDocumento As String = ""
        Dim drDatosRegenera As SqlDataReader = Nothing

        ' When there is no current row, reading Index raises an error, which is handled at L0.
        iRenglon = Grid.CurrentRow.Index

        If iRenglon < 0 Then Exit Sub

        ColumnaVenta = Grid.Rows(iRenglon).Cells("ColVenta").Value
        Id_Cliente = Grid.Rows(iRenglon).Cells("ColCliente").Value

        ' Here only elements 1 and 2 of the status array are read, and element 2 must be REFACTURA
        ' to print.
        Dim datarreglo = Conexiones.DameEstatusPedidoVenta(ColumnaVenta)

        sSeguridadPag = datarreglo(1)
        Dim SdoDocumento As String = datarreglo(2)

        If SdoDocumento.Trim.ToUpper = "REFACTURA" Then

            ' The reader returns one record per document line, and the header fields repeat on
            ' every record; each record becomes one table row.
            drDatosRegenera = Conexiones.SP_ReporteCFDI_33_A(ColumnaVenta)

            ' Clearing first makes the report show only this document's rows.
            dtRptCFDI_Factura.Rows.Clear()

            Dim rowRegeneraTXT As DataRow


            While drDatosRegenera.Read

                rowRegeneraTXT = dtRptCFDI_Factura.NewRow

                rowRegeneraTXT("uuid") = drDatosRegenera("uuid").ToString
                rowRegeneraTXT("fechatimbrado") = drDatosRegenera("fechatimbrado").ToString
                rowRegeneraTXT("sellocfd") = drDatosRegenera("sellocfd").ToString
                rowRegeneraTXT("sellosat") = drDatosRegenera("sellosat").ToString
                rowRegeneraTXT("nocertificado") = drDatosRegenera("nocertificado").ToString
                rowRegeneraTXT("nocertificadosat") = drDatosRegenera("nocertificadosat").ToString
                rowRegeneraTXT("cadenasat") = drDatosRegenera("cadenasat").ToString
                rowRegeneraTXT("nombreempresa") = drDatosRegenera("nombreempresa").ToString
                rowRegeneraTXT("detalle1") = drDatosRegenera("detalle1").ToString
                rowRegeneraTXT("telefonoempresa") = drDatosRegenera("telefonoempresa").ToString
                rowRegeneraTXT("detalle2") = drDatosRegenera("detalle2").ToString
                rowRegeneraTXT("rfcempresa") = drDatosRegenera("rfcempresa").ToString
                rowRegeneraTXT("lugarexpedicion") = drDatosRegenera("lugarexpedicion").ToString
                rowRegeneraTXT("regimenfiscal") = drDatosRegenera("regimenfiscal").ToString
                rowRegeneraTXT("usocfdi") = drDatosRegenera("usocfdi").ToString
                rowRegeneraTXT("metodopago") = drDatosRegenera("metodopago").ToString
                rowRegeneraTXT("formapago") = drDatosRegenera("formapago").ToString
                rowRegeneraTXT("noctapago") = drDatosRegenera("noctapago").ToString
                rowRegeneraTXT("moneda") = drDatosRegenera("moneda").ToString
                rowRegeneraTXT("tcambio") = drDatosRegenera("tcambio").ToString
                rowRegeneraTXT("observaciones") = drDatosRegenera("observaciones").ToString
                rowRegeneraTXT("tipodocto") = drDatosRegenera("tipodocto").ToString
                rowRegeneraTXT("seriefiscal") = drDatosRegenera("seriefiscal").ToString
                rowRegeneraTXT("folio") = drDatosRegenera("folio").ToString
                ' Dates are stored as text in the form dd/MM/yyyy HH:mm:ss; the other fields go
                ' through ToString, which turns DBNull into an empty string.
                rowRegeneraTXT("fecha") = Format(drDatosRegenera("fecha"), "dd/MM/yyyy HH:mm:ss")
                rowRegeneraTXT("movimiento") = drDatosRegenera("movimiento").ToString
                rowRegeneraTXT("id_cliente") = drDatosRegenera("id_cliente").ToString
                rowRegeneraTXT("nombre") = drDatosRegenera("nombre").ToString
                rowRegeneraTXT("rfc") = drDatosRegenera("rfc").ToString
                rowRegeneraTXT("direccion") = drDatosRegenera("direccion").ToString
                rowRegeneraTXT("entrecalles") = drDatosRegenera("entrecalles").ToString
                rowRegeneraTXT("colonia") = drDatosRegenera("colonia").ToString
                rowRegeneraTXT("ciudad") = drDatosRegenera("ciudad").ToString
                rowRegeneraTXT("edo") = drDatosRegenera("edo").ToString
                rowRegeneraTXT("pais") = drDatosRegenera("pais").ToString
                rowRegeneraTXT("cp") = drDatosRegenera("cp").ToString
                rowRegeneraTXT("tipocredito") = drDatosRegenera("tipocredito").ToString
                rowRegeneraTXT("plazo") = drDatosRegenera("plazo").ToString
                rowRegeneraTXT("fechavence") = Format(drDatosRegenera("fechavence"), "dd/MM/yyyy HH:mm:ss")
                rowRegeneraTXT("concepto") = drDatosRegenera("concepto").ToString
                rowRegeneraTXT("id_vendedor") = drDatosRegenera("id_vendedor").ToString
                rowRegeneraTXT("nombrevendedor") = drDatosRegenera("nombrevendedor").ToString
                rowRegeneraTXT("emailvendedor") = drDatosRegenera("emailvendedor").ToString
                rowRegeneraTXT("c_claveprodserv") = drDatosRegenera("c_claveprodserv").ToString
                rowRegeneraTXT("c_claveunidad") = drDatosRegenera("c_claveunidad").ToString
                rowRegeneraTXT("articulo") = drDatosRegenera("articulo").ToString
                rowRegeneraTXT("descripcion") = drDatosRegenera("descripcion").ToString
                rowRegeneraTXT("unidadvta") = drDatosRegenera("unidadvta").ToString
                rowRegeneraTXT("cantidad") = drDatosRegenera("cantidad").ToString
                rowRegeneraTXT("precioventa") = drDatosRegenera("precioventa").ToString
                rowRegeneraTXT("importeart") = drDatosRegenera("importeart").ToString
                rowRegeneraTXT("ivaart") = drDatosRegenera("ivaart").ToString
                rowRegeneraTXT("impuesto") = drDatosRegenera("impuesto").ToString
                rowRegeneraTXT("impuestoart") = drDatosRegenera("impuestoart").ToString
                rowRegeneraTXT("descuentoart") = drDatosRegenera("descuentoart").ToString
                rowRegeneraTXT("subtotalart") = drDatosRegenera("subtotalart").ToString
                rowRegeneraTXT("subtotal") = drDatosRegenera("subtotal").ToString
                rowRegeneraTXT("impuestos") = drDatosRegenera("impuestos").ToString
                rowRegeneraTXT("impuestos") = drDatosRegenera("impuestos").ToString
                rowRegeneraTXT("descuentos") = drDatosRegenera("descuentos").ToString
                rowRegeneraTXT("total") = drDatosRegenera("total").ToString
                rowRegeneraTXT("renglones") = drDatosRegenera("renglones").ToString
                rowRegeneraTXT("caso") = drDatosRegenera("caso").ToString
                rowRegeneraTXT("serviciotaller") = drDatosRegenera("serviciotaller").ToString
                rowRegeneraTXT("mecanico") = drDatosRegenera("mecanico").ToString

                ' The first non-blank Mecanico value is kept and written to this row and every
                ' later row, replacing their own values; records with "A" then "B" both get "A".
                If Len(Trim(sTipoDocumento)) <= 0 Then sTipoDocumento = drDatosRegenera("Mecanico").ToString

                rowRegeneraTXT("Mecanico") = sTipoDocumento
                ' DataTable column lookup falls back to a case-insensitive match, so this raw
                ' value replaces the text written to "caso" above, and DBNull is kept as it is.
                rowRegeneraTXT("Caso") = drDatosRegenera("Caso")
                rowRegeneraTXT("Cfdi_TipoRelacion") = drDatosRegenera("Cfdi_TipoRelacion").ToString
                rowRegeneraTXT("CFDI_Rel") = drDatosRegenera("CFDI_Relacionados").ToString
                Dim cFCTReporte As String = ""
                Dim ImportTotal As String = ""
                ' The total is converted to words using the record's currency code.
                ImportTotal = Conexiones.NumeroaPesos(drDatosRegenera("total"), drDatosRegenera("c_Moneda").ToString)
                rowRegeneraTXT("ImporteconLetra") = ImportTotal.Trim
                'Se requiere generar el QR por lo que se llama a la funcion requiriendo del Cbb de la FActura anterior
                cFCTReporte = drDatosRegenera("cbb").ToString
                ' A QR image is built for each record from its cbb value; the previous image is
                ' disposed only after the replacement is set, so the picture box never holds a
                ' disposed image.
                Dim imgAnterior As System.Drawing.Image = imgQR.Image
                imgQR.Image = Conexiones.GeneraQR(cFCTReporte)
                If imgAnterior IsNot Nothing Then imgAnterior.Dispose()

                ' Both images are stored as bytes for the report; the logo is taken from the main
                ' MDI form.
                rowRegeneraTXT("qr") = Conexiones.imgToByteConverter(imgQR.Image)
                rowRegeneraTXT("logo") = Conexiones.imgToByteConverter(MdiPrincipal.PicLogo.Image)

                dtRptCFDI_Factura.Rows.Add(rowRegeneraTXT)
            End While
            ' Normal runs close the reader here; when an error occurs, L0 closes it instead.
            drDatosRegenera.Close()

            ' This local Reporte is the viewer form, while Me.Reporte is the form's report
            ' document; only the Me prefix tells them apart.
            Dim Reporte As New FrmReporte

            NetVariables.NombreReporteCrystal = "CFDI33_A.rpt"

            ' The report file path combines the global reports folder, the module folder and the
            ' file name.
            Me.Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NetVariables.NombreReporteCrystal))
            Me.Reporte.SetDataSource(dtRptCFDI_Factura)

            Reporte.Visor.ReportSource = Me.Reporte

            Reporte.WindowState = FormWindowState.Maximized
            ' Show is not modal, so the handler returns while the viewer stays open.
            Reporte.Show()
        Else
            MsgBox("La cotizacion no presenta un estatus Actualizado, imposible generar impresion", vbInformation, "Impresion de Cotizacion")
        End If

        Exit Sub
L0:
        ' Closes the reader if the error happened while it was still open.
        If drDatosRegenera IsNot Nothing AndAlso Not drDatosRegenera.IsClosed Then drDatosRegenera.Close()
        MsgBox(Err.Description, vbExclamation, "Error al intentar generar el reporte")
    End Sub

    ''' <summary>
    ''' Builds the text for the current row's sale and passes it to be written out; this handler has
    ''' no error trap, so exceptions are not caught here.
    ''' </summary>
    Private Sub cmdRegenerarTXT_Click(sender As Object, e As EventArgs) Handles cmdRegenerarTXT.Click
        Dim renglon As Integer
        Dim venta As String
        Dim sTXTPAC As String

        If Grid.CurrentRow Is Nothing Then Exit Sub
        renglon = Grid.CurrentRow.Index

        If renglon < 0 Then Exit Sub
        venta = Grid.Rows(renglon).Cells("ColVenta").Value

        ' Rows whose document type is COTIZACION are skipped with no message.
        If CStr(Grid.Rows(renglon).Cells("ColTipoDocto").Value).Trim.ToUpper = "COTIZACION" Then Exit Sub

        ' An empty string stops the process with a message; a non-empty one is passed with the
        ' sale to SP_GeneraTXTPAC, whose False result is reported.
        sTXTPAC = Conexiones.SP_GeneraCadenaTXTPAC(venta)

        If sTXTPAC.Trim.Length <= 0 Then
            MsgBox("La cadena  del archivo txt no regreso ningun valor, imposible generar archivo para timbrar documento ,verifique SP", vbInformation, "Cadena vacia SP_Genera_TXT_Factura")
            Exit Sub
        End If

        'si tiene informacio la cadena se pasa a generar el PATH del archivo TXT DEL PAC
        If Conexiones.SP_GeneraTXTPAC(sTXTPAC, venta) = False Then
            MsgBox("Error al intentar generar el archivo para PAC txt", vbInformation, "Error SP_GeneraTXTPAC")
            Exit Sub
        End If
    End Sub

    Private Sub GridArti_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles GridArti.CellBeginEdit

    End Sub

    Private Sub GridArti_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GridArti.CellEndEdit
        ' Recalculates only after a price or quantity edit while AccionPedidoVenta is 1 or 2.
        If GridArti.Rows.Count > 0 And (GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "PRECIOVTA" Or GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "CANTIDAD") And (AccionPedidoVenta = 1 Or AccionPedidoVenta = 2) Then


            ' The table row is the one bound to the edited grid row, whatever the grid's order.
            Dim Fila As DataRow = DirectCast(GridArti.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            ' The edited price is written to the bound table row before the amounts are
            ' recalculated.
            Fila.Item("preciovta") = GridArti.Rows(e.RowIndex).Cells("preciovta").Value

            Dim dPrecio As Double
            Dim dCantidad As Double
            Dim dIva As Double
            Dim dDescto As Double
            Dim dImporte As Double
            Dim dImpIva As Double
            Dim dSubtotal As Double

            dPrecio = GridArti.Rows(e.RowIndex).Cells("preciovta").Value
            dCantidad = GridArti.Rows(e.RowIndex).Cells("Cantidad").Value
            dIva = GridArti.Rows(e.RowIndex).Cells("iva").Value
            dDescto = GridArti.Rows(e.RowIndex).Cells("Dscto").Value

            'Calculamos los valores
            dImporte = (dPrecio * dCantidad)
            ' Example: price 150, quantity 2 and iva 16 give importe 300, ImpIVA 48 and subtotal
            ' 348.
            dImpIva = dImporte * (dIva / 100)
            dSubtotal = dImporte + dImpIva

            'Rellenamos el grid con los valores calculados

            Fila.Item("subtotal") = FormatNumber(dSubtotal, 2)
            ' FormatNumber stores text rounded to two decimals with the regional digit grouping,
            ' not a number.
            Fila.Item("ImpIVA") = FormatNumber(dImpIva, 2)
            Fila.Item("importe") = FormatNumber(dImporte, 2)

            'Pintamos los totales
            TotalesCotizacion()

            ' Once edited, the cell is locked again and the row turns yellow-green; only the
            ' double-click handler unlocks it.
            GridArti.CurrentCell.ReadOnly = True
            GridArti.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.GreenYellow
        End If
    End Sub

    ''' <summary>
    ''' A double-click on COLDISPONIBLE opens frmArticulosFincados for the article, branch and
    ''' description; a double-click on PRECIOVTA or CANTIDAD unlocks that cell when
    ''' AccionPedidoVenta is 1 or 2.
    ''' </summary>
    Private Sub GridArti_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridArti.CellDoubleClick
        If GridArti.Rows.Count > 0 And GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COLDISPONIBLE" Then
            frmArticulosFincados.TxtArticulo.Text = GridArti.Rows(e.RowIndex).Cells("CodigoArticulo").Value
            frmArticulosFincados.txt_Id_Sucursal.Text = cboSucursal.Text
            frmArticulosFincados.txtNombreArticulo.Text = GridArti.Rows(e.RowIndex).Cells("Descripcion").Value
            frmArticulosFincados.ShowDialog()
        ElseIf GridArti.Rows.Count > 0 And GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "PRECIOVTA" Then
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                ' The price of an "MO" article can be edited without approval; any other article
                ' needs frmSupervisor to set NetVariables.Supervisor to "SI".
                If GridArti.Rows(e.RowIndex).Cells("CodigoArticulo").Value.ToString.Trim = "MO" Then
                    GridArti.CurrentCell = GridArti.Rows(e.RowIndex).Cells("PrecioVta")
                    GridArti.CurrentCell.ReadOnly = False
                    GridArti.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                Else
                    frmSupervisor.txtPermisoAutorizacion.Text = "PRECIOVTA_FACTURAS"
                    frmSupervisor.ShowDialog()
                    If NetVariables.Supervisor = "SI" Then
                        ' The flag is reset at once, so each approval unlocks a single edit.
                        NetVariables.Supervisor = "NO"
                        GridArti.CurrentCell = GridArti.Rows(e.RowIndex).Cells("PrecioVta")
                        GridArti.CurrentCell.ReadOnly = False
                        GridArti.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                    Else
                        MsgBox("No Tienes Permiso de Modificar el Precio de Venta de la Cotizacion", vbCritical, "Permiso Denegado")
                    End If
                End If
            End If
        ElseIf GridArti.Rows.Count > 0 And GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "CANTIDAD" Then
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                ' Quantity is unlocked only for "MO" articles; for other articles the double-click
                ' does nothing.
                If GridArti.Rows(e.RowIndex).Cells("CodigoArticulo").Value.ToString.Trim = "MO" Then
                    GridArti.CurrentCell = GridArti.Rows(e.RowIndex).Cells("Cantidad")
                    GridArti.CurrentCell.ReadOnly = False
                    GridArti.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                End If
            End If
        End If
    End Sub

End Class
