' Handles three actions of the expense-request form on the grid's focused row: cancelling a
' request, granting extra business days to its proof deadline, and opening the verification tab
' for expenses already proved. Cancellation asks Conexiones.SP_Validar_Eliminacion_Gasto for a
' result code, then either cancels at once or fills FrmGastoSolicitaAutorizacion to request
' authorization. The verify button routes by the row's status. VerVerificacionGasto loads the
' proof lines through RellenaGridVerificar, then Sum_dgvVerificagasto totals the approved lines
' against the requested amount. The extension button reads the current deadline through
' GastoComprobacionBloqueada, asks for days in a modal built in code, and refreshes the grid when
' the stored procedure succeeds.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class SolicitudDeGastos
    Inherits System.Windows.Forms.Form

#Region " Declaraciones "

#End Region

#Region " Bloqueo de comprobación: solicitud para otorgar prórroga "
    ' Muestra la mini-ventana modal para que el aprobador/supervisor otorgue
    ' una prórroga de días hábiles extra a la comprobación de una solicitud
    ' aprobada vencida. Devuelve el número de días otorgados; 0 o menor
    ' significa que se canceló la operación.
    Private Function MostrarModalProrroga(ByVal solicitud As String, ByVal fechaLimite As String) As Integer
        ' Stays 0 unless Otorgar is clicked, so Cerrar or the window's close box both return 0,
        ' which btnProrroga_Click treats as "nothing granted".
        Dim iDias As Integer = 0
        Dim azul As Color = Color.FromArgb(0, 122, 204)
        Dim verde As Color = Color.FromArgb(40, 167, 69)
        Dim gris As Color = Color.FromArgb(90, 90, 90)

        ' The dialog is built entirely in code; the 460-pixel client width matches the header
        ' panel so the blue band spans the whole top.
        Dim frm As New Form()
        frm.Text = "Prórroga de comprobación"
        frm.StartPosition = FormStartPosition.CenterParent
        frm.FormBorderStyle = FormBorderStyle.FixedDialog
        frm.MinimizeBox = False
        frm.MaximizeBox = False
        frm.BackColor = Color.White
        frm.ClientSize = New Size(460, 285)
        frm.Font = New Font("Segoe UI", 9)

        ' Encabezado azul, sin icono
        Dim pnlHead As New Panel()
        pnlHead.BackColor = azul
        pnlHead.Location = New Point(0, 0)
        pnlHead.Size = New Size(460, 62)

        Dim lblTit As New Label()
        lblTit.Text = "Prórroga de comprobación"
        lblTit.ForeColor = Color.White
        lblTit.Font = New Font("Segoe UI", 13, FontStyle.Bold)
        lblTit.Location = New Point(16, 9)
        lblTit.AutoSize = True

        Dim lblSol As New Label()
        lblSol.Text = "Solicitud " & solicitud
        lblSol.ForeColor = Color.White
        lblSol.Font = New Font("Segoe UI", 9)
        lblSol.Location = New Point(18, 38)
        lblSol.AutoSize = True

        pnlHead.Controls.Add(lblTit)
        pnlHead.Controls.Add(lblSol)
        frm.Controls.Add(pnlHead)

        ' Cuerpo: fecha límite actual (solo lectura) y días a otorgar
        Dim lblLimite As New Label()
        lblLimite.Text = "Fecha límite actual:"
        lblLimite.Location = New Point(24, 88)
        lblLimite.AutoSize = True
        lblLimite.ForeColor = gris
        lblLimite.Font = New Font("Segoe UI", 9, FontStyle.Bold)

        Dim lblLimiteVal As New Label()
        ' The deadline is shown exactly as the caller passed it, as text; it is not parsed or
        ' validated here.
        lblLimiteVal.Text = fechaLimite
        lblLimiteVal.Location = New Point(180, 86)
        lblLimiteVal.AutoSize = True
        lblLimiteVal.Font = New Font("Segoe UI", 11, FontStyle.Bold)
        lblLimiteVal.ForeColor = Color.Firebrick

        frm.Controls.Add(lblLimite)
        frm.Controls.Add(lblLimiteVal)

        ' Etiqueta y selector de días hábiles extra (mínimo 1)
        Dim lblDias As New Label()
        lblDias.Text = "Días hábiles extra:"
        lblDias.Location = New Point(24, 130)
        lblDias.AutoSize = True
        lblDias.ForeColor = gris
        lblDias.Font = New Font("Segoe UI", 9, FontStyle.Bold)

        Dim numDias As New NumericUpDown()
        numDias.Location = New Point(180, 127)
        numDias.Size = New Size(80, 26)
        ' With a minimum of 1 and a maximum of 60, pressing Otorgar always returns 1 to 60, so any
        ' positive result means a real grant.
        numDias.Minimum = 1
        numDias.Maximum = 60
        numDias.Value = 1
        numDias.Font = New Font("Segoe UI", 11, FontStyle.Bold)

        frm.Controls.Add(lblDias)
        frm.Controls.Add(numDias)

        ' Pie: acciones
        Dim btnOtorgar As New Button()
        btnOtorgar.Text = "Otorgar"
        btnOtorgar.Location = New Point(232, 225)
        btnOtorgar.Size = New Size(100, 40)
        btnOtorgar.FlatStyle = FlatStyle.Flat
        btnOtorgar.BackColor = verde
        btnOtorgar.ForeColor = Color.White
        btnOtorgar.FlatAppearance.BorderSize = 0
        btnOtorgar.Font = New Font("Segoe UI", 10, FontStyle.Bold)

        Dim btnCerrar As New Button()
        btnCerrar.Text = "Cerrar"
        btnCerrar.Location = New Point(338, 225)
        btnCerrar.Size = New Size(96, 40)
        btnCerrar.FlatStyle = FlatStyle.Flat

        frm.Controls.Add(btnOtorgar)
        frm.Controls.Add(btnCerrar)

        AddHandler btnOtorgar.Click,
        Sub(s, ev)
            ' The lambda captures iDias, so this assignment is still visible after ShowDialog
            ' returns; the value is read before the form is closed and disposed.
            iDias = CInt(numDias.Value)
            frm.DialogResult = DialogResult.OK
            frm.Close()
        End Sub

        AddHandler btnCerrar.Click,
        Sub(s, ev)
            frm.DialogResult = DialogResult.Cancel
            frm.Close()
        End Sub

        ' Blocks until one of the two handlers closes the form; a form shown modally is not
        ' disposed on Close, hence the explicit Dispose.
        frm.ShowDialog()
        frm.Dispose()

        Return iDias
    End Function

