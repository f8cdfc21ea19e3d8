' Handles clicks on the document grid, and prints or emails the selected document's stamped
' report. A grid click reads the row's key into the form field Cve_DoctoNCR and fetches that
' document's status array. Depending on the column, it then posts or cancels the document, opens
' an authorization request, or shows an accounting entry. CmdReporte_Click and EnviarNCR both
' clear and refill the shared table dtRptCFDI_NCR from the same stored-procedure reader and bind
' it to the shared Crystal Reports object Reporte: the first shows it on screen, the second
' exports it as a PDF attachment. EnviarNCR uses whatever Cve_DoctoNCR, Movimiento and the
' contact-selection globals hold when it is called, so those must be set first.
Imports Newtonsoft
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient


Partial Public Class frmNotaCredito_Indirecta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Routes a cell click by column name. The status array from DameEstatusCLI_EdoCta is read by
    ''' position: element 0 equal to "0" means the document was not found, 1 is the capture or
    ''' posting state, 2 the document type, 3 the authorization flag and 4 the pending action.
    ''' </summary>
    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        ' Any runtime error in this handler, such as a null cell value hitting ToString, jumps to
        ' the label at the end, which only shows the message.
        On Error GoTo Err_Grid_CellContentClick
        Dim rowX As Integer
        Dim sPoliza As String
        Dim sTipo_Documento As String
        Dim sTipoDcto As String
        Dim sResp() As String

        ' RowIndex is -1 when the header is clicked, so the check below ignores header clicks.
        rowX = e.RowIndex

        If rowX >= 0 Then

            ' The key comes from the current cell's row, while the authorization branch below
            ' reads its other fields through rowX.
            Cve_DoctoNCR = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString)

            sResp = Conexiones.DameEstatusCLI_EdoCta(Cve_DoctoNCR)
            If sResp(0) = "0" Then
                MsgBox("No se ha podido localizar informacion para la cotizacion : " & Cve_DoctoNCR, MsgBoxStyle.Exclamation, "Error al verificar datos de cotizacion")
                Exit Sub
            End If

            sTipoDcto = sResp(1)
            sTipo_Documento = sResp(2)
            ' sAutorizado and sAccion are form-level fields, not locals, so every click overwrites
            ' them with the clicked document's values.
            sAutorizado = sResp(3)
            sAccion = sResp(4)

            If Grid.CurrentCell.RowIndex <= (Grid.Rows.Count - 1) And Grid.Rows.Count >= 1 Then

                ' Column names are upper-cased and trimmed before comparing, so a designer name
                ' such as ColAccion matches "COLACCION".
                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then

                    ' The action column acts only on documents whose type is "NCI". Any other type
                    ' leaves the click with no effect.
                    If sTipo_Documento.Trim.ToUpper <> "NCI" Then
                        Exit Sub
                    End If
                    ' The action text is compared exactly and case-sensitively. A value other than
                    ' "ACTUALIZAR" or "CANCELAR" does nothing.
                    Select Case sAccion

                        Case "ACTUALIZAR" 'ACTUALIZACION DE NOTA DE CARGO
                            'VERIFICAR SI YA SE TIENE ACTUALIZADO EL DOCUMENTO

                            If sTipoDcto.Trim.ToUpper = "CAPTURA" Then
                                ' Posting requires the CAPTURA state and an authorization flag of
                                ' exactly "SI" after trimming. The cancel branch, by contrast,
                                ' also upper-cases the flag.
                                If sAutorizado.ToString.Trim = "SI" Then
                                    If MsgBox("¿Deseas Actualizar la " & sTipo_Documento & " " & sTipoDcto & "? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Actualizar " & sTipo_Documento) = MsgBoxResult.No Then
                                        Exit Sub
                                    End If
                                    Dim sResp2(2) As String
                                    ' Val of the first returned element decides the outcome. Zero
                                    ' counts as success and reloads the grid through RellenaGrid,
                                    ' and any other number shows the failure message.
                                    sResp2 = Conexiones.CLI_SP_GeneraNCreditoIAutorizada(Cve_DoctoNCR)
                                    If Val(sResp2(0)) = 0 Then
                                        MsgBox("Se Actualizo la " & sTipo_Documento & " " & Cve_DoctoNCR & " Correctamente", MsgBoxStyle.Information, "Actualizacion de " & sTipo_Documento)
                                        RellenaGrid()
                                    Else
                                        MsgBox("La " & sTipo_Documento & " no pudo Actualizarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Exclamation, "Actualizacion de " & sTipo_Documento)
                                    End If
                                End If
                            End If

                        ' Cancelling checks only the authorization flag, in any letter case, and
                        ' does not look at the capture or posting state.
                        Case "CANCELAR"

                            'VERIFICAR SI YA SE TIENE ACTUALIZADO EL DOCUMENTO


                            If UCase(Trim(sAutorizado)) = "SI" Then
                                If MsgBox("Deseas Cancelar  el Documento : " & Trim(Cve_DoctoNCR) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = MsgBoxResult.No Then Return
                                Dim ObsCancelacion As String
                                ' InputBox returns an empty string when the user presses Cancel,
                                ' so the empty-reason check below also handles a dismissed box.
                                ObsCancelacion = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " & Cve_DoctoNCR.Trim)
                                If ObsCancelacion.Trim.Length = 0 Then
                                    MsgBox("La operacion solicitada ha sido cancelada ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                                    Return
                                End If

                                ' The trimmed reason may be at most 200 characters. For example,
                                ' 201 characters is rejected and the user must start the
                                ' cancellation again.
                                If ObsCancelacion.Trim.Length > 200 Then
                                    MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                                    Return
                                End If

                                ' The cancel call returns a Boolean. On True the grid is reloaded,
                                ' and on False this code shows no message.
                                If Conexiones.CLI_SP_CancelaNotaCreditoINCargo(Cve_DoctoNCR.Trim, ObsCancelacion.Trim) Then
                                    MsgBox("El movimiento " & Cve_DoctoNCR.Trim & " se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
                                    RellenaGrid()
                                End If
                            End If
                    End Select

                ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLAUTORIZADO" Then

                    ' The authorization column acts only on documents whose type is exactly "NOTA
                    ' CREDITO" after trimming and upper-casing.
                    If sTipo_Documento.Trim.ToUpper <> "NOTA CREDITO" Then
                        Exit Sub
                    End If
                    Select Case sAccion

                        Case "ACTUALIZAR"
                            ' A request is offered only while the document is still in CAPTURA and
                            ' its flag is PEND.
                            If UCase(Trim(sTipoDcto)) = "CAPTURA" And UCase(Trim(sAutorizado)) = "PEND" Then
                                ' An earlier pending request for the same key, table and action
                                ' does not block a new one; it only asks the user to confirm
                                ' sending another.
                                If ExisteCliSolicitudAutorizacion(Cve_DoctoNCR, "CLI_EdoCta", "ACTUALIZAR") Then
                                    If MsgBox("Ya existe una Solicitud de Autorizacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud de Autorizacion ") = MsgBoxResult.No Then
                                        Exit Sub
                                    End If
                                End If

                                ' The default instance of the request form is filled field by
                                ' field from the clicked row, plus the fixed table name CLI_EdoCta
                                ' and department CONTROL, before it is shown modally.
                                FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "ACTUALIZAR"
                                FrmCliSolicitaAutorizacion.txtDocumento.Text = Grid.Rows(rowX).Cells("ColTipoDocto").Value
                                FrmCliSolicitaAutorizacion.txtId_Cliente.Text = Grid.Rows(rowX).Cells("ColCliente").Value
                                FrmCliSolicitaAutorizacion.TxtCliente.Text = Grid.Rows(rowX).Cells("ColNombreCliente").Value
                                FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(rowX).Cells("ColSucursal").Value
                                FrmCliSolicitaAutorizacion.txtTotal.Text = Grid.Rows(rowX).Cells("ColTotal").Value
                                FrmCliSolicitaAutorizacion.txtTabla.Text = "CLI_EdoCta"
                                FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "CONTROL"
                                FrmCliSolicitaAutorizacion.txtMovimiento.Text = Cve_DoctoNCR
                                FrmCliSolicitaAutorizacion.txtConcepto.Text = Grid.Rows(rowX).Cells("ColConcepto").Value
                                ' The request timestamp uses a day/month/year 24-hour format, for
                                ' example 05/03/2024 14:07:09 style text.
                                FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                                FrmCliSolicitaAutorizacion.Opacity = 0.9
                                FrmCliSolicitaAutorizacion.ShowDialog()

                            End If
                    End Select
                ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then
                    ' Each of the two entry columns reads its own cell. A blank value means there
                    ' is nothing to show, and the viewer is not opened.
                    If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                        sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                    Else
                        sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)
                    End If
                    If Trim(sPoliza) = "" Then
                        Exit Sub
                    End If

                    ' The viewer's default instance is shown in query mode for the current company
                    ' and entry. Setting it to Nothing afterwards makes the next access create a
                    ' fresh instance.
                    With frmVerCtbPoliza
                        .CmbEmpresa.Text = NetVariables.Glb_Id_Empresa
                        .TxtPoliza.Text = sPoliza
                        .TxtAccion.Text = "CONSULTA"
                        .ShowDialog()
                        .Close()
                    End With
                    frmVerCtbPoliza = Nothing
                End If
            End If
        End If
        ' Keeps the normal path from falling into the error label below.
        Exit Sub

Err_Grid_CellContentClick:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number.ToString)

    End Sub

    ''' <summary>
    ''' Prints only documents whose state, element 1 of the status array, is "ACTUALIZAD". Any other
    ''' state shows a message instead of a report.
    ''' </summary>
    Private Sub CmdReporte_Click(sender As Object, e As EventArgs) Handles CmdReporte.Click
        Dim rowX As Integer
        Dim fReporte As FrmReporte
        Dim sCve_Docto As String
        Dim sTipoDcto As String
        Dim sCliente As String
        Dim sTipo_Documento As String
        Dim cbb As String
        Dim sResp() As String
        Dim rs As SqlDataReader = Nothing

        On Error GoTo Err_cmdPrint_Click

        ' With an empty grid CurrentRow is Nothing, and the resulting error goes to the handler at
        ' the end.
        rowX = Grid.CurrentRow.Index

        If rowX < 0 Then
            Exit Sub
        End If

        sCve_Docto = Grid.Rows(rowX).Cells("ColCve_Documento").Value
        sCliente = Grid.Rows(rowX).Cells("ColCliente").Value

        sResp = DameEstatusCLI_EdoCta(sCve_Docto)
        sTipoDcto = sResp(1)
        sTipo_Documento = sResp(2)
        If UCase(Trim(sTipoDcto)) = "ACTUALIZAD" Then


            ' The reader returns one row per line item, each repeating the header data. Every
            ' reader row becomes one DataRow in the report table.
            rs = SP_ReporteCFDI_33_B(sCve_Docto)

            ' Clearing first keeps rows of a previously printed document out of this report.
            dtRptCFDI_NCR.Rows.Clear()

            While rs.Read
                Dim fila As DataRow

                fila = dtRptCFDI_NCR.NewRow
                fila("versionCFDI") = rs("version_cfdi").ToString
                fila("uuid") = rs("uuid").ToString
                fila("fechatimbrado") = rs("fechatimbrado").ToString
                fila("sellocfd") = rs("sellocfd").ToString
                fila("sellosat") = rs("sellosat").ToString
                fila("nocertificado") = rs("nocertificado").ToString
                fila("nocertificadosat") = rs("nocertificadosat").ToString
                fila("cadenasat") = rs("cadenasat").ToString
                fila("nombreempresa") = rs("nombreempresa").ToString
                fila("detalle1") = rs("detalle1").ToString
                fila("telefonoempresa") = rs("telefonoempresa").ToString
                fila("detalle2") = rs("detalle2").ToString
                fila("rfcempresa") = rs("rfcempresa").ToString
                fila("lugarexpedicion") = rs("lugarexpedicion").ToString
                fila("regimenfiscal") = rs("regimenfiscal").ToString
                fila("usocfdi") = rs("usocfdi").ToString
                fila("metodopago") = rs("metodopago").ToString
                fila("formapago") = rs("formapago").ToString
                fila("noctapago") = rs("noctapago").ToString
                fila("moneda") = rs("moneda").ToString
                fila("tcambio") = rs("tcambio").ToString
                fila("observaciones") = rs("observaciones").ToString
                fila("tipodocto") = rs("tipodocto").ToString
                fila("seriefiscal") = rs("seriefiscal").ToString
                fila("folio") = rs("folio").ToString
                ' The date is formatted here as text rather than copied, so the report receives it
                ' already shaped as day/month/year with time.
                fila("fecha") = Format(rs("fecha"), "dd/MM/yyyy HH:mm:ss")
                fila("movimiento") = sCve_Docto
                fila("id_cliente") = rs("id_cliente").ToString
                fila("nombre") = rs("nombre").ToString
                fila("regimen_cliente") = rs("cli_RegimenFiscal").ToString
                fila("rfc") = rs("rfc").ToString
                fila("direccion") = rs("direccion").ToString
                fila("entrecalles") = rs("entrecalles").ToString
                fila("colonia") = rs("colonia").ToString
                fila("ciudad") = rs("ciudad").ToString
                fila("edo") = rs("edo").ToString
                fila("pais") = rs("pais").ToString
                fila("cp") = rs("cp").ToString
                fila("concepto") = rs("concepto").ToString
                fila("id_vendedor") = rs("id_vendedor").ToString
                fila("nombrevendedor") = rs("nombrevendedor").ToString
                fila("emailvendedor") = rs("emailvendedor").ToString
                fila("c_claveprodserv") = rs("c_claveprodserv").ToString
                fila("c_claveunidad") = rs("c_claveunidad").ToString
                fila("articulo") = rs("articulo").ToString
                fila("descripcion") = rs("descripcion").ToString
                fila("unidadvta") = rs("unidadvta").ToString
                fila("cantidad") = rs("cantidad").ToString
                ' Unit price, line amount, line subtotal and subtotal all take the same "importe"
                ' column, and "impuestos" repeats the line tax.
                fila("precioventa") = rs("importe").ToString
                fila("importeart") = rs("importe").ToString
                fila("ivaart") = rs("iva_art").ToString
                fila("impuesto") = rs("impuesto").ToString
                fila("impuestoart") = rs("impuestoArt").ToString
                fila("subtotalart") = rs("importe").ToString
                fila("subtotal") = rs("importe").ToString
                fila("impuestos") = rs("impuestoArt").ToString
                fila("total") = rs("total").ToString
                fila("Cfdi_TipoRelacion") = rs("Cfdi_TipoRelacion").ToString
                fila("CFDI_Rel") = rs("CFDI_Relacionados").ToString

                Dim MiMonto As String = ""
                ' NumeroaPesos turns the total into words using the currency code from c_Moneda,
                ' and the result is trimmed before storing.
                MiMonto = NumeroaPesos(rs("total"), rs("c_Moneda").ToString)
                fila("ImporteconLetra") = MiMonto.Trim

                cbb = rs("cbb").ToString
                ' The picture box's previous QR image is disposed after replacement, so only one
                ' image stays alive. When the loop ends, the box holds the last row's QR.
                Dim imgAnterior As System.Drawing.Image = imgQR.Image
                imgQR.Image = Conexiones.GeneraQR(cbb)
                If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
                ' Both images are stored as bytes in the table's qr and logo columns, and every
                ' row carries its own copy.
                fila("qr") = imgToByteConverter(imgQR.Image)
                fila("logo") = imgToByteConverter(MdiPrincipal.PicLogo.Image)
                dtRptCFDI_NCR.Rows.Add(fila)

            End While
            ' The reader is closed before the report is built, because the report reads only from
            ' dtRptCFDI_NCR.
            rs.Close()


            fReporte = New FrmReporte
            ' The report path is built from the reports root, the module folder and this fixed
            ' file name.
            NetVariables.NombreReporteCrystal = "CFDI33_B.rpt"
            Reporte.Load(IO.Path.Combine(NetVariables.GlbRutaAccesoReportes, NetVariables.Glb_Modulo, NetVariables.NombreReporteCrystal))
            ' Reporte is shared with EnviarNCR, which reloads it with a different file. Each
            ' caller must therefore Load before SetDataSource.
            Reporte.SetDataSource(dtRptCFDI_NCR)
            fReporte.Visor.ReportSource = Reporte
            fReporte.WindowState = FormWindowState.Maximized
            fReporte.Show()
        Else
            MsgBox("La cotizacion no presenta un estatus Actualizado, imposible generar impresion", MsgBoxStyle.Information, "Impresion de Cotizacion")
        End If


        Exit Sub
Err_cmdPrint_Click:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar generar el reporte")
        ' If an error happened mid-read, the reader may still be open, so it is closed here.
        If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()

    End Sub

    ''' <summary>
    ''' Regenerates the stamping text file for the selected row. A stored procedure builds the text,
    ''' and SP_GeneraTXTPAC writes it. Rows typed COTIZACION are skipped silently.
    ''' </summary>
    Private Sub cmdRegenerarTXT_Click(sender As Object, e As EventArgs) Handles cmdRegenerarTXT.Click
        Dim sCadenaTXT As String
        Dim rowX As Integer
        Dim sCve_Docto As String

        rowX = Grid.CurrentRow.Index

        If rowX >= 0 Then
            sCve_Docto = Grid.Rows(rowX).Cells("ColCve_Documento").Value

            If Grid.Rows(rowX).Cells("ColTipoDocto").Value.ToString.Trim.ToUpper = "COTIZACION" Then
                Exit Sub
            End If

            sCadenaTXT = SP_GeneraCadenaTXTPAC(sCve_Docto)
            ' An empty string from the stored procedure stops the process with a message, before
            ' any file is written.
            If sCadenaTXT.Trim.Length <= 0 Then
                MsgBox("La cadena  del archivo txt no regreso ningun valor, imposible generar archivo para timbrar documento ,verifique SP", vbInformation, "Cadena vacia SP_Genera_TXT_Factura")
                Exit Sub
            End If

            ' SP_GeneraTXTPAC reports success as a Boolean. Only False produces a message, and
            ' success is silent.
            If SP_GeneraTXTPAC(sCadenaTXT, sCve_Docto) = False Then
                MsgBox("Error al intentar generar el archivo para PAC txt", vbInformation, "Error SP_GeneraTXTPAC")
            End If
        End If
    End Sub

    Private Sub GridArti_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)

    End Sub

    Sub TotalesCotizacion()

    End Sub

    ''' <summary>
    ''' Errors are ignored here. After the selection dialog closes, the text boxes take whatever
    ''' Glb_IdCliente and Glb_NombreCliente hold, and focus moves to the refresh button.
    ''' </summary>
    Private Sub BtnBuscaClienteConsulta_Click(sender As Object, e As EventArgs) Handles BtnBuscaClienteConsulta.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    ''' <summary>
    ''' Emails the report PDF and the document's XML for the document in Cve_DoctoNCR, so a grid
    ''' click must have set that field first. The report rows are built the same way as in
    ''' CmdReporte_Click.
    ''' </summary>
    Sub EnviarNCR()
        Dim vFolio As String
        On Error GoTo Err_EnviarNCR

        Dim rs As SqlDataReader
        Dim fila As DataRow

        Dim fReporte As FrmReporte
        Dim sMailVendedor As String
        Dim iCP As Integer
        Dim TextoContactos As String
        Dim sTitulo As String

        Dim sVendedor As String
        Dim cbb As String

        sMailVendedor = ""
        TextoContactos = ""
        iCP = 0
        sTitulo = "PDF y XML de Nota Cargo"

        ' The same reader as printing is used, but it is keyed by the form field rather than the
        ' selected row.
        rs = SP_ReporteCFDI_33_B(Cve_DoctoNCR)

        dtRptCFDI_NCR.Rows.Clear()
        While rs.Read

            fila = dtRptCFDI_NCR.NewRow
            fila("uuid") = rs("uuid").ToString
            fila("fechatimbrado") = rs("fechatimbrado").ToString
            fila("sellocfd") = rs("sellocfd").ToString
            fila("sellosat") = rs("sellosat").ToString
            fila("nocertificado") = rs("nocertificado").ToString
            fila("nocertificadosat") = rs("nocertificadosat").ToString
            fila("cadenasat") = rs("cadenasat").ToString
            fila("nombreempresa") = rs("nombreempresa").ToString
            fila("detalle1") = rs("detalle1").ToString
            fila("telefonoempresa") = rs("telefonoempresa").ToString
            fila("detalle2") = rs("detalle2").ToString
            fila("rfcempresa") = rs("rfcempresa").ToString
            fila("lugarexpedicion") = rs("lugarexpedicion").ToString
            fila("regimenfiscal") = rs("regimenfiscal").ToString
            fila("usocfdi") = rs("usocfdi").ToString
            fila("metodopago") = rs("metodopago").ToString
            fila("formapago") = rs("formapago").ToString
            fila("noctapago") = rs("noctapago").ToString
            fila("moneda") = rs("moneda").ToString
            fila("tcambio") = rs("tcambio").ToString
            fila("observaciones") = rs("observaciones").ToString
            fila("tipodocto") = rs("tipodocto").ToString
            fila("seriefiscal") = rs("seriefiscal").ToString
            fila("folio") = rs("folio").ToString
            ' vFolio is overwritten on every row, so the subject uses the last row's series and
            ' folio joined by a space, for example series A and folio 15 give "A 15".
            vFolio = rs("seriefiscal").ToString & " " & rs("folio").ToString
            fila("fecha") = Format(rs("fecha"), "dd/MM/yyyy HH:mm:ss")
            fila("movimiento") = Cve_DoctoNCR
            fila("id_cliente") = rs("id_cliente").ToString
            fila("nombre") = rs("nombre").ToString
            fila("rfc") = rs("rfc").ToString
            fila("direccion") = rs("direccion").ToString
            fila("entrecalles") = rs("entrecalles").ToString
            fila("colonia") = rs("colonia").ToString
            fila("ciudad") = rs("ciudad").ToString
            fila("edo") = rs("edo").ToString
            fila("pais") = rs("pais").ToString
            fila("cp") = rs("cp").ToString
            fila("concepto") = rs("concepto").ToString
            fila("id_vendedor") = rs("id_vendedor").ToString
            fila("nombrevendedor") = rs("nombrevendedor").ToString
            fila("emailvendedor") = rs("emailvendedor").ToString
            ' The global ends up holding the seller email of the last row, and it is added to CC
            ' once when contacts are selected.
            Glb_MailVendedor = rs("emailvendedor").ToString
            fila("c_claveprodserv") = rs("c_claveprodserv").ToString
            fila("c_claveunidad") = rs("c_claveunidad").ToString
            fila("articulo") = rs("articulo").ToString
            fila("descripcion") = rs("descripcion").ToString
            fila("unidadvta") = rs("unidadvta").ToString
            fila("cantidad") = rs("cantidad").ToString
            fila("precioventa") = rs("importe").ToString
            fila("importeart") = rs("importe").ToString
            fila("ivaart") = rs("iva_art").ToString
            fila("impuesto") = rs("impuesto").ToString
            fila("impuestoart") = rs("impuestoArt").ToString
            fila("subtotalart") = rs("importe").ToString
            fila("subtotal") = rs("importe").ToString
            fila("impuestos") = rs("impuestoArt").ToString
            fila("total") = rs("total").ToString
            fila("Cfdi_TipoRelacion") = rs("Cfdi_TipoRelacion").ToString
            fila("CFDI_Rel") = rs("CFDI_Relacionados").ToString

            Dim MiMonto As String = ""
            MiMonto = NumeroaPesos(rs("total"), rs("c_Moneda").ToString)
            fila("ImporteconLetra") = MiMonto.Trim

            cbb = rs("cbb").ToString
            Dim imgAnterior As System.Drawing.Image = imgQR.Image
            imgQR.Image = Conexiones.GeneraQR(cbb)
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
            fila("qr") = imgToByteConverter(imgQR.Image)

            dtRptCFDI_NCR.Rows.Add(fila)

        End While
        rs.Close()

        ' Both checks below test Glb_MailUsuario, so a user without an address stops before any
        ' mail object is created.
        sVendedor = Glb_MailUsuario

        If sVendedor.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", vbOKOnly + vbCritical, "Imposible Continuar")
            Exit Sub
        End If

        sMailVendedor = Glb_MailUsuario
        If sMailVendedor.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la Factura y el XML por correo", vbOKOnly + vbCritical, "Imposible Continuar")
            Exit Sub
        End If

        Dim EmailCliente As String
        ' EmailCliente holds the current user's address, not a customer's. That address is what
        ' goes to CC, or to To when no contact is selected.
        EmailCliente = Glb_MailUsuario

        ' The user's address fills both From and To here.
        Dim mensajeCorreo As New System.Net.Mail.MailMessage(sMailVendedor, sMailVendedor)

        ' The Sender header uses the same account whose credentials authenticate the SMTP session
        ' further down.
        mensajeCorreo.Sender = New System.Net.Mail.MailAddress(sMailDWH.Trim)
        mensajeCorreo.Subject = sTitulo & " " & vFolio

        mensajeCorreo.Body = "Envio de " & sTitulo & " Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "

        ' The MailMessage constructor needs a non-empty To address, so the user's own address
        ' fills it and is removed here; from then on the user receives the mail only through the
        ' CC added below, or through To when no contact is selected.
        mensajeCorreo.To.RemoveAt(0)
        ' Contacts Glb_ContactosEmail(0) through index count minus one go to To. Blank entries are
        ' skipped in To but still add ";" to the confirmation text; for example, two entries with
        ' the second blank show the first address followed by ";;".
        If iContactosSeleccionados > 0 Then
            mensajeCorreo.CC.Add(EmailCliente)
            If Len(Trim(Glb_MailVendedor)) > 0 Then
                mensajeCorreo.CC.Add(Glb_MailVendedor)
            End If

            While iCP <= iContactosSeleccionados - 1
                TextoContactos = TextoContactos & Glb_ContactosEmail(iCP).Trim & ";"

                If Len(Trim(Glb_ContactosEmail(iCP))) > 0 Then
                    mensajeCorreo.To.Add(Glb_ContactosEmail(iCP).Trim)
                End If

                iCP = iCP + 1
            End While
            If iContactosSeleccionados > 0 Then
                If MsgBox("Se enviara el correo a los suiguientes destinatarios: " & TextoContactos, vbYesNo + vbInformation, "Deseas Continuar?") = vbNo Then
                    Exit Sub
                End If
            End If
        ElseIf iContactosSeleccionados = 0 Then
            If MsgBox("No seleccionaste ningun contacto,deseas enviar la " & sTitulo & " unicamente al usuario actual ?", vbYesNo + vbQuestion, "Envio de Correo Electronico") = vbNo Then
                Exit Sub
            End If
            mensajeCorreo.To.Add(EmailCliente)
        Else
            Exit Sub
        End If

        ' The XML text is downloaded for the trimmed key, encoded as UTF-8 into a memory stream,
        ' and attached under a name taken from the Movimiento field.
        Dim xmlContenido As String = CfdiTimbrar.DescargarXML(Cve_DoctoNCR.Trim)
        Dim bContenidoArchivo As Byte() = System.Text.Encoding.UTF8.GetBytes(xmlContenido)
        Dim datos As New IO.MemoryStream(bContenidoArchivo)
        mensajeCorreo.Attachments.Add(New System.Net.Mail.Attachment(datos, Movimiento & ".XML"))


        fReporte = New FrmReporte
        ' The email uses a report file whose name includes Glb_Prefijo_Reporte, which differs from
        ' the fixed file used by CmdReporte_Click.
        NetVariables.NombreReporteCrystal = "CFDI33_B_" & Glb_Prefijo_Reporte & ".rpt"
        Reporte.Load(IO.Path.Combine(NetVariables.GlbRutaAccesoReportes, NetVariables.Glb_Modulo, NetVariables.NombreReporteCrystal))
        Reporte.SetDataSource(dtRptCFDI_NCR)
        ' The PDF is exported to a stream and attached as the title plus the trimmed key plus
        ' ".pdf".
        mensajeCorreo.Attachments.Add(New System.Net.Mail.Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), sTitulo & Cve_DoctoNCR.Trim & ".pdf"))

        ' The SMTP host comes from NetVariables.sDominioMail. SSL is on, and the login uses the
        ' sMailDWH account and password.
        Dim smtp As New System.Net.Mail.SmtpClient(NetVariables.sDominioMail)
        smtp.Port = 26
        mensajeCorreo.IsBodyHtml = True

        smtp.EnableSsl = True
        smtp.Credentials = New System.Net.NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
        smtp.Send(mensajeCorreo)
        ' Disposing the message also disposes its attachments and their streams. The SMTP client
        ' is released next.
        mensajeCorreo.Dispose()
        smtp.Dispose()

        Exit Sub
