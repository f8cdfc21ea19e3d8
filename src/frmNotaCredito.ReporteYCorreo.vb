' Handles the credit-note grid's clicks and the buttons that print, regenerate and email a
' document. A content click stores the row's document key in the form field Cve_DoctoNCR and reads
' its status, type, authorization flag and pending action through DameEstatusCLI_EdoCta. The
' clicked column then decides whether to apply, cancel, request authorization or open the linked
' poliza. Printing and emailing both rebuild the shared table dtRptCFDI_NCR from
' SP_ReporteCFDI_33_B, make a QR image per row, and bind the table to the shared Reporte object.
' EnviarNCR works on whatever key Cve_DoctoNCR last held, which the grid click sets.
Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Mail
Imports System.IO
Imports CrystalDecisions.Shared
Imports System.Runtime.InteropServices.ComTypes

Partial Public Class frmNotaCredito
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts on the clicked column: COLACCION applies or cancels, COLAUTORIZADO opens an
    ''' authorization request, and either poliza column opens the accounting entry. Any runtime
    ''' error in these steps jumps to L1 and is shown with its number.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        On Error GoTo L1
        'OBTENER EL INDEX 
        Dim Index = e.RowIndex
        ' A header-row click reports RowIndex -1, which has no document to act on.
        If Index < 0 Then Exit Sub

        ' The key comes from the row of Grid.CurrentCell, while the authorization form below reads
        ' cells through Index from the event. Cve_DoctoNCR is form-level, so it stays set for
        ' EnviarNCR after this handler returns.
        Cve_DoctoNCR = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString)

        Dim gStatusDoctoReturn(), gStatusDocto, gTipoDoctoDoctor As String
        ' The returned array uses element 0 = "0" for "not found"; otherwise element 1 is the
        ' status, 2 the document type, 3 the authorization flag and 4 the pending action.
        gStatusDoctoReturn = DameEstatusCLI_EdoCta(Cve_DoctoNCR)

        If gStatusDoctoReturn(0) = "0" Then
            MsgBox("No se ha podido localizar informacion para la cotizacion : " & Cve_DoctoNCR, vbExclamation, "Error al verificar datos de cotizacion")
            Exit Sub
        Else
            gStatusDocto = gStatusDoctoReturn(1)
            gTipoDoctoDoctor = gStatusDoctoReturn(2)
            ' sAutorizado and sAccion are form-level fields, so they keep this row's values after
            ' the handler ends.
            sAutorizado = gStatusDoctoReturn(3)
            sAccion = gStatusDoctoReturn(4)

        End If

        ' Guards against acting on a grid with no rows.
        If Grid.CurrentCell.RowIndex <= Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then
                ' Only NCREDITO and NCRXANTICIPO documents accept apply or cancel from the action
                ' column. Any other type leaves silently.
                If gTipoDoctoDoctor.Trim.ToUpper = "NCREDITO" Or gTipoDoctoDoctor.Trim.ToUpper = "NCRXANTICIPO" Then

                    ' The pending action stored on the document, not the column text, picks the
                    ' operation. Any value other than ACTUALIZAR or CANCELAR does nothing.
                    Select Case sAccion

                        Case "ACTUALIZAR"
                            'Validacion de Actualizar
                            If gStatusDocto.Trim.ToUpper = "CAPTURA" Then
                                ' Applying needs status CAPTURA and authorization SI. If either is
                                ' missing, the click ends with no message.
                                If sAutorizado.ToString.Trim = "SI" Then
                                    If MsgBox("¿Deseas Actualizar la " & gTipoDoctoDoctor & " " & gStatusDocto & "? ", vbYesNo + vbQuestion, "Actualizar " & gTipoDoctoDoctor) = vbNo Then
                                        Exit Sub
                                    End If
                                    Dim sResultado() As String
                                    ReDim sResultado(2)
                                    ' Val reads the leading number of element 0. Zero is treated
                                    ' as success and any other number as failure.
                                    sResultado = CLI_SP_GeneraNCreditoAutorizada(Cve_DoctoNCR)
                                    If Val(sResultado(0)) = 0 Then
                                        MsgBox("Se Actualizo la " & gTipoDoctoDoctor & " " & Cve_DoctoNCR & " Correctamente", vbInformation, "Actualizacion de " & gTipoDoctoDoctor)
                                        ' Reloading the grid shows the document's new status.
                                        RellenaGrid()
                                    Else
                                        MsgBox("La " & gTipoDoctoDoctor & " no pudo Actualizarse Correctamente, verifique informacion e intente nuevamente ", vbExclamation, "Actualizacion de " & gTipoDoctoDoctor)
                                    End If
                                End If
                            End If

                        Case "CANCELAR"
                            ' Cancelling checks only that the document is authorized. The status
                            ' is not tested on this branch.
                            If UCase(Trim(sAutorizado)) = "SI" Then
                                If MsgBox("Deseas Cancelar  el Documento : " & Trim(Cve_DoctoNCR) & " ?", vbQuestion + vbYesNo, "Confirmar") = vbYes Then
                                    Dim sRazonCancelacion As String
                                    ' InputBox returns an empty string when the user presses
                                    ' Cancel, so both Cancel and a blank or all-space reason abort
                                    ' below.
                                    sRazonCancelacion = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " & Cve_DoctoNCR.Trim)

                                    If sRazonCancelacion.Trim.Length = 0 Then
                                        MsgBox("La operacion solicitada ha sido cancelada ", vbInformation, "Cancelacion de Movimiento")
                                        Exit Sub

                                    Else
                                        ' The trimmed reason may be at most 200 characters; a
                                        ' 201-character reason is rejected and the user must click
                                        ' again. Leading and trailing spaces do not count toward
                                        ' the limit.
                                        If sRazonCancelacion.Trim.Length > 200 Then 'validacion de longitud de texto de cancelacion
                                            MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", vbInformation, "Cancelacion de Movimiento")
                                            Exit Sub
                                        End If

                                        ' The trimmed key and reason are passed on. A False result
                                        ' ends the handler with no message of its own here.
                                        If CLI_SP_CancelaNotaCreditoCargo(Cve_DoctoNCR.Trim, sRazonCancelacion.Trim) = False Then
                                            Exit Sub
                                        Else
                                            MsgBox("El movimiento " & Cve_DoctoNCR.Trim & " se cancelo satisfactoriamente ", vbExclamation, "Atencion")
                                            ' The grid is reloaded so the cancelled row shows its
                                            ' new state.
                                            RellenaGrid()
                                        End If
                                    End If
                                Else
                                    Exit Sub
                                End If
                            End If
                    End Select
                Else
                    Exit Sub
                End If
            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLAUTORIZADO" Then
                ' Authorization requests are limited to NCREDITO. An NCRXANTICIPO row is ignored
                ' in this column.
                If gTipoDoctoDoctor.Trim.ToUpper <> "NCREDITO" Then
                    Exit Sub
                End If


                Select Case sAccion

                    Case "ACTUALIZAR"
                        'Validacion de Actualizar

                        If UCase(Trim(gStatusDocto)) = "CAPTURA" And UCase(Trim(sAutorizado)) = "PEND" Then
                            ' Reached only when the status is CAPTURA and the flag is PEND. An
                            ' earlier request for the same key, table CLI_EdoCta and action
                            ' ACTUALIZAR triggers a prompt, but a duplicate is still sent if the
                            ' user answers Yes.
                            If ExisteCliSolicitudAutorizacion(Cve_DoctoNCR, "CLI_EdoCta", "ACTUALIZAR") = True Then 'validar que exista una solicitud previa

                                If MsgBox("Ya existe una Solicitud de Autorizacion previa pendiente " &
                                          "de revisar. ¿Deseeas enviar otra nuevamente? ", vbQuestion +
                                          vbYesNo, "Solicitud de Autorizacion ") = vbNo Then

                                    Exit Sub

                                End If

                            End If

                            ' The request form's fields are filled before it is shown, taking
                            ' client, branch, total and concept from the clicked row. The
                            ' department is fixed to CONTROL and the table to CLI_EdoCta.
                            FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "ACTUALIZAR"
                            FrmCliSolicitaAutorizacion.txtDocumento.Text = gTipoDoctoDoctor
                            FrmCliSolicitaAutorizacion.txtId_Cliente.Text = Grid.Rows(Index).Cells("ColCliente").Value
                            FrmCliSolicitaAutorizacion.TxtCliente.Text = Grid.Rows(Index).Cells("ColNombreCliente").Value
                            FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(Index).Cells("ColSucursal").Value
                            FrmCliSolicitaAutorizacion.txtTotal.Text = Grid.Rows(Index).Cells("ColTotal").Value

                            FrmCliSolicitaAutorizacion.txtTabla.Text = "CLI_EdoCta"
                            FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "CONTROL"
                            FrmCliSolicitaAutorizacion.txtMovimiento.Text = Cve_DoctoNCR
                            FrmCliSolicitaAutorizacion.txtConcepto.Text = Grid.Rows(Index).Cells("ColConcepto").Value
                            ' The request time is local machine time, written as day/month/year
                            ' with 24-hour hours.
                            FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(DateTime.Now, "dd/MM/yyyy HH:mm:ss")
                            FrmCliSolicitaAutorizacion.Opacity = 0.9
                            ' The dialog is modal, so the handler waits here until the request
                            ' form closes.
                            FrmCliSolicitaAutorizacion.ShowDialog()

                        End If


                End Select

            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then
                'verificamos si dio click en el boton de la poliza
                Dim sPoliza As String
                ' The grid has two poliza columns, and the one clicked chooses which entry number
                ' is opened.
                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                    sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                Else
                    sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)
                End If

                ' An empty cell means no poliza is linked, so nothing opens.
                If Trim(sPoliza) = "" Then Exit Sub
                ' The viewer opens in CONSULTA mode for the current company.
                frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                frmVerCtbPoliza.TxtPoliza.Text = sPoliza
                frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"

                frmVerCtbPoliza.ShowDialog()
                ' After the modal viewer returns, the form is closed and its default instance set
                ' to Nothing. The next reference then creates a fresh form instead of reusing the
                ' old one.
                frmVerCtbPoliza.Close()
                frmVerCtbPoliza = Nothing
            End If
        End If

        ' Keeps the normal path from falling into the error handler.
        Exit Sub
