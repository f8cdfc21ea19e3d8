' Handles saving a credit note and loading client data into the form. When AccionPedidoVenta is 1
' or 2, CmdAceptar_Click first checks the header fields. It then packs the form values into a
' positional string array and passes it to an insert procedure (mode 1) or an update procedure
' (mode 2). After that it saves the detail rows and returns the form to browse state. Typing a
' client code or picking a client runs the same steps: a lookup by branch and client, filling the
' vendor list, then CargaDatosCliente copying the shared Glb_ client values into the controls.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmNotaCredito
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the note being captured. AccionPedidoVenta is the mode: 1 inserts and 2 modifies. Any
    ''' failed check or failed save exits early and leaves the form in capture mode so the user can
    ''' correct it and click again.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As Object, e As System.EventArgs) Handles CmdAceptar.Click
        ' Validation runs only in modes 1 and 2. In any other mode, neither the checks nor the
        ' Select run, but the reset sequence at the end still does.
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
            If TxtCliente.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado el cliente, Verifica Codigo de Cliente Para Continuar", MsgBoxStyle.Critical, "Cliente Incorrecto para Cotizacion")
                TxtCliente.Focus()
                Exit Sub
            End If
            If Glb_Id_Empresa.Trim.Length <= 0 Then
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
            ' A combo can show text without a bound value, so both the visible text and
            ' SelectedValue are checked.
            If CboVendedor.Text.Trim.Length <= 0 Or Len(RTrim(CboVendedor.SelectedValue)) <= 0 Then
                MsgBox("Debes especificar un Agente de Ventas", MsgBoxStyle.Critical, "Agente de Ventas Incorrecto")
                CboVendedor.Focus()
                Exit Sub
            End If
            If CboMetodoPago.Text.Trim.Length <= 0 Or Len(RTrim(CboMetodoPago.SelectedValue)) <= 0 Then
                MsgBox("El Metodo de Pago no ha sido especificado", MsgBoxStyle.Critical, "Metodo de Pago Incorrecto")
                CboMetodoPago.Focus()
                Exit Sub
            End If
            ' A missing payment form is not reported. The first entry is selected and the click
            ' ends, so the user must press Accept again to save.
            If CboFormaPago.Text.Trim.Length <= 0 Or Len(RTrim(CboFormaPago.SelectedValue)) <= 0 Then
                CboFormaPago.SelectedIndex = 0
                Exit Sub
            End If
            ' The address checks reveal the address group box so the focused field is visible.
            If Len(RTrim(txtCPCli.Text)) <= 0 Then
                MsgBox("El Codigo Postal es Obligatorio", MsgBoxStyle.Critical, "Codigo Postal Incorrecto")
                gBoxDomicilio.Visible = True
                txtCPCli.Focus()
                Exit Sub
            End If
            If Len(RTrim(CboPaisCli.Text)) <= 0 Then
                MsgBox("El Campo Pais es Obligatorio", MsgBoxStyle.Critical, "Pais Incorrecto")
                gBoxDomicilio.Visible = True
                CboPaisCli.Focus()
                Exit Sub
            End If


            ' The note must point to an invoice, so movement, series and folio must all be filled.
            If Len(RTrim(txtMovimientoFactura.Text)) <= 0 Or Len(RTrim(txtSerieFactura.Text)) <= 0 Or Len(RTrim(txtFolioFactura.Text)) <= 0 Then
                MsgBox("Debe Seleccionar una Factura", MsgBoxStyle.Critical, "Documento  Incorrecto")
                gBoxDomicilio.Visible = True
                Exit Sub
            End If
            ' A blank retention becomes "0" so the numeric test passes and the later conversions
            ' get a number.
            If Len(Trim(txtRetencion.Text)) <= 0 Then
                txtRetencion.Text = "0"
            End If
            If Not IsNumeric(txtRetencion.Text) Then
                MsgBox("El Campo Retencion debe ser numerico", MsgBoxStyle.Critical, "Retencion Incorrecta")
                txtRetencion.Focus()
                Exit Sub
            End If

        End If
        ' The array has 35 slots, and indices 0 to 33 are filled in mode 1. The stored procedure
        ' reads them by position, so the order of the assignments below is the contract.
        Dim ArrDatosDevolucion(34) As String
        Dim vDatosTActualizacion(4) As String
        Dim datosActualizar(2) As String
        Dim MontoNCR As Double

        Select Case AccionPedidoVenta
            Case 1
                ' IdEmpresa, Sucursal, Cliente, Concepto, IdVendedor
                ' FechaHora, Moneda, TipoCambio, Importe, ImpIva, Total
                ' uso del CFDI, Metodo de Pago, Forma de Pago, NumctaPago
                'cveprodsvcsat, unidadvta,impuestoart, tipofactorArt, Tasaimpuestoart
                'ImpuestoArtR, TipofactorArtR, TasaImpuestoArtR
                'Dir, EntreCalles, Colonia, Municipio
                'Estado, Pais, CP, Observaciones, NumeroFactura, tiporelacion
                ArrDatosDevolucion(0) = Glb_Id_Empresa.Trim
                ArrDatosDevolucion(1) = cboSucursal.Text.Trim
                ArrDatosDevolucion(2) = TxtCliente.Text.Trim
                ArrDatosDevolucion(3) = TxtConcepto.Text.Trim.ToUpper
                ArrDatosDevolucion(4) = CboVendedor.SelectedValue
                ArrDatosDevolucion(5) = Pub_FechayHora_Str(DpFecha.Value, 0)
                ArrDatosDevolucion(6) = CboMoneda.SelectedValue
                ArrDatosDevolucion(7) = txtTipoCambio.Text
                ArrDatosDevolucion(8) = txtImporte.Text
                ArrDatosDevolucion(9) = TxtImpIva.Text
                ArrDatosDevolucion(10) = txtTotal.Text
                ArrDatosDevolucion(11) = cboUsoCfdi.SelectedValue
                ArrDatosDevolucion(12) = CboMetodoPago.SelectedValue
                ArrDatosDevolucion(13) = CboFormaPago.SelectedValue
                ArrDatosDevolucion(14) = txtCtaBancaria.Text
                ArrDatosDevolucion(15) = txtCveProdServ.Text
                ArrDatosDevolucion(16) = CboUnidadVta.Text
                ArrDatosDevolucion(17) = CboImpuestoArt.SelectedValue
                ArrDatosDevolucion(18) = CboTipoFactorArt.SelectedValue
                ' IIf evaluates both branches. An empty rate text stores 0, which becomes "0" in
                ' the String array; otherwise the combo's value is stored.
                ArrDatosDevolucion(19) = IIf(Len(Trim(CboTasaImpArt.Text)) = 0, 0, CboTasaImpArt.SelectedValue)
                ArrDatosDevolucion(20) = CboImpuestoArtR.SelectedValue
                ArrDatosDevolucion(21) = CboTipoFactorArtR.SelectedValue
                ArrDatosDevolucion(22) = IIf(Len(Trim(CboTasaImpArtR.Text)) = 0, 0, CboTasaImpArtR.SelectedValue)
                ArrDatosDevolucion(23) = txtDirCli.Text
                ArrDatosDevolucion(24) = txtEntreCallesCli.Text
                ArrDatosDevolucion(25) = txtColoniaCli.Text
                ArrDatosDevolucion(26) = txtCiudadCli.Text
                ArrDatosDevolucion(27) = CmbEstadocli.Text
                ArrDatosDevolucion(28) = CboPaisCli.SelectedValue
                ArrDatosDevolucion(29) = txtCPCli.Text
                ArrDatosDevolucion(30) = Trim(txtObservaciones.Text)
                ArrDatosDevolucion(31) = txtMovimientoFactura.Text
                ArrDatosDevolucion(32) = cboTipoRelacionCFDI.SelectedValue
                ' Whatever movement number is currently in the field goes in slot 33. On success
                ' the procedure returns the new number.
                ArrDatosDevolucion(33) = txtMovimiento.Text
                Dim iRetencion As Double = 0.0
                ' The text was checked above to be a number, so this implicit conversion holds.
                If txtRetencion.Text <> "" Then
                    iRetencion = txtRetencion.Text
                End If
                ' The result array carries the new movement in slot 0, the folio in slot 1 and a
                ' status in slot 2. Val turns the status text into a number, and 0 means success.
                vDatosTActualizacion = CLI_SP_InsertaNCR_Captura(ArrDatosDevolucion, iRetencion)
                If Val(vDatosTActualizacion(2)) = 0 Then
                    txtMovimiento.Text = vDatosTActualizacion(0)
                    txtFolio.Text = vDatosTActualizacion(1)
                    MsgBox("El Movimiento " & Trim(txtMovimiento.Text) & "   Ha Sido Dado De Alta Correctamente", MsgBoxStyle.Information, "Nota de Credito")
                    ' The detail is saved only after the header exists, using the movement number
                    ' just returned.
                    NCD_GuardaDetalleDelDocumento(txtMovimiento.Text)
                    Cursor = Cursors.Default
                    AccionPedidoVenta = 0
                Else
                    MsgBox("El Movimiento no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Nota de Credito")
                    Exit Sub
                End If

            Case 2
                ' Mode 2 sends a shorter layout of 23 slots (0 to 21 used). Branch, client,
                ' vendor, currency, CFDI and payment fields are left out, and the movement number
                ' in slot 21 identifies the note.
                ReDim ArrDatosDevolucion(22)
                ' IdEmpresa, Concepto,  Importe, ImpIva, Total

                'cveprodsvcsat, unidadvta,impuestoart, tipofactorArt, Tasaimpuestoart
                'ImpuestoArtR, TipofactorArtR, TasaImpuestoArtR
                'Dir, EntreCalles, Colonia, Municipio
                'Estado, Pais, CP, Observaciones, movimiento
                ArrDatosDevolucion(0) = Glb_Id_Empresa.Trim
                ArrDatosDevolucion(1) = TxtConcepto.Text.Trim.ToUpper
                ArrDatosDevolucion(2) = txtImporte.Text
                ArrDatosDevolucion(3) = TxtImpIva.Text
                ArrDatosDevolucion(4) = txtTotal.Text

                ArrDatosDevolucion(5) = txtCveProdServ.Text
                ArrDatosDevolucion(6) = CboUnidadVta.Text
                ArrDatosDevolucion(7) = CboImpuestoArt.SelectedValue
                ArrDatosDevolucion(8) = CboTipoFactorArt.SelectedValue
                ArrDatosDevolucion(9) = IIf(Len(Trim(CboTasaImpArt.Text)) = 0, 0, CboTasaImpArt.SelectedValue)
                ArrDatosDevolucion(10) = CboImpuestoArtR.SelectedValue
                ArrDatosDevolucion(11) = CboTipoFactorArtR.SelectedValue
                ArrDatosDevolucion(12) = IIf(Len(Trim(CboTasaImpArtR.Text)) = 0, 0, CboTasaImpArtR.SelectedValue)
                ArrDatosDevolucion(13) = txtDirCli.Text
                ArrDatosDevolucion(14) = txtEntreCallesCli.Text
                ArrDatosDevolucion(15) = txtColoniaCli.Text
                ArrDatosDevolucion(16) = txtCiudadCli.Text
                ArrDatosDevolucion(17) = CmbEstadocli.Text
                ArrDatosDevolucion(18) = CboPaisCli.SelectedValue
                ArrDatosDevolucion(19) = txtCPCli.Text
                ArrDatosDevolucion(20) = Trim(txtObservaciones.Text)
                ArrDatosDevolucion(21) = txtMovimiento.Text
                ' The retention text was validated as numeric, or set to "0", above, so CDbl can
                ' convert it.
                MontoNCR = CDbl(txtRetencion.Text)
                ' MsgBox returns 7 when the user answers No; that cancels the update before
                ' anything is sent.
                If MsgBox("Deseas Modificar el Documento : " & Trim(txtMovimiento.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = 7 Then
                    Exit Sub
                End If

                vDatosTActualizacion = CLI_SP_ModificaNCR_Captura(ArrDatosDevolucion, MontoNCR)
                ' Unlike the insert, the update reports its status in slot 0, and 0 means success.
                If Val(vDatosTActualizacion(0)) = 0 Then
                    MsgBox("El Documento  " & Trim(txtMovimiento.Text) & "  se ha modificado satisfactoriamente", MsgBoxStyle.Information, "Nota Credito")
                    NCD_GuardaDetalleDelDocumento(txtMovimiento.Text)
                Else
                    MsgBox("Error,el Documento no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Nota Credito")
                    Exit Sub
                End If
        End Select

        ' This order clears the capture, re-enables the browse actions, disables the edit controls
        ' and tabs, and finally reloads the grid so it shows the saved note.
        AccionPedidoVenta = 0
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        ResetTABS()
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Loads the client when the code box loses focus, but only during capture and only if a code
    ''' was typed.
    ''' </summary>
    Private Sub txtCliente_LostFocus(sender As Object, e As System.EventArgs) Handles TxtCliente.LostFocus
        If TxtCliente.Text.Trim.Length > 0 Then
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then

                ' The lookup runs first because CargaDatosCliente copies the Glb_ client values
                ' afterward. The vendor list is filled before that copy because the copy selects
                ' the client's vendor in this combo.
                CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
                CargaDatosCliente()

            End If
        End If

    End Sub
    ''' <summary>
    ''' Copies the client values held in the shared Glb_ variables into the header, address, payment
    ''' and balance fields. If Glb_iExisteCliente is not 1, the whole form is reset instead.
    ''' </summary>
    Private Sub CargaDatosCliente()

        ' Any error stops the copy part way through and shows the error number joined to its
        ' description.
        On Error GoTo errManage
        If Glb_iExisteCliente = 1 Then

            TxtNombreCliente.Text = Glb_NombreCliente
            TxtRfcCliente.Text = Glb_RfcCliente
            txtEstatusCliente.Text = Glb_EstadoCliente
            ' Val returns 0 when the term text is not numeric, so iPlazo becomes 0 days rather
            ' than raising an error.
            iPlazo = Val(Glb_PlazoCliente)

            ' iPrecioxCliente keeps the client's price list; it is later stamped into the
            ' id_precio column of generated detail rows.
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
            ' Balances are shown as currency text with two decimals, using the current culture's
            ' format.
            TxtSaldoActual.Text = FormatCurrency(GLB_SaldoActual, 2)
            TxtSaldoNormal.Text = FormatCurrency(GLB_SaldoNormal, 2)
            TxtSaldoVencido.Text = FormatCurrency(GLB_SaldoVencido, 2)
            TxtSaldoPorAplicar.Text = FormatCurrency(GLB_SaldoaVafor, 2)
            Glb_iExisteCliente = 1

        Else
            Reset()
        End If
        Exit Sub
errManage:
        MsgBox(Err.Number.ToString + Err.Description)

    End Sub

    ''' <summary>
    ''' Drops the capture without saving and puts the form back into browse mode. The grid is
    ''' reloaded first and the window title is restored last.
    ''' </summary>
    Private Sub CmdCancela_Click(sender As Object, e As System.EventArgs) Handles CmdCancela.Click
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

    Private Sub DpFecha_ValueChanged(sender As Object, e As System.EventArgs) Handles DpFecha.ValueChanged
        If iOpcEx1 = 1 Then

        End If

    End Sub

    ''' <summary>
    ''' Opens the client picker, then runs the same lookup, vendor fill and copy as the focus
    ''' handler, using Glb_IdCliente as the code.
    ''' </summary>
    Private Sub BtnBuscarCliente_Click(sender As Object, e As System.EventArgs) Handles BtnBuscarCliente.Click
        ' An error from the dialog, lookup or loading is reported, and the remaining steps are
        ' skipped.
        On Error GoTo Errs
        ' Outside capture mode the button does nothing.
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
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
    ''' Rebuilds the single freight line in dtDetallePedidoVta from the rows marked SobrePedido,
    ''' then recalculates the totals.
    ''' </summary>
    Private Sub cmdQuitarArt_Click(sender As Object, e As System.EventArgs)
        On Error GoTo Err_Quitar
        Dim DR() As DataRow
        Dim dr1 As DataRow

        ' Any existing freight line, marked by code "---", is deleted first so that after
        ' recalculation there is at most one.
        DR = dtDetallePedidoVta.Select("CodigoArticulo='---'", "")

        For Each dr1 In DR
            dr1.Delete()
        Next
        ' Compute returns the number of rows with SobrePedido=1. If there are none, no freight
        ' line is added and only the totals are recalculated.
        If dtDetallePedidoVta.Compute("count(codigoArticulo)", "SobrePedido=1") > 0 Then
            Dim fImporteSP As Double = 0
            Dim fivaSP As Double = 0
            Dim fSubtotalSP As Double = 0
            DR = dtDetallePedidoVta.Select("SobrePedido=1", "")
            For Each dr1 In DR
                ' Each line adds its price times quantity times its percent. For example,
                ' PrecioVta 200, Cantidad 3 and Porc_Sobre_Pedido 10 add 60.
                fImporteSP = fImporteSP + (dr1("PrecioVta") * dr1("Cantidad") * (dr1("Porc_Sobre_Pedido") / 100))
            Next
            ' VAT is a fixed 16 percent of the freight amount. Continuing the example, 60 gives
            ' VAT of 9.6 and a subtotal of 69.6.
            fivaSP = fImporteSP * 0.16
            fSubtotalSP = fImporteSP + fivaSP
            ' RowTemDetalle is a form-level row variable reused here to build the freight line
            ' with one unit priced at the freight amount.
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
            RowTemDetalle("preciovta") = fImporteSP
            RowTemDetalle("iva") = 16.0
            RowTemDetalle("impiva") = FormatNumber(fivaSP, 2)
            RowTemDetalle("importe") = FormatNumber(fImporteSP, 2)
            RowTemDetalle("porcdscto") = 0.0
            RowTemDetalle("dscto") = FormatNumber(0, 2)
            RowTemDetalle("subtotal") = FormatNumber(fSubtotalSP, 2)
            RowTemDetalle("preciolista") = FormatNumber(fImporteSP, 2)
            ' The new line is marked as not SobrePedido, so it never counts toward its own freight
            ' amount on the next rebuild.
            RowTemDetalle("SobrePedido") = False
            RowTemDetalle("Porc_Sobre_Pedido") = 0
            RowTemDetalle("id_precio") = iPrecioxCliente
            RowTemDetalle("id_empleado") = 0
            RowTemDetalle("PedidoTaller") = ""
            dtDetallePedidoVta.Rows.Add(RowTemDetalle)

        End If

        ' Totals are recalculated after the detail changes, whether or not a freight line was
        ' added.
        TotalesCotizacion()

        Exit Sub
Err_Quitar:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")
    End Sub

End Class
