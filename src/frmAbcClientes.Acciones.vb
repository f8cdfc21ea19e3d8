' Handles the button and grid actions of the client catalogue form, driven by the shared mode
' value AccionClientes: 1 new, 2 modify, 3 consult, 4 delete, 5 credit limit. The New, Modify and
' Consult buttons and the credit column set the mode, load the selected client through
' TraerDatosCliente and switch control groups on or off. cmdAceptar then validates according to
' the mode, packs the fields into a positional string array and calls the insert, modify or credit
' stored-procedure wrapper. After that, it and cmdCancela return the form to its index state. Tab
' changes pass through a one-shot gate: ResetTABS raises iSelectTab before switching and
' SStab_Selecting consumes it. Supervisor approval and client lookups come back through shared
' globals.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports ThoughtWorks.QRCode.Codec
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports lib_q.Consultas
Imports lib_q
Imports lib_r

Partial Public Class frmAbcClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enters insert mode. ResetTABS relies on AccionClientes already being 1 so it opens
    ''' TabGeneral. Segment and channel text are blanked, so cmdAceptar's list-selection check
    ''' forces a fresh choice.
    ''' </summary>
    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        AccionClientes = 1
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        ResetTABS()
        CmbEstado.SelectedIndex = 0
        cmbEstatus.SelectedIndex = 0
        cmb_Segmento.Text = ""
        cmb_Canal.Text = ""
        txtNombre.Focus()
        Me.Text = My.Application.Info.ProductName + " ( Registrar Nuevo Cliente )"
    End Sub

    ''' <summary>
    ''' Loads the client on the grid's current row for editing, and nothing changes if
    ''' TraerDatosCliente fails. The id box is disabled because its value is sent as the key in
    ''' Sql(27). Salir stays disabled until cmdAceptar or cmdCancela re-enables it, so the form
    ''' cannot be closed in the middle of an edit.
    ''' </summary>
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If Grid.Rows.Count() < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionClientes = 2
        CodCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColIdCliente").Value.ToString
        If TraerDatosCliente(CodCliente) Then
            ActivaControles()
            txtCliente.Enabled = False
            ResetTABS()
            ActivaOpciones()
            DesActivaAcciones()
            Me.Text = My.Application.Info.ProductName + " ( Modificar Informacion del Cliente )"
            cmdSalir.Enabled = False
        Else
            MsgBox("El Cliente : " + Trim(CodCliente) + " No Ha Sido Localizado, Refresca Los Datos", MsgBoxStyle.Critical, "Proveedor no Localizado")
        End If


    End Sub

    ''' <summary>
    ''' Performs the same load as modify but with controls disabled, giving a read-only view.
    ''' cmdAceptar in mode 3 skips every check and save and only resets the form.
    ''' </summary>
    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click
        If Grid.Rows.Count() <= 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionClientes = 3
        CodCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColIdCliente").Value.ToString
        If TraerDatosCliente(CodCliente) Then
            DesActivaControles()
            ResetTABS()
            ActivaOpciones()
            DesActivaAcciones()
            Me.Text = My.Application.Info.ProductName + " ( Consultando Cliente )"
        Else
            MsgBox("El Cliente : " + Trim(CodCliente) + " No Ha Sido Localizado, Refresca Los Datos", MsgBoxStyle.Critical, "Proveedor no Localizado")
        End If
    End Sub

    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        If Grid.Rows.Count() < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionClientes = 4
        CodCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColIdCliente").Value.ToString
        ' After confirmation, opens the supervisor dialog with the permission key ELIMINA_CLIENTE,
        ' and its answer arrives in the shared Supervisor flag.
        If MsgBox("Deseas Eliminar El Cliente ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then

            frmSupervisor.txtPermisoAutorizacion.Text = "ELIMINA_CLIENTE"
            frmSupervisor.ShowDialog()
            If Supervisor = "SI" Then
                ' Resetting the flag consumes the grant, so the next protected action needs a
                ' fresh authorization.
                Supervisor = "NO"
            Else
                MsgBox("No Tienes Permiso de Eliminar Cliente", MsgBoxStyle.Critical, "Permiso Denegado")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks the delivery-branch fields in a fixed order and reports only the first empty one. It
    ''' returns True only when every check passes. cmdAceptar calls it just for new clients, after
    ''' the main-address checks have passed.
    ''' </summary>
    Public Function ValidaInfoSucursal() As Boolean
        ValidaInfoSucursal = False
        If Len(Trim(cmbsucursal.Text)) <= 0 Then
            MsgBox("Debe especificar la Sucursal a la que pertenece el cliente.", vbInformation, "Error ")
        ElseIf Len(Trim(txtDireccionS.Text)) <= 0 Then
            MsgBox("El Campo Direccion de Entrega es obligatorio  ", vbInformation, "Informacion incompleta ")
        ElseIf Len(Trim(CmbColoniaS.Text)) <= 0 Then
            MsgBox("El Campo Colonia de Entrega es obligatorio  ", vbInformation, "Informacion incompleta ")
        ElseIf Len(Trim(txtCodigoPostalS.Text)) <= 0 Then
            MsgBox("El Campo CPostal de Entrega es obligatorio  ", vbInformation, "Informacion incompleta ")
        ElseIf Len(Trim(CmbCiudadS.Text)) <= 0 Then
            MsgBox("El Campo Ciudad de Entrega es obligatorio  ", vbInformation, "Informacion incompleta ")
        ElseIf Len(Trim(CmbEstadoS.Text)) <= 0 Then
            MsgBox("El Campo Estado de Entrega es obligatorio  ", vbInformation, "Informacion incompleta ")
        ElseIf Len(RTrim(txtCodigoPostalS.Text)) <= 0 Then
            MsgBox("El Codigo Postal de Entrega es Obligatorio", vbCritical, "Codigo Postal Incorrecto")
            txtCodigoPostalS.Focus()
        ElseIf Len(Trim(CmbPaisS.Text)) <= 0 Then
            MsgBox("El Campo Pais de Entrega es obligatorio  ", vbInformation, "Informacion incompleta ")
        ElseIf Len(Trim(txtNumExteriorS.Text)) <= 0 Then
            MsgBox("El Campo Numero Exterior es obligatorio ", vbInformation, "Informacion incompleta ")
        Else
            ValidaInfoSucursal = True
        End If


    End Function

    ''' <summary>
    ''' Commits whatever the current mode is. A blank credit limit and term default to zero for
    ''' modes 1, 2 and 5, so the later IIf on txtLimite only matters in other modes.
    ''' </summary>
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If AccionClientes = 1 Or AccionClientes = 2 Or AccionClientes = 5 Then
            If txtLimite.Text.Trim.Length <= 0 Then
                txtLimite.Text = FormatCurrency(0)
            End If
            If TxtPlazo.Text.Trim.Length <= 0 Then
                TxtPlazo.Text = 0
            End If
        End If
        If AccionClientes = 1 Or AccionClientes = 2 Then
            If Len(Trim(txtNombre.Text)) <= 0 Then
                MsgBox("El Campo Nombre es obligatorio  ", vbInformation, "Informacion incompleta ")
                Exit Sub
            End If
            ' Unlike the other checks, an empty RFC is reported but not fatal: a fixed RFC value
            ' is filled in and saving continues.
            If Len(Trim(TxtRfc.Text)) <= 0 Then
                MsgBox("El Campo Rfc es obligatorio  ", vbInformation, "Informacion incompleta ")
                TxtRfc.Text = "XAXX010101000"
            End If
            If Len(Trim(txtDireccion.Text)) <= 0 Then
                MsgBox("El Campo Direccion es obligatorio  ", vbInformation, "Informacion incompleta ")
                Exit Sub
            End If
            If Len(Trim(CmbColonia.Text)) <= 0 Then
                MsgBox("El Campo Colonia es obligatorio  ", vbInformation, "Informacion incompleta ")
                Exit Sub
            End If
            If Len(Trim(txtCodigoPostal.Text)) <= 0 Then
                MsgBox("El Campo CPostal es obligatorio  ", vbInformation, "Informacion incompleta ")
                Exit Sub
            End If
            If Len(Trim(CmbCiudad.Text)) <= 0 Then
                MsgBox("El Campo Ciudad es obligatorio  ", vbInformation, "Informacion incompleta ")
                Exit Sub
            End If
            If Len(Trim(CmbEstado.Text)) <= 0 Then
                MsgBox("El Campo Estado es obligatorio  ", vbInformation, "Informacion incompleta ")
                Exit Sub
            End If
            If Len(RTrim(txtCodigoPostal.Text)) <= 0 Then
                MsgBox("El Codigo Postal es Obligatorio", vbCritical, "Codigo Postal Incorrecto")
                txtCodigoPostal.Focus()
                Exit Sub
            End If
            If Len(Trim(CmbPais.Text)) <= 0 Then
                MsgBox("El Campo Pais es obligatorio  ", vbInformation, "Informacion incompleta ")
                Exit Sub
            End If

            ' A tax registration id is required only when the selected country value, trimmed and
            ' upper-cased, is not MEX. For example, a value of USA with an empty box stops here.
            If UCase(Trim(CmbPais.SelectedValue)) <> "MEX" And
               Len(Trim(txtNumRegIdTrib.Text)) <= 0 Then
                MsgBox("El Campo NumRegIdTrib es obligatorio ", vbInformation, "Informacion incompleta ")
                Exit Sub
            End If

            ' An empty exterior number is replaced with SN instead of being rejected.
            If Len(Trim(txtNumExterior.Text)) <= 0 Then
                txtNumExterior.Text = "SN"
            End If
            If Len(Trim(Cbo_RegimenFiscal.Text)) <= 0 Then
                MsgBox("El Campo Regimen Fiscal es obligatorio  ", vbInformation, "Informacion incompleta ")
                Exit Sub
            End If

            If Len(Trim(cboFormaPago.Text)) <= 0 Then
                MsgBox("El Campo Forma Pago es obligatorio", vbInformation, "Informacion incompleta ")
                cboFormaPago.Select()
                Exit Sub
            End If

            If Len(Trim(CboMetodoPago.Text)) <= 0 Then
                MsgBox("El Campo Metodo Pago es obligatorio", vbInformation, "Informacion incompleta ")
                CboMetodoPago.Select()
                Exit Sub
            End If

            If Len(Trim(CboLista.Text)) <= 0 Then
                MsgBox("El Campo Lista Precio es obligatorio", vbInformation, "Informacion incompleta ")
                CboLista.Select()
                Exit Sub
            End If

            ' SelectedIndex -1 catches text typed into the combos that matches no list item, so
            ' segment and channel must be picked from the lists.
            If cmb_Segmento.SelectedIndex = -1 Or cmb_Canal.SelectedIndex = -1 Or cmb_Segmento.Text.Length <= 0 Or cmb_Canal.Text.Length <= 0 Then
                MsgBox("El Segmento y Canal es obligatorio, contacte a su vendedor para que se proporcione la información. ", vbInformation, "Informacion incompleta ")
                Exit Sub
            End If

        End If


        ' Positional parameter array for the stored-procedure wrappers. Its index order is what
        ' CLI_SP_InsertaCliente, CLI_SP_ModificaCliente and CLI_SP_AsignaCredito read, and the
        ' same array is built for every mode.
        Dim Sql(42) As String
        Dim Parametros_Out(4) As String
        Dim Datos_Out(2) As String

        Sql(0) = Glb_Id_Empresa.Trim()
        Sql(1) = Trim(txtNombre.Text)
        Sql(2) = Trim(TxtRfc.Text)
        Sql(3) = Trim(txtNumRegIdTrib.Text)
        Sql(4) = CmbPais.SelectedValue
        Sql(5) = CmbEstado.Text
        Sql(6) = CmbCiudad.Text
        Sql(7) = CmbColonia.Text
        Sql(8) = txtDireccion.Text
        Sql(9) = txtEntreCalles.Text
        Sql(10) = txtCodigoPostal.Text
        Sql(11) = Trim(txtNumExterior.Text)
        Sql(12) = Trim(txtNumInterior.Text)
        Sql(13) = CboLista.SelectedValue
        Sql(14) = TxtPlazo.Text
        Sql(15) = IIf(Len(txtLimite.Text) = 0, 0, txtLimite.Text)
        Sql(16) = CboDiaConsulta.Text
        Sql(17) = CboDiaRevision.Text
        Sql(18) = CboDiaPago.Text
        ' Times are sent as 24-hour text, so 2:30 PM becomes 14:30 and 9:05 AM becomes 09:05.
        Sql(19) = Format(hr_ini.Value, "HH:mm")
        Sql(20) = Format(hr_fin.Value, "HH:mm")
        Sql(21) = Format(hc_ini.Value, "HH:mm")
        Sql(22) = Format(hc_fin.Value, "HH:mm")
        ' The checkbox is sent as 1 when checked and 0 otherwise.
        Sql(23) = IIf(chk_UsaIvaFrontera.Checked, 1, 0)
        Sql(24) = CboMetodoPago.SelectedValue
        Sql(25) = cboFormaPago.SelectedValue
        Sql(26) = txtCtaBancaria.Text
        Sql(27) = Trim(txtCliente.Text) 'IdCliente
        Sql(28) = Trim(cboUsoCFDI.SelectedValue) 'USOCFDI
        'Datos sucursal
        Sql(29) = Trim(cmbsucursal.Text)
        Sql(30) = Trim(txtDireccionS.Text)
        Sql(31) = Trim(CmbPaisS.SelectedValue)
        Sql(32) = Trim(CmbColoniaS.Text)
        Sql(33) = Trim(txtCodigoPostalS.Text)
        Sql(34) = Trim(CmbCiudadS.Text)
        Sql(35) = Trim(CmbEstadoS.Text)
        Sql(36) = Trim(txtCodigoPostalS.Text)
        Sql(37) = Trim(txtNumExteriorS.Text)
        Sql(38) = Trim(txtNumInteriorS.Text)
        'Datos fiscales

        Sql(39) = Trim(Cbo_RegimenFiscal.SelectedValue)
        Sql(40) = Trim(cmb_Segmento.Text)
        Sql(41) = Trim(cmb_Canal.Text)

        ' Modes 3 and 4 match no case here, so they go straight to the reset below.
        Select Case AccionClientes
            Case 1
                ' A failed branch validation jumps to label b. That skips the reset, so the form
                ' stays in insert mode with the entered data.
                If ValidaInfoSucursal() = False Then GoTo b
                ' The insert wrapper returns the new client id in element 0 and a status in
                ' element 1, with zero meaning success. The modify and credit wrappers put their
                ' status in element 0.
                Parametros_Out = CLI_SP_InsertaCliente(Sql)
                If Val(Parametros_Out(1)) = 0 Then
                    txtCliente.Text = Parametros_Out(0)
                    MsgBox("El Cliente  " + Trim(txtCliente.Text) + "   Ha Sido Dado De Alta Correctamente", MsgBoxStyle.Information, "Insertar Cliente")
                Else
                    MsgBox("El Cliente no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", vbInformation, "Insertar Cliente")
                    Exit Sub
                End If
            Case 2
                ' Answering No here still falls through to the reset below, which leaves edit mode
                ' without saving.
                If MsgBox("Desea guardar los cambios del cliente : " + Trim(txtCliente.Text) + " " + UCase(txtNombre.Text) + " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then
                    Parametros_Out = CLI_SP_ModificaCliente(Sql)
                    If Val(Parametros_Out(0)) = 0 Then
                        MsgBox("El Cliente " + Trim(txtCliente.Text) + "  se ha modificado satisfactoriamente", MsgBoxStyle.Information, "Modificar Cliente")
                    Else
                        MsgBox("El Cliente no se modifico verifique informacion  ", vbInformation, "Error al modificar Cliente")
                        Exit Sub
                    End If

                End If
            Case 5 'Limite de credito
                ' Credit mode sends the same full array, and only the wrapper called differs from
                ' modify.
                If MsgBox("Desea Actualizar la informcion de Credito del Cliente : " + Trim(txtCliente.Text) + " " + UCase(txtNombre.Text) + " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then
                    Parametros_Out = CLI_SP_AsignaCredito(Sql)
                    If Val(Parametros_Out(0)) = 0 Then
                        MsgBox("Los datos de Credito del Cliente " + Trim(txtCliente.Text) + "  se ha modificado satisfactoriamente", MsgBoxStyle.Information, "Modificar Cliente")
                    Else
                        MsgBox("Los datos de Credito de  Cliente no se actualizaron verifique informacion  ", vbInformation, "Error al modificar Cliente")
                        Exit Sub
                    End If

                End If
        End Select

        ' Shared tail for a successful save, a declined confirmation, or modes 3 and 4. It clears
        ' the fields and restores the action buttons. It sets the mode to Ninguno before ResetTABS
        ' so the index tab is shown, then reloads the grid.
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        AccionClientes = NetEnum.AccionFormulario.Ninguno
        ResetTABS()
        RellenaGrid()
        cmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName + " Catalogo de Clientes "

' Target of the branch-validation jump. It ends the handler with the form state untouched.
b:
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Shows the cancel notice for every listed mode but not for 3 (consult), which changes
    ''' nothing. It then does the same reset as a completed save, except that the grid is not
    ''' reloaded.
    ''' </summary>
    Private Sub cmdCancela_Click(sender As Object, e As EventArgs) Handles cmdCancela.Click
        Select Case AccionClientes
            Case 1, 2, 4 To 7
                MsgBox("Accion Cancelada", vbExclamation, "Cancelar")  'Mensaje Cancelar
        End Select
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        AccionClientes = NetEnum.AccionFormulario.Ninguno
        ResetTABS()
        cmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName + " Catalogo de Clientes "
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets typing replace the previous id.
    ''' </summary>
    Private Sub TxtClienteConsulta_GotFocus(sender As Object, e As EventArgs) Handles TxtClienteConsulta.GotFocus
        TxtClienteConsulta.SelectionStart = 0
        TxtClienteConsulta.SelectionLength = Len(TxtClienteConsulta.Text)
    End Sub
    ''' <summary>
    ''' Looks up the typed id when focus leaves the box and then reads the name from
    ''' Glb_NombreCliente. Any runtime error is suppressed by On Error Resume Next, and an empty id
    ''' just clears the name.
    ''' </summary>
    Private Sub TxtClienteConsulta_LostFocus(sender As Object, e As EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length <= 0 Then
            txtNombreClienteConsulta.Text = ""
            Exit Sub
        Else
            CLI_SP_TraerDatosxCliente(Trim(TxtClienteConsulta.Text))
            txtNombreClienteConsulta.Text = Glb_NombreCliente
        End If
    End Sub

    Private Sub TxtFiltroNombre_GotFocus(sender As Object, e As EventArgs) Handles TxtFiltroNombre.GotFocus
        TxtFiltroNombre.SelectionStart = 0
        TxtFiltroNombre.SelectionLength = Len(TxtFiltroNombre.Text)
    End Sub
    ''' <summary>
    ''' Moves to the tab that matches the mode: TabGeneral for modes 1 to 5 and TabIndice for
    ''' Ninguno. iSelectTab is set to 1 first because SStab_Selecting cancels any tab change unless
    ''' that flag is raised. A mode that matches neither branch leaves the tab as it is.
    ''' </summary>
    Public Sub ResetTABS()
        If AccionClientes = 1 Or AccionClientes = 2 Or AccionClientes = 3 Or AccionClientes = 4 Or AccionClientes = 5 Then
            iSelectTab = 1
            SStab.SelectTab(TabGeneral)
        ElseIf AccionClientes = NetEnum.AccionFormulario.Ninguno Then
            iSelectTab = 1
            SStab.SelectTab(TabIndice)
        End If
    End Sub

    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel") = vbYes Then
            ' The wait cursor is shown only around the export call.
            Me.Cursor = Cursors.WaitCursor
            Call Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the name of the clicked column to open contacts, credit editing, bank accounts
    ''' or the status change, each working on the current row's client. The contacts and credit
    ''' names are compared case-insensitively, while bank accounts and status are compared exactly.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        Dim IdCliente As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColIdCliente").Value
        Dim NombreCliente As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNombre").Value
        If Grid.Rows.Count > 0 Then
            If Trim(UCase(Grid.Columns(Grid.CurrentCell.ColumnIndex).Name)) = "COLCONTACTOS" Then
                ' Prefills the contacts form with this client and locks its search fields, so it
                ' opens scoped to one client.
                frmContactos.txtIdClienteConsulta.Text = IdCliente
                frmContactos.txtNomClienteConsulta.Text = NombreCliente
                frmContactos.txtIdClienteConsulta.Enabled = False
                frmContactos.txtNomClienteConsulta.Enabled = False
                frmContactos.BtnBuscaClienteConsulta.Enabled = False
                frmContactos.StartPosition = FormStartPosition.CenterScreen
                frmContactos.MaximizeBox = False
                frmContactos.MinimizeBox = False
                frmContactos.ShowDialog()
            End If
            If Trim(UCase(Grid.Columns(Grid.CurrentCell.ColumnIndex).Name)) = "COLCREDITO" Then
                ' Mode 5 is set before the supervisor check, so that once approved, ResetTABS
                ' opens TabGeneral and cmdAceptar saves through CLI_SP_AsignaCredito.
                AccionClientes = 5
                frmSupervisor.txtPermisoAutorizacion.Text = "LIMITE_CREDITO"
                frmSupervisor.ShowDialog()
                If Supervisor = "SI" Then
                    Supervisor = "NO"
                    If TraerDatosCliente(IdCliente) Then
                        DesActivaControles()
                        DesActivaAcciones()
                        ActivaOpciones()
                        ActivaAccionesCreditos()
                        ResetTABS()
                        Me.Text = My.Application.Info.ProductName + " ( Limite de Creditos Clientes )"
                    Else
                        MsgBox("El Cliente : " + Trim(IdCliente) + " No Ha Sido Localizado, Refresca Los Datos", MsgBoxStyle.Critical, "Proveedor no Localizado")
                    End If
                Else
                    MsgBox("No Tienes Permiso de Editar la Informacion de Credito del Cliente ", MsgBoxStyle.Critical, "Permiso Denegado")
                End If
            End If
            If Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "ColCtasBank" Then
                frmAbcCtasBancariasCli.txtId_Cliente.Text = IdCliente
                frmAbcCtasBancariasCli.ShowDialog()
            End If
            If Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "ColEstatus" Then
                ' The status form receives the current status text straight from the grid cell,
                ' along with the client's id and name.
                FrmCambiaEstatusCliente.lblEstatusActual.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value
                FrmCambiaEstatusCliente.TxtClienteConsulta.Text = IdCliente
                FrmCambiaEstatusCliente.txtNombre.Text = NombreCliente
                FrmCambiaEstatusCliente.ShowDialog()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens the modal client selector, then copies Glb_IdCliente and Glb_NombreCliente into the
    ''' filter boxes. Errors are suppressed by On Error Resume Next.
    ''' </summary>
    Private Sub BtnBuscaProv_Click(sender As Object, e As EventArgs) Handles BtnBuscaProv.Click
        On Error Resume Next
        Call frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        txtNombreClienteConsulta.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    ''' <summary>
    ''' One-shot gate: a tab change is allowed only while iSelectTab is 1, and allowing it lowers
    ''' the flag again. So ResetTABS can switch tabs in code, but clicks on the tab headers are
    ''' cancelled.
    ''' </summary>
    Private Sub SStab_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SStab.Selecting
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub
End Class
