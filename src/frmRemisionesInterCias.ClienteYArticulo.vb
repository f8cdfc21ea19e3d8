' Manages the client and item entry of an inter-company remission form. A client chosen through
' the search dialog is copied from global fields into the header by CargaDatosCliente, which also
' sets iPlazo, iPrecioxCliente and the border-VAT checkbox. The item lookup relies on those
' values: it refuses to run without a client and a positive price list, picks the tax rate from
' the checkbox and then calls CalcularTotalArticulo to price the line. The plazo and document-date
' handlers keep the sale type, payment method and due date in step whenever iOpcEx1 = 1.
Partial Public Class frmRemisionesInterCias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the header only when Glb_iExisteCliente = 1 and otherwise clears it with Reset. The
    ''' iPlazo it sets is the ceiling that txtPlazo_TextChanged enforces, and a zero iPrecioxCliente
    ''' blocks the item lookup. Any runtime error shows its number and description and leaves the
    ''' fields filled so far.
    ''' </summary>
    Private Sub CargaDatosCliente()
        On Error GoTo Err_Renamed

        If Glb_iExisteCliente = 1 Then
            TxtNombreCliente.Text = Glb_NombreCliente
            TxtRfcCliente.Text = Glb_RfcCliente
            txtEstatusCliente.Text = Glb_EstadoCliente
            ' Val reads only leading numeric text, so an empty balance shows as 0.00.
            TxtSaldoCliente.Text = FormatNumber(Val(GLB_SaldoActual), 2)
            ' A blank or non-numeric plazo gives 0, which selects the CONTADO/PUE branch below.
            iPlazo = Val(Glb_PlazoCliente)
            ' Any nonzero flag checks the box, and the item lookup then uses the ivaFron rate
            ' instead of iva.
            If GLB_IvaFrontera = 0 Then
                chk_UsaIvaFrontera.Checked = False
            Else
                chk_UsaIvaFrontera.Checked = True
            End If
            'RECUPERA FORMA DE PAGO Y USO DE CFDI
            txtc_RegimenFiscal.Text = Glb_c_RegimenFiscalCli
            txtRegimenFiscal.Text = Glb_RegimenFiscalCli

            ' The uso CFDI list is built from the regimen code set just above, so that code must
            ' be filled first; the SelectedValue assignment further down searches this list.
            CatalogosSAT.pubRellenarCboUsoCFDI(cboUsoCfdi, Trim(txtc_RegimenFiscal.Text))

            'Validación de IVA por Flete
            ValidaIvaFrontera()

            ' A positive plazo means credit with deferred payment (PPD). Otherwise the sale is
            ' cash (PUE) and the plazo box is locked.
            If iPlazo > 0 Then
                CboMetodoPago.Enabled = True
                txtPlazo.Enabled = True
                CmbTipoVenta.Text = "CREDITO"

                CboMetodoPago.SelectedValue = "PPD" ' Pago en parcialidades o Diferido
            Else
                CmbTipoVenta.Text = "CONTADO"
                CboMetodoPago.SelectedValue = "PUE" ' Pago en una sola exhibicion
                txtPlazo.Enabled = False
            End If
            ' Changing this text may raise txtPlazo_TextChanged, which acts only when iOpcEx1 = 1.
            txtPlazo.Text = iPlazo
            Dim dFechaVence As Date
            ' A blank uso CFDI code selects the value 0 instead of an empty string.
            cboUsoCfdi.SelectedValue = IIf(Trim(Glb_c_UsoCFDI) = "", 0, Glb_c_UsoCFDI)
            ' The due date is the document date plus the plazo in days, so a 30-day plazo puts it
            ' 30 days after DpFecha.
            dFechaVence = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
            txtFechaVence.Text = dFechaVence
            iPrecioxCliente = GLB_ListaPrecioCliente

            'LIMITE DE CREDITO
            TxtLimiteCreditoCliente.Text = FormatNumber(Glb_LimiteCreditoCliente, 2)
            ' Shows the credit still available, for example a limit of 10,000 and a balance of
            ' 2,500 display as 7,500.00.
            TxtLimiteCreditoCliente.Text = FormatNumber(Glb_LimiteCreditoCliente - GLB_SaldoActual, 2)

            'datosde entrega
            txtDirCli.Text = Glb_DireccionFCliente
            txtEntreCallesCli.Text = Glb_EntreCallesFCliente
            txtColoniaCli.Text = Glb_ColoniaFCliente
            txtNumDirCli.Text = Glb_NoExteriorFCliente
            txtCiudadCli.Text = Glb_CiudadFCliente
            txtEdoCli.Text = Glb_EstadoFCliente
            txtCPCli.Text = Glb_CodigoPostalFCliente
            txtcPaisCli.Text = Glb_c_PaisFCliente
            txtPaisCli.Text = Glb_PaisFCliente
            'Forma de pago y cuenta bancaria
            CboFormaPago.SelectedValue = Glb_c_FormaDePagoCliente
            txtCtaBancaria.Text = Glb_NumCtaPagoCliente
            'vendedor
            CboVendedor.SelectedValue = Glb_Id_VendedorCliente
            CboVendedor.Text = Glb_Nom_VendedorCliente
            Glb_iExisteCliente = 1
        Else
            ' With no loaded client the header is cleared instead of filled.
            Reset()
        End If
        Exit Sub
