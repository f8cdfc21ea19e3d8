' Handles the stamped-document side of the Nota Cargo form: emailing a stamped note with its XML
' and a Crystal PDF, stamping and fiscally cancelling the grid's current row, saving its XML to
' disk, updating the client's fiscal address, loading a related invoice, and recalculating line
' amounts. To send a note, cmdEnviarEmailContactos_Click sets DoctoNCA from the grid and opens the
' contact selector, which fills NetVariables.Glb_ContactosEmail and iContactosSeleccionados.
' EnviarNCA then reads those values. Tab changes go through the one-shot iSelectTab flag that
' ResetTABS sets and SSTab_Selecting consumes. CargaFactura sets iOpcEx1, and
' CalcularTotalArticulo does nothing until iOpcEx1 is 1.
Imports torreVio.Conexiones
Imports System.Data.SqlClient
Imports torreVio.NetVariables
Imports System.IO
Imports System.Xml
Imports System.Net
Imports System.Net.Mail

Partial Public Class frmNotaCargo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the report rows for the document in DoctoNCA, then mails them as an XML attachment
    ''' plus a PDF rendered from those rows. It expects DoctoNCA and the contact globals to be
    ''' filled already. Any runtime error jumps to L1 and shows its description instead of sending.
    ''' </summary>
    Public Sub EnviarNCA()
        On Error GoTo L1
        Dim dr As SqlDataReader
        Dim correos As String = ""
        Dim destinatarios As String = ""
        Dim contCorreos As Integer = 0
        Dim rw As DataRow
        Dim Serie_Folio As String
        Dim NombreDocto As String
        NombreDocto = "PDF y XML de Nota Cargo"

        ' The stored procedure returns one row per line of the document. The table is cleared
        ' first so rows from a previous send never reach this PDF.
        dr = SP_ReporteCFDI_33_B(DoctoNCA)
        dtRptCFDI_NCR.Rows.Clear()

        While dr.Read

            rw = dtRptCFDI_NCR.NewRow
            rw("uuid") = dr("uuid").ToString()
            rw("fechatimbrado") = dr("fechatimbrado").ToString()
            rw("sellocfd") = dr("sellocfd").ToString()
            rw("sellosat") = dr("sellosat").ToString()
            rw("nocertificado") = dr("nocertificado").ToString()
            rw("nocertificadosat") = dr("nocertificadosat").ToString()
            rw("cadenasat") = dr("cadenasat").ToString()
            rw("nombreempresa") = dr("nombreempresa").ToString()
            rw("detalle1") = dr("detalle1").ToString()
            rw("telefonoempresa") = dr("telefonoempresa").ToString()
            rw("detalle2") = dr("detalle2").ToString()
            rw("rfcempresa") = dr("rfcempresa").ToString()
            rw("lugarexpedicion") = dr("lugarexpedicion").ToString()
            rw("regimenfiscal") = dr("regimenfiscal").ToString()
            rw("usocfdi") = dr("usocfdi").ToString()
            rw("metodopago") = dr("metodopago").ToString()
            rw("formapago") = dr("formapago").ToString()
            rw("noctapago") = dr("noctapago").ToString()
            rw("moneda") = dr("moneda").ToString()
            rw("tcambio") = dr("tcambio").ToString()
            rw("observaciones") = dr("observaciones").ToString()

            rw("tipodocto") = dr("tipodocto").ToString()
            rw("seriefiscal") = dr("seriefiscal").ToString()
            rw("folio") = dr("folio").ToString()
            ' Reassigned on every row, so the mail subject uses the last row's series and folio,
            ' e.g. "A 120".
            Serie_Folio = dr("seriefiscal").ToString() & " " & dr("folio").ToString()
            rw("fecha") = Format(dr("fecha"), "dd/MM/yyyy HH:mm:ss")
            ' The movement comes from DoctoNCA, not from the reader, so every row carries the key
            ' that was requested.
            rw("movimiento") = DoctoNCA
            rw("id_cliente") = dr("id_cliente").ToString()
            rw("nombre") = dr("nombre").ToString()
            rw("rfc") = dr("rfc").ToString()
            rw("direccion") = dr("direccion").ToString()
            rw("entrecalles") = dr("entrecalles").ToString()
            rw("colonia") = dr("colonia").ToString()
            rw("ciudad") = dr("ciudad").ToString()
            rw("edo") = dr("edo").ToString()
            rw("pais") = dr("pais").ToString()
            rw("cp") = dr("cp").ToString()
            rw("concepto") = dr("concepto").ToString()
            rw("id_vendedor") = dr("id_vendedor").ToString()
            rw("nombrevendedor") = dr("nombrevendedor").ToString()
            rw("emailvendedor") = dr("emailvendedor").ToString()
            ' This global is overwritten per row, so the last row's seller address is the one
            ' copied on the mail later.
            NetVariables.Glb_MailVendedor = dr("emailvendedor").ToString()
            rw("c_claveprodserv") = dr("c_claveprodserv").ToString()
            rw("c_claveunidad") = dr("c_claveunidad").ToString()
            rw("articulo") = dr("articulo").ToString()
            rw("descripcion") = dr("descripcion").ToString()
            rw("unidadvta") = dr("unidadvta").ToString()
            rw("cantidad") = dr("cantidad").ToString()
            ' Price, line subtotal and document subtotal all take the reader's "importe" column,
            ' while tax comes from "impuestoArt".
            rw("precioventa") = dr("importe").ToString()

            rw("importeart") = dr("importe").ToString()
            rw("ivaart") = dr("iva_art").ToString()
            rw("impuesto") = dr("impuesto").ToString()

            rw("impuestoart") = dr("impuestoArt").ToString()
            rw("subtotalart") = dr("importe").ToString()
            rw("subtotal") = dr("importe").ToString()
            rw("impuestos") = dr("impuestoArt").ToString()
            rw("total") = dr("total").ToString()
            rw("Cfdi_TipoRelacion") = dr("Cfdi_TipoRelacion").ToString()
            rw("CFDI_Rel") = dr("CFDI_Relacionados").ToString()
            Dim sNumeroLetras As String = ""
            Dim cbb As String = ""

            ' Turns the total into words for the currency code; the trimmed text fills the
            ' report's amount-in-letters field.
            sNumeroLetras = Conexiones.NumeroaPesos(dr("total"), dr("c_Moneda").ToString())
            rw("ImporteconLetra") = sNumeroLetras.Trim
            ' Leemos el docuemnto y extraemos sus datos
            cbb = dr("cbb").ToString


            ' Generamos QR CFDI 3.3
            Dim imgAnterior As System.Drawing.Image = imgQR.Image
            ' The new QR is assigned before the previous image is disposed, so the PictureBox
            ' never shows a disposed image.
            imgQR.Image = GeneraQR(cbb)
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()

            ' The QR is stored as bytes in the row so the Crystal report can render it from the
            ' data table.
            rw("qr") = imgToByteConverter(imgQR.Image)
            dtRptCFDI_NCR.Rows.Add(rw)


        End While
        ' The reader must be closed before the report and mail work that follows.
        dr.Close()

        Dim mMailVdedor As String

        ' The sending user's own address is required. It is both the initial recipient of the
        ' message and the first CC.
        correos = NetVariables.Glb_MailUsuario

        If correos.ToString().Trim().Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", MsgBoxStyle.Critical, "Imposible Continuar")
        Else
            ' Verificamos si el usuario en curso tiene una cuenta de correo electronico asignada
            ' en caso contrario le pedimos que la llene en su Perfil de Usuario.
            correos = NetVariables.Glb_MailUsuario

            If correos.ToString().Trim().Length <= 0 Then
                MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la Factura y el XML por correo", MsgBoxStyle.Critical, "Imposible Continuar")
            Else
                ' Despite its name, this holds the current user's address. The MailMessage
                ' constructor needs a To address, so the user is passed and then removed with
                ' RemoveAt(0), leaving To empty for the chosen contacts.
                mMailVdedor = NetVariables.Glb_MailUsuario
                ' creamos el objeto mensaje
                Dim mensaje1 As New MailMessage(correos, correos)
                ' definimos quien envia el mensaje
                mensaje1.Sender = New MailAddress(NetVariables.sMailDWH.Trim())
                ' definimos el asunto del mensaje
                mensaje1.Subject = NombreDocto & " " & Serie_Folio
                ' definimos el contenido del mensaje
                mensaje1.Body = "Envio de " & NombreDocto & " Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "
                'Removemos  Destinatario de Default.
                mensaje1.To.RemoveAt(0)
                ' Si Hay Contactos seleccionados que se coloquen como Copia en el Correo
                If NetVariables.iContactosSeleccionados > 0 Then
                    ' Agregamos copia a los correos de los contactos
                    mensaje1.CC.Add(mMailVdedor)

                    ' The seller address from the report rows is copied only when it is not blank.
                    ' A blank string would make CC.Add throw and jump to the error handler.
                    If Len(Trim(NetVariables.Glb_MailVendedor)) > 0 Then
                        mensaje1.CC.Add(NetVariables.Glb_MailVendedor)
                    End If

                    While contCorreos <= NetVariables.iContactosSeleccionados - 1

                        destinatarios = destinatarios & NetVariables.Glb_ContactosEmail(contCorreos).Trim() & ";"

                        If Len(Trim(NetVariables.Glb_ContactosEmail(contCorreos))) > 0 Then
                            mensaje1.To.Add(NetVariables.Glb_ContactosEmail(contCorreos).Trim)
                        End If

                        contCorreos = contCorreos + 1
                    End While

                    ' Answering No leaves before any attachment is built or any mail is sent. Yes
                    ' jumps to the shared attach-and-send steps.
                    If NetVariables.iContactosSeleccionados > 0 Then
                        If MsgBox("Se enviara el correo a los suiguientes destinatarios: " & destinatarios, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Deseas Continuar?") = MsgBoxResult.No Then
                            Exit Sub
                        Else
                            GoTo SeguirCorreo
                        End If
                    End If
                Else
                    ' With no contacts selected, the user may send only to themselves. Their
                    ' address goes back into To after the earlier removal.
                    If NetVariables.iContactosSeleccionados = 0 Then
                        If MsgBox("No seleccionaste ningun contacto,deseas enviar la " & NombreDocto & " unicamente al usuario actual ?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Envio de Correo Electronico") = MsgBoxResult.No Then
                            Exit Sub
                        End If
                        mensaje1.To.Add(correos)
                    Else
                        Exit Sub
                    End If
' Both the contacts path and the user-only path continue here, so attachments and SMTP settings
' are written once.
SeguirCorreo:
                    Dim sXML As String
                    Dim ByteArray As Byte()
                    Dim Stream As MemoryStream


                    ' The stored XML text is encoded as UTF-8 and wrapped in a MemoryStream. The
                    ' attachment reads that stream when the message is sent, so the stream stays
                    ' open until then.
                    sXML = DescargarXML(DoctoNCA.Trim())
                    ByteArray = System.Text.Encoding.UTF8.GetBytes(sXML) 'Aqui tienes los bytes que representan todo el fichero que quieres mostrar
                    Stream = New IO.MemoryStream(ByteArray) 'Aquí creas un MemoryStream a partir de esos bytes
                    ' The XML attachment is named from the form's Movimiento value, not from
                    ' DoctoNCA.
                    mensaje1.Attachments.Add(New Attachment(Stream, Movimiento & ".XML")) ' adjuntamos el XML

                    Dim myReporte As New FrmReporte
                    ' The report file name is built from the global prefix and then resolved under
                    ' the reports root and the module folder.
                    NetVariables.NombreReporteCrystal = "CFDI33_B_" & Glb_Prefijo_Reporte & ".rpt"
                    Reporte.Load(Path.Combine(GlbRutaAccesoReportes, NetVariables.Glb_Modulo, NetVariables.NombreReporteCrystal))
                    ' The data source must be the table filled above; exporting before it was
                    ' loaded would give an empty PDF.
                    Reporte.SetDataSource(dtRptCFDI_NCR)
                    ' The PDF goes straight to a stream attachment, so no temporary file is
                    ' written.
                    mensaje1.Attachments.Add(New Attachment(Reporte.ExportToStream(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat), NombreDocto & DoctoNCA.Trim() & ".pdf")) ' adjuntamos el pdf

                    ' creamos cliente servidor mail saliente
                    Dim cliente As SmtpClient = New SmtpClient(NetVariables.sDominioMail)

                    ' puerto de servidor de correo 
                    cliente.Port = 26 ' alterno tradicional

                    ' declaracion que es un html y no puro texto
                    mensaje1.IsBodyHtml = True

                    ' SSL and the same account as the Sender header are used to authenticate with
                    ' the server named in sDominioMail.
                    cliente.EnableSsl = True
                    'autenticacion de correo nuevo
                    cliente.Credentials = New System.Net.NetworkCredential(NetVariables.sMailDWH.Trim(), NetVariables.sPassDWHMail.Trim())

                    ' enviar por smtp a internet
                    cliente.Send(mensaje1)
                End If
            End If
        End If
        ' Stops normal completion from falling into the error handler below.
        Exit Sub
L1:
        ' Shows the runtime error text; nothing is sent after an error.
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error al intentar enviar cotizacion por correo")

    End Sub

    ''' <summary>
    ''' Selects the tab that fits the current action: values 1 to 4 go to capture, 0 goes to
    ''' consult, and any other value leaves the tab alone. iSelectTab is set to 1 first because
    ''' SSTab_Selecting cancels any change made without it.
    ''' </summary>
    Public Sub ResetTABS()
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Or AccionPedidoVenta = 3 Or AccionPedidoVenta = 4 Then
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)
        ElseIf AccionPedidoVenta = 0 Then  ' consulta
            iSelectTab = 1
            SSTab.SelectTab(TabConsulta)
        End If
    End Sub

    ''' <summary>
    ''' Resolves the typed client to its name through a procedure that fills
    ''' NetVariables.Glb_NombreCliente. A blank code clears the name instead. Errors are skipped, so
    ''' the name box shows whatever the global holds.
    ''' </summary>
    Private Sub TxtClienteConsulta_LostFocus(sender As Object, e As EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length <= 0 Then
            TxtNombreClienteConsulta.Text = ""
            Exit Sub
        End If
        CLI_SP_TraerDatosxCliente(TxtClienteConsulta.Text)
        TxtNombreClienteConsulta.Text = NetVariables.Glb_NombreCliente

        Exit Sub
    End Sub

    ''' <summary>
    ''' Entry point for emailing the current grid row. It sets DoctoNCA, which EnviarNCA reads, and
    ''' opens the contact selector for that client.
    ''' </summary>
    Private Sub cmdEnviarEmailContactos_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmailContactos.Click
        Dim ClienteID As String

        ' With no rows, CurrentCell would not point to a usable row.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        DoctoNCA = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString()
        Dim aStatus = Conexiones.DameEstatusCLI_EdoCta(DoctoNCA)
        ClienteID = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString()
        ' Only rows with a UUID, meaning stamped documents, can be mailed.
        If Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColUUID").Value.ToString() <> "" Then
            FrmSelContactos.txtCodigoCliProv.Text = ClienteID.ToString().Trim()
            ' The selector is filtered to this client, and the check box is set before the modal
            ' dialog opens.
            FrmSelContactos.chkTipo.Checked = True
            FrmSelContactos.ShowDialog()
            ' EnviarNCA runs only when the selector left at least one entry in the shared contact
            ' list. The selected count it uses is a separate global.
            If NetVariables.Glb_ContactosEmail.Count > 0 Then
                EnviarNCA()
            End If
        Else
            MsgBox("Solo se pueden enviar registros timbrados.", MsgBoxStyle.Information, "Error")

        End If


    End Sub
    ''' <summary>
    ''' Cancels every tab change unless code raised iSelectTab first. The flag is reset right away,
    ''' so each allowance covers exactly one change and user clicks on tabs are refused.
    ''' </summary>
    Private Sub SSTab_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SSTab.Selecting
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Stamps the current row's document only when it has no UUID yet, then reloads the grid so the
    ''' new UUID shows.
    ''' </summary>
    Private Sub btnTimbrar_Click(sender As Object, e As EventArgs) Handles btnTimbrar.Click
        Dim ifila As Integer
        Dim sCveDocumentoCfdi As String
        Dim sCte As String

        If Grid.Rows.Count > 0 Then
            ifila = Grid.CurrentRow.Index()
            If ifila >= 0 Then
                sCveDocumentoCfdi = Grid.Rows(ifila).Cells("ColCve_Documento").Value.ToString().Trim()
                sCte = Grid.Rows(ifila).Cells("ColCliente").Value.ToString().Trim()
                ' A UUID with any non-space character counts as already stamped and blocks a
                ' second stamp.
                If Grid.Rows(ifila).Cells("ColUUID").Value.ToString().Trim().TrimEnd().Trim().Length > 0 Then
                    MsgBox("El documento seleccionado ya ha sido timbrado anteriormente, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                Else
                    GeneraXML_NCR_NCAv40(sCveDocumentoCfdi.Trim(), sCte.Trim(), False)
                    RellenaGrid()
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the current row's RFC, total, cancellation reason and related UUID into globals, then
    ''' calls CancelacionFiscalV4, which reads them.
    ''' </summary>
    Private Sub btnCancelaTimbre_Click(sender As Object, e As EventArgs) Handles btnCancelaTimbre.Click
        Dim ifila As Integer
        Dim sCveDocumentoCfdi As String
        Dim sCte As String
        Dim sUUIDCfdi As String = ""
        Dim sAcuseCanc As String = ""

        If Grid.Rows.Count > 0 Then
            ifila = Grid.CurrentRow.Index()
            If ifila >= 0 Then
                sCveDocumentoCfdi = Grid.Rows(ifila).Cells("ColCve_Documento").Value.ToString().Trim()
                sCte = Grid.Rows(ifila).Cells("ColCliente").Value.ToString().Trim()
                sUUIDCfdi = Grid.Rows(ifila).Cells("ColUUID").Value.ToString().Trim()
                sAcuseCanc = Grid.Rows(ifila).Cells("ColAcuseCANC").Value.ToString().Trim()
                Glb_Rfc_R_Cfdi = Grid.Rows(ifila).Cells("ColRFC").Value.ToString().Trim()
                Glb_Total_Cfdi = Grid.Rows(ifila).Cells("ColTotal").Value.ToString().Trim()
                Glb_cMotivoCANC_CFDI = Grid.Rows(ifila).Cells("ColcMotivoCANC").Value.ToString().Trim()
                ' A fixed document type value is set for the cancellation call.
                Glb_Tipo_Cfdi = "I"
                ' Element 1 of the returned array is the account-statement status. Fiscal
                ' cancellation goes ahead only when that status is already CANCELADO.
                Dim ArrEdoCta = Conexiones.DameEstatusCLI_EdoCta(sCveDocumentoCfdi)
                Dim Estatus As String = ArrEdoCta(1)
                Dim SSaldoFAC As String = ArrEdoCta(2)

                If UCase(Trim(Estatus)) = "CANCELADO" Then

                    If sUUIDCfdi.TrimEnd().Trim().Length > 0 Then

                        If Len(Trim(Glb_cMotivoCANC_CFDI)) <= 0 Then
                            MsgBox("El Motivo de Cancelacion no es valido", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                            Exit Sub

                        End If

                        ' Reason "01" also needs the UUID of the replacement document from the
                        ' grid. Any other reason sends an empty related UUID.
                        If Glb_cMotivoCANC_CFDI = "01" Then
                            Glb_UUID_Rel_CFDI = Grid.Rows(ifila).Cells("ColUUID_RelCANC").Value.ToString().Trim()

                            If Len(Trim(Glb_UUID_Rel_CFDI)) <= 0 Then
                                MsgBox("El UUID Relacionado del nuevo CFDI no es Valido para el motivo de Cancelacion 01 Comprobante Emitido con Errores con Relacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                                Exit Sub
                            End If
                        Else
                            Glb_UUID_Rel_CFDI = ""

                        End If


                        ' A stored cancellation receipt means the document was already cancelled
                        ' fiscally, so it is not sent again.
                        If sAcuseCanc.TrimEnd().Trim().Length > 0 Then
                            MsgBox("El documento seleccionado ya tiene una cancelacion fiscal, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                        Else
                            CancelacionFiscalV4(False, sCveDocumentoCfdi.Trim(), sUUIDCfdi)
                        End If
                    Else
                        MsgBox("El documento seleccionado no tiene timbre fiscal, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                    End If
                End If
                ' The grid is reloaded after every path except the two invalid-reason exits above.
                RellenaGrid()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The pending-stamp filter and the no-receipt filter exclude each other, and the date range is
    ''' disabled while either is on. Checking one unchecks the other. That fires the other handler,
    ''' which briefly re-enables the dates before the first handler disables them again.
    ''' </summary>
    Private Sub chkFactPendTimbrar_CheckedChanged(sender As Object, e As EventArgs) Handles chkFactPendTimbrar.CheckedChanged
        If chkFactPendTimbrar.Checked = True Then
            chk_Fact_SinAcuse.Checked = False
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False

        Else
            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Mirrors the pending-stamp handler. The other box is unchecked before the dates are disabled,
    ''' so the disable here is the final state.
    ''' </summary>
    Private Sub chk_Fact_SinAcuse_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Fact_SinAcuse.CheckedChanged
        If chk_Fact_SinAcuse.Checked = True Then
            chkFactPendTimbrar.Checked = False
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False
        Else
            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Downloads the stored XML for the current row's document key and saves it where the user
    ''' chooses. Nothing happens when the downloaded text is empty.
    ''' </summary>
    Private Sub BtnXML_Click(sender As Object, e As EventArgs) Handles BtnXML.Click
        Dim ifila As Integer
        Dim sCveDocumentoCfdi As String
        Dim sCte As String
        Dim sUUIDCfdi As String
        Dim sXML As String
        If Grid.Rows.Count > 0 Then
            ifila = Grid.CurrentRow.Index()
            If ifila >= 0 Then
                sCveDocumentoCfdi = Grid.Rows(ifila).Cells("ColCve_Documento").Value
                sCte = Grid.Rows(ifila).Cells("ColCliente").Value
                sUUIDCfdi = Grid.Rows(ifila).Cells("ColCve_Documento").Value
                sXML = DescargarXML(sUUIDCfdi.Trim())
                If Len(sXML) > 0 Then
                    With SaveFileDialog1
                        .Reset()
                        .Filter = "Ficheros de texto (*.xml)|*.xml"
                        .FileName = sUUIDCfdi.Trim() & ".xml"
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            ' An existing file is deleted first, so the append-mode write below
                            ' produces a file holding only this XML.
                            If My.Computer.FileSystem.FileExists(.FileName) Then
                                My.Computer.FileSystem.DeleteFile(.FileName)
                                My.Computer.FileSystem.WriteAllText(.FileName, sXML, True)
                            Else
                                My.Computer.FileSystem.WriteAllText(.FileName, sXML, True)
                            End If
                        End If
                    End With
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the fiscal address panel; its Cancel button only hides it again.
    ''' </summary>
    Private Sub BtnDomicilioF_Click(sender As Object, e As EventArgs) Handles BtnDomicilioF.Click
        gBoxDomicilio.Visible = True
    End Sub

    Private Sub btnCancelarDomicilio_Click(sender As Object, e As EventArgs) Handles btnCancelarDomicilio.Click
        gBoxDomicilio.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the address boxes to the client row keyed by TxtCliente. The command runs on the
    ''' shared connection inside the Transa transaction. Every value is trimmed except the postal
    ''' code, which is only uppercased.
    ''' </summary>
    Private Sub btnActualizarDomicilioCliente_Click(sender As Object, e As EventArgs) Handles btnActualizarDomicilioCliente.Click
        On Error GoTo L0
        Dim Sql As String = ""


        Sql = ""
        Sql = Sql & " Update clientes "
        Sql = Sql & " set direccion =@direccion,"
        Sql = Sql & "colonia=@colonia,"
        Sql = Sql & "entrecalles=@entrecalles,"
        Sql = Sql & "ciudad =@ciudad,"

        Sql = Sql & "edo=@edo,"
        Sql = Sql & "pais=@pais,"
        Sql = Sql & "cpostal =@cpostal"

        Sql = Sql & " where id_cliente =@id_cliente"

        Dim cmdTemp As SqlClient.SqlCommand

        cmdTemp = New SqlClient.SqlCommand(Sql, Glb_cnnServer(), Transa)
        cmdTemp.Parameters.AddWithValue("@direccion", txtDirCli.Text.Trim())
        cmdTemp.Parameters.AddWithValue("@colonia", txtColoniaCli.Text.Trim())
        cmdTemp.Parameters.AddWithValue("@entrecalles", txtEntreCallesCli.Text.Trim())
        cmdTemp.Parameters.AddWithValue("@ciudad", txtCiudadCli.Text.Trim())
        cmdTemp.Parameters.AddWithValue("@edo", CmbEstadocli.Text.Trim())
        cmdTemp.Parameters.AddWithValue("@pais", CboPaisCli.Text.Trim())
        cmdTemp.Parameters.AddWithValue("@cpostal", txtCPCli.Text.ToUpper())
        cmdTemp.Parameters.AddWithValue("@id_cliente", TxtCliente.Text.Trim())
        cmdTemp.ExecuteNonQuery()
        Exit Sub
