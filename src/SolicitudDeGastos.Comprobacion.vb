' Handles the proof-of-expense tab of an expense request. It validates and registers proof rows
' (XML invoices, bank deposits and non-deductible concepts), deletes rows, and can link a newly
' registered row to the leftover of an origin request. Form-level fields such as Cuenta,
' TipoGasto, EsXML, Comprobante, RenglonComprobacion, SolicitudOrigenLigar, iSelectTab and
' AccionSolicitudGasto carry state between these handlers. Tab changes are gated: SSTab_Selecting
' cancels every change unless iSelectTab was set to 1 just before, so any code that switches tabs
' must set it first. Entering the tab runs Comprobar_Gasto, then ComprobacionVencida, then
' Comprobar_Pantalla_Gasto, which loads the header, the expense types and the grid.
Imports System.Data.SqlTypes.SqlXml
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Xml


Partial Public Class SolicitudDeGastos
    Inherits System.Windows.Forms.Form

    ' Cuando se lanza el "Registrar en cuenta gasto" desde un depósito en el Índice,
    ' guardamos acá la Solicitud origen para auto-ligarle el sobrante al registro nuevo.

    Private Sub BtnRegistroComporbacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRegistroComporbacion.Click

        ' Every early exit below puts the cursor back to Default before leaving, so any new
        ' validation step must do the same.
        Me.Cursor = Cursors.WaitCursor

        Dim Subtotal As Decimal

        ' Cuenta is cleared at the start of each attempt. Both branches below reassign it from
        ' CmbTipoGasto before the save runs.
        Cuenta = ""

        ' The zero check compares text, so only an empty box or the exact text "0" is caught here.
        ' A value like "0.00" passes this test and the parse below.
        If txtSubtotalACompo.Text.Length = 0 Or txtSubtotalACompo.Text = "0" Then
            MsgBox("El Subtotal no debe ser vacio o en cero ", MsgBoxStyle.Information, "Subtotal Incorrecta")
            txtSubtotalACompo.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            If Not Decimal.TryParse(txtSubtotalACompo.Text, Subtotal) Then
                MsgBox("El Subtotal debe ser una cantidad correcta.", MsgBoxStyle.Critical, "Error Numérico")
                txtSubtotalACompo.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

        End If

        If txtTotalAComp.Text.Length = 0 Or txtTotalAComp.Text = "0" Then
            MsgBox("El Total no debe ser vacio o en cero ", MsgBoxStyle.Information, "Total Incorrecta")
            txtSubtotalACompo.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' res is a scratch variable shared by the total and both IVA parses. Only whether each
        ' parse succeeds matters; the parsed values are not kept, and the save later sends the raw
        ' text.
        Dim res As Decimal

        If Not Decimal.TryParse(txtTotalAComp.Text, res) Then
            MsgBox("El Total debe ser una cantidad correcta.", MsgBoxStyle.Critical, "Error Numérico")
            txtTotalAComp.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If


        ' When an IVA box fails to parse, it is reset to "0" so that the user has a valid starting
        ' value on the next attempt.
        If (Decimal.TryParse(txtIVA8.Text, res)) = False Then
            MsgBox("El IVA al 8% no debe estar vacío, y debe ser una cantidad correcta .", MsgBoxStyle.Critical, "Error Numérico")
            txtIVA8.Text = "0"
            txtIVA8.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If (Decimal.TryParse(txtIVA16.Text, res)) = False Then
            MsgBox("El IVA al 16% no debe estar vacío, y debe ser una cantidad correcta .", MsgBoxStyle.Critical, "Error Numérico")
            txtIVA16.Text = "0"
            txtIVA16.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Zero-rate rule: when both IVA boxes read exactly "0", the subtotal and total are
        ' compared as decimals. For example, "100" and "100.00" are equal and pass, while a
        ' subtotal of 100 with a total of 116 is rejected.
        If txtIVA16.Text = "0" And txtIVA8.Text = "0" Then
            If CDec(txtSubtotalACompo.Text) <> CDec(txtTotalAComp.Text) Then
                MsgBox("Ya que especifico IVA a tasa cero, el Total y Subtotal deben ser iguales. ", MsgBoxStyle.Information, "Monto Incorrecta")
                txtSubtotalACompo.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        ' Bank deposit path: the row is never treated as XML, txtComprobante holds a typed
        ' reference number, and both IVA boxes must be "0".
        If ChkDepositoBancario.Checked Then

            EsXML = 0
            Cuenta = CmbTipoGasto.SelectedValue.ToString
            TipoGasto = CmbTipoGasto.Text

            If txtComprobante.Text.Length = 0 Then
                MsgBox("Favor de introducir un número de referencia.", MsgBoxStyle.Information, "Referencia Incorrecta")
                Me.Cursor = Cursors.Default
                txtComprobante.Focus()
                Exit Sub
            End If

            Comprobante = txtComprobante.Text

            If txtIVA8.Text <> "0" Then
                MsgBox("Tratándose de un depósito bancario el IVA al 8% no puede ser diferente de cero. ", MsgBoxStyle.Information, "Monto Incorrecta")
                txtIVA8.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If txtIVA16.Text <> "0" Then
                MsgBox("Tratándose de un depósito bancario el IVA al 16% no puede ser diferente de cero. ", MsgBoxStyle.Information, "Monto Incorrecta")
                txtIVA16.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

        Else

            ' Non-deposit path with an empty comprobante. The two non-deductible types must have a
            ' typed concept. Any other type opens the XML import and exits, so the user has to
            ' press register again after choosing the file.
            If txtComprobante.Text.Length = 0 Then
                If CmbTipoGasto.Text = "GASTOS NO DEDUCIBLES" Or CmbTipoGasto.Text = "DEPOSITOS NO IDENTIFICADOS" Then
                    MsgBox("Favor de especificar un concepto para el gasto no deducible", MsgBoxStyle.Information, "Concepto Incorrecto")
                    Me.Cursor = Cursors.Default
                    txtComprobante.Focus()
                    Exit Sub
                Else
                    MsgBox("Favor de Seleccionar un archivo XML", MsgBoxStyle.Information, "Ruta XML Incorrecto")
                    Me.Cursor = Cursors.Default
                    BtnImportarXML_Click(sender, e)
                    Exit Sub
                End If
            Else

                ' With a non-empty comprobante, the two listed types treat the text as a free
                ' concept (EsXML 0, zero IVA). Every other type sets EsXML 1, so the text is taken
                ' as an XML file path and read below.
                If CmbTipoGasto.Text = "GASTOS NO DEDUCIBLES" Or CmbTipoGasto.Text = "DEPOSITOS NO IDENTIFICADOS" Then
                    EsXML = 0
                    If txtIVA8.Text <> "0" Then
                        MsgBox("Tratándose de un GASTOS NO DEDUCIBLES el IVA al 8% no puede ser diferente de cero. ", MsgBoxStyle.Information, "Monto Incorrecta")
                        txtIVA8.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    If txtIVA16.Text <> "0" Then
                        MsgBox("Tratándose de un GASTOS NO DEDUCIBLES el IVA al 16% no puede ser diferente de cero. ", MsgBoxStyle.Information, "Monto Incorrecta")
                        txtIVA16.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                Else
                    EsXML = 1
                End If
            End If

            Comprobante = txtComprobante.Text

            ' Cuenta is the combo's SelectedValue (the account key) and TipoGasto its display
            ' text. Both are sent to the save call.
            Cuenta = CmbTipoGasto.SelectedValue.ToString
            TipoGasto = CmbTipoGasto.Text

        End If

        '-------------------------------------------
        '---VERIFICA EL ARCHIVO XML
        '-------------------------------------------
        If EsXML = 1 Then
            Try

                ' With EsXML = 1, Comprobante holds the chosen file path on entry. The file is
                ' read through SqlXml so that Comprobante then carries the XML text itself, not
                ' the path. A malformed file throws here and jumps to the reset below.
                Using XMLfile As New XmlTextReader(Comprobante)
                    Dim Xml_read As New Data.SqlTypes.SqlXml(XMLfile)
                    Comprobante = Xml_read.Value.ToString()
                End Using

            Catch ex As Exception
                MsgBox("El XML que quiere importar no tiene el formato correcto, favor de abrirlo con un explorador web como FIREFOX." & vbLf &
                       "Esto para asegurarse de que su XML tenga un formato correcto." & vbLf & vbLf &
                       "En caso de no visualizar un XML favor de solicitar nuevamente sus documentos fiscales, ya sea con su proveedor o directamente al SAT." & vbLf, MsgBoxStyle.Critical, "Error de XML")
                ' Jumping to the label skips the save and the link step but still clears the
                ' inputs and restores the cursor.
                GoTo SalirTabComprobacion
            End Try
        End If

        ' The last argument of COMP_SP_ABC_Comprobacion_Gastos selects the operation. A normal
        ' insert sends 1, users holding the DUPLICAR_XML permission send 10 instead, and the
        ' delete handler sends 2.
        Dim TipoCapturaComp As Integer
        TipoCapturaComp = 1
        If PermisosSolicitudGastos(Glb_Usuario, "DUPLICAR_XML") Then TipoCapturaComp = 10

        ' --- Conteo antes de registrar; si aumenta, significa que se registró el
        ' renglón y debemos auto-ligarlo al sobrante de un depósito origen (si lo hay).
        Dim filasAntes As Integer = dgvComprobante.Rows.Count

        ' Row number 0 and status "POR VERIFICAR" are sent for a new row. The date is formatted as
        ' yyyy-MM-dd HH:mm:ss, independent of the user's culture.
        COMP_SP_ABC_Comprobacion_Gastos(txtCompSolicitud.Text, 0, dtComprobacion.Value.ToString("yyyy-MM-dd HH:mm:ss"), Cuenta, TipoGasto, "POR VERIFICAR", txtIVA8.Text, txtIVA16.Text, txtSubtotalACompo.Text, txtTotalAComp.Text, EsXML, Comprobante, TipoCapturaComp)

        ' The grid must be reloaded before the row count is compared with filasAntes below,
        ' otherwise the new row would not be seen.
        RellenaGridComprobante(txtCompSolicitud.Text)

        ' --- Si venimos de "Registrar gasto" sobre un depósito del Índice y
        '     se registró un renglón nuevo (conteo subió), ligarlo al sobrante.
        If Len(Trim(SolicitudOrigenLigar)) > 0 Then
            ' If the count did not grow, for example because the save was rejected, no link is
            ' attempted. SolicitudOrigenLigar is still cleared.
            If dgvComprobante.Rows.Count > filasAntes Then
                ' Sacar el nuevo renglón (mayor número de renglón)
                Dim renglonNuevo As Integer = 0
                ' The new row is taken as the one with the highest Col_Renglon. For example, rows
                ' numbered 1, 2 and 5 give 5, and cells that fail to parse count as 0.
                For Each filaAux As DataGridViewRow In dgvComprobante.Rows
                    Dim ren As Integer = 0
                    Integer.TryParse(Convert.ToString(filaAux.Cells("Col_Renglon").Value), ren)
                    If ren > renglonNuevo Then renglonNuevo = ren
                Next

                Dim mensajeLiga As String = ""
                ' Action 1 links the row to the origin request using the total text. mensajeLiga
                ' is shown in both outcomes, so the callee's message reaches the user.
                If COMP_SP_ABC_Liga_Origen(1, SolicitudOrigenLigar, txtCompSolicitud.Text, renglonNuevo, txtTotalAComp.Text, mensajeLiga) Then
                    MsgBox(mensajeLiga, MsgBoxStyle.Information, "Sobrante ligado")
                Else
                    MsgBox("El renglon se registro, pero no se pudo ligar con la solicitud de origen:" & vbLf & mensajeLiga & vbLf & vbLf & "Puede ligarlo despues desde el Indice, con el filtro 'Deposito sin ligar'.", MsgBoxStyle.Exclamation, "No se pudo ligar")
                End If
            End If
            ' Clearing the origin here means that only the first registration after the deposit is
            ' auto-linked; later registrations are not.
            SolicitudOrigenLigar = ""
        End If

