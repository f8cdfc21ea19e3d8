' Handles the invoicing grid's clickable columns and the printing of the selected document. A grid
' click first looks up the document's current status through Conexiones. Depending on the column,
' it then converts a quotation to a sales order, opens the place-order or invoice-order dialog,
' revokes or cancels the document, records client authorisation, or opens an accounting policy.
' The report button reads the same status and fills in-memory tables for the document type:
' dtReporte for quotations and orders, or dtRptCFDI_Factura and dtRptCFDI_InfoBancaria for
' invoices, with dtRptFormatoArticulosPromo filled by FormatoPromociones when gift items apply. It
' then loads a Crystal report from the module's report folder into FrmReporte. Every data-changing
' action ends with RellenaGrid, so the next click reads the new status.
Imports System.Data.SqlClient
Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

#Region "Grid Facturacion"
    ''' <summary>
    ''' Dispatches on the name of the clicked column. Every exit path puts the default cursor back,
    ''' and any runtime error jumps to ErrClick, which shows the error text with its number as the
    ''' title.
    ''' </summary>
    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        On Error GoTo ErrClick
        Dim iClickFilaGrid As Integer = e.RowIndex
        Dim sCotizacion, sPedido_AV, sEstatus, sTipodocto As String
        Dim resp As String()
        Dim resp_Cancel As String()

        ' Header clicks arrive with a row index of -1 and are dropped here, before any database
        ' call.
        If iClickFilaGrid < 0 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        '**** Determinar en que estatus se encuestra la cotizacion
        sCotizacion = Grid.Rows(iClickFilaGrid).Cells("ColVenta").Value
        ' The lookup returns a string array. When element 0 is "0" nothing was found; otherwise
        ' elements 1 to 5 hold the status, the document type, the pedido flag, the authorised flag
        ' and the pending action, and the column branches below read them.
        resp = Conexiones.DameEstatusPedidoVenta(sCotizacion)
        If resp(0) = "0" Then
            MsgBox("No se ha podido localizado informacion para la cotizacion : " & sCotizacion, MsgBoxStyle.Exclamation, "Error al verificar datos de cotizacion")
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            sEstatus = resp(1)
            sTipodocto = resp(2)
            sPedido_AV = resp(3).ToString.Trim
            ' sAutorizado and sAccion are not declared in this method, so their values outlive the
            ' click, and the revoke/cancel step reads them.
            sAutorizado = resp(4)
            sAccion = resp(5)
        End If

        ' Guards against a click landing after the rows were reloaded; both conditions must hold
        ' before any column branch runs.
        If (Grid.CurrentCell.RowIndex <= Grid.Rows.Count - 1) And (Grid.Rows.Count >= 1) Then
            ' In the action column the blocks below are separate Ifs and a Select, so one click
            ' can run more than one of them in sequence.
            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then '******************************************************* Columna de convertir a Pedido+
                '***************************************** Crear el REGISTRO 
                If (sTipodocto.Trim.ToUpper = "COTIZACION") Then
                    Dim resulGeneraPedido As String()

                    ' A zero in element 0 means the order was created and element 2 holds its
                    ' number. Any other code leaves with no message and the grid unchanged.
                    ' sTipodocto still reads COTIZACION afterwards, so the order block below does
                    ' not run in the same click.
                    resulGeneraPedido = Conexiones.CLI_SP_GenerarPedidoVta(sCotizacion.Trim)

                    If Val(resulGeneraPedido(0)) = 0 Then
                        MsgBox("Se generó el Pedido de Venta  - " & Trim(resulGeneraPedido(2)) & " Correctamente", MsgBoxStyle.Information, "Registro de Documento")
                        RellenaGrid()
                    Else
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
                '****************************************** PEDIDO_VTA COLOCAR PEDIDO DE VENTA
                If (sTipodocto.Trim.ToUpper = "PEDIDO_VTA") Or (sTipodocto.Trim.ToUpper = "PREFACTURA") Then
                    '''''' Ahora ver que se va hacer si se puede entrar la forma de Facturar Pedido Vta 
                    ''' 1 : Si esta en captura entramos a la pantalla de Colocar Pedido de Venta
                    ''' 2 : Si esta colocado entramos a la pantalla de facturar Pedido de Venta
                    If sEstatus.Trim.ToUpper = "CAPTURA" Then
                        '' Activar la forma para la actualizacion del  pedido de venta
                        frmColocarPedidoVta.lblPedido.Text = sCotizacion.Trim
                        ' ShowDialog blocks until the dialog closes, so the grid reloads only
                        ' after the user has finished with the order.
                        frmColocarPedidoVta.ShowDialog()
                        RellenaGrid()
                    ElseIf sEstatus.Trim.ToUpper = "COLOCADO" Then
                        '' Activar la forma para la facturar Pedido de Venta
                        Dim frmPedido As New frmFacturarPedidoVtaTaldedex
                        frmPedido.lblPedido.Text = sCotizacion.Trim
                        frmPedido.ShowDialog()
                        RellenaGrid()
                    End If

                End If

                '****************************************** Aqui Revocar o Cancelar la Cotizacion
                Select Case sAccion
                    ' Runs for any document type whenever the looked-up action is REVOCAR or
                    ' CANCELAR. It continues only if the authorised flag reads SI after trimming
                    ' and upper-casing; otherwise the click ends without a message.
                    Case "REVOCAR", "CANCELAR"
                        If UCase(Trim(sAutorizado)) <> "SI" Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        ' The date comes from the grid cell, not from the database lookup, so it
                        ' is only as good as the text shown in the row.
                        Dim sFechaFactura As String = Grid.Rows(iClickFilaGrid).Cells("ColFecha").Value.ToString().Trim()
                        Dim bPeriodoPasado As Boolean = False
                        Dim dtFechaFact As Date

                        '' Verificar si la factura es de un periodo distinto al actual
                        If Date.TryParse(sFechaFactura, dtFechaFact) Then
                            ' Month and year are compared separately, so a row from the same month
                            ' one year earlier still counts as a past period. A date that fails to
                            ' parse leaves bPeriodoPasado False, and the normal confirmation is
                            ' used.
                            If dtFechaFact.Month <> Date.Now.Month OrElse dtFechaFact.Year <> Date.Now.Year Then
                                bPeriodoPasado = True
                            End If
                        End If

                        '' Si es periodo pasado, mostrar advertencia especifica sobre cancelacion PP
                        If bPeriodoPasado Then
                            ' Only a No answer stops here; Yes falls through to the cancellation
                            ' call. The message tells the user that the PP process releases the
                            ' applied payments by itself.
                            Select Case MsgBox("Esta factura es de un periodo anterior (" & Format(dtFechaFact, "MMM/yyyy") & ")." & vbCrLf & vbCrLf & _
                                             "El proceso de cancelacion PP liberara automaticamente los pagos aplicados." & vbCrLf & _
                                             "NO es necesario desaplicar pagos manualmente antes de cancelar." & vbCrLf & vbCrLf & _
                                             "¿Deseas continuar con la Revocacion de : " & Trim(sCotizacion) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Cancelacion en Periodo Posterior")
                                Case MsgBoxResult.No
                                    Me.Cursor = Cursors.Default
                                    Exit Sub
                            End Select
                        Else
                            '' Periodo actual - preguntar confirmacion normal
                            Select Case MsgBox("Deseas " & "Revocar" & "  el Documento : " & Trim(sCotizacion) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar")
                                ' The wording always says Revocar, whether the pending action is
                                ' REVOCAR or CANCELAR.
                                Case MsgBoxResult.No
                                    Me.Cursor = Cursors.Default
                                    Exit Sub
                            End Select
                        End If

                        '' ***  Una vez confirmado que se revoque la factura entonces ejecutamos el proceso de cancelacion de la Factura
                        '' ***  NOTA: Para revocar la factura eta debe tener estatus ACTUALIZADO para poder revocar de lo contrario Mandar message de estatus Invalido
                        resp_Cancel = Conexiones.CLI_SP_CancelaFactura(sCotizacion.Trim, "")
                        ' Any other result code shows nothing here and leaves the grid as it was.
                        If resp_Cancel(0).ToString.Trim = "0" Then
                            '' Verificar si fue cancelacion PP
                            If resp_Cancel(1).ToString.Trim.StartsWith("PP:") Then
                                MsgBox("Cancelacion en Periodo Posterior: La factura " & sCotizacion.Trim & " ha sido Revocada. Se creo documento CANC " & resp_Cancel(2).ToString.Trim & ". Los pagos aplicados fueron liberados.", MsgBoxStyle.Information, "Cancelacion PP")
                            Else
                                MsgBox("La factura " & sCotizacion.Trim & " ha sido Revocada satisfactoriamente con el movimiento de Cancelacion " & resp_Cancel(2).ToString.Trim, MsgBoxStyle.Exclamation, "Atencion")
                            End If
                            RellenaGrid()
                        End If

                End Select
            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLAUTORIZOCLIENTE" Then '*************************************** COLUMNA DE LA AUTORIZAcION

                ' Client authorisation applies only to quotations and pre-invoices. It is also
                ' skipped when the pedido flag from the lookup is "1".
                If (sTipodocto.Trim.ToUpper <> "COTIZACION") And (sTipodocto.Trim.ToUpper <> "PREFACTURA") Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                If sPedido_AV.ToString.Trim = "1" Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                Select Case MsgBox("¿Estas seguro que el cliente autorizo la  " & sTipodocto.Trim.ToUpper & " -" & sCotizacion & "? , una vez autorizada por el cliente no sera posible modificar la informacion", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Autorizacion de Cotizacion ")
                    Case MsgBoxResult.Yes
                        ' The three-slot array declared here is replaced by the array the call
                        ' returns. A zero code in its first element reloads the grid; any other
                        ' code shows a failure message and stops.
                        Dim resp1(2) As String
                        resp1 = Conexiones.CLI_SP_AutorizaCotizacion(sCotizacion.Trim)
                        If Val(resp1(0)) = 0 Then
                            RellenaGrid()
                        Else
                            MsgBox("No se ha podido Autorizar la " & sTipodocto.Trim.ToUpper, MsgBoxStyle.Information, "Error al Autorizar estatus")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Case MsgBoxResult.No : Me.Cursor = Cursors.Default
                        Exit Sub
                End Select
            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then
                Dim sPoliza As String
                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                    sPoliza = Trim(Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                Else
                    sPoliza = Trim(Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)
                End If

                If Trim(sPoliza) = "" Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' The viewer is driven through its own controls: the company from Glb_Id_Empresa,
                ' the policy number, and CONSULTA as the action.
                frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                frmVerCtbPoliza.TxtPoliza.Text = sPoliza
                frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                frmVerCtbPoliza.ShowDialog()
                frmVerCtbPoliza.Close()
                ' Clearing the default instance makes the next access build a fresh viewer instead
                ' of reusing the controls filled on this click.
                frmVerCtbPoliza = Nothing
            End If
        End If

        Me.Cursor = Cursors.Default
        Exit Sub

' Reached from any failing line above, including the database calls and the dialogs.
ErrClick:
        Dim Mensaje As String = Err.Description
        Dim Estilo As Integer = vbOKOnly + vbCritical
        Dim Titulo As String = "Error " & Err.Number.ToString
        MsgBox(Mensaje, Estilo, Titulo)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Prints the selected row's document. Quotations and sales orders print only in CAPTURA
    ''' status, invoices print in a CFDI layout, and any other type gets a message. Errors jump to
    ''' MErr, which closes an open reader before reporting.
    ''' </summary>
    Private Sub CmdReporte_Click(sender As Object, e As System.EventArgs) Handles CmdReporte.Click
        On Error GoTo MErr
        Dim iRow As Integer
        Dim sCotizacion, sMecanico As String
        Dim dr As SqlClient.SqlDataReader
        Dim resp As String()
        Dim iTiempoEntrega As Integer = 0
        Dim iConFlete As Integer = 0
        Dim sEstatus, sTipodocto As String
        Dim drDatos As DataRow
        Dim drFact40 As DataRow
        sMecanico = ""
        ' CurrentRow supplies the row here, not a click event, so the printed document is
        ' whichever row is selected.
        iRow = Grid.CurrentRow.Index
        Cursor.Current = Cursors.WaitCursor

        If iRow < 0 Then Exit Sub

        sCotizacion = Grid.Rows(iRow).Cells("ColVenta").Value
        Dim sCliente As String = Grid.Rows(iRow).Cells("ColCliente").Value
        '***********************************************************************
        resp = Conexiones.DameEstatusPedidoVenta(sCotizacion)
        ' Unlike the grid click, this path does not check the not-found code in element 0; it
        ' reads the status and type directly.
        sEstatus = resp(1)
        sTipodocto = resp(2)
        '***********************************************************************

        If (sTipodocto.Trim.ToUpper = "COTIZACION") Or (sTipodocto.Trim.ToUpper = "PEDIDO_VTA") Then
            If sEstatus.Trim.ToUpper = "CAPTURA" Then
                ' iTieneFlete changes only on rows whose SobrePedido is above zero, so the last
                ' such row decides it. For example, a row with SobrePedido 2 and Porc_Sobre_Pedido
                ' 5, followed by a row with SobrePedido 0, leaves it at 1.
                Dim iTieneFlete As Integer = 0
                dr = Conexiones.SP_ReporteVentas(sCotizacion)
                ' The shared table is emptied first so rows from an earlier printout do not carry
                ' over.
                dtReporte.Rows.Clear()
                Do While dr.Read
                    drDatos = dtReporte.NewRow
                    drDatos!NombreEmpresa = dr!NombreEmpresa.ToString
                    drDatos!Detalle1 = dr!Detalle1.ToString
                    drDatos!Detalle2 = RTrim(dr!Detalle2.ToString)
                    drDatos!RFCEmpresa = dr!RFCEmpresa.ToString
                    drDatos!TelefonoEmpresa = dr!TelefonoEmpresa.ToString
                    ' TiempoEntrega is overwritten on every row, so the report formula receives
                    ' the last row's value.
                    iTiempoEntrega = dr!TiempoEntrega.ToString
                    drDatos!tipodocto = dr!tipodocto.ToString
                    drDatos!folio = dr!folio.ToString
                    drDatos!fecha = Format(dr!fecha, "dd/MM/yyyy HH:mm:ss")
                    drDatos!movimiento = dr!movimiento.ToString
                    drDatos!id_cliente = dr!id_cliente.ToString
                    drDatos!Nombre = dr!Nombre.ToString
                    drDatos!direccion = dr!direccion.ToString
                    drDatos!entrecalles = dr!entrecalles.ToString
                    drDatos!colonia = dr!colonia.ToString
                    drDatos!ciudad = dr!ciudad.ToString
                    drDatos!edo = dr!edo.ToString
                    drDatos!pais = dr!pais.ToString
                    drDatos!cp = dr!cp.ToString
                    drDatos!rfc = dr!rfc.ToString
                    drDatos!moneda = dr!moneda.ToString
                    drDatos!tcambio = dr!tcambio.ToString
                    drDatos!observaciones = dr!observaciones.ToString
                    drDatos!oc = dr!oc.ToString
                    drDatos!tipocredito = dr!tipocredito.ToString
                    drDatos!PLAZO = dr!PLAZO.ToString
                    drDatos!fechavence = dr!fechavence.ToString
                    drDatos!concepto = dr!concepto.ToString
                    drDatos!ID_VENDEDOR = dr!ID_VENDEDOR.ToString
                    drDatos!NombreVendedor = dr!NombreVendedor.ToString
                    drDatos!SobrePedido = dr!SobrePedido.ToString
                    If CInt(dr!SobrePedido.ToString) > 0 Then
                        If CInt(dr!Porc_Sobre_Pedido.ToString) > 0 Then
                            iTieneFlete = 1
                        Else
                            iTieneFlete = 0
                        End If
                    End If
                    drDatos!articulo = dr!articulo.ToString
                    drDatos!Descripcion = dr!Descripcion.ToString
                    drDatos!unidadvta = dr!unidadvta.ToString
                    drDatos!cantidad = dr!cantidad.ToString
                    drDatos!precioventa = dr!precioventa.ToString
                    drDatos!importeart = dr!importeart.ToString
                    drDatos!ivaart = dr!ivaart.ToString
                    drDatos!impuestoart = dr!impuestoart.ToString
                    drDatos!descuentoart = dr!descuentoart.ToString
                    drDatos!subtotalart = dr!subtotalart.ToString

                    drDatos!subtotal = dr!subtotal.ToString
                    drDatos!impuesto = dr!impuesto.ToString
                    drDatos!descuento = dr!descuento.ToString
                    drDatos!total = dr!total.ToString
                    drDatos!Caso = dr!Caso.ToString
                    drDatos!ServicioTaller = dr!ServicioTaller.ToString
                    ' The first mechanic value read is copied into every later row; once a
                    ' non-blank value is found it is kept for the rest of the document.
                    If Len(Trim(sMecanico)) <= 0 Then
                        sMecanico = dr!Mecanico.ToString
                    End If
                    drDatos!Mecanico = sMecanico
                    ' The main window's logo is converted to bytes on every row, so the report can
                    ' print it from any detail line.
                    drDatos!logo = Conexiones.imgToByteConverter(MdiPrincipal.PicLogo.Image)


                    dtReporte.Rows.Add(drDatos)
                Loop

                dr.Close()
                Dim frmRpt As New FrmReporte
                NombreReporteCrystal = "rptCotizacion.rpt"
                ' The load path joins the report root, the module folder and the report name from
                ' NetVariables.
                Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, NetVariables.Glb_Modulo, NetVariables.NombreReporteCrystal))
                ' Formula fields are set after loading and before the data source is bound, so the
                ' report shows the values gathered in the loop.
                Reporte.DataDefinition.FormulaFields("TiempoEntrega").Text = iTiempoEntrega
                Reporte.DataDefinition.FormulaFields("ConFlete").Text = iTieneFlete
                Reporte.SetDataSource(dtReporte)
                frmRpt.Visor.ReportSource = Reporte
                frmRpt.WindowState = FormWindowState.Maximized
                frmRpt.Show()
            Else
                MsgBox("La cotizacion no presenta un estatus Captura, imposible generar impresion", MsgBoxStyle.Information, "Impresion de Cotizacion")
            End If
        ElseIf sTipodocto.Trim.ToUpper = "FACTURA" Then
            If Me.chkhistorico.Checked = True Then
                ' When the historic box is checked, SP_ReporteCFDI_33_H is passed as the second
                ' argument; otherwise the one-argument call is used.
                dr = Conexiones.SP_ReporteCFDI_33_A(sCotizacion, "SP_ReporteCFDI_33_H")
            Else
                dr = Conexiones.SP_ReporteCFDI_33_A(sCotizacion)
            End If

            dtRptCFDI_Factura.Rows.Clear()
            '' Generar el complemento de Carta Porte
            Dim oconCtrl As New torreVio.CreacionCartaPorte.OperacionesController
            ' The Carta Porte complement text is built once per invoice and copied into every
            ' detail row's Text_CCPorte.
            Dim spComplementoCPorte As String = oconCtrl.ComplementoCartaPorteFactura(sCotizacion)

            Do While dr.Read
                drFact40 = dtRptCFDI_Factura.NewRow
                ' iConFlete is overwritten on each row, so the last row's gift-delivery flag
                ' decides whether the promotions layout is tried.
                iConFlete = CInt(dr!UsarFormatoEntregaArticulosRegalo)

                drFact40!versionCFDI = dr!version_cfdi.ToString
                drFact40!uuid = dr!uuid.ToString
                drFact40!fechatimbrado = dr!fechatimbrado.ToString
                drFact40!sellocfd = dr!sellocfd.ToString
                drFact40!sellosat = dr!sellosat.ToString
                drFact40!nocertificado = dr!nocertificado.ToString
                drFact40!nocertificadosat = dr!nocertificadosat.ToString
                drFact40!cadenasat = dr!cadenasat.ToString
                drFact40!nombreempresa = dr!nombreempresa.ToString
                drFact40!detalle1 = dr!detalle1.ToString
                drFact40!telefonoempresa = dr!telefonoempresa.ToString
                drFact40!detalle2 = RTrim(dr!detalle2.ToString)
                drFact40!rfcempresa = dr!rfcempresa.ToString
                drFact40!lugarexpedicion = dr!lugarexpedicion.ToString
                drFact40!ExpedidoEn = dr!ExpedidoEn.ToString()
                drFact40!regimenfiscal = dr!regimenfiscal.ToString
                drFact40!usocfdi = dr!usocfdi.ToString
                drFact40!metodopago = dr!metodopago.ToString
                drFact40!formapago = dr!formapago.ToString
                drFact40!noctapago = dr!noctapago.ToString
                drFact40!moneda = dr!moneda.ToString
                drFact40!tcambio = dr!tcambio.ToString
                drFact40!observaciones = dr!observaciones.ToString
                drFact40!oc = dr!oc.ToString
                drFact40!tipodocto = dr!tipodocto.ToString
                drFact40!seriefiscal = dr!seriefiscal.ToString
                drFact40!folio = dr!folio.ToString
                ' Dates use the full month name and are then upper-cased, so the month prints in
                ' capitals.
                drFact40!fecha = UCase(Format(dr!fecha, "dd/MMMM/yyyy HH:mm:ss"))
                drFact40!movimiento = dr!movimiento.ToString
                drFact40!id_cliente = dr!id_cliente.ToString
                drFact40!nombre = dr!nombre.ToString
                drFact40!regimen_cliente = dr!cli_RegimenFiscal.ToString()
                drFact40!rfc = dr!rfc.ToString
                drFact40!direccion = dr!direccion.ToString
                drFact40!entrecalles = dr!entrecalles.ToString
                drFact40!colonia = dr!colonia.ToString
                drFact40!ciudad = dr!ciudad.ToString
                drFact40!edo = dr!edo.ToString
                drFact40!pais = dr!pais.ToString
                drFact40!cp = dr!cp.ToString
                drFact40!tipocredito = dr!tipocredito.ToString
                drFact40!plazo = dr!plazo.ToString
                drFact40!fechavence = UCase(Format(dr!fechavence, "dd/MMMM/yyyy"))
                drFact40!concepto = dr!concepto.ToString
                drFact40!id_vendedor = dr!id_vendedor.ToString
                drFact40!nombrevendedor = dr!nombrevendedor.ToString
                drFact40!emailvendedor = dr!emailvendedor.ToString
                drFact40!c_claveprodserv = dr!c_claveprodserv.ToString
                drFact40!c_claveunidad = dr!c_claveunidad.ToString
                drFact40!articulo = dr!articulo.ToString
                drFact40!descripcion = dr!descripcion.ToString
                drFact40!unidadvta = dr!unidadvta.ToString
                drFact40!cantidad = dr!cantidad.ToString
                drFact40!precioventa = dr!precioventa.ToString
                drFact40!importeart = dr!importeart.ToString
                drFact40!ivaart = dr!ivaart.ToString
                drFact40!impuesto = dr!impuesto.ToString
                drFact40!impuestoart = dr!impuestoart.ToString
                drFact40!descuentoart = dr!descuentoart.ToString
                drFact40!subtotalart = dr!subtotalart.ToString

                drFact40!subtotal = dr!subtotal.ToString
                drFact40!impuestos = dr!impuestos.ToString
                drFact40!impuestosret = dr!impuestosret.ToString
                drFact40!descuentos = dr!descuentos.ToString
                drFact40!total = dr!total.ToString
                drFact40!renglones = dr!renglones.ToString
                drFact40!caso = dr!caso.ToString
                drFact40!serviciotaller = dr!serviciotaller.ToString
                drFact40!mecanico = dr!mecanico.ToString


                drFact40!Cfdi_TipoRelacion = dr!Cfdi_TipoRelacion.ToString
                drFact40!CFDI_Rel = dr!CFDI_Relacionados.ToString


                If Len(Trim(sMecanico)) <= 0 Then
                    sMecanico = dr!Mecanico.ToString
                End If

                drFact40!Mecanico = sMecanico

                ' DataRow columns are found by name regardless of case, so this overwrites the
                ' caso value set above with the raw reader value.
                drFact40!Caso = dr!Caso
                '***************************************************************************
                Dim ImporteLetra As String = ""
                Dim sCbb As String = ""
                ' The total is spelled out in words for the currency code in c_Moneda.
                ImporteLetra = Conexiones.NumeroaPesos(dr!total, dr!c_Moneda.ToString)
                drFact40!ImporteconLetra = ImporteLetra.Trim
                sCbb = dr!cbb.ToString
                ' The QR image passes through the imgQR control on the form before it is turned
                ' into bytes for the row.
                imgQR.Image = Conexiones.GeneraQR(sCbb)
                drFact40!qr = Conexiones.imgToByteConverter(imgQR.Image)

                drFact40!logo = Conexiones.imgToByteConverter(MdiPrincipal.PicLogo.Image)


                drFact40!Text_CCPorte = spComplementoCPorte

                dtRptCFDI_Factura.Rows.Add(drFact40)
            Loop

            ' The reader is closed before it is reused for the bank query below.
            dr.Close()


            '' Agregar calculo de Info bancaria de la forma de pago 
            dr = Conexiones.CLI_SP_InfoCtaBancariasxMovto(sCotizacion)
            ' Bank accounts for the movement go into a second table, and each row is tagged with
            ' the movement number so the report can relate them.
            dtRptCFDI_InfoBancaria.Rows.Clear()
            Do While dr.Read()
                Dim drRptInfoBank As DataRow
                drRptInfoBank = dtRptCFDI_InfoBancaria.NewRow
                drRptInfoBank!Banco = dr!Banco.ToString()
                drRptInfoBank!Cuenta = dr!Cuenta.ToString()
                drRptInfoBank!Clabe = dr!Clabe.ToString()
                drRptInfoBank!Movimiento = sCotizacion

                dtRptCFDI_InfoBancaria.Rows.Add(drRptInfoBank)
            Loop

            dr.Close()

            Dim bFormatoPromo As Boolean = False

            'Para la impresión de los artículos de regalo 
            NombreReporteCrystal = "CFDI33_A.rpt"
            ' CFDI40_A_P is chosen only when the last row flagged gift delivery and
            ' FormatoPromociones found gift rows. Otherwise CFDI33_A prints, and the gift table is
            ' left unbound.
            If iConFlete = 1 Then
                bFormatoPromo = FormatoPromociones(sCotizacion)
                If bFormatoPromo = True Then
                    NombreReporteCrystal = "CFDI40_A_P.rpt"
                End If
            End If

            Dim frmRpt As New FrmReporte
            Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, NetVariables.Glb_Modulo, NetVariables.NombreReporteCrystal))
            If bFormatoPromo Then
                ' In the promotions layout, the invoice and bank tables feed the CFDI33_A
                ' subreport and the gift table feeds rptEntregaArticulosPromo. Table indexes 0 and
                ' 1 must match the order defined in the report.
                Reporte.Subreports("CFDI33_A.rpt").Database.Tables(0).SetDataSource(dtRptCFDI_Factura)
                Reporte.Subreports("CFDI33_A.rpt").Database.Tables(1).SetDataSource(dtRptCFDI_InfoBancaria)

                Reporte.Subreports("rptEntregaArticulosPromo.rpt").SetDataSource(dtRptFormatoArticulosPromo)
            Else
                ' In the plain layout the same two tables bind to the main report in the same
                ' order.
                Reporte.Database.Tables(0).SetDataSource(dtRptCFDI_Factura)
                Reporte.Database.Tables(1).SetDataSource(dtRptCFDI_InfoBancaria)
            End If
            frmRpt.Visor.ReportSource = Reporte
            frmRpt.WindowState = FormWindowState.Maximized
            frmRpt.Show()
        Else
            ' Reached for any document type other than COTIZACION, PEDIDO_VTA or FACTURA.
            MsgBox("La cotizacion no presenta un estatus Actualizado, imposible generar impresion", MsgBoxStyle.Information, "Impresion de Cotizacion")
        End If

        Exit Sub