Err_Renamed:
        MsgBox(Err.Number.ToString + Err.Description)
    End Sub
    ''' <summary>
    ''' Drops the current edit. Setting AccionPedidoVenta to 0 also makes the client search button
    ''' do nothing until a new or edit mode is set again.
    ''' </summary>
    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        RellenaGrid()
        AccionPedidoVenta = 0
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        Reset()
        resetArticulo()
        ResetTABS()
        CmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName + " Consulta de Documentos de Clientes "
    End Sub
    ''' <summary>
    ''' Works out the line totals. Example: price 100, quantity 2 gives 200; 10% discount is 20; 16%
    ''' tax on 180 is 28.80; 4% withholding on 180 is 7.20; total 180 + 28.80 - 7.20 = 201.60.
    ''' </summary>
    Public Sub CalcularTotalArticulo()
        On Error GoTo ErrHandler
        Dim mPrecio As Double
        Dim mCant As Decimal
        Dim mSubTotal As Double
        Dim mDescuento As Double
        Dim mTasaImpuesto As Double
        Dim mTasaImpuestoR As Double
        Dim mImporteImpuesto As Double
        Dim mImporteRetencion As Double
        Dim mTotal As Double

        ' Text is converted implicitly. If any box is not numeric, control jumps to the empty
        ' handler, and the result boxes keep their previous values.
        mPrecio = TxtPrecio.Text
        mCant = CDbl(txtCantidad.Text)
        ' Rates are percentages such as 16, not fractions. The lookup multiplies the withholding
        ' fraction by 100 to match.
        mTasaImpuesto = CboTasaImpArt.Text
        mTasaImpuestoR = CboTasaImpArtR.Text
        mSubTotal = mPrecio * mCant
        TxtImporte.Text = FormatNumber(mSubTotal, 2)

        ' The amount is recomputed only for a positive percentage. At 0 the discount amount
        ' already in TxtDescuento is used as it stands.
        If txtPorcDescuento.Text > 0 Then
            ' Works from the formatted TxtImporte text, so the discount applies to the subtotal
            ' rounded to two decimals.
            TxtDescuento.Text = TxtImporte.Text * (txtPorcDescuento.Text / 100)
        End If

        mDescuento = TxtDescuento.Text
        ' Tax and withholding are both charged on the amount after discount.
        mImporteImpuesto = (mSubTotal - mDescuento) * (mTasaImpuesto / 100)
        mImporteRetencion = ((mSubTotal - mDescuento) * (mTasaImpuestoR / 100))
        mTotal = (mSubTotal - mDescuento) + mImporteImpuesto - mImporteRetencion

        TxtDescuento.Text = FormatNumber(mDescuento, 2)
        TxtImpIva.Text = FormatNumber(mImporteImpuesto, 2)
        txtRetencion.Text = FormatNumber(mImporteRetencion, 2)

        ' TxtSubTotal receives the line total after tax and withholding, not the amount before
        ' tax.
        TxtSubTotal.Text = FormatNumber(mTotal, 2)

        Exit Sub
