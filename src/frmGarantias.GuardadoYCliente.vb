' Handles the save of a quotation header and the loading of client and article data into this
' form. AccionPedidoVenta drives the behavior: 1 inserts, 2 updates, and any other value skips
' validation and saving. The Aceptar handler validates the fields, packs 26 positional values and
' sends them to the insert or modify calls; after a successful insert the mode switches to 2, so
' the next click updates. Leaving the client box refills the vendors and runs CargaDatosCliente,
' which sets iPrecioxCliente; the article code box needs that value before it loads an article and
' calls CalcularTotalArticulo.
Imports System.Drawing.Drawing2D
Imports torreVio.Conexiones
Imports System.Xml.XPath
Imports ThoughtWorks
Imports PuppeteerSharp
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography.X509Certificates
Imports lib_r


Partial Public Class frmGarantias
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Validation runs only in modes 1 and 2. In any other mode the array is still filled, no
    ''' Select Case branch matches, and control falls through to the reset at the end.
    ''' </summary>
    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click
        ' Dim with an upper bound of 25 gives 26 slots, indexed 0 to 25. The slot order is exactly
        ' what the insert and modify calls receive, so moving a slot changes what is sent.
        Dim ListaDatosCotizacion(25) As String
        ' The insert and modify calls replace this array with the one they return. Only slots 0, 1
        ' and 2 are read: slot 0 is the movement, slot 1 the folio, and slot 2 a status where 0
        ' means success.
        Dim aregresos(4) As String
        Dim arregrefacc(2) As String

        ' The checks run in a fixed order. The first empty field shows its message, usually gets
        ' the focus, and ends the click without saving.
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
            ' A vendor needs both visible text and a selected value, because the value is what
            ' goes into slot 4.
            If CboVendedor.Text.Trim.Length <= 0 Or Len(RTrim(CboVendedor.SelectedValue)) <= 0 Then
                MsgBox("Debes especificar un Agente de Ventas", MsgBoxStyle.Critical, "Agente de Ventas Incorrecto")
                CboVendedor.Focus()
                Exit Sub
            End If
            ' Both the due-date check and the term check move the focus to DpFecha, not to the
            ' empty box.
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
            ' A missing payment form shows no message. The first item is selected and the click
            ' ends, so the user has to press Aceptar again.
            If CboFormaPago.Text.Trim.Length <= 0 Or Len(RTrim(CboFormaPago.SelectedValue)) <= 0 Then
                CboFormaPago.SelectedIndex = 0
                Exit Sub
            End If
            ' The address group box is shown here, so the missing postal code or country becomes
            ' visible to the user.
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

        ListaDatosCotizacion(0) = Glb_Id_Empresa.Trim ' Empresa
        ListaDatosCotizacion(1) = cboSucursal.Text.Trim ' Cve_sucursal
        ListaDatosCotizacion(2) = TxtCliente.Text.Trim ' Cliente
        ListaDatosCotizacion(3) = TxtConcepto.Text.Trim.ToUpper 'Concepto
        ListaDatosCotizacion(4) = CboVendedor.SelectedValue 'Vendedor
        ' For company type T02 both dates are sent as yyyy/MM/dd. There is no On Error in this
        ' handler, so CDate raises an exception if the due-date text is not a date. Other company
        ' types send the text exactly as it is displayed.
        If Not Glb_CveTipoEmpresa = "T02" Then
            ListaDatosCotizacion(5) = DpFecha.Text() ' Fecha Doc. Original
            ListaDatosCotizacion(6) = txtFechaVence.Text ' Fecha de Vencimiento
        Else
            ListaDatosCotizacion(5) = DpFecha.Value.ToString("yyyy/MM/dd") 'Fecha Doc. Original
            ListaDatosCotizacion(6) = CDate(txtFechaVence.Text).ToString("yyyy/MM/dd") 'Fecha de Vencimiento
        End If
        ListaDatosCotizacion(7) = txtPlazo.Text ' Plazo 
        ListaDatosCotizacion(8) = CmbTipoVenta.Text ' Tipo de Venta  
        ListaDatosCotizacion(9) = CboMoneda.SelectedValue ' Tipo de Moneda
        ListaDatosCotizacion(10) = txtTipoCambio.Text ' Tipo de Cambio
        ListaDatosCotizacion(11) = cboUsoCfdi.SelectedValue
        ListaDatosCotizacion(12) = CboMetodoPago.SelectedValue ' Metodo de Pago
        ListaDatosCotizacion(13) = CboFormaPago.SelectedValue ' Forma de Pago
        ListaDatosCotizacion(14) = txtCtaBancaria.Text ' Cta.Bancaria
        ListaDatosCotizacion(15) = txtDirCli.Text ' Direccion de Entrega - calle
        ListaDatosCotizacion(16) = txtEntreCallesCli.Text ' Direccion de Entrega - calles
        ListaDatosCotizacion(17) = txtColoniaCli.Text ' Direccion de Entrega - colonia
        ListaDatosCotizacion(18) = txtCiudadCli.Text ' Direccion de Entrega - municipio
        ListaDatosCotizacion(19) = CmbEstadocli.Text ' Direccion de Entrega - estado
        ListaDatosCotizacion(20) = CboPaisCli.SelectedValue ' Pais
        ListaDatosCotizacion(21) = txtCPCli.Text ' Codigo Postal
        ListaDatosCotizacion(22) = txtOC.Text.Trim ' Referencia del Documento
        ListaDatosCotizacion(23) = txtObservaciones.Text.Trim ' Observaciones del Documento
        ListaDatosCotizacion(24) = txtMovimiento.Text ' Folio asignado al documento
        ' Slot 25 holds the delivery term in days. It stays 0 unless an update finds backordered
        ' lines.
        ListaDatosCotizacion(25) = 0

        Select Case AccionPedidoVenta
            Case 1 ''-- Es una Alta o Insert
                aregresos = Conexiones.CLI_SP_InsertaCotizacion(ListaDatosCotizacion)

                ' A status of 0 means the insert succeeded. The returned movement and folio are
                ' shown, and the detail tabs are opened so lines can be added.
                If Val(aregresos(2)) = 0 Then
                    txtMovimiento.Text = aregresos(0)
                    txtFolio.Text = aregresos(1)
                    MsgBox("La cotizacion " & Trim(txtMovimiento.Text) & "   Ha Sido Dado De Alta Correctamente", MsgBoxStyle.Information, "Pedido De Cotizacion")
                    Cursor = Cursors.Default
                    tabDetalle.Enabled = True
                    tabRefacciones.Enabled = True
                    ' Mode 2 makes the next Aceptar click an update. Exit Sub skips the reset at
                    ' the end, so the new header stays on screen.
                    AccionPedidoVenta = 2
                    Exit Sub
                Else
                    MsgBox("La cotizacion no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Pedido De Cotizacion")
                    Exit Sub

                End If
            Case 2 ''-- Es una Modificacion o Update
                Dim cantSP As Integer = 0
                ' This adds up SobrePedido over the rows whose code is '---'. For example, two
                ' such rows with 2 and 3 give 5, which triggers the delivery-term prompt.
                For Each Renglon As DataRow In dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
                    cantSP += Renglon("SobrePedido")
                Next

                ' The confirmation comes before anything is saved, so answering No leaves the data
                ' unchanged.
                If MsgBox("Deseas Modificar el Documento : " & Trim(txtMovimiento.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then Exit Sub

                If cantSP > 0 Then
                    Dim mensaje As String = String.Empty
                    Dim titulo As String = String.Empty
                    Dim predeterminado As String = String.Empty
                    mensaje = "Teclea el Plazo de entrega : [Dias] "
                    titulo = "Servicio de Flete de Articulos sin Existencia"
                    predeterminado = ""
                    Dim plazoEntrega = InputBox(mensaje, titulo, predeterminado)
                    ' InputBox returns an empty string on Cancel, which is not numeric. The loop
                    ' therefore keeps asking until the user types a number.
                    While Not IsNumeric(plazoEntrega)
                        plazoEntrega = InputBox(mensaje, titulo, predeterminado)
                    End While

                    ListaDatosCotizacion(25) = plazoEntrega
                End If

                ' The header is updated first. The detail tables go to
                ' CLI_SP_ModificaDetalleCotizacion only when the header status is 0, with the
                ' current and temporary tables and the trimmed movement.
                aregresos = Conexiones.CLI_SP_ModificaCotizacion(ListaDatosCotizacion)
                Dim regActializacion As Boolean
                regActializacion = False
                If Val(aregresos(2)) = 0 Then

                    ''-- Si se realizo correctamente entonces Actualizamos el detalle
                    regActializacion = Conexiones.CLI_SP_ModificaDetalleCotizacion(dtDetallePedidoVta, dtDetallePedidoVtaTempo, txtMovimiento.Text.Trim)


                    ' If the line update returns False, a message is shown and the form keeps its
                    ' data without resetting.
                    If regActializacion Then
                        ' After a successful update, control falls through to the reset below and
                        ' returns the form to mode 0.
                        MsgBox("La cotizacion " & Trim(txtMovimiento.Text) & "  se ha modificado satisfactoriamente", MsgBoxStyle.Information, "Actualizacion de Cotizacion")
                    Else
                        MsgBox("El detalle del documento no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Error al Actualizar Documento")
                        Exit Sub
                    End If

                Else
                    MsgBox("El documento no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Error al Actualizar Documento")
                    Exit Sub

                End If
        End Select

        ''-- regresamos todo.

        AccionPedidoVenta = 0

        ' This is reached after a successful update or when the mode was neither 1 nor 2. A
        ' successful insert exits before this point.
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        ResetTABS()

    End Sub

    ''' <summary>
    ''' The vendor combo is refilled for this client before CargaDatosCliente runs. The refill has
    ''' to come first, because CargaDatosCliente selects a vendor from the client data.
    ''' </summary>
    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCliente.LostFocus

        If TxtCliente.Text.Trim.Length > 0 Then
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                Conexiones.pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), "")
                CargaDatosCliente()
            End If
        End If
    End Sub
   
    ''' <summary>
    ''' The client record comes back as a positional array. A "0" in slot 0 means no client was
    ''' found, and the form is reset. Slot 18 is the credit term: a term above 0 sets CREDITO with
    ''' PPD, while 0 sets CONTADO with PUE and locks the method and term boxes.
    ''' </summary>
    Private Sub CargaDatosCliente()

        ' Any error jumps to MErr and shows the error number and description. Fields filled before
        ' the error keep their new values.
        On Error GoTo Merr
        Dim datos As Array
        datos = Conexiones.TraeDatosCliente(Trim(TxtCliente.Text), CboMoneda.Text.Trim, "", 1, "", "")
        If datos(0) <> "0" Then
            TxtNombreCliente.Text = datos(1)
            TxtRfcCliente.Text = datos(2)
            txtEstatusCliente.Text = datos(3)
            TxtSaldoCliente.Text = FormatNumber(Val(datos(14)), 2)
            iPlazo = Val(datos(18))
            Dim plazocred As String = datos(25)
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
            ' The due date is the document date plus the term in days. For example, a term of 30
            ' gives a date 30 days after DpFecha, and a term of 0 gives the same day.
            txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
            iPrecioxCliente = datos(19)
            TxtLimiteCreditoCliente.Text = FormatNumber(CDbl(datos(20)), 2)
            ''--Ahora calculamos el credito disponible de este cliente
            txtDisponible.Text = FormatNumber(CDbl(datos(20) - CDbl(datos(14))), 2)

            txtDirCli.Text = datos(4)
            txtEntreCallesCli.Text = datos(5)
            txtColoniaCli.Text = datos(6)
            txtNumDirCli.Text = datos(7)
            txtCiudadCli.Text = datos(8)
            CmbEstadocli.Text = datos(9)
            txtCPCli.Text = datos(10)
            CboPaisCli.SelectedValue = datos(27)
            CboFormaPago.SelectedValue = datos(26)
            txtCtaBancaria.Text = datos(24)


            ' The vendor is first selected by its key in slot 12. The displayed text is then set
            ' from slot 13.
            CboVendedor.SelectedValue = datos(12).ToString.Trim
            CboVendedor.Text = datos(13).ToString.Trim

        Else
            Reset()
        End If

        Exit Sub

MErr:
        MsgBox(Err.Number.ToString & Err.Description)

        Exit Sub
    End Sub

    ''' <summary>
    ''' Cancel reloads the grid, returns to mode 0 and clears the header, the article entry and the
    ''' tabs. It saves nothing.
    ''' </summary>
    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancela.Click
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
    ''' Line totals from price, quantity, discount percentage and tax rate. Price 100, quantity 3,
    ''' rate 16 gives import 300, tax 48 and subtotal 348; with 10 % off, a discount of 30, tax
    ''' 43.20 and subtotal 313.20. With no price yet (no article typed) nothing is worked out.
    ''' </summary>
    Sub CalcularTotalArticulo()
        If Not IsNumeric(TxtPrecio.Text) Then Return
        Dim subtotal, iva, importe, sinIva, per_Descto, descto As Double
        Dim cantidad As Decimal
        Dim tasaiva As Double

        sinIva = TxtPrecio.Text
        ' CDbl raises an error for a non-numeric quantity or tax rate, while Val reads the
        ' discount's leading digits. For example, "12x" gives 12 and an empty box gives 0.
        cantidad = CDbl(txtCantidad.Text)
        tasaiva = CDbl(CboTasaImpArt.Text)
        per_Descto = Val(txtPorcDescuento.Text)

        '-- Calculamos el importe sin Iva ni Descuentos
        importe = sinIva * cantidad
        descto = importe * (per_Descto / 100)
        '' calculamos el Iva y el subtotal del importe
        iva = (importe - descto) * (tasaiva / 100)
        ' The subtotal box shows the amount with tax. The import box shows it without discount
        ' and tax.
        subtotal = importe - descto + iva

        TxtDescuento.Text = FormatNumber(descto, 2)
        TxtSubTotal.Text = FormatNumber(subtotal, 2)
        TxtImpIva.Text = FormatNumber(iva, 2)
        TxtImporte.Text = FormatNumber(importe, 2)
    End Sub
    ''' <summary>
    ''' An article is loaded only when a code, a client and a client price list are all present. The
    ''' article comes back as a positional array, which fills the unit combo, stock, prices, tax,
    ''' classification and costs before the line totals are worked out.
    ''' </summary>
    Private Sub TxtCodigoArticulo_LostFocus(sender As Object, e As EventArgs) Handles TxtCodigoArticulo.LostFocus
        Dim ListaArticulo() As String
        Dim tiposucursal As Integer
        Dim servicioTaller As Boolean
        Dim claveSucursal As String
        Dim Tabla As New DataTable

        On Error GoTo MErr

        ' The flag is cleared before any early exit, so a previous article's authorized price
        ' cannot carry over to a code that fails to load.
        iTienePrecioAutorizado = 0

        If TxtCodigoArticulo.Text.Trim.Length <= 0 Then
            Exit Sub
        End If
        ' The add button is enabled before the client and price-list checks, so it stays enabled
        ' even when those checks stop the load.
        cmdAgregaaArt.Enabled = True
        If TxtCliente.Text.Trim.Length <= 0 Then
            MsgBox("El cliente no ha sido especificado,favor de revizarlo", MsgBoxStyle.Exclamation, "El Cliente es obligatorio")
            Exit Sub
        End If

        ' iPrecioxCliente comes from slot 19 in CargaDatosCliente, so the client has to be loaded
        ' before any article.
        If iPrecioxCliente <= 0 Then
            MsgBox("El cliente no cuenta con Lista de Precios asignada ", MsgBoxStyle.Exclamation, "Lista de Precio incorrecta")
            Exit Sub
        End If


        If Len(Trim(TxtCodigoArticulo.Text)) <= 0 Then Exit Sub
        tiposucursal = Conexiones.TipoSucursal(Trim(Glb_Id_Empresa), cboSucursal.Text.Trim())
        claveSucursal = pubTraerClaveSucursal(cboSucursal.Text)
        'Ahora Traemos los datos del Articulo deseado

        ListaArticulo = Conexiones.TraeDatosArticuloVta(Trim(TxtCliente.Text), Trim(TxtCodigoArticulo.Text),
                                                        claveSucursal, Trim(cboSucursal.Text), Trim(Glb_Id_Empresa),
                                                        txtMovimiento.Text, iPrecioxCliente, CboMoneda.SelectedValue)
        ' A "0" in slot 0 means the article does not exist. In that case none of the article
        ' fields are touched.
        If ListaArticulo(0).Trim = "0" Then
            MsgBox("El Articulo no ha sido localizado")
            Exit Sub
        End If

        ' Slot 13 is the inventariable flag, read here as a Boolean. On a branch of type 1, an
        ' inventariable article is rejected.
        If tiposucursal = 1 And ListaArticulo(13) Then
            MsgBox("No es posible agregar articulos inventariables directamente, su procedencia debe ser de Servicio Taller", MsgBoxStyle.Information, "Error al insertar Articulo")
            Exit Sub
        End If

        TxtNombreArticulo.Text = ListaArticulo(1)

        ' A one-row table binds the unit combo, with its value from slot 19 and its display text
        ' from slot 4. The Caption of a column defaults to the column name.
        Tabla.Rows.Clear()
        Tabla.Columns.Add("CveUnidad", GetType(String))
        Tabla.Columns.Add("Unidad", GetType(String))
        Tabla.Rows.Add(ListaArticulo(19), ListaArticulo(4))
        CboUnidadVta.DataSource = Tabla
        CboUnidadVta.DisplayMember = Tabla.Columns(1).Caption.ToString
        CboUnidadVta.ValueMember = Tabla.Columns(0).Caption.ToString.Trim

        TxtExistencia.Text = ListaArticulo(8)
        TxtPrecio.Text = FormatNumber(ListaArticulo(9), 2)
        txtPrecioLista.Text = FormatNumber(ListaArticulo(9), 2)

        txtPedida.Text = ListaArticulo(10) ' CantPedida
        ''AQUI SE CALCULAN LAS DISPONIBLE
        txtDisponible.Text = CDbl(ListaArticulo(8)) - CDbl(ListaArticulo(10))

        CboTasaImpArt.Text = CDbl(ListaArticulo(3))
        txtCveProdServ.Text = ListaArticulo(18)
        txtDivision.Text = ListaArticulo(7).Trim
        txtDepto.Text = ListaArticulo(6).Trim
        txtFamilia.Text = ListaArticulo(5)
        txtMarca.Text = ListaArticulo(20)

        iTienePrecioAutorizado = ListaArticulo(15)
        txtInventariable.Text = ListaArticulo(13)

        ' With an authorized price (slot 15 = 1), the price box takes slot 14, while
        ' txtPrecioLista keeps the list price from slot 9.
        If iTienePrecioAutorizado = 1 Then
            TxtPrecio.Text = FormatNumber(ListaArticulo(14), 2)
        Else
            TxtPrecio.Text = FormatNumber(ListaArticulo(9), 2)
        End If

        txtPorcDescuento.Text = 0
        TxtDescuento.Text = 0
        txtCantidad.Text = 1
        TxtCosto.Text = CDbl(ListaArticulo(11))
        txtCostoMin.Text = CDbl(ListaArticulo(16))
        txtCostoMax.Text = CDbl(ListaArticulo(17))

        ' The totals are worked out from quantity 1, discount 0 and the price and tax rate just
        ' loaded.
        Call CalcularTotalArticulo()

        ' For MO or MOP the employee picker is shown. The Else branch below hides it again if the
        ' article is inventariable.
        If TxtCodigoArticulo.Text.Trim.ToUpper = "MO" Or TxtCodigoArticulo.Text.Trim.ToUpper = "MOP" Then
            lblEmpleado.Visible = True
            cboEmpleado.Visible = True
            TxtNombreArticulo.Enabled = True
        End If
        ' A non-inventariable article gets an editable name, and stock and availability are forced
        ' to 1. That keeps the availability check below from turning the box red.
        If CDbl(txtInventariable.Text) = 0 Then
            TxtNombreArticulo.Enabled = True
            TxtExistencia.Text = 1
            txtDisponible.Text = 1
        Else
            lblEmpleado.Visible = False
            cboEmpleado.Visible = False
            TxtNombreArticulo.Enabled = False
        End If
        ' A "1" in slot 21 unlocks the name even for an inventariable article.
        If ListaArticulo(21) = "1" Then
            TxtNombreArticulo.Enabled = True
        End If

        ' A duplicate code is refused only for inventariable articles, while service lines may
        ' repeat. Single quotes are doubled so the code is safe inside the Select filter. The
        ' fields above are already filled when this check exits.
        If dtDetallePedidoVta.Rows.Count > 0 Then
            If dtDetallePedidoVta.Select("CodigoArticulo='" & TxtCodigoArticulo.Text.Trim.Replace("'", "''") & "'").Count > 0 And CDbl(txtInventariable.Text) > 0 Then
                MsgBox("El articulo ya se encuentra en la cotizacion,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                Exit Sub
            End If
        End If


        ' A red background flags a missing division, department or family. These colors only warn
        ' and do not stop the article from being added.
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

        ' Availability at or below 0 turns the box red. Otherwise it turns light yellow.
        If CDbl(txtDisponible.Text) <= 0 Then
            txtDisponible.BackColor = Color.Red
        Else
            txtDisponible.BackColor = Color.LightYellow
        End If

        Exit Sub
' On an error the code box is cleared and gets the focus back, so the user can type the code
' again.
MErr:
        MsgBox(Err.Description, MsgBoxStyle.Critical, Str(Err.Number) & "Al traer articulo")
        TxtCodigoArticulo.Text = ""
        TxtCodigoArticulo.Focus()

    End Sub

End Class
