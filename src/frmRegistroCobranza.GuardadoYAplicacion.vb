' Saves, cancels and follows up entries on a collection (cobranza) form whose mode lives in
' AccionMovimientoCob: 1 adds, 2 modifies, 10 corrects the CFDI data of a movement, and 0 means
' browsing. CmdAceptar_Click validates the capture fields and packs them into a positional string
' array for CLI_SP_InsertaRegistroPago, CLI_SP_ModificaRegistroPago or
' CLI_SP_CorrigeIngoCFDI_Pago. It then either keeps a new movement open for applications or
' returns the form to the consultation tab through Reset, the enable/disable helpers and
' ResetTABS. Client lookups fill shared globals such as Glb_iExisteCliente and Glb_NombreCliente,
' which CargaDatosCliente then copies into the form. ActualizaDatosMovimientoCobranza reloads
' totals and applied amounts from CLI_EdoCta after the application forms close, and a tab change
' only goes through when iSelectTab has been set first.
#Region "Imports"

Imports System
Imports System.Data.SqlClient

#End Region

Partial Public Class frmRegistroCobranza
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

    ''' <summary>
    ''' Saves the capture according to AccionMovimientoCob. Validation failures and a declined
    ''' confirmation return early with the mode unchanged, so the user can correct the fields and
    ''' click again.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click

        ' Outside the CFDI correction mode, a movement that already has rows in GridAplicaciones
        ' is not saved at all: the click acts as Cancel, refreshing the grid and going back to
        ' consultation.
        If AccionMovimientoCob <> 10 Then ' 05.Oct2007, Si es la correccion de movimiento de CFDI, no sobra esta validacion

            If GridAplicaciones.Rows.Count > 0 Then

                CmdCancela_Click(sender, e)

                Exit Sub

            End If

        End If

        ' Only adds and updates validate the capture fields, and mode 10 goes straight to the
        ' amount check. The checks run in order and stop at the first failure, focusing the
        ' control at fault.
        If AccionMovimientoCob = 1 Or AccionMovimientoCob = 2 Then ' Agregar o Actualizar
            If Me.TxtCliente.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado el cliente, Verifica Codigo de Cliente Para Continuar", MsgBoxStyle.Critical, "Cliente Incorrecto para Cotizacion")
                Me.TxtCliente.Focus()
                Exit Sub
            ElseIf Glb_Id_Empresa.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado la Empresa, Favor de Verificar", MsgBoxStyle.Critical, "Empresa Incorrecta")
                Exit Sub
            ElseIf cboSucursal.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado la sucursal, Favor de Verificar", MsgBoxStyle.Critical, "Sucursal Incorrecta")
                Me.cboSucursal.Focus()
                Exit Sub
            ElseIf TxtConcepto.Text.Trim.Length <= 0 Then
                MsgBox("El Campo Concepto es obligatorio", MsgBoxStyle.Critical, "Concepto Incorrecto")
                Me.TxtConcepto.Focus()
                Exit Sub
            ElseIf txtTipoCambio.Text.Length <= 0 Then
                txtTipoCambio.Text = 1
            End If
            If Me.CboCuentas.Text.Trim.Length <= 0 Then
                MsgBox("Debes especificar la Cuenta Bancaria de Registro Cobranza", MsgBoxStyle.Critical, "Cuenta Bancaria de Registro Cobranza")
                Me.CboCuentas.Focus()
                Exit Sub
            ElseIf Me.CboFormaPago.Text.Trim.Length <= 0 Or Len(RTrim(CboFormaPago.SelectedValue)) <= 0 Then
                CboFormaPago.SelectedIndex = 0
                Exit Sub
            End If
        End If
        Dim dblTotalMovimiento As Double
        ' VB array bounds are inclusive, so StrParam(19) has 20 slots, 0 to 19. Modes 1 and 10
        ' fill all of them, while mode 2 fills only 0 to 15 and leaves the rest Nothing.
        Const NumParam As Integer = 19

        Dim StrParam(NumParam) As String

        Const NumParamRel As Integer = 2

        Dim StrParamRel(NumParamRel) As String

        ' The total checked for zero follows the currency: any currency other than MXN uses the
        ' foreign-currency box, so a USD deposit with 0 in the dollars box fails even if the pesos
        ' box holds a value.
        If UCase(Trim(CboMoneda.SelectedValue)) <> "MXN" Then
            dblTotalMovimiento = TxtTotalDepositoDolares.Text
        Else
            dblTotalMovimiento = TxtTotalDepositoPesos.Text
        End If

        If dblTotalMovimiento = 0 Then
            MsgBox("Debes especificar el monto del Registro de Cobranza", MsgBoxStyle.Critical, "Monto Incorrecto")
            Exit Sub
        End If

        ' Each mode builds its own positional layout, and the slot order must match what the
        ' called routine expects, so fields cannot be reordered here alone.
        Select Case AccionMovimientoCob
            Case 1 ' Agregar Registro de Cobro a Cliente
                Dim K_ResultadoAlta(4) As String
                StrParam(0) = Glb_Id_Empresa.Trim
                StrParam(1) = cboSucursal.Text.Trim
                StrParam(2) = Pub_FechayHora_Str(DpFecha.Value, 0)
                StrParam(3) = TxtCliente.Text.Trim
                StrParam(4) = TxtConcepto.Text.Trim.ToUpper
                StrParam(5) = CboBancos.Text
                StrParam(6) = txtNoCtaPago.Text
                StrParam(7) = Trim(txtOperacion.Text)
                StrParam(8) = CboCuentas.SelectedValue
                ' 20.12.2006 Datos Fiscales y de Comprobante
                StrParam(9) = cboUsoCfdi.SelectedValue
                StrParam(10) = txtCveProdServ.Text
                StrParam(11) = CboFormaPago.SelectedValue
                StrParam(12) = CboUnidadVta.Text
                StrParam(13) = Trim(CboMoneda.SelectedValue)
                StrParam(14) = txtTipoCambio.Text
                StrParam(15) = TxtTotalDepositoPesos.Text
                StrParam(16) = TxtTotalDepositoDolares.Text
                StrParam(17) = ""
                StrParam(18) = Pub_FechayHora_Str(dpFContable.Value, 0)

                StrParam(19) = IIf(chkPagoDls.Checked = True, "1", "0")

                ' For inserts, element 2 of the result is the error code (0 means success) and
                ' element 0 carries the key of the new movement.
                K_ResultadoAlta = CLI_SP_InsertaRegistroPago(StrParam)

                If Val(K_ResultadoAlta(2)) = 0 Then
                    txtMovimiento.Text = K_ResultadoAlta(0)

                    MsgBox("El Registro de Cobranza " & Trim(txtMovimiento.Text) & "   Ha Sido Dado De Alta Correctamente", MsgBoxStyle.Information, "Registo Cobranza")

                    ' The related-CFDI list is saved only after the movement exists, because it is
                    ' keyed by the movement number just written to txtMovimiento. A failure here
                    ' is reported but does not undo the insert.
                    StrParamRel = CLI_SP_ActualizaCFDI_Relacionados(dtRelCfdi, txtMovimiento.Text, cboTipoRelacionCFDI.SelectedValue, dtAplicaciones)
                    If Val(StrParamRel(0)) <> 0 Then
                        MsgBox("Error al intentar Relacionar los CFDI de la lista " & Trim(StrParamRel(1)), MsgBoxStyle.Information, "Error CFDI Relacionados")
                    End If

                    Me.Cursor = Cursors.Default

                    ' After a successful insert the form stays in capture and switches to mode 2,
                    ' so the same movement can receive applications or be edited. Exit Sub skips
                    ' the common reset below.
                    FrameArticulos.Enabled = True
                    AccionMovimientoCob = 2

                    ' A new movement has nothing applied, so its pending balance starts at the
                    ' full peso total.
                    TxtImporteXaplicar.Text = TxtTotalDepositoPesos.Text 'Saldo al Dar de Alta el Movimiento

                    Call ActivaControles()
                    Exit Sub

                Else
                    MsgBox("El Registro de Cobranza no pudo ingresarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Registo Cobranza")
                    Exit Sub
                End If

            ' Modification sends a shorter layout that starts with the company and movement key
            ' and puts the bank RFC in slot 11. It asks for confirmation before calling.
            Case 2 ' Modificar Registro de Cobro a Cliente
                Dim K_ResultadoAlta(2) As String

                StrParam(0) = Glb_Id_Empresa.Trim
                StrParam(1) = txtMovimiento.Text.Trim
                StrParam(2) = Me.CboCuentas.SelectedValue
                StrParam(3) = TxtConcepto.Text.Trim.ToUpper
                StrParam(4) = Pub_FechayHora_Str(DpFecha.Value, 0)
                StrParam(5) = CboMoneda.SelectedValue
                StrParam(6) = txtTipoCambio.Text
                StrParam(7) = TxtTotalDepositoPesos.Text
                StrParam(8) = CboFormaPago.SelectedValue
                StrParam(9) = txtNoCtaPago.Text
                StrParam(10) = CboBancos.Text ' Para capturar el banco del deposito
                StrParam(11) = txtRfcBanco.Text ' Para capturar el RFC del deposito

                StrParam(12) = ""

                StrParam(13) = TxtTotalDepositoDolares.Text

                StrParam(14) = Pub_FechayHora_Str(dpFContable.Value, 0)

                StrParam(15) = IIf(chkPagoDls.Checked = True, "1", "0")

                If MsgBox("Deseas Modificar el Registro de Cobranza : " & Trim(txtMovimiento.Text) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = MsgBoxResult.No Then Exit Sub

                K_ResultadoAlta = CLI_SP_ModificaRegistroPago(StrParam)

                ' For modifications the success code is in element 0, unlike inserts and
                ' corrections, which use element 2.
                If Val(K_ResultadoAlta(0)) = 0 Then
                    MsgBox("El Registro de Cobranza " & Trim(txtMovimiento.Text) & "   Ha Sido Modificado Correctamente", MsgBoxStyle.Information, "Registo Cobranza")

                    StrParamRel = CLI_SP_ActualizaCFDI_Relacionados(dtRelCfdi, txtMovimiento.Text, cboTipoRelacionCFDI.SelectedValue, dtAplicaciones)
                    If Val(StrParamRel(0)) <> 0 Then
                        MsgBox("Error al intentar Relacionar los CFDI de la lista " & Trim(StrParamRel(1)), MsgBoxStyle.Information, "Error CFDI Relacionados")
                    End If

                    Me.Cursor = Cursors.Default
                    FrameArticulos.Enabled = True
                    AccionMovimientoCob = 2
                    ' Here the pending balance takes the currency-dependent total, for example 500
                    ' when a USD movement has 500 in the dollars box, rather than the pesos box.
                    TxtImporteXaplicar.Text = dblTotalMovimiento 'Saldo al Dar de Alta el Movimiento

                    ' This branch has no Exit Sub, so control leaves the Select for the common
                    ' reset and a successful modification ends with the form back in consultation
                    ' mode 0.
                    Call ActivaControles()

                Else
                    MsgBox("El Resgitro de Cobranza no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Error al Actualizar Registro")
                    Exit Sub
                End If

            ' The correction layout mirrors the insert layout, except that slot 0 carries the
            ' existing movement key instead of the company.
            Case 10   ' Corregir el Registro de Cobranza relacionado al CFDI
                Dim K_ResultadoAlta(4) As String
                StrParam(0) = txtMovimiento.Text.Trim ' cambia la forma de la relacon que se tenian ( sin el serie folio del CFDI)
                StrParam(1) = cboSucursal.Text.Trim
                StrParam(2) = Pub_FechayHora_Str(DpFecha.Value, 0)
                StrParam(3) = TxtCliente.Text.Trim
                StrParam(4) = TxtConcepto.Text.Trim.ToUpper
                StrParam(5) = CboBancos.Text
                StrParam(6) = txtNoCtaPago.Text
                StrParam(7) = Trim(txtOperacion.Text)
                StrParam(8) = CboCuentas.SelectedValue
                ' 20.12.2006 Datos Fiscales y de Comprobante
                StrParam(9) = cboUsoCfdi.SelectedValue
                StrParam(10) = txtCveProdServ.Text
                StrParam(11) = CboFormaPago.SelectedValue
                StrParam(12) = CboUnidadVta.Text
                StrParam(13) = Trim(CboMoneda.SelectedValue)
                StrParam(14) = txtTipoCambio.Text
                StrParam(15) = TxtTotalDepositoPesos.Text
                StrParam(16) = TxtTotalDepositoDolares.Text
                StrParam(17) = ""
                StrParam(18) = Pub_FechayHora_Str(dpFContable.Value, 0)

                StrParam(19) = IIf(chkPagoDls.Checked = True, "1", "0")

                ' Uses the same result layout as the insert: element 2 is the code and element 0
                ' the movement key, which is written back to txtMovimiento. Related CFDI are not
                ' resaved in this mode.
                K_ResultadoAlta = CLI_SP_CorrigeIngoCFDI_Pago(StrParam)

                If Val(K_ResultadoAlta(2)) = 0 Then
                    txtMovimiento.Text = K_ResultadoAlta(0)

                    MsgBox("El Registro de Cobranza " & Trim(txtMovimiento.Text) & "   Ha Sido Dado De Alta Correctamente", MsgBoxStyle.Information, "Registo Cobranza")

                    Me.Cursor = Cursors.Default

                    Call ActivaControles()

                Else
                    MsgBox("El Registro de Cobranza no pudo ingresarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Registo Cobranza")
                    Exit Sub
                End If

        End Select

        ' Common exit for successful modifications and corrections. Mode 0 must be set before
        ' ResetTABS so that it selects the consultation tab.
        AccionMovimientoCob = 0
        Call Reset()
        Call ActivaAcciones()
        Call DesActivaOpciones()
        Call DesActivaControles()
        Call ResetTABS()

    End Sub
    ''' <summary>
    ''' Loads client data when the client code loses focus, but only while adding or modifying. The
    ''' branch in cboSucursal is passed along with the code, so the branch should be chosen first.
    ''' </summary>
    Private Sub txtCliente_LostFocus(sender As Object, e As EventArgs) Handles TxtCliente.LostFocus

        If TxtCliente.Text.Trim.Length > 0 Then

            If AccionMovimientoCob = 1 Or AccionMovimientoCob = 2 Then
                ' This call comes before CargaDatosCliente because that routine reads
                ' Glb_iExisteCliente and the other client globals.
                CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(Me.TxtCliente.Text))
                Call CargaDatosCliente()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Copies the client globals into the capture fields when Glb_iExisteCliente is 1. Any other
    ''' value clears the form through Reset, which also wipes fields typed so far.
    ''' </summary>
    Private Sub CargaDatosCliente()

        On Error GoTo ErrorS

        If Glb_iExisteCliente = 1 Then
            TxtNombreCliente.Text = Glb_NombreCliente

            TxtRfcCliente.Text = Glb_RfcCliente
            txtEstatusCliente.Text = Glb_EstatusCliente

            ' The CFDI use combo is set from Glb_c_MetodoDePagoCliente, and the payment form combo
            ' from Glb_c_FormaDePagoCliente.
            cboUsoCfdi.SelectedValue = Glb_c_MetodoDePagoCliente

            CboFormaPago.SelectedValue = Glb_c_FormaDePagoCliente

            Glb_iExisteCliente = 1
        Else
            Reset()
        End If

        Exit Sub