MErr:
        ' Closing the reader here stops a failure in the middle of a loop from leaving the
        ' connection's reader open.
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        MsgBox(Err.Description, vbExclamation, "Error al intentar generar el reporte")
    End Sub

    ''' <summary>
    ''' Loads the gift-delivery rows for a movement into dtRptFormatoArticulosPromo. It returns True
    ''' only when at least one row was read. On error it clears the table, shows the message and
    ''' returns False.
    ''' </summary>
    Function FormatoPromociones(sMovimiento As String) As Boolean
        On Error GoTo ErrPromo
        FormatoPromociones = False
        Dim drRegalo As SqlClient.SqlDataReader
        Dim drRptCFDI_Factura As DataRow

        ' The table is cleared after the query call, so a failing call still leaves the previous
        ' rows to be cleared in the handler.
        drRegalo = Conexiones.ALM_SP_FormatoEntregaArticulosRegalo(sMovimiento)
        dtRptFormatoArticulosPromo.Rows.Clear()
        Do While drRegalo.Read
            drRptCFDI_Factura = dtRptFormatoArticulosPromo.NewRow()
            drRptCFDI_Factura!nombreempresa = drRegalo!nombreempresa.ToString
            drRptCFDI_Factura!detalle1 = drRegalo!detalle1.ToString
            drRptCFDI_Factura!telefonoempresa = drRegalo!telefonoempresa.ToString
            drRptCFDI_Factura!detalle2 = RTrim(drRegalo!detalle2.ToString)
            drRptCFDI_Factura!rfcempresa = drRegalo!rfcempresa.ToString
            drRptCFDI_Factura!uuid = drRegalo!uuid.ToString
            drRptCFDI_Factura!serie = drRegalo!seriefiscal.ToString
            drRptCFDI_Factura!folio = drRegalo!folio.ToString
            drRptCFDI_Factura!fecha = UCase(Format(drRegalo!fecha, "dd/MMMM/yyyy"))
            drRptCFDI_Factura!movimiento = drRegalo!movimiento.ToString
            drRptCFDI_Factura!id_cliente = drRegalo!id_cliente.ToString
            drRptCFDI_Factura!nombre = drRegalo!nombre.ToString
            drRptCFDI_Factura!rfc = drRegalo!rfc.ToString
            drRptCFDI_Factura!Vendedor = drRegalo!nombrevendedor.ToString

            drRptCFDI_Factura!idPromo = drRegalo!idPromo.ToString
            drRptCFDI_Factura!clavePromo = drRegalo!clavePromo.ToString
            drRptCFDI_Factura!opcionPromo = drRegalo!opcionPromo.ToString
            Dim dtVigencia As Date = drRegalo!vigencia
            ' The validity date is written as the day, the month name from NombreMes and the year,
            ' joined with " de ".
            drRptCFDI_Factura!vigencia = dtVigencia.Day & " de " & NombreMes(dtVigencia.Month) & " de " & dtVigencia.Year

            drRptCFDI_Factura!articulo = drRegalo!articulo.ToString
            drRptCFDI_Factura!descripcion = drRegalo!descripcion.ToString
            drRptCFDI_Factura!unidadvta = drRegalo!unidadvta.ToString
            drRptCFDI_Factura!cantidad = drRegalo!cantidad.ToString
            ' Each gift row carries its own copy of the logo bytes, like the invoice rows.
            drRptCFDI_Factura!logo = imgToByteConverter(MdiPrincipal.PicLogo.Image)

            dtRptFormatoArticulosPromo.Rows.Add(drRptCFDI_Factura)
        Loop
        drRegalo.Close()

        ' An empty result keeps the return value False, so the caller falls back to the plain
        ' invoice layout.
        If dtRptFormatoArticulosPromo.Rows.Count > 0 Then
            FormatoPromociones = True
        End If
        Exit Function

ErrPromo:
        If drRegalo IsNot Nothing AndAlso Not drRegalo.IsClosed Then drRegalo.Close()
        ' Clearing the table stops a partly filled gift table from reaching the promotions
        ' subreport.
        dtRptFormatoArticulosPromo.Rows.Clear()
        MsgBox(Err.Description, vbExclamation, "Error al intentar generar el reporte")
    End Function

#End Region
#Region "Articulos"
    ''' <summary>
    ''' With On Error Resume Next, each failing line is skipped, so a cancelled selection still
    ''' continues with whatever Glb_Articulo holds. The lost-focus handler is then called directly,
    ''' so a code chosen from the dialog gets the same handling as one typed and left.
    ''' </summary>
    Private Sub BtnBuscarArticulo_Click_1(sender As Object, e As System.EventArgs) Handles BtnBuscarArticulo.Click
        On Error Resume Next
        resetArticulo()
        frmSelArticulo.ShowDialog()
        TxtCodigoArticulo.Text = Glb_Articulo
        TxtNombreArticulo.Text = TraeArticulo(TxtCodigoArticulo.Text, "")
        TxtCodigoArticulo_LostFocus(sender, e)
    End Sub

#End Region
#Region "Rel grid cxp"
    Private Sub GridArti_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles GridArti.CellBeginEdit

    End Sub
    Private Sub GridArti_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridArti.CellEndEdit

    End Sub


#End Region


End Class
