' Validates and saves a credit note tied to an existing invoice, loads the chosen customer into
' the header, and resets the screen afterwards. The shared AccionPedidoVenta value picks the mode:
' 1 inserts a new document, 2 modifies the one in txtMovimiento, and 0 is set again after a save
' or cancel. A customer can be typed in or picked from a dialog. Both paths run the same three
' steps: a lookup that fills the Glb_ customer globals, a refill of the vendor combo, and
' CargaDatosCliente, which copies those globals into the controls. A separate routine rebuilds a
' single freight service line in dtDetallePedidoVta from the rows flagged SobrePedido.
Imports CrystalDecisions.CrystalReports.Engine
Imports Guifreaks.NavigationBar
Imports System.Data.SqlClient
Imports ThoughtWorks.QRCode.Codec
Imports System.Security.Cryptography
Imports PuppeteerSharp

Partial Public Class frmNotaCredDevEfec
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validation and saving both happen only when AccionPedidoVenta is 1 or 2. For any other value
    ''' nothing is checked or sent, but the shared tail below still resets the form and reloads the
    ''' grid.
    ''' </summary>
    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click
        ' The slots are positional, and the insert branch fills indexes 0 through 33 in a fixed
        ' order. The modify branch resizes this array to a different layout.
        Dim NuevoMovimiento(0 To 34) As String
        ' In insert mode, index 0 returns the new movement, 1 the folio and 2 the status. In
        ' modify mode, the status comes back at index 0.
        Dim ResultadoMovimiento(0 To 4) As String
        Dim ResultadoPedidoFact(2) As String
        Dim StrProcesar As String

        'Verifica si lleno bien el Encabezado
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
            ' Both the visible text and the SelectedValue must be non-empty. Text typed into the
            ' combo that matches no item therefore still fails.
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

            ' No message is shown here. The first payment form is selected and the save stops, so
            ' the user must press Accept again to continue.
            If CboFormaPago.Text.Trim.Length <= 0 Or Len(RTrim(CboFormaPago.SelectedValue)) <= 0 Then
                CboFormaPago.SelectedIndex = 0
                Exit Sub
            End If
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

            ' The invoice being credited is identified by its serie, folio and UUID. All three
            ' must be present before saving.
            If Len(RTrim(txtSerieFactura.Text)) <= 0 Or Len(RTrim(txtFolioFactura.Text)) <= 0 Or Len(RTrim(txtUUIDFact.Text)) <= 0 Then
                MsgBox("Debe Seleccionar una Factura", MsgBoxStyle.Critical, "Documento  Incorrecto")
                gBoxDomicilio.Visible = True
                Exit Sub
            End If
            ' A blank retention becomes "0" before the numeric check, so an empty field passes and
            ' later converts to 0.
            If Len(Trim(txtRetencion.Text)) <= 0 Then
                txtRetencion.Text = "0"
            End If
            If Not IsNumeric(txtRetencion.Text) Then
                MsgBox("El Campo Retencion debe ser numerico", MsgBoxStyle.Critical, "Retencion Incorrecta")
                txtRetencion.Focus()
                Exit Sub
            End If
        End If


        Select Case AccionPedidoVenta
            Case 1
                NuevoMovimiento(0) = Glb_Id_Empresa.Trim
                NuevoMovimiento(1) = cboSucursal.Text.Trim
                NuevoMovimiento(2) = TxtCliente.Text.Trim
                NuevoMovimiento(3) = TxtConcepto.Text.Trim.ToUpper
                NuevoMovimiento(4) = CboVendedor.SelectedValue
                NuevoMovimiento(5) = Pub_FechayHora_Str(DpFecha.Value, 0)
                NuevoMovimiento(6) = CboMoneda.SelectedValue
                NuevoMovimiento(7) = txtTipoCambio.Text
                NuevoMovimiento(8) = txtImporte.Text
                NuevoMovimiento(9) = TxtImpIva.Text
                NuevoMovimiento(10) = txtTotal.Text
                NuevoMovimiento(11) = cboUsoCfdi.SelectedValue
                NuevoMovimiento(12) = CboMetodoPago.SelectedValue
                NuevoMovimiento(13) = CboFormaPago.SelectedValue
                NuevoMovimiento(14) = txtCtaBancaria.Text
                NuevoMovimiento(15) = txtCveProdServ.Text
                NuevoMovimiento(16) = CboUnidadVta.Text
                NuevoMovimiento(17) = CboImpuestoArt.SelectedValue
                NuevoMovimiento(18) = CboTipoFactorArt.SelectedValue

                ' IIf evaluates both branches before choosing. An empty rate text stores 0;
                ' otherwise the combo's SelectedValue is stored. For example, a blank
                ' CboTasaImpArt gives "0" in slot 19.
                NuevoMovimiento(19) = IIf(Len(Trim(CboTasaImpArt.Text)) = 0, 0, CboTasaImpArt.SelectedValue)
                NuevoMovimiento(20) = CboImpuestoArtR.SelectedValue
                NuevoMovimiento(21) = CboTipoFactorArtR.SelectedValue
                NuevoMovimiento(22) = IIf(Len(Trim(CboTasaImpArtR.Text)) = 0, 0, CboTasaImpArtR.SelectedValue)
                'Dirección
                NuevoMovimiento(23) = txtDirCli.Text
                NuevoMovimiento(24) = txtEntreCallesCli.Text
                NuevoMovimiento(25) = txtColoniaCli.Text
                NuevoMovimiento(26) = txtCiudadCli.Text
                NuevoMovimiento(27) = CmbEstadocli.Text
                NuevoMovimiento(28) = CboPaisCli.SelectedValue
                NuevoMovimiento(29) = txtCPCli.Text
                NuevoMovimiento(30) = Trim(txtObservaciones.Text)
                NuevoMovimiento(31) = txtMovimientoFactura.Text
                NuevoMovimiento(32) = cboTipoRelacionCFDI.SelectedValue
                NuevoMovimiento(33) = txtMovimiento.Text

                ' The text was already checked as numeric above, so the implicit conversion to
                ' Double succeeds. For example, "4" becomes 4.0.
                Dim iRetencion As Double = 0
                If Not txtRetencion.Text = "" Then
                    iRetencion = txtRetencion.Text
                End If


                ' A status of 0 counts as success. Because Val returns 0 for empty or non-numeric
                ' text, such a status is also treated as success.
                ResultadoMovimiento = CLI_SP_InsertaNCR_DEVEFEC_Captura(NuevoMovimiento, iRetencion)
                If Val(ResultadoMovimiento(2)) = 0 Then
                    txtMovimiento.Text = ResultadoMovimiento(0)
                    txtFolio.Text = ResultadoMovimiento(1)
                    MsgBox("El Movimiento " & Trim(txtMovimiento.Text) & "   Ha Sido Dado De Alta Correctamente", MsgBoxStyle.Information, "Nota de Credito")
                    Me.Cursor = Cursors.Default
                    AccionPedidoVenta = 0

                Else
                    MsgBox("El Movimiento no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Nota de Credito")
                    ' Leaving here skips the reset, so the entered data stays on screen and the
                    ' user can correct it and retry.
                    Exit Sub
                End If

            Case 2
                ' ReDim without Preserve discards the insert values and leaves 23 slots. The
                ' modify layout carries no branch, customer, vendor, date, currency or payment
                ' fields. The document key goes in slot 21.
                ReDim NuevoMovimiento(0 To 22)
                NuevoMovimiento(0) = Glb_Id_Empresa.Trim
                NuevoMovimiento(1) = TxtConcepto.Text.Trim.ToUpper
                NuevoMovimiento(2) = txtImporte.Text
                NuevoMovimiento(3) = TxtImpIva.Text
                NuevoMovimiento(4) = txtTotal.Text
                NuevoMovimiento(5) = txtCveProdServ.Text
                NuevoMovimiento(6) = CboUnidadVta.Text
                NuevoMovimiento(7) = CboImpuestoArt.SelectedValue
                NuevoMovimiento(8) = CboTipoFactorArt.SelectedValue
                NuevoMovimiento(9) = IIf(Len(Trim(CboTasaImpArt.Text)) = 0, 0, CboTasaImpArt.SelectedValue)
                NuevoMovimiento(10) = CboImpuestoArtR.SelectedValue
                NuevoMovimiento(11) = CboTipoFactorArtR.SelectedValue
                NuevoMovimiento(12) = IIf(Len(Trim(CboTasaImpArtR.Text)) = 0, 0, CboTasaImpArtR.SelectedValue)
                'Direccion
                NuevoMovimiento(13) = txtDirCli.Text
                NuevoMovimiento(14) = txtEntreCallesCli.Text
                NuevoMovimiento(15) = txtColoniaCli.Text
                NuevoMovimiento(16) = txtCiudadCli.Text
                NuevoMovimiento(17) = CmbEstadocli.Text
                NuevoMovimiento(18) = CboPaisCli.SelectedValue
                NuevoMovimiento(19) = txtCPCli.Text
                NuevoMovimiento(20) = Trim(txtObservaciones.Text)

                NuevoMovimiento(21) = txtMovimiento.Text
                ' There is no blank check in this branch. The validation above has already
                ' replaced a blank with "0" and rejected non-numeric text.
                Dim iRetencion As Double = txtRetencion.Text

                ' Answering No returns before anything is sent, leaving the form in edit mode.
                If MsgBox("Deseas Modificar el Documento : " & Trim(txtMovimiento.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then Exit Sub
                ResultadoMovimiento = CLI_SP_ModificaNCR_DEVEFEC_Captura(NuevoMovimiento, iRetencion)
                If Val(ResultadoMovimiento(0)) = 0 Then
                    MsgBox("El Documento  " & Trim(txtMovimiento.Text) & "  se ha modificado satisfactoriamente", MsgBoxStyle.Information, "Nota Credito")
                Else
                    MsgBox("Error,el Documento no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Nota Credito")
                    Exit Sub
                End If

        End Select

        ' This shared tail runs only after a successful insert or modify, since each failure path
        ' exits first. It returns the screen to browse mode and refreshes the document list.
        AccionPedidoVenta = 0
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        ResetTABS()
        RellenaGrid()

    End Sub

    'Cargar datos Cliente a partir del TAB
    Private Sub txtCliente_LostFocus(sender As Object, e As EventArgs) Handles TxtCliente.LostFocus
        'Cuándo un cliente es nuevo
        If TxtCliente.Text.Trim.Length <= 0 Then
            ' An empty customer box triggers no lookup, so the header fields keep their previous
            ' values.
            Exit Sub

        End If

        'True = Cliente Nuevo. False= Seleccionado
        If (AccionPedidoVenta = 1 Or AccionPedidoVenta = 2) And TxtCliente.Text.Trim.Length > 0 Then

            ' The order matters. The lookup fills the Glb_ globals, the vendor combo is refilled
            ' for this customer, and only then can CargaDatosCliente select the customer's vendor
            ' in it.
            CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
            pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
            CargaDatosCliente()

        End If

    End Sub


    ''' <summary>
    ''' CargaDatosCliente copies the customer globals into the header when Glb_iExisteCliente is 1,
    ''' and otherwise clears the form with Reset. On an error it shows the error number and
    ''' description, and the remaining assignments are skipped.
    ''' </summary>
    Private Sub CargaDatosCliente()
        On Error GoTo MErrores
        If Glb_iExisteCliente = 1 Then
            TxtNombreCliente.Text = Glb_NombreCliente
            TxtRfcCliente.Text = Glb_RfcCliente

            txtEstatusCliente.Text = Glb_EstadoCliente
            iPlazo = Val(Glb_PlazoCliente)
            Dim iMdp As String = Glb_c_MetodoDePagoCliente

            ' iPrecioxCliente keeps the customer's price list. The freight line built below stamps
            ' this value into its id_precio column.
            iPrecioxCliente = GLB_ListaPrecioCliente
            'Dirección
            txtDirCli.Text = (Glb_DireccionFCliente)
            txtEntreCallesCli.Text = Glb_EntreCallesFCliente
            txtColoniaCli.Text = Glb_ColoniaFCliente
            txtNumDirCli.Text = Glb_NoExteriorFCliente
            txtCiudadCli.Text = Glb_CiudadFCliente
            CmbEstadocli.Text = Glb_EstadoFCliente
            txtCPCli.Text = Glb_CodigoPostalFCliente
            CboPaisCli.SelectedValue = Glb_c_PaisFCliente
            CboFormaPago.SelectedValue = Glb_c_FormaDePagoCliente
            txtCtaBancaria.Text = Glb_NumCtaPagoCliente

            CboVendedor.SelectedValue = Glb_Id_VendedorCliente
            CboVendedor.Text = Glb_Nom_VendedorCliente

            'Escribimos los saldos
            TxtSaldoActual.Text = FormatCurrency(GLB_SaldoActual, 2)
            TxtSaldoNormal.Text = FormatCurrency(GLB_SaldoNormal, 2)
            TxtSaldoVencido.Text = FormatCurrency(GLB_SaldoVencido, 2)
            TxtSaldoPorAplicar.Text = FormatCurrency(GLB_SaldoaVafor, 2)
            Glb_iExisteCliente = 1

        Else

            Reset()
        End If

        Exit Sub
