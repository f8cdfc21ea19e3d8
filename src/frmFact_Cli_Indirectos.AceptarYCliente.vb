' Handles saving a quotation, loading customer data, looking up an article for a detail line and
' computing that line's totals on this form. AccionPedidoVenta selects the mode: 1 inserts a new
' quotation, 2 modifies the current one, and any other value skips both and returns the form to
' browse state. Leaving the customer field fetches the customer, fills the vendor list and then
' copies the Glb_ customer values into the controls. Leaving the article field fills the article
' controls from the array returned by TraeDatosArticuloVta and then calls CalcularTotalArticulo,
' so the line totals always reflect the freshly loaded price and a quantity of 1.
Imports System.Math
Imports System
Imports System.Data.OleDb
Imports torreVio.NetFunctions
Imports torreVio.Conexiones

Partial Public Class frmFact_Cli_Indirectos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Validates the header only in insert or modify mode. Each failing check shows a message,
    ''' focuses a control where it does so, and exits without saving. It then packs 27 values into
    ''' DatosCot, whose positions must match what the insert and modify calls expect.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles CmdAceptar.Click
        ' In any other mode no check runs, no Select Case branch matches, and execution goes
        ' straight to the reset block at the end.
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
            ' Both the visible text and the selected value must be non-empty, so text typed into
            ' the combo that selects no list item still fails.
            If CboVendedor.Text.Trim.Length <= 0 Or Len(Microsoft.VisualBasic.RTrim(CboVendedor.SelectedValue)) <= 0 Then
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
            If CboMetodoPago.Text.Trim.Length <= 0 Or Len(Microsoft.VisualBasic.RTrim(CboMetodoPago.SelectedValue)) <= 0 Then
                MsgBox("El Metodo de Pago no ha sido especificado", MsgBoxStyle.Critical, "Metodo de Pago Incorrecto")
                CboMetodoPago.Focus()
                Exit Sub
            End If
            ' No message is shown here: the first payment form is selected and the click ends, so
            ' the user has to press Aceptar again.
            If CboFormaPago.Text.Trim.Length <= 0 Or Len(Microsoft.VisualBasic.RTrim(CboFormaPago.SelectedValue)) <= 0 Then
                CboFormaPago.SelectedIndex = 0
                Exit Sub
            End If
            ' Postal code and country are in the address group box, which is made visible so the
            ' user can see the field being pointed to.
            If Len(Microsoft.VisualBasic.RTrim(txtCPCli.Text)) <= 0 Then
                MsgBox("El Codigo Postal es Obligatorio", MsgBoxStyle.Critical, "Codigo Postal Incorrecto")
                gBoxDomicilio.Visible = True
                txtCPCli.Focus()
                Exit Sub
            End If

            If Len(Microsoft.VisualBasic.RTrim(CboPaisCli.Text)) <= 0 Then
                MsgBox("El Campo Pais es Obligatorio", MsgBoxStyle.Critical, "Pais Incorrecto")
                gBoxDomicilio.Visible = True
                txtCPCli.Focus()
                Exit Sub
            End If

            If Len(Microsoft.VisualBasic.RTrim(txtOC.Text)) <= 0 Then

                MsgBox("La orden de compra es Obligatoria", MsgBoxStyle.Critical, "OC Incorrecto")
                txtOC.Focus()
                Exit Sub
            End If

        End If

        ' DatosCot has indexes 0 to 26. The resp and ActualizoCfdis arrays are replaced by the
        ' arrays the stored-procedure helpers return.
        Dim DatosCot(26) As String
        Dim resp(4) As String
        Dim ActualizoCfdis(2) As String
        DatosCot(0) = Glb_Id_Empresa.Trim
        DatosCot(1) = cboSucursal.Text.Trim
        DatosCot(2) = TxtCliente.Text.Trim
        DatosCot(3) = TxtConcepto.Text.Trim.ToUpper
        DatosCot(4) = CboVendedor.SelectedValue
        ' For company type T02 both dates are sent as yyyy/MM/dd, and the due-date text is parsed
        ' with CDate first. Other types send the text exactly as displayed.
        If Glb_CveTipoEmpresa <> "T02" Then
            DatosCot(5) = DpFecha.Text
            DatosCot(6) = txtFechaVence.Text
        Else
            DatosCot(5) = DpFecha.Value.ToString("yyyy/MM/dd")
            DatosCot(6) = CDate(txtFechaVence.Text).ToString("yyyy/MM/dd")
        End If
        DatosCot(7) = txtPlazo.Text
        DatosCot(8) = CmbTipoVenta.Text
        DatosCot(9) = CboMoneda.SelectedValue
        DatosCot(10) = txtTipoCambio.Text
        DatosCot(11) = cboUsoCfdi.SelectedValue
        DatosCot(12) = CboMetodoPago.SelectedValue
        DatosCot(13) = CboFormaPago.SelectedValue
        DatosCot(14) = txtCtaBancaria.Text
        DatosCot(15) = txtDirCli.Text
        DatosCot(16) = txtEntreCallesCli.Text
        DatosCot(17) = txtColoniaCli.Text
        DatosCot(18) = txtCiudadCli.Text
        DatosCot(19) = CmbEstadocli.Text
        DatosCot(20) = CboPaisCli.SelectedValue
        DatosCot(21) = txtCPCli.Text
        DatosCot(22) = txtOC.Text.Trim
        DatosCot(23) = txtObservaciones.Text.Trim
        DatosCot(24) = txtMovimiento.Text
        ' Index 25 is 1 when rbCliente is checked and 2 otherwise. In modify mode it may be
        ' overwritten with freight days. Index 26 is always 0.
        DatosCot(25) = IIf(rbCliente.Checked, 1, 2)
        DatosCot(26) = 0

        Select Case AccionPedidoVenta
            Case 1
                ' A resp(2) value of zero means success. resp(0) is the new movement number and
                ' resp(1) the folio, and both are written back to the form.
                resp = CLI_SP_InsertaCotizacion(DatosCot)
                If Val(resp(2)) = 0 Then
                    txtMovimiento.Text = resp(0)
                    txtFolio.Text = resp(1)
                    MsgBox("La cotizacion " & Trim(txtMovimiento.Text) & "   Ha Sido Dado De Alta Correctamente", MsgBoxStyle.Information, "Pedido De Cotizacion")

                    ' Related CFDIs are linked only after the header exists, because they need the
                    ' new movement number. A failure here only warns and does not undo the insert.
                    ActualizoCfdis = CLI_SP_ActualizaCFDI_Relacionados(dtRelCfdi, txtMovimiento.Text, cboTipoRelacionCFDI.SelectedValue, dtAplicaciones)
                    If Val(ActualizoCfdis(0)) <> 0 Then
                        MsgBox("Error al intentar Relacionar los CFDI de la lista " & Trim(ActualizoCfdis(1)), MsgBoxStyle.Information, "Error CFDI Relacionados")
                    End If

                    ' After an insert the form switches to modify mode and exits before the reset
                    ' block, so the user stays on the new document with the detail tabs enabled.
                    Me.Cursor = Cursors.Default
                    tabDetalle.Enabled = True
                    tabRefacciones.Enabled = True
                    AccionPedidoVenta = 2
                    Exit Sub
                Else
                    MsgBox("La cotizacion no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Pedido De Cotizacion")
                    Exit Sub
                End If
            Case 2
                Dim SumSP As Integer = 0

                ' Rows whose article code is '---' carry SobrePedido quantities. Their sum decides
                ' whether the user is asked for freight delivery days.
                Dim SobreP() As DataRow = dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
                For Each filas As DataRow In SobreP
                    SumSP += filas("SobrePedido")
                Next

                If MsgBox("Deseas Modificar el Documento : " & Trim(txtMovimiento.Text) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = MsgBoxResult.Yes Then
                    Dim strMensaje As String = String.Empty
                    Dim strTitulo As String = String.Empty
                    Dim strPrompt As String = String.Empty
                    Dim Diasflete As Object

                    If SumSP > 0 Then
                        strMensaje = "Teclea el Plazo de entrega : [Dias] "
                        strTitulo = "Servicio de Flete de Articulos sin Existencia"
                        strPrompt = ""
                        Diasflete = InputBox(strMensaje, strTitulo, strPrompt)
                        ' InputBox returns an empty string on cancel, which is not numeric, so the
                        ' prompt repeats until the user types a number.
                        Do Until IsNumeric(Diasflete)
                            Diasflete = InputBox(strMensaje, strTitulo, strPrompt)
                        Loop
                        ' This replaces the 1 or 2 taken from rbCliente. For example, typing 5
                        ' sends "5" in index 25.
                        DatosCot(25) = Diasflete
                    End If
                    ' The header is modified first; the detail and CFDI updates run only when
                    ' resp(2) is zero.
                    resp = CLI_SP_ModificaCotizacion(DatosCot)
                    If Val(resp(2)) = 0 Then
                        Dim Actualiza As New Boolean

                        ' The detail update receives the current and temporary detail tables plus
                        ' the trimmed movement number, and returns True on success.
                        Actualiza = CLI_SP_ModificaDetalleCotizacion(dtDetallePedidoVta, dtDetallePedidoVtaTempo, txtMovimiento.Text.Trim)
                        ' When the detail update returns False a message is shown and the
                        ' form stays in modify mode without the CFDI update or reset.
                        If Actualiza Then
                            MsgBox("La cotizacion " & Trim(txtMovimiento.Text) & "  se ha modificado satisfactoriamente", MsgBoxStyle.Information, "Actualizacion de Cotizacion")
                        Else
                            MsgBox("El detalle del documento no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Error al Actualizar Documento")
                            Exit Sub
                        End If

                        ' Runs only after both header and detail succeeded. A failure is reported
                        ' but the form still resets afterwards.
                        ActualizoCfdis = CLI_SP_ActualizaCFDI_Relacionados(dtRelCfdi, txtMovimiento.Text, cboTipoRelacionCFDI.SelectedValue, dtAplicaciones)
                        If Val(ActualizoCfdis(0)) <> 0 Then
                            MsgBox("Error al intentar Relacionar los CFDI de la lista " & Trim(ActualizoCfdis(1)), MsgBoxStyle.Information, "Error CFDI Relacionados")
                        End If
                    Else
                        MsgBox("El documento no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Error al Actualizar Documento")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
        End Select

        ' Reached after a successful modify, or directly when the mode was neither 1 nor 2,
        ' returning the form to browse mode.
        AccionPedidoVenta = 0
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        ResetTABS()

    End Sub


    'RESETEAMOS EL FORMULARIO
    Private Sub CmdCancela_Click(sender As System.Object, e As System.EventArgs) Handles CmdCancela.Click
        ' Discards the current edit without saving: reloads the grid, resets mode, controls and
        ' tabs, clears the article fields and re-enables exit.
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
    ''' Copies the Glb_ customer values into the form when Glb_iExisteCliente is 1, and resets the
    ''' form otherwise. Any runtime error shows its number and description.
    ''' </summary>
    Private Sub CargaDatosCliente()
        On Error GoTo err_h


        If Glb_iExisteCliente = 1 Then


            TxtNombreCliente.Text = Glb_NombreCliente
            TxtRfcCliente.Text = Glb_RfcCliente
            txtEstatusCliente.Text = Glb_EstadoCliente
            TxtSaldoCliente.Text = FormatNumber(Val(GLB_SaldoActual), 2)
            iPlazo = Val(Glb_PlazoCliente)
            ' A positive term means credit sale with method PPD and an editable term. Zero or less
            ' means cash sale with PUE and a locked term.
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

            ' The term must be written before the due date is computed on the next lines, because
            ' the due date is read back from txtPlazo.
            txtPlazo.Text = iPlazo

            ' An empty CFDI use from the customer selects value 0 instead.
            cboUsoCfdi.SelectedValue = IIf(Trim(Glb_c_UsoCFDI) = "", 0, Glb_c_UsoCFDI)

            ' The due date is the document date plus the term in days. For example, a document
            ' date on the 10th with a term of 15 gives the 25th.
            txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
            iPrecioxCliente = GLB_ListaPrecioCliente
            TxtLimiteCreditoCliente.Text = FormatNumber(Glb_LimiteCreditoCliente, 2)
            ' Available credit is the limit minus the current balance. For example, 50000 − 12000
            ' shows 38,000.00.
            txtDisponible.Text = FormatNumber(Glb_LimiteCreditoCliente - GLB_SaldoActual, 2)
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
            CboVendedor.Text = Glb_Nom_VendedorCliente
            Glb_iExisteCliente = 1
        Else
            Reset()
        End If
        Exit Sub
err_h:
        MsgBox(Err.Number.ToString & Err.Description)

    End Sub

    ''' <summary>
    ''' Acts only when a customer code is present and the form is inserting or modifying. The
    ''' customer is fetched first, then the vendor list is filled, then the controls are loaded, so
    ''' CboVendedor has its items before its value is set.
    ''' </summary>
    Private Sub txtCliente_LostFocus(sender As System.Object, e As System.EventArgs) Handles TxtCliente.LostFocus
        If TxtCliente.Text.Trim.Length > 0 Then
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
                CargaDatosCliente()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Computes the line amounts from the price, quantity, tax rate and Sretencion. For example,
    ''' price 100, quantity 2, rate 16 and Sretencion 0.04 give subtotal 200, tax 32, withholding 8
    ''' and total 224. TxtSubTotal receives the total and TxtImporte the pre-tax subtotal. A
    ''' conversion error jumps to err_h, which does nothing, leaving the fields as they were.
    ''' </summary>
    Public Sub CalcularTotalArticulo()
        ' MANDARLAS LLAMAR CUANDO  SE  MODIFIQUEN LAS CANTIDADES
        On Error GoTo err_h
        Dim dCantidad As Decimal
        Dim dPrecio As Double
        Dim dSubTotal As Double
        Dim dIVA As Double
        Dim dTotal As Double
        Dim dStaTasaIVA As Double
        Dim dStaDescto As Double

        dPrecio = TxtPrecio.Text
        dCantidad = CDbl(txtCantidad.Text)
        dStaTasaIVA = CboTasaImpArt.Text
        dStaDescto = TxtDescuento.Text


        dSubTotal = dPrecio * CDec(dCantidad)
        dIVA = dSubTotal * (dStaTasaIVA / 100)

        Dim Retencion As Double = dSubTotal * CDbl(Sretencion)

        dTotal = (dSubTotal + dIVA) - Retencion
        TxtSubTotal.Text = FormatNumber(dTotal, 2)
        TxtImpIva.Text = FormatNumber(dIVA, 2)
        TxtImporte.Text = FormatNumber(dSubTotal, 2)
        Exit Sub
err_h:

    End Sub
    Private Sub TxtCodigoArticulo_LostFocus(sender As System.Object, e As System.EventArgs) Handles TxtCodigoArticulo.LostFocus

        On Error GoTo err_h
        ' The authorization flags are cleared first so that values from the previous article do
        ' not carry over when this one fails early.
        iTienePrecioAutorizado = 0
        iTieneSolicitudPrecio = 0
        If TxtCodigoArticulo.Text.Trim.Length <= 0 Then Exit Sub
        cmdAgregaaArt.Enabled = True
        If TxtCliente.Text.Trim.Length <= 0 Then
            MsgBox("El cliente no ha sido especificado,favor de revizarlo", MsgBoxStyle.Exclamation, "El Cliente es obligatorio")
            Exit Sub
        End If
        ' A price list is required because iPrecioxCliente is passed to the article lookup.
        If iPrecioxCliente <= 0 Then
            MsgBox("El cliente no cuenta con Lista de Precios asignada ", MsgBoxStyle.Exclamation, "Lista de Precio incorrecta")
            Exit Sub
        End If
        If Len(Trim(TxtCodigoArticulo.Text)) <= 0 Then Exit Sub
        Dim iTipoSucursal As Integer
        iTipoSucursal = TipoSucursal(Trim(Glb_Id_Empresa), cboSucursal.Text.Trim)

        Dim CveSucursal As String = pubTraerClaveSucursal(cboSucursal.Text)

        Dim resp() As String = TraeDatosArticuloVta(Trim(TxtCliente.Text), Trim(TxtCodigoArticulo.Text), CveSucursal, Trim(cboSucursal.Text), Trim(Glb_Id_Empresa), txtMovimiento.Text, iPrecioxCliente, CboMoneda.SelectedValue)
        ' A first element of "0" means the article was not found. A branch of type 1 rejects
        ' articles whose resp(13) flag is true.
        If resp(0).Trim = "0" Then
            MsgBox("El Articulo no ha sido localizado")

            Exit Sub
        ElseIf iTipoSucursal = 1 And CBool(resp(13)) Then
            MsgBox("No es posible agregar articulos inventariables directamente, su procedencia debe ser de Servicio Taller", MsgBoxStyle.Information, "Error al insertar Articulo")
            Exit Sub
        End If

        TxtNombreArticulo.Text = resp(1)
        ' The unit combo gets a single row, key resp(22) and name resp(4), so only the article's
        ' own unit can be chosen.
        Dim dtUnidades = New DataTable
        dtUnidades.Rows.Clear()
        dtUnidades.Columns.Add("CveUnidad", GetType(String))
        dtUnidades.Columns.Add("Unidad", GetType(String))
        dtUnidades.Rows.Add(resp(22), resp(4))
        Me.CboUnidadVta.DataSource = dtUnidades
        Me.CboUnidadVta.DisplayMember = dtUnidades.Columns(1).Caption.ToString()
        Me.CboUnidadVta.ValueMember = dtUnidades.Columns(0).Caption.ToString().Trim()
        TxtExistencia.Text = resp(8)
        TxtPrecio.Text = FormatNumber(resp(9), 2)
        txtPrecioLista.Text = FormatNumber(resp(9), 2)
        txtPedida.Text = resp(10)
        ' Available is stock minus already-ordered quantity. For example, 10 − 3 gives 7.
        txtDisponible.Text = resp(8) - resp(10)
        CboTasaImpArt.Text = CDbl(resp(3))
        txtCveProdServ.Text = resp(21)
        txtDivision.Text = resp(7).Trim ' linea
        txtDepto.Text = resp(6).Trim ' departamento
        txtFamilia.Text = resp(5) 'famila
        txtMarca.Text = resp(23) 'Marca
        iTienePrecioAutorizado = resp(15)
        dPrecioSolicitudAutorizado = resp(16)
        iTieneSolicitudPrecio = resp(14)
        iTienePrecioEspecial = resp(17)
        dPrecioEspecial = resp(18)
        txtInventariable.Text = resp(13)

        ' Price precedence: a special price wins and locks the field. Otherwise an authorized
        ' request price is used when a request exists and is authorized, or the list price when it
        ' is not. In both of those cases the field stays editable.
        If iTienePrecioEspecial = 1 Then
            TxtPrecio.Text = FormatNumber(dPrecioEspecial, 2)
            TxtPrecio.Enabled = False
        Else
            If iTieneSolicitudPrecio = 1 Then
                If iTienePrecioAutorizado = 1 Then
                    TxtPrecio.Text = FormatNumber(dPrecioSolicitudAutorizado, 2)
                Else
                    TxtPrecio.Text = FormatNumber(resp(9), 2)
                End If
            End If
            TxtPrecio.Enabled = True
        End If


        ' Quantity is reset to 1 and discount to 0 before the totals are computed, so the totals
        ' show a single unit at the chosen price.
        txtPorcDescuento.Text = 0
        TxtDescuento.Text = 0.0
        txtCantidad.Text = 1
        TxtCosto.Text = CDbl(resp(11))


        txtCostoMin.Text = CDbl(resp(19))
        txtCostoMax.Text = CDbl(resp(20))

        CalcularTotalArticulo()

        ' Codes MO and MOP show the employee selector and allow editing the description.
        If TxtCodigoArticulo.Text.Trim.ToUpper = "MO" Or TxtCodigoArticulo.Text.Trim.ToUpper = "MOP" Then
            lblEmpleado.Visible = True
            cboEmpleado.Visible = True
            TxtNombreArticulo.Enabled = True
        End If
        ' Non-inventory items get stock and available forced to 1 so the availability mark is not
        ' red. For inventory items the employee controls are hidden again, even for MO or MOP.
        If txtInventariable.Text = 0 Then
            TxtNombreArticulo.Enabled = True
            TxtExistencia.Text = 1
            txtDisponible.Text = 1
        Else
            lblEmpleado.Visible = False
            cboEmpleado.Visible = False
            TxtNombreArticulo.Enabled = False
        End If
        ' A value of "1" in resp(21) also unlocks the description.
        If resp(21) = "1" Then
            TxtNombreArticulo.Enabled = True
        End If
        If dtDetallePedidoVta.Rows.Count > 0 Then

            ' Duplicates are refused only for inventory items, and quotes in the code are doubled
            ' for the Select filter. Leaving here keeps the filled fields but skips the color
            ' marks below.
            If dtDetallePedidoVta.Select("CodigoArticulo='" & TxtCodigoArticulo.Text.Trim.Replace("'", "''") & "'").Count > 0 And CDbl(txtInventariable.Text) > 0 Then
                MsgBox("El articulo ya se encuentra en la cotizacion,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                Exit Sub
            End If
        End If

        ' Empty classification fields are painted red as a visible warning; filled ones are
        ' painted white.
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

        ' Zero or negative availability is painted red, and anything positive light yellow.
        If CDbl(txtDisponible.Text) <= 0 Then
            txtDisponible.BackColor = Color.Red
        Else
            txtDisponible.BackColor = Color.LightYellow
        End If

        Exit Sub
' On any error the message is shown with its number, and the code field is cleared and refocused
' for another entry.
err_h:
        MsgBox(Err.Description, MsgBoxStyle.Critical, Str(Err.Number) & "Al traer articulo")
        TxtCodigoArticulo.Text = ""
        TxtCodigoArticulo.Focus()

    End Sub
End Class
