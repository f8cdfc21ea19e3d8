' Fills a sales form with the chosen customer's data and with the data of each article typed in,
' then prices the article line. The customer search loads shared customer globals.
' CargaDatosCliente copies them into the boxes and sets iPlazo and iPrecioxCliente. The article
' lookup needs a customer and a price list. It fills the article boxes, then calls
' CalcularTotalArticulo for the line amounts. The term and date handlers keep the sale type, the
' payment method and the due date in step with the term in days.
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports lib_q.core_procesar
Imports lib_r
Imports System.Math
Imports torreVio.Conexiones
Imports Newtonsoft
Imports PuppeteerSharp

Partial Public Class frmRemisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the customer globals into the form when Glb_iExisteCliente is 1, and otherwise clears
    ''' the form with Reset. Any error jumps to Salir, which shows the error number and its
    ''' description.
    ''' </summary>
    Private Sub CargaDatosCliente()

        On Error GoTo Salir
        If Glb_iExisteCliente = 1 Then
            TxtNombreCliente.Text = Glb_NombreCliente
            TxtRfcCliente.Text = Glb_RfcCliente
            txtEstatusCliente.Text = Glb_EstadoCliente
            ' Val turns a non-numeric balance into 0, so the box shows 0.00 instead of failing.
            TxtSaldoCliente.Text = FormatNumber(Val(GLB_SaldoActual), 2)
            iPlazo = (Val(Glb_PlazoCliente))

            If GLB_IvaFrontera <> 0 Then
                chk_UsaIvaFrontera.Checked = True
            Else
                chk_UsaIvaFrontera.Checked = False
            End If

            txtc_RegimenFiscal.Text = Glb_c_RegimenFiscalCli
            txtRegimenFiscal.Text = Glb_RegimenFiscalCli

            ' The CFDI use list is filled from the tax regime here, before its value is chosen
            ' further down, so that the customer's stored use can be found in the list.
            pubRellenarCboUsoCFDI(cboUsoCfdi, Trim(txtc_RegimenFiscal.Text))

            ValidaIvaFrontera()

            ' A term above zero means a credit sale paid in parts (PPD) with an editable term. A
            ' term of zero or less means a cash sale paid at once (PUE).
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

            ' Setting this text raises txtPlazo_TextChanged, which repeats the term checks when
            ' iOpcEx1 is 1.
            txtPlazo.Text = iPlazo
            ' A blank stored CFDI use selects the value 0 instead of an empty string.
            cboUsoCfdi.SelectedValue = IIf(Trim(Glb_c_UsoCFDI) = "", 0, Glb_c_UsoCFDI)
            ' The due date is the document date plus the term in days, so a term of 30 gives a
            ' date 30 days after DpFecha.
            txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)

            ' The article lookup refuses to run while this price list is zero or less.
            iPrecioxCliente = GLB_ListaPrecioCliente
            TxtLimiteCreditoCliente.Text = FormatNumber((Glb_LimiteCreditoCliente), 2)
            ' The available credit is the limit less the balance, so a limit of 10,000 with a
            ' balance of 2,500 shows 7,500.00. The article lookup later writes its stock figure
            ' into the same box.
            txtDisponible.Text = FormatNumber(((Glb_LimiteCreditoCliente) - (GLB_SaldoActual)), 2)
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
            CboVendedor.SelectedValue = Glb_Id_VendedorCliente
            CboVendedor.Text = Glb_Nom_VendedorCliente

            Glb_iExisteCliente = 1
        Else
            Reset()
        End If

        Return

Salir:
        MsgBox(Err.Number.ToString + Err.Description)

    End Sub

    ''' <summary>
    ''' Cancels the current operation. Setting AccionPedidoVenta to 0 also stops BtnBuscarCliente
    ''' from opening a customer search until another action is chosen.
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
    ''' Works out the line amounts from the price, quantity, discount percent and tax rate boxes.
    ''' Any conversion error, such as a blank box, jumps to Salir, which ends the method with no
    ''' message and leaves the boxes as they were.
    ''' </summary>
    Public Sub CalcularTotalArticulo()
        On Error GoTo Salir
        Dim nPrecio As Double = TxtPrecio.Text
        Dim nSubTotal As Double
        Dim nIva As Double
        Dim nDescuento As Double
        Dim nRetencion As Double
        Dim nCantidad As Decimal = CDbl(txtCantidad.Text)
        Dim cIva As Double = CboTasaImpArt.Text
        Dim cRetencion As Double = CboTasaImpArtR.Text

        ' Worked example: price 100 and quantity 2 give 200. A 10% discount is 20. IVA at 16% of
        ' 180 is 28.80. A 4% retention on 180 is 7.20. The total is 200 - 20 + 28.80 - 7.20 = 201.60.
        nSubTotal = nPrecio * nCantidad

        TxtImporte.Text = FormatNumber(nSubTotal, 2)

        ' The discount is only worked out again when the percent is above zero. Otherwise the
        ' amount already in TxtDescuento is kept.
        If txtPorcDescuento.Text > 0 Then
            TxtDescuento.Text = CDbl(TxtImporte.Text) * (txtPorcDescuento.Text / 100)
        End If

        nDescuento = CDbl(TxtDescuento.Text)
        ' IVA and the retention are both charged on the amount after the discount.
        nIva = ((nSubTotal - nDescuento) * (cIva / 100))
        nRetencion = (nSubTotal - nDescuento) * (cRetencion / 100)
        Dim Total As Double = nSubTotal - nDescuento + nIva - nRetencion
        TxtDescuento.Text = FormatNumber((nDescuento), 2)
        TxtImpIva.Text = FormatNumber(nIva, 2)
        txtRetencion.Text = FormatNumber(nRetencion, 2)
        TxtSubTotal.Text = FormatNumber(Total, 2)
        Return

