' Saves, edits and applies customer payment records from a form that switches between a consult
' tab and a capture tab. The mode in AccionMovimientoCob steers everything: 1 inserts a new
' record, 2 modifies one, 10 corrects its CFDI payment data, and 0 means consulting.
' CmdAceptar_Click packs the capture fields into a positional string array for the matching
' Conexiones procedure and then relates the CFDI UUIDs. Client lookups fill shared global fields
' that CargaDatosCliente copies onto the form, and ResetTABS and SSTab_Selecting share the
' iSelectTab flag so that only code changes tabs. btnAplicar_Click opens the application dialog
' with a closing-period bypass and, only after a saved application, writes an audit entry and
' syncs a cartera snapshot over the shared connection.
Imports System.Data.SqlClient


Partial Public Class frmRegistroCobranzaGerente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the capture fields and sends the record to the database according to the current
    ''' mode. A successful insert keeps the form in capture mode so the payment can be applied,
    ''' while the other successful paths fall through to the reset at the end.
    ''' </summary>
    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click
        Dim iValor As Double
        Dim Movimiento() As String = New String(19) {}
        Dim Respuesta() As String


        ' Outside mode 10, a record that already has rows in the applications grid is not saved.
        ' The click goes to the cancel handler instead, which reloads the grid and returns the
        ' form to consult mode.
        If AccionMovimientoCob <> 10 AndAlso GridAplicaciones.Rows.Count > 0 Then
            CmdCancela_Click(sender, e)
            Exit Sub
        End If

        'Verifica Datos Generales
        If AccionMovimientoCob = 1 Or AccionMovimientoCob = 2 Then

            ' These checks run only in modes 1 and 2. Mode 10 skips them and goes straight to the
            ' amount check below.
            If TxtCliente.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado el cliente, Verifica Codigo de Cliente Para Continuar", MsgBoxStyle.Critical, "Cliente Incorrecto para Cotizacion")
                TxtCliente.Focus()
                Exit Sub
            End If

            If NetVariables.Glb_Id_Empresa.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado la Empresa, Favor de Verificar", MsgBoxStyle.Critical, "Empresa Incorrecta")
                Exit Sub
            End If

            If cboSucursal.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado la sucursal, Favor de Verificar", MsgBoxStyle.Critical, "Sucursal Incorrecta")
                cboSucursal.Focus()
                Exit Sub
            End If

            If TxtConcepto.Text.Trim.Length <= 0 Then
                MsgBox("El Campo Concepto es obligatorio", MsgBoxStyle.Critical, "Concepto Incorrecto")
                TxtConcepto.Focus()
                Exit Sub
            End If

            ' An empty exchange rate is filled with 1 so the record can still be saved. The test
            ' does not trim, so a value made only of spaces stays as typed.
            If txtTipoCambio.Text.Length <= 0 Then
                txtTipoCambio.Text = 1
            End If

            If CboCuentas.Text.Trim.Length <= 0 Then
                MsgBox("Debes especificar la Cuenta Bancaria de Registro Cobranza", MsgBoxStyle.Critical, "Cuenta Bancaria de Registro Cobranza")
                CboCuentas.Focus()
                Exit Sub
            End If

            ' With no payment form chosen, the first list item is selected and the save stops, so
            ' the user must review it and press Accept again.
            If CboFormaPago.Text.Trim.Length <= 0 Or Len(RTrim(CboFormaPago.SelectedValue)) <= 0 Then
                CboFormaPago.SelectedIndex = 0
                Exit Sub
            End If

        End If

        ' The amount that must be nonzero comes from the dollar total for any currency other than
        ' MXN and from the peso total otherwise. The text is converted implicitly to Double, so
        ' non-numeric text raises an exception here.
        If UCase(Trim(CboMoneda.SelectedValue)) <> "MXN" Then
            iValor = TxtTotalDepositoDolares.Text
        Else
            iValor = TxtTotalDepositoPesos.Text
        End If
        If iValor = 0 Then
            MsgBox("Debes especificar el monto del Registro de Cobranza", MsgBoxStyle.Critical, "Monto Incorrecto")
            Exit Sub
        End If
        Dim Resp() As String = New String(2) {}
        Select Case AccionMovimientoCob
            Case 1 'Nuevo Cobro

                ReDim Respuesta(4)

                ' The array is positional, so the index of each field is what the insert procedure
                ' receives. Position 17 is always sent empty, and positions 2 and 18 carry the
                ' financial and accounting dates formatted by Pub_FechayHora_Str.
                Movimiento(0) = NetVariables.Glb_Id_Empresa.Trim

                Movimiento(1) = cboSucursal.Text.Trim
                Movimiento(2) = Pub_FechayHora_Str(DpFecha.Value, 0) 'FECHA FINANCIERA
                Movimiento(3) = TxtCliente.Text.Trim
                Movimiento(4) = TxtConcepto.Text.Trim.ToUpper

                Movimiento(5) = CboBancos.Text
                Movimiento(6) = txtNoCtaPago.Text
                Movimiento(7) = Trim(txtOperacion.Text)
                Movimiento(8) = CboCuentas.SelectedValue
                Movimiento(9) = cboUsoCfdi.SelectedValue

                Movimiento(10) = txtCveProdServ.Text
                Movimiento(11) = CboFormaPago.SelectedValue
                Movimiento(12) = CboUnidadVta.Text
                Movimiento(13) = Trim(CboMoneda.SelectedValue)

                Movimiento(14) = txtTipoCambio.Text
                Movimiento(15) = TxtTotalDepositoPesos.Text
                Movimiento(16) = TxtTotalDepositoDolares.Text
                Movimiento(17) = ""

                Movimiento(18) = Pub_FechayHora_Str(dpFContable.Value, 0) 'Fecha Contable/Edo de Cta.

                ' The dollar-payment check box is stored in the last position as the string "1" or
                ' "0".
                Movimiento(19) = IIf(chkPagoDls.Checked = True, 1, 0)
                Respuesta = Conexiones.CLI_SP_InsertaRegistroPago(Movimiento)

                ' Position 2 of the reply is the status, where 0 means the record was created.
                ' Position 0 carries the new record key shown in txtMovimiento.
                If Val(Respuesta(2)) = 0 Then

                    txtMovimiento.Text = Respuesta(0)
                    MsgBox("El Registro de Cobranza " + Trim(txtMovimiento.Text) + "   Ha Sido Dado De Alta Correctamente", MsgBoxStyle.Information, "Registo Cobranza")

                    'Relaciona los UUID
                    Resp = Conexiones.CLI_SP_ActualizaCFDI_Relacionados(dtRelCfdi, txtMovimiento.Text, cboTipoRelacionCFDI.SelectedValue, dtAplicaciones)
                    ' A failure to relate the CFDI UUIDs is only reported; the payment record
                    ' saved above is kept.
                    If Val(Resp(0)) <> 0 Then
                        MsgBox("Error al intentar Relacionar los CFDI de la lista " + Trim(Resp(1)), MsgBoxStyle.Information, "Error CFDI Relacionados")
                    End If

                    Me.Cursor = Cursors.Default
                    FrameArticulos.Enabled = True
                    ' Switching to mode 2 and exiting before the reset at the end keeps the new
                    ' record on the capture tab with the articles frame enabled, so it can be
                    ' applied right away. Later Accept clicks then modify the record instead of
                    ' inserting another.
                    AccionMovimientoCob = 2
                    ' The amount still to apply starts at the peso total, whatever the currency.
                    TxtImporteXaplicar.Text = TxtTotalDepositoPesos.Text
                    ActivaControles()
                    Exit Sub
                Else
                    MsgBox("El Registro de Cobranza no pudo ingresarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Registo Cobranza")
                    Exit Sub
                End If

            Case 2 'Actualizar Cobro

                ' The modify call uses a different layout of 16 positions. The record key goes in
                ' position 1 after the company, and the bank account RFC is sent in position 11.
                ReDim Respuesta(2)

                Movimiento(0) = NetVariables.Glb_Id_Empresa.Trim
                Movimiento(1) = txtMovimiento.Text.Trim
                Movimiento(2) = CboCuentas.SelectedValue
                Movimiento(3) = TxtConcepto.Text.Trim.ToUpper

                Movimiento(4) = Pub_FechayHora_Str(DpFecha.Value, 0) 'FECHA FINANCIERA
                Movimiento(5) = CboMoneda.SelectedValue
                Movimiento(6) = txtTipoCambio.Text

                Movimiento(7) = TxtTotalDepositoPesos.Text
                Movimiento(8) = CboFormaPago.SelectedValue
                Movimiento(9) = txtNoCtaPago.Text
                Movimiento(10) = CboBancos.Text

                Movimiento(11) = txtRfcBanco.Text 'Modificado Rfc Cta Banco
                Movimiento(12) = ""
                Movimiento(13) = TxtTotalDepositoDolares.Text

                Movimiento(14) = Pub_FechayHora_Str(dpFContable.Value, 0) 'Fecha Contable/Edo de Cta.
                Movimiento(15) = IIf(chkPagoDls.Checked = True, 1, 0)

                If MsgBox("Deseas Modificar el Registro de Cobranza : " + Trim(txtMovimiento.Text) + " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                    Exit Sub
                End If

                ' For this procedure the status is in position 0 of the reply, not in position 2
                ' as for the insert.
                Respuesta = Conexiones.CLI_SP_ModificaRegistroPago(Movimiento)
                If Val(Respuesta(0)) = 0 Then
                    MsgBox("El Registro de Cobranza " + Trim(txtMovimiento.Text) + "   Ha Sido Modificado Correctamente", MsgBoxStyle.Information, "Registo Cobranza")

                    'Relaciona los UUID
                    Resp = Conexiones.CLI_SP_ActualizaCFDI_Relacionados(dtRelCfdi, txtMovimiento.Text, cboTipoRelacionCFDI.SelectedValue, dtAplicaciones)
                    If Val(Resp(0)) <> 0 Then
                        MsgBox("Error al intentar Relacionar los CFDI de la lista " + Trim(Resp(1)), MsgBoxStyle.Information, "Error CFDI Relacionados")
                    End If

                    Me.Cursor = Cursors.Default
                    FrameArticulos.Enabled = True
                    ' Unlike the insert branch, this branch has no Exit Sub, so execution
                    ' continues past End Select. There the mode is set back to 0 and the form is
                    ' reset, replacing these settings.
                    AccionMovimientoCob = 2
                    ' iValor holds the dollar total for non-MXN currencies and the peso total
                    ' otherwise.
                    TxtImporteXaplicar.Text = iValor
                    ActivaControles()
                Else
                    MsgBox("El Resgitro de Cobranza no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Error al Actualizar Registro")
                    Exit Sub
                End If

            Case 10 'Corregir Info Complemento
                ReDim Respuesta(4)

                ' Mode 10 reuses the insert layout but puts the existing record key in position 0
                ' instead of the company.
                Movimiento(0) = txtMovimiento.Text.Trim

                Movimiento(1) = cboSucursal.Text.Trim
                Movimiento(2) = Pub_FechayHora_Str(DpFecha.Value, 0)
                Movimiento(3) = TxtCliente.Text.Trim
                Movimiento(4) = TxtConcepto.Text.Trim.ToUpper

                Movimiento(5) = CboBancos.Text
                Movimiento(6) = txtNoCtaPago.Text
                Movimiento(7) = Trim(txtOperacion.Text)
                Movimiento(8) = CboCuentas.SelectedValue
                Movimiento(9) = cboUsoCfdi.SelectedValue

                Movimiento(10) = txtCveProdServ.Text
                Movimiento(11) = CboFormaPago.SelectedValue
                Movimiento(12) = CboUnidadVta.Text
                Movimiento(13) = Trim(CboMoneda.SelectedValue)

                Movimiento(14) = txtTipoCambio.Text
                Movimiento(15) = TxtTotalDepositoPesos.Text
                Movimiento(16) = TxtTotalDepositoDolares.Text
                Movimiento(17) = ""

                Movimiento(18) = Pub_FechayHora_Str(dpFContable.Value, 0) 'Fecha Contable/Edo de Cta.

                Movimiento(19) = IIf(chkPagoDls.Checked = True, 1, 0)
                Respuesta = Conexiones.CLI_SP_CorrigeIngoCFDI_Pago(Movimiento)
                ' As with the insert, position 2 of the reply is the status and position 0 is the
                ' record key written back to the form.
                If Val(Respuesta(2)) = 0 Then

                    txtMovimiento.Text = Respuesta(0)
                    MsgBox("El Registro de Cobranza " + Trim(txtMovimiento.Text) + "   Ha Sido Dado De Alta Correctamente", MsgBoxStyle.Information, "Registo Cobranza")
                    Me.Cursor = Cursors.Default

                    ActivaControles()
                Else
                    MsgBox("El Registro de Cobranza no pudo ingresarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Registo Cobranza")
                    Exit Sub
                End If

        End Select

        ' ResetTABS reads AccionMovimientoCob, so the mode must be 0 before it runs for the
        ' consult tab to be selected.
        AccionMovimientoCob = 0
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        ResetTABS()
    End Sub

    ''' <summary>
    ''' Loads the client data only while creating or editing, and only when a code has been typed.
    ''' The lookup is filtered by the branch currently chosen.
    ''' </summary>
    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCliente.LostFocus
        If TxtCliente.Text.Trim.Length > 0 Then
            If AccionMovimientoCob = 1 Or AccionMovimientoCob = 2 Then

                Conexiones.CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
                CargaDatosCliente()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies the shared client fields onto the form when Glb_iExisteCliente is 1. Any other value
    ''' resets the whole form, which clears what was typed. Errors are shown as the error number
    ''' followed directly by its description.
    ''' </summary>
    Private Sub CargaDatosCliente()
        On Error GoTo merr
        If Glb_iExisteCliente = 1 Then
            TxtNombreCliente.Text = Glb_NombreCliente
            TxtRfcCliente.Text = Glb_RfcCliente
            txtEstatusCliente.Text = Glb_EstatusCliente
            Glb_c_MetodoDePagoCliente = "" 'se deshabilita este elemento en la app
            cboUsoCfdi.SelectedValue = 0 'Se deja este obligatoriamente pues se vienen usando el 0
            ' The payment form is taken from the client's default in Glb_c_FormaDePagoCliente.
            CboFormaPago.SelectedValue = Glb_c_FormaDePagoCliente
            Glb_iExisteCliente = 1
        Else
            Call Reset()
        End If

        Exit Sub