MErrores:

        MsgBox(Err.Number.ToString + Err.Description)


    End Sub

    ''' <summary>
    ''' Cancelling discards any edit in progress without saving. It returns to browse mode through
    ''' the same reset steps as a save, re-enables Exit and restores the window title.
    ''' </summary>
    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        RellenaGrid()
        AccionPedidoVenta = 0
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        Reset()
        ResetTABS()

        CmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName + " Consulta de Documentos de Clientes "
    End Sub

    Private Sub DpFecha_ValueChanged(sender As Object, e As EventArgs) Handles DpFecha.ValueChanged
        If iOpcEx1 = 3 Then
            Exit Sub
        End If
    End Sub

    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        ' An error from the dialog, lookup or loading is reported, and the remaining steps are
        ' skipped.
        On Error GoTo Errs

        'True=Cliente nuevo False=Seleccionado
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then

            ' The dialog is modal, and its choice is read afterwards from Glb_IdCliente. If the
            ' dialog closes without a selection, whatever that global already holds is used.
            frmSelCliente.ShowDialog()
            TxtCliente.Text = Glb_IdCliente
            CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
            pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))

            CargaDatosCliente()


        End If
        Exit Sub
Errs:
        MsgBox(Err.Number.ToString + Err.Description)
    End Sub

    ''' <summary>
    ''' The routine first deletes any existing freight line, marked by the code "---". It then
    ''' builds a new one when at least one row has SobrePedido=1, so repeated runs never leave more
    ''' than one freight line.
    ''' </summary>
    Private Sub cmdQuitarArt_Click(sender As Object, e As EventArgs)
        On Error GoTo EventError

        Dim drDel As DataRow()
        ' DataTable.Select and Compute skip rows marked Deleted, so the freight row removed here
        ' is not counted again below.
        drDel = dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
        For Each oRow As DataRow In drDel
            oRow.Delete()
        Next

        'Quitamos sobre Pedido
        If dtDetallePedidoVta.Compute("count(codigoArticulo)", "SobrePedido=1") > 0 Then

            Dim row As DataRow
            Dim importeSobrePedido As Double = 0


            For Each row In dtDetallePedidoVta.Select("SobrePedido=1", "")
                ' Each flagged row contributes its price times quantity times its percentage. For
                ' example, PrecioVta 100, Cantidad 2 and Porc_Sobre_Pedido 10 add 20.
                importeSobrePedido += (row("PrecioVta") * row("Cantidad")) * (row("Porc_Sobre_Pedido") / 100)
            Next
            Dim ivaSobrePedido As Double
            Dim subTotalSobrePedido As Double

            ' VAT on the freight is always 16%, whatever rate the source rows carry. In the
            ' example above, 20 gives IVA 3.2 and a subtotal of 23.2.
            ivaSobrePedido = importeSobrePedido * 0.16
            subTotalSobrePedido = importeSobrePedido + ivaSobrePedido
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
            RowTemDetalle("preciovta") = importeSobrePedido
            RowTemDetalle("iva") = 16.0
            RowTemDetalle("impiva") = FormatNumber(ivaSobrePedido, 2)
            RowTemDetalle("importe") = FormatNumber(importeSobrePedido, 2)
            RowTemDetalle("porcdscto") = 0.0
            RowTemDetalle("dscto") = FormatNumber(0, 2)
            RowTemDetalle("subtotal") = FormatNumber(subTotalSobrePedido, 2)
            'Datos adicionales de Autorizacion
            RowTemDetalle("preciolista") = FormatNumber(importeSobrePedido, 2)
            ' The new line is not flagged SobrePedido, and its code "---" lets the next run delete
            ' and rebuild it rather than add its amount to itself.
            RowTemDetalle("SobrePedido") = False
            RowTemDetalle("Porc_Sobre_Pedido") = 0
            RowTemDetalle("id_precio") = iPrecioxCliente
            RowTemDetalle("id_empleado") = 0
            RowTemDetalle("PedidoTaller") = ""

            dtDetallePedidoVta.Rows.Add(RowTemDetalle)
        End If
        ' The document totals are recalculated after the detail rows change.
        TotalesCotizacion()
        Exit Sub

EventError:
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "Error al intentar agregar articulo")
    End Sub


End Class