Salir:
    End Sub

    ''' <summary>
    ''' Looks up the typed article for the customer, branch, movement, price list and currency, and
    ''' loads its data into the boxes. The promotion and price authorization flags are cleared
    ''' first, so nothing carries over from the last article.
    ''' </summary>
    Private Sub TxtCodigoArticulo_LostFocus(sender As Object, e As EventArgs) Handles TxtCodigoArticulo.LostFocus

        On Error GoTo Salir
        iTienePrecioAutorizado = 0
        iTieneSolicitudPrecio = 0

        'Si no existe la promo , restablecemos los contadores
        '----------------------------------------------------
        Glb_iTienePromocion = 0
        Glb_sClavePromocion = ""
        Glb_sPromoOpcion = ""
        Glb_sTipoPromocion = ""
        Glb_iId_Promocion = 0

        txt_EnTransito.Text = 0

        chkSobrePedido.Checked = False


        If TxtCodigoArticulo.Text.Trim.Length > 0 Then

            cmdAgregaaArt.Enabled = True

            ' The checks run in order: a customer must be set, and then a price list above zero,
            ' before any lookup is made.
            If TxtCliente.Text.Trim.Length <= 0 Then
                MsgBox("El cliente no ha sido especificado,favor de revizarlo", vbOKOnly + MsgBoxStyle.Exclamation, "El Cliente es obligatorio")
            ElseIf iPrecioxCliente <= 0 Then
                MsgBox("El cliente no cuenta con Lista de Precios asignada ", vbOKOnly + MsgBoxStyle.Exclamation, "Lista de Precio incorrecta")
            ElseIf Len(Trim(TxtCodigoArticulo.Text)) > 0 Then

                Dim clave As String = pubTraerClaveSucursal(cboSucursal.Text)
                Dim dsArticulo As DataSet

                dsArticulo = Conexiones.VTAS_SPR_TraerDatosArticulo(Trim(TxtCliente.Text), Trim(TxtCodigoArticulo.Text), Trim(cboSucursal.Text), txtMovimiento.Text, iPrecioxCliente, CboMoneda.SelectedValue)

                dtInfoArticuloVenta.Clear()
                dtInfoArticuloVenta = dsArticulo.Tables(0)

                If dtInfoArticuloVenta.Rows.Count <= 0 Then
                    MsgBox("El Articulo no ha sido localizado")
                Else

                    ' Gift articles are refused and the article boxes are cleared, because they
                    ' may only come from an active promotion.
                    iEsArticuloRegalo = dtInfoArticuloVenta.Rows(0)("Es_ArtRegalo")

                    If iEsArticuloRegalo > 0 Then

                        MsgBox("No es posible agregar un articulo de regalo manualmente, su procedencia debe ser de una Promocion Activa", MsgBoxStyle.Information, "Atención !!")
                        resetArticulo()
                        Exit Sub

                    End If

                    ' An inventoried article is refused when the branch type is 1. The boxes
                    ' loaded so far are left as they are.
                    If CInt(dtInfoArticuloVenta.Rows(0)("TipoSucursal")) = 1 And dtInfoArticuloVenta.Rows(0)("Inventariable") Then

                        MsgBox("No es posible agregar articulos inventariables directamente, su procedencia debe ser de Servicio Taller", vbOKOnly + vbInformation, "Error al insertar Articulo")

                        Exit Sub

                    End If

                    TxtNombreArticulo.Text = dtInfoArticuloVenta.Rows(0)("Nombre")

                    Dim dtc As New DataTable
                    dtc.Rows.Clear()
                    dtc.Columns.Add("CveUnidad", GetType(String))
                    dtc.Columns.Add("Unidad", GetType(String))
                    ' The unit list holds only the article's single sales unit, with its unit key
                    ' as the value.
                    dtc.Rows.Add(dtInfoArticuloVenta.Rows(0)("c_ClaveUnidad"), dtInfoArticuloVenta.Rows(0)("UnidadVenta"))

                    CboUnidadVta.DataSource = dtc
                    CboUnidadVta.DisplayMember = dtc.Columns(1).Caption.ToString
                    CboUnidadVta.ValueMember = dtc.Columns(0).Caption.ToString.Trim()

                    TxtExistencia.Text = dtInfoArticuloVenta.Rows(0)("Existencia")
                    TxtPrecio.Text = FormatNumber(dtInfoArticuloVenta.Rows(0)("PrecioLista"), 2)
                    txtPrecioLista.Text = FormatNumber(dtInfoArticuloVenta.Rows(0)("PrecioLista"), 2)
                    txtPedida.Text = dtInfoArticuloVenta.Rows(0)("CantidadPedida")
                    ' The available stock is the stock less the quantity already ordered, so a
                    ' stock of 10 with 3 ordered leaves 7.
                    txtDisponible.Text = dtInfoArticuloVenta.Rows(0)("Existencia") - dtInfoArticuloVenta.Rows(0)("CantidadPedida")

                    ' The border IVA rate is used whenever the customer has border IVA turned on.
                    If chk_UsaIvaFrontera.Checked = True Then
                        CboTasaImpArt.Text = CDbl(dtInfoArticuloVenta.Rows(0)("ivaFron"))
                    Else
                        CboTasaImpArt.Text = CDbl(dtInfoArticuloVenta.Rows(0)("iva"))
                    End If

                    ' The retention rate comes as a fraction and is stored as a percent, so 0.04
                    ' becomes 4. CalcularTotalArticulo divides it by 100 again.
                    CboTasaImpArtR.Text = CDbl(dtInfoArticuloVenta.Rows(0)("c_TasaOCuotaR")) * 100

                    txtCveProdServ.Text = dtInfoArticuloVenta.Rows(0)("c_ClaveProdServ")
                    txtDivision.Text = dtInfoArticuloVenta.Rows(0)("Division")
                    txtDepto.Text = dtInfoArticuloVenta.Rows(0)("Depto")
                    txtFamilia.Text = dtInfoArticuloVenta.Rows(0)("Familia")
                    txtMarca.Text = dtInfoArticuloVenta.Rows(0)("Marca")

                    ' Validación Precio Autorizado
                    iTienePrecioAutorizado = dtInfoArticuloVenta.Rows(0)("EstatusSolicitud_AutorizacionPrecio")
                    dPrecioSolicitudAutorizado = dtInfoArticuloVenta.Rows(0)("PrecioSolicitud_Autorizacion")

                    ' VALIDACION SI TIENE SOLICITUD DE PRECIO
                    iTieneSolicitudPrecio = dtInfoArticuloVenta.Rows(0)("TieneSolicitud_AutorizacionPrecio")

                    ' VALIDACION PRECIO ESPECIAL
                    iTienePrecioEspecial = dtInfoArticuloVenta.Rows(0)("TienePrecioEspecial")
                    dPrecioEspecial = dtInfoArticuloVenta.Rows(0)("PrecioEspecial")

                    txtInventariable.Text = dtInfoArticuloVenta.Rows(0)("Inventariable")

                    ' A special price comes first. In the other two cases the list price is used.
                    If iTienePrecioEspecial > 0 Then ' Si tiene precio Especial
                        TxtPrecio.Text = FormatNumber(dPrecioEspecial, 2)
                    ElseIf iTienePrecioAutorizado > 0 Then
                        TxtPrecio.Text = FormatNumber(dtInfoArticuloVenta.Rows(0)("PrecioLista"), 2)
                    Else

                        TxtPrecio.Text = FormatNumber(dtInfoArticuloVenta.Rows(0)("PrecioLista"), 2)

                    End If

                    txtPrecioEspecial.Text = FormatNumber(TxtPrecio.Text, 2)

                    ' The discount is reset to zero and the quantity to 1 before the totals are
                    ' worked out. For example, a price of 50 at 16% IVA with no retention gives a
                    ' line total of 58.00.
                    txtPorcDescuento.Text = 0
                    TxtDescuento.Text = 0.0

                    txtCantidad.Text = 1

                    TxtCosto.Text = CDbl(dtInfoArticuloVenta.Rows(0)("CostoPromedio"))
                    txtCostoMin.Text = CDbl(dtInfoArticuloVenta.Rows(0)("CostoMin"))
                    txtCostoMax.Text = CDbl(dtInfoArticuloVenta.Rows(0)("CostoMax"))

                    CalcularTotalArticulo()

                    If TxtCodigoArticulo.Text.Trim().ToUpper() = "MO" Or TxtCodigoArticulo.Text.Trim().ToUpper() = "MOP" Then
                        lblEmpleado.Visible = True
                        cboEmpleado.Visible = True
                        TxtNombreArticulo.Enabled = True
                    Else

                    End If

                    ' For an article that is not inventoried, the name and the discount can be
                    ' edited. Its stock and available quantity are set to 1, so the red low-stock
                    ' mark below is not shown.
                    If txtInventariable.Text = 0 Then 'No inventariable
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

                    ' A product-service key of "1" also lets the name be edited, even for an
                    ' inventoried article.
                    If dtInfoArticuloVenta.Rows(0)("c_ClaveProdServ") = "1" Then
                        TxtNombreArticulo.Enabled = True
                    End If

                    If dtDetallePedidoVta.Rows.Count > 0 Then

                        ' Only inventoried articles are blocked as duplicates in the detail table,
                        ' so an article that is not inventoried can be added more than once. This
                        ' exit also skips the colour marks and the in-transit lookup below.
                        If dtDetallePedidoVta.Select("CodigoArticulo='" + TxtCodigoArticulo.Text.Trim + "'").Count > 0 And txtInventariable.Text > 0 Then
                            MsgBox("El articulo ya se encuentra en la cotizacion,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                            Exit Sub
                        End If

                    End If

                    ' A blank division, department or family is marked red, and a filled one is
                    ' marked white.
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

                    ' A red available box means the available quantity is zero or less.
                    If txtDisponible.Text <= 0 Then
                        txtDisponible.BackColor = Color.Red
                    Else
                        txtDisponible.BackColor = Color.LightYellow
                    End If
                End If

                ' The in-transit quantity is fetched even when the article is not found, but not
                ' after any of the early exits above.
                TraerCantidadArticuloenTransito()

            End If
        End If

        Exit Sub

Salir:
        ' On any error the code box is cleared and focused again, so the user can type the article
        ' again.
        MsgBox(Err.Description, vbCritical, Str(Err.Number) + "Al traer articulo")
        TxtCodigoArticulo.Text = ""
        TxtCodigoArticulo.Focus()

    End Sub
    ''' <summary>
    ''' Checks the typed term only when iOpcEx1 is 1. A term above the customer's term from credit
    ''' is set back to iPlazo. Because setting the text raises this handler again, the sale type
    ''' then follows the new value.
    ''' </summary>
    Private Sub txtPlazo_TextChanged(sender As Object, e As EventArgs) Handles txtPlazo.TextChanged
        If iOpcEx1 = 1 Then
            If IsNumeric(txtPlazo.Text) Then
                If Val(txtPlazo.Text) > Val(iPlazo) Then
                    MsgBox("El plazo de " + txtPlazo.Text + " No puede ser mayor al establecido por el departamento de credito " & Trim(iPlazo) & " dias.", vbOKOnly + MsgBoxStyle.Exclamation, "Plazo de Cliente ")
                    txtPlazo.Text = iPlazo
                    txtPlazo.Focus()
                    ' When iPlazo is above zero, the check just below sets the sale type back to
                    ' CREDITO and PPD. For example, with iPlazo 30 and 45 typed in, the box gets
                    ' 30 and the sale stays on credit.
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

                ' The due date is worked out again from the document date each time the term
                ' changes to a numeric value.
                txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Keeps the due date in step when the document date changes, using the same rule as the term
    ''' handler.
    ''' </summary>
    Private Sub DpFecha_ValueChanged(sender As Object, e As EventArgs) Handles DpFecha.ValueChanged

        If iOpcEx1 = 1 And IsNumeric(txtPlazo.Text) Then
            txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
        End If
    End Sub
    ''' <summary>
    ''' Only works while AccionPedidoVenta is 1 or 2. When ValidaSiUsaTicket_Dscto returns True, the
    ''' search is skipped and the previous customer id is put back.
    ''' </summary>
    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click

        ' Errors anywhere in the search are ignored, and execution goes on with the next
        ' statement, except when the customer's data cannot be loaded.
        On Error Resume Next
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then

            If Not ValidaSiUsaTicket_Dscto() Then
                ' The selection dialog opens filtered to this branch and showing every status.
                frmSelCliente.chkValidaSucursal.Checked = True
                frmSelCliente.cmbEstatus.Text = "TODOS"
                frmSelCliente.txtId_Sucursal.Text = Trim(cboSucursal.Text)
                frmSelCliente.ShowDialog()
                ' This loads the customer globals that CargaDatosCliente reads, so it must run
                ' first; the box takes the customer only once its data has loaded.
                If Not CargaClientexSucursal(Trim(cboSucursal.Text), Trim(Glb_IdCliente)) Then Exit Sub
                TxtCliente.Text = Glb_IdCliente
                ' The salesperson list is filled for this customer before CargaDatosCliente
                ' selects the customer's salesperson in it.
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
                CargaDatosCliente()

            Else

                TxtCliente.Text = Glb_IdCliente_Ant

            End If

        End If


    End Sub
End Class