SalirTabComprobacion:

        ' Reached after a save attempt or an XML read failure. Validation exits above skip this,
        ' so the user's input is kept for correction.
        ChkDepositoBancario.Checked = False

        txtSubtotalACompo.Text = "0"
        txtIVA16.Text = "0"
        txtIVA8.Text = "0"
        txtTotalAComp.Text = "0"
        txtComprobante.Text = ""

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Deletes the grid row selected earlier through RenglonComprobacion, after a Yes/No
    ''' confirmation, then reloads the grid.
    ''' </summary>
    Private Sub BtnEliminarRegistro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEliminarRegistro.Click

        Me.Cursor = Cursors.WaitCursor

        Dim RenglonSel As Integer
        Dim TpoGto As String
        Dim Total As String

        ' RenglonComprobacion holds -1 when no data row is selected. Clicking a header cell also
        ' stores -1, because DataGridView reports RowIndex -1 for headers.
        If RenglonComprobacion = -1 Then
            MsgBox("Antes de poder eliminar un registro debe primero indicar cual renglón desea eliminar", MsgBoxStyle.Information, "Información")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The key sent to the database is the row's Col_Renglon value, not its index in the grid.
        RenglonSel = dgvComprobante.Rows(RenglonComprobacion).Cells("Col_Renglon").Value

        TpoGto = dgvComprobante.Rows(RenglonComprobacion).Cells("Col_TipoGasto").Value
        Total = dgvComprobante.Rows(RenglonComprobacion).Cells("Col_Total").Value

        If MsgBoxResult.Yes = MsgBox("Esta seguro que desea eliminar  la comprobación de " & TpoGto & " Con un total de " & Total, MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Información") Then

            ' Operation code 2 with RenglonSel identifies the row to remove. The other arguments
            ' are whatever the form currently holds.
            COMP_SP_ABC_Comprobacion_Gastos(txtCompSolicitud.Text, RenglonSel, dtComprobacion.Value.ToString("yyyy-MM-dd HH:mm:ss"), Cuenta, TipoGasto, "POR VERIFICAR", txtIVA8.Text, txtIVA16.Text, txtSubtotalACompo.Text, txtTotalAComp.Text, EsXML, Comprobante, 2)
            RellenaGridComprobante(txtCompSolicitud.Text)

        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub dgvComprobante_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvComprobante.CellContentClick
        ' Both content clicks and plain cell clicks record the row, so a click anywhere in a row
        ' selects it for deletion.
        RenglonComprobacion = e.RowIndex
    End Sub

    Private Sub dgvComprobante_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvComprobante.CellClick
        RenglonComprobacion = e.RowIndex
    End Sub

    ''' <summary>
    ''' Tab gate: only a change that follows iSelectTab = 1 is allowed, and the flag is reset right
    ''' away so that the next change needs it again. Clicks on tab headers are therefore always
    ''' cancelled.
    ''' </summary>
    Private Sub SSTab_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles SSTab.Selecting
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Returns to the index tab after an action. iSelectTab must be set before SelectTab, or
    ''' SSTab_Selecting would cancel the switch.
    ''' </summary>
    Sub ResetTABS()

        If AccionSolicitudGasto = 1 Or AccionSolicitudGasto = 2 Or AccionSolicitudGasto = 3 Or AccionSolicitudGasto = 4 Then
            ' Actions 1 to 4 always return to the index. Any other action returns only when
            ' AccionSolicitudGasto is 0.
            iSelectTab = 1
            SSTab.SelectTab(TabIndice)
        Else

            If AccionSolicitudGasto = 0 Then
                iSelectTab = 1
                SSTab.SelectTab(TabIndice)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns True and shows the block message when GastoComprobacionBloqueada reports the request
    ''' as locked. FechaVencimiento starts empty and is shown as it stands after that call.
    ''' </summary>
    Private Function ComprobacionVencida(ByVal Solicitud As String) As Boolean

        Dim FechaVencimiento As String = ""

        If GastoComprobacionBloqueada(Solicitud, FechaVencimiento) Then
            MsgBox("La solicitud " & Solicitud & " está BLOQUEADA para comprobación: el plazo de 10 días hábiles venció el " & FechaVencimiento & "." & vbCrLf & vbCrLf &
                   "Solo se considerará lo ya comprobado hasta ese momento; la diferencia quedará a cargo del solicitante." & vbCrLf &
                   "Si requiere más días, solicite una prórroga a administración.", MsgBoxStyle.Exclamation, "Comprobación bloqueada")
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub Comprobar_Gasto()

        If Grid.Rows.Count > 0 AndAlso Grid.CurrentCell IsNot Nothing Then

            ' The status is trimmed and uppercased before matching, so stored case and padding do
            ' not matter.
            Select Case UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_ESTATUS").Value.ToString()))

                ' Only "POR COMPROBAR" and "RECHAZADA" open the proof screen, and only after the
                ' due-date check passes. Every other status just shows a message.
                Case "POR COMPROBAR"
                    If ComprobacionVencida(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_id").Value.ToString())) Then Exit Sub
                    Comprobar_Pantalla_Gasto()
                Case "EN PROCESO"
                    MsgBox("Para poder comprobar tus gastos, La solicitud debe de estar en estatus rechazada o por comprobar.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Solicitud en proceso de verificación.")

                Case "RECHAZADA"
                    If ComprobacionVencida(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_id").Value.ToString())) Then Exit Sub
                    Comprobar_Pantalla_Gasto()
                Case "FINALIZADA"
                    MsgBox("Solo pueden comprobarse solicitudes con estatus por comprobar o rechazadas..", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Solicitud finalizada.")
                    Exit Sub
                Case Else
                    MsgBox("Para poder comprobar tus gastos, la solicitud debe ser previamente autorizada.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Solicitud no autorizada.")
                    Exit Sub
            End Select


        Else
            MsgBox("No existen solicitudes para comprobar.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Solicitud no Comprobable.")
        End If

    End Sub

    ''' <summary>
    ''' Reads the amount to be proven. MONTO_APROBADO is used unless it is NULL or 0, in which case
    ''' monto is used. For example, MONTO_APROBADO 0 with monto 1500 gives 1500. No matching row, a
    ''' NULL result or any exception gives 0.
    ''' </summary>
    Private Function MontoAprobadoSolicitud(ByVal sol As String) As Decimal

        Try
            Dim cmd As New SqlCommand("SELECT COALESCE(NULLIF(MONTO_APROBADO,0), monto) FROM Gastos WHERE Solicitud=@s", Glb_cnnServer())
            cmd.Parameters.AddWithValue("@s", sol)
            Dim valor As Object = cmd.ExecuteScalar()
            If valor IsNot Nothing AndAlso Not IsDBNull(valor) Then
                Return CDec(valor)
            End If
        Catch ex As Exception
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Fills the proof tab from the selected index row and switches to it, but only when that tab
    ''' is not already showing.
    ''' </summary>
    Private Sub Comprobar_Pantalla_Gasto()

        If Not SSTab.SelectedTab Is TabComprobacion Then


            txtCompEmpresa.Text = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Empresa").Value.ToString))
            txtCompSucursal.Text = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Sucursal").Value.ToString))
            txtCompSolicita.Text = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Solicitante").Value.ToString))
            txtCompMoneda.Text = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Moneda").Value.ToString))
            txtCompConcepto.Text = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Concepto").Value.ToString))
            ' The amount comes from the database rather than the grid and is formatted with two
            ' decimals and group separators, for example 1234.5 becomes "1,234.50" under a culture
            ' that uses commas.
            txtCompMonto.Text = MontoAprobadoSolicitud(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_id").Value.ToString)).ToString("N2")
            dtCompFecha.Text = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Fecha").Value.ToString))
            txtCompSolicitud.Text = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_id").Value.ToString))
            ChkDepositoBancario.Checked = False
            CargaComprobacionGasto()
            RellenaGridComprobante(txtCompSolicitud.Text)
            ' iSelectTab is set just before the switch so that the Selecting handler allows it.
            ' AccionSolicitudGasto = 2 later makes ResetTABS return to the index.
            iSelectTab = 1
            SSTab.SelectedTab = TabComprobacion
            AccionSolicitudGasto = 2
            DesActivaAcciones()
            ActivaOpciones()

        End If

    End Sub

    ''' <summary>
    ''' Clears any bound list and reloads the expense types for the selected requester. The third
    ''' argument is True only for "CAJA CHICA" requests.
    ''' </summary>
    Private Sub CargaComprobacionGasto()

        If CmbTipoGasto.Items.Count > 0 Then
            ' The DataSource is cleared before CargaTipoGasto rebinds the combo, so the list from
            ' the previous request is not reused.
            CmbTipoGasto.DataSource = Nothing
        End If

        If Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_TpoGasto").Value.ToString()) = "CAJA CHICA" Then

            Call CargaTipoGasto(CmbTipoGasto, UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_IdSolicitante").Value.ToString)), True, UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_IdSolicitante").Value.ToString)))

        Else

            Call CargaTipoGasto(CmbTipoGasto, UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_IdSolicitante").Value.ToString)), False, UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_IdSolicitante").Value.ToString)))

        End If

        CmbTipoGasto.Enabled = True

    End Sub

    Private Sub CmdReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReporte.Click

        Dim Poliza As String
        Dim Gasto As String

        If Grid.Rows.Count <= 1 Then
            MsgBox("No existen solicitudes.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Solicitud no Mostrada.")
            Exit Sub
        End If

        If Grid.CurrentCell Is Nothing Then
            MsgBox("Seleccione una solicitud.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Solicitud no Mostrada.")
            Exit Sub
        End If

        ' Finalized requests show the accounting-policy Crystal report. Any other status prints
        ' the request as HTML.
        If UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Estatus").Value.ToString())) = "FINALIZADA" Then
            Poliza = UCase(Trim(Me.Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Id").Value.ToString()))
            Gasto = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_TpoGasto").Value.ToString()))

            ' GeneraReportePolizaActualizada must return True for a report to open. DtPoliza is
            ' then used as the report's data source.
            If GeneraReportePolizaActualizada(Poliza, Gasto) Then

                Dim frm As New FrmReporte

                NombreReporteCrystal = "rptPolizaContable_" & Glb_Prefijo_Reporte & ".rpt"

                ' The .rpt file name is built from Glb_Prefijo_Reporte and loaded from
                ' GlbRutaAccesoReportes combined with Glb_Modulo.
                Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
                ' The formula text is wrapped in single quotes so that Crystal reads it as a
                ' string literal and not as a formula expression.
                Reporte.DataDefinition.FormulaFields.Item("EstatusPoliza").Text = "'" & Trim("La Poliza se encuentra en estatus de CAPTURA") & "'"
                Reporte.SetDataSource(DtPoliza)

                ' Cambia el titulo del reporte.
                frm.Text = "'Reporte de Poliza Contable (" & sPoliza(Poliza) & ")'"
                frm.Visor.ReportSource = Reporte
                frm.WindowState = FormWindowState.Maximized
                frm.Show()

            Else
                MsgBox("No existe póliza para esta solicitud..", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Impresión no Encontrada.")
            End If
        Else
            ImprimirSolicitudGastosHtml(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_id").Value.ToString()))
        End If
    End Sub

    '-------------------------------------------------------------------------------------------------------
    '----Funciones
    '-------------------------------------------------------------------------------------------------------

    Public Function EstableceSqlPoliza(Poliza As String, Tpo_Gasto As String) As String

        ' Builds the SELECT for the policy detail lines of a request, joined to the policy header
        ' and ordered by Renglon, with the account name from Cuentasctb.
        Dim strSql As String
        Dim Serie As String
        Serie = "CMG"

        ' The series filter is "CMG" by default and "REG" only when the expense type is exactly
        ' "REEMBOLSO".
        If Tpo_Gasto = "REEMBOLSO" Then Serie = "REG"

        strSql = ""
        strSql = strSql & " Select            "
        strSql = strSql & " PD.id_Empresa,    "
        strSql = strSql & " PD.Id_Sucursal,   "
        strSql = strSql & " PD.Fecha,         "
        strSql = strSql & " PD.Poliza,        "
        strSql = strSql & " PD.Serie,         "
        strSql = strSql & " PD.Renglon,       "
        strSql = strSql & " PD.Numero,        "
        strSql = strSql & " PD.id_CuentaCtb,  "
        strSql = strSql & " P.Usuario,            "
        strSql = strSql & " (Select Nombre From Cuentasctb        "
        strSql = strSql & " Where id_empresa  = PD.ID_Empresa     "
        strSql = strSql & " And Id_Cuentactb  = PD.Id_Cuentactb) As NomCuentactb,    "
        strSql = strSql & " PD.Debe,          "
        strSql = strSql & " PD.Haber,         "
        strSql = strSql & " PD.Concepto,      "
        strSql = strSql & " PD.Referencia,    "
        strSql = strSql & " PD.AutoNumSuc,PD.NomSublibro    "
        strSql = strSql & " From polizasdet PD join  polizas P on p.Poliza= pd.Poliza "
        ' Single quotes in the request id are doubled so the value stays inside the SQL string
        ' literal. The series is one of the two fixed values above.
        strSql = strSql & " WHERE MovimientoOrigen ='" & Replace(Trim(Poliza), "'", "''") & "'  AND P.Serie ='" & Serie & "' "
        strSql = strSql & " Order By Renglon  "

        Return strSql

    End Function


End Class
