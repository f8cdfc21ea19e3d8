' Saves and applies compensation (collection) records on this form. CmdAceptar_Click validates the
' capture fields, then inserts (AccionMovimientoCob = 1) or modifies (AccionMovimientoCob = 2)
' through stored-procedure wrappers. A successful insert keeps the form in capture mode 2 so
' balances can be applied to the new record; btnAplicar and btnDesaplicar change applications and
' then call ActualizaDatosMovimientoCobranza, which reloads totals, the applied and pending
' amounts and the policy from the database. Clicks on the query grid update or cancel a record or
' open its accounting policy. Tab changes are allowed only through ResetTABS, which raises the
' one-shot iSelectTab flag that SSTab_Selecting consumes.
Imports System.Data.SqlClient

Partial Public Class frmRegistroCompensasion
    Inherits System.Windows.Forms.Form

    'Variables para cierre de POLIZA


    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click

        ' Validation and defaulting run only in capture modes 1 and 2. In any other mode no Case
        ' below matches, so control drops straight to the reset block at the end.
        If AccionMovimientoCob = 1 Or AccionMovimientoCob = 2 Then

#Region "VALIDACIONES"

            If TxtCliente.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una compensacion sin haber especificado el cliente, " &
                   "Verifica Codigo de Cliente Para Continuar", MsgBoxStyle.Critical,
                   "Cliente Incorrecto para Cotizacion")
                TxtCliente.Focus()
                Exit Sub
            End If

            If TxtProovedor.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una compensacion sin haber especificado el proveedor, " &
                   "Verifica Codigo de Proveedor Para Continuar", MsgBoxStyle.Critical,
                   "Proveedor Incorrecto para Cotizacion")
                TxtProovedor.Focus()
                Exit Sub
            End If

            If Glb_Id_Empresa.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado la Empresa, " &
                       "Favor de Verificar", MsgBoxStyle.Critical,
                       "Empresa Incorrecta")
                Exit Sub
            End If


            If cboSucursal.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado la sucursal, " &
                       "Favor de Verificar", MsgBoxStyle.Critical,
                       "Sucursal Incorrecta")
                cboSucursal.Focus()
                Exit Sub
            End If


            If TxtConcepto.Text.Trim.Length <= 0 Then
                MsgBox("El Campo Concepto es obligatorio",
                       MsgBoxStyle.Critical,
                       "Concepto Incorrecto")
                TxtConcepto.Focus()
                Exit Sub
            End If

            ' The emptiness test here is not trimmed, so a rate of only spaces is kept. An empty
            ' rate becomes 1, which leaves the pesos amount unchanged when it is divided by the
            ' rate.
            If txtTipoCambio.Text.Length <= 0 Then txtTipoCambio.Text = 1

            If CboCuentas.Text.Trim.Length <= 0 Then
                MsgBox("Debes especificar la Cuenta Bancaria de Registro Cobranza",
                       MsgBoxStyle.Critical,
                       "Cuenta Bancaria de Registro Cobranza")
                CboCuentas.Focus()
                Exit Sub
            End If

            ' An empty bank falls back to the first entry in the list instead of stopping the
            ' save.
            If CboBancos.Text.Trim.Length <= 0 Then
                CboBancos.SelectedIndex = 0
            End If


            ' The payment account is optional; "NO IDENTIFICADO" is stored when it is blank.
            If txtNoCtaPago.Text.Trim.Length <= 0 Then
                txtNoCtaPago.Text = "NO IDENTIFICADO"
            End If


#End Region

        End If

        Dim sParametros(10) As String
        Dim sRegistros() As String
        Dim dImpCobro As Double

        ' The currency text is compared case-insensitively to "DOLARES". Any other currency takes
        ' the pesos total, and the modify branch uses that amount as the pending balance.
        If UCase(Trim(CboMoneda.Text)) = "DOLARES" Then
            dImpCobro = TxtTotalDepositoDolares.Text
        Else
            dImpCobro = TxtTotalDepositoPesos.Text
        End If

        Select Case AccionMovimientoCob
            Case 1 ' * * * * * * * * * * * * INSERTAR MOVIMIENTOS DE COBRANZA   * * * * * * * * * * * * 

