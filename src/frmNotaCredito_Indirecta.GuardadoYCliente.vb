' Saves a credit note from the capture form and loads client data into it. AccionPedidoVenta picks
' the path: 1 inserts, 2 modifies, and only those two values run validation and a save. The save
' packs the form fields into a string array by position and passes it, with a withholding amount,
' to CLI_SP_InsertaNCRI_Captura or CLI_SP_ModificaNCR_Captura. After a successful save, or on
' cancel, the form goes back to browse mode through the same Reset, enable/disable and grid-refill
' steps. Both client lookup paths call CLI_SP_TraerDatosxClientexSucursal and refill the vendor
' combo before CargaDatosCliente copies the Glb_ client values into the controls. A detail handler
' rebuilds a single freight line from surcharged rows and recomputes the totals.
Imports System.Math
Partial Public Class frmNotaCredito_Indirecta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validation runs only when AccionPedidoVenta is 1 or 2. With any other value, both validation
    ''' and the Select are skipped and control goes straight to the reset steps at the end.
    ''' </summary>
    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click
        ' Declaring with 34 gives slots 0 to 34. The insert path fills 0 to 33, so slot 34 stays
        ' Nothing.
        Dim DatosGenerales(34) As String
        ' This array is replaced by whatever array the stored-procedure wrapper returns.
        Dim ResultadoSP(4) As String
        Dim DatosArt(2) As String
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                If TxtCliente.Text.Trim.Length <= 0 Then
                    MsgBox("No es posible registrar una cotizacion sin haber especificado el cliente, Verifica Codigo de Cliente Para Continuar", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Cliente Incorrecto para Cotizacion")
                    TxtCliente.Focus()
                    Exit Sub
                End If
                If Glb_Id_Empresa.Trim.Length <= 0 Then
                    MsgBox("No es posible registrar una cotizacion sin haber especificado la Empresa, Favor de Verificar", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Empresa Incorrecta")
                    Exit Sub
                End If
                If cboSucursal.Text.Trim.Length <= 0 Then
                    MsgBox("No es posible registrar una cotizacion sin haber especificado la sucursal, Favor de Verificar", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Sucursal Incorrecta")
                    cboSucursal.Focus()
                    Exit Sub
                End If
                If TxtConcepto.Text.Trim.Length <= 0 Then
                    MsgBox("El Campo Concepto es obligatorio", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Concepto Incorrecto")
                    TxtConcepto.Focus()
                    Exit Sub
                End If
                ' Both the combo text and its SelectedValue must be present. Text typed into the
                ' combo that matches no item leaves the value empty, so this check fails.
                If CboVendedor.Text.Trim.Length <= 0 Or Len(RTrim(CboVendedor.SelectedValue)) <= 0 Then
                    MsgBox("Debes especificar un Agente de Ventas", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Agente de Ventas Incorrecto")
                    CboVendedor.Focus()
                    Exit Sub
                End If
                If CboMetodoPago.Text.Trim.Length <= 0 Or Len(RTrim(CboMetodoPago.SelectedValue)) <= 0 Then
                    MsgBox("El Metodo de Pago no ha sido especificado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Metodo de Pago Incorrecto")
                    CboMetodoPago.Focus()
                    Exit Sub
                End If
                ' No message is shown here. An empty form of payment is set to the first item and
                ' the save stops, so the user has to press Accept again.
                If CboFormaPago.Text.Trim.Length <= 0 Or Len(RTrim(CboFormaPago.SelectedValue)) <= 0 Then
                    CboFormaPago.SelectedIndex = 0
                    Exit Sub
                End If

                ' The postal code and country are in the address group box, which is made visible
                ' so the focused control can be seen.
                If Len(RTrim(txtCPCli.Text)) <= 0 Then
                    MsgBox("El Codigo Postal es Obligatorio", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Codigo Postal Incorrecto")
                    gBoxDomicilio.Visible = True
                    txtCPCli.Focus()
                    Exit Sub
                End If
                If Len(RTrim(CboPaisCli.Text)) <= 0 Then
                    MsgBox("El Campo Pais es Obligatorio", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Pais Incorrecto")
                    gBoxDomicilio.Visible = True
                    CboPaisCli.Focus()
                    Exit Sub
                End If


                ' A related invoice is required, and series, folio and UUID must all be filled.
                ' One missing part rejects the save.
                If Len(RTrim(txtSerieFactura.Text)) <= 0 Or Len(RTrim(txtFolioFactura.Text)) <= 0 Or Len(RTrim(txtUUIDFact.Text)) <= 0 Then
                    MsgBox("Debe Seleccionar una Factura", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Documento  Incorrecto")
                    gBoxDomicilio.Visible = True
                    Exit Sub
                End If
                ' An empty withholding is allowed and becomes 0 further down.
                If txtRetencion.Text <> "" AndAlso Not IsNumeric(txtRetencion.Text) Then
                    MsgBox("El Campo Retencion debe ser numerico", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Retencion Incorrecta")
                    txtRetencion.Focus()
                    Exit Sub
                End If

        End If
        Select Case AccionPedidoVenta
            Case 1
                ' The wrapper reads this array by position. Adding or moving a field shifts every
                ' later index, so the indexes must stay in step with CLI_SP_InsertaNCRI_Captura.
                DatosGenerales(0) = Glb_Id_Empresa.Trim
                DatosGenerales(1) = cboSucursal.Text.Trim
                DatosGenerales(2) = TxtCliente.Text.Trim
                DatosGenerales(3) = TxtConcepto.Text.Trim.ToUpper
                DatosGenerales(4) = CboVendedor.SelectedValue
                DatosGenerales(5) = Pub_FechayHora_Str(Me.DpFecha.Value, 0)
                DatosGenerales(6) = CboMoneda.SelectedValue
                DatosGenerales(7) = txtTipoCambio.Text
                DatosGenerales(8) = txtImporte.Text
                DatosGenerales(9) = TxtImpIva.Text
                DatosGenerales(10) = txtTotal.Text
                DatosGenerales(11) = cboUsoCfdi.SelectedValue
                DatosGenerales(12) = CboMetodoPago.SelectedValue
                DatosGenerales(13) = CboFormaPago.SelectedValue
                DatosGenerales(14) = txtCtaBancaria.Text
                DatosGenerales(15) = txtCveProdServ.Text
                DatosGenerales(16) = CboUnidadVta.Text
                DatosGenerales(17) = CboImpuestoArt.SelectedValue
                DatosGenerales(18) = CboTipoFactorArt.SelectedValue
                DatosGenerales(19) = CboTasaImpArt.SelectedValue
                DatosGenerales(20) = CboImpuestoArtR.SelectedValue
                DatosGenerales(21) = CboTipoFactorArtR.SelectedValue
                DatosGenerales(22) = CboTasaImpArtR.SelectedValue

                DatosGenerales(23) = txtDirCli.Text
                DatosGenerales(24) = txtEntreCallesCli.Text
                DatosGenerales(25) = txtColoniaCli.Text
                DatosGenerales(26) = txtCiudadCli.Text
                DatosGenerales(27) = CmbEstadocli.Text
                DatosGenerales(28) = CboPaisCli.SelectedValue
                DatosGenerales(29) = txtCPCli.Text
                DatosGenerales(30) = Trim(txtObservaciones.Text)

                ' Slots 31 and 32 carry the related invoice's movement and the CFDI relation type
                ' chosen in the combo.
                DatosGenerales(31) = txtMovimientoFactura.Text
                DatosGenerales(32) = cboTipoRelacionCFDI.SelectedValue


                DatosGenerales(33) = txtMovimiento.Text
                Dim retencion As Double = 0.0
                ' CDbl throws on text that is not a number. This sub has no error handler, so a
                ' bad withholding value is rejected with a message above, before the conversion.
                If txtRetencion.Text <> "" Then
                    retencion = CDbl(txtRetencion.Text)
                End If
                ' The wrapper returns the new movement in slot 0, the folio in slot 1 and a status
                ' in slot 2. Val turns an empty or non-numeric status into 0, and 0 counts as
                ' success.
                ResultadoSP = CLI_SP_InsertaNCRI_Captura(DatosGenerales, retencion)
                If Val(ResultadoSP(2)) = 0 Then
                    txtMovimiento.Text = ResultadoSP(0)
                    txtFolio.Text = ResultadoSP(1)
                    MsgBox("El Movimiento " & Trim(txtMovimiento.Text) & "   Ha Sido Dado De Alta Correctamente", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Nota de Credito")
                    Cursor = Cursors.Default
                    AccionPedidoVenta = 0
                Else
                    MsgBox("El Movimiento no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Nota de Credito")
                    ' On failure the sub exits before the reset steps. The entered data and
                    ' AccionPedidoVenta = 1 are kept, so the user can correct the form and retry.
                    Exit Sub
                End If

            Case 2
                ' ReDim without Preserve drops the insert-sized array and makes slots 0 to 22, of
                ' which 0 to 21 are filled. This layout leaves out branch, client, vendor, date,
                ' currency and payment fields, and slot 21 carries the movement being modified.
                ReDim DatosGenerales(22)
                DatosGenerales(0) = Glb_Id_Empresa.Trim
                DatosGenerales(1) = TxtConcepto.Text.Trim.ToUpper
                DatosGenerales(2) = txtImporte.Text
                DatosGenerales(3) = TxtImpIva.Text
                DatosGenerales(4) = txtTotal.Text
                DatosGenerales(5) = txtCveProdServ.Text
                DatosGenerales(6) = CboUnidadVta.Text
                DatosGenerales(7) = CboImpuestoArt.SelectedValue
                DatosGenerales(8) = CboTipoFactorArt.SelectedValue
                DatosGenerales(9) = CboTasaImpArt.SelectedValue
                DatosGenerales(10) = CboImpuestoArtR.SelectedValue
                DatosGenerales(11) = CboTipoFactorArtR.SelectedValue
                DatosGenerales(12) = CboTasaImpArtR.SelectedValue

                DatosGenerales(13) = txtDirCli.Text
                DatosGenerales(14) = txtEntreCallesCli.Text
                DatosGenerales(15) = txtColoniaCli.Text
                DatosGenerales(16) = txtCiudadCli.Text
                DatosGenerales(17) = CmbEstadocli.Text
                DatosGenerales(18) = CboPaisCli.SelectedValue
                DatosGenerales(19) = txtCPCli.Text
                DatosGenerales(20) = Trim(txtObservaciones.Text)
                DatosGenerales(21) = txtMovimiento.Text
                Dim Retencion As Double = 0.0
                If txtRetencion.Text <> "" Then
                    Retencion = CDbl(txtRetencion.Text)
                End If
                ' The confirmation comes after the array is built. Answering No exits and leaves
                ' the form in edit mode.
                If MsgBox("Deseas Modificar el Documento : " & Trim(txtMovimiento.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                    Exit Sub
                End If
                ResultadoSP = CLI_SP_ModificaNCR_Captura(DatosGenerales, Retencion)
                ' For the modify path the status is in slot 0, not slot 2 as on insert.
                If Val(ResultadoSP(0)) = 0 Then
                    MsgBox("El Documento  " & Trim(txtMovimiento.Text) & "  se ha modificado satisfactoriamente", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Nota Credito")
                Else
                    MsgBox("Error,el Documento no se actualizo verifique informacion  ", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Nota Credito")
                    Exit Sub
                End If
        End Select
        ' This is reached after a successful insert or modify, or directly when AccionPedidoVenta
        ' is neither 1 nor 2. It returns the form to browse mode and refreshes the list with
        ' RellenaGrid.
        AccionPedidoVenta = 0
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        ResetTABS()
        RellenaGrid()
    End Sub
    ''' <summary>
    ''' Runs every time focus leaves the client box. A non-empty client in capture mode is looked up
    ''' again each time, and CargaDatosCliente overwrites any address or payment fields the user has
    ''' edited.
    ''' </summary>
    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCliente.LostFocus
        If TxtCliente.Text.Trim.Length > 0 Then
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
                ' The vendor combo is refilled for this client and branch before CargaDatosCliente
                ' selects the client's vendor in it.
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
                CargaDatosCliente()
            End If
        End If
    End Sub

    ''' <summary>
    ''' When Glb_iExisteCliente is 1, the Glb_ client values are copied into the controls. Otherwise
    ''' Reset clears the form. An error shows its number and description, and the assignments after
    ''' the failing one are skipped.
    ''' </summary>
    Private Sub CargaDatosCliente()
        On Error GoTo Errs
        If Glb_iExisteCliente = 1 Then
            TxtNombreCliente.Text = Glb_NombreCliente
            TxtRfcCliente.Text = Glb_RfcCliente
            txtEstatusCliente.Text = Glb_EstadoCliente
            iPlazo = Val(Glb_PlazoCliente)
            Dim metodoPagoCliente As String = Glb_c_MetodoDePagoCliente
            ' iPrecioxCliente is kept on the form and later written as id_precio on the freight
            ' row built in cmdQuitarArt_Click.
            iPrecioxCliente = GLB_ListaPrecioCliente

            txtDirCli.Text = Glb_DireccionFCliente
            txtEntreCallesCli.Text = Glb_EntreCallesFCliente
            txtColoniaCli.Text = Glb_ColoniaFCliente
            txtNumDirCli.Text = Glb_NoExteriorFCliente
            txtCiudadCli.Text = Glb_CiudadFCliente
            CmbEstadocli.Text = Glb_EstadoFCliente
            txtCPCli.Text = Glb_CodigoPostalFCliente
            CboPaisCli.SelectedValue = Glb_c_PaisFCliente
            CboFormaPago.SelectedValue = Glb_c_FormaDePagoCliente
            txtCtaBancaria.Text = Glb_NumCtaPagoCliente
            SeleccionaVendedorCaptura(Glb_Id_VendedorCliente, Glb_Nom_VendedorCliente)
            ' FormatCurrency uses the current culture's currency format with two decimals.
            TxtSaldoActual.Text = FormatCurrency(GLB_SaldoActual, 2)
            TxtSaldoNormal.Text = FormatCurrency(GLB_SaldoNormal, 2)
            TxtSaldoVencido.Text = FormatCurrency(GLB_SaldoVencido, 2)
            TxtSaldoPorAplicar.Text = FormatCurrency(GLB_SaldoaVafor, 2)
            Glb_iExisteCliente = 1
        Else
            Reset()
        End If
        ' Jumps over the error handler so that its message appears only after an error.
        GoTo Salta
Errs:
        MsgBox(Err.Number.ToString & Err.Description)
Salta:
    End Sub


    ''' <summary>
    ''' Discards the capture without asking and runs the same reset steps as a successful save. It
    ''' also re-enables Salir and restores the browse title.
    ''' </summary>
    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancela.Click
        RellenaGrid()
        AccionPedidoVenta = 0
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        Reset()
        ResetTABS()
        CmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName & " Consulta de Documentos de Clientes "
    End Sub


    Private Sub DpFecha_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DpFecha.ValueChanged
        Select Case iOpcEx1
        End Select
    End Sub

    Private Sub BtnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click
        ' An error from the dialog, lookup or loading is reported, and the remaining steps are
        ' skipped.
        On Error GoTo Errs
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
            ' The client id is read from Glb_IdCliente after the modal dialog closes. The lookup
            ' then follows the same steps as the LostFocus handler.
            frmSelCliente.ShowDialog()
            TxtCliente.Text = Glb_IdCliente
            CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
            pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
            CargaDatosCliente()
        End If
        Exit Sub
Errs:
        MsgBox(Err.Number.ToString & Err.Description)
    End Sub

    ''' <summary>
    ''' Any existing freight line, marked by CodigoArticulo '---', is removed first, so at most one
    ''' freight line exists afterwards. For example, a row at 100 x 2 with a 10% surcharge and a row
    ''' at 50 x 1 with 20% give 30 in freight, 4.80 in tax and 34.80 as the subtotal.
    ''' </summary>
    Private Sub cmdQuitarArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo Salir
        Dim Filas() As DataRow
        ' Select returns a separate array, so the rows can be deleted while looping over it.
        Filas = dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
        For i As Integer = 0 To Filas.Length - 1
            Filas(i).Delete()
        Next

        ' Rows marked as deleted are left out of Compute, so the freight line just removed is not
        ' counted.
        If dtDetallePedidoVta.Compute("count(codigoArticulo)", "SobrePedido=1") > 0 Then

            Dim PrecioTot As Double = 0
            Filas = dtDetallePedidoVta.Select("SobrePedido=1", "")
            For Each FilaDetalle In Filas
                PrecioTot += FilaDetalle("PrecioVta") * FilaDetalle("Cantidad") * (FilaDetalle("Porc_Sobre_Pedido") / 100)
            Next
            ' Tax on the freight is a fixed 16%, matching the iva value stored on the row.
            Dim Impuestos As Double = PrecioTot * 0.16
            Dim Subtotal As Double = PrecioTot + Impuestos

            RowTemDetalle = dtDetallePedidoVta.NewRow
            RowTemDetalle("Movimiento") = txtMovimiento.Text.Trim
            RowTemDetalle("Division") = ""
            RowTemDetalle("Depto") = ""
            RowTemDetalle("Familia") = ""
            RowTemDetalle("Inventariable") = 0
            RowTemDetalle("CodigoArticulo") = "---"
            RowTemDetalle("Descripcion") = "SERVICIO FLETE RAPIDO"
            RowTemDetalle("unidadvta") = "N/A"
            RowTemDetalle("cantidad") = 1
            RowTemDetalle("Disponible") = 1
            RowTemDetalle("preciovta") = PrecioTot
            RowTemDetalle("iva") = 16.0
            RowTemDetalle("impiva") = FormatNumber(Impuestos, 2)
            RowTemDetalle("importe") = FormatNumber(PrecioTot, 2)
            RowTemDetalle("porcdscto") = 0.0
            RowTemDetalle("dscto") = FormatNumber(0, 2)
            RowTemDetalle("subtotal") = FormatNumber(Subtotal, 2)
            RowTemDetalle("preciolista") = FormatNumber(PrecioTot, 2)
            ' The freight row is stored with SobrePedido False and a 0 percentage, so it is not
            ' itself treated as a surcharged row.
            RowTemDetalle("SobrePedido") = False
            RowTemDetalle("Porc_Sobre_Pedido") = 0
            RowTemDetalle("id_precio") = iPrecioxCliente
            RowTemDetalle("id_empleado") = 0
            RowTemDetalle("PedidoTaller") = ""
            dtDetallePedidoVta.Rows.Add(RowTemDetalle)
        End If

        ' Totals are recomputed whether or not a freight line was added, because removing the old
        ' line also changes them.
        TotalesCotizacion()
        Exit Sub
Salir:
        ' Rows deleted before the error stay deleted, and the totals are not recomputed.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")
    End Sub

End Class