L1:
        ' Runtime errors are reported here instead of stopping the application.
        MsgBox(Err.Description, vbCritical, "Error " & Err.Number.ToString)

    End Sub

    ''' <summary>
    ''' Prints the selected row's document by rebuilding dtRptCFDI_NCR and opening CFDI33_B.rpt in a
    ''' viewer. It prints only when the status is ACTUALIZAD.
    ''' </summary>
    Private Sub CmdReporte_Click(sender As Object, e As EventArgs) Handles CmdReporte.Click
        On Error GoTo L0

        Dim sCotizacion, sCliente As String
        ' If no row is current, CurrentRow is Nothing, and the resulting error goes to L0.
        Dim Index = Grid.CurrentRow.Index

        If Index < 0 Then Exit Sub
        sCotizacion = Grid.Rows(Index).Cells("ColCve_Documento").Value
        sCliente = Grid.Rows(Index).Cells("ColCliente").Value
        Dim Arraystatus(), sStatusdocto, sStatus_CFDI As String
        ' Only element 1, the status, decides whether printing continues.
        Arraystatus = DameEstatusCLI_EdoCta(sCotizacion)
        sStatusdocto = Arraystatus(1)
        sStatus_CFDI = Arraystatus(2)

        ' The comparison is exact after trimming and upper-casing, so the status text must read
        ' ACTUALIZAD.
        If UCase(Trim(sStatusdocto)) = "ACTUALIZAD" Then
            Dim Reader As SqlDataReader
            Dim cRowdtRpt As DataRow
            ' The reader returns one row per line item. Each row becomes one table row, so the
            ' document header fields repeat on every row for the report to group.
            Reader = SP_ReporteCFDI_33_B(sCotizacion)
            ' Clearing first stops rows left by an earlier print or email, which share this table,
            ' from reaching the report.
            dtRptCFDI_NCR.Rows.Clear()
            While Reader.Read
                cRowdtRpt = dtRptCFDI_NCR.NewRow
                cRowdtRpt("versionCFDI") = Reader.Item("version_cfdi").ToString
                cRowdtRpt("uuid") = Reader.Item("uuid").ToString
                cRowdtRpt("fechatimbrado") = Reader.Item("fechatimbrado").ToString
                cRowdtRpt("sellocfd") = Reader.Item("sellocfd").ToString
                cRowdtRpt("sellosat") = Reader.Item("sellosat").ToString
                cRowdtRpt("nocertificado") = Reader.Item("nocertificado").ToString
                cRowdtRpt("nocertificadosat") = Reader.Item("nocertificadosat").ToString
                cRowdtRpt("cadenasat") = Reader.Item("cadenasat").ToString
                cRowdtRpt("nombreempresa") = Reader.Item("nombreempresa").ToString
                cRowdtRpt("detalle1") = Reader.Item("detalle1").ToString
                cRowdtRpt("telefonoempresa") = Reader.Item("telefonoempresa").ToString
                cRowdtRpt("detalle2") = Reader.Item("detalle2").ToString
                cRowdtRpt("rfcempresa") = Reader.Item("rfcempresa").ToString
                cRowdtRpt("lugarexpedicion") = Reader.Item("lugarexpedicion").ToString
                cRowdtRpt("regimenfiscal") = Reader.Item("regimenfiscal").ToString
                cRowdtRpt("usocfdi") = Reader.Item("usocfdi").ToString
                cRowdtRpt("metodopago") = Reader.Item("metodopago").ToString
                cRowdtRpt("formapago") = Reader.Item("formapago").ToString
                cRowdtRpt("noctapago") = Reader.Item("noctapago").ToString
                cRowdtRpt("moneda") = Reader.Item("moneda").ToString
                cRowdtRpt("tcambio") = Reader.Item("tcambio").ToString
                cRowdtRpt("observaciones") = Reader.Item("observaciones").ToString
                cRowdtRpt("tipodocto") = Reader.Item("tipodocto").ToString
                cRowdtRpt("seriefiscal") = Reader.Item("seriefiscal").ToString
                cRowdtRpt("folio") = Reader.Item("folio").ToString
                ' The date is stored as text in day/month/year and 24-hour form, not as a date
                ' value.
                cRowdtRpt("fecha") = Format(Reader.Item("fecha"), "dd/MM/yyyy HH:mm:ss")
                ' The movement column takes the key from the grid rather than a reader column.
                cRowdtRpt("movimiento") = sCotizacion
                cRowdtRpt("id_cliente") = Reader.Item("id_cliente").ToString
                cRowdtRpt("nombre") = Reader.Item("nombre").ToString
                cRowdtRpt("regimen_cliente") = Reader.Item("cli_RegimenFiscal").ToString

                cRowdtRpt("rfc") = Reader.Item("rfc").ToString
                cRowdtRpt("direccion") = Reader.Item("direccion").ToString
                cRowdtRpt("entrecalles") = Reader.Item("entrecalles").ToString
                cRowdtRpt("colonia") = Reader.Item("colonia").ToString
                cRowdtRpt("ciudad") = Reader.Item("ciudad").ToString
                cRowdtRpt("edo") = Reader.Item("edo").ToString
                cRowdtRpt("pais") = Reader.Item("pais").ToString
                cRowdtRpt("cp") = Reader.Item("cp").ToString
                cRowdtRpt("concepto") = Reader.Item("concepto").ToString
                cRowdtRpt("id_vendedor") = Reader.Item("id_vendedor").ToString
                cRowdtRpt("nombrevendedor") = Reader.Item("nombrevendedor").ToString
                cRowdtRpt("emailvendedor") = Reader.Item("emailvendedor").ToString
                cRowdtRpt("c_claveprodserv") = Reader.Item("c_claveprodserv").ToString
                cRowdtRpt("c_claveunidad") = Reader.Item("c_claveunidad").ToString
                cRowdtRpt("articulo") = Reader.Item("articulo").ToString
                cRowdtRpt("descripcion") = Reader.Item("descripcion").ToString
                cRowdtRpt("unidadvta") = Reader.Item("unidadvta").ToString
                cRowdtRpt("cantidad") = Reader.Item("cantidad").ToString
                cRowdtRpt("precioventa") = Reader.Item("precioventa").ToString
                ' The reader's importe column fills both importeart and subtotalart.
                cRowdtRpt("importeart") = Reader.Item("importe").ToString
                cRowdtRpt("ivaart") = Reader.Item("iva_art").ToString
                cRowdtRpt("impuesto") = Reader.Item("impuesto").ToString
                cRowdtRpt("impuestoart") = Reader.Item("impuestoArt").ToString
                cRowdtRpt("subtotalart") = Reader.Item("importe").ToString
                cRowdtRpt("subtotal") = Reader.Item("subtotal_doc").ToString
                cRowdtRpt("impuestos") = Reader.Item("impuesto_doc").ToString
                cRowdtRpt("total") = Reader.Item("total").ToString
                cRowdtRpt("Cfdi_TipoRelacion") = Reader.Item("Cfdi_TipoRelacion").ToString
                cRowdtRpt("CFDI_Rel") = Reader.Item("CFDI_Relacionados").ToString
                Dim xMsg, Pesos As String
                Pesos = ""
                'Solicitamos el importe en letras : 
                Pesos = NumeroaPesos(Reader.Item("total"), Reader.Item("c_Moneda").ToString)
                cRowdtRpt("ImporteconLetra") = Pesos.Trim
                xMsg = ""
                xMsg = Reader.Item("cbb").ToString
                ' The picture box holds the current QR. The old image is kept so it can be
                ' disposed after replacement, which stops one image per row from piling up.
                Dim imgAnterior As System.Drawing.Image = imgQR.Image
                imgQR.Image = GeneraQR(xMsg)
                If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
                ' The QR is built from the reader's cbb text and stored as bytes on each row.
                cRowdtRpt("qr") = imgToByteConverter(imgQR.Image)

                ' The logo bytes come from the main MDI form's picture box and are copied into
                ' every row.
                cRowdtRpt("logo") = imgToByteConverter(MdiPrincipal.PicLogo.Image)

                dtRptCFDI_NCR.Rows.Add(cRowdtRpt)
            End While
            ' The reader is closed before the report loads.
            Reader.Close()


            Dim TpReporte As New FrmReporte

            ' Loads the layout from GlbRutaAccesoReportes combined with Glb_Modulo and the file
            ' name. Reporte is shared with EnviarNCR, so the last Load and SetDataSource decide
            ' what it shows.
            NombreReporteCrystal = "CFDI33_B.rpt"
            Reporte.Load(Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
            Reporte.SetDataSource(dtRptCFDI_NCR)
            TpReporte.Visor.ReportSource = Reporte
            TpReporte.WindowState = FormWindowState.Maximized
            ' Show is non-modal, so the method returns while the viewer stays open.
            TpReporte.Show()


        Else
            ' Any other status ends with this message and no report.
            MsgBox("La cotizacion no presenta un estatus Actualizado, imposible generar impresion", vbInformation, "Impresion de Cotizacion")
        End If

        Exit Sub
L0:
        MsgBox(Err.Description, vbExclamation, "Error al intentar generar el reporte")
    End Sub

    ''' <summary>
    ''' Rebuilds the text file for the stamping provider. SP_GeneraCadenaTXTPAC produces the content
    ''' and SP_GeneraTXTPAC writes it.
    ''' </summary>
    Private Sub cmdRegenerarTXT_Click(sender As Object, e As EventArgs) Handles cmdRegenerarTXT.Click
        Dim Index = Grid.CurrentRow.Index
        Dim sCadenaTXT As String
        Dim sDocto As String
        ' Nothing happens when no row index is available.
        If Index >= 0 Then
            'verificamos tipo de documento 
            sDocto = Grid.Rows(Index).Cells("ColCve_Documento").Value
            Dim sTipoDocto As String
            sTipoDocto = Grid.Rows(Index).Cells("ColTipoDocto").Value
            ' Quotation rows have no stamping file, so they are skipped.
            If sTipoDocto.Trim.ToUpper = "COTIZACION" Then
                Exit Sub
            End If
            sCadenaTXT = SP_GeneraCadenaTXTPAC(sDocto)

            ' An empty or all-space string means there is nothing to write, so the user is told
            ' and no file is made.
            If sCadenaTXT.Trim.Length <= 0 Then
                MsgBox("La cadena  del archivo txt no regreso ningun valor, imposible generar archivo para timbrar documento ,verifique SP", vbInformation, "Cadena vacia SP_Genera_TXT_Factura")

            Else
                ' Only a False result from the writer is reported; success shows no message.
                If SP_GeneraTXTPAC(sCadenaTXT, sDocto) = False Then
                    MsgBox("Error al intentar generar el archivo para PAC txt", vbInformation, "Error SP_GeneraTXTPAC")
                End If
            End If
        End If
    End Sub

    Private Sub GridArti_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)

    End Sub

    Public Sub TotalesCotizacion()

    End Sub

    ''' <summary>
    ''' Opens the client picker as a modal dialog, then copies Glb_IdCliente and Glb_NombreCliente
    ''' into the query boxes once it closes. Under Resume Next, a failing step is skipped and the
    ''' next one still runs.
    ''' </summary>
    Private Sub BtnBuscaClienteConsulta_Click(sender As Object, e As EventArgs) Handles BtnBuscaClienteConsulta.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
        ' Moves focus to the refresh button so the user can run the query at once.
        cmdRefrescar.Focus()
    End Sub

    ''' <summary>
    ''' Emails the document in Cve_DoctoNCR with its stamped XML and a PDF. It first fills
    ''' dtRptCFDI_NCR the same way as the print path, but without the CFDI version, client regime
    ''' and logo columns. Errors go to L1, which disposes the message and client.
    ''' </summary>
    Public Sub EnviarNCR()
        On Error GoTo L1
        Dim Reader As SqlDataReader
        Dim cRowdtRpt As DataRow
        Dim mail, password As String
        Dim sEmailDestino, sDestinos, Asunto, sConcepto, sContactos, sDocumento, sDocto As String
        Dim xPoscD, xPosCorreos As Integer
        mail = ""
        password = ""
        sEmailDestino = ""
        sContactos = ""
        sDocumento = ""
        xPoscD = 0
        xPosCorreos = 0
        sDocto = "PDF y XML de Nota Cargo"
        'Validamos existencia de un mail para el usuario actual :

        Reader = SP_ReporteCFDI_33_B(Cve_DoctoNCR)
        dtRptCFDI_NCR.Rows.Clear()
        While Reader.Read
            cRowdtRpt = dtRptCFDI_NCR.NewRow
            cRowdtRpt("uuid") = Reader.Item("uuid").ToString
            cRowdtRpt("fechatimbrado") = Reader.Item("fechatimbrado").ToString
            cRowdtRpt("sellocfd") = Reader.Item("sellocfd").ToString
            cRowdtRpt("sellosat") = Reader.Item("sellosat").ToString
            cRowdtRpt("nocertificado") = Reader.Item("nocertificado").ToString
            cRowdtRpt("nocertificadosat") = Reader.Item("nocertificadosat").ToString
            cRowdtRpt("cadenasat") = Reader.Item("cadenasat").ToString
            cRowdtRpt("nombreempresa") = Reader.Item("nombreempresa").ToString
            cRowdtRpt("detalle1") = Reader.Item("detalle1").ToString
            cRowdtRpt("telefonoempresa") = Reader.Item("telefonoempresa").ToString
            cRowdtRpt("detalle2") = Reader.Item("detalle2").ToString
            cRowdtRpt("rfcempresa") = Reader.Item("rfcempresa").ToString
            cRowdtRpt("lugarexpedicion") = Reader.Item("lugarexpedicion").ToString
            cRowdtRpt("regimenfiscal") = Reader.Item("regimenfiscal").ToString
            cRowdtRpt("usocfdi") = Reader.Item("usocfdi").ToString
            cRowdtRpt("metodopago") = Reader.Item("metodopago").ToString
            cRowdtRpt("formapago") = Reader.Item("formapago").ToString
            cRowdtRpt("noctapago") = Reader.Item("noctapago").ToString
            cRowdtRpt("moneda") = Reader.Item("moneda").ToString
            cRowdtRpt("tcambio") = Reader.Item("tcambio").ToString
            cRowdtRpt("observaciones") = Reader.Item("observaciones").ToString
            cRowdtRpt("tipodocto") = Reader.Item("tipodocto").ToString
            cRowdtRpt("seriefiscal") = Reader.Item("seriefiscal").ToString
            cRowdtRpt("folio") = Reader.Item("folio").ToString
            ' The subject uses the series and folio of the last row read; all rows belong to one
            ' document.
            sDocumento = Reader.Item("seriefiscal").ToString & " " & Reader.Item("folio").ToString
            cRowdtRpt("fecha") = Format(Reader.Item("fecha"), "dd/MM/yyyy HH:mm:ss")
            cRowdtRpt("movimiento") = Cve_DoctoNCR
            cRowdtRpt("id_cliente") = Reader.Item("id_cliente").ToString
            cRowdtRpt("nombre") = Reader.Item("nombre").ToString
            cRowdtRpt("rfc") = Reader.Item("rfc").ToString
            cRowdtRpt("direccion") = Reader.Item("direccion").ToString
            cRowdtRpt("entrecalles") = Reader.Item("entrecalles").ToString
            cRowdtRpt("colonia") = Reader.Item("colonia").ToString
            cRowdtRpt("ciudad") = Reader.Item("ciudad").ToString
            cRowdtRpt("edo") = Reader.Item("edo").ToString
            cRowdtRpt("pais") = Reader.Item("pais").ToString
            cRowdtRpt("cp") = Reader.Item("cp").ToString
            cRowdtRpt("concepto") = Reader.Item("concepto").ToString
            cRowdtRpt("id_vendedor") = Reader.Item("id_vendedor").ToString
            cRowdtRpt("nombrevendedor") = Reader.Item("nombrevendedor").ToString
            cRowdtRpt("emailvendedor") = Reader.Item("emailvendedor").ToString
            ' The seller address from the last row is kept in the global Glb_MailVendedor and
            ' later added as a copy recipient.
            Glb_MailVendedor = Reader.Item("emailvendedor").ToString
            cRowdtRpt("c_claveprodserv") = Reader.Item("c_claveprodserv").ToString
            cRowdtRpt("c_claveunidad") = Reader.Item("c_claveunidad").ToString
            cRowdtRpt("articulo") = Reader.Item("articulo").ToString
            cRowdtRpt("descripcion") = Reader.Item("descripcion").ToString
            cRowdtRpt("unidadvta") = Reader.Item("unidadvta").ToString
            cRowdtRpt("cantidad") = Reader.Item("cantidad").ToString
            cRowdtRpt("precioventa") = Reader.Item("precioventa").ToString
            cRowdtRpt("importeart") = Reader.Item("importe").ToString
            cRowdtRpt("ivaart") = Reader.Item("iva_art").ToString

            cRowdtRpt("impuesto") = Reader.Item("impuesto").ToString
            cRowdtRpt("impuestoart") = Reader.Item("impuestoArt").ToString
            cRowdtRpt("subtotalart") = Reader.Item("importe").ToString

            cRowdtRpt("subtotal") = Reader.Item("subtotal_doc").ToString
            cRowdtRpt("impuestos") = Reader.Item("impuesto_doc").ToString
            cRowdtRpt("total") = Reader.Item("total").ToString
            cRowdtRpt("Cfdi_TipoRelacion") = Reader.Item("Cfdi_TipoRelacion").ToString
            cRowdtRpt("CFDI_Rel") = Reader.Item("CFDI_Relacionados").ToString
            Dim xMsg, Pesos As String
            Pesos = ""

            Pesos = NumeroaPesos(Reader.Item("total"), Reader.Item("c_Moneda").ToString)
            cRowdtRpt("ImporteconLetra") = Pesos.Trim
            xMsg = ""
            xMsg = Reader.Item("cbb").ToString
            Dim imgAnterior As System.Drawing.Image = imgQR.Image
            ' The same QR image swap as in the print path: the previous image is disposed once the
            ' new one is set.
            imgQR.Image = GeneraQR(xMsg)
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
            cRowdtRpt("qr") = imgToByteConverter(imgQR.Image)
            dtRptCFDI_NCR.Rows.Add(cRowdtRpt)
        End While
        ' The table is complete before any address checks, so a missing user address still leaves
        ' it filled.
        Reader.Close()


        'VALIDACIONES 
        mail = Glb_MailUsuario
        ' Without an address for the current user, no message can be built and the method stops.
        If mail.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", vbCritical, "Imposible Continuar")
            Exit Sub
        End If

        mail = Glb_MailUsuario
        If mail.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la Factura y el XML por correo", vbCritical, "Imposible Continuar")
            Exit Sub
        End If
        ' password ends up holding the user's address, and that value is what gets copied at 447.
        password = Glb_MailUsuario

        'Creamos el objeto del MAIL
        Dim correo As New MailMessage(mail, mail)

        ' Sender is the account from sMailDWH, which is also the SMTP login below, while From
        ' keeps the user's address.
        correo.Sender = New System.Net.Mail.MailAddress(sMailDWH.Trim)
        Asunto = sDocto & " " & sDocumento
        sConcepto = ""
        correo.Subject = Asunto
        correo.Body = "Envio de " & sDocto & " Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "

        ' The two-argument constructor put the user's own address in To; removing it leaves To
        ' with only the selected contacts added below, or the user alone when none is picked,
        ' while From still shows the user.
        correo.To.RemoveAt(0)

        ' iContactosSeleccionados counts the entries in Glb_ContactosEmail to read, from index 0
        ' to count minus 1. The user and, if present, the seller are copied.
        If iContactosSeleccionados > 0 Then
            correo.CC.Add(password)
            If Len(Trim(Glb_MailVendedor)) > 0 Then correo.CC.Add(Glb_MailVendedor)
            ' Blank entries are left out of To but still appear in the confirmation list as an
            ' empty slot. For two contacts, "a@x" and "", the prompt shows "a@x;;" and To holds
            ' only a@x.
            While xPosCorreos <= iContactosSeleccionados - 1
                sContactos = sContactos & Glb_ContactosEmail(xPosCorreos).Trim & ";"

                If Len(Trim(Glb_ContactosEmail(xPosCorreos))) > 0 Then
                    correo.To.Add(Glb_ContactosEmail(xPosCorreos).Trim)
                End If
                xPosCorreos = xPosCorreos + 1
            End While
            If iContactosSeleccionados > 0 Then
                ' Answering No drops the message without sending, so nothing is attached.
                If MsgBox("Se enviara el correo a los suiguientes destinatarios: " & sContactos, vbInformation + vbYesNo, "Deseas Continuar?") = vbNo Then Exit Sub

            End If
        ElseIf iContactosSeleccionados = 0 Then

            ' With no contacts chosen, the user can send only to themself. Answering No stops
            ' here.
            If MsgBox("No seleccionaste ningun contacto,deseas enviar la " & sDocto & " unicamente al usuario actual ?", vbYesNo + vbQuestion, "Envio de Correo Electronico") = vbNo Then Exit Sub
            correo.To.Add(mail)

        Else
            ' A negative count sends nothing.
            Exit Sub
        End If

        Dim sXmlFactura As String
        ' The stamped XML is fetched by key and attached as UTF-8 bytes from memory. The file name
        ' comes from the field Movimiento, not from Cve_DoctoNCR.
        sXmlFactura = CfdiTimbrar.DescargarXML(Cve_DoctoNCR.Trim)

        'Nota: Leyéndolo como byte
        Dim byteData As Byte() = System.Text.Encoding.UTF8.GetBytes(sXmlFactura)
        Dim stream As Stream = New MemoryStream(byteData)
        correo.Attachments.Add(New System.Net.Mail.Attachment(stream, Movimiento & ".XML"))

        'Se genera el Reporte en PDF para adjuntarlo al correo: 
        Dim TpReporte As New FrmReporte
        ' The layout name adds Glb_Prefijo_Reporte, so the emailed PDF may use a different layout
        ' file from the one printed by CmdReporte_Click.
        NombreReporteCrystal = "CFDI33_B_" & Glb_Prefijo_Reporte & ".rpt"
        Reporte.Load(Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        Reporte.SetDataSource(dtRptCFDI_NCR)
        ' The report is exported to an in-memory PDF. With key NC100, the file is named "PDF y XML
        ' de Nota CargoNC100.pdf", with no space before the key.
        correo.Attachments.Add(New System.Net.Mail.Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), sDocto & Cve_DoctoNCR.Trim & ".pdf"))


        ' The host comes from sDominioMail, the connection uses SSL, and the login is sMailDWH
        ' with sPassDWHMail, both trimmed.
        Dim smtp As New SmtpClient(sDominioMail)
        smtp.Port = 26
        correo.IsBodyHtml = True
        smtp.EnableSsl = True
        smtp.Credentials = New System.Net.NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
        ' Send blocks until the server answers. A failure jumps to L1, so the success box is not
        ' shown.
        smtp.Send(correo)
        ' Disposing the message also releases its attachments and their streams.
        correo.Dispose()
        smtp.Dispose()

        MessageBox.Show("📤 ¡Correo enviado correctamente al cliente! 🎉 " & vbCrLf & "Gracias por usar el sistema. 😊", "Confirmación de Envío", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Exit Sub
' Releases the mail objects before reporting the error.
L1:
        If correo IsNot Nothing Then correo.Dispose()
        If smtp IsNot Nothing Then smtp.Dispose()
        MsgBox(Err.Description, vbOKOnly, "Error al intentar enviar cotizacion por correo")
    End Sub

    Public Sub ResetTABS()
        ' Actions 1 to 4 open the capture tab; otherwise AccionPedidoVenta 0 opens the query tab, and
        ' any other case leaves the tab unchanged.
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Or
            AccionPedidoVenta = 3 Or
            AccionPedidoVenta = 4 Then


            ' iSelectTab is set to 1 in both branches.
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)
        ElseIf AccionPedidoVenta = 0 Then
            iSelectTab = 1
            SSTab.SelectTab(TabConsulta)

        End If
    End Sub

    ''' <summary>
    ''' Looks up the typed client id when the box loses focus. An empty box clears the name instead
    ''' of querying.
    ''' </summary>
    Private Sub TxtClienteConsulta_LostFocus(sender As Object, e As EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length <= 0 Then
            TxtNombreClienteConsulta.Text = ""
            Exit Sub
        End If
        ' The lookup result is read back from Glb_NombreCliente. Under Resume Next, a failing
        ' lookup still lets the next line run with whatever that global holds.
        CLI_SP_TraerDatosxCliente(TxtClienteConsulta.Text)
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
    End Sub
End Class