#End Region

#Region " Cancelación de Gasto (solicitud) "

    Private Sub CmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEliminar.Click
        ' With no rows at all, the else branch reports that there is nothing to cancel.
        If Grid.Rows.Count > 0 Then
            ' se obtiene la solicitud a eliminar considerando el renglón con foco del Grid
            Dim Solicitud As String = ""
            ' Without a focused cell, or when Col_id trims to empty (as on the totals row the
            ' message mentions), Solicitud stays empty and the user is asked to pick a row.
            If Not Grid.CurrentCell Is Nothing Then
                Solicitud = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_id").Value.ToString)
            End If

            If Solicitud = "" Then
                MsgBox("Seleccione la solicitud que desea eliminar (el renglón de totales no es una solicitud).", MsgBoxStyle.Information, "Eliminar solicitud")
                Exit Sub
            End If

            ' Mensaje is what cases 1 and 2 display, so its final text depends on what the
            ' validation call leaves in it.
            Dim Mensaje As String = "Mensaje"
            ' Result codes: 0 cancels immediately under the current user and reloads the grid; 1
            ' shows the message and opens a prefilled cancellation-authorization request; 2 shows
            ' the message and offers to resend that request. Any other value does nothing.
            Select Case Conexiones.SP_Validar_Eliminacion_Gasto(Glb_Id_Empresa, Solicitud, Mensaje)
                Case 0
                    Conexiones.COMP_SP_CancelaGastos(Solicitud, Glb_Id_Usuario)
                    RellenaGrid()
                Case 1
                    MsgBox(Mensaje, MsgBoxStyle.Information, "Error")
                    ' The authorization form is filled through its controls before ShowDialog, so
                    ' the values are already present when it opens: document CAN_GASTO for
                    ' department CONTROL, with the request id as the movement and the row's
                    ' branch, amount and concept.
                    FrmGastoSolicitaAutorizacion.txtTipoAutorizacion.Text = "ACTUALIZAR"
                    FrmGastoSolicitaAutorizacion.txtDocumento.Text = "CAN_GASTO"

                    FrmGastoSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Sucursal").Value
                    FrmGastoSolicitaAutorizacion.txtTotal.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Monto").Value
                    FrmGastoSolicitaAutorizacion.txtTabla.Text = "Pedidos"
                    FrmGastoSolicitaAutorizacion.txtDeptoAutoriza.Text = "CONTROL"
                    FrmGastoSolicitaAutorizacion.txtMovimiento.Text = Solicitud
                    FrmGastoSolicitaAutorizacion.txtConcepto.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Concepto").Value
                    ' Day-first date with 24-hour time, for example "dd/MM/yyyy HH:mm:ss" gives 14
                    ' for two in the afternoon.
                    FrmGastoSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")

                    FrmGastoSolicitaAutorizacion.ShowDialog()
                Case 2
                    MsgBox(Mensaje, MsgBoxStyle.Information, "Error")
                    ' Only Yes resends; answering No leaves the request unchanged and opens
                    ' nothing.
                    If MsgBoxResult.Yes = MsgBox("¿ Desea enviar nuevamente la solicitud de cancelacion ?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Datos Incorrecta") Then
                        FrmGastoSolicitaAutorizacion.txtTipoAutorizacion.Text = "ACTUALIZAR"
                        FrmGastoSolicitaAutorizacion.txtDocumento.Text = "CAN_GASTO"
                        FrmGastoSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Sucursal").Value
                        FrmGastoSolicitaAutorizacion.txtTotal.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Monto").Value
                        FrmGastoSolicitaAutorizacion.txtTabla.Text = "Pedidos"
                        FrmGastoSolicitaAutorizacion.txtDeptoAutoriza.Text = "CONTROL"
                        FrmGastoSolicitaAutorizacion.txtMovimiento.Text = Solicitud
                        FrmGastoSolicitaAutorizacion.txtConcepto.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Concepto").Value
                        FrmGastoSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                        FrmGastoSolicitaAutorizacion.ShowDialog()
                    End If
            End Select
        Else
            MsgBox("No existen registros para cancelar", MsgBoxStyle.Information, "Error")
        End If
    End Sub

