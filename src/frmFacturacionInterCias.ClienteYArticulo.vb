' Loads the chosen client and the typed article into this intercompany invoice form and keeps
' terms, due date and line totals consistent. Choosing a client copies the Glb_ globals, filled by
' CLI_SP_TraerDatosxClientexSucursal, into the controls, and stores the credit days in iPlazo and
' the price list in iPrecioxCliente. Leaving the article code field needs that client and price
' list, fetches the article row and fills price, tax rates and stock. It then calls
' CalcularTotalArticulo for the line amounts. The plazo and date handlers, gated by iOpcEx1,
' recompute the due date and sale type, and Cancel clears the form.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.ComponentModel

Partial Public Class frmFacturacionInterCias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies only from globals loaded beforehand. When Glb_iExisteCliente is not 1, the form is
    ''' reset instead. Any error stops the copy part way and shows its number and description.
    ''' </summary>
    Private Sub CargaDatosCliente()
        On Error GoTo NotificaError

        If Glb_iExisteCliente = 1 Then
            TxtNombreCliente.Text = Glb_NombreCliente
            TxtRfcCliente.Text = Glb_RfcCliente
            txtEstatusCliente.Text = Glb_EstadoCliente
            TxtSaldoCliente.Text = FormatNumber(Val(GLB_SaldoActual), 2)
            ' iPlazo is kept as the limit that txtPlazo_TextChanged enforces when the user edits
            ' the plazo.
            iPlazo = Val(Glb_PlazoCliente)
            ' The checkbox is set only when GLB_IvaFrontera is nonzero. The article lookup later
            ' reads it to choose the ivaFron column over iva.
            chk_UsaIvaFrontera.Checked = IIf(GLB_IvaFrontera = 0.0, False, True)

            txtc_RegimenFiscal.Text = Glb_c_RegimenFiscalCli
            txtRegimenFiscal.Text = Glb_RegimenFiscalCli

            ' The Uso CFDI combo is refilled from the client's fiscal regime. It must be refilled
            ' before a value is selected in it further down.
            CatalogosSAT.pubRellenarCboUsoCFDI(cboUsoCfdi, Trim(txtc_RegimenFiscal.Text))
            ValidaIvaFrontera()

            ' A positive plazo means a credit sale paid in parts (PPD) with an editable plazo.
            ' Zero or a negative plazo means cash (PUE) with the plazo locked.
            If iPlazo > 0 Then
                CboMetodoPago.Enabled = True
                txtPlazo.Enabled = True
                CmbTipoVenta.Text = "CREDITO"
                CboMetodoPago.SelectedValue = "PPD"
            Else
                CmbTipoVenta.Text = "CONTADO"
                CboMetodoPago.SelectedValue = ("PUE")
                txtPlazo.Enabled = False
            End If
            txtPlazo.Text = iPlazo

            ' An empty Uso CFDI code selects the value 0 rather than the empty text.
            cboUsoCfdi.SelectedValue = IIf(Trim(Glb_c_UsoCFDI) = "", 0, Glb_c_UsoCFDI)

            ' The due date is the document date plus the plazo in days, so a plazo of 30 gives a
            ' date 30 days after DpFecha.
            txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
            ' The article lookup refuses to run while this price list is zero or less.
            iPrecioxCliente = GLB_ListaPrecioCliente
            TxtLimiteCreditoCliente.Text = FormatNumber(CDbl(Glb_LimiteCreditoCliente), 2)
            ' The field ends up showing the available credit, the limit minus the current balance.
            ' For example, a limit of 10,000 and a balance of 2,500 shows 7,500.00.
            TxtLimiteCreditoCliente.Text = FormatNumber(CDbl(Glb_LimiteCreditoCliente - GLB_SaldoActual), 2)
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
            ' The vendor combo must already be filled for this client, which BtnBuscarCliente does
            ' before calling this method.
            CboVendedor.SelectedValue = Glb_Id_VendedorCliente
            CboVendedor.Text = Glb_Nom_VendedorCliente
            Glb_iExisteCliente = 1
        Else
            Reset()
        End If
        Exit Sub
