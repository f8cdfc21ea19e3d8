' Handles saving a quotation and the customer and article lookups that feed it, on a form whose
' mode is held in AccionPedidoVenta (1 new, 2 editing, 0 idle). When the customer code loses
' focus, the seller list and customer data are loaded, including the price list in
' iPrecioxCliente. The article lookup refuses to run while that price list is zero or less. The
' article lookup fills the price fields and calls CalcularTotalArticulo to show line totals.
' Pressing Aceptar checks the header fields in modes 1 and 2, packs them into a 26-slot string
' array and either inserts the quotation or updates its header and then its lines.
Imports torreVio.Conexiones
Imports torreVio.NetVariables

Partial Public Class frmSGE
    Inherits System.Windows.Forms.Form

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        ' Validation only runs in the new and edit modes; any other mode skips it and reaches the
        ' reset at the end without saving.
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

            ' A seller needs both visible text and a selected value, so text typed into the combo
            ' without picking a list entry is rejected.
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

            ' An empty payment form is filled with the first list entry and the save stops with no
            ' message, so the user has to press Aceptar again.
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
                txtCPCli.Focus()
                Exit Sub
            End If
        End If


        ' Slots 0 to 25 are passed by position to the stored-procedure wrappers, so each index
        ' must keep its meaning; slot 25 defaults to 0 and is replaced only when editing.
        Dim arrParam(25) As String
        arrParam(0) = Glb_Id_Empresa.Trim
        arrParam(1) = cboSucursal.Text.Trim
        arrParam(2) = TxtCliente.Text.Trim
        arrParam(3) = TxtConcepto.Text.Trim.ToUpper
        arrParam(4) = CType(CboVendedor.SelectedValue, String)

        ' For company type T02 both dates are sent as yyyy/MM/dd; for every other type they are
        ' sent as the controls show them.
        If Glb_CveTipoEmpresa <> "T02" Then
            arrParam(5) = DpFecha.Text
            arrParam(6) = txtFechaVence.Text
        Else
            arrParam(5) = DpFecha.Value.ToString("yyyy/MM/dd")
            arrParam(6) = CDate(txtFechaVence.Text).ToString("yyyy/MM/dd")
        End If


        arrParam(7) = txtPlazo.Text
        arrParam(8) = CmbTipoVenta.Text
        arrParam(9) = CType(CboMoneda.SelectedValue, String)
        arrParam(10) = txtTipoCambio.Text
        arrParam(11) = cboUsoCfdi.SelectedValue
        arrParam(12) = CboMetodoPago.SelectedValue
        arrParam(13) = CboFormaPago.SelectedValue
        arrParam(14) = txtCtaBancaria.Text
        arrParam(15) = txtDirCli.Text
        arrParam(16) = txtEntreCallesCli.Text
        arrParam(17) = txtColoniaCli.Text
        arrParam(18) = txtCiudadCli.Text
        arrParam(19) = CmbEstadocli.Text

        arrParam(20) = CboPaisCli.SelectedValue

        arrParam(21) = txtCPCli.Text
        arrParam(22) = txtOC.Text.Trim
        arrParam(23) = txtObservaciones.Text.Trim

        arrParam(24) = txtMovimiento.Text
        arrParam(25) = 0 ' no es sobre pedido


        Dim arrResultado(4) As String


        ' In both branches, a value of 0 in result slot 2 means success.
        Select Case AccionPedidoVenta
            Case 1
                ' On success, slot 0 gives the movement number and slot 1 the folio, both of which
                ' are shown on the form.
                arrResultado = CLI_SP_InsertaCotizacion(arrParam)
                If Val(arrResultado(2)) = 0 Then
                    txtMovimiento.Text = arrResultado(0)

                    txtFolio.Text = arrResultado(1)

                    MsgBox("La cotizacion " & Trim(txtMovimiento.Text) & "   Ha Sido Dado De Alta Correctamente", MsgBoxStyle.Information, "Pedido De Cotizacion")
                    Me.Cursor = Cursors.Default

                    ' After the insert, the detail tabs are enabled and the mode moves to 2, and
                    ' Exit Sub skips the reset so lines can be added to the new quotation.
                    tabDetalle.Enabled = True
                    tabRefacciones.Enabled = True
                    AccionPedidoVenta = 2
                    Exit Sub

                Else

                    MsgBox("La cotizacion no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Pedido De Cotizacion")
                    Exit Sub

                End If


            Case 2
                Dim iDiasPlazo = 0
                ' Only lines with code '---' are summed; for example, two such lines with
                ' SobrePedido 1 and 1 give 2 and trigger the delivery prompt.
                Dim Producto() As DataRow = dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
                For Each row As DataRow In Producto
                    iDiasPlazo += row("SobrePedido")
                Next row

                Dim Msg, Title, Ctxt As String
                Dim Response As Object
                ' The user confirms first, and answering No leaves the form unchanged in edit
                ' mode.
                If MsgBox("Deseas Modificar el Documento : " & Trim(txtMovimiento.Text) & " ?", vbQuestion + vbYesNo, "Confirmar") = vbNo Then
                    Exit Sub
                End If

                If iDiasPlazo > 0 Then
                    ' Define message.    
                    Msg = "Teclea el Plazo de entrega : [Dias] "
                    ' Sets title of message box. 
                    Title = "Servicio de Flete de Articulos sin Existencia"
                    Ctxt = ""
                    ' Sets response to message.    
                    Response = InputBox(Msg, Title, Ctxt)
                    ' Only a numeric entry ends the loop, and that entry becomes slot 25 in place
                    ' of the default 0.
                    Do While Not IsNumeric(Response)
                        Response = InputBox(Msg, Title, Ctxt)
                    Loop
                    arrParam(25) = Response
                End If

                arrResultado = CLI_SP_ModificaCotizacion(arrParam)
                If Val(arrResultado(2)) = 0 Then

                    ' The header is updated first and the lines only after it succeeds. If the
                    ' line update returns False, a message is shown and the form keeps its data
                    ' without resetting.
                    If CLI_SP_ModificaDetalleCotizacion(dtDetallePedidoVta, dtDetallePedidoVtaTempo, txtMovimiento.Text.Trim) = True Then
                        MsgBox("La cotizacion " & Trim(txtMovimiento.Text) & "  se ha modificado satisfactoriamente", MsgBoxStyle.Information, "Actualizacion de Cotizacion")
                    Else
                        MsgBox("El detalle del documento no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Error al Actualizar Documento")
                        Exit Sub
                    End If
                Else
                    MsgBox("El documento no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Error al Actualizar Documento")
                    Exit Sub
                End If
            ' Modes other than 1 and 2 fall through to the reset below.
            Case Else

        End Select
        ' This point is reached only after a successful update or in the fall-through case, and it
        ' returns the form to idle with its controls and tabs reset.
        AccionPedidoVenta = 0
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        ResetTABS()

    End Sub

    ''' <summary>
    ''' Only typed customer codes in new or edit mode trigger a lookup; the seller list is filled
    ''' first so CargaDatosCliente can select the customer's seller in it.
    ''' </summary>
    Private Sub txtCliente_LostFocus(sender As Object, e As EventArgs) Handles TxtCliente.LostFocus


        If TxtCliente.Text.Trim.Length > 0 Then
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), "")
                CargaDatosCliente()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Fills the customer, credit, address and payment fields from a positional array; any runtime
    ''' error jumps to the handler, which shows the error number and text and leaves the later
    ''' fields as they were.
    ''' </summary>
    Private Sub CargaDatosCliente()

        On Error GoTo Err_Renamed


        Dim RecRegresa As Array
        RecRegresa = TraeDatosCliente(Trim(TxtCliente.Text), CboMoneda.Text.Trim, "", 1, "", "")

        ' A first element of "0" means no customer was found, and the form is reset.
        If RecRegresa(0) <> "0" Then 'El Cliente Existe
            TxtNombreCliente.Text = RecRegresa(1)
            TxtRfcCliente.Text = RecRegresa(2)
            txtEstatusCliente.Text = RecRegresa(3)
            TxtSaldoCliente.Text = FormatNumber(Val(RecRegresa(14)), 2)

            ' The credit term (slot 18) decides the sale type: above zero it is CREDITO with
            ' method PPD and editable fields, otherwise CONTADO with PUE and both controls locked.
            iPlazo = Val(RecRegresa(18))
            Dim lcPlazoCliente As String
            lcPlazoCliente = RecRegresa(25)
            If iPlazo > 0 Then
                CboMetodoPago.Enabled = True

                txtPlazo.Enabled = True
                CmbTipoVenta.Text = "CREDITO"
                CboMetodoPago.SelectedValue = "PPD"


            Else
                CmbTipoVenta.Text = "CONTADO"
                CboMetodoPago.SelectedValue = "PUE"
                CboMetodoPago.Enabled = False
                txtPlazo.Enabled = False
            End If
            txtPlazo.Text = iPlazo

            ' The due date is the date picker value plus the term in days; a term of 0 gives the
            ' same day and 30 gives thirty days later.
            txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
            ' The price list from slot 19 is later passed to the article lookup, which refuses to
            ' run while it is zero or less.
            iPrecioxCliente = RecRegresa(19)

            TxtLimiteCreditoCliente.Text = FormatNumber(CDbl(RecRegresa(20)), 2)
            ' Available credit is the limit (slot 20) minus the balance (slot 14); a limit of
            ' 50000 and a balance of 12000 show 38000.00.
            txtDisponible.Text = FormatNumber(CDbl(RecRegresa(20) - CDbl(RecRegresa(14))), 2)

            txtDirCli.Text = RecRegresa(4)
            txtEntreCallesCli.Text = RecRegresa(5)
            txtColoniaCli.Text = RecRegresa(6)
            txtNumDirCli.Text = RecRegresa(7)
            txtCiudadCli.Text = RecRegresa(8)
            CmbEstadocli.Text = RecRegresa(9)
            txtCPCli.Text = RecRegresa(10)
            CboPaisCli.SelectedValue = RecRegresa(27)
            CboFormaPago.SelectedValue = RecRegresa(26)
            txtCtaBancaria.Text = RecRegresa(24)

            ' The seller's value is selected first and its name (slot 13) is then written as the
            ' combo text.
            CboVendedor.SelectedValue = RecRegresa(12).ToString.Trim
            CboVendedor.Text = RecRegresa(13).ToString.Trim
        Else
            Reset()

        End If
        Exit Sub

Err_Renamed:
        MsgBox(Err.Number.ToString & Err.Description)

    End Sub

    ''' <summary>
    ''' Drops any unsaved work: the grid is reloaded, the mode goes back to 0 and every control and
    ''' tab is reset.
    ''' </summary>
    Private Sub CmdCancela_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdCancela.Click
        RellenaGrid()
        AccionPedidoVenta = 0
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        Reset()
        resetArticulo()
        ResetTABS()
        CmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName & " Consulta de Documentos de Clientes "


    End Sub


    ''' <summary>
    ''' TxtSubTotal holds the amount including tax, and TxtImporte holds the amount before discount
    ''' and tax. For example, a price of 100, a quantity of 3, a discount of 10 % and a rate of 16
    ''' give 300, a discount of 30, 43.20 tax and 313.20 in total. With no price yet (no article
    ''' typed) nothing is worked out; non-numeric text in the other boxes raises an error here.
    ''' </summary>
    Public Sub CalcularTotalArticulo()
        ' With no numeric price (for example, before an article is found) the boxes keep their
        ' previous values.
        If Not IsNumeric(TxtPrecio.Text) Then Exit Sub

        Dim lnPrecio As Double
        lnPrecio = CDbl(TxtPrecio.Text)

        Dim lnCantidad As Decimal
        lnCantidad = CDbl(txtCantidad.Text)

        Dim LnTasaIva As Double
        LnTasaIva = CDbl(CboTasaImpArt.Text) 'Tasa de Iva Para el Articulo

        Dim lnPorcDesc As Double
        lnPorcDesc = Val(txtPorcDescuento.Text) 'Porcentaje de descuento del articulo

        Dim lnDesc As Double

        Dim lnSubTotal As Double
        Dim lnIva As Double
        Dim lnImporte As Double


        lnImporte = lnPrecio * lnCantidad
        ' The discount is taken from the percentage typed, and tax is charged after it.
        lnDesc = lnImporte * (lnPorcDesc / 100)
        lnIva = (lnImporte - lnDesc) * (LnTasaIva / 100)
        lnSubTotal = lnImporte - lnDesc + lnIva

        TxtDescuento.Text = FormatNumber(lnDesc, 2)
        TxtSubTotal.Text = FormatNumber(lnSubTotal, 2)
        TxtImpIva.Text = FormatNumber(lnIva, 2)
        TxtImporte.Text = FormatNumber(lnImporte, 2)

    End Sub

    Private Sub TxtCodigoArticulo_LostFocus(sender As Object, e As EventArgs) Handles TxtCodigoArticulo.LostFocus


        On Error GoTo Err_Renamed
        ' The authorized-price flag is cleared before any early exit, so a failed lookup never
        ' keeps the previous article's flag.
        iTienePrecioAutorizado = 0

        If TxtCodigoArticulo.Text.Trim.Length <= 0 Then
            Exit Sub
        End If

        ' The add button is enabled as soon as a code exists, before the customer and price list
        ' checks.
        cmdAgregaaArt.Enabled = True


        If TxtCliente.Text.Trim.Length <= 0 Then
            MsgBox("El cliente no ha sido especificado,favor de revizarlo", MsgBoxStyle.Exclamation, "El Cliente es obligatorio")
            Exit Sub
        End If

        If iPrecioxCliente <= 0 Then
            MsgBox("El cliente no cuenta con Lista de Precios asignada ", MsgBoxStyle.Exclamation, "Lista de Precio incorrecta")
            Exit Sub
        End If


        If Len(Trim(TxtCodigoArticulo.Text)) <= 0 Then
            Exit Sub
        End If

        Dim iTipoSucursal As Integer
        ' The branch type is read before the lookup because type 1 branches refuse inventoriable
        ' articles below.
        iTipoSucursal = TipoSucursal(Trim(NetVariables.Glb_Id_Empresa), cboSucursal.Text.Trim)
        Dim cClaveSucursal As String
        cClaveSucursal = pubTraerClaveSucursal(cboSucursal.Text)
        Dim arrDatosArticulo() As String
        ' The lookup depends on customer, branch, company, movement, price list and currency; a
        ' first element of "0" means the article was not found.
        arrDatosArticulo = TraeDatosArticuloVta(Trim(TxtCliente.Text), Trim(TxtCodigoArticulo.Text), cClaveSucursal, Trim(cboSucursal.Text), Trim(NetVariables.Glb_Id_Empresa), txtMovimiento.Text, iPrecioxCliente, CType(CboMoneda.SelectedValue, String))

        'arrDatosArticulo(0) = "0" cuando no lo encontro

        If arrDatosArticulo(0).Trim = "0" Then
            MsgBox("El Articulo no ha sido localizado")
            Exit Sub
        End If


        'SINO VIENE DE SERVICIO TALLER NO LO PUEDES INSERTAR EN CLIENTES
        If iTipoSucursal = 1 And CBool(arrDatosArticulo(13)) Then
            ' Slot 13 is the inventoriable flag, and on a type 1 branch such articles are rejected
            ' here.
            MsgBox("No es posible agregar articulos inventariables directamente, su procedencia debe ser de Servicio Taller", MsgBoxStyle.Information, "Error al insertar Articulo")
            Exit Sub
        End If
        TxtNombreArticulo.Text = arrDatosArticulo(1)


        ' A one-row table limits the unit combo to the article's own unit, with slot 19 as the
        ' value and slot 4 as the shown name.
        Dim dtUnidades As New DataTable
        dtUnidades.Rows.Clear()
        dtUnidades.Columns.Add("CveUnidad", GetType(String))
        dtUnidades.Columns.Add("Unidad", GetType(String))
        dtUnidades.Rows.Add(arrDatosArticulo(19), arrDatosArticulo(4))
        CboUnidadVta.DataSource = dtUnidades
        CboUnidadVta.DisplayMember = dtUnidades.Columns(1).Caption.ToString
        CboUnidadVta.ValueMember = dtUnidades.Columns(0).Caption.ToString.Trim


        TxtExistencia.Text = arrDatosArticulo(8)
        TxtPrecio.Text = FormatNumber(arrDatosArticulo(9), 2)
        txtPrecioLista.Text = FormatNumber(arrDatosArticulo(9), 2)
        txtPedida.Text = arrDatosArticulo(10)
        ' Available stock is existence (slot 8) minus quantity already ordered (slot 10); 10 on
        ' hand with 3 ordered gives 7.
        txtDisponible.Text = arrDatosArticulo(8) - arrDatosArticulo(10)

        CboTasaImpArt.Text = CDbl(arrDatosArticulo(3))

        txtCveProdServ.Text = arrDatosArticulo(18)
        txtDivision.Text = arrDatosArticulo(7).Trim
        txtDepto.Text = arrDatosArticulo(6).Trim
        txtFamilia.Text = arrDatosArticulo(5)
        txtMarca.Text = arrDatosArticulo(20)
        iTienePrecioAutorizado = arrDatosArticulo(15)
        txtInventariable.Text = arrDatosArticulo(13)

        ' When the article has an authorized price, slot 14 replaces the list price (slot 9) in
        ' TxtPrecio, while txtPrecioLista keeps the list price.
        If iTienePrecioAutorizado = 1 Then
            TxtPrecio.Text = FormatNumber(arrDatosArticulo(14), 2)

        Else
            TxtPrecio.Text = FormatNumber(arrDatosArticulo(9), 2)

        End If
        ' Quantity 1 and zero discount are set before the totals are worked out, so a price of 250
        ' at rate 16 shows 290.00.
        txtPorcDescuento.Text = 0
        TxtDescuento.Text = 0.0
        txtCantidad.Text = 1


        TxtCosto.Text = CDbl(arrDatosArticulo(11))
        txtCostoMin.Text = CDbl(arrDatosArticulo(16))
        txtCostoMax.Text = CDbl(arrDatosArticulo(17))
        CalcularTotalArticulo()

        ' Labour codes MO and MOP show the employee selector, but for an inventoriable article the
        ' branch below hides it again.
        If TxtCodigoArticulo.Text.Trim.ToUpper = "MO" Or TxtCodigoArticulo.Text.Trim.ToUpper = "MOP" Then
            lblEmpleado.Visible = True
            cboEmpleado.Visible = True
            TxtNombreArticulo.Enabled = True

        End If

        ' Non-inventoriable articles get an editable name and an existence and availability of 1,
        ' so the red stock highlight below is not applied.
        If txtInventariable.Text = 0 Then
            TxtNombreArticulo.Enabled = True
            TxtExistencia.Text = 1
            txtDisponible.Text = 1

        Else
            lblEmpleado.Visible = False
            cboEmpleado.Visible = False
            TxtNombreArticulo.Enabled = False

        End If

        ' When slot 21 is "1", the name can be edited whatever the inventoriable flag says.
        If arrDatosArticulo(21) = "1" Then
            TxtNombreArticulo.Enabled = True
        End If


        If dtDetallePedidoVta.Rows.Count > 0 Then


            ' Duplicates are refused only for inventoriable articles; quotes are doubled so a code
            ' containing an apostrophe still forms a valid Select filter.
            If dtDetallePedidoVta.Select("CodigoArticulo='" & TxtCodigoArticulo.Text.Trim.Replace("'", "''") & "'").Count > 0 And txtInventariable.Text > 0 Then
                MsgBox("El articulo ya se encuentra en la cotizacion,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                Exit Sub
            End If


        End If

        ' Red backgrounds mark a missing division, department or family and zero or negative
        ' availability, to draw the user's eye before the article is added.
        If txtDivision.Text.Trim.Length <= 0 Then
            txtDivision.BackColor = Drawing.Color.Red
        Else
            txtDivision.BackColor = Drawing.Color.White
        End If

        If txtDepto.Text.Trim.Length <= 0 Then
            txtDepto.BackColor = Drawing.Color.Red
        Else
            txtDepto.BackColor = Drawing.Color.White
        End If

        If txtFamilia.Text.Trim.Length <= 0 Then
            txtFamilia.BackColor = Drawing.Color.Red
        Else
            txtFamilia.BackColor = Drawing.Color.White
        End If

        If txtDisponible.Text <= 0 Then
            txtDisponible.BackColor = Drawing.Color.Red
        Else
            txtDisponible.BackColor = Drawing.Color.LightYellow
        End If


        Exit Sub


' On any error, the code is cleared and refocused so the user can type it again.
Err_Renamed:

        MsgBox(Err.Description, MsgBoxStyle.Critical, Str(Err.Number) & "Al traer articulo")
        TxtCodigoArticulo.Text = ""
        TxtCodigoArticulo.Focus()
    End Sub


End Class
