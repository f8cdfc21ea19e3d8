' Backs an expense-request form whose accept button acts according to the shared mode
' `AccionSolicitudGasto`: 1 validates and inserts a new request, 2 closes a comprobación by
' setting it to EN PROCESO, 3 generates the póliza for a verified request, and 4 calls
' `COMP_SP_ABC_SOLICITUD` for the selected grid row. Each mode that is not cancelled then resets
' the options, reloads the grid and returns to the index tab. `VerificarSolicitudes` limits how
' many open requests a requester may have before mode 1 inserts. `EstableceSql` builds the listing
' query from the consultation filters. `ctaCargo` is form-level state that mode 1 fills and then
' clears.
Imports System.Data.SqlClient

Partial Public Class SolicitudDeGastos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts the requester's SOLICITUD DE GASTOS rows in the current company with status RECHAZADA
    ''' or POR COMPROBAR. It returns False once the count reaches the limit: 6 for company PLUSSM, 2
    ''' for any other. For example, a count of 2 gives False outside PLUSSM but True in PLUSSM. If
    ''' an error occurs, the handler shows a message and the function ends without a Return, so the
    ''' caller receives the Boolean default of False.
    ''' </summary>
    Private Function VerificarSolicitudes(ID As Integer) As Boolean
        On Error GoTo Err_Ctrl
        Dim comando As String
        Dim resultado As Integer = 0

        comando = " select count(*) Solcitudes " _
        & " from gastos " _
        & " where estatus in ('RECHAZADA','POR COMPROBAR') AND TPO_GASTO= 'SOLICITUD DE GASTOS' AND Id_Empresa = @Id_Empresa" _
        & "  AND id_solicita = @Id_Solicita"

        Dim cmd As New System.Data.SqlClient.SqlCommand(comando, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Id_Solicita", ID)
        ' `ExecuteScalar` returns an Object, which is converted implicitly to Integer here.
        ' `COUNT(*)` always yields a row, so zero matching requests gives 0.
        resultado = cmd.ExecuteScalar

        ' The caller set the wait cursor before calling, so it is restored here before either
        ' result is returned.
        Me.Cursor = Cursors.Default

        If Glb_Id_Empresa = "PLUSSM" Then
            If resultado >= 6 Then Return False


            Return True
        Else


            If resultado >= 2 Then Return False

            Return True
        End If

        Exit Function
Err_Ctrl:
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Function

    ''' <summary>
    ''' Resetting the mode to 0 before disposing leaves no pending action for whoever opens the form
    ''' next.
    ''' </summary>
    Private Sub CmdSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        AccionSolicitudGasto = 0
        Dispose()
    End Sub
    ''' <summary>
    ''' Each validation failure puts the focus on the offending control, restores the cursor and
    ''' exits before anything is written. Only paths that reach the end of the Select run the common
    ''' refresh tail.
    ''' </summary>
    Private Sub CmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click
        Dim sCompSol As String

        Me.Cursor = Cursors.WaitCursor

        Select Case AccionSolicitudGasto
            Case 1

                ' A "0" amount is rejected only when it is typed exactly as "0". Text such as
                ' "0.00" is not caught by this check.
                If txtMonto.Text.Length = 0 Or txtMonto.Text = "0" Then
                    MsgBox("El Monto no debe ser vacio o en cero ", MsgBoxStyle.Information, "Monto Incorrecta")
                    txtMonto.Focus()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                Dim ID As Integer
                Dim fecha As String

                If txtTcambio.Text.Length = 0 Or txtTcambio.Text = "0" Then
                    MsgBox("La Tasa de cambio no debe ser vacio o en cero ", MsgBoxStyle.Information, "Tasa de Cambio Incorrecta")
                    txtTcambio.Focus()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                If TxtConcepto.Text.Length = 0 Then
                    MsgBox("El Concepto no debe ser vacio", MsgBoxStyle.Information, "Concepto Incorrecta")
                    TxtConcepto.Focus()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                ' The open-request limit applies only to SOLICITUD DE GASTOS, and only when
                ' `PermisoCrearMasGastos` is False for the logged-in user.
                If CmbTpoGastoSol.Text = "SOLICITUD DE GASTOS" And Not PermisoCrearMasGastos(Glb_Usuario) Then

                    If VerificarSolicitudes(CmbSolicitaGasto.SelectedValue) = False Then

                        MessageBox.Show("El número máximo de solicitudes sin comprobar es 2, favor de comprobar sus solicitudes antes de poder hacer una nueva solicitud.", "Solicitud Denegada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If


                End If

                'Se cambio este pedazo para que la cuenta de caja chica sea directo del empleado

                If CmbTpoGastoSol.Text = "CAJA CHICA" Then
                    ctaCargo = CmbSolicitaGasto.SelectedValue.ToString
                    ID = Glb_Id_Empleado
                Else
                    ctaCargo = "1105.01." & CmbSolicitaGasto.SelectedValue.ToString
                    ID = CmbSolicitaGasto.SelectedValue
                End If

                ' Datos editables para Solicitud de Gastos (datos del viaje).
                Dim sClabeDestino As String = ""
                Dim sTitularDestino As String = ""
                Dim sBancoDestino As String = ""
                Dim dFechaSalida As Nullable(Of Date) = Nothing
                Dim dFechaRetorno As Nullable(Of Date) = Nothing

                ' Destination account and travel dates are required only for SOLICITUD DE GASTOS.
                ' Other types pass empty strings and `Nothing` dates to the insert.
                If UCase(Trim(CmbTpoGastoSol.Text)) = "SOLICITUD DE GASTOS" Then
                    sClabeDestino = Trim(CmbClabeDestino.Text)
                    sTitularDestino = Trim(txtTitularDestino.Text)
                    sBancoDestino = Trim(txtBancoDestino.Text)

                    If sClabeDestino.Length = 0 Then
                        MsgBox("Debe indicar la CLABE de la cuenta destino para la solicitud de gastos.", MsgBoxStyle.Information, "Cuenta destino requerida")
                        CmbClabeDestino.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    ' Whether a non-empty CLABE is accepted is decided entirely by `ClabeValida`.
                    If Not ClabeValida(sClabeDestino) Then
                        MsgBox("La CLABE no es valida: debe tener 18 digitos numericos y digito de control correcto." & vbCrLf & vbCrLf & "REVISELA con cuidado; un error en la captura es responsabilidad de quien la registra.", MsgBoxStyle.Exclamation, "CLABE invalida")
                        CmbClabeDestino.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    If sTitularDestino.Length = 0 Then
                        MsgBox("Debe indicar el titular de la cuenta destino.", MsgBoxStyle.Information, "Titular requerido")
                        txtTitularDestino.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    ' Taking `.Date` drops the time of day, so departure and return on the same
                    ' day compare as equal and pass.
                    dFechaSalida = DpFechaSalida.Value.Date
                    dFechaRetorno = DpFechaRetorno.Value.Date
                    If dFechaRetorno.Value < dFechaSalida.Value Then
                        MsgBox("La fecha de retorno no puede ser anterior a la fecha de salida.", MsgBoxStyle.Information, "Fechas del viaje")
                        DpFechaRetorno.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    ' A departure earlier than the request date is only a warning: answering Yes
                    ' continues, and any other answer returns the user to the departure picker.
                    If dFechaSalida.Value < DpFecha.Value.Date Then
                        If MsgBox("La fecha de salida (" & dFechaSalida.Value.ToString("dd/MM/yyyy") & ") es anterior a la fecha de la solicitud (" & DpFecha.Value.Date.ToString("dd/MM/yyyy") & ")." & vbCrLf & vbCrLf & "¿Es correcto?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Fechas del viaje") <> MsgBoxResult.Yes Then
                            DpFechaSalida.Focus()
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If

                    ' The comment must reach `MIN_PALABRAS_COMENTARIO` words as counted by
                    ' `ContarPalabras`. The message shows the current count and a sample route.
                    Dim iPalabras As Integer = ContarPalabras(txtComentarios.Text)
                    If iPalabras < MIN_PALABRAS_COMENTARIO Then
                        MsgBox("El comentario debe tener al menos " & MIN_PALABRAS_COMENTARIO & " palabras; lleva " & iPalabras & "." & vbCrLf & vbCrLf & "Anote el recorrido completo: dia, destino y en que se va el dinero." & vbCrLf & vbCrLf & "RUTA FORANEA: DIA 11 DE MAYO TEPATITLAN, 12 DE MAYO JALOSTOTITLAN, 13 DE MAYO SAN MIGUEL, 14 DE MAYO ARANDAS, 15 DE MAYO YAHUALICA. ALIMENTOS 800 Y CASETAS 600.", MsgBoxStyle.Information, "Comentario incompleto")
                        txtComentarios.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If

                ' The request date is sent as text with its time component, in year-month-day
                ' order.
                fecha = DpFecha.Value.ToString("yyyy-MM-dd HH:mm:ss")

                ' Amount and exchange rate go to the insert as raw text, already checked to be
                ' non-empty and not "0".
                COMP_SP_Inserta_Gasto(Glb_Id_Empresa, CmbSucursal.Text, ID, CmbSolicitaGasto.Text, txtMonto.Text, TxtConcepto.Text, txtComentarios.Text, CmbMoneda.Text, txtTcambio.Text, Glb_Usuario, CmbTpoGastoSol.Text, ctaCargo, Glb_Id_Empleado_Logueado, fecha, sClabeDestino, sTitularDestino, sBancoDestino, dFechaSalida, dFechaRetorno)

                ' Clearing the shared account keeps a later insert from inheriting this request's
                ' `ctaCargo`.
                ctaCargo = ""

            Case 2

                ' With no comprobación rows, answering Yes (leave) falls through to the refresh
                ' tail, while No keeps the user on the current screen.
                If dgvComprobante.Rows.Count = 0 Then

                    If MsgBoxResult.Yes = MsgBox("No hay Registros para Comprobar,¿ Desea salir ?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Datos Incorrecta") Then
                        Me.Cursor = Cursors.Default
                    Else
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                Else

                    ' Every Gastos row with this Solicitud is set to EN PROCESO. Declining the
                    ' prompt changes nothing but still runs the refresh tail.
                    If MsgBoxResult.Yes = MsgBox("¿Desea cambiar el estatus de su solicitud?, recuerde que una vez cambiado el estatus ya no podrá modificar su comprobación hasta que cambie a un estatus de rechazada.", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Finalizar comprobación") Then
                        Dim SqlCadena1 As String

                        SqlCadena1 = ""
                        SqlCadena1 = SqlCadena1 & "update  Gastos set estatus= 'EN PROCESO' where Solicitud = @Solicitud"

                        Dim comando As New System.Data.SqlClient.SqlCommand(SqlCadena1, Glb_cnnServer())
                        comando.Parameters.AddWithValue("@Solicitud", txtCompSolicitud.Text)
                        comando.ExecuteNonQuery()

                    End If

                End If


            ' Confirming runs `COMP_SP_Verificando_Comprobacion` for the request in
            ' `txtSolicitud_VRF`. Declining asks whether to leave: No stays on the screen, and Yes
            ' falls through to the refresh.
            Case 3
                sCompSol = txtSolicitud_VRF.Text

                If MsgBoxResult.Yes = MsgBox("Se generara la póliza para la solicitud " & sCompSol & ",  ¿está segura de querer generar la póliza?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Generacion de Póliza") Then
                    Me.Cursor = Cursors.WaitCursor
                    COMP_SP_Verificando_Comprobacion(sCompSol, Glb_Usuario)
                    Me.Cursor = Cursors.Default
                Else
                    If MsgBoxResult.No = MsgBox("¿ Desea salir de la ventana de verificacion ?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Mensaje de salir") Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                End If

            Case 4


                ' Reads Col_id from the grid's current row, so the grid must have a current cell.
                ' The amount text and the constant 3 are passed along with the user.
                COMP_SP_ABC_SOLICITUD(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_id").Value.ToString), txtMonto.Text, 3, Glb_Usuario)

        End Select

        ' This common tail also runs for any mode other than 1 to 4, because the Select simply
        ' matches no case.
        ActivaAcciones()
        DesActivaOpciones()

        RellenaGrid()
        iSelectTab = 1
        SSTab.SelectedTab = TabIndice

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CmdRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Builds the consultation query by concatenating the filter controls' values. Text values are
    ''' embedded with each single quote doubled.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim sCadena As String

        sCadena = ""

        sCadena = sCadena & " SELECT Id_Empresa, id_sucursal, Solicitud, solicita, fecha, concepto,"

        ' Each correlated subquery fetches the póliza of one series group for the request, or ''
        ' when there is none. Each one must match at most one row per request.
        sCadena = sCadena & "Coalesce((select Poliza from polizas where MovimientoOrigen=Solicitud And Serie in ('PSG','REG')),'')'Poliza_PSG', "
        sCadena = sCadena & "Coalesce((select Poliza from polizas where MovimientoOrigen=Solicitud And Serie in ('CPSG','CREG')),'')'Poliza_CPSG', "
        sCadena = sCadena & "Coalesce((select Poliza from polizas where MovimientoOrigen=Solicitud And Serie = 'CMG'),'')'Poliza_CMG', "
        sCadena = sCadena & "Coalesce((select Poliza from polizas where MovimientoOrigen=Solicitud And Serie = 'CCMG'),'')'Poliza_CCMG', "

        sCadena = sCadena & " comentarios,estatus,monto,moneda,fum,id_usuario, id_solicita,TPO_GASTO, "
        ' Datos de viaje editables (solo para TPO_GASTO = 'SOLICITUD DE GASTOS')
        sCadena = sCadena & " Coalesce(Clabe_Destino,'')'Clabe_Destino',Coalesce(Titular_Destino,'')'Titular_Destino', "
        ' Deposito_Realizado is returned as 0 or 1, with NULL mapped to 0.
        sCadena = sCadena & " Coalesce(CONVERT(int,Deposito_Realizado),0)'Deposito_Realizado', "
        ' The comprobación deadline comes from `dbo.fn_GastoFechaLimiteComprobacion` and is
        ' returned as ISO 8601 text (style 126).
        sCadena = sCadena & "CONVERT(varchar(23), dbo.fn_GastoFechaLimiteComprobacion(Solicitud), 126) 'FechaLimiteComp' FROM  gastos "

        ' The range covers whole days, from 00:00:00.000 on the start date to 23:59:59.999 on the
        ' end date.
        sCadena = sCadena & "WHERE fecha >= '" & DpFechaIni.Value.ToString("yyyy-MM-dd") & " 00:00:00.000' AND  fecha <=  '" & DpFechaFin.Value.ToString("yyyy-MM-dd") & " 23:59:59.999' "
        sCadena = sCadena & "  And Id_Empresa = '" & Replace(Glb_Id_Empresa, "'", "''") & "'"

        ' TODAS adds no branch condition.
        If CboSucursalConsulta.Text = "TODAS" Then
            sCadena = sCadena
        Else
            sCadena = sCadena & " AND id_sucursal ='" & Replace(CboSucursalConsulta.Text, "'", "''") & "'"
        End If

        If CboEstatusConsulta.Text = "TODOS" Then
            sCadena = sCadena & " AND estatus <> 'ELIMINADA'"
        Else
            sCadena = sCadena & " AND estatus ='" & Replace(CboEstatusConsulta.Text, "'", "''") & "'"
        End If

        If Not CmbSolicitanteConsulta.Text = "TODOS" Then
            ' The requester's `SelectedValue` is appended without quotes, so the value is compared
            ' as a number.
            sCadena = sCadena & " AND id_solicita = " & CmbSolicitanteConsulta.SelectedValue
        End If

        If Not CmbTpoGastoConsulta.Text = "TODOS" Then
            sCadena = sCadena & " AND TPO_GASTO = '" & Replace(CmbTpoGastoConsulta.Text, "'", "''") & "'"
        End If

        If chkreembolso.Checked = True Then

            sCadena = sCadena & " AND excedente = 1 "

        End If
        If Not Trim(txtBuscaSolicitud.Text) = "" Then
            ' Matches any request whose Solicitud contains the typed text anywhere.
            sCadena = sCadena & " AND Solicitud LIKE '%" & txtBuscaSolicitud.Text.Replace("'", "''") & "%'"
        End If

        ' The pending-payment filter is combined with AND alongside the status filter. With a
        ' specific status selected, both must hold.
        If chkPendientePago.Checked Then
            ' Gastos ya aprobados pero aun sin marcar el deposito como hecho.
            sCadena = sCadena & " AND estatus NOT IN ('CAPTURA','AUTORIZADA_FINANZAS','ELIMINADA') AND ISNULL(Deposito_Realizado,0)=0 "
        End If

        ' Keeps only requests that have a comprobación line on a bank-account auxiliary marked for
        ' deposits and that are linked in GastosDepositoOrigen neither as origin nor as
        ' comprobación.
        If chkDepositoSinLigar.Checked Then
            ' Gastos comprobados contra una cuenta bancaria de deposito (DepositosGts) pero sin liga registrada en GastosDepositoOrigen.
            sCadena = sCadena & " AND EXISTS (SELECT 1 FROM ComprobacionGastos cg "
            sCadena = sCadena & "             WHERE cg.Solicitud = gastos.Solicitud "
            sCadena = sCadena & "               AND cg.Cuenta IN (SELECT RTRIM(cb.auxcontable) FROM ctabancos cb "
            sCadena = sCadena & "                                 WHERE cb.Id_Empresa = gastos.Id_Empresa AND cb.DepositosGts = 1)) "
            sCadena = sCadena & " AND NOT EXISTS (SELECT 1 FROM GastosDepositoOrigen l "
            sCadena = sCadena & "                 WHERE l.Id_Empresa = gastos.Id_Empresa "
            sCadena = sCadena & "                   AND (l.Solicitud_Origen = gastos.Solicitud OR l.Solicitud_Comprob = gastos.Solicitud)) "
        End If

        ' Sorts by request number, then by date, so each request's rows stay together.
        sCadena = sCadena & " ORDER BY  Solicitud,fecha"

        EstableceSql = sCadena

    End Function


End Class