#Region "INSERTAR COTIZACION"
                ' For insert, slots 0 to 9 of sParametros carry company, branch, client,
                ' upper-cased concept, date, currency, rate, both totals and reference. That
                ' position order is what CLI_SP_InsertaRegistroCompensacion receives together with
                ' the rows of LstListaOC.
                ReDim sRegistros(4)

                sParametros(0) = Glb_Id_Empresa.Trim
                sParametros(1) = cboSucursal.Text.Trim
                sParametros(2) = TxtCliente.Text.Trim
                sParametros(3) = TxtConcepto.Text.Trim.ToUpper
                sParametros(4) = DpFecha.Text
                sParametros(5) = CboMoneda.Text.Trim
                sParametros(6) = txtTipoCambio.Text
                sParametros(7) = TxtTotalDepositoPesos.Text
                sParametros(8) = TxtTotalDepositoDolares.Text
                sParametros(9) = txtReferencia.Text

                sRegistros = CLI_SP_InsertaRegistroCompensacion(sParametros, LstListaOC)
                ' Success is read from slot 2 of the result evaluated with Val, and slot 0 holds
                ' the new movement key. The modify branch instead reads its status from slot 0.
                If Val(sRegistros(2)) = 0 Then
                    txtMovimiento.Text = sRegistros(0)
                    MsgBox("El Registro de Cobranza " & Trim(txtMovimiento.Text) & "   Ha Sido Dado De Alta Correctamente", MsgBoxStyle.Information,
                                "Registo Cobranza")
                    Cursor = Cursors.Default
                    FrameArticulos.Enabled = True
                    ' After an insert the form stays in capture and switches to mode 2, so the
                    ' next accept modifies this same record. Exit Sub skips the reset block, and
                    ' the whole pesos total starts out as the amount still to apply.
                    AccionMovimientoCob = 2
                    TxtImporteXaplicar.Text = TxtTotalDepositoPesos.Text
                    ActivaControles()
                    Exit Sub
                Else
                    MsgBox("El Registro de Cobranza no pudo ingresarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information,
                                "Registo Cobranza")
                    Exit Sub
                End If
#End Region

            Case 2    ' * * * * * * * * * * * * MODIFICAR REGISTROS DE COBRANZA    * * * * * * * * * * * *