NotificaError:
        MsgBox(CStr(Err.Number) + Err.Description)

    End Sub
    ''' <summary>
    ''' Setting the action to Nada also makes BtnBuscarCliente ignore clicks until a new or modify
    ''' action is started again.
    ''' </summary>
    Private Sub CmdCancela_Click(sender As Object, e As System.EventArgs) Handles CmdCancela.Click
        ' Se rellena grid nuevamente
        RellenaGrid()

        AccionPedidoVenta = AccionesFacturasVta.Nada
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
    ''' Derives the line amount, discount, IVA, retention and line total from the article text boxes
    ''' and writes them back formatted to two decimals. Any conversion error, such as an empty or
    ''' non-numeric box, leaves silently with the results untouched.
    ''' </summary>
    Public Sub CalcularTotalArticulo()
        Dim dPrecio As Double
        Dim dSubTotal As Double
        Dim dImpIva As Double
        Dim dSubTotalT As Double
        Dim dPorcIva As Double
        Dim dCantidad As Decimal
        Dim dDescto As Double
        Dim dIVARet As Double
        Dim dPorRet As Double

        On Error GoTo NotificaError
        dPrecio = CDbl(TxtPrecio.Text)
        ' The quantity may carry decimals because it is kept as a Decimal.
        dCantidad = CDbl(txtCantidad.Text)
        dPorcIva = CDbl(CboTasaImpArt.Text)
        dPorRet = CDbl(CboTasaImpArtR.Text)

        dSubTotal = dPrecio * dCantidad

        TxtImporte.Text = FormatNumber(dSubTotal, 2)
        ' Only a positive percentage recomputes the discount, from the formatted amount. With 0
        ' percent, the amount already typed in TxtDescuento is used as it stands.
        If CDbl(txtPorcDescuento.Text) > 0 Then
            TxtDescuento.Text = CDbl(TxtImporte.Text) * (CDbl(txtPorcDescuento.Text) / 100)
        End If
        dDescto = CDbl(TxtDescuento.Text)
        ' IVA and the retention are both taken on the amount after discount. Example: price 100,
        ' quantity 2 gives 200; a 10% discount gives 20; IVA at 16% on 180 is 28.80; retention at
        ' 4% on 180 is 7.20; the line total is 180 + 28.80 - 7.20 = 201.60.
        dImpIva = (dSubTotal - dDescto) * (dPorcIva / 100)
        dIVARet = (dSubTotal - dDescto) * (dPorRet / 100)
        dSubTotalT = dSubTotal - dDescto + dImpIva - dIVARet

        TxtDescuento.Text = FormatNumber(dDescto, 2)
        TxtImpIva.Text = FormatNumber(dImpIva, 2)
        txtRetencion.Text = FormatNumber(dIVARet, 2)
        TxtSubTotal.Text = FormatNumber(dSubTotalT, 2)


        Exit Sub
