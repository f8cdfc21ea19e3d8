' Handles the client maintenance form's address and branch events. It cleans up typed RFC and
' exterior-number values, fills state, city and colonia from a country or postal code, and manages
' the client-branch delivery-address relations listed in dgvClienteSucursal. The fiscal-address
' controls and the delivery-address controls (suffix S) run in parallel: btnCopiarDirFiscal copies
' the first set into the second, and a grid double-click loads a row back into the S set. Adding
' or removing a relation calls a CLI_SP_ routine whose returned array carries a status in element
' 0 and a message in element 1, and a zero status reloads the grid through
' RellenaGrid_Rel_Cli_Suc. Modal dialogs get their inputs through their own controls before
' ShowDialog, and results come back through shared values such as Glb_CliCtaBancaria and
' Supervisor.
Partial Public Class frmAbcClientes
    Inherits System.Windows.Forms.Form

    Private Sub btnCtaBancaria_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCtaBancaria.Click
        ' The account is only picked when AccionClientes is 2. In any other state the click does nothing.
        If AccionClientes = 2 Then
            ' The client id goes to the dialog through its textbox before it opens, and the chosen
            ' account is read back from Glb_CliCtaBancaria after the modal dialog closes.
            FrmSelCliCtasBancarias.txtId_Cliente.Text = txtCliente.Text.Trim
            FrmSelCliCtasBancarias.ShowDialog()
            txtCtaBancaria.Text = Glb_CliCtaBancaria
        End If

    End Sub

    Private Sub TxtRfc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRfc.LostFocus
        ' Only non-blank text is normalized: hyphens are removed first, then the surrounding
        ' spaces are trimmed, so " ABC-123 " becomes " ABC123 " and then "ABC123".
        If Len(Trim(TxtRfc.Text)) > 0 Then
            TxtRfc.Text = Replace(TxtRfc.Text, "-", "")
            TxtRfc.Text = Trim(TxtRfc.Text)
        End If
    End Sub

    Private Sub CmbPais_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbPais.LostFocus
        ' Each time the country loses focus with text in it, the state combo is refilled for the
        ' selected country code, not for the displayed name.
        If Len(Trim(CmbPais.Text)) > 0 Then
            'Si el Pais está seleccionado se debe limpiar el Cbo Estado y Rellenarlo por es pais
            pubRellenarCboEstados(CmbEstado, CmbPais.SelectedValue, False)
            ' The tax registration id box is enabled for any country code other than "MEX" and
            ' disabled for "MEX".
            If CmbPais.SelectedValue <> "MEX" Then
                txtNumRegIdTrib.Enabled = True
            Else
                txtNumRegIdTrib.Enabled = False
            End If

        End If
    End Sub

    Private Sub cboNRegistros_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboNRegistros.KeyPress
        ' IsNumeric is false for control characters, so Backspace and other editing keys are
        ' swallowed along with letters.
        If Not IsNumeric(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub TxtClienteConsulta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtClienteConsulta.TextChanged

    End Sub

    Private Sub CmdReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdReporte.Click

    End Sub

    Private Sub General_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabGeneral.Click

    End Sub

    Private Sub txtCodigoPostalS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoPostalS.KeyPress
        Key_SoloNumeros(e)
    End Sub

    Private Sub txtCodigoPostal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoPostal.KeyPress
        Key_SoloNumeros(e)
    End Sub

    Private Sub txtCodigoPostal_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPostal.LostFocus
        Dim vDatosCP(2) As String
        ' A blank postal code skips the lookup. Otherwise GRAL_SP_Cbo_CPostal_Info gets the
        ' colonia combo, the country text and the code, and returns an array whose element 0
        ' becomes the state and element 1 the city, replacing the array declared above.
        If Len(Trim(txtCodigoPostal.Text)) > 0 Then
            'Si el C.Postal está seleccionado se debe limpiar el Cbo Estado y Rellenarlo por es pais
            vDatosCP = GRAL_SP_Cbo_CPostal_Info(CmbColonia, CmbPais.Text, txtCodigoPostal.Text)
            CmbEstado.Text = vDatosCP(0)
            CmbCiudad.Text = vDatosCP(1) 'Asignamos la Cd
        End If

    End Sub
    ''' <summary>
    ''' Mirrors the fiscal postal-code lookup but reads and writes only the delivery-address (S)
    ''' controls.
    ''' </summary>
    Private Sub txtCodigoPostalS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPostalS.LostFocus
        Dim vDatosCP(2) As String
        If Len(Trim(txtCodigoPostalS.Text)) > 0 Then
            'Si el C.Postal está seleccionado se debe limpiar el Cbo Estado y Rellenarlo por es pais
            vDatosCP = GRAL_SP_Cbo_CPostal_Info(CmbColoniaS, CmbPaisS.Text, txtCodigoPostalS.Text)
            CmbEstadoS.Text = vDatosCP(0)
            CmbCiudadS.Text = vDatosCP(1) 'Asignamos la Cd
        End If
    End Sub

    Private Sub btnAgregarSucursal_Click(sender As Object, e As EventArgs) Handles btnAgregarSucursal.Click
        Dim vDtosResultado(4) As String
        ' Len is taken before any trimming, so an id of only spaces (Len 2) passes; only an empty
        ' box stops the add.
        If Trim(Len(txtCliente.Text)) <= 0 Then
            MsgBox("El campo Id_Cliente es obligatorio", vbExclamation, "Atencion")
            Exit Sub
        End If

        ' ValidaInfoSucursal requires the delivery address (its colonia too), so the typed delivery
        ' address is the one saved.
        If ValidaInfoSucursal() = True Then
            'Para la tabla Clinete_Sucursal_Rel
            vDtosResultado = CLI_SP_Agregar_Info_Rel_Cliente_Sucursal(txtCliente.Text, cmbsucursal.Text, txtDireccionS.Text,
                                                                      txtEntreCallesS.Text, CmbColoniaS.Text, txtCodigoPostalS.Text,
                                                                      CmbCiudadS.Text, CmbEstadoS.Text, CmbPaisS.SelectedValue,
                                                                      txtNumExteriorS.Text, txtNumInteriorS.Text)
            ' Val of an empty or non-numeric status is 0 as well, so those count as success. Any
            ' other value shows element 1 as the message.
            If Val(vDtosResultado(0)) = 0 Then
                ' The delivery inputs are cleared before the grid reloads, so the next branch
                ' starts from empty fields.
                ResetDomicilioEntrega()
                MsgBox("La informacion de Relacion Sucursal Cliente ,  se ha actualizado satisfactoriamente", vbInformation, "Atencion")
                RellenaGrid_Rel_Cli_Suc(txtCliente.Text)
            Else
                MsgBox(vDtosResultado(1), vbInformation, "Atencion")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the same nine delivery-address controls that btnCopiarDirFiscal_Click fills.
    ''' cmbsucursal is left unchanged, so the next add keeps the current branch unless the user
    ''' picks another.
    ''' </summary>
    Sub ResetDomicilioEntrega()
        CmbPaisS.Text = ""
        CmbEstadoS.Text = ""
        CmbColoniaS.Text = ""
        CmbCiudadS.Text = ""
        txtDireccionS.Text = ""
        txtCodigoPostalS.Text = ""
        txtEntreCallesS.Text = ""
        txtNumExteriorS.Text = ""
        txtNumInteriorS.Text = ""
    End Sub

    Private Sub btnEliminarsucursal_Click(sender As Object, e As EventArgs) Handles btnEliminarsucursal.Click
        Dim vIdSucrel As String
        Dim vIdVendedor As String
        Dim vDtosResultado(4) As String
        ' An empty grid does nothing. Otherwise the row holding the current cell is the one
        ' removed.
        If dgvClienteSucursal.Rows.Count > 0 Then

            ' The branch id and seller id both come from the current row and are trimmed before
            ' the call. Together with the client id, they identify the relation to delete.
            vIdSucrel = dgvClienteSucursal.Rows(dgvClienteSucursal.CurrentCell.RowIndex).Cells("Col_SucRel").Value.ToString
            vIdVendedor = dgvClienteSucursal.Rows(dgvClienteSucursal.CurrentCell.RowIndex).Cells("ColId_Vendedor").Value.ToString

            'Eliminar la relacion del Cliente Sucursal Con Vendedor
            vDtosResultado = CLI_SP_Eliminar_Info_Rel_Cliente_Sucursal(txtCliente.Text, Trim(vIdSucrel), Trim(vIdVendedor))
            ' Uses the same status convention as the add. Here no inputs are cleared; only the
            ' grid reloads.
            If Val(vDtosResultado(0)) = 0 Then
                MsgBox("La informacion de Relacion Sucursal Cliente Vendedor ,  se ha actualizado satisfactoriamente", vbInformation, "Atencion")
                RellenaGrid_Rel_Cli_Suc(txtCliente.Text)
            Else
                MsgBox(vDtosResultado(1), vbInformation, "Atencion")
            End If
        End If
    End Sub

    Private Sub Label13_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label16_Click(sender As Object, e As EventArgs) Handles Label16.Click

    End Sub

    Private Sub Label21_Click(sender As Object, e As EventArgs) Handles Label21.Click

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub CboMetodoPago_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboMetodoPago.SelectedIndexChanged

    End Sub

    Private Sub chk_F_UsanIvaFrontera_CheckedChanged(sender As Object, e As EventArgs) Handles chk_F_UsanIvaFrontera.CheckedChanged

    End Sub

    Private Sub chkSinVendedor_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' The values are copied by Text. Assigning Text raises no LostFocus, so the postal-code lookup
    ''' does not run for the copied delivery code.
    ''' </summary>
    Private Sub btnCopiarDirFiscal_Click(sender As Object, e As EventArgs) Handles btnCopiarDirFiscal.Click
        CmbPaisS.Text = CmbPais.Text
        CmbEstadoS.Text = CmbEstado.Text
        CmbColoniaS.Text = CmbColonia.Text
        CmbCiudadS.Text = CmbCiudad.Text
        txtDireccionS.Text = txtDireccion.Text
        txtCodigoPostalS.Text = txtCodigoPostal.Text
        txtEntreCallesS.Text = txtEntreCalles.Text
        txtNumExteriorS.Text = txtNumExterior.Text
        txtNumInteriorS.Text = txtNumInterior.Text
    End Sub

    Private Sub CmbColonia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbColonia.SelectedIndexChanged

    End Sub

    Private Sub txtEntreCalles_TextChanged(sender As Object, e As EventArgs) Handles txtEntreCalles.TextChanged

    End Sub

    ''' <summary>
    ''' Only an empty grid is rejected. Otherwise the row of the current cell is loaded, whichever
    ''' cell was double-clicked.
    ''' </summary>
    Private Sub dgvClienteSucursal_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvClienteSucursal.CellDoubleClick
        If dgvClienteSucursal.Rows.Count <= 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        ' Each cell value goes into the delivery control of the same role, and the branch goes
        ' into cmbsucursal, so a following add sends this row's data again with any edits.
        cmbsucursal.Text = dgvClienteSucursal.Rows(dgvClienteSucursal.CurrentCell.RowIndex).Cells("Col_SucRel").Value.ToString
        txtDireccionS.Text = dgvClienteSucursal.Rows(dgvClienteSucursal.CurrentCell.RowIndex).Cells("Col_DireccionS").Value.ToString
        txtEntreCallesS.Text = dgvClienteSucursal.Rows(dgvClienteSucursal.CurrentCell.RowIndex).Cells("Col_entrecallesS").Value.ToString
        CmbColoniaS.Text = dgvClienteSucursal.Rows(dgvClienteSucursal.CurrentCell.RowIndex).Cells("Col_ColoniaS").Value.ToString
        txtCodigoPostalS.Text = dgvClienteSucursal.Rows(dgvClienteSucursal.CurrentCell.RowIndex).Cells("Col_CPostalS").Value.ToString
        CmbCiudadS.Text = dgvClienteSucursal.Rows(dgvClienteSucursal.CurrentCell.RowIndex).Cells("Col_CiudadS").Value.ToString
        CmbEstadoS.Text = dgvClienteSucursal.Rows(dgvClienteSucursal.CurrentCell.RowIndex).Cells("Col_EdoS").Value.ToString
        ' The country is set through SelectedValue from the code column, so the combo matches by
        ' country code. A cell holding Nothing leaves the current country as it is.
        If Not dgvClienteSucursal.Rows(dgvClienteSucursal.CurrentCell.RowIndex).Cells("Col_c_PaisS").Value Is Nothing Then
            CmbPaisS.SelectedValue = dgvClienteSucursal.Rows(dgvClienteSucursal.CurrentCell.RowIndex).Cells("Col_c_PaisS").Value.ToString
        End If
    End Sub

    Private Sub txtCodigoPostal_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoPostal.TextChanged

    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub frameAcciones_Enter(sender As Object, e As EventArgs) Handles frameAcciones.Enter

    End Sub

    Private Sub dgvClienteSucursal_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvClienteSucursal.CellContentClick
        Dim vIdSucRel As String 'Variable para la sucursal que vamos a utilizar en la asignacion de vendedores

        'Para asignar los vendedores
        vIdSucRel = dgvClienteSucursal.Rows(dgvClienteSucursal.CurrentCell.RowIndex).Cells("Col_SucRel").Value.ToString

        ' UCase makes the column-name match case-insensitive; only the seller-name column starts
        ' the assignment.
        If UCase(dgvClienteSucursal.Columns(dgvClienteSucursal.CurrentCell.ColumnIndex).Name) = "COL_NOMVENDEDOR" Then
            ' The permission key is passed through the supervisor dialog's textbox, and the
            ' outcome is read from the shared Supervisor value after the dialog closes.
            frmSupervisor.txtPermisoAutorizacion.Text = "ASIGNA_VENDEDOR"
            frmSupervisor.ShowDialog()
            If Supervisor = "SI" Then
                ' Resetting to "NO" right after reading it keeps a later permission check from
                ' reusing this approval.
                Supervisor = "NO" 'Restauramos la variable de Supervisor
                ' The client id, name and branch id are handed over through the dialog's
                ' textboxes. The grid is reloaded afterwards so it shows the new seller
                ' assignment.
                FrmSelAsignaVendedor.txtCliente.Text = txtCliente.Text 'Enviamos el Id del Cliente para la busqueda de la informacion
                FrmSelAsignaVendedor.txtNombre.Text = txtNombre.Text 'Enviamos el Nombre
                FrmSelAsignaVendedor.txtId_Sucursal.Text = vIdSucRel 'Enviamos el Id_Sucursal
                FrmSelAsignaVendedor.ShowDialog()
                RellenaGrid_Rel_Cli_Suc(txtCliente.Text)
            Else
                MsgBox("No Tienes Permiso de Asignar Vendedores ", vbCritical, "Permiso Denegado")
            End If
        End If
    End Sub

    Private Sub CmbPais_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPais.SelectedIndexChanged

    End Sub

    Private Sub txtNumExterior_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumExterior.KeyPress
        Key_SoloNumeros(e)
    End Sub

    Private Sub txtNumExteriorS_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumExteriorS.KeyPress
        Key_SoloNumeros(e)
    End Sub

    Private Sub txtNumInterior_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumInterior.KeyPress
        Key_SoloNumeros(e)
    End Sub

    Private Sub txtNumInteriorS_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumInteriorS.KeyPress
        Key_SoloNumeros(e)
    End Sub


    ''' <summary>
    ''' Fills the segment and channel combos with the same routine, told apart by the second
    ''' argument (1 or 2). The third argument is 0 in both calls.
    ''' </summary>
    Private Sub TraerSegCan()
        'SEGMENTOS
        pubRellenarSegCanlcmb(cmb_Segmento, 1, 0)
        'CANALES
        pubRellenarSegCanlcmb(cmb_Canal, 2, 0)
    End Sub

    ''' <summary>
    ''' A blank exterior number becomes "SN" when focus leaves. The value is set in code, so the
    ''' digit-only KeyPress filter on this box does not apply to it. The delivery box
    ''' txtNumExteriorS has no such default.
    ''' </summary>
    Private Sub txtNumExterior_LostFocus(sender As Object, e As EventArgs) Handles txtNumExterior.LostFocus
        If Len(Trim(txtNumExterior.Text)) <= 0 Then
            txtNumExterior.Text = "SN"
        End If
    End Sub

    Private Sub btn_sla_Click(sender As Object, e As EventArgs) Handles btn_sla.Click
        ' A new instance is created and shown modally on each click, with no data passed in or
        ' read back.
        Dim frmSla As New FrmConfSLACli
        frmSla.ShowDialog()
    End Sub
End Class
