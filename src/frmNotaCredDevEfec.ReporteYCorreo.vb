' Handles the grid, buttons and query controls of a credit-note form. A cell click looks up the
' row's document status with DameEstatusCLI_EdoCta and, depending on the column, confirms an
' update or a cancellation reason, opens an authorization request, or shows an accounting policy.
' CmdReporte_Click and EnviarNCR both refill the shared table dtRptCFDI_NCR from
' SP_ReporteCFDI_33_B, draw a QR image for each row and bind the table to the shared Reporte
' object. The report button shows that report on screen, while EnviarNCR exports it to PDF and
' mails it with the stamped XML. Cve_DoctoNCR is form-level state: the grid click and the report
' button set it, and EnviarNCR reads it, so EnviarNCR works on whichever document was chosen last.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Partial Public Class frmNotaCredDevEfec
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts on the clicked cell by column name. The status array from DameEstatusCLI_EdoCta is read
    ''' by position: element 0 equal to "0" means the document was not found, and elements 1 to 4
    ''' hold category, document type, authorization flag and action. sAutorizado and sAccion are
    ''' form-level fields, so they keep the last clicked document's values after this handler
    ''' returns.
    ''' </summary>
    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        ' Any runtime error in this handler goes to Err_Grid, which shows the error number and
        ' description instead of ending the program.
        On Error GoTo Err_Grid
        Dim iRow As Integer
        Dim sCat As String
        Dim sTipoDocto As String
        Dim sPoliza As String


        ' A click on the header row gives a RowIndex of -1, so the check below skips it.
        iRow = e.RowIndex
        If iRow >= 0 Then
            ' The document key is read from the row of the current cell and kept in the form-level
            ' Cve_DoctoNCR, which EnviarNCR and the report code also use.
            Cve_DoctoNCR = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString)

            Dim aStatus() As String

            ' The status is read again from the database on every click, so decisions below use
            ' current values rather than the values shown in the grid.
            aStatus = DameEstatusCLI_EdoCta(Cve_DoctoNCR)
            If aStatus(0) = "0" Then
                MsgBox("No se ha podido localizar informacion para la cotizacion : " & Cve_DoctoNCR, MsgBoxStyle.Exclamation, "Error al verificar datos de cotizacion")
                Exit Sub
            Else
                sCat = aStatus(1)
                sTipoDocto = aStatus(2)
                sAutorizado = aStatus(3)
                sAccion = aStatus(4)
            End If


            ' This guard makes sure the current row index falls inside the grid and that the grid
            ' is not empty before any column is read.
            If Grid.CurrentCell.RowIndex <= Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then

                ' The action column only works for documents of type NCR_DEVEFEC. Any other type
                ' leaves the handler with no message.
                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then 'ACCION DE CONSULTA EN CAPTURA ACTUALIZAR DEVOLUCION EN EFECTIVO
                    If sTipoDocto.Trim.ToUpper <> "NCR_DEVEFEC" Then
                        Exit Sub
                    End If

                    '=========================================================================================
                    '=============================INICIO ACCION DE LA CAPTURA=================================
                    '=========================================================================================
                    Select Case sAccion
                        ' An update needs category CAPTURA, an authorization flag of exactly "SI"
                        ' (trimmed but case-sensitive here) and a Yes from the user. Any other
                        ' combination does nothing.
                        Case "ACTUALIZAR"
                            If sCat.Trim.ToUpper = "CAPTURA" Then
                                If sAutorizado.Trim = "SI" Then
                                    If MsgBox("¿Deseas Actualizar la " & sTipoDocto & " " & sCat & "? ", vbYesNo + vbQuestion, "Actualizar " & sTipoDocto) = vbNo Then
                                        Exit Sub
                                    Else
                                        Dim iRetornoActualizaDevEfec(2) As String
                                        Dim Valor As Double

                                        ' The stored procedure wrapper returns a string array, and
                                        ' its first element is the result code. Val turns it into
                                        ' a number: "0" gives 0 and takes the success branch,
                                        ' which reloads the grid. Val also gives 0 for text that
                                        ' does not start with a digit, so such a return takes the
                                        ' success branch too.
                                        iRetornoActualizaDevEfec = Conexiones.CLI_SP_GeneraNCR_DEVEFECAutorizada(Cve_DoctoNCR)
                                        Valor = Val(iRetornoActualizaDevEfec(0))

                                        If Valor = 0 Then
                                            MsgBox("Se Actualizo la " & sTipoDocto & " " & Cve_DoctoNCR & " Correctamente", MsgBoxStyle.Information, "Actualizacion de " & sTipoDocto)
                                            RellenaGrid()
                                        Else
                                            MsgBox("La " & sTipoDocto & " no pudo Actualizarse Correctamente, verifique informacion e intente nuevamente ", vbExclamation, "Actualizacion de " & sTipoDocto)
                                        End If
                                    End If
                                Else
                                    Exit Sub
                                End If
                            End If
                        ' For cancellation, the authorization flag is compared without regard to
                        ' case. After a Yes, the user must enter a reason of 1 to 200 characters
                        ' once trimmed.
                        Case "CANCELAR"

                            If UCase(Trim(sAutorizado)) = "SI" Then
                                If MsgBox("Deseas Cancelar  el Documento : " & Trim(Cve_DoctoNCR) & " ?", vbYesNo + vbQuestion, "Confirmar") = vbNo Then
                                    Exit Sub
                                Else
                                    Dim sCadena As String

                                    sCadena = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " & Cve_DoctoNCR.Trim, "")
                                    ' InputBox returns an empty string when the user presses
                                    ' Cancel, so Cancel and a blank reason both end the operation
                                    ' with the same message.
                                    If sCadena.Trim.Length = 0 Then
                                        MsgBox("La operacion solicitada ha sido cancelada ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                                        Exit Sub
                                    Else
                                        If sCadena.Trim.Length > 200 Then
                                            MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            Else
                                Exit Sub
                            End If
                    End Select
                    '=========================================================================================
                    '=============================FIN ACCION DE LA CAPTURA=================================
                    '=========================================================================================


                ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLAUTORIZADO" Then
                    ' The authorization column only works for NCREDITO documents, which is a
                    ' different type from the one the action column accepts.
                    If sTipoDocto.Trim.ToUpper <> "NCREDITO" Then
                        Exit Sub
                    Else
                        '=========================================================================================
                        '=============================INICIO ACCION DE LA AUTORIZACION============================
                        '=========================================================================================


                        Select Case sAccion
                            Case "ACTUALIZAR"
                                If UCase(Trim(sCat)) = "CAPTURA" Then
                                    ' A request is only prepared for a document whose category is
                                    ' CAPTURA and whose flag is PEND. If a pending request already
                                    ' exists in CLI_EdoCta for the action ACTUALIZAR, the user
                                    ' must confirm before another one is sent.
                                    If UCase(Trim(sAutorizado)) = "PEND" Then
                                        If ExisteCliSolicitudAutorizacion(Cve_DoctoNCR, "CLI_EdoCta", "ACTUALIZAR") Then
                                            If MsgBox("Ya existe una Solicitud de Autorizacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", vbYesNo + vbQuestion, "Solicitud de Autorizacion ") = vbNo Then
                                                Exit Sub
                                            End If
                                        End If
                                        ' The request form is filled from the clicked row (client,
                                        ' branch, total, concept) plus fixed values: table
                                        ' CLI_EdoCta and approving department CONTROL. It is then
                                        ' shown modally, so this handler waits until it closes.
                                        FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "ACTUALIZAR"
                                        FrmCliSolicitaAutorizacion.txtDocumento.Text = sTipoDocto
                                        FrmCliSolicitaAutorizacion.txtId_Cliente.Text = Grid.Rows(iRow).Cells("ColCliente").Value
                                        FrmCliSolicitaAutorizacion.TxtCliente.Text = Grid.Rows(iRow).Cells("ColNombreCliente").Value
                                        FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(iRow).Cells("ColSucursal").Value
                                        FrmCliSolicitaAutorizacion.txtTotal.Text = Grid.Rows(iRow).Cells("ColTotal").Value
                                        FrmCliSolicitaAutorizacion.txtTabla.Text = "CLI_EdoCta"
                                        FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "CONTROL"
                                        FrmCliSolicitaAutorizacion.txtMovimiento.Text = Cve_DoctoNCR
                                        FrmCliSolicitaAutorizacion.txtConcepto.Text = Trim(Grid.Rows(iRow).Cells("ColConcepto").Value) & " No. : " & Trim(Cve_DoctoNCR)
                                        ' The request timestamp uses the local clock in
                                        ' day/month/year, 24-hour format.
                                        FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                                        FrmCliSolicitaAutorizacion.Opacity = 0.90
                                        Call FrmCliSolicitaAutorizacion.ShowDialog()

                                    End If
                                End If
                        End Select

                        '=========================================================================================
                        '=============================FIN ACCION DE LA AUTORIZACION===============================
                        '=========================================================================================

                    End If
                ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or _
                        Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then

                    'Ver poliza asociada a cotizacion 
                    If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                        ' Two different columns can hold a policy. The clicked column decides
                        ' which cell supplies the policy key.
                        sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                    Else
                        sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)
                    End If
                    ' An empty policy cell means no policy is linked, so nothing opens.
                    If Trim(sPoliza) = "" Then
                        Exit Sub
                    Else

                        ' The policy viewer opens in CONSULTA mode for the company in
                        ' Glb_Id_Empresa. After the modal dialog returns, the viewer is closed and
                        ' its reference cleared.
                        frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                        frmVerCtbPoliza.TxtPoliza.Text = sPoliza
                        frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                        frmVerCtbPoliza.ShowDialog()
                        frmVerCtbPoliza.Close()
                        frmVerCtbPoliza = Nothing

                    End If

                End If
            End If
        End If

        ' This line keeps normal execution from falling into the error block below.
        Exit Sub
Err_Grid:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number.ToString)
    End Sub

    ''' <summary>
    ''' Prints the selected document using the grid's current row. Only documents whose status
    ''' category is ACTUALIZAD are printed. Errors go to Err_CmdReporte, which closes the reader if
    ''' it is still open.
    ''' </summary>
    Private Sub CmdReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReporte.Click
        On Error GoTo Err_CmdReporte
        Dim iRow As Integer
        Dim sId_Cliente As String

        Dim rptFormaPedido As FrmReporte

        Dim aStatus() As String
        Dim sCat As String
        Dim sPoliza As String
        Dim drReporteFactura As SqlDataReader

        iRow = Grid.CurrentRow.Index

        If iRow >= 0 Then
            Cve_DoctoNCR = Grid.Rows(iRow).Cells("ColCve_Documento").Value
            sId_Cliente = Grid.Rows(iRow).Cells("ColCliente").Value

            ' Here only elements 1 and 2 of the status array are read. The category in element 1
            ' decides whether printing goes ahead.
            aStatus = DameEstatusCLI_EdoCta(Cve_DoctoNCR)
            sCat = aStatus(1)
            sPoliza = aStatus(2)


            If UCase(Trim(sCat)) = "ACTUALIZAD" Then

                ' The shared table is cleared before it is filled, so rows from a document printed
                ' earlier do not end up in this report.
                drReporteFactura = SP_ReporteCFDI_33_B(Cve_DoctoNCR)
                ' 1. SE REFRESCA EL REPORTE DE FACTURAS POR
                dtRptCFDI_NCR.Rows.Clear()

                ' Each reader row becomes one table row. Every row carries the issuer, client,
                ' seller and document-total fields next to its own line-item fields, so the report
                ' gets the header data repeated on each line.
                While (drReporteFactura.Read())

                    Dim nRow As DataRow = dtRptCFDI_NCR.NewRow
                    nRow("versionCFDI") = drReporteFactura("version_cfdi").ToString
                    nRow("uuid") = drReporteFactura("uuid").ToString
                    nRow("fechatimbrado") = drReporteFactura("fechatimbrado").ToString
                    nRow("sellocfd") = drReporteFactura("sellocfd").ToString
                    nRow("sellosat") = drReporteFactura("sellosat").ToString
                    nRow("nocertificado") = drReporteFactura("nocertificado").ToString
                    nRow("nocertificadosat") = drReporteFactura("nocertificadosat").ToString
                    nRow("cadenasat") = drReporteFactura("cadenasat").ToString

                    ''Datos Emisor
                    nRow("nombreempresa") = drReporteFactura("nombreempresa").ToString
                    nRow("detalle1") = drReporteFactura("detalle1").ToString
                    nRow("telefonoempresa") = drReporteFactura("telefonoempresa").ToString
                    nRow("detalle2") = drReporteFactura("detalle2").ToString
                    nRow("rfcempresa") = drReporteFactura("rfcempresa").ToString
                    nRow("lugarexpedicion") = drReporteFactura("lugarexpedicion").ToString
                    nRow("regimenfiscal") = drReporteFactura("regimenfiscal").ToString
                    nRow("usocfdi") = drReporteFactura("usocfdi").ToString
                    nRow("metodopago") = drReporteFactura("metodopago").ToString
                    nRow("formapago") = drReporteFactura("formapago").ToString
                    nRow("noctapago") = drReporteFactura("noctapago").ToString
                    nRow("moneda") = drReporteFactura("moneda").ToString
                    nRow("tcambio") = drReporteFactura("tcambio").ToString
                    nRow("observaciones") = drReporteFactura("observaciones").ToString

                    ''Datos Generales
                    nRow("tipodocto") = drReporteFactura("tipodocto").ToString
                    nRow("seriefiscal") = drReporteFactura("seriefiscal").ToString
                    nRow("folio") = drReporteFactura("folio").ToString
                    ' The date is formatted into text here, unlike most fields, which are copied
                    ' with ToString.
                    nRow("fecha") = Format(drReporteFactura("fecha"), "dd/MM/yyyy HH:mm:ss")
                    nRow("movimiento") = Cve_DoctoNCR 'IMPORTANTE : Cve_DoctoNCR = movimiento
                    ''Datos Cliente
                    nRow("id_cliente") = drReporteFactura("id_cliente").ToString
                    nRow("nombre") = drReporteFactura("nombre").ToString
                    nRow("regimen_cliente") = drReporteFactura("cli_RegimenFiscal").ToString
                    nRow("rfc") = drReporteFactura("rfc").ToString
                    nRow("direccion") = drReporteFactura("direccion").ToString
                    nRow("entrecalles") = drReporteFactura("entrecalles").ToString
                    nRow("colonia") = drReporteFactura("colonia").ToString
                    nRow("ciudad") = drReporteFactura("ciudad").ToString
                    nRow("edo") = drReporteFactura("edo").ToString
                    nRow("pais") = drReporteFactura("pais").ToString
                    nRow("cp") = drReporteFactura("cp").ToString
                    nRow("concepto") = drReporteFactura("concepto").ToString

                    '''Datos Vendedor
                    nRow("id_vendedor") = drReporteFactura("id_vendedor").ToString
                    nRow("nombrevendedor") = drReporteFactura("nombrevendedor").ToString
                    nRow("emailvendedor") = drReporteFactura("emailvendedor").ToString


                    ''Totales por Detalle
                    nRow("c_claveprodserv") = drReporteFactura("c_claveprodserv").ToString
                    nRow("c_claveunidad") = drReporteFactura("c_claveunidad").ToString
                    nRow("articulo") = drReporteFactura("articulo").ToString
                    nRow("descripcion") = drReporteFactura("descripcion").ToString
                    nRow("unidadvta") = drReporteFactura("unidadvta").ToString
                    nRow("cantidad") = drReporteFactura("cantidad").ToString
                    ' Unit price, line amount, line subtotal and document subtotal all take the
                    ' same importe column. The document tax total takes the line's impuestoArt.
                    nRow("precioventa") = drReporteFactura("importe").ToString
                    nRow("importeart") = drReporteFactura("importe").ToString
                    nRow("ivaart") = drReporteFactura("iva_art").ToString
                    nRow("impuesto") = drReporteFactura("impuesto").ToString
                    nRow("impuestoart") = drReporteFactura("impuestoArt").ToString
                    nRow("subtotalart") = drReporteFactura("importe").ToString
                    '''Totales del Documento
                    nRow("subtotal") = drReporteFactura("importe").ToString
                    nRow("impuestos") = drReporteFactura("impuestoArt").ToString
                    nRow("total") = drReporteFactura("total").ToString

                    nRow("Cfdi_TipoRelacion") = drReporteFactura("Cfdi_TipoRelacion").ToString
                    nRow("CFDI_Rel") = drReporteFactura("CFDI_Relacionados").ToString

                    Dim sNumLetra As String = ""
                    ' The total is written out in words by NumeroaPesos, using the row's currency
                    ' code.
                    sNumLetra = NumeroaPesos(drReporteFactura("total"), drReporteFactura("c_Moneda").ToString)
                    nRow("ImporteconLetra") = sNumLetra.Trim

                    Dim sCadenaQR As String = ""
                    sCadenaQR = drReporteFactura("cbb").ToString
                    ' The QR image is rebuilt for each row from the cbb text. The old image is
                    ' disposed only after the PictureBox holds the new one, so the control never
                    ' shows a disposed image. The image is then turned into bytes for the table's
                    ' qr column.
                    Dim imgAnterior As System.Drawing.Image = imgQR.Image
                    imgQR.Image = (GeneraQR(sCadenaQR))
                    If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
                    nRow("qr") = imgToByteConverter(imgQR.Image)
                    ' The logo comes from the main window's picture box and is stored as bytes on
                    ' every row.
                    nRow("logo") = imgToByteConverter(MdiPrincipal.PicLogo.Image)

                    dtRptCFDI_NCR.Rows.Add(nRow)

                End While

                ' The reader is closed before the report is loaded, so the connection is released
                ' before the report viewer opens.
                drReporteFactura.Close()

                rptFormaPedido = New FrmReporte

                NombreReporteCrystal = "CFDI33_B.rpt"

                ' The report path joins the global reports folder, the module folder and the fixed
                ' file name CFDI33_B.rpt.
                Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
                Reporte.SetDataSource(dtRptCFDI_NCR)
                rptFormaPedido.Visor.ReportSource = Reporte
                rptFormaPedido.WindowState = FormWindowState.Maximized
                ' The viewer opens without blocking and maximized, so the form stays usable while
                ' the report is open.
                rptFormaPedido.Show()
            Else
                MsgBox("La cotizacion no presenta un estatus Actualizado, imposible generar impresion", MsgBoxStyle.Information, "Impresion de Cotizacion")
            End If
        End If
        Exit Sub
