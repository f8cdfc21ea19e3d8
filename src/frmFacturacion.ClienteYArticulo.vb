' Fills the invoice form from customer and article data and keeps the sale terms consistent as the
' user edits them. BtnBuscarCliente_Click lets the user pick a customer, loads that customer's
' vendors and calls CargaDatosCliente, which copies the Glb_ customer values into the form and
' chooses credit or cash from the plazo. Leaving TxtCodigoArticulo fetches the article for the
' customer's price list and fills the article fields, then calls CalcularTotalArticulo. The plazo
' and date handlers recompute the due date, and CmdCancela_Click returns the form to its idle
' state.
Imports System.Math
Imports System.Data
Imports System.Data.SqlClient
Imports torreVio.CPROD_COMPPAGO

Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works only when Glb_iExisteCliente is 1; otherwise Reset clears the form. Errors are shown
    ''' as number plus description, and the fields after the failing line stay unchanged.
    ''' </summary>
    Private Sub CargaDatosCliente()
        On Error GoTo ErrCargaDatosCliente
        If Glb_iExisteCliente = 1 Then
            TxtNombreCliente.Text = Glb_NombreCliente
            TxtRfcCliente.Text = Glb_RfcCliente
            txtEstatusCliente.Text = Glb_EstadoCliente
            ' Val turns a blank or non-numeric balance into 0, so the box shows 0.00 instead of
            ' raising an error.
            TxtSaldoCliente.Text = FormatNumber(Val(GLB_SaldoActual), 2)
            iPlazo = Val(Glb_PlazoCliente)
            ' Any nonzero GLB_IvaFrontera ticks the border-IVA box, which later decides whether
            ' the article lookup uses the ivaFron rate or the iva rate.
            chk_UsaIvaFrontera.Checked = (If(GLB_IvaFrontera = 0, False, True))

            txtc_RegimenFiscal.Text = Glb_c_RegimenFiscalCli
            txtRegimenFiscal.Text = Glb_RegimenFiscalCli
            ' The Uso CFDI list depends on the fiscal regime, so it must be filled before
            ' cboUsoCfdi.SelectedValue is set further down.
            CatalogosSAT.pubRellenarCboUsoCFDI(cboUsoCfdi, Trim(txtc_RegimenFiscal.Text))
            ValidaIvaFrontera()
            ' A positive plazo means a credit sale (method PPD) and enables the plazo box; zero or
            ' less means a cash sale (PUE) with the plazo box locked.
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

            txtPlazo.Text = iPlazo
            cboUsoCfdi.SelectedValue = IIf(Trim(Glb_c_UsoCFDI) = "", 0, Glb_c_UsoCFDI)
            ' Due date = DpFecha plus the plazo in days; for example, a plazo of 30 from the 1st
            ' gives the 31st of a 31-day month.
            txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)

            iPrecioxCliente = GLB_ListaPrecioCliente
            TxtLimiteCreditoCliente.Text = FormatNumber(Glb_LimiteCreditoCliente, 2)
            ' Available credit is limit minus current balance; a limit of 10,000 with a 2,500
            ' balance shows 7,500.00.
            txtDisponible.Text = FormatNumber(Glb_LimiteCreditoCliente - GLB_SaldoActual, 2)
            txtDirCli.Text = Glb_DireccionFCliente
            txtEntreCallesCli.Text = Glb_EntreCallesFCliente
            txtColoniaCli.Text = Glb_ColoniaFCliente
            txtNumDirCli.Text = Glb_NoExteriorFCliente
            txtCiudadCli.Text = Glb_CiudadFCliente
            txtEdoCli.Text = Glb_EstadoFCliente
            txtCPCli.Text = Glb_CodigoPostalFCliente
            txtcPaisCli.Text = Glb_c_PaisFCliente
            txtPaisCli.Text = Glb_PaisFCliente
            CboFormaPago.SelectedValue = Glb_c_FormaDePagoCliente
            txtCtaBancaria.Text = Glb_NumCtaPagoCliente
            ' The vendor list was loaded by the caller, so selecting by id works here; the name is
            ' then written into the box text as well.
            CboVendedor.SelectedValue = Glb_Id_VendedorCliente
            CboVendedor.Text = Glb_Nom_VendedorCliente
            Glb_iExisteCliente = 1

        Else
            Reset()
        End If

        Exit Sub