#End Region

#Region " Verificar Gasto "

    Private Sub BtnVerificarGasto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVerificarGasto.Click
        If Grid.Rows.Count = 0 OrElse Grid.CurrentCell Is Nothing Then
            MsgBox("No existen solicitudes para verificar.", MsgBoxStyle.Information, "Solicitud no Comprobable.")
            Exit Sub
        End If

        ' Trimmed and upper-cased before matching, so " en proceso " matches "EN PROCESO".
        Select Case UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_ESTATUS").Value.ToString))
            ' EN PROCESO, RECHAZADA and FINALIZADA open verification directly, with no deadline
            ' check.
            Case "EN PROCESO"
                VerVerificacionGasto()
                Exit Sub
            Case "RECHAZADA"
                'Se envio a comprobar y vuelve a revision, puede ser porque ya ha realizado actiones en la tabla de verificaciones
                VerVerificacionGasto()
                Exit Sub
            Case "FINALIZADA"
                VerVerificacionGasto()
                Exit Sub
            Case "POR COMPROBAR"

                '-- =====================================================================================
                ' Consulta estatus si pueden verificar
                Dim Observaciones As String = ""
                ' Only the Boolean result is used here; btnProrroga_Click reads the same second
                ' argument as the deadline.
                Dim EstaBloqueada As Boolean = Conexiones.GastoComprobacionBloqueada(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_id").Value.ToString), Observaciones)

                If EstaBloqueada Then VerVerificacionGasto() : Exit Sub
                ' A request still awaiting proof is opened for verification when its proof is
                ' blocked or when VerificarEnPlazo is True; otherwise the requester is told to
                ' finish the proof first.
                If VerificarEnPlazo Then VerVerificacionGasto() : Exit Sub
                '-- =====================================================================================

                MsgBox("La solicitud aún está dentro de su plazo de comprobación; el solicitante debe terminar su comprobación.", MsgBoxStyle.Information, "Solicitud en plazo de comprobación.")
                Exit Sub
            Case Else
                ' Any other status, including an empty one, is reported as not yet authorized.
                MsgBox("Para poder comprobar tus gastos, la solicitud debe ser previamente autorizada.", MsgBoxStyle.Information, "Solicitud no autorizada.")
                Exit Sub
        End Select
    End Sub

    Private Sub btnProrroga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProrroga.Click
        If Grid.Rows.Count = 0 OrElse Grid.CurrentCell Is Nothing Then
            MsgBox("No existen solicitudes para otorgar prórroga.", MsgBoxStyle.Information, "Información")
            Exit Sub
        End If

        Dim Solicitud As String = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_id").Value.ToString)
        If Solicitud = "" Then
            MsgBox("Seleccione una solicitud válida.", MsgBoxStyle.Information, "Información")
            Exit Sub
        End If

        '-- =====================================================================================
        ' Consulta estatus si pueden verificar
        Dim FechaLimite As String = ""
        ' The Boolean result is ignored; what matters is whether the second argument comes back
        ' filled. Empty means no approval date is recorded, so no deadline exists to extend.
        Conexiones.GastoComprobacionBloqueada(Solicitud, FechaLimite)

        If FechaLimite = "" Then
            MsgBox("La solicitud " & Solicitud & " no está sujeta al bloqueo de comprobación (no tiene fecha de aprobación registrada), no requiere prórroga.", MsgBoxStyle.Information, "Información")
            Exit Sub
        End If
        '-- =====================================================================================

        ' Muestra el modal para que el aprobador/supervisor otorgue
        ' la prórroga de días hábiles extra a la comprobación
        Dim DiasOtorgados As Integer = MostrarModalProrroga(Solicitud, FechaLimite)

        ' A return of 0 from the modal skips the database; the cursor is reset after the call
        ' whether it returned True or False, and the grid reloads only on True.
        If DiasOtorgados > 0 Then
            Me.Cursor = Cursors.WaitCursor
            If Conexiones.COMP_SP_Prorroga_Comprobacion(Solicitud, DiasOtorgados, Glb_Usuario) Then
                RellenaGrid()
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub


    ''' <summary>
    ''' Clears the concept grid and invoice detail boxes so no data from a previously viewed proof
    ''' stays on screen.
    ''' </summary>
    Private Sub LimpiarVerificacion()
        dgvConceptos.Rows.Clear()

        Me.txtVENombre.Text = ""
        Me.txtVERFC.Text = ""
        Me.txtVFecha.Text = ""
        Me.txtVfolio.Text = ""
        Me.txtVSubtotal.Text = ""
        Me.txtvTotal.Text = ""
    End Sub

    Private Sub VerVerificacionGasto()
        ' Does nothing while the Comprobacion tab is selected, leaving the verification fields and
        ' the current tab untouched.
        If SSTab.SelectedTab Is TabComprobacion Then
            Exit Sub
        End If

        Dim Solicitud = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Id").Value.ToString))
        Dim Concepto = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Concepto").Value.ToString))
        Dim Solicita = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Solicitante").Value.ToString))
        Dim Fecha = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Fecha").Value.ToString))
        ' The requested amount comes from MontoAprobadoSolicitud rather than from the grid,
        ' formatted N2 with the current culture, e.g. 1234.5 becomes "1,234.50" in an en-US
        ' culture.
        Dim Monto = MontoAprobadoSolicitud(Solicitud).ToString("N2")
        Dim Estatus = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Estatus").Value.ToString))

        txtSolicitud_VRF.Text = Solicitud
        txt_Concepto_VRF.Text = Concepto
        txtSolicita_VRF.Text = Solicita
        dtFecha_VRF.Value = Fecha
        txtSolicitado_VRF.Text = Monto
        txtEstatusSolicitud_VRF.Text = Estatus

        ' Filling dgvVerificacion first lets the row count below decide whether there is anything
        ' to verify; it also sets txtComprobado_VRF.
        RellenaGridVerificar(Solicitud)

        txtFacturaPara.Text = ""
        dgvImpuestos.Rows.Clear()
        LimpiarVerificacion()

        ' Solo se permite verificar lo que ya fue comprobado: sin renglones
        ' de comprobación (dgvVerificacion) no hay nada que aprobar o rechazar.
        If dgvVerificacion.Rows.Count > 0 Then
            iSelectTab = 1
            SSTab.SelectedTab = TabVerificarGasto
            ' Must run after txtSolicitado_VRF is set above, because the difference is computed
            ' from it.
            Sum_dgvVerificagasto()

            ' Se activa cambiar el estado de la comprobación.
            AccionSolicitudGasto = 3
            DesActivaAcciones()
            ActivaOpciones()
        Else
            MsgBox("La solicitud " & Solicitud & " todavía no tiene comprobaciones capturadas, así que no hay nada que verificar." & vbCrLf & vbCrLf &
                   "Captúrelas primero en la pestaña Comprobación de gastos.", MsgBoxStyle.Information, "Solicitud sin comprobaciones")
        End If
    End Sub

    Private Sub Sum_dgvVerificagasto()
        ' Accumulates through the text box itself. Example: APROBADO lines of 1,000.00 and 250.50
        ' plus a rejected 300.00 give 1,250.50 approved; against 1,500.00 requested the difference
        ' is 249.50, and it goes negative if approved exceeds requested.
        Me.txtAprobado_VRF.Text = 0
        For Each rFila As DataGridViewRow In dgvVerificacion.Rows
            ' Exact, case-sensitive match on the status text; RellenaGridVerificar stores it
            ' trimmed, so "APROBADO" from the table matches.
            If rFila.Cells("Col_Estatus_VRF").Value.ToString = "APROBADO" Then
                Me.txtAprobado_VRF.Text = CDbl(Me.txtAprobado_VRF.Text) + CDbl(rFila.Cells("Col_Total_VRF").Value.ToString)
            End If
        Next

        Me.txtAprobado_VRF.Text = CDec(Me.txtAprobado_VRF.Text).ToString("N2")
        Me.txtDiferencia.Text = (CDec(Me.txtSolicitado_VRF.Text) - CDec(Me.txtAprobado_VRF.Text)).ToString("N2")
    End Sub

    Private Sub RellenaGridVerificar(ByVal Solicitud As String)
        ' Any runtime error jumps to Salir, which closes the reader and shows the message; rows
        ' added before the error stay in the grid and txtComprobado_VRF keeps its previous value.
        On Error GoTo Salir

        ' The request id travels as a parameter, so its text is never spliced into the SQL.
        Dim sSQL = "SELECT Fecha, Renglon,TipoGasto,Estatus,Iva8,Iva16,Subtotal,Total,Esxml,Xml FROM ComprobacionGastos WHERE Solicitud = @Solicitud"
        Dim cmd As New SqlCommand(sSQL, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Solicitud", Solicitud)
        ' Runs on the shared connection Glb_cnnServer; the reader is closed on both exits because
        ' a connection without multiple active result sets cannot run another command while a
        ' reader is open.
        Dim dr As SqlDataReader = cmd.ExecuteReader()
        Dim MontoComprobado As Decimal = 0
        Dim Monto As Decimal = 0

        dgvVerificacion.Rows.Clear()
        If dr.HasRows Then

            Do While dr.Read()
                ' Each record adds a row and then fills it through index RowCount - 1, the row
                ' just added.
                dgvVerificacion.Rows.Add()

                ' Every line's total is summed whatever its status, unlike Sum_dgvVerificagasto,
                ' which counts only APROBADO lines.
                Monto = CDec(Trim(dr.Item("Total")))
                MontoComprobado = MontoComprobado + Monto

                dgvVerificacion.Rows(dgvVerificacion.RowCount - 1).Cells("Col_Renglon_VRF").Value = Trim(dr.Item("Renglon"))
                dgvVerificacion.Rows(dgvVerificacion.RowCount - 1).Cells("Col_Fecha_VRF").Value = Trim(dr.Item("Fecha"))
                dgvVerificacion.Rows(dgvVerificacion.RowCount - 1).Cells("Col_TipoGasto_VRF").Value = Trim(dr.Item("TipoGasto"))
                dgvVerificacion.Rows(dgvVerificacion.RowCount - 1).Cells("Col_Estatus_VRF").Value = Trim(dr.Item("Estatus"))

                dgvVerificacion.Rows(dgvVerificacion.RowCount - 1).Cells("Col_IVA8_VRF").Value = CDec(Trim(dr.Item("Iva8"))).ToString("N2")
                dgvVerificacion.Rows(dgvVerificacion.RowCount - 1).Cells("Col_IVA16_VRF").Value = CDec(Trim(dr.Item("Iva16"))).ToString("N2")
                dgvVerificacion.Rows(dgvVerificacion.RowCount - 1).Cells("Col_Subtotal_VRF").Value = CDec(Trim(dr.Item("Subtotal"))).ToString("N2")
                dgvVerificacion.Rows(dgvVerificacion.RowCount - 1).Cells("Col_Total_VRF").Value = Monto.ToString("N2")

                dgvVerificacion.Rows(dgvVerificacion.RowCount - 1).Cells("Col_EsXML_VRF").Value = Trim(dr.Item("Esxml"))
                dgvVerificacion.Rows(dgvVerificacion.RowCount - 1).Cells("Col_XML_VRF").Value = Trim(dr.Item("Xml"))

                ' POR VERIFICAR lines show yellow, APROBADO green, and any other status pink.
                If Trim(dr.Item("estatus")) = "POR VERIFICAR" Then
                    dgvVerificacion.Rows(dgvVerificacion.RowCount - 1).DefaultCellStyle.BackColor = Color.LightYellow
                ElseIf Trim(dr.Item("estatus")) = "APROBADO" Then
                    dgvVerificacion.Rows(dgvVerificacion.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
                Else
                    dgvVerificacion.Rows(dgvVerificacion.RowCount - 1).DefaultCellStyle.BackColor = Color.LightPink
                End If

            Loop

        End If
        dr.Close()
        dr = Nothing

        ' Set only after the whole result has been read, so an error part-way leaves the previous
        ' total shown.
        txtComprobado_VRF.Text = MontoComprobado.ToString("N2")

        Exit Sub
Salir:
        ' dr is still Nothing when the error happens before ExecuteReader returns, so it is closed
        ' only if it exists.
        If Not dr Is Nothing Then dr.Close()
        dr = Nothing

        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGridVerificar )")
    End Sub

#End Region

End Class
