''' <summary>
''' Records a cancellation authorization request for a client document, then either approves it on
''' the spot or emails a supervisor to approve it. The load handler reads bMismoDia,
''' sPermisoAutorizacion, sAutorizadorForzado and the document text boxes, so the caller has to set
''' these before the form loads. The send button validates the inputs and inserts the history record
''' through CLI_SP_InsertaCliHistorialAutorizaciones. In same-day mode it then runs three SQL
''' updates on Glb_cnnServer and closes with DialogResult.OK. Otherwise it calls Mail, which uses
''' cuerpoCorreoHTML to build the body and sends it with the Asunto subject that the click handler
''' prepared.
''' </summary>
Public Class FrmCliSolicitaCancelacion
    ''' <summary>
    ''' Mail subject: built in cmdSend_Click, then cut to 70 characters in Mail before sending.
    ''' </summary>
    Dim Asunto As String
    ''' <summary>
    ''' When non-empty, Load passes this value to CInt, selects that supervisor in cmbCorreoPara and
    ''' locks the combo, so it must hold numeric text.
    ''' </summary>
    Public sAutorizadorForzado As String = ""
    ''' <summary>
    ''' Permission key used to list supervisors. When blank, Load builds the key as type and
    ''' document joined by an underscore, e.g. "X" and "Y" give "X_Y".
    ''' </summary>
    Public sPermisoAutorizacion As String = ""
    ''' <summary>
    ''' True selects the automatic same-day path: the recipient and message controls are hidden and
    ''' no mail is sent.
    ''' </summary>
    Public bMismoDia As Boolean = False

    ''' <summary>
    ''' Validates the inputs, inserts the authorization history record, and then either
    ''' self-authorizes and updates the document tables (same day) or mails the chosen supervisor.
    ''' </summary>
    Private Sub cmdSend_Click(sender As Object, e As EventArgs) Handles cmdSend.Click
        ' A runtime error in any step, including the SQL commands, jumps to L0.
        On Error GoTo L0

        ' Captura del motivo de cancelación CFDI
        Dim sMotivoCancCfdi As String = ""

        ' ""Asunto"" del Correo
        Asunto = "SOLICITUD DE " & UCase(txtTipoAutorizacion.Text) & " DE " & UCase(txtDocumento.Text) & " " & txtMovimiento.Text

        ' A recipient is only needed when a mail will be sent. The check only confirms the list
        ' has entries, not that one is selected.
        If bMismoDia = False Then
            If cmbCorreoPara.Items.Count <= 0 Then
                MsgBox("Debes Seleccionar Correctamente a La Persona A Quien Se le Enviara La Solictud", MsgBoxStyle.Critical, "Seleccionar Supervisor de Autorizacion)")
                Exit Sub
            End If
        End If

        ' The SAT reason is required only when its combo is visible. Load uses the same visibility
        ' test to decide whether to fill it.
        If cboRazonCancelacionCfdi.Visible Then
            If Len(Trim(cboRazonCancelacionCfdi.Text)) <= 0 Then
                MsgBox("Debes Seleccionar un Motivo de Cancelacion CFDI", MsgBoxStyle.Critical, "Seleccionar Motivo de Cancelacion)")
                Exit Sub
            Else
                ' Keeps the catalog code (SelectedValue). The visible Text is what gets stored as
                ' RazonCancelacion and shown in the mail.
                sMotivoCancCfdi = cboRazonCancelacionCfdi.SelectedValue
            End If
        End If


        Dim sIdRazonCancelacion = ""
        ' With nothing selected, SelectedValue is Nothing. Trim turns that into "", so the length
        ' check below rejects it.
        sIdRazonCancelacion = cboRazonCancelacion.SelectedValue

        If Len(Trim(sIdRazonCancelacion)) <= 0 Then
            MsgBox("El Campo Razon de Cancelación es obligatorio", MsgBoxStyle.OkOnly, "Información Requerida")
            Exit Sub
        End If

        ' Replaced by the procedure's result. Index 0 is a status where 0 means success, index 1
        ' is the error text and index 2 is the new Id_Autorizacion.
        Dim RegAccion(4) As String
        ' Same-day path: cbo_Solicita is passed as both requester and authorizer, with a fixed
        ' message text.
        If bMismoDia = True Then
            'Inserta El Registro
            RegAccion = CLI_SP_InsertaCliHistorialAutorizaciones(
                                txtMovimiento.Text,
                                txtTabla.Text,
                                "Cancelacion mismo dia - Autorizacion automatica",
                                Trim(sMotivoCancCfdi),
                                Trim(sIdRazonCancelacion),
                                txtTipoAutorizacion.Text,
                                cbo_Solicita.SelectedValue,
                                cbo_Solicita.SelectedValue,
                                Trim(txtDeptoAutoriza.Text))
            ' Val also returns 0 for empty or non-numeric text, so those statuses are treated as
            ' success too.
            If Val(RegAccion(0)) = 0 Then
                txtId_Autorizacion.Text = RegAccion(2)

                ' Marks the record just inserted as authorized and active right away. CInt throws
                ' on a non-numeric id, which sends control to L0.
                Dim cmdPermiso As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE CliHistorialAutorizaciones SET autorizado = 'SI', EstatusAutorizacion = 'ACTIVA' WHERE Id_Autorizacion = @id", Glb_cnnServer)
                cmdPermiso.Parameters.AddWithValue("@id", CInt(RegAccion(2)))
                cmdPermiso.ExecuteNonQuery()


                ' The document key is the movement followed by the client id, both trimmed, e.g.
                ' "F100" and "25" give "F10025".
                Dim sCveDocumento As String = txtMovimiento.Text.Trim & txtId_Cliente.Text.Trim
                ' Stores the SAT reason code and its text on the client statement row for the
                ' current company.
                Dim cmdAuthMotivo As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE CLI_EdoCta SET c_ClaveCancelacion = @motivo, RazonCancelacion = @razon WHERE id_empresa = @empresa AND cve_documento = @cvedoc", Glb_cnnServer)
                cmdAuthMotivo.Parameters.AddWithValue("@motivo", Trim(sMotivoCancCfdi))
                cmdAuthMotivo.Parameters.AddWithValue("@razon", cboRazonCancelacionCfdi.Text.Trim)
                cmdAuthMotivo.Parameters.AddWithValue("@empresa", Glb_Id_Empresa.Trim)
                cmdAuthMotivo.Parameters.AddWithValue("@cvedoc", sCveDocumento)
                cmdAuthMotivo.ExecuteNonQuery()

                ' Flags the invoice for this movement and company as authorized so the
                ' cancellation can proceed.
                Dim cmdUpdMtoVta = New SqlClient.SqlCommand("UPDATE Facturas SET TempAutorizado = 'SI' WHERE Movimiento = @mov AND Id_Empresa = @empresa", Glb_cnnServer)
                cmdUpdMtoVta.Parameters.AddWithValue("@mov", txtMovimiento.Text.Trim)
                cmdUpdMtoVta.Parameters.AddWithValue("@empresa", Glb_Id_Empresa.Trim)
                cmdUpdMtoVta.ExecuteNonQuery()

                ' DialogResult OK tells a caller using ShowDialog that the automatic authorization
                ' finished. The mail path does not set it.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                ' Leaves the form open so the user can change the inputs and try again.
                MsgBox("Error al registrar el metodo de cancelacion: " & RegAccion(1), MsgBoxStyle.Critical, "Error")
            End If
        Else
            ' Normal path: the selected supervisor is the authorizer and the typed message goes
            ' with the record.
            RegAccion = CLI_SP_InsertaCliHistorialAutorizaciones(
                                txtMovimiento.Text,
                                txtTabla.Text,
                                txtMensaje.Text,
                                Trim(sMotivoCancCfdi),
                                Trim(sIdRazonCancelacion),
                                txtTipoAutorizacion.Text,
                                cbo_Solicita.SelectedValue,
                                cmbCorreoPara.SelectedValue,
                                Trim(txtDeptoAutoriza.Text))

            If Val(RegAccion(0)) = 0 Then
                MsgBox("La Solicitud de Autorizacion  se ha registrado Correctamente", MsgBoxStyle.Information, "Solicitud de Autorizacion")
                txtId_Autorizacion.Text = RegAccion(2)
                ' Mail reads txtId_Autorizacion indirectly through the form state and uses the
                ' same selected supervisor for the recipient.
                Mail()
                Me.Cursor = Cursors.Default
                Me.Close()
            Else
                ' On a non-zero status, no mail is sent and the form stays open.
                MsgBox("La Solicitud no pudo enviarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Solicitud de Autorizacion")
                Exit Sub
            End If
        End If

        ' Stops here so successful runs do not fall into the error handler.
        Exit Sub

L0:
        ' Shows the error number and text, then closes the form. Any updates already run stay
        ' applied.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error " & Err.Number)
        Me.Close()

    End Sub

    ''' <summary>
    ''' Builds the HTML body and subject, resolves the sender and recipient addresses, sends the
    ''' mail and reports success.
    ''' </summary>
    Sub Mail()
        ' Errors in Mail are handled here and not passed to cmdSend_Click, so the caller still
        ' goes on to close the form.
        On Error GoTo L0
        Dim Mensaje As Mensaje
        Dim CorreoEnviado As Boolean
        Dim sCuerpoCorreo As String
        Dim RutaServidor As String

        RutaServidor = GlbRUTA_LINK_AUT_MOVTOS_CLIENTES
        ' An empty route only raises a warning. Building and sending the mail still continue.
        If RutaServidor.Trim.Length <= 0 Then
            MsgBox("La ruta para Autorizacion por Web no esta establecida", MsgBoxStyle.Exclamation, "RutaServidorweb Autorizaciones Taller")
        End If
        sCuerpoCorreo = cuerpoCorreoHTML(RutaServidor)

        ' Mid takes at most the first 70 characters. Trim then removes edges exposed by the cut.
        Asunto = Trim(Mid(Asunto, 1, 70))
        Mensaje.eAsunto = Asunto
        Mensaje.eCuerpo = sCuerpoCorreo
        Mensaje.eReelevancia = Prioridad.Normal
        ' The sender is the logged-in user's address and the recipient is the selected
        ' supervisor's address.
        Mensaje.eDE = TraerCorreo(Glb_Id_Usuario)
        Mensaje.ePara = TraerCorreo(cmbCorreoPara.SelectedValue)

        Cursor = Cursors.WaitCursor
        CorreoEnviado = EnviarCorreo(Mensaje, "")
        Cursor = Cursors.Default
        'Envia el Mensaje

        If CorreoEnviado = True Then
            ' Only success is reported. A False result from EnviarCorreo shows no message here.
            MsgBox("El Mail Se Envio Correctamente a : " & cmbCorreoPara.Text, MsgBoxStyle.Information, "Correo Enviado")
            MsgBox("Autorizacion Enviada Correctamente")
            Me.Close()
        End If

        Exit Sub
L0:
        ' Shows the error but does not close the form. cmdSend_Click closes it after Mail returns.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error" & Err.Number)

    End Sub

    ''' <summary>
    ''' Sets up the controls for the chosen mode and fills the requester, supervisor and reason
    ''' combos.
    ''' </summary>
    Private Sub FrmCliSolicitaCancelacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills the requester combo with users, keyed by Id, before any mode-specific setup.
        Call CargaUsuarios(Me.cbo_Solicita, False, "Id")

        ' Same-day mode hides the supervisor and message inputs and relabels the button as a
        ' confirmation.
        If bMismoDia = True Then
            cmbCorreoPara.Visible = False
            Label7.Visible = False
            txtMensaje.Visible = False
            Label9.Visible = False

            cmdSend.Text = "Confirmar Revocacion"
        Else
            cmbCorreoPara.Visible = True
            Label7.Visible = True
            txtMensaje.Visible = True
            Label9.Visible = True

            cmdSend.Text = ">>> Enviar >>>"


            ' The supervisor list depends on this key, so a different key changes who can be
            ' selected.
            Dim squery = ""
            If sPermisoAutorizacion.Trim.Length > 0 Then
                squery = sPermisoAutorizacion.Trim
            Else
                squery = Trim(txtTipoAutorizacion.Text) & "_" & Trim(txtDocumento.Text)
            End If
            CargaSupervisoresconPermiso(cmbCorreoPara, squery)
            cmbCorreoPara.Enabled = True
            ' A forced authorizer overrides the user's choice and disables the combo so it cannot
            ' be changed.
            If sAutorizadorForzado.Trim.Length > 0 Then
                cmbCorreoPara.SelectedValue = CInt(sAutorizadorForzado)
                cmbCorreoPara.Enabled = False
            End If

            ' Focus goes to the message only in mail mode, since that control is hidden otherwise.
            txtMensaje.Focus()
        End If


        ' The SAT catalog is keyed by "MOTIVOCANCELACION_" plus the document type, so each
        ' document type can have its own list of reasons.
        If cboRazonCancelacionCfdi.Visible Then
            CatalogosSAT.pubRellenarCboCatalogos(cboRazonCancelacionCfdi, "MOTIVOCANCELACION_" & Trim(txtDocumento.Text), False)
        End If
        ' The internal reason combo is filled in both modes, because cmdSend_Click always requires
        ' it.
        CLI_SPR_Cbo_RazonCancelacionDoctoVtas(cboRazonCancelacion, False)
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the mail body as one HTML string. It shows the document header, branch, requester,
    ''' client, total, concept, SAT reason and message, plus accept and reject buttons styled with
    ''' the global colors.
    ''' </summary>
    Private Function cuerpoCorreoHTML(ByVal RutaServidor As String) As String
        Dim strLinkAprueba As String = ""
        Dim strLinkRechaza As String = ""
        Dim colorBotonActivo As String = Glb_BackColorActivoAuthMail
        Dim colorBotonInactivo As String = Glb_BackColorInactivoAuthMail

        Dim UserMail As String
        UserMail = PubTraer_Usuario_de_Id(cmbCorreoPara.SelectedValue)

        Dim sHTML As String
        ' Text typed by users is HTML-encoded before it goes into the markup. The total goes
        ' through FormatNumber with two decimals, e.g. "1234.5" becomes "1,234.50" in a culture
        ' that uses commas, and non-numeric text raises an error that Mail handles.
        sHTML = "<!DOCTYPE html>" &
                "<html lang="" es"">" &
                    "    <head>" &
                        "        <meta http-equiv="" Content-Type"" content="" text/html; charset=utf-8"">" &
                        "            <meta name="" viewport"" content="" width=device-width, initial-scale=1.0"">" &
                        "                <title>Correo</title>" &
                    "</head>" &
                    "    <body style="" width:100%; height: 100%; font-family: Arial, Helvetica, sans - serif; text-transform: uppercase; margin: 0; padding: 0;"" >" &
                        "        <div style="" background-color:RGB(255, 255, 255); border-radius: 5px; margin: 20px auto; padding: 20px; border-style: groove; max-width: 600px;"" >" &
                            "            <article>" &
                                "                <section>" &
                                    "                    <h1 style="" color:RGB(0, 0, 0); font-size: 24px; margin: 0 0 20px 0;"">" & System.Net.WebUtility.HtmlEncode(UCase(txtTipoAutorizacion.Text)) & " - " &
                                        System.Net.WebUtility.HtmlEncode(UCase(txtDocumento.Text)) & " - " & System.Net.WebUtility.HtmlEncode(txtMovimiento.Text) &
                                    "</h1>" &
                                "                </section>" &
                                "                <section>" &
                                    "                    <div style="" margin-bottom:10px;"">" &
                                        "                        <span style="" color:RGB(0, 0, 0); font-weight: bold;"">SUCURSAL:</span>" &
                                        "                        <span style="" color:RGB(58, 58, 58);"">" & System.Net.WebUtility.HtmlEncode(Trim(txt_Id_Sucursal.Text)) & "</span>" &
                                    "                    </div>" &
                                    "                    <div style="" margin-bottom:10px;"">" &
                                        "                        <span style="" color:RGB(0, 0, 0); font-weight: bold;"">SOLICITA:</span>" &
                                        "                        <span style="" color:RGB(58, 58, 58);"">" & System.Net.WebUtility.HtmlEncode(cbo_Solicita.Text) & "</span>" &
                                    "                    </div>" &
                                    "                    <div style="" margin-bottom:10px;"">" &
                                        "                        <span style="" color:RGB(0, 0, 0); font-weight: bold;"">CLIENTE:</span>" &
                                        "                        <span style="" color:RGB(58, 58, 58);"">" & System.Net.WebUtility.HtmlEncode(txtId_Cliente.Text) & " - " & System.Net.WebUtility.HtmlEncode(Trim(TxtCliente.Text)) & "</span>" &
                                    "                    </div>" &
                                    "                    <div style="" margin-bottom:10px;"">" &
                                        "                        <span style="" color:RGB(0, 0, 0); font-weight: bold;"">TOTAL:</span>" &
                                        "                        <span style="" color:RGB(58, 58, 58);"">$ " & FormatNumber(txtTotal.Text, 2) & "</span>" &
                                    "                    </div>" &
                                    "                    <div style="" margin-bottom:10px;"">" &
                                        "                        <span style="" color:RGB(0, 0, 0); font-weight: bold;"">CONCEPTO:</span>" &
                                        "                        <span style="" color:RGB(58, 58, 58);"">" & System.Net.WebUtility.HtmlEncode(Trim(txtConcepto.Text)) & "</span>" &
                                    "                    </div>" &
                                    "                    <div style="" margin-bottom:10px;"">" &
                                       "                       <span class=""contain_body_div_title"">MOTIVO CANCELACION:</span>" &
                                       "                       <span class=""contain_body_div_span"">" & System.Net.WebUtility.HtmlEncode(Trim(cboRazonCancelacionCfdi.Text)) & "</span>" &
                                    "                    </div>" &
                                    "                    <div style="" margin-bottom:10px;"">" &
                                        "                        <span style="" color:RGB(0, 0, 0); font-weight: bold;"">MENSAJE:</span>" &
                                        "                        <span style="" color:RGB(58, 58, 58);"">" & System.Net.WebUtility.HtmlEncode(Trim(Me.txtMensaje.Text)) & "</span>" &
                                    "                    </div>" &
                                    "                    <div style="" margin-top:10px; text-align: center;"">" &
                                        "                        <a href=""" & strLinkAprueba & """>" &
                                            "                            <button style="" background-color: " & colorBotonActivo & "; padding: 10px 20px; border-radius: 5px; border: none; color: white; font-size: 16px; cursor: pointer;"">Aceptar</button>" &
                                        "                        </a>" &
                                        "                        <a href=""" & strLinkRechaza & """>" &
                                            "                            <button style="" background-color: " & colorBotonInactivo & "; padding: 10px 20px; border-radius: 5px; border: none; color: white; font-size: 16px; cursor: pointer; margin-left: 10px;"">Rechazar</button>" &
                                        "                        </a>" &
                                    "                    </div>" &
                                "                </section>" &
                            "            </article>" &
                            "            <footer style="" background-color: " & colorBotonInactivo & "; padding: 20px; text-align: center;"" >" &
                                "                <span style="" color:white; display: block; font-weight: bold;"">@ " & System.Net.WebUtility.HtmlEncode(GLb_NombreEmpresa) & ", " & Year(Now) & "</span>" &
                                "                <span style="" color:white; font-size: 12px; text-transform: none; text-decoration: underline;"" >" &
                                    " Correo de seguimiento, no contestar." &
                                "</span>" &
                            "            </footer>" &
                        "        </div>" &
                    "    </body>" &
                "</html>"

        ' Mail uses this string unchanged as Mensaje.eCuerpo.
        Return sHTML
    End Function
End Class