ErrorS:

        MsgBox(Err.Number.ToString() & Err.Description)

    End Sub

    ''' <summary>
    ''' Abandons any capture: it refreshes the list, returns to mode 0, resets fields and tabs and
    ''' re-enables exit. CmdAceptar_Click also calls it to refuse saving a movement that has
    ''' applications.
    ''' </summary>
    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click

        Call RellenaGrid()

        AccionMovimientoCob = 0
        Call ActivaAcciones()
        Call DesActivaOpciones()
        Call DesActivaControles()
        Call Reset()
        Call ResetTABS()
        CmdSalir.Enabled = True

        Me.Text = My.Application.Info.ProductName & " Consulta de Documentos de Clientes "

    End Sub
    ''' <summary>
    ''' With Resume Next, the client code is still copied from Glb_IdCliente and reloaded even if
    ''' the selector dialog raises an error.
    ''' </summary>
    Private Sub BtnBuscarArticulo_Click(sender As Object, e As EventArgs)

        On Error Resume Next

        frmSelCliente.ShowDialog()

        TxtCliente.Text = Glb_IdCliente

        Call CargaDatosCliente()
    End Sub
    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        ' With Resume Next, a failed search still copies Glb_IdCliente and reloads the client
        ' data; a failed load of that data stops before the form is filled.
        On Error Resume Next

        If AccionMovimientoCob = 1 Or AccionMovimientoCob = 2 Then

            ' The selector is preset to validate against the current branch and to list all
            ' statuses before it is shown modally.
            frmSelCliente.chkValidaSucursal.Checked = True
            frmSelCliente.cmbEstatus.Text = "TODOS"
            frmSelCliente.txtId_Sucursal.Text = Trim(cboSucursal.Text)
            frmSelCliente.ShowDialog()

            ' When the client cannot be loaded for that branch, the handler stops before
            ' TxtCliente changes, so the previous client stays.
            If Not CargaClientexSucursal(Trim(cboSucursal.Text), Trim(Glb_IdCliente)) Then Exit Sub
            Me.TxtCliente.Text = Glb_IdCliente

            Call CargaDatosCliente()
        End If

    End Sub

    ''' <summary>
    ''' Handles clicks on the movement list: the action column updates or cancels the movement, and
    ''' the policy columns open the accounting policy viewer.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

        On Error GoTo ErrorS
        Dim StrMovimiento As String
        Dim K_Mov_Pago(4) As String
        Dim i_Fila As Integer

        i_Fila = e.RowIndex


        ' Header clicks have RowIndex -1 and are ignored.
        If i_Fila >= 0 Then

            StrMovimiento = Grid.Rows(i_Fila).Cells("ColMovimiento").Value

            ' The stored status, authorization and action are read for any click on a data row:
            ' element 1 is the status, 3 the authorization flag and 4 the action. The action is
            ' then replaced by the clicked cell's value.
            K_Mov_Pago = DameEstatusCLI_EdoCta(StrMovimiento)

            EstatusMovimientoCob = K_Mov_Pago(1)
            sAutorizado = K_Mov_Pago(3)
            sAccion = K_Mov_Pago(4)

            If Grid.CurrentCell.RowIndex <= (Grid.Rows.Count - 1) And Grid.Rows.Count >= 1 Then

                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then

                    sAccion = CStr(Grid.Rows(i_Fila).Cells("ColAccion").Value)

                    Select Case sAccion

                        Case "ACTUALIZAR"

                            If MsgBox("¿Deseas Actualizar el registro de Cobranza " & StrMovimiento & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Actualizar Movimiento") = MsgBoxResult.No Then Exit Sub

                            Call Glb_cnnServer.Dispose()

                            ' Element 0 of the returned array is 0 when the update succeeded, and
                            ' the grid is reloaded only then.
                            If CLI_SP_ActualizaRegCobranza(StrMovimiento.Trim)(0) = 0 Then
                                MsgBox("El Registro de Cobranza se ha actualizado " & StrMovimiento & " satisfactoriamente ", MsgBoxStyle.Information, "Registro Actualizado ")
                                Call RellenaGrid()
                            Else
                                MsgBox("Ha ocurrido un error al intentar actualiza el Registro de Cobranza : " & StrMovimiento.Trim, MsgBoxStyle.Exclamation, "Operacion Cancelada ")
                            End If

                        Case "CANCELAR"

                            ' Cancellation is carried out only for movements already updated
                            ' ("ACTUALIZAD") and authorized ("SI"). Any other combination ignores
                            ' the click without a message.
                            If UCase(Trim(EstatusMovimientoCob)) = "ACTUALIZAD" And UCase(Trim(sAutorizado)) = "SI" Then

                                If MsgBox("Deseas Cancelar el Movimiento de Cobranza : " & Trim(StrMovimiento) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = MsgBoxResult.No Then Exit Sub

                                Dim bCancela As Boolean

                                ' When EsCancelacionMesAnterior is True, the _PP variant is used.
                                ' Both return True on success, and a False result shows no
                                ' message.
                                If EsCancelacionMesAnterior(StrMovimiento.Trim) = True Then

                                    bCancela = CLI_SP_CancelaRegistroCobranza_PP(StrMovimiento.Trim, "")

                                Else

                                    bCancela = CLI_SP_CancelaRegistroCobranza(StrMovimiento.Trim, "")

                                End If

                                If bCancela = True Then
                                    MsgBox("El movimiento " + StrMovimiento.Trim + " se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
                                    Call RellenaGrid()
                                End If

                            End If

                    End Select

                End If

            Else
                ' When the current-cell test fails, the policy columns below are not checked
                ' either.
                Exit Sub
            End If


            ' Validar que columna esta activa a partir del RowIndex
            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then

                ' Either policy column opens the same viewer. The cell is read from the current
                ' row, and an empty value ends the handler.
                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                    sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                Else
                    sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)
                End If

                If Trim(sPoliza) = "" Then Exit Sub


                frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                frmVerCtbPoliza.TxtPoliza.Text = sPoliza
                frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                ' The viewer opens modally in CONSULTA mode for the global company. Afterwards the
                ' default instance is closed and set to Nothing, so the next click gets a fresh
                ' form.
                frmVerCtbPoliza.ShowDialog()

                frmVerCtbPoliza.Close()
                frmVerCtbPoliza = Nothing

            End If

        End If

        Exit Sub

ErrorS:
        ' Any runtime error in the handler, such as a null cell in a policy column, ends here with
        ' its description and number.
        MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error " & Err.Number.ToString())
    End Sub

    ''' <summary>
    ''' Fills the consultation filter from the selector's globals and moves focus to the refresh
    ''' button. Resume Next keeps going even when the dialog fails.
    ''' </summary>
    Private Sub BtnBuscaClienteConsulta_Click(sender As Object, e As EventArgs) Handles BtnBuscaClienteConsulta.Click
        On Error Resume Next

        frmSelCliente.ShowDialog()

        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

#End Region

#Region "Funciones y Procedimientos"
    ''' <summary>
    ''' Sets iSelectTab before switching so that SSTab_Selecting lets this one change through. Modes
    ''' 1 to 4 and 10 show the capture tab, mode 0 the consultation tab, and any other value leaves
    ''' the tab as it is.
    ''' </summary>
    Public Sub ResetTABS()
        If AccionMovimientoCob = 1 Or AccionMovimientoCob = 2 Or AccionMovimientoCob = 3 Or AccionMovimientoCob = 4 Or AccionMovimientoCob = 10 Then ' 05.Oct2007, Si es la correccion de movimiento de CFDI, no sobra esta validacion
            iSelectTab = 1
            Me.SSTab.SelectTab(TabCaptura)
        ElseIf AccionMovimientoCob = 0 Then
            iSelectTab = 1
            Me.SSTab.SelectTab(TabConsulta)
        End If
    End Sub
    ''' <summary>
    ''' Resolves the consultation client's name on leaving the field. An empty code clears the name,
    ''' and errors are skipped by Resume Next.
    ''' </summary>
    Private Sub TxtClienteConsulta_LostFocus(sender As Object, e As EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            CLI_SP_TraerDatosxCliente(Me.TxtClienteConsulta.Text)
            TxtNombreClienteConsulta.Text = Glb_NombreCliente
        Else
            TxtNombreClienteConsulta.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' The flag allows one tab change and is cleared when it is used. A change without the flag
    ''' set, including the user's clicks on the tabs, is cancelled.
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
    ''' Reformats the peso total as currency and derives the foreign amount from the exchange rate,
    ''' so 1,000 pesos at a rate of 20 gives 50. A rate that is non-numeric or 0 leaves the foreign
    ''' box untouched.
    ''' </summary>
    Private Sub TxtTotalDeposito_LostFocus(sender As Object, e As EventArgs) Handles TxtTotalDepositoPesos.LostFocus
        If Me.TxtTotalDepositoPesos.Text.Trim.Length > 0 Then
            TxtTotalDepositoPesos.Text = FormatCurrency(TxtTotalDepositoPesos.Text)
            'MULTIMONEDA 
            If IsNumeric(txtTipoCambio.Text) AndAlso CDbl(txtTipoCambio.Text) <> 0 Then
                TxtTotalDepositoDolares.Text = FormatCurrency(CDbl(TxtTotalDepositoPesos.Text) / CDbl(txtTipoCambio.Text))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the application form for this movement only when it still has balance to apply, then
    ''' reloads totals and grids to reflect what the form applied.
    ''' </summary>
    Private Sub btnAplicar_Click(sender As Object, e As EventArgs) Handles btnAplicar.Click
        On Error GoTo ErrorS
        ' A blank or non-numeric balance makes CDbl throw, which reaches the error handler instead
        ' of this message.
        If CDbl(TxtImporteXaplicar.Text) <= 0 Then
            MsgBox("El movimiento no cuanta con saldo para realizar una aplicacion ", MsgBoxStyle.Exclamation, "Aplicacion de Saldos")
            Exit Sub
        End If

        frmCliAplicacion.txtSucursal.Text = cboSucursal.Text
        frmCliAplicacion.TxtCveMovimiento.Text = txtMovimiento.Text.Trim
        frmCliAplicacion.txtCliente.Text = TxtCliente.Text
        frmCliAplicacion.txtOpcion.Text = "CAPTURA"
        frmCliAplicacion.ShowDialog()
        Call ActualizaDatosMovimientoCobranza(txtMovimiento.Text.Trim)

        Exit Sub
ErrorS:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error " & Err.Number.ToString())
    End Sub
    ''' <summary>
    ''' Reverses the selected application row; the movement and line number identify it for
    ''' SP_Desaplicar_TesoCaptura.
    ''' </summary>
    Private Sub btnDesaplicar_Click(sender As Object, e As EventArgs) Handles btnDesaplicar.Click
        On Error GoTo ErrorS
        Dim sMovimiento As String
        Dim iNumero As Integer

        ' With no current row, CurrentRow is Nothing and the error handler reports it.
        sMovimiento = GridAplicaciones.CurrentRow.Cells("ColMovimientoApl").Value.ToString.Trim
        iNumero = CType(GridAplicaciones.CurrentRow.Cells("colNumero").Value, Integer)

        ' Rows already cancelled are rejected before SP_Desaplicar_TesoCaptura is called.
        If CStr(GridAplicaciones.CurrentRow.Cells("Estatus").Value).Trim.ToUpper = "CANCELADO" Then
            MsgBox("El movimiento de aplicacion ya tiene un estatus de cancelado", MsgBoxStyle.Exclamation, "Cancelar Movimiento de Aplicacion")
            Exit Sub
        End If

        If SP_Desaplicar_TesoCaptura(sMovimiento.Trim, iNumero) = True Then
            MsgBox("La aplicacion de saldos a sido aplicada satisfactoriamente ", MsgBoxStyle.Information, "Actualizacion de Cotizacion")
        End If

        ' The grids and totals are refreshed even when the reversal returned False.
        Call RellenaGridDetalle(txtMovimiento.Text.Trim)
        Call RellenaGridPoliza(lblPoliza.Text)
        Call ActualizaDatosMovimientoCobranza(MovimientoCob)
        Exit Sub
ErrorS:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error " & Err.Number.ToString())
    End Sub

    ''' <summary>
    ''' Reloads the totals, applied amount and policy of one movement from CLI_EdoCta, then
    ''' refreshes the detail and policy grids. It returns True and sets iOpcEx1 to 1 only when the
    ''' movement was found.
    ''' </summary>
    Public Function ActualizaDatosMovimientoCobranza(ByVal MovimientoCob As String) As Boolean
        On Error GoTo ErrorS
        iOpcEx1 = 0
        Dim Ador As SqlClient.SqlDataReader
        Dim Comm As SqlClient.SqlCommand

        Dim Consulta As String = ""

        Consulta = " Select s.poliza,S.Total_mn,S.Total_ext,S.Total,"
        ' Aplicado adds each active (estatus 1) application naming this document in cve_aplico.
        ' Abonos count positive, and cargos are subtracted only on rows whose Parcialidad is 0; a
        ' null Parcialidad is treated as -1, so its cargo is ignored. Example: abonos 300 and 200
        ' plus a Parcialidad 0 row with cargo 50 give 450.
        Consulta = Consulta & " (Select CoalEsce (Sum(CoalEsce(abono,0) - Case When CoalEsce(Parcialidad,-1)=0 Then CoalEsce(cargo,0) Else 0 End),0) From CLIAPLICACION     Where cve_aplico=s.Cve_Documento and estatus=1) As Aplicado    "
        Consulta = Consulta & " From CLI_EdoCta S    "
        Consulta = Consulta & " Where s.id_empresa=@IdEmpresa"
        Consulta = Consulta & " And s.Cve_Documento =@Movimiento"

        ' Both values are passed as parameters, and a Nothing movement key is sent as an empty
        ' string.
        Comm = New SqlClient.SqlCommand(Consulta, Glb_cnnServer)
        Comm.Parameters.AddWithValue("@IdEmpresa", Glb_Id_Empresa.ToString.Trim)
        Comm.Parameters.AddWithValue("@Movimiento", If(MovimientoCob, ""))
        Ador = Comm.ExecuteReader

        ActualizaDatosMovimientoCobranza = False
        If Ador.HasRows = True Then
            ' If more than one row comes back, the last one read sets the boxes.
            While Ador.Read
                TxtTotalDepositoPesos.Text = CDbl(Ador.Item("Total_mn"))
                TxtTotalDepositoDolares.Text = CDbl(Ador.Item("Total_ext"))
                TxtImporteAplicado.Text = CDbl(Ador.Item("Aplicado"))
                ' The pending balance is Total minus Aplicado, for example 1,000 - 450 = 550. It
                ' is computed from the Total column rather than from Total_mn or Total_ext.
                TxtImporteXaplicar.Text = CDbl(Ador.Item("Total")) - CDbl(Ador.Item("Aplicado"))
                lblPoliza.Text = Ador.Item("Poliza").ToString.Trim.ToUpper

            End While
            ActualizaDatosMovimientoCobranza = True
            iOpcEx1 = 1
            ' The panel turns light green only when the movement's status box reads ACTUALIZAD.
            If UCase(txtEstatus.Text) <> "ACTUALIZAD" Then
                FrameVenta.BackColor = Color.White
            Else
                FrameVenta.BackColor = Color.LightGreen
            End If

            ' These grid refreshes happen only when the movement was found; otherwise the previous
            ' grids stay on screen.
            RellenaGridDetalle(MovimientoCob)
            RellenaGridPoliza(lblPoliza.Text)
        End If
        Ador.Close()
        Ador = Nothing

        Exit Function
ErrorS:
        ' The reader may not exist yet if the error happened before ExecuteReader, hence the
        ' Nothing check before closing it.
        If Ador IsNot Nothing AndAlso Not Ador.IsClosed Then Ador.Close()
        Ador = Nothing
        ActualizaDatosMovimientoCobranza = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( ActualizaDatosMovimientoCobranza )")
        Exit Function
    End Function


#End Region

End Class