#Region "Modificar COBRANZA"

                ReDim sRegistros(2)
                ' ReDim without Preserve discards the insert values and gives 14 slots in the
                ' order CLI_SP_ModificaRegistroPago reads them. The account and payment method
                ' come from SelectedValue rather than the visible text.
                ReDim sParametros(13)

                sParametros(0) = Glb_Id_Empresa.Trim
                sParametros(1) = txtMovimiento.Text.Trim
                sParametros(2) = CboCuentas.SelectedValue
                sParametros(3) = TxtConcepto.Text.Trim.ToUpper
                sParametros(4) = DpFecha.Text
                sParametros(5) = CboMoneda.Text.Trim
                sParametros(6) = txtTipoCambio.Text
                sParametros(7) = TxtTotalDepositoPesos.Text
                sParametros(8) = cboMetodoPago.SelectedValue
                sParametros(9) = txtNoCtaPago.Text
                sParametros(10) = CboBancos.Text
                sParametros(11) = txtReferencia.Text
                sParametros(12) = CboAsistenteContable.Text
                sParametros(13) = TxtTotalDepositoDolares.Text

                ' Answering No leaves the form in its current mode with no changes written.
                If MsgBox("Deseas Modificar el Registro de Cobranza : " & Trim(txtMovimiento.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                    Exit Sub
                End If

                sRegistros = CLI_SP_ModificaRegistroPago(sParametros)

                ' This branch has no Exit Sub, so after the success message control continues to
                ' the reset block. That block sets the mode back to 0 and clears the form,
                ' replacing the mode and pending amount set just above.
                If Val(sRegistros(0)) = 0 Then
                    MsgBox("El Registro de Cobranza " & Trim(txtMovimiento.Text) & "   Ha Sido Modificado Correctamente", MsgBoxStyle.Information,
                                "Registo Cobranza")
                    Cursor = Cursors.Default
                    FrameArticulos.Enabled = True
                    AccionMovimientoCob = 2
                    TxtImporteXaplicar.Text = dImpCobro
                    ActivaControles()
                Else
                    MsgBox("El Resgitro de Cobranza no se actualizo verifique informacion  ", MsgBoxStyle.Information,
                                "Error al Actualizar Registro")
                    Exit Sub
                End If

#End Region

        End Select

        ' Reached after a successful modify or when the mode was neither 1 nor 2. Setting the mode
        ' to 0 first makes ResetTABS select the query tab.
        AccionMovimientoCob = 0
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        ResetTABS()

    End Sub

    ''' <summary>
    ''' The client is looked up only while capturing, so leaving the field in query mode does
    ''' nothing.
    ''' </summary>
    Private Sub txtCliente_LostFocus(sender As Object, e As EventArgs) Handles TxtCliente.LostFocus
        If TxtCliente.Text.Trim.Length > 0 Then
            If AccionMovimientoCob = 1 Or AccionMovimientoCob = 2 Then
                CargaDatosCliente()
            End If
        End If
    End Sub

    ''' <summary>
    ''' TraeDatosCliente returns an array whose slot 0 holds "0" when the client is not found. In
    ''' that case the whole form is reset; otherwise slots 1 to 3 fill name, RFC and status.
    ''' </summary>
    Private Sub CargaDatosCliente()
        On Error GoTo LLerr
        Dim vVec As Array

        vVec = TraeDatosCliente(Trim(TxtCliente.Text), CboMoneda.Text.Trim, "", 1, "", "")
        If vVec(0) <> "0" Then
            TxtNombreCliente.Text = vVec(1)
            TxtRfcCliente.Text = vVec(2)
            txtEstatusCliente.Text = vVec(3)
        Else
            Reset()
        End If
        Exit Sub
LLerr:
        ' Error number and description are joined with no separator.
        MsgBox("" & Err.Number.ToString & Err.Description)
    End Sub

    ''' <summary>
    ''' Abandons capture. The grid is reloaded, and mode 0 makes ResetTABS return to the query tab.
    ''' The window title is restored to the query caption.
    ''' </summary>
    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancela.Click
        RellenaGrid()
        AccionMovimientoCob = 0
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        Reset()
        ResetTABS()
        CmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName & " Consulta de Documentos de Clientes "
    End Sub

    Private Sub BtnBuscarArticulo_Click(sender As Object, e As EventArgs)
        On Error Resume Next

        frmSelCliente.ShowDialog()
        TxtCliente.Text = Glb_IdCliente
        CargaDatosCliente()
    End Sub

    ''' <summary>
    ''' The selected client is read from Glb_IdCliente after the modal dialog closes. Because of
    ''' Resume Next, a failure in the dialog or in loading the data continues silently.
    ''' </summary>
    Private Sub BtnBuscarCliente_Click(sender As Object, e As System.EventArgs) Handles BtnBuscarCliente.Click
        On Error Resume Next

        If AccionMovimientoCob = 1 Or AccionMovimientoCob = 2 Then
            frmSelCliente.ShowDialog()
            TxtCliente.Text = Glb_IdCliente
            CargaDatosCliente()
        End If
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

        On Error GoTo LLerr

        Dim sRegistros() As String

        Dim vCveCxp As String

        Dim iRowId As Integer
        iRowId = e.RowIndex
        ' A header click gives a negative row index and is ignored.
        If iRowId < 0 Then Exit Sub

        vCveCxp = Grid.Rows(iRowId).Cells("ColMovimiento").Value
        ' The key in the ColMovimiento cell is used to read the database status. Slots 1, 3 and 4
        ' go into the form-level fields that the actions below test.
        sRegistros = DameEstatusCLI_EdoCta(vCveCxp)

        EstatusMovimientoCob = sRegistros(1)              'estatus
        sAutorizado = sRegistros(3)                       'autorizado
        sAccion = sRegistros(4)                       'accion

        If Grid.CurrentCell.RowIndex <= Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then
                ' The action actually run comes from the grid cell text and replaces the value
                ' just read from the database.
                sAccion = Grid.Rows(iRowId).Cells("ColAccion").Value
                Select Case sAccion
                    Case "ACTUALIZAR"


                        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 
                        ' - - - - - - - - - - - ACCIONES DE MODIFICAR - - - - - - - -
                        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 

                        If MsgBox("¿Deseas Actualizar el registro de Cobranza " & vCveCxp & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Actualizar Movimiento") = MsgBoxResult.No Then
                            Exit Sub
                        End If

                        ' The shared server connection is disposed immediately before the update
                        ' call.
                        Glb_cnnServer.Dispose()
                        sRegistros = CLI_SP_ActualizaRegCobranza(vCveCxp.Trim)
                        ' A zero in slot 0 means success, and only then is the grid reloaded.
                        If sRegistros(0) = 0 Then
                            MsgBox("El Registro de Cobranza se ha actualizado " & vCveCxp & " satisfactoriamente ", MsgBoxStyle.Information, "Registro Actualizado ")
                            RellenaGrid()
                        Else
                            MsgBox("Ha ocurrido un error al intentar actualiza el Registro de Cobranza : " & vCveCxp.Trim, MsgBoxStyle.Exclamation, "Operacion Cancelada ")
                        End If

                    Case "CANCELAR"
                        ' Cancellation is offered only for records whose status is "ACTUALIZAD"
                        ' and whose authorized flag is "SI"; any other record is left alone with
                        ' no message.
                        If UCase(Trim(EstatusMovimientoCob)) = "ACTUALIZAD" Then
                            If UCase(Trim(sAutorizado)) = "SI" Then
                                Dim sRazonCancelar As String
                                '   - - - - - -  - CANCELAR UN MOVIMIENTO DE COBRANZA - - - - - - - - - 
                                If MsgBox("Deseas Cancelar el Movimiento de Cobranza : " & Trim(vCveCxp) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                                    Exit Sub
                                End If

                                ' InputBox returns an empty string when the user presses Cancel,
                                ' so that case aborts the same way as an empty reason.
                                sRazonCancelar = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " & vCveCxp.Trim, "")
                                If sRazonCancelar.Trim.Length = 0 Then
                                    MsgBox("La operacion solicitada ha sido cancelada ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                                    Exit Sub
                                End If

                                ' After trimming, the reason must be between 1 and 200 characters.
                                If sRazonCancelar.Trim.Length > 200 Then
                                    MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                                    Exit Sub
                                End If

                                ' The grid is reloaded only when the cancel call returns True; a
                                ' False result shows nothing.
                                If CLI_SP_CancelaRegistroCobranza(vCveCxp.Trim, sRazonCancelar.Trim) Then
                                    MsgBox("El movimiento " & vCveCxp.Trim & " se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
                                    RellenaGrid()
                                End If

                            End If
                        End If
                End Select
            End If

            ' Either policy column opens the policy viewer in query mode. The policy number is
            ' read from the current cell's row and stored in the form-level sPoliza.
            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then

                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                    sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                Else
                    sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)
                End If

                ' Rows without a policy number do nothing.
                If Trim(sPoliza) = "" Then
                    Exit Sub
                End If
                frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                frmVerCtbPoliza.TxtPoliza.Text = sPoliza
                frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                frmVerCtbPoliza.ShowDialog()
                frmVerCtbPoliza.Close()
                frmVerCtbPoliza = Nothing
            End If
        End If
        Exit Sub
LLerr:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number.ToString())

    End Sub

    Private Sub BtnBuscaClienteConsulta_Click(sender As Object, e As EventArgs) Handles BtnBuscaClienteConsulta.Click
        On Error Resume Next

        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente

        cmdRefrescar.Focus()

    End Sub
    ''' <summary>
    ''' Must be used for every tab change, because it raises the flag that lets SSTab_Selecting
    ''' accept the switch.
    ''' </summary>
    Public Sub ResetTABS()

        ' Any capture mode forces the capture tab. Otherwise the query tab is shown only when
        ' AccionMovimientoCob is 0, and if it isn't, no tab change happens at all.
        If AccionMovimientoCob = 1 Or AccionMovimientoCob = 2 Or AccionMovimientoCob = 3 Or AccionMovimientoCob = 4 Then
            ' The flag has to be set before SelectTab, because SelectTab triggers the Selecting
            ' event that checks it.
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)
        Else

            If AccionMovimientoCob = 0 Then
                iSelectTab = 1
                SSTab.SelectTab(TabConsulta)
            End If

        End If
    End Sub
    ''' <summary>
    ''' The displayed name is read from Glb_NombreCliente after the lookup; the lookup's return
    ''' value is not used.
    ''' </summary>
    Private Sub TxtClienteConsulta_LostFocus(sender As Object, e As EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length <= 0 Then Exit Sub
        TraeDatosCliente(TxtClienteConsulta.Text)
        TxtNombreClienteConsulta.Text = Glb_NombreCliente

    End Sub

    ''' <summary>
    ''' A selection goes through only if iSelectTab is 1, and accepting it resets the flag to 0. The
    ''' next change, including any click on a tab by the user, is cancelled unless ResetTABS raises
    ''' the flag again.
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
    ''' The pesos text is reformatted as currency, and once a rate is typed that formatted text is
    ''' divided by it. Example: 2000 at a rate of 20 shows $2,000.00 and $100.00.
    ''' </summary>
    Private Sub TxtTotalDeposito_LostFocus(sender As Object, e As EventArgs) Handles TxtTotalDepositoPesos.LostFocus
        If TxtTotalDepositoPesos.Text.Trim.Length > 0 Then
            TxtTotalDepositoPesos.Text = FormatCurrency(TxtTotalDepositoPesos.Text)
            If txtTipoCambio.Text.Trim.Length > 0 Then TxtTotalDepositoDolares.Text = FormatCurrency(TxtTotalDepositoPesos.Text / txtTipoCambio.Text)

        End If

    End Sub

    ''' <summary>
    ''' The pending amount must be positive. The application form opens modally in CAPTURA mode with
    ''' this movement and client, and once it closes the totals are reloaded so the pending amount
    ''' includes the new applications.
    ''' </summary>
    Private Sub btnAplicar_Click(sender As Object, e As EventArgs) Handles btnAplicar.Click
        On Error GoTo LLerr

        If TxtImporteXaplicar.Text <= 0 Then
            MsgBox("El movimiento no cuanta con saldo para realizar una aplicacion ", MsgBoxStyle.Exclamation, "Aplicacion de Saldos")
            Exit Sub
        End If

        frmCliAplicacion.TxtCveMovimiento.Text = txtMovimiento.Text.Trim
        frmCliAplicacion.txtCliente.Text = TxtCliente.Text
        frmCliAplicacion.txtOpcion.Text = "CAPTURA"
        frmCliAplicacion.ShowDialog()

        ActualizaDatosMovimientoCobranza(txtMovimiento.Text.Trim)

        Exit Sub
LLerr:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number.ToString())
    End Sub

    Private Sub btnDesaplicar_Click(sender As Object, e As EventArgs) Handles btnDesaplicar.Click

        On Error GoTo LLerr

        ' The movement key and line number identify the application row selected in
        ' GridAplicaciones.
        Dim vCveMovimiento As String = GridAplicaciones.CurrentRow.Cells("ColMovimientoApl").Value.ToString.Trim
        Dim vCveNumerp As Integer = GridAplicaciones.CurrentRow.Cells("colNumero").Value

        ' Rows already marked CANCELADO are rejected before any call is made.
        If CStr(GridAplicaciones.CurrentRow.Cells("Estatus").Value).Trim.ToUpper = "CANCELADO" Then
            MsgBox("El movimiento de aplicacion ya tiene un estatus de cancelado", MsgBoxStyle.Exclamation, "Cancelar Movimiento de Aplicacion")
            Exit Sub
        End If

        If SP_Desaplicar_TesoCaptura(vCveMovimiento.Trim, vCveNumerp) Then
            MsgBox("La aplicacion de saldos a sido aplicada satisfactoriamente ", MsgBoxStyle.Information, "Actualizacion de Cotizacion")
        End If

        ' The detail and policy grids and the totals are reloaded whatever the result. The totals
        ' are reloaded for MovimientoCob, not for the text in txtMovimiento.
        RellenaGridDetalle(txtMovimiento.Text.Trim)
        RellenaGridPoliza(lblPoliza.Text)

        ActualizaDatosMovimientoCobranza(MovimientoCob)
        Exit Sub
LLerr:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number.ToString())

    End Sub
    ''' <summary>
    ''' Loads one document of CLI_EdoCta for the current company and shows its totals, the applied
    ''' amount, the pending amount and the policy. It returns True only when a row is found, and
    ''' then also refreshes both detail grids. A Nothing key is sent as an empty string.
    ''' </summary>
    Public Function ActualizaDatosMovimientoCobranza(MovimientoCob As String) As Boolean

        On Error GoTo LLerr

        ' Stays 0 when no row is found or an error occurs, and becomes 1 only after a successful
        ' load.
        iOpcEx1 = 0    'OPCION PARA FORMATEO DE CELDAS A CAPTURAR

        Dim SQL As String
        Dim Dr As SqlClient.SqlDataReader
        Dim odpCmd As SqlClient.SqlCommand

        SQL = ""
        SQL = " Select s.poliza,S.Total_mn,S.Total_ext,S.Total,"
        ' Aplicado adds the abono of every active (estatus 1) application made by this document.
        ' Cargo is subtracted only where Parcialidad is exactly 0, and a null Parcialidad counts
        ' as -1, so its cargo is ignored. Example: abono 500 with null Parcialidad plus cargo 100
        ' with Parcialidad 0 gives 400.
        SQL = SQL & " (Select CoalEsce (Sum(CoalEsce(abono,0) - Case When CoalEsce(Parcialidad,-1)=0 Then CoalEsce(cargo,0) Else 0 End),0) From CLIAPLICACION" &
                    "     Where cve_aplico=s.Cve_Documento and estatus=1) As Aplicado    "
        SQL = SQL & " From CLI_EdoCta S    "


        SQL = SQL & " Where s.id_empresa=@id_empresa"
        SQL = SQL & " And s.Cve_Documento =@cve_documento"

        odpCmd = New SqlClient.SqlCommand(SQL, Glb_cnnServer)
        odpCmd.Parameters.AddWithValue("@id_empresa", Glb_Id_Empresa.ToString.Trim)
        odpCmd.Parameters.AddWithValue("@cve_documento", If(MovimientoCob, ""))
        Dr = odpCmd.ExecuteReader

        ActualizaDatosMovimientoCobranza = False
        If Dr.HasRows Then
            While Dr.Read

                TxtTotalDepositoPesos.Text = CDbl(Dr("Total_mn"))
                TxtTotalDepositoDolares.Text = CDbl(Dr("Total_ext"))
                TxtImporteAplicado.Text = CDbl(Dr("Aplicado"))
                ' Pending equals Total minus Aplicado; with a Total of 1000 and the 400 above, 600
                ' remains to apply.
                TxtImporteXaplicar.Text = CDbl(Dr("Total")) - CDbl(Dr("Aplicado"))
                lblPoliza.Text = Dr("Poliza").ToString.Trim.ToUpper

            End While

            ActualizaDatosMovimientoCobranza = True
            iOpcEx1 = 1    'OPCION PARA FORMATEO DE CELDAS A CAPTURAR

            ' The frame turns light green only when the status text is ACTUALIZAD, compared
            ' case-insensitively.
            If UCase(txtEstatus.Text) <> "ACTUALIZAD" Then
                FrameVenta.BackColor = Color.White
            Else
                FrameVenta.BackColor = Color.LightGreen
            End If

            RellenaGridDetalle(MovimientoCob)
            RellenaGridPoliza(lblPoliza.Text)
        End If

        Dr.Close()
        Dr = Nothing

        Exit Function
LLerr:
        ' Dr may still be Nothing if the failure happened before the reader opened, hence the
        ' check before closing it.
        If Not Dr Is Nothing Then Dr.Close()
        Dr = Nothing
        ActualizaDatosMovimientoCobranza = False
        MsgBox(Err.Description, vbOKOnly, "Error ( ActualizaDatosMovimientoCobranza )")
    End Function

    Private Sub CmdReporte_Click(sender As Object, e As EventArgs) Handles CmdReporte.Click

        Dim Frm As FrmReporte

        ' At least one grid row is needed. The policy comes from the ColPoliza cell of the current
        ' row and is stored in sPoliza, which EstableceSqlPolizaCob reads.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        sPoliza = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString

        If GeneraReportePolizaCob() Then
            Frm = New FrmReporte
            NombreReporteCrystal = "rptPolizaContable.rpt"
            ' The report file is located under the report folder and a subfolder named after the
            ' module. The company name formula is wrapped in single quotes so it is treated as a
            ' text literal, and DtPoliza supplies the data.
            Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
            Reporte.DataDefinition.FormulaFields("NombreEmpresa").Text = "'" & GLb_NombreEmpresa & "'"
            Reporte.SetDataSource(DtPoliza)
            ' The window title uses the query tab's date range, not the date of the policy.
            Frm.Text = "'Reporte de Poliza(s) Actualizadas de " & Trim(Glb_Id_Empresa) & " desde el Dia : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Hasta el Dia " & Format(DpFechaFin.Value, "dd/MM/yyyy") & "'"
            Frm.Visor.ReportSource = Reporte
            Frm.WindowState = FormWindowState.Maximized
            Frm.Show()
        End If

    End Sub
    ''' <summary>
    ''' Builds the query for one policy of the current company. It joins the header to its detail
    ''' lines, account names and series, and orders rows by date, series, number and line. Both
    ''' filter values are embedded through LiteralSql.
    ''' </summary>
    Private Function EstableceSqlPolizaCob() As String
        Dim cadena As String
        cadena = ""
        cadena = cadena & " Select       P.Id_Empresa,      "
        cadena = cadena & " Pd.id_sucursal,    "
        cadena = cadena & " P.fechacap,       "
        cadena = cadena & " P.estatus,        "
        cadena = cadena & " P.nomcheque,      "
        cadena = cadena & " P.impcheque,      "
        cadena = cadena & " P.cifra,          "
        cadena = cadena & " P.concepto AS polconcepto,        "
        cadena = cadena & " P.referencia AS polreferencia,    "
        cadena = cadena & " P.autonumsuc AS polautonumsuc,    "
        cadena = cadena & " P.folio_aclaracion AS polfolio_aclaracion,    "
        cadena = cadena & " P.usuario,    "
        cadena = cadena & " PD.* ,        "
        cadena = cadena & " C.Nombre,     "
        cadena = cadena & " S.nombre As NombreSerie           "
        cadena = cadena & " From Polizas P "
        cadena = cadena & " INNER JOIN  PolizasDet PD ON P.poliza= PD.poliza AND P.Id_empresa      = PD.id_empresa"
        cadena = cadena & " INNER JOIN CuentasCtb C  ON PD.Id_cuentactb   = C.id_cuentactb And P.Id_empresa      = C.id_empresa      "
        cadena = cadena & " INNER JOIN Series S    ON P.Serie   = S.serie And P.Id_empresa      = S.id_empresa "
        cadena = cadena & " Where "
        cadena = cadena & " P.id_empresa      = " & LiteralSql(Trim(Glb_Id_Empresa)) & " and "
        cadena = cadena & " P.Poliza      = " & LiteralSql(Trim(sPoliza)) & " "
        cadena = cadena & " Order By P.Fecha, P.serie, P.Numero, Pd.Renglon "
        EstableceSqlPolizaCob = cadena
    End Function

    ''' <summary>
    ''' Quotes a value as a SQL text literal by doubling each single quote: AB'C becomes 'AB''C',
    ''' and Nothing becomes ''.
    ''' </summary>
    Private Shared Function LiteralSql(valor As String) As String
        Return "'" & If(valor, "").Replace("'", "''") & "'"
    End Function

End Class
