' Saves a re-invoicing document and fills its client-dependent fields. CmdAceptar_Click checks the
' header in create or edit mode and packs the form into a positional string array. It then calls
' the insert or modify routine depending on AccionPedidoVenta and returns the form to browse mode.
' Client lookup, by leaving the client box or by the search button, is followed by
' CargaDatosCliente, which copies the shared Glb_ client values into the controls. The term,
' sale-type and date handlers keep term, payment method and due date consistent through iPlazo and
' iOpcEx1, and cmdQuitarArt_Click removes a detail row and rebuilds the generated freight line.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Math

Partial Public Class frmReFacturacion
    Inherits System.Windows.Forms.Form


    Private Sub CmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click

        ' Validation runs only in create (1) or edit (2) mode; with any other value nothing is
        ' saved, because no Case below matches, but the form is still reset at the end.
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

            ' The combo needs both visible text and a non-empty SelectedValue, so text typed
            ' without choosing an item is rejected.
            If CboVendedor.Text.Trim.Length <= 0 Or Len(RTrim(CboVendedor.SelectedValue)) <= 0 Then
                MsgBox("Debes especificar un Agente de Ventas", MsgBoxStyle.Critical, "Agente de Ventas Incorrecto")
                CboVendedor.Focus()
                Exit Sub
            End If
            If txtFechaVence.Text.Trim.Length <= 0 Then
                MsgBox("La Fecha de vencimiento no es valida", MsgBoxStyle.Critical, "Fecha de Vencimiento Incorrecta")
                DpFecha.Focus()
                Exit Sub
            End If
            If txtPlazo.Text.Trim.Length <= 0 Then
                MsgBox("El Plazo no ha sido especificado", MsgBoxStyle.Critical, "Plazo de Credito Incorrecto")
                DpFecha.Focus()
                Exit Sub
            End If
            If CboMetodoPago.Text.Trim.Length <= 0 Or Len(RTrim(CboMetodoPago.SelectedValue)) <= 0 Then
                MsgBox("El Metodo de Pago no ha sido especificado", MsgBoxStyle.Critical, "Metodo de Pago Incorrecto")
                CboMetodoPago.Focus()
                Exit Sub
            End If
            ' A missing payment form is not reported: the first item is selected and the click
            ' ends, so the user must press Aceptar again.
            If CboFormaPago.Text.Trim.Length <= 0 Or Len(RTrim(CboFormaPago.SelectedValue)) <= 0 Then
                CboFormaPago.SelectedIndex = 0
                Exit Sub
            End If
            ' The address group is made visible so the user can see the field being focused.
            If Len(RTrim(txtCPCli.Text)) <= 0 Then
                MsgBox("El Codigo Postal es Obligatorio", MsgBoxStyle.Critical, "Codigo Postal Incorrecto")
                gBoxDomicilio.Visible = True
                txtCPCli.Focus()
                Exit Sub
            End If
            If Len(RTrim(CboPaisCli.Text)) <= 0 Then
                MsgBox("El Campo Pais es Obligatorio", MsgBoxStyle.Critical, "Pais Incorrecto")
                gBoxDomicilio.Visible = True
                txtCPCli.Focus()
                Exit Sub
            End If
        End If
        ' Index 27 of this 28-slot array is not assigned here. Slots 0 to 26 are read by position,
        ' so moving an assignment changes which value the save routine receives in that slot.
        Dim paramGrabar(28 - 1) As String
        paramGrabar(0) = Glb_Id_Empresa.Trim
        paramGrabar(1) = cboSucursal.Text.Trim
        paramGrabar(2) = TxtCliente.Text.Trim
        paramGrabar(3) = TxtConcepto.Text.Trim.ToUpper
        paramGrabar(4) = CboVendedor.SelectedValue
        paramGrabar(5) = Pub_FechayHora_Str(DpFecha.Value, 0)
        ' CDate only accepts text that parses as a date; the check above only rejected empty text.
        paramGrabar(6) = Pub_FechayHora_Str(CDate(txtFechaVence.Text), 0)
        paramGrabar(7) = txtPlazo.Text
        paramGrabar(8) = CmbTipoVenta.Text
        paramGrabar(9) = CboMoneda.SelectedValue
        paramGrabar(10) = txtTipoCambio.Text
        paramGrabar(11) = cboUsoCfdi.SelectedValue
        paramGrabar(12) = CboMetodoPago.SelectedValue
        paramGrabar(13) = CboFormaPago.SelectedValue
        paramGrabar(14) = txtCtaBancaria.Text ' Numero de Cuenta
        paramGrabar(15) = txtDirCli.Text
        paramGrabar(16) = txtEntreCallesCli.Text

        paramGrabar(17) = txtColoniaCli.Text ' colonia
        paramGrabar(18) = txtCiudadCli.Text ' Ciudad
        paramGrabar(19) = CmbEstadocli.Text ' Estado
        paramGrabar(20) = CboPaisCli.SelectedValue ' c_Pais
        paramGrabar(21) = txtCPCli.Text ' codigo postal
        paramGrabar(22) = txtOC.Text.Trim 'Orden de Cliente
        paramGrabar(23) = txtObservaciones.Text.Trim ' Observaciones
        paramGrabar(24) = txtMovimientoFactura.Text   'Refacturacion
        paramGrabar(25) = cboTipoRelacionCFDI.SelectedValue   'CFDI Relacionado
        paramGrabar(26) = txtMovimiento.Text  'Cotizacion Origen

        ' After an insert, slot 0 is the new movement, slot 1 the folio and slot 2 the status.
        ' After a modify, the status is in slot 0; in both cases 0 means success.
        Dim sResult(4) As String
        Dim sGrabar(2) As String

        Select Case AccionPedidoVenta
            Case 1
                sResult = CLI_SP_InsertaRefacturacion(paramGrabar)
                If Val(sResult(2)) = 0 Then

                    txtMovimiento.Text = sResult(0)
                    txtFolio.Text = sResult(1)
                    MsgBox("La ReFactura " & Trim(txtMovimiento.Text) & "   Ha Sido Dado De Alta Correctamente", MsgBoxStyle.Information, "Pedido De Cotizacion")
                    Me.Cursor = Cursors.Default

                    ' On failure the sub exits before this point, so the form stays in create mode
                    ' with its data and the user can correct it and retry.
                    AccionPedidoVenta = 0
                Else
                    MsgBox("La ReFactura no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Pedido De Cotizacion")
                    Exit Sub
                End If
            Case 2

                ' Answering No leaves the form in edit mode with its changes intact.
                If MsgBox("Deseas Modificar el Documento : " & Trim(txtMovimiento.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                    Exit Sub
                End If

                sResult = CLI_SP_ModificarRefacturacion(paramGrabar)
                If Val(sResult(0)) = 0 Then
                    MsgBox("La ReFacturacion " & Trim(txtMovimiento.Text) & "  se ha modificado satisfactoriamente", MsgBoxStyle.Information, "Actualizacion de Cotizacion")
                Else
                    MsgBox("El documento no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Error al Actualizar Documento")
                    Exit Sub
                End If

        End Select
        ' Reached after a successful insert or modify, or with no active mode. It clears the form
        ' and restores browse-mode buttons before refreshing the grid.
        AccionPedidoVenta = 0
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        ResetTABS()

        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Client data is reloaded only in create or edit mode and only when a code was typed.
    ''' </summary>
    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCliente.LostFocus

        If TxtCliente.Text.Trim.Length > 0 Then
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                ' Runs before CargaDatosCliente, which reads the shared Glb_ client values and
                ' Glb_iExisteCliente.
                CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
                pubRellenarCboVendedores(Me.CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
                CargaDatosCliente()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the loaded client into the form when Glb_iExisteCliente is 1; otherwise it clears the
    ''' whole form through Reset.
    ''' </summary>
    Private Sub CargaDatosCliente()
        On Error GoTo ErrCarga
        If Glb_iExisteCliente = 1 Then
            TxtNombreCliente.Text = Glb_NombreCliente
            TxtRfcCliente.Text = Glb_RfcCliente
            txtEstatusCliente.Text = Glb_EstadoCliente
            TxtSaldoCliente.Text = FormatNumber(Val(GLB_SaldoActual), 2)

            ' iPlazo is kept at form level as the client's maximum term, which
            ' txtPlazo_TextChanged and CmbTipoVenta_SelectedIndexChanged reuse. For example, a
            ' term of 30 gives CREDITO, PPD and a due date 30 days after DpFecha. A term of 0
            ' gives CONTADO, PUE, a disabled term box and a due date equal to DpFecha.
            iPlazo = Val(Glb_PlazoCliente)
            Dim Metodo As String = Glb_c_MetodoDePagoCliente
            If iPlazo > 0 Then
                CboMetodoPago.Enabled = True
                txtPlazo.Enabled = True
                CmbTipoVenta.Text = "CREDITO"
                CboMetodoPago.SelectedValue = "PPD"
            Else
                CmbTipoVenta.Text = "CONTADO"
                CboMetodoPago.SelectedValue = "PUE"
                txtPlazo.Enabled = False
            End If
            ' Assigning the text raises txtPlazo_TextChanged, which with iOpcEx1 = 1 derives sale
            ' type and due date again.
            txtPlazo.Text = iPlazo

            ' A blank CFDI use code selects the value 0 instead of an empty string.
            cboUsoCfdi.SelectedValue = IIf(Trim(Glb_c_UsoCFDI) = "", 0, Glb_c_UsoCFDI)
            ' The due date is set here directly, so it is correct even when iOpcEx1 blocks the
            ' term handler.
            txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
            iPrecioxCliente = GLB_ListaPrecioCliente

            TxtLimiteCreditoCliente.Text = FormatNumber(Glb_LimiteCreditoCliente, 2)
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
            CboVendedor.SelectedValue = Glb_Id_VendedorCliente
            ' Text is assigned after SelectedValue, so the displayed seller name comes from
            ' Glb_Nom_VendedorCliente.
            CboVendedor.Text = Glb_Nom_VendedorCliente
            Glb_iExisteCliente = 1
        Else
            Reset()

        End If
        Exit Sub

ErrCarga:
        ' Controls filled before the failing line keep their new values; only the error number and
        ' description are shown.
        MsgBox(Err.Number.ToString & Err.Description)
    End Sub

    ''' <summary>
    ''' Discards the current edit without saving, refreshes the grid and returns the buttons,
    ''' controls and caption to browse mode.
    ''' </summary>
    Private Sub CmdCancela_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdCancela.Click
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

    Private Sub CmbTipoVenta_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTipoVenta.SelectedIndexChanged
        ' Choosing CREDITO restores the client's term; any other choice sets it to 0. Either
        ' assignment fires txtPlazo_TextChanged.
        If CmbTipoVenta.Text.Trim.ToUpper = "CREDITO" Then
            txtPlazo.Text = iPlazo
        Else
            txtPlazo.Text = 0

        End If
    End Sub

    ''' <summary>
    ''' Acts only when iOpcEx1 is 1 and the text is numeric, so partial or non-numeric input is
    ''' ignored. With iPlazo 30, typing 45 shows the warning and puts 30 back. Typing 15 selects
    ''' CREDITO/PPD and sets the due date 15 days after DpFecha.
    ''' </summary>
    Private Sub txtPlazo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlazo.TextChanged
        If iOpcEx1 = 1 Then
            If IsNumeric(txtPlazo.Text) Then
                If Val(txtPlazo.Text) > Val(iPlazo) Then
                    MsgBox("El plazo de " & txtPlazo.Text & " No puede ser mayor al establecido por el departamento de credito " & Trim(iPlazo) & " dias.", MsgBoxStyle.Exclamation, "Plazo de Cliente ")
                    ' This assignment raises this handler again with a value that passes the
                    ' check, so the due date is recalculated before Exit Sub.
                    txtPlazo.Text = iPlazo
                    txtPlazo.Focus()
                    Exit Sub
                End If
                If Val(txtPlazo.Text) > 0 Then
                    CmbTipoVenta.Text = "CREDITO"
                    CboMetodoPago.SelectedValue = "PPD"
                End If
                ' Zero and negative terms both count as cash (CONTADO, PUE).
                If Val(txtPlazo.Text) <= 0 Then
                    CmbTipoVenta.Text = "CONTADO"
                    CboMetodoPago.SelectedValue = "PUE"
                End If
                txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
            End If
        End If
    End Sub

    Private Sub DpFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DpFecha.ValueChanged
        ' Keeps the due date tied to the issue date plus the current numeric term.
        If iOpcEx1 = 1 And IsNumeric(txtPlazo.Text) Then
            txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
        End If
    End Sub

    Private Sub BtnBuscarCliente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click
        ' With Resume Next, any error in the dialog or the lookup is skipped silently and the
        ' remaining lines still run.
        On Error Resume Next
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
            frmSelCliente.ShowDialog()
            ' If the lookup for the chosen client in this branch returns False, the client box and
            ' form are left unchanged.
            If Not CargaClientexSucursal(Trim(cboSucursal.Text), Trim(Glb_IdCliente)) Then Exit Sub
            TxtCliente.Text = Glb_IdCliente

            pubRellenarCboVendedores(Me.CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
            CargaDatosCliente()

        End If
    End Sub


    Private Sub cmdQuitarArt_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error GoTo ErrQuitarArt
        ' An empty grid has no current row to remove.
        If GridArti.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevamente", MsgBoxStyle.Information, "No ahi Articulo seleccinado")
            Exit Sub
        End If

        ' The table row bound to the current grid row is the one checked and removed.
        Dim rowSel As DataRow = CType(GridArti.CurrentRow.DataBoundItem, DataRowView).Row
        ' The code "---" marks the generated freight line, which is rebuilt below and cannot be
        ' removed by hand.
        If rowSel.Item("CodigoArticulo").ToString.Trim = "---" Then
            MsgBox("El Articulo No se puede eliminar manualmente ", MsgBoxStyle.Information, "Atencion")
            Exit Sub
        End If

        ' Rows tied to a workshop order are copied to dtDetallePedidoVtaTempo before deletion;
        ' other rows are simply deleted.
        If rowSel.Item("PedidoTaller").ToString.Length <= 0 Then
            rowSel.Delete()
            GridArti.DataSource = dtDetallePedidoVta
        Else
            dtDetallePedidoVtaTempo.Rows.Add(rowSel.ItemArray)
            rowSel.Delete()
            MsgBox("El Articulo sera cargado en otra cotizacion ya que proviene de un servicio de taller y no puedes eliminarlo ", MsgBoxStyle.Information, "Atencion")
        End If
        ' Every existing freight line is dropped so it can be recalculated from the remaining
        ' SobrePedido rows.
        Dim vrFilasEliminar() As DataRow = dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
        For i = 0 To vrFilasEliminar.Length - 1
            vrFilasEliminar(i).Delete()
        Next

        If dtDetallePedidoVta.Compute("count(codigoArticulo)", "SobrePedido=1") > 0 Then
            Dim imp As Double = 0
            Dim iva As Double
            Dim total As Double
            Dim vr() As DataRow = dtDetallePedidoVta.Select("SobrePedido=1", "")
            For Each row As DataRow In vr
                ' The freight amount is the sum of price × quantity × Porc_Sobre_Pedido / 100. For
                ' example, 100 × 2 at 10% adds 20.
                imp = imp + (((row.Item("PrecioVta")) * (row.Item("Cantidad"))) * (row.Item("Porc_Sobre_Pedido") / 100))
            Next

            ' A fixed 16% rate matches the iva value of 16.0 stored on the row. From imp 20 it
            ' gives iva 3.2 and total 23.2.
            iva = imp * 0.16
            total = imp + iva
            RowTemDetalle = dtDetallePedidoVta.NewRow
            RowTemDetalle.Item("Movimiento") = txtMovimiento.Text.Trim
            RowTemDetalle.Item("Division") = ""
            RowTemDetalle.Item("Depto") = ""
            RowTemDetalle.Item("Familia") = ""
            RowTemDetalle.Item("Inventariable") = 0
            RowTemDetalle.Item("CodigoArticulo") = "---"
            RowTemDetalle.Item("Descripcion") = "SERVICIO FLETE RAPIDO"
            RowTemDetalle.Item("unidadvta") = "N/A"
            RowTemDetalle.Item("cantidad") = 1
            RowTemDetalle.Item("Disponible") = 1
            RowTemDetalle.Item("preciovta") = imp
            RowTemDetalle.Item("iva") = 16.0
            RowTemDetalle.Item("impiva") = FormatNumber(iva, 2)
            RowTemDetalle.Item("importe") = FormatNumber(imp, 2)
            RowTemDetalle.Item("porcdscto") = 0.0
            RowTemDetalle.Item("dscto") = FormatNumber(0, 2)
            RowTemDetalle.Item("subtotal") = FormatNumber(total, 2)
            RowTemDetalle.Item("preciolista") = FormatNumber(imp, 2)
            ' The freight row is marked as not SobrePedido, so it never adds to its own amount on
            ' the next recalculation.
            RowTemDetalle.Item("SobrePedido") = False
            RowTemDetalle.Item("Porc_Sobre_Pedido") = 0
            RowTemDetalle.Item("id_precio") = iPrecioxCliente
            RowTemDetalle.Item("id_empleado") = 0
            RowTemDetalle.Item("PedidoTaller") = ""
            dtDetallePedidoVta.Rows.Add(RowTemDetalle)
        End If
        GridArti.DataSource = dtDetallePedidoVta
        ' Document totals are recalculated after the detail rows change.
        TotalesCotizacion()
        Exit Sub
ErrQuitarArt:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")
    End Sub

End Class