ErrHandler:
    End Sub
    ''' <summary>
    ''' Looks up the typed code for the current client, branch, movement, price list and currency.
    ''' It clears the flags from any earlier article first and rejects the item if no row is found,
    ''' Id_EmpresaExistencia is blank, it is a gift item, or it is inventariable at a TipoSucursal 1
    ''' branch.
    ''' </summary>
    Private Sub TxtCodigoArticulo_LostFocus(sender As Object, e As EventArgs) Handles TxtCodigoArticulo.LostFocus
        On Error GoTo ErrHandler

        iTienePrecioAutorizado = 0
        iTieneSolicitudPrecio = 0
        Glb_iTienePromocion = 0
        Glb_sClavePromocion = ""
        Glb_sPromoOpcion = ""
        Glb_sTipoPromocion = ""
        Glb_iId_Promocion = 0
        txt_EnTransito.Text = 0
        chkSobrePedido.Checked = False

        If TxtCodigoArticulo.Text.Trim.Length > 0 Then
            ' The add button is enabled before the checks, so it stays enabled when a check below
            ' exits.
            cmdAgregaaArt.Enabled = True
            '315 Se obliga a capturar un cliente antes de agregar producto
            If TxtCliente.Text.Trim.Length <= 0 Then
                MsgBox("El cliente no ha sido especificado,favor de revizarlo", MsgBoxStyle.Exclamation, "El Cliente es obligatorio")
                Exit Sub
            End If
            If iPrecioxCliente <= 0 Then
                MsgBox("El cliente no cuenta con Lista de Precios asignada ", MsgBoxStyle.Exclamation, "Lista de Precio incorrecta")
                Exit Sub
            End If

            If Len(Trim(TxtCodigoArticulo.Text)) > 0 Then
                pubTraerClaveSucursal(cboSucursal.Text)

                Dim ds As DataSet
                ds = VTAS_SPR_TraerDatosArticuloInterCia(Trim(TxtCliente.Text), Trim(TxtCodigoArticulo.Text), Trim(cboSucursal.Text), txtMovimiento.Text, iPrecioxCliente, CboMoneda.SelectedValue)

                ' Clearing empties the rows of the table from the previous lookup before the
                ' variable is pointed at the new result. Only row 0 of it is used from here on.
                dtInfoArticuloVenta.Clear()

                dtInfoArticuloVenta = ds.Tables(0)
                If dtInfoArticuloVenta.Rows.Count <= 0 Then
                    MsgBox("El Articulo no ha sido localizado")
                    Exit Sub
                End If
                'EN LA PRIMERA ENTRADA A LA FUNCION GUARDAMOS EL ID EE(se guarda a nivel interno en tabla)
                txtId_EmpresaExistencia.Text = dtInfoArticuloVenta.Rows(0).Item("Id_EmpresaExistencia")
                If Len(Trim(txtId_EmpresaExistencia.Text)) <= 0 Then
                    MsgBox("No es posible agregar articulo, tiene información incompleta en su configuración", MsgBoxStyle.Information, "Error al insertar Articulo")
                    Exit Sub
                End If

                ' Only this rejection also clears the item fields through resetArticulo; the
                ' others leave them as they are.
                iEsArticuloRegalo = dtInfoArticuloVenta.Rows(0).Item("Es_ArtRegalo")
                If iEsArticuloRegalo > 0 Then
                    MsgBox("No es posible agregar un articulo de regalo manualmente, su procedencia debe ser de una Promocion Activa", MsgBoxStyle.Information, "Atención !!")
                    resetArticulo()
                    Exit Sub
                End If
                ' And evaluates both operands, and the Inventariable value is converted to Boolean
                ' for the test.
                If (CInt(dtInfoArticuloVenta.Rows(0).Item("TipoSucursal")) = 1) And dtInfoArticuloVenta.Rows(0).Item("Inventariable") Then
                    MsgBox("No es posible agregar articulos inventariables directamente, su procedencia debe ser de Servicio Taller", MsgBoxStyle.Information, "Error al insertar Articulo")
                    Exit Sub
                End If

                Dim dtMarcas As DataTable
                TxtNombreArticulo.Text = dtInfoArticuloVenta.Rows(0).Item("Nombre")
                dtMarcas = New DataTable

                dtMarcas.Rows.Clear()
                dtMarcas.Columns.Add("CveUnidad", GetType(System.String))
                dtMarcas.Columns.Add("Unidad", GetType(System.String))
                ' A one-row table, so the unit combo offers only the sale unit: c_ClaveUnidad as
                ' the value, UnidadVenta as the text.
                dtMarcas.Rows.Add(dtInfoArticuloVenta.Rows(0).Item("c_ClaveUnidad"), dtInfoArticuloVenta.Rows(0).Item("UnidadVenta"))

                'unidad
                CboUnidadVta.DataSource = dtMarcas
                CboUnidadVta.DisplayMember = dtMarcas.Columns(1).Caption.ToString
                CboUnidadVta.ValueMember = dtMarcas.Columns(0).Caption.ToString.Trim
                TxtExistencia.Text = dtInfoArticuloVenta.Rows(0).Item("Existencia")

                TxtPrecio.Text = FormatNumber(dtInfoArticuloVenta.Rows(0).Item("PrecioLista"), 2)
                txtPrecioLista.Text = FormatNumber(dtInfoArticuloVenta.Rows(0).Item("PrecioLista"), 2)
                txtPedida.Text = dtInfoArticuloVenta.Rows(0).Item("CantidadPedida")
                ' Available is stock minus ordered quantity, for example 50 - 12 = 38.
                txtDisponible.Text = (dtInfoArticuloVenta.Rows(0).Item("Existencia") - dtInfoArticuloVenta.Rows(0).Item("CantidadPedida"))


                'Si cliente especificó Iva Frontera:
                If chk_UsaIvaFrontera.Checked = True Then
                    CboTasaImpArt.Text = CDbl(dtInfoArticuloVenta.Rows(0).Item("ivaFron"))
                Else    'Cliente No es por Iva Frontera
                    CboTasaImpArt.Text = CDbl(dtInfoArticuloVenta.Rows(0).Item("iva"))
                End If
                ' The withholding is stored as a fraction, so 0.04 becomes 4, the percentage
                ' CalcularTotalArticulo divides by 100.
                CboTasaImpArtR.Text = CDbl(dtInfoArticuloVenta.Rows(0).Item("c_TasaOCuotaR")) * 100

                txtCveProdServ.Text = dtInfoArticuloVenta.Rows(0).Item("c_ClaveProdServ")
                txtDivision.Text = dtInfoArticuloVenta.Rows(0).Item("Division")
                txtDepto.Text = dtInfoArticuloVenta.Rows(0).Item("Depto")
                txtFamilia.Text = dtInfoArticuloVenta.Rows(0).Item("Familia")
                txtMarca.Text = dtInfoArticuloVenta.Rows(0).Item("Marca")

                iTienePrecioAutorizado = dtInfoArticuloVenta.Rows(0).Item("EstatusSolicitud_AutorizacionPrecio")
                dPrecioSolicitudAutorizado = dtInfoArticuloVenta.Rows(0).Item("PrecioSolicitud_Autorizacion")
                iTieneSolicitudPrecio = dtInfoArticuloVenta.Rows(0).Item("TieneSolicitud_AutorizacionPrecio")
                iTienePrecioEspecial = dtInfoArticuloVenta.Rows(0).Item("TienePrecioEspecial")
                dPrecioEspecial = dtInfoArticuloVenta.Rows(0).Item("PrecioEspecial")
                txtInventariable.Text = dtInfoArticuloVenta.Rows(0).Item("Inventariable")

                ' A special price replaces the list price already written above whenever its flag
                ' is positive.
                If iTienePrecioEspecial > 0 Then
                    TxtPrecio.Text = FormatNumber(dPrecioEspecial, 2)
                Else
                    TxtPrecio.Text = FormatNumber(dtInfoArticuloVenta.Rows(0).Item("PrecioLista"), 2)
                End If
                ' Keeps a copy of the starting price chosen here.
                txtPrecioEspecial.Text = FormatNumber(TxtPrecio.Text, 2) 'SE guarda en memoria el precio especial original y por si cambia la lista de precio , que vuelva yarriba a validar
                ' Starting with quantity 1 and no discount, the first line total equals the price
                ' plus tax less withholding, for example 100 at 16% with no withholding gives
                ' 116.00.
                txtPorcDescuento.Text = 0
                TxtDescuento.Text = 0.0#
                txtCantidad.Text = 1

                TxtCosto.Text = CDbl(dtInfoArticuloVenta.Rows(0).Item("CostoPromedio"))
                txtCostoMin.Text = CDbl(dtInfoArticuloVenta.Rows(0).Item("CostoMin"))
                txtCostoMax.Text = CDbl(dtInfoArticuloVenta.Rows(0).Item("CostoMax"))

                CalcularTotalArticulo()

                'Inventariable
                If TxtCodigoArticulo.Text.Trim.ToUpper = "MO" Or TxtCodigoArticulo.Text.Trim.ToUpper = "MOP" Then
                    lblEmpleado.Visible = True
                    cboEmpleado.Visible = True
                    TxtNombreArticulo.Enabled = True
                End If
                ' Non-inventariable items get stock and available set to 1, which keeps the red
                ' available marker off, and only they allow a discount percentage.
                If txtInventariable.Text = 0 Then
                    TxtNombreArticulo.Enabled = True
                    TxtExistencia.Text = 1
                    txtDisponible.Text = 1
                    txtPorcDescuento.Enabled = True
                Else
                    lblEmpleado.Visible = False
                    cboEmpleado.Visible = False
                    TxtNombreArticulo.Enabled = False
                    txtPorcDescuento.Enabled = False
                End If
                ' A ProdServ key of "1" also allows the item name to be edited.
                If dtInfoArticuloVenta.Rows(0).Item("c_ClaveProdServ") = "1" Then
                    TxtNombreArticulo.Enabled = True
                End If

                'kardex 100 11-08-2017
                If dtDetallePedidoVta.Rows.Count > 0 Then
                    ' Repeats are refused only for inventariable items. By this point the fields
                    ' are already filled, so they stay filled after the message.
                    If dtDetallePedidoVta.Select("CodigoArticulo='" & TxtCodigoArticulo.Text.Trim & "'").Count > 0 And txtInventariable.Text > 0 Then
                        MsgBox("El articulo ya se encuentra en la cotizacion,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                        Exit Sub

                    End If
                End If

                'Marcar campos vacios
                If txtDivision.Text.Trim.Length <= 0 Then
                    txtDivision.BackColor = Color.Red
                Else
                    txtDivision.BackColor = Color.White
                End If
                'Marcar campos vacios
                If txtDepto.Text.Trim.Length <= 0 Then
                    txtDepto.BackColor = Color.Red
                Else
                    txtDepto.BackColor = Color.White
                End If
                'Marcar campos vacios
                If txtFamilia.Text.Trim.Length <= 0 Then
                    txtFamilia.BackColor = Color.Red
                Else
                    txtFamilia.BackColor = Color.White
                End If
                'Marcas disponible
                If txtDisponible.Text <= 0 Then
                    txtDisponible.BackColor = Color.Red
                Else
                    txtDisponible.BackColor = Color.LightYellow
                End If
            End If
        End If
        Exit Sub
' Any runtime error in the lookup shows its message, clears the code and returns focus to it for a
' new entry.
ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical, Str(Err.Number) + "Al traer articulo")
        TxtCodigoArticulo.Text = ""
        TxtCodigoArticulo.Focus()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Acts only when iOpcEx1 = 1 and the text is numeric. A plazo above iPlazo is put back to
    ''' iPlazo. That assignment raises this handler again, and the checks below then run on the
    ''' restored value. For example, with iPlazo 30, typing 45 returns to 30, and because 30 &gt; 0
    ''' the CONTADO/PUE set in the reset branch is replaced by CREDITO/PPD.
    ''' </summary>
    Private Sub txtPlazo_TextChanged(sender As Object, e As EventArgs) Handles txtPlazo.TextChanged
        If iOpcEx1 = 1 Then
            If IsNumeric(txtPlazo.Text) = True Then
                If Val(txtPlazo.Text) > Val(iPlazo) Then
                    MsgBox("El plazo de " & txtPlazo.Text & " No puede ser mayor al establecido por el departamento de credito " & Trim(iPlazo) & " dias.", MsgBoxStyle.Exclamation, "Plazo de Cliente ")
                    txtPlazo.Text = iPlazo
                    txtPlazo.Focus()

                    CmbTipoVenta.Text = "CONTADO"
                    'COMPLEMENTO DE PAGO
                    CboMetodoPago.SelectedValue = "PUE" ' Pago en una sola exhibicion
                End If
                If Val(txtPlazo.Text) > 0 Then
                    CmbTipoVenta.Text = "CREDITO"
                    'COMPLEMENTO DE PAGO
                    CboMetodoPago.SelectedValue = "PPD" ' Pago en parcialidades o Diferido
                End If
                If Val(txtPlazo.Text) <= 0 Then
                    CmbTipoVenta.Text = "CONTADO"
                    'COMPLEMENTO DE PAGO
                    CboMetodoPago.SelectedValue = "PUE" ' Pago en una sola exhibicion
                End If
                Dim dFechaVence As Date
                ' The due date follows every accepted plazo change.
                dFechaVence = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
                txtFechaVence.Text = dFechaVence
            End If
        End If
    End Sub
    ''' <summary>
    ''' A new document date moves the due date while keeping the same plazo.
    ''' </summary>
    Private Sub DpFecha_ValueChanged(sender As Object, e As EventArgs) Handles DpFecha.ValueChanged
        If iOpcEx1 = 1 And IsNumeric(txtPlazo.Text) Then
            Dim dFechaVence As Date
            dFechaVence = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
            txtFechaVence.Text = dFechaVence
        End If
    End Sub
    ''' <summary>
    ''' Works only when AccionPedidoVenta is 1 or 2. If ValidaSiUsaTicket_Dscto returns True, no
    ''' dialog opens and the earlier client id is put back.
    ''' </summary>
    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        ' Errors in this handler are ignored and execution moves to the next statement, except
        ' when the client's data cannot be loaded.
        On Error Resume Next

        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
            If ValidaSiUsaTicket_Dscto() = False Then
                frmSelCliente.chkValidaSucursal.Checked = True
                frmSelCliente.cmbEstatus.Text = "TODOS"
                frmSelCliente.txtId_Sucursal.Text = Trim(cboSucursal.Text)
                frmSelCliente.ShowDialog()
                ' Loads the chosen client into the global fields that CargaDatosCliente reads, so
                ' it must run first; the box takes the client only once its data has loaded.
                If Not CargaClientexSucursal(Trim(cboSucursal.Text), Trim(Glb_IdCliente)) Then Exit Sub
                TxtCliente.Text = Glb_IdCliente
                ' The salesperson list is filled before CargaDatosCliente so that the client's
                ' salesperson id can be matched in it.
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
                CargaDatosCliente()
            Else
                TxtCliente.Text = Glb_IdCliente_Ant
            End If
        End If
    End Sub
End Class