' Any failure only shows a generic message. No retry or rollback is done here.
L0:
        MsgBox("Error al intentar actualizar domicilio fiscal en Clientes  ", MsgBoxStyle.Critical, "Error en Actualizacion ")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Lets the user pick one of the client's bank accounts, only while iAccion is 1 or 2. The
    ''' choice comes back through NetVariables.Glb_CliCtaBancaria.
    ''' </summary>
    Private Sub btnCtaBancaria_Click(sender As Object, e As EventArgs)

        If iAccion = 1 Or iAccion = 2 Then
            FrmSelCliCtasBancarias.txtId_Cliente.Text = TxtCliente.Text.Trim()
            FrmSelCliCtasBancarias.ShowDialog()
            txtCtaBancaria.Text = NetVariables.Glb_CliCtaBancaria
        End If


    End Sub


    ''' <summary>
    ''' Loads the related invoice's header into the form, plus the client's credit terms and price
    ''' list. It sets iOpcEx1 to 1 only when a match is found, and that value enables
    ''' CalcularTotalArticulo.
    ''' </summary>
    Public Sub CargaFactura()
        Dim Cmd As SqlClient.SqlCommand
        Dim Sql As String = ""
        Dim dr As SqlClient.SqlDataReader
        On Error GoTo L0
        ' Reset first, so a failed or empty lookup leaves amount recalculation disabled.
        iOpcEx1 = 0

        Sql = ""
        Sql = Sql & " Select V.movimiento, "
        Sql = Sql & " Coalesce(SerieFiscal,'') as SerieFiscal, " + Chr(13)
        Sql = Sql & " Folio, " + Chr(13)
        Sql = Sql & " V.NoCtaPago, " + Chr(13)
        Sql = Sql & " V.tipodocto, " + Chr(13)
        Sql = Sql & " V.concepto, " + Chr(13)

        Sql = Sql & " Coalesce(V.c_FormaPago,'99') as c_FormaPago,Coalesce(V.c_Moneda,'MXN') as c_Moneda,"
        Sql = Sql & " V.tcambio, " + Chr(13)
        Sql = Sql & " V.TipoDocto, " + Chr(13)
        Sql = Sql & " V.Estatus, " + Chr(13)
        Sql = Sql & " V.Id_Vendedor, " + Chr(13)
        Sql = Sql & " Coalesce(V.Observaciones,'') as Observaciones,"
        ' saldoactual sums the balances of the client's statement rows in the invoice's currency
        ' with status ACTUALIZAD, and gives 0 when there are none.
        Sql = Sql & " (Select CoalEsce(Sum(d.SaldoDocto),0) " + Chr(13)
        Sql = Sql & " From CLI_EdoCta d where d.id_cliente = C.id_cliente " + Chr(13)
        Sql = Sql & " And d.moneda =V.moneda and d.sEstatus='ACTUALIZAD') as saldoactual,"
        Sql = Sql & " CoalEsce(c.plazo,0) as plazocli,"
        Sql = Sql & " CoalEsce(c.limitecredito,0) as limite ,"
        Sql = Sql & " CoalEsce(c.id_precio,0) as id_precio "
        Sql = Sql & " From  Facturas V " + Chr(13)
        Sql = Sql & " INNER JOIN Clientes C ON V.ID_EMPRESA=C.ID_EMPRESA " + Chr(13)
        Sql = Sql & " AND V.id_Cliente = C.id_Cliente "

        ' The parameter is compared with the trimmed movement followed by the trimmed client id.
        ' For movement "F100" and client "C7" it must be "F100C7".
        Sql = Sql & " WHERE rtrim(V.movimiento) + rtrim(V.Id_Cliente) = @movimiento   "


        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@movimiento", Trim(txtMovimientoFactura.Text))
        dr = Cmd.ExecuteReader()

        If dr.HasRows Then
            While dr.Read

                lblTipoDocto.Text = Trim(dr("TipoDocto"))
                txtFolioFactura.Text = Trim(dr("Folio"))

                txtSerieFactura.Text = dr("SerieFiscal").ToString.Trim()

                ' A client code of "000000" sets iCambiaCliente to 1.
                If TxtCliente.Text.Trim() = "000000" Then
                    iCambiaCliente = 1
                End If

                txtObservaciones.Text = Trim(dr("Observaciones"))
                txtCtaBancaria.Text = Trim(dr("NoCtaPago"))

                CboFormaPago.SelectedValue = dr("c_FormaPago")
                CboMoneda.SelectedValue = Trim(dr("c_Moneda"))
                txtTipoCambio.Text = Trim(dr("tcambio"))
                ' The seller list is refilled for this client and branch before selecting the
                ' invoice's seller, so that id can be found in the list.
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
                CboVendedor.SelectedValue = dr("id_vendedor")
                ' Val turns a non-numeric plazo or price id into 0 instead of raising an error.
                iPlazo = Val(dr("PlazoCli"))
                iPrecioxCliente = Val(dr("id_precio"))
            End While

            iOpcEx1 = 1

        End If
        dr.Close()
        dr = Nothing
        Exit Sub
L0:
        ' Makes sure the reader is closed after an error, because the shared connection is used
        ' again later.
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatosDevolucion )")
        Exit Sub

    End Sub

    ''' <summary>
    ''' Picks the invoice to relate to this note, only while AccionPedidoVenta is 1 or 2. The
    ''' selector is preset to invoices of this client, branch and currency that still have a
    ''' balance. Errors are skipped statement by statement.
    ''' </summary>
    Private Sub btnSelFactura_Click(sender As Object, e As EventArgs) Handles btnSelFactura.Click
        On Error Resume Next

        If Len(Trim(TxtCliente.Text)) <= 0 Then
            MsgBox("Debes Especificar el Cliente ", MsgBoxStyle.Exclamation, "Cliente no valido")
            Exit Sub
        End If

        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
            frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
            frmSelCFDiaRelacionar.cboSucursal.Text = cboSucursal.Text
            frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
            frmSelCFDiaRelacionar.txtMonedaDefault.Text = CboMoneda.SelectedValue
            frmSelCFDiaRelacionar.txtSucursalDefault.Text = cboSucursal.SelectedValue
            frmSelCFDiaRelacionar.txtTipoDoctoDefault.Text = "FACTURA"
            frmSelCFDiaRelacionar.chkConSaldo.Checked = True
            frmSelCFDiaRelacionar.ShowDialog()
            ' The selector reports its choice through Glb_sUUIDRel and
            ' Glb_sCveDocumentoFacturaRel. A blank UUID leaves the related table and the form
            ' unchanged.
            If Len(Trim(Glb_sUUIDRel)) > 0 Then
                Dim row As DataRow
                ' se supone que solo es 1 factura a relacionar.
                dtRelCfdi.Rows.Clear()
                ' The relation table is cleared and gets one row of movement, invoice key and
                ' UUID, so only one invoice is ever related.
                row = dtRelCfdi.NewRow()
                row(0) = txtMovimiento.Text
                row(1) = Glb_sCveDocumentoFacturaRel
                row(2) = Glb_sUUIDRel
                dtRelCfdi.Rows.Add(row)

                txtMovimientoFactura.Text = Glb_sCveDocumentoFacturaRel
                txtUUIDFact.Text = Glb_sUUIDRel
                ' The invoice key just placed in txtMovimientoFactura is the lookup value
                ' CargaFactura uses.
                CargaFactura()
            End If

        End If


        Exit Sub
    End Sub

    ''' <summary>
    ''' Recalculates only while the user is typing in the field. When CalcularTotalArticulo writes
    ''' txtImporte from the total, the field is not focused, so the two handlers do not trigger each
    ''' other.
    ''' </summary>
    Private Sub txtImporte_TextChanged(sender As Object, e As EventArgs) Handles txtImporte.TextChanged
        If txtImporte.Focused Then
            CalcularTotalArticulo(1)
        End If

    End Sub

    ''' <summary>
    ''' A new tax rate always recalculates forward from the amount, keeping the amount and changing
    ''' the total.
    ''' </summary>
    Private Sub CboTasaImpArt_LostFocus(sender As Object, e As EventArgs) Handles CboTasaImpArt.LostFocus
        CalcularTotalArticulo(1)

    End Sub

    ''' <summary>
    ''' Same focus guard as the amount field, in the opposite direction.
    ''' </summary>
    Private Sub txtTotal_TextChanged(sender As Object, e As EventArgs) Handles txtTotal.TextChanged
        If txtTotal.Focused Then
            CalcularTotalArticulo(2)
        End If
    End Sub
    ''' <summary>
    ''' With iOpc 1 it gets tax and total from the amount. With iOpc 2 it works back from a
    ''' tax-included total. The rate comes from Val of the combo text, so "16" gives 16 and blank
    ''' gives 0. Other iOpc values do nothing.
    ''' </summary>
    Public Sub CalcularTotalArticulo(ByVal iOpc As Integer)
        Dim dTasaIva As Double
        Dim dImporte As Double
        Dim dTotal As Double
        Dim dImpIva As Double

        'Si la variables es (1) calculta el total
        'Si la variables es (2) calcula el Importe en base al total.

        If iOpcEx1 = 1 Then
            If iOpc = 1 Then
                dTasaIva = Val(CboTasaImpArt.Text)
                ' Blank or non-numeric text counts as 0. An amount of 100 at 16 gives tax 16.00
                ' and total 116.00.
                dImporte = IIf(txtImporte.Text.Trim().Length > 0 And IsNumeric(txtImporte.Text), txtImporte.Text, 0)
                dImpIva = dImporte * (dTasaIva / 100)
                dTotal = dImporte + dImpIva

                TxtImpIva.Text = FormatNumber(dImpIva, 2)
                txtTotal.Text = FormatNumber(dTotal, 2)
            ElseIf iOpc = 2 Then
                dTasaIva = Val(CboTasaImpArt.Text)
                dTotal = IIf(txtTotal.Text.Trim().Length > 0 And IsNumeric(txtTotal.Text), txtTotal.Text, 0)
                ' The amount before tax is total / (1 + rate/100). A total of 116 at 16 gives 116
                ' / 1.16 = 100, so tax is 16.00 and amount is 100.00.
                dImpIva = dTotal - (dTotal / (1 + (dTasaIva / 100)))
                dImporte = dTotal - dImpIva

                txtImporte.Text = FormatNumber(dImporte, 2)
                TxtImpIva.Text = FormatNumber(dImpIva, 2)
            End If


        End If

    End Sub

    ''' <summary>
    ''' No code runs here; the client name is looked up in the LostFocus handler.
    ''' </summary>
    Private Sub TxtClienteConsulta_TextChanged(sender As Object, e As EventArgs) Handles TxtClienteConsulta.TextChanged

    End Sub
End Class
