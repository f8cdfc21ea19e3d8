' Adds an article line to the intercompany invoice detail table, and any free lines a promotion
' grants for it. The click handler checks the code, price and duplicates, flags back order against
' stock, and fills a new row of dtDetallePedidoVta from the form's controls. It then rebinds
' GridArti, calls CLI_SP_Aplicar_Promocion when the global promotion flag is set, and recomputes
' document totals. Both methods share the form-level RowTemDetalle and dtDetallePedidoVta. The
' promotion function appends one row per record its stored procedure returns.
Imports System.Data.SqlClient

Partial Public Class frmFacturacionInterCias
    Inherits System.Windows.Forms.Form

    Private Sub cmdAgregaaArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregaaArt.Click
        ' Any runtime error in the steps below, including text-to-number conversions, jumps to L0.
        ' Rows already added to the detail before the error stay there.
        On Error GoTo L0

        'Valida que el articulo no se encuentre ya en el detalle de la venta
        If TxtCodigoArticulo.Text.Trim.Length <= 0 Then
            ' An empty article code stops the add with a warning and no other change.
            MsgBox("Debes especificar el Articulo a Agregar", MsgBoxStyle.Exclamation, "Agregando Articulo ")
            Exit Sub
        Else
            'valida que no se agregen articulos existentes en la cotizacion temporal
            If dtDetallePedidoVtaTempo.Rows.Count > 0 Then
                ' Duplicates are blocked only for inventoriable articles (txtInventariable above
                ' 0), so non-inventoriable codes may repeat. Single quotes are doubled for the
                ' DataTable filter syntax, so O'RING is searched as 'O''RING'.
                If dtDetallePedidoVtaTempo.Select("CodigoArticulo='" & TxtCodigoArticulo.Text.Trim.Replace("'", "''") & "'").Count > 0 And txtInventariable.Text > 0 Then
                    MsgBox("El articulo ya se encuentra en la cotizacion temporal que se generara,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                    Exit Sub
                End If
            End If

            'valida que no se agregen articulos existentes en la cotizacion
            If dtDetallePedidoVta.Rows.Count > 0 Then
                ' Same duplicate rule, checked against the detail that is actually being built
                ' rather than the temporary quote.
                If dtDetallePedidoVta.Select("CodigoArticulo='" & TxtCodigoArticulo.Text.Trim.Replace("'", "''") & "'").Count > 0 And txtInventariable.Text > 0 Then
                    MsgBox("El articulo ya se encuentra en la cotizacion,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                    Exit Sub
                End If
            End If
        End If

        ' A blank price is rejected before any numeric comparison is made on it.
        If Len(Trim(TxtPrecio.Text)) <= 0 Then
            MsgBox("El precio del articulo no puede ser menor o igual a cero ", MsgBoxStyle.Exclamation, "Precio Venta incorrecto")
            TxtPrecio.Focus()
            Exit Sub
        End If
        ' A zero or negative price is allowed only when a discount ticket is entered.
        If TxtPrecio.Text <= 0 And Len(Trim(txtTicketDscto.Text)) <= 0 Then
            MsgBox("El precio del articulo no puede ser menor o igual a cero ", MsgBoxStyle.Exclamation, "Precio Venta incorrecto")
            TxtPrecio.Focus()
            Exit Sub
        End If
        ' The quantity is captured here before any retail conversion. The later promotion call
        ' uses this original value, while the row stores the converted quantity.
        Dim dCantidad As Decimal = CDec(txtCantidad.Text)
        'Si el articulo es inventariable ,validar existencia  para determinar si se agrega tomando en cuenta la existencia del inventario
        If txtInventariable.Text > 0 Then
            ' Availability is looked up by the existence company, branch and article code.
            Dim dDisponibleArt As Decimal = Conexiones.ValidaDisponibilidad_Articulo(Trim(txtId_EmpresaExistencia.Text), cboSucursal.Text.Trim, TxtCodigoArticulo.Text)
            ' Back order is flagged when nothing is available, or when less is available than
            ' requested. For example, 3 available and 5 requested checks it. This code only sets
            ' the box and never clears it.
            If dDisponibleArt <= New Decimal(0.0) Then
                chkSobrePedido.Checked = True
            Else
                If CDbl(dDisponibleArt) < txtCantidad.Text Then
                    chkSobrePedido.Checked = True
                End If
            End If
        End If


        'SI EL ARTICULO CAPTURADO ES MENUDEO Y AGRUPADO,SE DEBE MULTIPLICAR LA CANTIDAD POR LA EQUIVALENCIA
        Dim sValores(2) As String
        ' sValores(0) = "SI" marks a retail grouped article, and sValores(1) then holds the
        ' quantity multiplied by its equivalence. That quantity replaces the typed one.
        sValores = VTAS_SPR_EsArticuloMenudeo(Trim(TxtCodigoArticulo.Text), dCantidad, Trim(cboSucursal.Text))
        If sValores(0) = "SI" Then
            txtCantidad.Text = sValores(1)
        End If

        'Aplica para determinar , iva,retecion,decuento y total
        CalcularTotalArticulo()

        'lo agrega la detalle de la cotizacion
        RowTemDetalle = dtDetallePedidoVta.NewRow

        ' RowTemDetalle was created from dtDetallePedidoVta.NewRow, so it has that table's schema
        ' but is not part of the table until Rows.Add.
        RowTemDetalle("Movimiento") = txtMovimiento.Text.Trim
        RowTemDetalle("Division") = txtDivision.Text
        RowTemDetalle("Depto") = txtDepto.Text
        RowTemDetalle("Familia") = txtFamilia.Text
        RowTemDetalle("Inventariable") = txtInventariable.Text


        'SI HAY UN ID_EMPRESAEXISTENCIA es PORQUE EL ARTICULO CAPTURADO  ES UN PARLANTE CON SU BOCINA
        RowTemDetalle("Id_EmpresaExistencia") = Trim(txtId_EmpresaExistencia.Text)

        ' The code is stored untrimmed, while the duplicate filters above compare against the
        ' trimmed text.
        RowTemDetalle("CodigoArticulo") = TxtCodigoArticulo.Text
        RowTemDetalle("Descripcion") = TxtNombreArticulo.Text.Trim
        RowTemDetalle("unidadvta") = CboUnidadVta.Text.Trim
        ' This reads txtCantidad after the possible retail conversion.
        RowTemDetalle("cantidad") = CDbl(txtCantidad.Text)
        RowTemDetalle("CantPendiente") = 0                      'para agregarlo a las canceladas
        RowTemDetalle("Disponible") = CDbl(txtDisponible.Text)

        ' Both price columns start equal to the typed price.
        RowTemDetalle("preciovta") = CDbl(TxtPrecio.Text)      'Precio con que se creo en modo de captura
        RowTemDetalle("precio") = CDbl(TxtPrecio.Text)
        RowTemDetalle("iva") = CDbl(CboTasaImpArt.Text)  'Porcentaje de iva del articulo
        ' Amounts computed by CalcularTotalArticulo are formatted to two decimals before being
        ' stored.
        RowTemDetalle("impiva") = FormatNumber(TxtImpIva.Text, 2)
        RowTemDetalle("importe") = FormatNumber(TxtImporte.Text, 2)
        RowTemDetalle("porcdscto") = CDbl(txtPorcDescuento.Text)
        RowTemDetalle("dscto") = FormatNumber(TxtDescuento.Text, 2)
        RowTemDetalle("ret") = CDbl(CboTasaImpArtR.Text)   'Porcentaje de retencion del articulo
        RowTemDetalle("impret") = CDbl(txtRetencion.Text)
        RowTemDetalle("subtotal") = FormatNumber(TxtSubTotal.Text, 2)
        RowTemDetalle("preciolista") = FormatNumber(txtPrecioLista.Text, 2)  'se recupera el precio de lista que tiene al momento de armar la cotizacion
        If chkSobrePedido.Checked = True Then
            RowTemDetalle("SobrePedido") = True
            ' An empty percentage is set to 0 so the CDbl below does not fail.
            If txt_PorcSobrePedido.Text.Trim.Length <= 0 Then
                txt_PorcSobrePedido.Text = 0
            End If
            RowTemDetalle("Porc_Sobre_Pedido") = CDbl(txt_PorcSobrePedido.Text)
        Else
            RowTemDetalle("SobrePedido") = False
            RowTemDetalle("Porc_Sobre_Pedido") = 0
        End If

        RowTemDetalle("id_precio") = iPrecioxCliente
        ' Only the labor codes MO and MOP record the selected employee; every other article stores
        ' 0.
        If TxtCodigoArticulo.Text.Trim.ToUpper = "MO" Or TxtCodigoArticulo.Text.Trim.ToUpper = "MOP" Then
            RowTemDetalle("id_empleado") = cboEmpleado.SelectedValue
        Else
            RowTemDetalle("id_empleado") = 0
        End If

        RowTemDetalle("PedidoTaller") = ""
        RowTemDetalle("costo") = CDbl(TxtCosto.Text)
        'CAMPOS DEL CFDI 4.0
        RowTemDetalle("c_ClaveUnidad") = CboUnidadVta.SelectedValue
        RowTemDetalle("c_ClaveProdServ") = txtCveProdServ.Text
        RowTemDetalle("c_Impuesto") = CboImpuestoArt.SelectedValue
        RowTemDetalle("c_TipoFactor") = CboTipoFactorArt.SelectedValue
        ' The percentage is stored as a fraction, so 16 becomes 0.16.
        RowTemDetalle("c_Tasa") = CDbl(CboTasaImpArt.Text) / 100
        RowTemDetalle("c_ImpuestoR") = CboImpuestoArtR.SelectedValue
        RowTemDetalle("c_TipoFactorR") = CboTipoFactorArtR.SelectedValue
        RowTemDetalle("c_TasaR") = CDbl(CboTasaImpArtR.Text) / 100

        'AGREGADOS PROMOCIONES VTAS_DCTOS_ESPECIALES
        RowTemDetalle("TicketDscto") = Trim(txtTicketDscto.Text)
        ' A manually added line carries no promotion data. Promotion lines are created only by
        ' CLI_SP_Aplicar_Promocion.
        RowTemDetalle("iTienePromo") = 0
        RowTemDetalle("TipoPromo") = ""
        RowTemDetalle("ClavePromo") = ""
        RowTemDetalle("OpcionPromo") = ""
        RowTemDetalle("Id_Promo") = 0


        ' The row is added and the grid rebound before the promotion lookup, so free lines appear
        ' after the paid line.
        dtDetallePedidoVta.Rows.Add(RowTemDetalle)
        GridArti.DataSource = dtDetallePedidoVta

        ' The list price is passed as PrecioVta, together with the quantity as it was before
        ' retail conversion.
        If NetVariables.Glb_iTienePromocion > 0 Then
            'SI EXISTE PROMOCION PARA ESTE ARTICULO Y CANTIDAD,SE VERIFICA PARA AGREGRAR EL ARTICULO ASIGNADO X PROMOCION
            CLI_SP_Aplicar_Promocion(TxtCodigoArticulo.Text, dCantidad, cboSucursal.Text, txtPrecioLista.Text)
        End If


        'Totaliza el importe
        TotalesDocumentoVta()

        'limpia controles
        txtCantidad.Enabled = True
        ' The entry controls are re-enabled and cleared for the next article.
        TxtPrecio.Enabled = True
        TxtCodigoArticulo.Enabled = True
        txtTicketDscto.Clear()
        resetArticulo()
        TxtCodigoArticulo.Focus()
        ' Exit Sub keeps a successful run from falling into the error handler.
        Exit Sub

L0:
        ' The error is only shown to the user. Controls are not reset, so the captured values
        ' remain for correction.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")

    End Sub

    ''' <summary>
    ''' Asks the promotion stored procedure whether the article and quantity earn a promotion, and
    ''' if so appends each returned line to dtDetallePedidoVta and rebinds GridArti. It is declared
    ''' without a return type, and no path assigns a value to it.
    ''' </summary>
    Function CLI_SP_Aplicar_Promocion(Articulo As String, Cantidad As Double, Sucursal As String, PrecioVta As Double)
        Dim cmdPromocion As SqlCommand = Nothing
        Dim drPromocion As SqlDataReader = Nothing

        ' Errors go to L0, which closes any open reader and reports the message.
        On Error GoTo L0

        ' The command runs on the shared connection Conexiones.Glb_cnnServer, which must already
        ' be open because nothing here opens it.
        cmdPromocion = New SqlCommand("CLI_SP_Aplicar_Promocion", Conexiones.Glb_cnnServer)
        cmdPromocion.CommandType = CommandType.StoredProcedure

        cmdPromocion.Parameters.Add("@sEmpresa", SqlDbType.NVarChar, 25)
        ' Company, customer, promotion id and option come from NetVariables globals; only the
        ' article, quantity, branch and price come from the arguments.
        cmdPromocion.Parameters("@sEmpresa").Value = NetVariables.Glb_Id_Empresa
        cmdPromocion.Parameters("@sEmpresa").Direction = ParameterDirection.Input
        cmdPromocion.Parameters.Add("@sSucursal", SqlDbType.NVarChar, 25)
        cmdPromocion.Parameters("@sSucursal").Value = Sucursal
        cmdPromocion.Parameters("@sSucursal").Direction = ParameterDirection.Input

        cmdPromocion.Parameters.Add("@sIdCliente", SqlDbType.NVarChar, 10)
        cmdPromocion.Parameters("@sIdCliente").Value = NetVariables.Glb_IdCliente
        cmdPromocion.Parameters("@sIdCliente").Direction = ParameterDirection.Input

        cmdPromocion.Parameters.Add("@sArticulo", SqlDbType.NVarChar, 25)
        cmdPromocion.Parameters("@sArticulo").Value = Articulo
        cmdPromocion.Parameters("@sArticulo").Direction = ParameterDirection.Input

        ' The Double quantity is sent as a SQL decimal.
        cmdPromocion.Parameters.Add("@sCantidad", SqlDbType.Decimal)
        cmdPromocion.Parameters("@sCantidad").Value = Cantidad
        cmdPromocion.Parameters("@sCantidad").Direction = ParameterDirection.Input

        cmdPromocion.Parameters.Add("@iId_Promocion", SqlDbType.Int)
        cmdPromocion.Parameters("@iId_Promocion").Value = NetVariables.Glb_iId_Promocion
        cmdPromocion.Parameters("@iId_Promocion").Direction = ParameterDirection.Input

        cmdPromocion.Parameters.Add("@sOpcion", SqlDbType.NVarChar, 5)
        cmdPromocion.Parameters("@sOpcion").Value = NetVariables.Glb_sPromoOpcion
        cmdPromocion.Parameters("@sOpcion").Direction = ParameterDirection.Input

        ' The price is sent as SQL money.
        cmdPromocion.Parameters.Add("@dPrecioVta", SqlDbType.Money)
        cmdPromocion.Parameters("@dPrecioVta").Value = PrecioVta
        cmdPromocion.Parameters("@dPrecioVta").Direction = ParameterDirection.Input

        ' @msg is the only output and decides whether any lines are added.
        cmdPromocion.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        cmdPromocion.Parameters("@msg").Direction = ParameterDirection.Output

        ' This first execution is used only to read @msg.
        cmdPromocion.ExecuteNonQuery()


        ' On "SI" the same procedure is executed again as a reader to obtain the lines, so it runs
        ' twice whenever a promotion applies.
        If cmdPromocion.Parameters("@msg").Value = "SI" Then

            drPromocion = cmdPromocion.ExecuteReader()

            If drPromocion.HasRows = True Then
                While drPromocion.Read()

                    ' Each record reuses the form-level RowTemDetalle, which afterwards points to
                    ' the last promotion row.
                    RowTemDetalle = dtDetallePedidoVta.NewRow
                    'AGREGADOS PROMOCIONES VTAS_DCTOS_ESPECIALES
                    RowTemDetalle("Movimiento") = txtMovimiento.Text.Trim
                    RowTemDetalle("Division") = Trim(drPromocion("Division"))
                    RowTemDetalle("Depto") = Trim(drPromocion("Depto"))
                    RowTemDetalle("Familia") = Trim(drPromocion("Familia"))
                    RowTemDetalle("Inventariable") = Trim(drPromocion("Inventariable"))
                    RowTemDetalle("Id_EmpresaExistencia") = Trim(drPromocion("Id_EmpresaExistencia"))

                    RowTemDetalle("CodigoArticulo") = Trim(drPromocion("Articulo"))
                    RowTemDetalle("Descripcion") = Trim(drPromocion("Nombre"))
                    RowTemDetalle("unidadvta") = Trim(drPromocion("unidadvta"))
                    ' The promotion quantity fills both cantidad and Disponible, and the pending
                    ' quantity comes from its own column.
                    RowTemDetalle("cantidad") = CDbl(drPromocion("PromoCantidad"))
                    RowTemDetalle("cantPendiente") = CDbl(drPromocion("PromoCantPendiente"))                      'para agregarlo a las canceladas
                    RowTemDetalle("Disponible") = CDbl(drPromocion("PromoCantidad"))

                    RowTemDetalle("preciovta") = drPromocion("preciovta")
                    RowTemDetalle("precio") = drPromocion("preciovta")
                    ' ivaCal is the tax percentage. It is copied as is here, and divided by 100
                    ' for c_Tasa below.
                    RowTemDetalle("iva") = drPromocion("ivaCal")
                    RowTemDetalle("impiva") = drPromocion("impiva")
                    RowTemDetalle("importe") = drPromocion("importe")
                    RowTemDetalle("porcdscto") = CDbl(drPromocion("porcdscto"))
                    RowTemDetalle("dscto") = FormatNumber(drPromocion("dscto"), 2)
                    ' Promotion lines never carry retention and have their cost set to 0.
                    RowTemDetalle("ret") = 0.0
                    RowTemDetalle("impret") = 0.0
                    RowTemDetalle("subtotal") = FormatNumber(drPromocion("subtotal"), 2)
                    RowTemDetalle("preciolista") = FormatNumber(drPromocion("preciolista"), 2)     'se recupera el precio de lista que tiene al momento de armar la cotizacion

                    RowTemDetalle("SobrePedido") = False
                    RowTemDetalle("Porc_Sobre_Pedido") = 0

                    RowTemDetalle("id_precio") = drPromocion("id_precio")
                    RowTemDetalle("id_empleado") = 0

                    RowTemDetalle("PedidoTaller") = ""
                    RowTemDetalle("costo") = 0.0

                    RowTemDetalle("c_ClaveUnidad") = Trim(drPromocion("c_ClaveUnidad"))
                    RowTemDetalle("c_ClaveProdServ") = Trim(drPromocion("c_ClaveProdServ"))

                    RowTemDetalle("c_Impuesto") = Trim(drPromocion("c_Impuesto"))
                    RowTemDetalle("c_TipoFactor") = Trim(drPromocion("c_TipoFactor"))
                    RowTemDetalle("c_Tasa") = CDbl(Trim(drPromocion("ivaCal"))) / 100
                    ' Retention CFDI fields are fixed to tax code "002", factor "Tasa" and rate 0,
                    ' whatever the paid line used.
                    RowTemDetalle("c_ImpuestoR") = "002"
                    RowTemDetalle("c_TipoFactorR") = "Tasa"
                    RowTemDetalle("c_TasaR") = 0.0


                    ' These columns mark the line as produced by a promotion, unlike manual lines,
                    ' which store 0 and empty strings.
                    RowTemDetalle("iTienePromo") = drPromocion("TienePromocion")
                    RowTemDetalle("TipoPromo") = drPromocion("TipoPromocion")
                    RowTemDetalle("ClavePromo") = drPromocion("ClavePromocion")
                    RowTemDetalle("OpcionPromo") = drPromocion("OpcionPromocion")
                    RowTemDetalle("Id_Promo") = drPromocion("Id_Promocion")


                    dtDetallePedidoVta.Rows.Add(RowTemDetalle)
                End While
            End If
            ' The reader is closed before rebinding so the connection is free for later commands.
            drPromocion.Close()
            GridArti.DataSource = dtDetallePedidoVta
        End If

        ' Only the reference is cleared; the command object is not disposed here.
        cmdPromocion = Nothing
        Exit Function

L0:
        ' The reader may still be open if the error happened while reading rows, so it is closed
        ' before the message is shown.
        If drPromocion IsNot Nothing AndAlso Not drPromocion.IsClosed Then drPromocion.Close()
        cmdPromocion = Nothing
        MsgBox("Error: " & Err.Description, MsgBoxStyle.Exclamation, "CLI_SP_Aplicar_Promocion")
    End Function

End Class
