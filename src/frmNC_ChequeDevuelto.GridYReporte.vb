' Handles the buttons and grid clicks of the returned-cheque credit note form. Grid clicks and the
' report read the document key from the selected grid row. They then ask DameEstatusCLI_EdoCta for
' a string array: slot 0 is "0" when nothing is found, slot 1 is the quotation status, slot 2 the
' document type, slot 3 the authorization flag and slot 4 the pending action. Those slots decide
' which branch runs. The form-level DoctoNCA, sAutorizado and sAccion are written here before use.
' A successful update or cancel reloads the grid through RellenaGrid.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports OfficeOpenXml
Imports System.ComponentModel
Imports OfficeOpenXml.Style
Imports System.Drawing
Partial Public Class frmNC_ChequeDevuelto
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
#End Region
#Region "Ventana"

#End Region
#Region "Botones"
    ''' <summary>
    ''' Rebuilds the single "SERVICIO FLETE RAPIDO" freight line in dtDetallePedidoVta from the
    ''' lines flagged SobrePedido. Old freight lines are removed first, so running it twice still
    ''' leaves at most one.
    ''' </summary>
    Private Sub cmdQuitarArt_Click(sender As System.Object, e As System.EventArgs)
        On Error GoTo HayError
        Dim iCont As Integer
        Dim Arr() As DataRow
        ' Freight lines are recognised only by the article code "---". Select hands back an array,
        ' so deleting its rows inside the loop does not disturb the iteration.
        Arr = dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
        For iCont = 0 To Arr.Length - 1
            Arr(iCont).Delete()
        Next
        ' When no line is flagged SobrePedido, no freight line is added and any old one stays
        ' deleted.
        If dtDetallePedidoVta.Compute("count(codigoArticulo)", "SobrePedido=1") > 0 Then
            Dim Subtotal As Double = 0
            Dim Impuestos As Double
            Dim Total As Double
            For Each iRowBorrarSP As DataRow In dtDetallePedidoVta.Select("SobrePedido=1", "")
                ' The surcharge is the line amount times its percentage. Example: PrecioVta 100,
                ' Cantidad 2 and Porc_Sobre_Pedido 10 give 100*2*0.10 = 20 added to Subtotal.
                Subtotal += (iRowBorrarSP("PrecioVta") * iRowBorrarSP("Cantidad")) * (iRowBorrarSP("Porc_Sobre_Pedido") / 100)
            Next
            ' The tax rate is fixed at 16%, matching the iva value stored below. With Subtotal 20,
            ' Impuestos is 3.2 and Total is 23.2.
            Impuestos = Subtotal * 0.16
            Total = Subtotal + Impuestos
            RowTemDetalle = dtDetallePedidoVta.NewRow()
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
            ' preciovta keeps the unrounded subtotal. The money columns below get two-decimal
            ' FormatNumber text. "importe" and "preciolista" hold the pre-tax amount, while
            ' "subtotal" holds the total with tax.
            RowTemDetalle("preciovta") = Subtotal
            RowTemDetalle("iva") = 16.0
            RowTemDetalle("impiva") = FormatNumber(Impuestos, 2)
            RowTemDetalle("importe") = FormatNumber((Subtotal), 2)
            RowTemDetalle("porcdscto") = 0.0
            RowTemDetalle("dscto") = FormatNumber(0, 2)
            RowTemDetalle("subtotal") = FormatNumber(Total, 2)
            RowTemDetalle("preciolista") = FormatNumber(Subtotal, 2)
            ' Stored as not over-order, so the next rebuild leaves this line out of its own
            ' surcharge sum.
            RowTemDetalle("SobrePedido") = False
            RowTemDetalle("Porc_Sobre_Pedido") = 0
            RowTemDetalle("id_precio") = iPrecioxCliente
            RowTemDetalle("id_empleado") = 0
            RowTemDetalle("PedidoTaller") = ""
            dtDetallePedidoVta.Rows.Add(RowTemDetalle)
        End If
        Exit Sub
' Any runtime error above lands here and is only reported. Rows already deleted stay deleted.
HayError:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")
    End Sub
    ''' <summary>
    ''' Acts on clicks in four grid columns: action, authorization and the two policy columns. The
    ''' action and authorization columns only react for NC_CHQ_DEV documents, and which operation
    ''' runs comes from the action stored with the document.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        On Error GoTo HayError
        Dim RowIndex As Integer = e.RowIndex
        ' A click on the column header gives row index -1 and is ignored.
        If RowIndex < 0 Then Exit Sub
        ' The key comes from the row of the grid's current cell. It is kept in DoctoNCA for the
        ' branches below.
        DoctoNCA = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString())
        Dim EstatusCotizacion As String
        Dim EstatusNC As String
        Dim aInfoEstatus() As String
        aInfoEstatus = DameEstatusCLI_EdoCta(DoctoNCA)
        ' Slot 0 equal to "0" means the status lookup found nothing, so no column action runs.
        If aInfoEstatus(0) = "0" Then
            MsgBox("No se ha podido localizar informacion para la cotizacion : " + DoctoNCA, MsgBoxStyle.Exclamation, "Error al verificar datos de cotizacion")
            Exit Sub
        Else
            EstatusCotizacion = aInfoEstatus(1)
            EstatusNC = aInfoEstatus(2)
            sAutorizado = aInfoEstatus(3)
            sAccion = aInfoEstatus(4)
        End If
        If Grid.CurrentCell.RowIndex <= (Grid.Rows.Count - 1) And Grid.Rows.Count >= 1 Then
            If Grid.Columns(e.ColumnIndex).Name.ToUpper().Trim() = "COLACCION" Then
                ' Documents of any other type ignore clicks on the action column.
                If EstatusNC.Trim().ToUpper() = "NC_CHQ_DEV" Then
                    Select Case sAccion
                        Case "ACTUALIZAR"
                            ' Updating is allowed only while the quotation is still in CAPTURA and
                            ' the authorization flag is "SI". Otherwise the click does nothing.
                            If EstatusCotizacion.Trim().ToUpper() = "CAPTURA" Then
                                If sAutorizado.Trim() = "SI" Then
                                    Dim response As DialogResult
                                    response = MsgBox("¿Deseas Actualizar la " + EstatusNC + " " + DoctoNCA + "? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Actualizar " + EstatusNC)
                                    If response = DialogResult.No Then
                                        Exit Sub
                                    End If
                                    Dim sResultado(2) As String
                                    ' The stored procedure's first result is read as a number.
                                    ' Zero means success and triggers a grid reload, and any other
                                    ' value shows the failure message.
                                    sResultado = CLI_SP_Genera_NC_CHQ_Dev(DoctoNCA)
                                    If Val(sResultado(0)) = 0 Then
                                        MsgBox("Se Actualizo la " + EstatusNC + " " + DoctoNCA + " Correctamente", MsgBoxStyle.Information, "Actualizacion de " + EstatusNC)
                                        RellenaGrid()
                                    Else
                                        MsgBox("La " + EstatusNC + " no pudo Actualizarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Exclamation, "Actualizacion de " + EstatusNC)
                                        Exit Sub
                                    End If
                                Else
                                    Exit Sub
                                End If
                            End If
                        Case "CANCELAR"
                            ' Cancelling only checks the "SI" authorization, not the CAPTURA
                            ' status.
                            If UCase(Trim(sAutorizado)) = "SI" Then
                                Dim iDeseaCancelar As MsgBoxResult
                                Dim sRazonCancelacion As String
                                iDeseaCancelar = MsgBox("Deseas Cancelar  el Documento : " + Trim(DoctoNCA) + " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar")
                                If iDeseaCancelar = MsgBoxResult.No Then Exit Sub
                                ' InputBox returns an empty string when the user presses Cancel,
                                ' so that path and a blank reason both end the operation.
                                sRazonCancelacion = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " + DoctoNCA.Trim, "")
                                If sRazonCancelacion.Trim.Length = 0 Then MsgBox("La operacion solicitada ha sido cancelada ", MsgBoxStyle.Information, "Cancelacion de Movimiento") : Exit Sub
                                ' Reasons longer than 200 characters after trimming are rejected
                                ' before the cancel procedure is called.
                                If sRazonCancelacion.Trim.Length > 200 Then MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", MsgBoxStyle.Information, "Cancelacion de Movimiento") : Exit Sub

                                ' When the cancel procedure returns False, nothing is shown here
                                ' and the grid is not reloaded.
                                If CLI_SP_CancelaNotaCreditoCargo(DoctoNCA.Trim(), sRazonCancelacion.Trim()) = False Then
                                Else
                                    MsgBox("El movimiento " + DoctoNCA.Trim() + " se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
                                    RellenaGrid()
                                End If
                            End If
                    End Select
                End If
            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper().Trim() = "COLAUTORIZADO" Then
                If EstatusNC.Trim().ToUpper() = "NC_CHQ_DEV" Then
                    Select Case sAccion
                        Case "ACTUALIZAR"
                            ' An authorization request can only be raised for a document still in
                            ' CAPTURA whose flag is "PEND".
                            If UCase(Trim(EstatusCotizacion)) <> "CAPTURA" Then Exit Sub
                            If UCase(Trim(sAutorizado)) <> "PEND" Then Exit Sub
                            ' When a pending request for the same document, table and action
                            ' already exists, the user must confirm before sending another.
                            If ExisteCliSolicitudAutorizacion(DoctoNCA, "CLI_EdoCta", "ACTUALIZAR") Then
                                Dim response As DialogResult
                                response = MsgBox("Ya existe una Solicitud de Autorizacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Solicitud de Autorizacion ")
                                If response = DialogResult.No Then Exit Sub
                            End If
                            ' Fills the request form from the clicked row's cells. The table is
                            ' fixed to CLI_EdoCta and the approving department to CONTROL. The
                            ' request time is taken from the local clock as day/month/year with
                            ' 24-hour time.
                            FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "ACTUALIZAR"
                            FrmCliSolicitaAutorizacion.txtDocumento.Text = Grid.Rows(RowIndex).Cells("ColTipoDocto").Value
                            FrmCliSolicitaAutorizacion.txtId_Cliente.Text = Grid.Rows(RowIndex).Cells("ColCliente").Value
                            FrmCliSolicitaAutorizacion.TxtCliente.Text = Grid.Rows(RowIndex).Cells("ColNombreCliente").Value
                            FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(RowIndex).Cells("ColSucursal").Value
                            FrmCliSolicitaAutorizacion.txtTotal.Text = Grid.Rows(RowIndex).Cells("ColTotal").Value
                            FrmCliSolicitaAutorizacion.txtTabla.Text = "CLI_EdoCta"
                            FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "CONTROL"
                            FrmCliSolicitaAutorizacion.txtMovimiento.Text = DoctoNCA
                            FrmCliSolicitaAutorizacion.txtConcepto.Text = Grid.Rows(RowIndex).Cells("ColConcepto").Value
                            FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")

                            FrmCliSolicitaAutorizacion.Opacity = 0.9
                            ' Shown modally, so the grid is not refreshed until that form closes.
                            FrmCliSolicitaAutorizacion.ShowDialog()
                    End Select
                End If

            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper().Trim() = "COLPOLIZA" Or Grid.Columns(e.ColumnIndex).Name.ToUpper().Trim() = "COLCPOLIZA" Then
                Dim sPoliza As String
                ' Whichever policy column was clicked supplies the policy number. A blank value
                ' opens nothing.
                If Grid.Columns(e.ColumnIndex).Name.ToUpper().Trim() = "COLPOLIZA" Then
                    sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString())
                Else
                    sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString())
                End If
                If Trim(sPoliza) = "" Then Exit Sub
                ' The policy viewer opens in read-only "CONSULTA" mode for the global company.
                frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                frmVerCtbPoliza.TxtPoliza.Text = sPoliza
                frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                frmVerCtbPoliza.ShowDialog()
                ' Closing the default instance and setting it to Nothing makes the next policy
                ' click start from a fresh viewer.
                frmVerCtbPoliza.Close()
                frmVerCtbPoliza = Nothing
            End If
        End If
        Exit Sub
' Any error in the click handling is shown with its number. Nothing is rolled back here.
HayError:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " + Err.Number.ToString())
    End Sub
    ''' <summary>
    ''' Fills dtRptCFDI_NCR from SP_ReporteCFDI_33_B, one table row per reader row, and opens
    ''' CFDI33_B.rpt on it in a maximized window. Only NC_CHQ_DEV documents are printed.
    ''' </summary>
    Private Sub CmdReporte_Click(sender As System.Object, e As System.EventArgs) Handles CmdReporte.Click
        On Error GoTo HayError

        Dim iRow As Integer = Grid.CurrentRow.Index
        If iRow < 0 Then Exit Sub

        Dim sDocto As String = Grid.Rows(iRow).Cells("ColCve_Documento").Value
        Dim sCliente As String = Grid.Rows(iRow).Cells("ColCliente").Value
        Dim sNombreCliente As String
        Dim aInfoEstatus() As String
        aInfoEstatus = DameEstatusCLI_EdoCta(sDocto)
        ' Slot 1 of the status array goes into sNombreCliente, and that variable is not read again
        ' in this method.
        sNombreCliente = aInfoEstatus(1) 'Estatus Cotizacion
        If aInfoEstatus(2).Trim().ToUpper() = "NC_CHQ_DEV" Then
            Dim dr As SqlClient.SqlDataReader = SP_ReporteCFDI_33_B(sDocto)
            ' The table is cleared so only the current document's lines reach the report.
            dtRptCFDI_NCR.Rows.Clear()
            Dim Rowt As DataRow

            Dim sQRCFDI As String = ""
            While dr.Read()
                Rowt = dtRptCFDI_NCR.NewRow
                Rowt("versionCFDI") = dr("version_cfdi").ToString()
                Rowt("uuid") = dr("uuid").ToString()
                Rowt("fechatimbrado") = dr("fechatimbrado").ToString()
                Rowt("sellocfd") = dr("sellocfd").ToString()
                Rowt("sellosat") = dr("sellosat").ToString()
                Rowt("nocertificado") = dr("nocertificado").ToString()
                Rowt("nocertificadosat") = dr("nocertificadosat").ToString()
                Rowt("cadenasat") = dr("cadenasat").ToString()
                Rowt("nombreempresa") = dr("nombreempresa").ToString()
                Rowt("detalle1") = dr("detalle1").ToString()
                Rowt("telefonoempresa") = dr("telefonoempresa").ToString()
                Rowt("detalle2") = dr("detalle2").ToString()
                Rowt("rfcempresa") = dr("rfcempresa").ToString()
                Rowt("lugarexpedicion") = dr("lugarexpedicion").ToString()
                Rowt("regimenfiscal") = dr("regimenfiscal").ToString()
                Rowt("usocfdi") = dr("usocfdi").ToString()
                Rowt("metodopago") = dr("metodopago").ToString()
                Rowt("formapago") = dr("formapago").ToString()
                Rowt("noctapago") = dr("noctapago").ToString()
                Rowt("moneda") = dr("moneda").ToString()
                Rowt("tcambio") = dr("tcambio").ToString()
                Rowt("observaciones") = dr("observaciones").ToString()
                Rowt("tipodocto") = dr("tipodocto").ToString()
                Rowt("seriefiscal") = dr("seriefiscal").ToString()
                Rowt("folio") = dr("folio").ToString()
                ' The date is stored as text in day/month/year 24-hour format rather than as the
                ' reader's value.
                Rowt("fecha") = Format(dr("fecha"), "dd/MM/yyyy HH:mm:ss")
                Rowt("movimiento") = sDocto
                Rowt("id_cliente") = dr("id_cliente").ToString()
                Rowt("nombre") = dr("nombre").ToString()
                Rowt("regimen_cliente") = dr("RegimenFiscal").ToString()
                Rowt("rfc") = dr("rfc").ToString()
                Rowt("direccion") = dr("direccion").ToString()
                Rowt("entrecalles") = dr("entrecalles").ToString()
                Rowt("colonia") = dr("colonia").ToString()
                Rowt("ciudad") = dr("ciudad").ToString()
                Rowt("edo") = dr("edo").ToString()
                Rowt("pais") = dr("pais").ToString()
                Rowt("cp") = dr("cp").ToString()
                Rowt("concepto") = dr("concepto").ToString()
                Rowt("id_vendedor") = dr("id_vendedor").ToString()
                Rowt("nombrevendedor") = dr("nombrevendedor").ToString()
                Rowt("emailvendedor") = dr("emailvendedor").ToString()
                Rowt("c_claveprodserv") = dr("c_claveprodserv").ToString()
                Rowt("c_claveunidad") = dr("c_claveunidad").ToString()
                Rowt("articulo") = dr("articulo").ToString()
                Rowt("descripcion") = dr("descripcion").ToString()
                Rowt("unidadvta") = dr("unidadvta").ToString()
                Rowt("cantidad") = dr("cantidad").ToString()
                ' The price, line amount, line subtotal and subtotal columns all take the same
                ' "importe" value, and "impuestos" repeats the per-line tax.
                Rowt("precioventa") = dr("importe").ToString()
                Rowt("importeart") = dr("importe").ToString()
                Rowt("ivaart") = dr("iva_art").ToString()
                Rowt("impuesto") = dr("impuesto").ToString()
                Rowt("impuestoart") = dr("impuestoArt").ToString()
                Rowt("subtotalart") = dr("importe").ToString()
                Rowt("subtotal") = dr("importe").ToString()
                Rowt("impuestos") = dr("impuestoArt").ToString()
                Rowt("total") = dr("total").ToString()
                Rowt("Cfdi_TipoRelacion") = dr("Cfdi_TipoRelacion").ToString()
                Rowt("CFDI_Rel") = dr("CFDI_Relacionados").ToString()
                Dim NumToPesos As String = ""
                Dim Conversion As String = ""
                ' The total is converted to words together with the currency code, for the
                ' amount-in-letters field.
                Conversion = NumeroaPesos(dr("total"), dr("c_Moneda").ToString())
                Rowt("ImporteconLetra") = Conversion.Trim()

                ' The QR image is rebuilt from the "cbb" value on every row. The previous image is
                ' kept and disposed after the swap so each regeneration frees the old bitmap.
                sQRCFDI = dr("cbb").ToString()
                Dim imgAnterior As System.Drawing.Image = imgQR.Image
                imgQR.Image = GeneraQR(sQRCFDI)
                If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
                Rowt("qr") = imgToByteConverter(imgQR.Image)

                ' The company logo comes from the main MDI window's picture box and is stored as
                ' bytes on every row.
                Rowt("logo") = imgToByteConverter(MdiPrincipal.PicLogo.Image)
                dtRptCFDI_NCR.Rows.Add(Rowt)
            End While
            ' The reader is closed before the report opens. An error inside the loop jumps to the
            ' handler and skips this step.
            dr.Close()

            Dim sRpt As New FrmReporte
            NombreReporteCrystal = "CFDI33_B.rpt"
            ' The report path is the reports root, then the module folder, then the file name.
            Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
            Reporte.SetDataSource(dtRptCFDI_NCR)
            sRpt.Visor.ReportSource = Reporte
            sRpt.WindowState = FormWindowState.Maximized
            sRpt.Show()
        Else
            MsgBox("La cotizacion no presenta un estatus Actualizado, imposible generar impresion", MsgBoxStyle.Information, "Impresion de Cotizacion")
        End If

        Exit Sub
HayError:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar generar el reporte")
    End Sub
    ''' <summary>
    ''' Rebuilds the text file for the PAC stamping service in two steps. The procedure first
    ''' returns the file content as a string, then SP_GeneraTXTPAC writes it for the document.
    ''' Quotations are skipped entirely.
    ''' </summary>
    Private Sub cmdRegenerarTXT_Click(sender As System.Object, e As System.EventArgs) Handles cmdRegenerarTXT.Click
        If Grid.CurrentRow Is Nothing Then Exit Sub
        Dim iRow As Integer = Grid.CurrentRow.Index
        If iRow < 0 Then Exit Sub

        Dim sDocto As String = Grid.Rows(iRow).Cells("ColCve_Documento").Value

        Dim sTipoDocto As String = Grid.Rows(iRow).Cells("ColTipoDocto").Value

        Dim sCadenaTXT As String

        If sTipoDocto.Trim().ToUpper() <> "COTIZACION" Then
            sCadenaTXT = SP_GeneraCadenaTXTPAC(sDocto)
            ' An empty string from the procedure means there is nothing to stamp, so no file is
            ' written.
            If sCadenaTXT.Trim.Length <= 0 Then
                MsgBox("La cadena  del archivo txt no regreso ningun valor, imposible generar archivo para timbrar documento ,verifique SP", MsgBoxStyle.Information, "Cadena vacia SP_Genera_TXT_Factura")
                Exit Sub
            End If
            If SP_GeneraTXTPAC(sCadenaTXT, sDocto) = False Then
                MsgBox("Error al intentar generar el archivo para PAC txt", MsgBoxStyle.Information, "Error SP_GeneraTXTPAC")
                Exit Sub
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' After the modal client picker closes, its choice is read back from the global client id and
    ''' name. Errors are ignored, so a cancelled pick leaves whatever those globals already held.
    ''' </summary>
    Private Sub BtnBuscaClienteConsulta_Click(sender As Object, e As System.EventArgs) Handles BtnBuscaClienteConsulta.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    ''' <summary>
    ''' Sends an e-mail for the current row only when slot 2 of its status array is "COTIZACION".
    ''' Every other type falls through without action.
    ''' </summary>
    Private Sub cmdEnviarEmailVendedor_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmailVendedor.Click
        ' With an empty grid there is no current cell to read, so the user is asked to pick one
        ' first.
        If Grid.Rows.Count < 1 Then MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida") : Exit Sub
        DoctoNCA = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString())
        Dim aInfoEstatus() As String
        aInfoEstatus = DameEstatusCLI_EdoCta(DoctoNCA)
        Dim sCliente As String
        sCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString()

        Select Case aInfoEstatus(2).Trim().ToUpper()
            Case "COTIZACION"
                EnviarCotizacion(1)
        End Select
    End Sub

End Class