Err_EnviarNCR:
        MsgBox(Err.Description, vbOKOnly, "Error al intentar enviar cotizacion por correo")
        ' After a failure, whichever of the message and client exist are disposed before leaving.
        If mensajeCorreo IsNot Nothing Then mensajeCorreo.Dispose()
        If smtp IsNot Nothing Then smtp.Dispose()

    End Sub

    Sub ResetTABS()
        ' Action values 1 to 4 open the capture tab. Otherwise the consult tab is chosen only when
        ' AccionPedidoVenta is 0, and any other value leaves the tab unchanged.
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Or AccionPedidoVenta = 3 Or AccionPedidoVenta = 4 Then
            ' iSelectTab is set to 1 in both tab-changing branches.
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)
        Else
            If AccionPedidoVenta = 0 Then
                iSelectTab = 1
                SSTab.SelectTab(TabConsulta)
            End If
        End If
    End Sub

    ''' <summary>
    ''' An empty client code clears the name. Otherwise the client lookup runs, and the name box
    ''' takes NetVariables.Glb_NombreCliente. Errors are ignored, so a failed lookup shows whatever
    ''' that global already held.
    ''' </summary>
    Private Sub TxtClienteConsulta_LostFocus(sender As Object, e As EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length <= 0 Then
            TxtNombreClienteConsulta.Text = ""
            Exit Sub
        End If
        CLI_SP_TraerDatosxCliente(TxtClienteConsulta.Text)
        TxtNombreClienteConsulta.Text = NetVariables.Glb_NombreCliente
    End Sub

End Class
