' Drives an expense request through its approval and payment statuses in the Gastos table:
' CAPTURA, then AUTORIZADA_FINANZAS, then AUTORIZADA_ADMON, then PAGADO, with a Finance rejection
' returning it to CAPTURA. The two click handlers read the selected grid row, check its status and
' open a dialog. Each dialog is built entirely in code and shown modally. Its button handlers
' write the new status through the shared Conexiones.Glb_cnnServer connection, set a captured
' Boolean that the function returns after ShowDialog ends, and call ActualizaTesoreriaGastos with
' the same status string. A True result makes the caller reload the grid with RellenaGrid.
Option Strict Off
Imports System.Data.SqlClient

Partial Public Class SolicitudDeGastos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Modal "Registrar depósito". Muestra los datos del beneficiario
    ''' (incluido el titular de la cuenta bancaria) y la CLABE interbancaria con un
    ''' botón "Copiar" para pegarla en la banca en línea y realizar la transferencia.
    ''' Actualiza la solicitud a PAGADO cuando se confirma el depósito.
    ''' Devuelve True si se actualizó el estatus.
    ''' </summary>
    Private Function MostrarModalPago(solicitud As String, solicitante As String, titular As String,
                                      clabe As String, monto As String, yaPagado As Boolean) As Boolean

        ' The dialog is built in code on each call. Its handlers are closures over frm,
        ' actualizado and the input controls, so they can close the dialog and report the outcome
        ' after ShowDialog returns.
        Dim frm As New Form
        ' Stays False unless the Guardar handler finishes every step. Closing with Cerrar or the
        ' title-bar X returns False.
        Dim actualizado As Boolean = False

        Dim colorPrimario As Color = Color.FromArgb(0, 122, 204)
        Dim colorVerde As Color = Color.FromArgb(40, 167, 69)
        Dim colorTexto As Color = Color.FromArgb(90, 90, 90)

        frm.Text = "Registrar depósito"
        frm.StartPosition = FormStartPosition.CenterParent
        frm.FormBorderStyle = FormBorderStyle.FixedDialog
        frm.MinimizeBox = False
        frm.MaximizeBox = False
        frm.BackColor = Color.White
        ' Every control below is placed at absolute pixel coordinates inside this fixed 540x430
        ' client area, so a change of size needs the positions moved by hand.
        frm.ClientSize = New Size(540, 430)
        frm.Font = New Font("Segoe UI", 9)

        Dim pnlHeader As New Panel()
        pnlHeader.BackColor = colorPrimario
        pnlHeader.Location = New Point(0, 0)
        pnlHeader.Size = New Size(540, 62)

        Dim lblTituloMod As New Label()
        lblTituloMod.Text = "Registrar depósito"
        lblTituloMod.ForeColor = Color.White
        lblTituloMod.Font = New Font("Segoe UI", 14, FontStyle.Bold)
        lblTituloMod.Location = New Point(16, 8)
        lblTituloMod.AutoSize = True

        Dim lblFolio As New Label()
        lblFolio.Text = "Solicitud " & solicitud
        lblFolio.ForeColor = Color.White
        lblFolio.Font = New Font("Segoe UI", 9)
        lblFolio.Location = New Point(18, 38)
        lblFolio.AutoSize = True

        pnlHeader.Controls.Add(lblTituloMod)
        pnlHeader.Controls.Add(lblFolio)
        frm.Controls.Add(pnlHeader)

        ' ===== Datos del beneficiario (depósito a hacer) =====
        Dim addFila = Sub(etiqueta As String, valor As String, y As Integer, destacado As Boolean)
                          ' Adds one caption/value pair at vertical position y, with the caption
                          ' at x=24 and the value at x=150. The value wraps at 350 px because
                          ' MaximumSize has height 0, so its height is not limited. When destacado
                          ' is True the value is drawn in 11 pt bold green, which marks the
                          ' amount.
                          Dim lblEt As New Label()
                          lblEt.Text = etiqueta
                          lblEt.Location = New Point(24, y)
                          lblEt.AutoSize = True
                          lblEt.ForeColor = colorTexto
                          lblEt.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                          Dim lblVal As New Label()
                          lblVal.Text = valor
                          lblVal.Location = New Point(150, y)
                          lblVal.AutoSize = True
                          lblVal.MaximumSize = New Size(350, 0)
                          lblVal.Font = If(destacado, New Font("Segoe UI", 11, FontStyle.Bold), New Font("Segoe UI", 9.5F))
                          lblVal.ForeColor = If(destacado, colorVerde, Color.Black)
                          frm.Controls.Add(lblEt)
                          frm.Controls.Add(lblVal)
                      End Sub

        ' The rows sit 26 px apart (78, 104, 130, 156). The amount is shown as received, with only
        ' "$" added and no number formatting.
        addFila("Solicitante:", solicitante, 78, False)
        ' VB string equality treats Nothing as equal to "", so both a missing and an empty titular
        ' show the placeholder.
        addFila("Depositar a:", If(titular = "", "(sin titular)", titular), 104, False)
        ' BancoDesdeClabe is only used for display here and is called a second time to get the
        ' text. An empty result shows "(no identificado)".
        addFila("Banco:", If(BancoDesdeClabe(clabe) = "", "(no identificado)", BancoDesdeClabe(clabe)), 130, False)
        addFila("Monto aprobado:", "$" & monto, 156, True)

        ' ===== CLABE con botón Copiar =====
        Dim lblClabeT As New Label()
        lblClabeT.Text = "CLABE interbancaria:"
        lblClabeT.Location = New Point(24, 192)
        lblClabeT.AutoSize = True
        lblClabeT.ForeColor = colorTexto
        lblClabeT.Font = New Font("Segoe UI", 9, FontStyle.Bold)
        frm.Controls.Add(lblClabeT)

        Dim txtClabe As New TextBox()
        txtClabe.Text = clabe
        ' Read-only, so the user can select the CLABE but cannot change what the Copiar button
        ' puts on the clipboard.
        txtClabe.ReadOnly = True
        txtClabe.Font = New Font("Consolas", 12)
        txtClabe.Location = New Point(24, 212)
        txtClabe.Size = New Size(390, 28)
        txtClabe.BackColor = Color.White
        frm.Controls.Add(txtClabe)

        Dim btnCopiar As New Button()
        btnCopiar.Text = "Copiar"
        btnCopiar.Location = New Point(424, 211)
        btnCopiar.Size = New Size(92, 30)
        btnCopiar.FlatStyle = FlatStyle.Flat
        btnCopiar.BackColor = colorPrimario
        btnCopiar.ForeColor = Color.White
        btnCopiar.FlatAppearance.BorderSize = 0
        frm.Controls.Add(btnCopiar)

        ' ===== Referencia de pago =====
        Dim lblRef As New Label()
        lblRef.Text = "Referencia / folio:"
        lblRef.Location = New Point(24, 258)
        lblRef.AutoSize = True
        lblRef.ForeColor = colorTexto
        lblRef.Font = New Font("Segoe UI", 9, FontStyle.Bold)
        frm.Controls.Add(lblRef)

        Dim txtReferencia As New TextBox()
        txtReferencia.Location = New Point(24, 278)
        txtReferencia.Size = New Size(492, 26)
        txtReferencia.Font = New Font("Segoe UI", 10)
        frm.Controls.Add(txtReferencia)

        ' ===== Confirmar depósito =====
        Dim chkPagado As New CheckBox()
        chkPagado.Text = "Depósito realizado"
        chkPagado.Location = New Point(24, 320)
        chkPagado.AutoSize = True
        ' Starts checked when the caller passes yaPagado=True. Otherwise the user must tick it
        ' before Guardar will write anything.
        chkPagado.Checked = yaPagado
        chkPagado.Font = New Font("Segoe UI", 10, FontStyle.Bold)
        frm.Controls.Add(chkPagado)

        ' ===== Botones =====
        Dim btnGuardar As New Button()
        btnGuardar.Text = "Guardar"
        btnGuardar.Location = New Point(316, 372)
        btnGuardar.Size = New Size(96, 38)
        btnGuardar.FlatStyle = FlatStyle.Flat
        btnGuardar.BackColor = colorVerde
        btnGuardar.ForeColor = Color.White
        btnGuardar.FlatAppearance.BorderSize = 0
        btnGuardar.Font = New Font("Segoe UI", 10, FontStyle.Bold)

        Dim btnCerrar As New Button()
        btnCerrar.Text = "Cerrar"
        btnCerrar.Location = New Point(420, 372)
        btnCerrar.Size = New Size(96, 38)
        btnCerrar.FlatStyle = FlatStyle.Flat
        frm.Controls.Add(btnGuardar)
        frm.Controls.Add(btnCerrar)

        AddHandler btnCopiar.Click,
            Sub()
                Try
                    ' Clipboard.SetText throws when the text is empty and can also fail when the
                    ' clipboard is busy. Both cases end in the generic error message below, so an
                    ' empty CLABE gives "No se pudo copiar".
                    Clipboard.SetText(txtClabe.Text)
                    MsgBox("CLABE copiada al portapapeles.", MsgBoxStyle.Information, "Listo")
                Catch
                    MsgBox("No se pudo copiar al portapapeles.", MsgBoxStyle.Critical, "Error")
                End Try
            End Sub

        AddHandler btnGuardar.Click,
            Sub()
                ' The checkbox is the only confirmation step, and nothing reaches the database
                ' while it is unchecked.
                If Not chkPagado.Checked Then
                    MsgBox("Marque la casilla 'Depósito realizado' para confirmar.", MsgBoxStyle.Exclamation, "Falta confirmar")
                    Return
                End If
                Try
                    ' Filters only by solicitud and does not look at the current status, so every
                    ' matching row becomes PAGADO whatever its previous state. ExecuteNonQuery
                    ' needs the shared connection to be already open.
                    Dim cmdPago = New SqlCommand("UPDATE Gastos SET  Estatus_Solicitud='PAGADO' WHERE solicitud = @solicitud ", Conexiones.Glb_cnnServer)
                    cmdPago.Parameters.AddWithValue("@solicitud", solicitud)
                    cmdPago.ExecuteNonQuery()

                    ' Todo depósito manda a tesorería a preparar la conciliación
                    ActualizaTesoreriaGastos(solicitud, "PAGADO")
                    ' The UPDATE runs with no transaction around it and is not undone here. If the
                    ' treasury update or this mail call throws, the row is already PAGADO,
                    ' actualizado stays False, and the error box appears while the dialog stays
                    ' open.
                    EnviarCorreoPagoProgramado(solicitud)
                    actualizado = True
                    MsgBox("Depósito registrado.", MsgBoxStyle.Information, "Listo")
                    ' Closing the form ends the blocking ShowDialog call below, and control
                    ' returns to the caller with actualizado already set.
                    frm.Close()
                Catch ex As Exception
                    MsgBox("No se pudo registrar el depósito." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Error")
                End Try
            End Sub

        AddHandler btnCerrar.Click, Sub() frm.Close()

        frm.ShowDialog()
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
        ' explicitly here together with its controls and fonts.
        frm.Dispose()

        Return actualizado
    End Function

    ''' <summary>
    ''' Finance may act only on the selected row while it is in CAPTURA. The cell values are read
    ''' with a direct ToString, so every cell used must hold a value.
    ''' </summary>
    Private Sub btnAutorizaFinanzas_Click(sender As Object, e As EventArgs) Handles btnAutorizaFinanzas.Click
        If Grid.Rows.Count = 0 OrElse Grid.CurrentCell Is Nothing Then
            MsgBox("No existen solicitudes para autorizar.", MsgBoxStyle.Information, "Información")
            Exit Sub
        End If

        Dim solicitud As String = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_id").Value.ToString())
        ' Trimming and upper-casing make the check tolerate padding and case. A stored value of
        ' "captura  " still matches "CAPTURA".
        Dim estatus As String = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Estatus").Value.ToString()))

        ' A blank id ends the handler without any message.
        If solicitud <> "" Then
            If estatus <> "CAPTURA" Then
                MsgBox("Finanzas solo puede autorizar/rechazar solicitudes en estatus CAPTURA. Estatus actual: " & estatus & ".", MsgBoxStyle.Information, "Autorización de Finanzas")
                Exit Sub
            End If

            Dim solicitante As String = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Solicitante").Value.ToString())
            Dim monto As String = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Monto").Value.ToString())

            ' The modal returns True only after an authorization. A rejection returns False, so
            ' the grid is not reloaded even though the row went back to CAPTURA.
            If MostrarModalAutorizaFinanzas(solicitud, solicitante, monto) Then
                RellenaGrid()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The second approval step accepts only rows that Finance has already moved to
    ''' AUTORIZADA_FINANZAS.
    ''' </summary>
    Private Sub btnAprobar_Click(sender As Object, e As EventArgs) Handles btnAprobar.Click
        If Grid.Rows.Count > 0 AndAlso Grid.CurrentCell IsNot Nothing Then
            Dim fila As Integer = Grid.CurrentCell.RowIndex
            Dim estatus As String = UCase(Trim(Grid.Rows(fila).Cells("Col_Estatus").Value.ToString()))
            ' The expense type is upper-cased here because the payment-account filter in
            ' MostrarModalAprueba compares it exactly with "MONEDERO ELECTRONICO".
            Dim tipoGasto As String = UCase(Trim(Grid.Rows(fila).Cells("Col_TpoGasto").Value.ToString()))

            If estatus <> "AUTORIZADA_FINANZAS" Then
                MsgBox("Administración solo puede autorizar solicitudes ya autorizadas por Finanzas (estatus AUTORIZADA_FINANZAS).", MsgBoxStyle.Information, "Falta autorización de Finanzas")
                Exit Sub
            End If

            ' For one hard-coded user, approval is limited to the MONEDERO ELECTRONICO expense
            ' type. `And` evaluates both sides, which makes no difference with these simple
            ' comparisons.
            If NetVariables.Glb_Usuario = "JDOE" And tipoGasto <> "MONEDERO ELECTRONICO" Then
                MsgBox("Solo se pueden autorizar solicitudes de MONEDERO ELECTRONICO", MsgBoxStyle.Information, "Error al autorizar la solicitud")
                Exit Sub
            End If

            Dim solicitud As String = Trim(Grid.Rows(fila).Cells("Col_id").Value.ToString())
            Dim solicitante As String = Trim(Grid.Rows(fila).Cells("Col_Solicitante").Value.ToString())
            Dim monto As String = Trim(Grid.Rows(fila).Cells("Col_Monto").Value.ToString())

            ' The expense type is passed on so the approval dialog can show it in its header and
            ' choose the account prefix.
            If MostrarModalAprueba(solicitud, solicitante, monto, tipoGasto) Then
                RellenaGrid()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Devuelve el comentario de Finanzas de la solicitud, precedido de quien la
    ''' autorizó, para que Administración lo lea antes de autorizar.
    ''' </summary>
    Private Function ComentarioFinanzasDe(sol As String) As String
        ' Both COALESCE calls turn NULL into '' so ToString never sees DBNull. The scalar subquery
        ' looks up the authorizer's trimmed name by id_Autoriza_Finanzas, and it gives '' after a
        ' rejection because that column is then NULL.
        Try
            Dim cmd = New SqlCommand("SELECT COALESCE(Comentario_Finanzas,'') c, " &
                                     "COALESCE((SELECT RTRIM(LTRIM(Nombre)) FROM Nom_Empleados WHERE Id_Empleado=g.id_Autoriza_Finanzas),'') aut " &
                                     "FROM Gastos g WHERE Solicitud=@s", Conexiones.Glb_cnnServer)
            cmd.Parameters.AddWithValue("@s", sol)
            ' The Using block closes the reader before returning. On a shared SqlConnection
            ' without MARS, a reader left open would make the next command on the same connection
            ' fail.
            Using rd = cmd.ExecuteReader()
                If rd.Read() Then
                    Dim aut As String = rd("aut").ToString().Trim()
                    Dim c As String = rd("c").ToString().Trim()
                    ' With both values present the result is two lines, "Autorizó: <name>" and
                    ' then the comment. With no name, only the comment is returned, which may be
                    ' empty.
                    If aut <> "" Then
                        Return "Autorizó: " & aut & vbCrLf & c
                    End If
                    Return c
                End If
            End Using
        Catch
        End Try
        ' Reached when no row matches or when any exception is swallowed above, so the caller
        ' cannot tell a failure from an empty comment.
        Return ""
    End Function

    ''' <summary>
    ''' Modal donde Finanzas autoriza o rechaza la solicitud. Muestra
    ''' solicitante y monto y pide un comentario. Devuelve True si se autorizó,
    ''' False si se rechazó o se cerró.
    ''' </summary>
    Private Function MostrarModalAutorizaFinanzas(solicitud As String, solicitante As String, monto As String) As Boolean
        ' confirmed is True only after a successful authorization. A rejection and Cerrar both
        ' leave it False, so the caller cannot tell them apart.
        Dim frm As New Form
        Dim confirmado As Boolean = False

        Dim colorPrimario As Color = Color.FromArgb(0, 122, 204)
        Dim colorVerde As Color = Color.FromArgb(40, 167, 69)
        Dim colorRojo As Color = Color.FromArgb(200, 50, 50)
        Dim colorTexto As Color = Color.FromArgb(90, 90, 90)

        frm.Text = "Autorización de Finanzas"
        frm.StartPosition = FormStartPosition.CenterParent
        frm.FormBorderStyle = FormBorderStyle.FixedDialog
        frm.MinimizeBox = False
        frm.MaximizeBox = False
        frm.BackColor = Color.White
        frm.ClientSize = New Size(520, 360)
        frm.Font = New Font("Segoe UI", 9)

        ' Encabezado
        Dim pnlHeader As New Panel()
        pnlHeader.BackColor = colorPrimario
        pnlHeader.Location = New Point(0, 0)
        pnlHeader.Size = New Size(520, 62)

        Dim lblTituloMod As New Label()
        lblTituloMod.Text = "Autorización de Finanzas"
        lblTituloMod.ForeColor = Color.White
        lblTituloMod.Font = New Font("Segoe UI", 14, FontStyle.Bold)
        lblTituloMod.Location = New Point(16, 8)
        lblTituloMod.AutoSize = True

        Dim lblFolio As New Label()
        lblFolio.Text = "Solicitud " & solicitud
        lblFolio.ForeColor = Color.White
        lblFolio.Font = New Font("Segoe UI", 9)
        lblFolio.Location = New Point(18, 38)
        lblFolio.AutoSize = True

        pnlHeader.Controls.Add(lblTituloMod)
        pnlHeader.Controls.Add(lblFolio)
        frm.Controls.Add(pnlHeader)

        ' Resumen
        Dim lblSolLabel As New Label()
        lblSolLabel.Text = "Solicitante:"
        lblSolLabel.Location = New Point(24, 80)
        lblSolLabel.AutoSize = True
        lblSolLabel.ForeColor = colorTexto
        lblSolLabel.Font = New Font("Segoe UI", 9, FontStyle.Bold)

        Dim lblSolVal As New Label()
        lblSolVal.Text = solicitante
        lblSolVal.Location = New Point(150, 80)
        lblSolVal.AutoSize = True
        lblSolVal.MaximumSize = New Size(350, 0)
        lblSolVal.Font = New Font("Segoe UI", 9.5F)

        Dim lblMontoLabel As New Label()
        lblMontoLabel.Text = "Monto solicitado:"
        lblMontoLabel.Location = New Point(24, 106)
        lblMontoLabel.AutoSize = True
        lblMontoLabel.ForeColor = colorTexto
        lblMontoLabel.Font = New Font("Segoe UI", 9, FontStyle.Bold)

        Dim lblMonto As New Label()
        lblMonto.Text = "$" & monto
        lblMonto.Location = New Point(150, 104)
        lblMonto.AutoSize = True
        lblMonto.Font = New Font("Segoe UI", 11, FontStyle.Bold)
        lblMonto.ForeColor = colorVerde

        frm.Controls.Add(lblSolLabel)
        frm.Controls.Add(lblSolVal)
        frm.Controls.Add(lblMontoLabel)
        frm.Controls.Add(lblMonto)

        ' Comentario (autorización)
        Dim lblComentario As New Label()
        lblComentario.Text = "Comentario:"
        lblComentario.Location = New Point(24, 142)
        lblComentario.AutoSize = True
        lblComentario.ForeColor = colorTexto
        lblComentario.Font = New Font("Segoe UI", 9, FontStyle.Bold)

        Dim txtComentario As New TextBox()
        txtComentario.Location = New Point(24, 162)
        txtComentario.Size = New Size(472, 90)
        txtComentario.Multiline = True
        txtComentario.Font = New Font("Segoe UI", 10)

        frm.Controls.Add(lblComentario)
        frm.Controls.Add(txtComentario)

        ' Botones (autorizar / rechazar / cerrar)
        Dim btnAutorizar As New Button()
        btnAutorizar.Text = "Autorizar"
        btnAutorizar.Location = New Point(180, 290)
        btnAutorizar.Size = New Size(100, 40)
        btnAutorizar.FlatStyle = FlatStyle.Flat
        btnAutorizar.BackColor = colorVerde
        btnAutorizar.ForeColor = Color.White
        btnAutorizar.FlatAppearance.BorderSize = 0
        btnAutorizar.Font = New Font("Segoe UI", 10, FontStyle.Bold)

        Dim btnRechazar As New Button()
        btnRechazar.Text = "Rechazar"
        btnRechazar.Location = New Point(286, 290)
        btnRechazar.Size = New Size(100, 40)
        btnRechazar.FlatStyle = FlatStyle.Flat
        btnRechazar.BackColor = colorRojo
        btnRechazar.ForeColor = Color.White
        btnRechazar.FlatAppearance.BorderSize = 0
        btnRechazar.Font = New Font("Segoe UI", 10, FontStyle.Bold)

        Dim btnCerrar As New Button()
        btnCerrar.Text = "Cerrar"
        btnCerrar.Location = New Point(392, 290)
        btnCerrar.Size = New Size(100, 40)
        btnCerrar.FlatStyle = FlatStyle.Flat

        frm.Controls.Add(btnAutorizar)
        frm.Controls.Add(btnRechazar)
        frm.Controls.Add(btnCerrar)

        ' Autorizar: guarda en Comentario_Finanzas
        AddHandler btnAutorizar.Click,
            Sub()
                Try
                    ' Records the Finance authorization with the server time (GETDATE), the
                    ' current user's id and the trimmed comment. Unlike a rejection, an
                    ' authorization accepts an empty comment.
                    Dim cmd = New SqlCommand("UPDATE Gastos SET Estatus_Solicitud='AUTORIZADA_FINANZAS', Fecha_Autoriza_Finanzas= GETDATE() ,id_Autoriza_Finanzas = @usuario, Comentario_Finanzas=@com where solicitud = @solicitud ", Conexiones.Glb_cnnServer)
                    cmd.Parameters.AddWithValue("@usuario", NetVariables.Glb_id_Usuario)
                    cmd.Parameters.AddWithValue("@solicitud", solicitud)
                    cmd.Parameters.AddWithValue("@com", txtComentario.Text.Trim())
                    cmd.ExecuteNonQuery()

                    ' The mail helper receives the command that was just executed together with
                    ' the request id, and it runs before the treasury update. If either call
                    ' throws, the status change already written stays in place.
                    EnviaCorreoAutorizacionGastoAdministracion(cmd, solicitud)
                    ActualizaTesoreriaGastos(solicitud, "AUTORIZADA_FINANZAS")
                    confirmado = True
                    frm.Close()
                Catch ex As Exception
                    MsgBox("No se pudo autorizar la solicitud." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Error al autorizar la solicitud")
                End Try
            End Sub

        ' Rechazar: devuelve la solicitud a CAPTURA con el motivo
        AddHandler btnRechazar.Click,
            Sub()
                ' A reason is required only for a rejection, because it becomes the stored comment
                ' that the requester sees when the request returns to CAPTURA.
                Dim motivo As String = txtComentario.Text.Trim()
                If motivo = "" Then
                    MsgBox("Capture el motivo del rechazo para regresar la solicitud.", MsgBoxStyle.Exclamation, "Falta el motivo")
                    Return
                End If
                ' Any answer other than Yes leaves the dialog open with its text untouched.
                If MsgBox("¿Está seguro de rechazar (regresar a CAPTURA) la solicitud " & solicitud & "?", MsgBoxStyle.YesNo, "Rechazar solicitud") <> MsgBoxResult.Yes Then
                    Return
                End If
                Try
                    ' Clears the Finance date and user id so the row looks unauthorized again.
                    ' ComentarioFinanzasDe then returns only the comment, with no "Autorizó" line.
                    Dim cmd = New SqlCommand("UPDATE Gastos SET Estatus_Solicitud='CAPTURA', Comentario_Finanzas=@com, Fecha_Autoriza_Finanzas=NULL, id_Autoriza_Finanzas=NULL where solicitud = @solicitud ", Conexiones.Glb_cnnServer)
                    ' Example: a reason of "falta factura" is stored as "RECHAZADA POR FINANZAS:
                    ' falta factura".
                    cmd.Parameters.AddWithValue("@com", "RECHAZADA POR FINANZAS: " & motivo)
                    cmd.Parameters.AddWithValue("@solicitud", solicitud)
                    cmd.ExecuteNonQuery()
                    ' A rejection updates treasury but sends no mail, unlike an authorization.
                    ActualizaTesoreriaGastos(solicitud, "CAPTURA")
                    MsgBox("Solicitud regresada a CAPTURA.", MsgBoxStyle.Information, "Rechazada")
                    ' Set to False on purpose, even though the database changed, so the function
                    ' reports a rejection the same way as a plain close.
                    confirmado = False
                    frm.Close()
                Catch ex As Exception
                    MsgBox("No se pudo rechazar la solicitud: " & ex.Message, MsgBoxStyle.Critical)
                End Try
            End Sub

        AddHandler btnCerrar.Click,
            Sub()
                confirmado = False
                frm.Close()
            End Sub

        frm.ShowDialog()
        frm.Dispose()

        Return confirmado
    End Function

    ''' <summary>
    ''' Modal donde Administración autoriza el gasto. Incluye el comentario
    ''' de Finanzas, el monto aprobado (default = monto solicitado, editable), los
    ''' datos del pago (cuenta desde la que se pagará y fecha del pago) y comentario;
    ''' el estatus pasa a AUTORIZADA_ADMON. Devuelve True si se
    ''' confirmó la autorización.
    ''' </summary>
    Private Function MostrarModalAprueba(solicitud As String, solicitante As String,
                                         montoSolic As String, tipoGasto As String) As Boolean
        ' Final approval dialog. The approve handler checks the amount and account, writes the
        ' amount, account, payment date and comment together with status AUTORIZADA_ADMON, then
        ' sends mail and updates treasury.
        Dim frm As New Form
        Dim confirmado As Boolean = False

        Dim colorPrimario As Color = Color.FromArgb(0, 122, 204)
        Dim colorVerde As Color = Color.FromArgb(40, 167, 69)
        Dim colorTexto As Color = Color.FromArgb(90, 90, 90)

        frm.Text = "Aprobar gasto"
        frm.StartPosition = FormStartPosition.CenterParent
        frm.FormBorderStyle = FormBorderStyle.FixedDialog
        frm.MinimizeBox = False
        frm.MaximizeBox = False
        frm.BackColor = Color.White
        frm.ClientSize = New Size(540, 470)
        frm.Font = New Font("Segoe UI", 9)

        Dim pnlHeader As New Panel()
        pnlHeader.BackColor = colorPrimario
        pnlHeader.Location = New Point(0, 0)
        pnlHeader.Size = New Size(540, 62)

        Dim lblTituloMod As New Label()
        lblTituloMod.Text = "Aprobar gasto"
        lblTituloMod.ForeColor = Color.White
        lblTituloMod.Font = New Font("Segoe UI", 14, FontStyle.Bold)
        lblTituloMod.Location = New Point(16, 8)
        lblTituloMod.AutoSize = True

        Dim lblFolio As New Label()
        ' The header shows the expense type before the request id, so the approver can see which
        ' account list applies.
        lblFolio.Text = tipoGasto & "  -  Solicitud " & solicitud
        lblFolio.ForeColor = Color.White
        lblFolio.Font = New Font("Segoe UI", 9)
        lblFolio.Location = New Point(18, 38)
        lblFolio.AutoSize = True

        pnlHeader.Controls.Add(lblTituloMod)
        pnlHeader.Controls.Add(lblFolio)
        frm.Controls.Add(pnlHeader)

        ' Resumen
        Dim lblSolLabel As New Label()
        lblSolLabel.Text = "Solicitante:"
        lblSolLabel.Location = New Point(24, 78)
        lblSolLabel.AutoSize = True
        lblSolLabel.ForeColor = colorTexto
        lblSolLabel.Font = New Font("Segoe UI", 9, FontStyle.Bold)

        Dim lblSolVal As New Label()
        lblSolVal.Text = solicitante
        lblSolVal.Location = New Point(160, 78)
        lblSolVal.AutoSize = True
        lblSolVal.MaximumSize = New Size(356, 0)
        lblSolVal.Font = New Font("Segoe UI", 9.5F)

        Dim lblMontoLabel As New Label()
        lblMontoLabel.Text = "Monto solicitado:"
        lblMontoLabel.Location = New Point(24, 104)
        lblMontoLabel.AutoSize = True
        lblMontoLabel.ForeColor = colorTexto
        lblMontoLabel.Font = New Font("Segoe UI", 9, FontStyle.Bold)

        Dim lblMontoSolVal As New Label()
        lblMontoSolVal.Text = "$" & montoSolic
        lblMontoSolVal.Location = New Point(160, 104)
        lblMontoSolVal.AutoSize = True
        lblMontoSolVal.Font = New Font("Segoe UI", 9.5F)

        frm.Controls.Add(lblSolLabel)
        frm.Controls.Add(lblSolVal)
        frm.Controls.Add(lblMontoLabel)
        frm.Controls.Add(lblMontoSolVal)

        ' Comentario heredado de la autorización de Finanzas
        Dim lblComFin As New Label()
        lblComFin.Text = "Comentario de Finanzas:"
        lblComFin.Location = New Point(24, 134)
        lblComFin.AutoSize = True
        lblComFin.ForeColor = Color.DarkGreen
        lblComFin.Font = New Font("Segoe UI", 9, FontStyle.Bold)

        Dim txtComFin As New TextBox()
        txtComFin.Location = New Point(24, 154)
        txtComFin.Size = New Size(492, 48)
        txtComFin.Multiline = True
        txtComFin.ReadOnly = True
        txtComFin.BackColor = Color.Honeydew
        ' Runs a database query while the form is still being built. If that query fails or finds
        ' no row, the box is just left empty.
        txtComFin.Text = ComentarioFinanzasDe(solicitud)

        frm.Controls.Add(lblComFin)
        frm.Controls.Add(txtComFin)

        ' Monto aprobado (por defecto el monto solicitado, editable por Administración)
        Dim lblMontoApr As New Label()
        lblMontoApr.Text = "Monto aprobado:"
        lblMontoApr.Location = New Point(24, 218)
        lblMontoApr.AutoSize = True
        lblMontoApr.ForeColor = colorTexto
        lblMontoApr.Font = New Font("Segoe UI", 9, FontStyle.Bold)

        Dim txtMontoApr As New TextBox()
        txtMontoApr.Location = New Point(160, 215)
        txtMontoApr.Size = New Size(150, 26)
        txtMontoApr.Font = New Font("Segoe UI", 11, FontStyle.Bold)
        ' Pre-filled with the requested amount exactly as the grid shows it. If that text has
        ' formatting that Decimal.TryParse rejects, the approver must retype it before approving.
        txtMontoApr.Text = montoSolic

        frm.Controls.Add(lblMontoApr)
        frm.Controls.Add(txtMontoApr)

        ' ===== Datos del pago (cuenta y fecha) =====
        Dim lblCuentaPago As New Label()
        lblCuentaPago.Text = "Pago desde:"
        lblCuentaPago.Location = New Point(24, 254)
        lblCuentaPago.AutoSize = True
        lblCuentaPago.ForeColor = colorTexto
        lblCuentaPago.Font = New Font("Segoe UI", 9, FontStyle.Bold)

        Dim cmbCuenta As New ComboBox()
        cmbCuenta.Location = New Point(160, 251)
        cmbCuenta.Size = New Size(356, 26)
        cmbCuenta.DropDownStyle = ComboBoxStyle.DropDownList

        frm.Controls.Add(lblCuentaPago)
        frm.Controls.Add(cmbCuenta)

        ' Carga de cuentas de pago, de acuerdo al tipo de gasto
        Try
            ' The account list is filtered by the first letter of the account name: accounts
            ' starting with "D" for MONEDERO ELECTRONICO and accounts starting with "B" for any
            ' other type. The LIKE pattern becomes "D%" or "B%".
            Dim prefijoCuenta As String = "B"
            If tipoGasto = "MONEDERO ELECTRONICO" Then
                prefijoCuenta = "D"
            End If

            Dim cmdCuentas = New SqlCommand("SELECT Id_Cuenta, Nombre FROM PagoSolcitudesGastosCajaChica " &
                                            "WHERE nombre LIKE @prefijo AND id_empresa=@empresa", Conexiones.Glb_cnnServer)
            cmdCuentas.Parameters.AddWithValue("@prefijo", prefijoCuenta & "%")
            ' Appending "" turns the company id into a string and turns Nothing into "".
            cmdCuentas.Parameters.AddWithValue("@empresa", NetVariables.Glb_Id_Empresa & "")
            Dim dataAdapter2 As New SqlDataAdapter(cmdCuentas)
            Dim dtCuenta As New DataTable
            dataAdapter2.Fill(dtCuenta)
            cmbCuenta.DisplayMember = "Nombre"
            cmbCuenta.ValueMember = "Id_Cuenta"
            ' DisplayMember and ValueMember are set before DataSource, so SelectedValue returns
            ' Id_Cuenta. If loading fails or no account matches, the list stays empty,
            ' SelectedValue is Nothing, and the approve handler refuses to continue.
            cmbCuenta.DataSource = dtCuenta
        Catch ex As Exception
            MsgBox("No se pudieron cargar las cuentas de pago." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

        Dim lblFechaPago As New Label()
        lblFechaPago.Text = "Fecha del pago:"
        lblFechaPago.Location = New Point(24, 290)
        lblFechaPago.AutoSize = True
        lblFechaPago.ForeColor = colorTexto
        lblFechaPago.Font = New Font("Segoe UI", 9, FontStyle.Bold)

        Dim dtpFechaPago As New DateTimePicker()
        dtpFechaPago.Location = New Point(160, 287)
        dtpFechaPago.Size = New Size(150, 26)
        ' A new DateTimePicker starts at the current date, so the payment date defaults to today
        ' unless it is changed.
        dtpFechaPago.Format = DateTimePickerFormat.Short

        frm.Controls.Add(lblFechaPago)
        frm.Controls.Add(dtpFechaPago)

        ' Comentario
        Dim lblComentario As New Label()
        lblComentario.Text = "Comentario:"
        lblComentario.Location = New Point(24, 322)
        lblComentario.AutoSize = True
        lblComentario.ForeColor = colorTexto
        lblComentario.Font = New Font("Segoe UI", 9, FontStyle.Bold)

        Dim txtComentario As New TextBox()
        txtComentario.Location = New Point(24, 342)
        txtComentario.Size = New Size(492, 50)
        txtComentario.Multiline = True
        txtComentario.Font = New Font("Segoe UI", 10)

        frm.Controls.Add(lblComentario)
        frm.Controls.Add(txtComentario)

        ' Botones
        Dim btnAutorizar As New Button()
        btnAutorizar.Text = "Aprobar"
        btnAutorizar.Location = New Point(316, 410)
        btnAutorizar.Size = New Size(100, 40)
        btnAutorizar.FlatStyle = FlatStyle.Flat
        btnAutorizar.BackColor = colorVerde
        btnAutorizar.ForeColor = Color.White
        btnAutorizar.FlatAppearance.BorderSize = 0
        btnAutorizar.Font = New Font("Segoe UI", 10, FontStyle.Bold)

        Dim btnCerrar As New Button()
        btnCerrar.Text = "Cerrar"
        btnCerrar.Location = New Point(420, 410)
        btnCerrar.Size = New Size(96, 40)
        btnCerrar.FlatStyle = FlatStyle.Flat

        frm.Controls.Add(btnAutorizar)
        frm.Controls.Add(btnCerrar)

        AddHandler btnAutorizar.Click,
            Sub()
                Dim montoAprobado As Decimal
                ' Uses the current culture with NumberStyles.Number, so "1,250.50" parses but
                ' "$1,250.50" does not because a currency symbol is not allowed. Zero and negative
                ' amounts are also rejected. For example, "0" parses and then fails the <= 0 test.
                If Not Decimal.TryParse(txtMontoApr.Text.Trim(), montoAprobado) OrElse montoAprobado <= 0 Then
                    MsgBox("Capture un monto aprobado válido.", MsgBoxStyle.Exclamation, "Falta el monto aprobado")
                    Return
                End If
                If cmbCuenta.SelectedValue Is Nothing Then
                    MsgBox("Seleccione la cuenta desde la que se pagará.", MsgBoxStyle.Exclamation, "Falta la cuenta de pago")
                    Return
                End If
                Try
                    ' One statement writes the status, approved amount, approver id, server
                    ' timestamp, comment, payment date and account, so the row gets all of these
                    ' fields in a single update.
                    Dim cmd = New SqlCommand("UPDATE Gastos SET Estatus_Solicitud='AUTORIZADA_ADMON',monto_aprobado= @monto_aprobada , id_Autoriza=@idUsuario, Fecha_Autoriza=GETDATE(), comentario_adm=@comentario, Fecha_Pago=@fechapago, Cuenta_Pago=@cuenta where solicitud = @solicitud ", Conexiones.Glb_cnnServer)
                    cmd.Parameters.AddWithValue("@idUsuario", NetVariables.Glb_id_Usuario)
                    cmd.Parameters.AddWithValue("@solicitud", solicitud)
                    cmd.Parameters.AddWithValue("@motivo_cancelacion", "")
                    cmd.Parameters.AddWithValue("@monto_aprobada", montoAprobado)
                    cmd.Parameters.AddWithValue("@comentario", txtComentario.Text.Trim())
                    ' .Date drops the time part, so the stored payment date is midnight of the
                    ' chosen day.
                    cmd.Parameters.AddWithValue("@fechapago", dtpFechaPago.Value.Date)
                    ' Sends the Id_Cuenta value taken from the bound DataTable, not the account
                    ' name that is shown.
                    cmd.Parameters.AddWithValue("@cuenta", cmbCuenta.SelectedValue)
                    cmd.ExecuteNonQuery()

                    ' Mail is sent before the treasury update. As in the other dialogs, a throw
                    ' after ExecuteNonQuery leaves the new status saved while confirmado stays
                    ' False.
                    EnviaCorreoAutorizacionGastoContraloria(cmd, solicitud)
                    ActualizaTesoreriaGastos(solicitud, "AUTORIZADA_ADMON")

                    confirmado = True
                    frm.Close()
                Catch ex As Exception
                    ' Shows only the raw exception text, with no title or icon, and the dialog
                    ' stays open so the user can retry.
                    MsgBox(ex.Message)
                End Try
            End Sub

        AddHandler btnCerrar.Click,
            Sub()
                confirmado = False
                frm.Close()
            End Sub

        frm.ShowDialog()
        ' Disposed for the same reason as the other dialogs: closing a form shown with ShowDialog
        ' does not dispose it.
        frm.Dispose()

        ' True only after a successful approval, and that makes btnAprobar_Click reload the grid.
        Return confirmado

    End Function

End Class