Err_CmdReporte:
        ' The reader is closed only if it was created and is still open, because the error can
        ' happen before or after it is read.
        If drReporteFactura IsNot Nothing AndAlso Not drReporteFactura.IsClosed Then drReporteFactura.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar generar el reporte")
    End Sub



    ''' <summary>
    ''' Rebuilds the text file sent for stamping for the selected document. Quotation documents are
    ''' skipped. This handler has no error trap, so an exception from either stored procedure call
    ''' reaches the caller.
    ''' </summary>
    Private Sub cmdRegenerarTXT_Click(sender As Object, e As EventArgs) Handles cmdRegenerarTXT.Click
        Dim iRow As Integer
        Dim sCve_Documento As String
        Dim sTipoDocto As String
        Dim sCadenaTxt As String

        iRow = Grid.CurrentRow.Index
        If iRow >= 0 Then
            sCve_Documento = Grid.Rows(iRow).Cells("ColCve_Documento").Value
            ' CStr with Trim and ToUpper makes the type comparison ignore spaces and letter case.
            sTipoDocto = CStr(Grid.Rows(iRow).Cells("ColTipoDocto").Value).Trim.ToUpper
            If sTipoDocto <> "COTIZACION" Then
                sCadenaTxt = SP_GeneraCadenaTXTPAC(sCve_Documento)

                ' An empty string from SP_GeneraCadenaTXTPAC stops the process before any file is
                ' written.
                If sCadenaTxt.Trim.Length <= 0 Then
                    MsgBox("La cadena  del archivo txt no regreso ningun valor, imposible generar archivo para timbrar documento ,verifique SP", MsgBoxStyle.Information, "Cadena vacia SP_Genera_TXT_Factura")
                    Exit Sub
                End If

                If SP_GeneraTXTPAC(sCadenaTxt, sCve_Documento) = False Then
                    MsgBox("Error al intentar generar el archivo para PAC txt", MsgBoxStyle.Information, "Error SP_GeneraTXTPAC")
                End If
            End If
        End If
    End Sub

    Private Sub GridArti_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
    End Sub

    Public Sub TotalesCotizacion()

    End Sub

#Region "TAB CONSULTA"
    ''' <summary>
    ''' Shows the client picker modally, then copies the globals Glb_IdCliente and Glb_NombreCliente
    ''' into the query fields. Errors are ignored, so a failed pick leaves whatever those globals
    ''' already held.
    ''' </summary>
    Private Sub BtnBuscaClienteConsulta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscaClienteConsulta.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub
    ''' <summary>
    ''' Mails the PDF and stamped XML of the document in Cve_DoctoNCR. It rebuilds dtRptCFDI_NCR the
    ''' same way the report button does, but without the version, client regime and logo columns. It
    ''' also stores the seller's address in Glb_MailVendedor and keeps the series and folio for the
    ''' subject.
    ''' </summary>
    Public Sub EnviarNCR()

        On Error GoTo Err_Enviar
        Dim drReporteFactura As SqlDataReader
        Dim dtRow As DataRow
        Dim sCuentaCorreo As String = ""
        Dim sCuentaCorreoCliente As String = ""
        Dim sClientesACorreo As String = ""
        Dim iContador As Integer = 0
        Dim sNombreDocumentoEnvio As String = "PDF y XML de Nota Cargo"
        Dim sSerieFolio As String

        ' The table is cleared and refilled for each send, so it always matches the document being
        ' mailed.
        drReporteFactura = SP_ReporteCFDI_33_B(Cve_DoctoNCR)
        dtRptCFDI_NCR.Rows.Clear()

        While (drReporteFactura.Read())

            dtRow = dtRptCFDI_NCR.NewRow
            'Datos Factura
            dtRow("uuid") = drReporteFactura("uuid").ToString
            dtRow("fechatimbrado") = drReporteFactura("fechatimbrado").ToString
            dtRow("sellocfd") = drReporteFactura("sellocfd").ToString
            dtRow("sellosat") = drReporteFactura("sellosat").ToString
            dtRow("nocertificado") = drReporteFactura("nocertificado").ToString
            dtRow("nocertificadosat") = drReporteFactura("nocertificadosat").ToString
            dtRow("cadenasat") = drReporteFactura("cadenasat").ToString

            ''Datos Emisor
            dtRow("nombreempresa") = drReporteFactura("nombreempresa").ToString
            dtRow("detalle1") = drReporteFactura("detalle1").ToString
            dtRow("telefonoempresa") = drReporteFactura("telefonoempresa").ToString
            dtRow("detalle2") = drReporteFactura("detalle2").ToString
            dtRow("rfcempresa") = drReporteFactura("rfcempresa").ToString
            dtRow("lugarexpedicion") = drReporteFactura("lugarexpedicion").ToString
            dtRow("regimenfiscal") = drReporteFactura("regimenfiscal").ToString
            dtRow("usocfdi") = drReporteFactura("usocfdi").ToString
            dtRow("metodopago") = drReporteFactura("metodopago").ToString
            dtRow("formapago") = drReporteFactura("formapago").ToString
            dtRow("noctapago") = drReporteFactura("noctapago").ToString
            dtRow("moneda") = drReporteFactura("moneda").ToString
            dtRow("tcambio") = drReporteFactura("tcambio").ToString
            dtRow("observaciones") = drReporteFactura("observaciones").ToString

            ''Datos Generales
            dtRow("tipodocto") = drReporteFactura("tipodocto").ToString
            dtRow("seriefiscal") = drReporteFactura("seriefiscal").ToString
            dtRow("folio") = drReporteFactura("folio").ToString
            ' sSerieFolio is overwritten on every row, so it ends up holding the last row's series
            ' and folio. If the reader returns no rows, the subject gets only the document name
            ' and a space.
            sSerieFolio = drReporteFactura("seriefiscal").ToString & " " & drReporteFactura("folio").ToString
            dtRow("fecha") = Format(drReporteFactura("fecha"), "dd/MM/yyyy HH:mm:ss")
            dtRow("movimiento") = Cve_DoctoNCR
            ''Datos Cliente
            dtRow("id_cliente") = drReporteFactura("id_cliente").ToString
            dtRow("nombre") = drReporteFactura("nombre").ToString
            dtRow("rfc") = drReporteFactura("rfc").ToString
            dtRow("direccion") = drReporteFactura("direccion").ToString
            dtRow("entrecalles") = drReporteFactura("entrecalles").ToString
            dtRow("colonia") = drReporteFactura("colonia").ToString
            dtRow("ciudad") = drReporteFactura("ciudad").ToString
            dtRow("edo") = drReporteFactura("edo").ToString
            dtRow("pais") = drReporteFactura("pais").ToString
            dtRow("cp") = drReporteFactura("cp").ToString
            dtRow("concepto") = drReporteFactura("concepto").ToString

            '''Datos Vendedor
            dtRow("id_vendedor") = drReporteFactura("id_vendedor").ToString
            dtRow("nombrevendedor") = drReporteFactura("nombrevendedor").ToString
            dtRow("emailvendedor") = drReporteFactura("emailvendedor").ToString
            ' The seller's address is kept in a global because the recipient code below adds it to
            ' CC.
            Glb_MailVendedor = drReporteFactura("emailvendedor").ToString

            ''Totales por Detalle
            dtRow("c_claveprodserv") = drReporteFactura("c_claveprodserv").ToString
            dtRow("c_claveunidad") = drReporteFactura("c_claveunidad").ToString
            dtRow("articulo") = drReporteFactura("articulo").ToString
            dtRow("descripcion") = drReporteFactura("descripcion").ToString
            dtRow("unidadvta") = drReporteFactura("unidadvta").ToString
            dtRow("cantidad") = drReporteFactura("cantidad").ToString
            dtRow("precioventa") = drReporteFactura("importe").ToString
            dtRow("importeart") = drReporteFactura("importe").ToString
            dtRow("ivaart") = drReporteFactura("iva_art").ToString
            dtRow("impuesto") = drReporteFactura("impuesto").ToString
            dtRow("impuestoart") = drReporteFactura("impuestoArt").ToString
            dtRow("subtotalart") = drReporteFactura("importe").ToString
            '''Totales del Documento
            dtRow("subtotal") = drReporteFactura("importe").ToString
            dtRow("impuestos") = drReporteFactura("impuestoArt").ToString
            dtRow("total") = drReporteFactura("total").ToString

            dtRow("Cfdi_TipoRelacion") = drReporteFactura("Cfdi_TipoRelacion").ToString
            dtRow("CFDI_Rel") = drReporteFactura("CFDI_Relacionados").ToString

            Dim sNumLetra As String = ""
            sNumLetra = NumeroaPesos(drReporteFactura("total"), drReporteFactura("c_Moneda").ToString)
            dtRow("ImporteconLetra") = sNumLetra.Trim

            Dim sCadenaQR As String = ""
            sCadenaQR = drReporteFactura("cbb").ToString
            Dim imgAnterior As System.Drawing.Image = imgQR.Image
            imgQR.Image = (GeneraQR(sCadenaQR))
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
            ' Unlike the printed report, no logo column is filled here.
            dtRow("qr") = imgToByteConverter(imgQR.Image)

            dtRptCFDI_NCR.Rows.Add(dtRow)

        End While

        drReporteFactura.Close()
        ' Sending needs the current user's address from NetVariables.Glb_MailUsuario. A blank
        ' address stops the process with a message.
        sCuentaCorreo = NetVariables.Glb_MailUsuario
        If sCuentaCorreo.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", MsgBoxStyle.Critical, "Imposible Continuar")
            Exit Sub
        End If

        sCuentaCorreo = NetVariables.Glb_MailUsuario
        If sCuentaCorreo.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la Factura y el XML por correo", MsgBoxStyle.Critical, "Imposible Continuar")
            Exit Sub
        End If

        ' The user's own address is used as the sender and as a CC copy. The message is built with
        ' the user in both From and To, and the To entry is then removed below.
        sCuentaCorreoCliente = NetVariables.Glb_MailUsuario
        Dim correo As New System.Net.Mail.MailMessage(sCuentaCorreo, sCuentaCorreo)
        ' Sender is set to the SMTP account in sMailDWH, the same account used for the credentials
        ' below.
        correo.Sender = New System.Net.Mail.MailAddress(sMailDWH.Trim)

        correo.Subject = sNombreDocumentoEnvio & " " & sSerieFolio
        correo.Body = "Envio de " & sNombreDocumentoEnvio & " Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "

        correo.To.RemoveAt(0) ' Se necesita eliminar el primer correo que se pasa automaticamente de Nombre de usuario

        ' When contacts were chosen, the user and, if known, the seller are added to CC once, and
        ' each non-blank contact address is added to To. The confirmation list includes blank
        ' entries. For example, two contacts where the second is blank give a list ending in ";;"
        ' but only one To address.
        If iContactosSeleccionados > 0 Then
            ' The user and the seller are added to CC once, before the contacts.
            correo.CC.Add(sCuentaCorreoCliente)

            If Len(Trim(Glb_MailVendedor)) > 0 Then
                correo.CC.Add(Glb_MailVendedor)
            End If

            For iContador = 0 To iContactosSeleccionados - 1
                sClientesACorreo = sClientesACorreo & Glb_ContactosEmail(iContador).Trim & ";"

                If Len(Trim(Glb_ContactosEmail(iContador))) > 0 Then
                    correo.To.Add(Glb_ContactosEmail(iContador).Trim)
                End If
            Next

            If Not iContactosSeleccionados <= 0 Then
                If MsgBox("Se enviara el correo a los suiguientes destinatarios: " & sClientesACorreo, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Deseas Continuar?") = MsgBoxResult.No Then
                    correo.Dispose()
                    Exit Sub
                End If
            End If
        ElseIf iContactosSeleccionados = 0 Then 'Se le cuestiona al usuario si no selecciono ningun contacto del cliente. Continuar solo con el.
            If Not MsgBox("No seleccionaste ningun contacto,deseas enviar la " & sNombreDocumentoEnvio & " unicamente al usuario actual ?", vbQuestion + MsgBoxStyle.YesNo, "Envio de Correo Electronico") = vbYes Then
                correo.Dispose()
                Exit Sub
            End If
        End If

        Dim strXML As String

        ' The stamped XML is fetched by document key and encoded as UTF-8.
        strXML = CfdiTimbrar.DescargarXML(Cve_DoctoNCR.Trim)
        Dim lector As System.Text.Encoding = System.Text.Encoding.UTF8
        Dim myByte() As Byte
        myByte = lector.GetBytes(strXML)
        Dim stream As New System.IO.MemoryStream(myByte)
        Dim stream_attachment As New System.Net.Mail.Attachment(stream, Cve_DoctoNCR.Trim & ".XML")
        correo.Attachments.Add(stream_attachment)

        'MULTI CRYSTAL
        Dim rptFormaPedido As New FrmReporte
        ' The report file name includes Glb_Prefijo_Reporte, so the report used for email can
        ' differ from the fixed CFDI33_B.rpt used by the print button.
        NombreReporteCrystal = "CFDI33_B_" & Glb_Prefijo_Reporte & ".rpt"

        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        Reporte.SetDataSource(dtRptCFDI_NCR)

        ' The report is exported to PDF as a stream and attached directly, without writing a file
        ' to disk.
        correo.Attachments.Add(New System.Net.Mail.Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), sNombreDocumentoEnvio & Cve_DoctoNCR.Trim & ".pdf"))

        ' The SMTP host comes from sDominioMail and the login from sMailDWH and sPassDWHMail, with
        ' SSL on. The body is marked as HTML even though it is plain text.
        Dim SmtpMail As New System.Net.Mail.SmtpClient(sDominioMail) 'sDominioMail devuelve la direccion del dominio del correo a usar
        SmtpMail.Port = 26 'Siempre sera el puerto 26
        correo.IsBodyHtml = True
        SmtpMail.EnableSsl = True
        SmtpMail.Credentials = New System.Net.NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
        SmtpMail.Send(correo)
        correo.Dispose()
        SmtpMail.Dispose()

        Exit Sub