ErrCargaDatosCliente:
        MsgBox(Err.Number.ToString() & Err.Description)
    End Sub

    ''' <summary>
    ''' Resets the sale action to Nada, restores the grid, buttons, controls, tabs and article
    ''' fields to their idle state, and retitles the window for document lookup.
    ''' </summary>
    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancela.Click

        RellenaGrid()
        AccionPedidoVenta = eTipoAccionVta.Nada

        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        Reset()
        resetArticulo()
        ResetTABS()
        CmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName & " " & "Consulta de Documentos de Clientes "


    End Sub

    ''' <summary>
    ''' Reads price, quantity and both tax rates from the boxes, and rewrites the amount, discount,
    ''' tax, retention and subtotal boxes rounded to 2 decimals. If any box does not convert to a
    ''' number, control jumps to the end label and the rest is skipped without a message.
    ''' </summary>
    Public Sub CalcularTotalArticulo()
        Dim Precio, Cantidad, Importe, ImpIva, SubTotal, Descuento, TasaI, rTasa, Retencion As Double
        On Error GoTo Err_Renamed
        Precio = TxtPrecio.Text
        Cantidad = txtCantidad.Text
        TasaI = CboTasaImpArt.Text
        rTasa = CboTasaImpArtR.Text
        Importe = Precio * Cantidad
        TxtImporte.Text = FormatNumber(Importe, 2)
        'Si Se pone descuento 
        If txtPorcDescuento.Text > 0 Then
            ' Only a positive percentage recalculates the discount from the amount; with 0% the
            ' discount already in TxtDescuento is kept and used.
            TxtDescuento.Text = TxtImporte.Text * (txtPorcDescuento.Text / 100)
        End If

        Descuento = TxtDescuento.Text

        ' Tax and retention are both charged on the amount after discount. Example: 100 x 2 =
        ' 200, 10% off = 20, tax 16% of 180 = 28.80, retention 4% of 180 = 7.20, subtotal
        ' 200 - 20 + 28.80 - 7.20 = 201.60.
        ImpIva = (Importe - Descuento) * (TasaI / 100)
        Retencion = (Importe - Descuento) * (rTasa / 100)


        SubTotal = Importe - Descuento + ImpIva - Retencion

        'SUMA  IVA - DESCUENTO al total

        TxtDescuento.Text = FormatNumber(Descuento, 2)
        TxtImpIva.Text = FormatNumber(ImpIva, 2)
        txtRetencion.Text = FormatNumber(Retencion, 2)
        TxtSubTotal.Text = FormatNumber(SubTotal, 2)

Err_Renamed:
    End Sub


    ''' <summary>
    ''' Every price and promotion flag is cleared before the checks, so a blank code or a failed
    ''' check leaves no flags from the previous article.
    ''' </summary>
    Private Sub TxtCodigoArticulo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCodigoArticulo.LostFocus

        On Error GoTo Err
        iTienePrecioAutorizado = 0
        iTieneSolicitudPrecio = 0
        Glb_iTienePromocion = 0
        Glb_sClavePromocion = ""
        Glb_sPromoOpcion = ""
        Glb_sTipoPromocion = ""
        Glb_iId_Promocion = 0
        txt_EnTransito.Text = 0
        chkSobrePedido.Checked = False
        If (TxtCodigoArticulo.Text.Trim.Length <= 0) Then
            Exit Sub
        Else
            cmdAgregaaArt.Enabled = True
        End If
        If TxtCliente.Text.Trim.Length <= 0 Then
            MsgBox("El cliente no ha sido especificado,favor de revizarlo", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "El Cliente es obligatorio")
            Exit Sub
        End If

        ' An article cannot be priced unless the customer has a price list, which is passed to the
        ' lookup below.
        If iPrecioxCliente <= 0 Then
            MsgBox("El cliente no cuenta con Lista de Precios asignada ", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Lista de Precio incorrecta")
            Exit Sub
        End If

        If Len(Trim(TxtCodigoArticulo.Text)) <= 0 Then
            Exit Sub
        End If

        Conexiones.pubTraerClaveSucursal(cboSucursal.Text)

        Dim ds As DataSet
        ' The lookup takes the customer, code, branch, movement, price list and currency; only row
        ' 0 of the first table is used.
        ds = Conexiones.VTAS_SPR_TraerDatosArticulo(Trim(TxtCliente.Text), Trim(TxtCodigoArticulo.Text), Trim(cboSucursal.Text), txtMovimiento.Text, iPrecioxCliente, CboMoneda.SelectedValue)
        dtInfoArticuloVenta.Clear()
        dtInfoArticuloVenta = ds.Tables(0)
        If dtInfoArticuloVenta.Rows.Count <= 0 Then
            MsgBox("El Articulo no ha sido localizado")
        Else
            iEsArticuloRegalo = dtInfoArticuloVenta.Rows(0).Item("Es_ArtRegalo")
            If iEsArticuloRegalo > 0 Then

                MsgBox("No es posible agregar un articulo de regalo manualmente, su procedencia debe ser de una Promocion Activa", MsgBoxStyle.Information, "Atención !!")
                resetArticulo()
                Exit Sub
            End If
            ' At a branch whose TipoSucursal is 1, inventory-tracked articles are refused here.
            If ((dtInfoArticuloVenta.Rows(0).Item("TipoSucursal") = 1) And (dtInfoArticuloVenta.Rows(0).Item("Inventariable"))) Then
                MsgBox("No es posible agregar articulos inventariables directamente, su procedencia debe ser de Servicio Taller", MsgBoxStyle.Information, "Error al insertar Articulo")
                Exit Sub
            End If

            TxtNombreArticulo.Text = dtInfoArticuloVenta.Rows(0).Item("Nombre")
            ' The unit combo is bound to a one-row table holding the article's unit code and name,
            ' so the sale unit cannot be changed.
            Dim dt As New DataTable
            dt.Rows.Clear()
            dt.Columns.Add("CveUnidad", GetType(String))
            dt.Columns.Add("Unidad", GetType(String))
            dt.Rows.Add(dtInfoArticuloVenta.Rows(0).Item("c_ClaveUnidad"), dtInfoArticuloVenta.Rows(0).Item("UnidadVenta"))
            CboUnidadVta.DataSource = dt
            CboUnidadVta.DisplayMember = dt.Columns(1).Caption.ToString
            CboUnidadVta.ValueMember = dt.Columns(0).Caption.ToString.Trim

            TxtExistencia.Text = dtInfoArticuloVenta.Rows(0).Item("Existencia")
            TxtPrecio.Text = FormatNumber(dtInfoArticuloVenta.Rows(0).Item("PrecioLista"), 2)
            txtPrecioLista.Text = FormatNumber(dtInfoArticuloVenta.Rows(0).Item("PrecioLista"), 2)
            txtPedida.Text = dtInfoArticuloVenta.Rows(0).Item("CantidadPedida")
            ' The same availability box used for customer credit is overwritten here with stock
            ' minus quantity already ordered; for example, 10 in stock with 4 ordered shows 6.
            txtDisponible.Text = dtInfoArticuloVenta.Rows(0).Item("Existencia") - dtInfoArticuloVenta.Rows(0).Item("CantidadPedida")
            If chk_UsaIvaFrontera.Checked = True Then
                CboTasaImpArt.Text = CDbl(dtInfoArticuloVenta.Rows(0).Item("ivaFron"))
            Else
                CboTasaImpArt.Text = CDbl(dtInfoArticuloVenta.Rows(0).Item("iva"))
            End If
            ' The retention rate comes as a fraction and is shown as a percentage, so 0.04 becomes
            ' 4, matching how CalcularTotalArticulo divides by 100.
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

            ' A special price replaces the list price, and txtPrecioEspecial keeps the starting
            ' price either way.
            If iTienePrecioEspecial > 0 Then
                TxtPrecio.Text = FormatNumber(dPrecioEspecial, 2)
            Else
                TxtPrecio.Text = FormatNumber(dtInfoArticuloVenta.Rows(0).Item("PrecioLista"), 2)
            End If
            txtPrecioEspecial.Text = FormatNumber(TxtPrecio.Text, 2)


            txtPorcDescuento.Text = 0
            TxtDescuento.Text = 0.0
            ' Before totals are calculated, the line starts at quantity 1 with no discount.
            txtCantidad.Text = 1
            TxtCosto.Text = CDbl(dtInfoArticuloVenta.Rows(0).Item("CostoPromedio"))
            txtCostoMin.Text = CDbl(dtInfoArticuloVenta.Rows(0).Item("CostoMin"))
            txtCostoMax.Text = CDbl(dtInfoArticuloVenta.Rows(0).Item("CostoMax"))
            CalcularTotalArticulo()

            'Si es mano de obra 
            If (TxtCodigoArticulo.Text.Trim().ToUpper() = "MO" Or TxtCodigoArticulo.Text.Trim().ToUpper() = "MOP") Then
                lblEmpleado.Visible = True
                cboEmpleado.Visible = True
                TxtNombreArticulo.Enabled = True
            End If
            ' Articles not tracked in inventory get stock and availability set to 1, which keeps
            ' the red no-stock warning off, and they allow a discount and a renamed description.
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

            If dtInfoArticuloVenta.Rows(0).Item("c_ClaveProdServ") = "1" Then
                TxtNombreArticulo.Enabled = True
            End If
            'valida si ya está integrado el articulo en el grid 
            If dtDetallePedidoVta.Rows.Count > 0 Then
                ' Single quotes in the code are doubled so the DataTable filter stays valid.
                ' Duplicates are refused only for inventory-tracked articles, and this early exit
                ' also skips the in-transit lookup.
                If dtDetallePedidoVta.Select("CodigoArticulo='" + TxtCodigoArticulo.Text.Trim.Replace("'", "''") + "'").Count > 0 And txtInventariable.Text > 0 Then
                    MsgBox("El articulo ya se encuentra en la cotizacion,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                    Exit Sub
                End If
            End If

            'Para el caso de que no tenga configurada la familia 
            If txtDivision.Text.Trim.Length <= 0 Then
                txtDivision.BackColor = Color.Red
            Else
                txtDivision.BackColor = Color.White
            End If

            If txtDepto.Text.Trim.Length <= 0 Then
                txtDepto.BackColor = Color.Red
            Else
                txtDepto.BackColor = Color.White
            End If

            If txtFamilia.Text.Trim.Length <= 0 Then
                txtFamilia.BackColor = Color.Red
            Else
                txtFamilia.BackColor = Color.White
            End If

            If txtDisponible.Text <= 0 Then
                txtDisponible.BackColor = Color.Red
            Else
                txtDisponible.BackColor = Color.LightYellow
            End If
        End If

        ' Trae la cantidad de articulos en tránsito
        TraerCantidadArticuloenTransito()
        Exit Sub
' After an error the code box is cleared and gets the focus back, so the user must type the
' article code again.
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical, Str$(Err.Number) & "Al traer articulo")
        TxtCodigoArticulo.Text = ""
        TxtCodigoArticulo.Focus()

    End Sub


    ''' <summary>
    ''' Runs only while iOpcEx1 is 1. A plazo above the customer's limit is reset to that limit; for
    ''' example, with a limit of 30, typing 45 restores 30, and because 30 &gt; 0 the checks that
    ''' follow leave the sale as CREDITO/PPD. The CONTADO set right after the reset lasts only when
    ''' the limit itself is 0.
    ''' </summary>
    Private Sub txtPlazo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlazo.TextChanged

        'Se realizara la validación tomando encuenta de los plazos establecidos 

        If iOpcEx1 = 1 Then
            If IsNumeric(txtPlazo.Text) Then
                If Val(txtPlazo.Text) > Val(iPlazo) Then

                    MsgBox("El plazo de " & txtPlazo.Text & " No puede ser mayor al establecido por el departamento de credito " & Trim(iPlazo) & " dias.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Plazo de Cliente ")
                    ' Setting Text fires this handler again with the limit value before the
                    ' current call continues.
                    txtPlazo.Text = iPlazo
                    txtPlazo.Focus()
                    CmbTipoVenta.Text = "CONTADO"
                    CboMetodoPago.SelectedValue = "PUE"
                End If
                If Val(txtPlazo.Text) > 0 Then
                    CmbTipoVenta.Text = "CREDITO"
                    CboMetodoPago.SelectedValue = "PPD"
                End If
                If Val(txtPlazo.Text) <= 0 Then
                    CmbTipoVenta.Text = "CONTADO"
                    CboMetodoPago.SelectedValue = "PUE"
                End If
                ' IsNumeric passed above, so CDbl can convert the plazo here.
                txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
            End If

        End If
    End Sub


    Private Sub DpFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DpFecha.ValueChanged
        If iOpcEx1 = 1 Then
            ' Val treats a blank plazo as 0, so the due date then equals the document date.
            txtFechaVence.Text = DateAdd(DateInterval.Day, Val(txtPlazo.Text), DpFecha.Value)
        End If

    End Sub

    ''' <summary>
    ''' Works only while a sale is being created or modified. If discount tickets are already in
    ''' use, the customer cannot change and the previous id is put back.
    ''' </summary>
    Private Sub BtnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click
        ' Any error stops the remaining steps and is shown to the user.
        On Error GoTo NotificaError
        If AccionPedidoVenta = eTipoAccionVta.NuevaVenta Or AccionPedidoVenta = eTipoAccionVta.ModificaVenta Then
            'Validacion de si ya estan usando tickets de descuento 
            If ValidaSiUsaTicket_Dscto() = False Then
                frmSelCliente.chkValidaSucursal.Checked = True
                frmSelCliente.cmbEstatus.Text = "TODOS"
                frmSelCliente.txtId_Sucursal.Text = Trim(cboSucursal.Text)
                frmSelCliente.ShowDialog()
                ' The id picked in the dialog is read from Glb_IdCliente once the modal dialog
                ' closes.
                TxtCliente.Text = Glb_IdCliente
                Conexiones.CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
                ' The customer lookup and vendor list are loaded before CargaDatosCliente reads
                ' the Glb_ customer values and selects the vendor by id.
                Conexiones.pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
                CargaDatosCliente()
            Else
                TxtCliente.Text = Glb_IdCliente_Ant
            End If

        End If
        Exit Sub
NotificaError:
        MsgBox(CStr(Err.Number) + Err.Description)
    End Sub

End Class