NotificaError:
    End Sub

    ''' <summary>
    ''' Runs when the article code loses focus. It clears the promotion, price-authorization and
    ''' transit values first so nothing carries over from the previous article. It checks the client
    ''' and price list, fetches the article and fills the line fields, then stops on any rule that
    ''' rejects the article.
    ''' </summary>
    Private Sub TxtCodigoArticulo_LostFocus(sender As Object, e As System.EventArgs) Handles TxtCodigoArticulo.LostFocus
        Dim dtArticulo As DataSet

        On Error GoTo NotificaError

        iTienePrecioAutorizado = 0
        iTieneSolicitudPrecio = 0
        Glb_iTienePromocion = 0
        Glb_sClavePromocion = ""
        Glb_sPromoOpcion = ""
        Glb_sTipoPromocion = ""
        Glb_iId_Promocion = 0
        Me.txt_EnTransito.Text = 0
        chkSobrePedido.Checked = False


        ' An empty code only performs the resets above.
        If TxtCodigoArticulo.Text.Trim.Length > 0 Then
            cmdAgregaaArt.Enabled = True
            'Aki Valida Codigo en Tabla Articulo
            If TxtCliente.Text.Trim.Length <= 0 Then
                MsgBox("El cliente no ha sido especificado,favor de revizarlo", MsgBoxStyle.Exclamation, "El Cliente es obligatorio")
                Exit Sub
            End If

            ' iPrecioxCliente is set by CargaDatosCliente, so a client must have been loaded
            ' before any article is accepted.
            If iPrecioxCliente <= 0 Then
                MsgBox("El cliente no cuenta con Lista de Precios asignada ", MsgBoxStyle.Exclamation, "Lista de Precio incorrecta")
                Exit Sub
            End If

            If Len(Trim(Me.TxtCodigoArticulo.Text)) > 0 Then
                pubTraerClaveSucursal(cboSucursal.Text)
                ' The lookup uses client, article, branch, movement, price list and currency. Only
                ' the first row of the first table is read.
                dtArticulo = VTAS_SPR_TraerDatosArticuloInterCia(Trim(TxtCliente.Text), Trim(TxtCodigoArticulo.Text), Trim(cboSucursal.Text), txtMovimiento.Text, iPrecioxCliente, CboMoneda.SelectedValue)
                dtInfoArticuloVenta.Clear()

                dtInfoArticuloVenta = dtArticulo.Tables(0)
                If dtInfoArticuloVenta.Rows.Count > 0 Then
                    ' Inicio Modificación para evitar tener articulos de regalo ' 06/01/2022
                    txtId_EmpresaExistencia.Text = dtInfoArticuloVenta.Rows(0)("Id_EmpresaExistencia")
                    ' An empty company-stock value stops the entry before any other field is
                    ' filled.
                    If Len(Trim(txtId_EmpresaExistencia.Text)) <= 0 Then
                        MsgBox("No es posible agregar articulo, tiene información incompleta en su configuración", vbInformation, "Error al insertar Articulo")
                        Exit Sub
                    End If
                    iEsArticuloRegalo = dtInfoArticuloVenta.Rows(0)("Es_ArtRegalo")
                    ' Gift articles are rejected and the article fields cleared. They may enter
                    ' the document only through a promotion.
                    If iEsArticuloRegalo > 0 Then
                        MsgBox("No es posible agregar un articulo de regalo manualmente, su procedencia debe ser de una Promocion Activa", vbInformation, "Atención !!")
                        resetArticulo()
                        Exit Sub
                    End If
                    ' Fin Modificación para evitar tener articulos de regalo ' 06/01/2022
                    ' Modificacion ERP Agosto 2020
                    If CInt(dtInfoArticuloVenta.Rows(0)("TipoSucursal")) = 1 And dtInfoArticuloVenta.Rows(0)("Inventariable") Then
                        MsgBox("No es posible agregar articulos inventariables directamente, su procedencia debe ser de Servicio Taller", vbInformation, "Error al insertar Articulo")
                        Exit Sub
                    End If
                    TxtNombreArticulo.Text = CStr(dtInfoArticuloVenta.Rows(0)("Nombre"))
                    ' The unit combo gets a single row, so only the article's sale unit can be
                    ' chosen.
                    Dim dtCboU As New DataTable
                    dtCboU.Rows.Clear()
                    dtCboU.Columns.Add("CveUnidad", Type.GetType("System.String"))
                    dtCboU.Columns.Add("Unidad", Type.GetType("System.String"))
                    dtCboU.Rows.Add(dtInfoArticuloVenta.Rows(0)("c_ClaveUnidad"), dtInfoArticuloVenta.Rows(0)("UnidadVenta"))
                    CboUnidadVta.DataSource = dtCboU
                    CboUnidadVta.DisplayMember = dtCboU.Columns(1).Caption.ToString
                    CboUnidadVta.ValueMember = dtCboU.Columns(0).Caption.ToString.Trim

                    ' Mod ERP 2020 Trabajar con ambos existencia y disponible
                    TxtExistencia.Text = dtInfoArticuloVenta.Rows(0)("Existencia")
                    TxtPrecio.Text = FormatNumber(dtInfoArticuloVenta.Rows(0)("PrecioLista"), 2)
                    txtPrecioLista.Text = FormatNumber(dtInfoArticuloVenta.Rows(0)("PrecioLista"), 2)

                    txtPedida.Text = dtInfoArticuloVenta.Rows(0)("CantidadPedida")

                    ' Available is stock minus quantity already ordered, so 10 in stock with 3
                    ' ordered gives 7.
                    txtDisponible.Text = dtInfoArticuloVenta.Rows(0)("Existencia") - dtInfoArticuloVenta.Rows(0)("CantidadPedida")

                    If chk_UsaIvaFrontera.Checked = True Then

                        CboTasaImpArt.Text = CDbl(dtInfoArticuloVenta.Rows(0)("ivaFron"))
                    Else

                        CboTasaImpArt.Text = CDbl(dtInfoArticuloVenta.Rows(0)("iva"))
                    End If
                    ' The retention rate is scaled by 100 so it is a percentage like the IVA rate.
                    ' For example, 0.04 becomes 4, which CalcularTotalArticulo divides by 100
                    ' again.
                    CboTasaImpArtR.Text = CDbl(dtInfoArticuloVenta.Rows(0)("c_TasaOCuotaR")) * 100
                    txtCveProdServ.Text = CStr(dtInfoArticuloVenta.Rows(0)("c_ClaveProdServ"))
                    txtDivision.Text = CStr(dtInfoArticuloVenta.Rows(0)("Division"))
                    txtDepto.Text = CStr(dtInfoArticuloVenta.Rows(0)("Depto"))
                    txtFamilia.Text = CStr(dtInfoArticuloVenta.Rows(0)("Familia"))
                    txtMarca.Text = CStr(dtInfoArticuloVenta.Rows(0)("Marca"))


                    ' Precio Autorizado/Solicitud de Precio Autorizado
                    iTienePrecioAutorizado = CInt(dtInfoArticuloVenta.Rows(0)("EstatusSolicitud_AutorizacionPrecio"))
                    dPrecioSolicitudAutorizado = CDbl(dtInfoArticuloVenta.Rows(0)("PrecioSolicitud_Autorizacion"))
                    iTieneSolicitudPrecio = CInt(dtInfoArticuloVenta.Rows(0)("TieneSolicitud_AutorizacionPrecio"))

                    iTienePrecioEspecial = dtInfoArticuloVenta.Rows(0)("TienePrecioEspecial")
                    dPrecioEspecial = dtInfoArticuloVenta.Rows(0)("PrecioEspecial")
                    txtInventariable.Text = dtInfoArticuloVenta.Rows(0)("Inventariable")
                    ' A special-price flag above zero overrides the list price. For example, list
                    ' 150 with special 120 sets the price to 120.00, while txtPrecioLista keeps
                    ' 150.00.
                    If iTienePrecioEspecial > 0 Then
                        TxtPrecio.Text = FormatNumber(dPrecioEspecial, 2)
                    Else
                        TxtPrecio.Text = FormatNumber(dtInfoArticuloVenta.Rows(0)("PrecioLista"), 2)
                    End If ' [iTienePrecioEspecial > 0]
                    txtPrecioEspecial.Text = FormatNumber(TxtPrecio.Text, 2)

                    ' The defaults are one unit with no discount, and totals are computed at once
                    ' for them.
                    txtPorcDescuento.Text = 0
                    TxtDescuento.Text = 0.0
                    txtCantidad.Text = 1
                    TxtCosto.Text = CDbl(dtInfoArticuloVenta.Rows(0)("CostoPromedio"))
                    txtCostoMin.Text = CDbl(dtInfoArticuloVenta.Rows(0)("CostoMin"))
                    txtCostoMax.Text = CDbl(dtInfoArticuloVenta.Rows(0)("CostoMax"))
                    CalcularTotalArticulo()
                    ' Labour codes MO and MOP show the employee selector and allow editing the
                    ' article name.
                    If TxtCodigoArticulo.Text.Trim.ToUpper = "MO" Or TxtCodigoArticulo.Text.Trim.ToUpper = "MOP" Then
                        lblEmpleado.Visible = True
                        cboEmpleado.Visible = True
                        TxtNombreArticulo.Enabled = True
                    End If
                    ' Non-inventariable articles get stock and available forced to 1, so the
                    ' availability check below does not mark them red. They are also the only ones
                    ' with an editable discount percentage.
                    If txtInventariable.Text = 0 Then
                        TxtNombreArticulo.Enabled = True
                        ' Modificación 07/11/2022
                        TxtExistencia.Text = 1
                        txtDisponible.Text = 1
                        txtPorcDescuento.Enabled = True
                    Else
                        lblEmpleado.Visible = False
                        cboEmpleado.Visible = False
                        TxtNombreArticulo.Enabled = False
                        txtPorcDescuento.Enabled = False
                    End If
                    ' A product-service key of "1" also allows editing the article name.
                    If dtInfoArticuloVenta.Rows(0)("c_ClaveProdServ") = "1" Then
                        TxtNombreArticulo.Enabled = True
                    End If
                    ' si ya existe el articulo solo un registro
                    If dtDetallePedidoVta.Rows.Count > 0 Then
                        ' Only inventariable articles are blocked from repeating in the detail.
                        ' This check runs after the fields are filled, so they keep the rejected
                        ' article's data.
                        If dtDetallePedidoVta.Select("CodigoArticulo='" + Me.TxtCodigoArticulo.Text.Trim + "'").Count > 0 And txtInventariable.Text > 0 Then
                            MsgBox("El articulo ya se encuentra en la cotizacion,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                            Exit Sub
                        End If
                    End If
                    ' Red backgrounds flag a missing division, department or family. White means
                    ' the value is present.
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
                    ' Zero or negative availability is shown in red, otherwise in light yellow.
                    If txtDisponible.Text <= 0 Then
                        txtDisponible.BackColor = Color.Red
                    Else
                        txtDisponible.BackColor = Color.LightYellow
                    End If
                Else
                    MsgBox("El Articulo no ha sido localizado")
                End If ' [dtInfoArticuloVenta.Rows.Count > 0]
                ' The transit quantity is fetched whether or not the article was found, but any
                ' earlier Exit Sub skips it.
                TraerCantidadArticuloenTransito()
            End If ' [Len(Trim(Me.TxtCodigoArticulo.Text)) > 0]

        End If ' [Me.TxtCodigoArticulo.Text.Trim.Length > 0]

        Exit Sub
' On any error the code is cleared and focus returns to it so the user can retype.
NotificaError:
        MsgBox(Err.Description, MsgBoxStyle.Critical, Str(Err.Number) + "Al traer articulo")
        TxtCodigoArticulo.Text = ""
        TxtCodigoArticulo.Focus()
    End Sub

    ''' <summary>
    ''' Acts only when iOpcEx1 is 1 and the text is numeric. It caps the plazo at the client's
    ''' iPlazo, sets credit/PPD or cash/PUE from the resulting plazo, and recomputes the due date.
    ''' </summary>
    Private Sub txtPlazo_TextChanged(sender As Object, e As System.EventArgs) Handles txtPlazo.TextChanged
        If iOpcEx1 = 1 And IsNumeric(txtPlazo.Text) = True Then
            ' Restoring the text to iPlazo raises this handler again. The checks below then run on
            ' the restored value, so a positive iPlazo ends as CREDITO/PPD despite the CONTADO set
            ' here. For example, iPlazo 30 with 45 typed ends as 30 days, CREDITO, and a due date
            ' 30 days out.
            If Val(txtPlazo.Text) > Val(iPlazo) Then ' Modifica
                MsgBox("El plazo de " + txtPlazo.Text + " No puede ser mayor al establecido por el departamento de credito " + Trim(iPlazo) + " dias.", MsgBoxStyle.Exclamation, "Plazo de Cliente ")
                txtPlazo.Text = iPlazo
                txtPlazo.Focus()
                CmbTipoVenta.Text = "CONTADO"
                CboMetodoPago.SelectedValue = ("PUE")

            End If
            If Val(txtPlazo.Text) > 0 Then
                CmbTipoVenta.Text = "CREDITO"
                CboMetodoPago.SelectedValue = ("PPD")
            End If
            If Val(txtPlazo.Text) <= 0 Then
                CmbTipoVenta.Text = "CONTADO"
                CboMetodoPago.SelectedValue = ("PUE")
            End If
            txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
        End If
    End Sub

    ''' <summary>
    ''' A new document date moves the due date by the same plazo. Val turns a non-numeric plazo into
    ''' 0 days.
    ''' </summary>
    Private Sub DpFecha_ValueChanged(sender As Object, e As System.EventArgs) Handles DpFecha.ValueChanged
        If iOpcEx1 = 1 Then
            txtFechaVence.Text = DateAdd(DateInterval.Day, Val(txtPlazo.Text), DpFecha.Value)
        End If
    End Sub

    Private Sub BtnBuscarCliente_Click(sender As Object, e As System.EventArgs) Handles BtnBuscarCliente.Click
        ' Any error stops the remaining steps and is shown to the user.
        On Error GoTo NotificaError
        ' Client selection only works while a document is being created or modified.
        If AccionPedidoVenta = AccionesFacturasVta.Nueva Or AccionPedidoVenta = AccionesFacturasVta.Modifica Then
            ' When ValidaSiUsaTicket_Dscto returns True, the client cannot change and the previous
            ' client id is put back.
            If ValidaSiUsaTicket_Dscto() = False Then
                frmSelCliente.chkValidaSucursal.Checked = True
                frmSelCliente.cmbEstatus.Text = "TODOS"
                frmSelCliente.txtId_Sucursal.Text = Trim(Me.cboSucursal.Text)
                frmSelCliente.ShowDialog()
                ' The selection dialog returns its choice through Glb_IdCliente.
                TxtCliente.Text = Glb_IdCliente
                ' Cambio realizado el 28/02/2023 
                CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(Me.cboSucursal.Text))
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