' On error, the reader is closed and the message and SMTP client are disposed if they were
' created, and then the error text is shown.
Err_Enviar:
        If drReporteFactura IsNot Nothing AndAlso Not drReporteFactura.IsClosed Then drReporteFactura.Close()
        If correo IsNot Nothing Then correo.Dispose()
        If SmtpMail IsNot Nothing Then SmtpMail.Dispose()
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error al intentar enviar cotizacion por correo")

    End Sub


    ''' <summary>
    ''' iSelectTab is set to 1 in both branches, whichever tab is selected.
    ''' </summary>
    Public Sub ResetTABS()
        ' Action codes 1 to 4 open the capture tab. Otherwise the query tab opens only when
        ' AccionPedidoVenta is 0, and in any other case the selected tab stays as it is.
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Or AccionPedidoVenta = 3 Or AccionPedidoVenta = 4 Then
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)
        ElseIf AccionPedidoVenta = 0 Then

            iSelectTab = 1
            SSTab.SelectTab(TabConsulta)
        End If
    End Sub

    ''' <summary>
    ''' When the client field loses focus, an empty field clears the name. Otherwise
    ''' CLI_SP_TraerDatosxCliente looks up the client and the name is read from Glb_NombreCliente.
    ''' Errors are ignored, so the name shown is whatever that global holds afterwards.
    ''' </summary>
    Private Sub TxtClienteConsulta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length <= 0 Then
            TxtNombreClienteConsulta.Text = ""
        Else
            CLI_SP_TraerDatosxCliente(TxtClienteConsulta.Text)
            TxtNombreClienteConsulta.Text = Glb_NombreCliente
        End If

    End Sub
#End Region

End Class