merr:
        MsgBox(Trim(Err.Number.ToString) + Trim(Err.Description))
    End Sub

    ''' <summary>
    ''' Returns the form to consult mode: it reloads the record grid, restores the action buttons,
    ''' disables the capture controls, clears the fields and selects the consult tab.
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

    Private Sub BtnBuscarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' With On Error Resume Next, a failure in the selector dialog still leads to copying
        ' whatever Glb_IdCliente holds and loading that client.
        On Error Resume Next

        frmSelCliente.ShowDialog()

        TxtCliente.Text = Glb_IdCliente
        CargaDatosCliente()

    End Sub

    Private Sub BtnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click
        On Error Resume Next

        ' Client search works only while creating or editing. The selector is preset to show
        ' clients of every status for the current branch.
        If AccionMovimientoCob = 1 Or AccionMovimientoCob = 2 Then
            frmSelCliente.chkValidaSucursal.Checked = True

            frmSelCliente.cmbEstatus.Text = "TODOS"
            frmSelCliente.txtId_Sucursal.Text = Trim(cboSucursal.Text)
            frmSelCliente.ShowDialog()

            ' If the chosen client is not valid for the branch, the handler stops and the client
            ' field keeps its previous value.
            If Not CargaClientexSucursal(Trim(cboSucursal.Text), Trim(Glb_IdCliente)) Then Exit Sub
            TxtCliente.Text = Glb_IdCliente
            CargaDatosCliente()
        End If

    End Sub

    ''' <summary>
    ''' Acts on a click in the records grid. The action column runs an update or a cancellation of
    ''' that record, and either policy column opens the accounting policy viewer.
    ''' </summary>
    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        On Error GoTo merr
        Dim r As Integer
        Dim DatosCobro() As String
        Dim sMovimiento As String

        r = e.RowIndex
        ' Header clicks have a row index of -1 and are ignored.
        If r < 0 Then Exit Sub

        sMovimiento = CStr(Grid.Rows(r).Cells("ColMovimiento").Value)



        ' The status reply gives the record status in position 1, the authorization flag in
        ' position 3 and the action in position 4. When the action column was clicked, the action
        ' is replaced below by the cell text.
        DatosCobro = Conexiones.DameEstatusCLI_EdoCta(sMovimiento)

        EstatusMovimientoCob = DatosCobro(1)
        sAutorizado = DatosCobro(3)
        sAccion = DatosCobro(4)

        If Grid.CurrentCell.RowIndex <= Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then
                sAccion = CStr(Grid.Rows(r).Cells("ColAccion").Value)
                Select Case sAccion

                    Case "ACTUALIZAR"
                        If MsgBox("¿Deseas Actualizar el registro de Cobranza " + sMovimiento + "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Actualizar Movimiento") = MsgBoxResult.Yes Then


                            Conexiones.Glb_cnnServer().Dispose()

                            ' The first element of the reply is 0 on success, and in that case the
                            ' grid is reloaded to show the new state.
                            If CLI_SP_ActualizaRegCobranza_BYPASS(sMovimiento.Trim)(0) = 0 Then
                                MsgBox("El Registro de Cobranza se ha actualizado " + sMovimiento + " satisfactoriamente ", MsgBoxStyle.Information, "Registro Actualizado ")
                                RellenaGrid()
                            Else
                                MsgBox("Ha ocurrido un error al intentar actualiza el Registro de Cobranza : " + sMovimiento.Trim, MsgBoxStyle.Exclamation, "Operacion Cancelada ")
                            End If

                        End If


                    Case "CANCELAR"
                        ' Cancelling is offered only when the record status reads ACTUALIZAD and
                        ' the authorization flag is SI. Any other combination does nothing and
                        ' shows no message.
                        If UCase(Trim(EstatusMovimientoCob)) = "ACTUALIZAD" Then
                            If UCase(Trim(sAutorizado)) = "SI" Then
                                If MsgBox("Deseas Cancelar el Movimiento de Cobranza : " + Trim(sMovimiento) + " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then
                                    Dim cancelado As Boolean
                                    ' When EsCancelacionMesAnterior returns True the _PP procedure
                                    ' is used, otherwise the regular one, and both receive an
                                    ' empty second argument. A failed cancellation shows no
                                    ' message.
                                    If Conexiones.EsCancelacionMesAnterior(sMovimiento.Trim) Then
                                        cancelado = Conexiones.CLI_SP_CancelaRegistroCobranza_PP(sMovimiento.Trim, "")
                                    Else
                                        cancelado = Conexiones.CLI_SP_CancelaRegistroCobranza(sMovimiento.Trim, "")
                                    End If

                                    If cancelado Then
                                        MsgBox("El movimiento " + sMovimiento.Trim + " se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
                                        RellenaGrid()
                                    End If
                                End If
                            End If
                        End If
                End Select

            End If

            ' Either policy column opens the viewer in consult mode with the policy number from
            ' the current row. An empty cell does nothing.
            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then

                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                    sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                Else
                    sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)
                End If

                If Trim(sPoliza) = "" Then Exit Sub

                frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                frmVerCtbPoliza.TxtPoliza.Text = sPoliza
                frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"

                frmVerCtbPoliza.ShowDialog()
                ' After the modal dialog closes, the instance is closed and cleared, so the next
                ' use of frmVerCtbPoliza gets a fresh form.
                frmVerCtbPoliza.Close()
                frmVerCtbPoliza = Nothing
            End If
        End If

        Exit Sub
merr:
        ' Any runtime error in the handler is shown with its number in the title.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " + Err.Number.ToString)
    End Sub

    ''' <summary>
    ''' Picks a client for the consult filter, copies its code and name, and moves focus to the
    ''' refresh button.
    ''' </summary>
    Private Sub BtnBuscaClienteConsulta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscaClienteConsulta.Click
        On Error Resume Next

        frmSelCliente.ShowDialog()

        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente

        cmdRefrescar.Focus()

    End Sub

    ''' <summary>
    ''' Sets iSelectTab before each programmatic switch, because SSTab_Selecting cancels any tab
    ''' change unless the flag is 1. Modes 1 to 4 and 10 show the capture tab and mode 0 the consult
    ''' tab. Any other mode leaves both the tab and the flag unchanged.
    ''' </summary>
    Public Sub ResetTABS()
        If AccionMovimientoCob = 1 Or AccionMovimientoCob = 2 Or AccionMovimientoCob = 3 Or AccionMovimientoCob = 4 Or AccionMovimientoCob = 10 Then
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)
        ElseIf AccionMovimientoCob = 0 Then
            iSelectTab = 1
            SSTab.SelectTab(TabConsulta)
        End If
    End Sub

    Private Sub TxtClienteConsulta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length <= 0 Then
            TxtNombreClienteConsulta.Text = ""
        Else
            ' The name is read from Glb_NombreCliente right after the lookup, and errors are
            ' ignored.
            Conexiones.CLI_SP_TraerDatosxCliente(TxtClienteConsulta.Text)
            TxtNombreClienteConsulta.Text = Glb_NombreCliente
        End If
    End Sub

    ''' <summary>
    ''' Lets exactly one tab change through after ResetTABS sets iSelectTab to 1, then clears the
    ''' flag. Clicks on the tab headers by the user are therefore cancelled.
    ''' </summary>
    Private Sub SSTab_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles SSTab.Selecting
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Reformats the peso total as currency and derives the dollar total by dividing by the
    ''' exchange rate: 18,500 pesos at a rate of 18.50 gives 1,000.00. A missing, non-numeric or
    ''' zero rate leaves the dollar total unchanged.
    ''' </summary>
    Private Sub TxtTotalDeposito_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotalDepositoPesos.LostFocus
        If TxtTotalDepositoPesos.Text.Trim.Length > 0 Then
            TxtTotalDepositoPesos.Text = FormatCurrency(TxtTotalDepositoPesos.Text)
            If IsNumeric(txtTipoCambio.Text) AndAlso CDbl(txtTipoCambio.Text) <> 0 Then
                TxtTotalDepositoDolares.Text = FormatCurrency(CDbl(TxtTotalDepositoPesos.Text) / CDbl(txtTipoCambio.Text))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the application dialog for the current record under the closing-period bypass. Before
    ''' that it warns about the day of the month, a zero balance and a date outside the previous
    ''' month. Each warning except the zero balance can be overridden with Yes.
    ''' </summary>
    Private Sub btnAplicar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAplicar.Click
        ' Validacion: el pago tardio solo debe registrarse durante el periodo de cierre
        Try
            Dim hoy As Date = Date.Today
            If hoy.Day > DIAS_VENTANA_CIERRE Then
                If MsgBox("Los pagos tardios del cierre son para los primeros " & DIAS_VENTANA_CIERRE & " DIAS del mes. Hoy es dia " & Date.Today.Day & ". ¿Aplicar de todos modos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Pagos Gerente - Cierre") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' CDbl fails on non-numeric text, and the exception is caught below and shown as a
            ' message.
            If CDbl(TxtImporteXaplicar.Text) <= 0 Then
                MsgBox("El movimiento no cuanta con saldo para realizar una aplicacion ", MsgBoxStyle.Exclamation, "Aplicacion de Saldos")
                Exit Sub
            End If

            ' FECHA FINANCIERA: validar que DpFecha (aplicacion) caiga en el mes anterior cerrado.
            Dim hoyF As Date = Date.Today
            ' The closed month is the calendar month before today. Any day in March gives 1
            ' February through the last day of February, and in January the year rolls back to
            ' December of the previous year.
            Dim primerDiaMesActual As New Date(hoyF.Year, hoyF.Month, 1)
            Dim ultimoDiaMesAnterior As Date = primerDiaMesActual.AddDays(-1)
            Dim primerDiaMesAnterior As New Date(ultimoDiaMesAnterior.Year, ultimoDiaMesAnterior.Month, 1)

            ' Only the date part is compared, so any time of day on the last day of the month
            ' still counts as inside the range.
            If DpFecha.Value.Date < primerDiaMesAnterior OrElse DpFecha.Value.Date > ultimoDiaMesAnterior Then
                If MsgBox("La fecha de aplicacion " & DpFecha.Value.ToShortDateString() & " NO cae en el mes cerrado (" & primerDiaMesAnterior.ToShortDateString() & " a " & ultimoDiaMesAnterior.ToShortDateString() & ")." & vbCrLf & "El pago se aplicaria FUERA del cierre. ¿Continuar de todos modos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Fecha fuera del mes cerrado") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            frmCliAplicacion.txtSucursal.Text = cboSucursal.Text
            frmCliAplicacion.TxtCveMovimiento.Text = txtMovimiento.Text.Trim
            frmCliAplicacion.txtCliente.Text = TxtCliente.Text

            frmCliAplicacion.txtOpcion.Text = "CAPTURA"
            ' Habilitar bypass de cierre para la aplicacion desde pagos del gerente
            frmCliAplicacion.ModoBypassCierre = True
            frmCliAplicacion.FechaBypassCierre = DpFecha.Value
            ' Clearing the flag before showing the dialog keeps a success from an earlier
            ' application from triggering the audit for this one.
            frmCliAplicacion.AplicacionExitosa = False
            Try
                frmCliAplicacion.ShowDialog()
            Finally
                ' The Finally turns the bypass off even if the dialog throws, so later openings of
                ' the dialog do not inherit it.
                frmCliAplicacion.ModoBypassCierre = False
            End Try

            ' The record data is refreshed whether or not the application was saved.
            ActualizaDatosMovimientoCobranza(txtMovimiento.Text.Trim)

            ' Registrar la auditoria SOLO si la aplicacion se guardo realmente
            If frmCliAplicacion.AplicacionExitosa Then
                ' The audit and the snapshot sync run only when the dialog reported a saved
                ' application.
                RegistrarPagoTardioAudit()
                SincronizarSnapshotCartera(txtMovimiento.Text.Trim)
            End If
        Catch ex As Exception
            ' Turns the bypass off again for errors raised before the dialog was shown, where the
            ' Finally above did not run.
            frmCliAplicacion.ModoBypassCierre = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ' Sincroniza la cartera del movimiento aplicado a traves de zz_snap_sync_cartera_pago.
    Private Sub SincronizarSnapshotCartera(ByVal cveMovimiento As String)
        ' Opens the shared connection if it is not open and leaves it open afterwards. Any
        ' failure, including a timeout after 120 seconds, is swallowed by the empty Catch.
        Try
            If Glb_cnnServer().State <> ConnectionState.Open Then
                Glb_cnnServer().Open()
            End If

            Using cmd As New SqlCommand("zz_snap_sync_cartera_pago", Glb_cnnServer())
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = 120
                cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa.ToString.Trim)
                cmd.Parameters.AddWithValue("@cve_movimiento", cveMovimiento)
                ' The output parameter @id_snapshot is added, but its value is not read after the
                ' call.
                cmd.Parameters.Add("@id_snapshot", SqlDbType.Int).Direction = ParameterDirection.Output
                cmd.ExecuteNonQuery()
            End Using
        Catch
            ' Silenciar error: la sincronizacion no debe interrumpir el flujo WinForms
        End Try
    End Sub

End Class
