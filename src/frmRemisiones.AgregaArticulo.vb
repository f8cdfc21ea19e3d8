' Adds the article typed on the form to the sales detail table dtDetallePedidoVta, then lets a
' stored procedure append promotion lines to it. The click handler checks the entry: no repeated
' inventory article, a usable price, and enough stock or an on-order freight choice. It then
' adjusts the quantity for retail sales, builds one DataRow from the form fields and, when any
' line is on order, rebuilds a single '---' urgent freight line. CLI_SP_Aplicar_Promocion reads
' promotion lines from the server into the same table. Both methods fill rows through the shared
' RowTemDetalle field and rebind GridArti, and the handler ends by recalculating document totals
' and resetting the article fields.
Imports System.Data.SqlClient
Partial Public Class frmRemisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole add sequence in a fixed order: validate, adjust the quantity, calculate, add
    ''' the row, rebuild freight, apply the promotion, recalculate totals, reset. Any return before
    ''' the row is added leaves the table untouched.
    ''' </summary>
    Private Sub cmdAgregaaArt_Click(sender As Object, e As EventArgs) Handles cmdAgregaaArt.Click
        ' Any runtime error below, such as a non-numeric text box in a CDbl or Decimal conversion,
        ' jumps to L1. Rows already added before the error stay in dtDetallePedidoVta.
        On Error GoTo L1
        Dim Disponible As Decimal


        ' Sized here, but the array is replaced by whatever VTAS_SPR_EsArticuloMenudeo returns.
        Dim iBanderaMenudeo As String()
        ReDim iBanderaMenudeo(2)

        If TxtCodigoArticulo.Text.Trim.Length <= 0 Then
            MsgBox("Debes especificar el Articulo a Agregar", MsgBoxStyle.Exclamation, "Agregando Articulo ")
            Exit Sub
        End If

        ' Both duplicate checks only block articles whose Inventariable value is above zero, so
        ' non-inventory articles may appear on several lines. Single quotes in the code are
        ' doubled so the Select filter string stays valid.
        If dtDetallePedidoVtaTempo.Rows.Count > 0 Then
            If dtDetallePedidoVtaTempo.Select("CodigoArticulo='" & TxtCodigoArticulo.Text.Trim.Replace("'", "''") & "'").Count > 0 And txtInventariable.Text > 0 Then
                MsgBox("El articulo ya se encuentra en la cotizacion temporal que se generara,imposible de agregar ",
                       MsgBoxStyle.Exclamation, "Articulo duplicado")
                Exit Sub
            End If
        End If

        ' Same duplicate rule against the detail table the new row is about to join.
        If dtDetallePedidoVta.Rows.Count > 0 Then
            If dtDetallePedidoVta.Select("CodigoArticulo='" & TxtCodigoArticulo.Text.Trim.Replace("'", "''") & "'").Count > 0 And txtInventariable.Text > 0 Then
                MsgBox("El articulo ya se encuentra en la cotizacion,imposible de agregar ",
                       MsgBoxStyle.Exclamation, "Articulo duplicado")
                Exit Sub
            End If
        End If


        ' An empty price is rejected outright. A zero or negative price passes only when a ticket
        ' discount code is present.
        If Len(Trim(TxtPrecio.Text)) <= 0 Then
            MsgBox("El precio del articulo no puede ser menor o igual a cero ",
                   MsgBoxStyle.Exclamation, "Precio Venta incorrecto")
            TxtPrecio.Focus()
            Exit Sub
        End If

        If CDbl(TxtPrecio.Text) <= 0 And Len(Trim(txtTicketDscto.Text)) <= 0 Then
            MsgBox("El precio del articulo no puede ser menor o igual a cero ",
                   MsgBoxStyle.Exclamation, "Precio Venta incorrecto")
            TxtPrecio.Focus()
            Exit Sub
        End If

        ' Keeps the quantity as typed, before the retail adjustment below may overwrite
        ' txtCantidad. This original value is what the promotion procedure receives.
        Dim iCant_Menudeo As Decimal
        iCant_Menudeo = txtCantidad.Text

        ' Stock is checked only for inventory articles. With no stock, or stock below the
        ' requested quantity, the line is blocked unless chkSobrePedido is checked and
        ' CboTipoFletePedido has items. For example, stock 3 against a request of 5 needs the
        ' on-order choice.
        If txtInventariable.Text > 0 Then
            Disponible = ValidaDisponibilidad_Articulo(NetVariables.Glb_Id_Empresa, cboSucursal.Text.Trim, TxtCodigoArticulo.Text)
            If Disponible <= 0 Then
                If CboTipoFletePedido.Items.Count <= 0 Or chkSobrePedido.Checked = False Then
                    MsgBox("Debes especificar el tipo de flete sobre pedido para el articulo " & TxtCodigoArticulo.Text & " ",
                     MsgBoxStyle.Exclamation, "Articulo sin disponibilidad")
                    chkSobrePedido.Focus()
                    Exit Sub
                End If
            Else
                If Disponible < txtCantidad.Text Then
                    If CboTipoFletePedido.Items.Count <= 0 Or chkSobrePedido.Checked = False Then
                        MsgBox("Debes especificar el tipo de flete sobre pedido para el articulo " & TxtCodigoArticulo.Text & " ",
                         MsgBoxStyle.Exclamation, "Articulo con disponibilidad menor a la solicitada")
                        chkSobrePedido.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Element 0 flags a retail article with "SI". In that case element 1 replaces the quantity
        ' on the form.
        iBanderaMenudeo = VTAS_SPR_EsArticuloMenudeo(Trim(TxtCodigoArticulo.Text), iCant_Menudeo, Trim(cboSucursal.Text))
        If iBanderaMenudeo(0) = "SI" Then
            txtCantidad.Text = iBanderaMenudeo(1)
        End If

        ' Called after the quantity may have changed and before the amount text boxes are copied
        ' into the new row.
        CalcularTotalArticulo()

        ' RowTemDetalle is a shared field that CLI_SP_Aplicar_Promocion also reuses for its own
        ' rows.
        RowTemDetalle = dtDetallePedidoVta.NewRow
        RowTemDetalle.Item("Movimiento") = txtMovimiento.Text.Trim
        RowTemDetalle.Item("Division") = txtDivision.Text
        RowTemDetalle.Item("Depto") = txtDepto.Text
        RowTemDetalle.Item("Familia") = txtFamilia.Text
        RowTemDetalle.Item("Inventariable") = txtInventariable.Text
        RowTemDetalle.Item("CodigoArticulo") = TxtCodigoArticulo.Text
        RowTemDetalle.Item("Descripcion") = TxtNombreArticulo.Text.Trim
        RowTemDetalle.Item("unidadvta") = CboUnidadVta.Text.Trim
        RowTemDetalle.Item("cantidad") = CDbl(txtCantidad.Text)
        RowTemDetalle.Item("CantPendiente") = 0
        ' This Disponible value, not the local variable, is what the freight calculation below
        ' reads back from each row.
        RowTemDetalle.Item("Disponible") = CDbl(txtDisponible.Text)
        RowTemDetalle.Item("preciovta") = CDbl(TxtPrecio.Text)
        RowTemDetalle.Item("precio") = CDbl(TxtPrecio.Text)
        RowTemDetalle.Item("iva") = CDbl(CboTasaImpArt.Text)
        RowTemDetalle.Item("impiva") = FormatNumber(TxtImpIva.Text, 2)
        RowTemDetalle.Item("importe") = FormatNumber(TxtImporte.Text, 2)
        RowTemDetalle.Item("porcdscto") = CDbl(txtPorcDescuento.Text)
        RowTemDetalle.Item("dscto") = FormatNumber(TxtDescuento.Text, 2)
        'Se modifica las retenciones para que se guarde el numero y
        'el text para la descripcion
        RowTemDetalle.Item("ret") = CDbl(CboTasaImpArtR.Text)
        RowTemDetalle.Item("impret") = CDbl(txtRetencion.Text)
        RowTemDetalle.Item("subtotal") = FormatNumber(TxtSubTotal.Text, 2)
        RowTemDetalle.Item("preciolista") = FormatNumber(txtPrecioLista.Text, 2)
        ' An empty on-order percentage is written back to the form as 0 so the CDbl conversion
        ' cannot fail on blank text.
        If chkSobrePedido.Checked = True Then
            RowTemDetalle.Item("SobrePedido") = True
            If txt_PorcSobrePedido.Text.Trim.Length <= 0 Then
                txt_PorcSobrePedido.Text = 0
            End If
            RowTemDetalle.Item("Porc_Sobre_Pedido") = CDbl(txt_PorcSobrePedido.Text)
        Else
            RowTemDetalle.Item("SobrePedido") = False
            RowTemDetalle.Item("Porc_Sobre_Pedido") = 0
        End If
        RowTemDetalle.Item("id_precio") = Me.iPrecioxCliente
        ' Only the codes MO and MOP carry the selected employee. Every other article stores 0.
        If TxtCodigoArticulo.Text.Trim.ToUpper = "MO" Or TxtCodigoArticulo.Text.Trim.ToUpper = "MOP" Then
            RowTemDetalle.Item("id_empleado") = cboEmpleado.SelectedValue
        Else
            RowTemDetalle.Item("id_empleado") = 0

        End If
        RowTemDetalle.Item("PedidoTaller") = ""
        RowTemDetalle.Item("costo") = CDbl(TxtCosto.Text)

        RowTemDetalle.Item("c_ClaveUnidad") = CboUnidadVta.SelectedValue
        RowTemDetalle.Item("c_ClaveProdServ") = txtCveProdServ.Text
        RowTemDetalle.Item("c_Impuesto") = CboImpuestoArt.SelectedValue
        RowTemDetalle.Item("c_TipoFactor") = CboTipoFactorArt.SelectedValue
        ' The tax field stores the combo's percentage as a fraction, so 16 becomes 0.16. The
        ' retention field below follows the same rule.
        RowTemDetalle.Item("c_Tasa") = CDbl(CboTasaImpArt.Text) / 100

        RowTemDetalle.Item("c_ImpuestoR") = CboImpuestoArtR.SelectedValue
        RowTemDetalle.Item("c_TipoFactorR") = CboTipoFactorArtR.SelectedValue
        RowTemDetalle.Item("c_TasaR") = CDbl(CboTasaImpArtR.Text) / 100

        ''Agregando Dscto desde ticket
        RowTemDetalle.Item("TicketDscto") = Trim(txtTicketDscto.Text)

        RowTemDetalle.Item("iTienePromo") = 0
        RowTemDetalle.Item("TipoPromo") = ""
        RowTemDetalle.Item("ClavePromo") = ""
        RowTemDetalle.Item("OpcionPromo") = ""
        RowTemDetalle.Item("Id_Promo") = 0

        ' The article row is added before the freight pass, so its own on-order amount is counted
        ' there.
        dtDetallePedidoVta.Rows.Add(RowTemDetalle)

        ' Skipped entirely when no line is flagged SobrePedido. In that case any existing '---'
        ' freight line is neither removed nor recalculated.
        If dtDetallePedidoVta.Compute("count(codigoArticulo)", "SobrePedido=1") > 0 Then
            Dim ImportesSobrePedido As Double
            Dim PorcIVAFlete As Double
            Dim ImporteIVAFlete As Double
            Dim TotalFleteUrgencia As Double

            ' The freight line's tax percentage is fixed at 16, independent of the articles' own
            ' rates.
            PorcIVAFlete = 16
            Dim dRowsEliminar() As DataRow
            ' Removes the previous freight line so exactly one is rebuilt from all current
            ' on-order lines, rather than stacking a new one on each add.
            dRowsEliminar = dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
            For Each wRow In dRowsEliminar
                wRow.Delete()
            Next

            ImportesSobrePedido = 0
            Dim dRowsSobrePedido() As DataRow
            dRowsSobrePedido = dtDetallePedidoVta.Select("SobrePedido=1", "")
            ' Negative availability charges the percentage on the full quantity. Otherwise only
            ' the missing units are charged, and zero availability gives the full quantity too.
            ' Example: price 100, quantity 5, available 2, 10 percent gives 100*3*0.10 = 30. With
            ' available -1 it gives 100*5*0.10 = 50.
            For Each wRow In dRowsSobrePedido
                If wRow.Item("disponible") < 0 Then
                    ImportesSobrePedido = ImportesSobrePedido + (wRow.Item("PrecioVta") * wRow.Item("Cantidad")) * (wRow.Item("Porc_Sobre_Pedido") / 100)
                ElseIf wRow.Item("disponible") < wRow.Item("Cantidad") Then
                    ImportesSobrePedido = ImportesSobrePedido + (wRow.Item("PrecioVta") * (wRow.Item("Cantidad") - wRow.Item("disponible"))) * (wRow.Item("Porc_Sobre_Pedido") / 100)
                End If
            Next

            ' With the 30 above, tax is 30*0.16 = 4.8 and the line subtotal is 34.8. If the total
            ' is zero, no freight line is added even though the old one was deleted.
            If ImportesSobrePedido > 0 Then
                ImporteIVAFlete = ImportesSobrePedido * (PorcIVAFlete / 100)
                TotalFleteUrgencia = ImportesSobrePedido + ImporteIVAFlete

                RowTemDetalle = dtDetallePedidoVta.NewRow
                RowTemDetalle.Item("Movimiento") = txtMovimiento.Text.Trim
                RowTemDetalle.Item("Division") = ""
                RowTemDetalle.Item("Depto") = ""
                RowTemDetalle.Item("Familia") = ""
                RowTemDetalle.Item("Inventariable") = 0
                ' The '---' code is how the deletion step above finds this line again on the next
                ' add.
                RowTemDetalle.Item("CodigoArticulo") = "---"
                RowTemDetalle.Item("Descripcion") = "SERVICIO DE FLETE URGENCIA"
                RowTemDetalle.Item("unidadvta") = "ACTIVIDAD"
                RowTemDetalle.Item("cantidad") = 1
                RowTemDetalle.Item("cantPendiente") = 0
                RowTemDetalle.Item("Disponible") = 1
                RowTemDetalle.Item("preciovta") = ImportesSobrePedido
                RowTemDetalle.Item("precio") = ImportesSobrePedido
                RowTemDetalle.Item("iva") = PorcIVAFlete
                RowTemDetalle.Item("impiva") = FormatNumber(ImporteIVAFlete, 2)
                RowTemDetalle.Item("importe") = FormatNumber(ImportesSobrePedido, 2)
                RowTemDetalle.Item("porcdscto") = 0.0
                RowTemDetalle.Item("dscto") = FormatNumber(0, 2)
                RowTemDetalle.Item("ret") = 0.0
                RowTemDetalle.Item("impret") = 0.0
                RowTemDetalle.Item("subtotal") = FormatNumber(TotalFleteUrgencia, 2)
                RowTemDetalle.Item("preciolista") = FormatNumber(ImportesSobrePedido, 2)
                ' Marked as not on order so the freight line never feeds into its own calculation.
                RowTemDetalle.Item("SobrePedido") = False
                RowTemDetalle.Item("Porc_Sobre_Pedido") = 0
                RowTemDetalle.Item("id_precio") = Me.iPrecioxCliente
                RowTemDetalle.Item("id_empleado") = 0
                RowTemDetalle.Item("PedidoTaller") = ""
                RowTemDetalle.Item("costo") = 0.0

                RowTemDetalle.Item("c_ClaveUnidad") = "ACT"
                RowTemDetalle.Item("c_ClaveProdServ") = "72151802"
                RowTemDetalle.Item("c_Impuesto") = "002"
                RowTemDetalle.Item("c_TipoFactor") = "Tasa"
                RowTemDetalle.Item("c_Tasa") = PorcIVAFlete / 100

                RowTemDetalle.Item("c_ImpuestoR") = ""
                RowTemDetalle.Item("c_TipoFactorR") = ""
                RowTemDetalle.Item("c_TasaR") = 0.0

                ''Agregando Dscto desde ticket
                RowTemDetalle.Item("TicketDscto") = ""

                RowTemDetalle.Item("iTienePromo") = 0
                RowTemDetalle.Item("TipoPromo") = ""
                RowTemDetalle.Item("ClavePromo") = ""
                RowTemDetalle.Item("OpcionPromo") = ""
                RowTemDetalle.Item("Id_Promo") = 0
                dtDetallePedidoVta.Rows.Add(RowTemDetalle)
            End If
        End If

        ' Rebinds the grid so it shows the added article and freight rows.
        GridArti.DataSource = dtDetallePedidoVta


        ' The promotion step runs only when the global promotion flag is positive. It receives the
        ' original quantity and the list price, converted to Double by the parameter.
        If NetVariables.Glb_iTienePromocion > 0 Then
            CLI_SP_Aplicar_Promocion(Me.TxtCodigoArticulo.Text, iCant_Menudeo, Me.cboSucursal.Text, txtPrecioLista.Text)
        End If

        ' Totals are recalculated after the promotion lines, so they include them.
        TotalesDocumentoVta()
        txtCantidad.Enabled = True
        TxtPrecio.Enabled = True
        TxtCodigoArticulo.Enabled = True
        txtTicketDscto.Clear()
        resetArticulo()
        TxtCodigoArticulo.Focus()
        Exit Sub
L1:
        ' Shows the runtime error text. Form fields are not reset on this path.
        MsgBox(Err.Description,
               MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")
    End Sub

    ''' <summary>
    ''' Runs the promotion stored procedure and, when it answers "SI", appends each returned row to
    ''' dtDetallePedidoVta. It returns no value the caller uses, and errors are reported in a
    ''' message box rather than raised.
    ''' </summary>
    Public Function CLI_SP_Aplicar_Promocion(ByVal Articulo As String, ByVal Cantidad As Double,
                                     ByVal Sucursal As String, ByVal PrecioVta As Double)

        Dim Cmd As SqlClient.SqlCommand = Nothing
        Dim rdReader As SqlClient.SqlDataReader = Nothing

        On Error GoTo L0

        ' Uses the shared connection Glb_cnnServer as it stands; the connection is neither opened
        ' nor closed here.
        Cmd = New SqlClient.SqlCommand("CLI_SP_Aplicar_Promocion", Glb_cnnServer)
        Cmd.CommandType = CommandType.StoredProcedure

        ' Company, client, promotion id and option come from globals, while article, branch,
        ' quantity and price come from the caller.
        Cmd.Parameters.Add("@sEmpresa", SqlDbType.NVarChar, 25)
        Cmd.Parameters("@sEmpresa").Value = Glb_Id_Empresa
        Cmd.Parameters("@sEmpresa").Direction = ParameterDirection.Input

        Cmd.Parameters.Add("@sSucursal", SqlDbType.NVarChar, 25)
        Cmd.Parameters("@sSucursal").Value = Sucursal
        Cmd.Parameters("@sSucursal").Direction = ParameterDirection.Input

        Cmd.Parameters.Add("@sIdCliente", SqlDbType.NVarChar, 10)
        Cmd.Parameters("@sIdCliente").Value = Glb_IdCliente
        Cmd.Parameters("@sIdCliente").Direction = ParameterDirection.Input


        Cmd.Parameters.Add("@sArticulo", SqlDbType.NVarChar, 25)
        Cmd.Parameters("@sArticulo").Value = Articulo
        Cmd.Parameters("@sArticulo").Direction = ParameterDirection.Input

        Cmd.Parameters.Add("@sCantidad", SqlDbType.Decimal)
        Cmd.Parameters("@sCantidad").Value = Cantidad
        Cmd.Parameters("@sCantidad").Direction = ParameterDirection.Input

        Cmd.Parameters.Add("@iId_Promocion", SqlDbType.Int)
        Cmd.Parameters("@iId_Promocion").Value = Glb_iId_Promocion
        Cmd.Parameters("@iId_Promocion").Direction = ParameterDirection.Input

        Cmd.Parameters.Add("@sOpcion", SqlDbType.NVarChar, 5)
        Cmd.Parameters("@sOpcion").Value = Glb_sPromoOpcion
        Cmd.Parameters("@sOpcion").Direction = ParameterDirection.Input

        Cmd.Parameters.Add("@dPrecioVta", SqlDbType.Money)
        Cmd.Parameters("@dPrecioVta").Value = PrecioVta
        Cmd.Parameters("@dPrecioVta").Direction = ParameterDirection.Input

        'Parametro de Salida 
        Cmd.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        Cmd.Parameters("@msg").Direction = ParameterDirection.Output

        ' The first execution only obtains the @msg answer.
        Cmd.ExecuteNonQuery()

        ' A "SI" answer runs the same procedure a second time, now as a reader, to fetch the
        ' promotion lines. Any other answer adds nothing.
        If Cmd.Parameters("@msg").Value = "SI" Then
            rdReader = Cmd.ExecuteReader

            If rdReader.HasRows Then
                ' Each result row becomes one detail line. Text columns are trimmed and quantities
                ' converted to Double.
                While rdReader.Read
                    RowTemDetalle = dtDetallePedidoVta.NewRow
                    RowTemDetalle.Item("Movimiento") = txtMovimiento.Text.Trim
                    RowTemDetalle.Item("Division") = Trim(CStr(rdReader.Item("Division")))
                    RowTemDetalle.Item("Depto") = Trim(CStr(rdReader.Item("Depto")))
                    RowTemDetalle.Item("Familia") = Trim(CStr(rdReader.Item("Familia")))
                    RowTemDetalle.Item("Inventariable") = Trim(CStr(rdReader.Item("Inventariable")))
                    RowTemDetalle.Item("CodigoArticulo") = Trim(CStr(rdReader.Item("Articulo")))
                    RowTemDetalle.Item("Descripcion") = Trim(CStr(rdReader.Item("Nombre")))
                    RowTemDetalle.Item("unidadvta") = Trim(CStr(rdReader.Item("unidadvta")))
                    RowTemDetalle.Item("cantidad") = CDbl(rdReader.Item("PromoCantidad"))
                    RowTemDetalle.Item("cantPendiente") = CDbl(rdReader.Item("PromoCantPendiente"))

                    ' Availability is set equal to the promotion quantity. Since these lines are
                    ' not on order, they never enter the freight calculation.
                    RowTemDetalle.Item("Disponible") = CDbl(rdReader.Item("PromoCantidad"))

                    RowTemDetalle.Item("preciovta") = rdReader.Item("preciovta")
                    RowTemDetalle.Item("precio") = rdReader.Item("preciovta")

                    RowTemDetalle.Item("iva") = rdReader.Item("ivaCal")
                    RowTemDetalle.Item("impiva") = rdReader.Item("impiva")
                    RowTemDetalle.Item("importe") = rdReader.Item("importe")
                    RowTemDetalle.Item("porcdscto") = CDbl(rdReader.Item("porcdscto"))
                    RowTemDetalle.Item("dscto") = FormatNumber(rdReader.Item("dscto"), 2)
                    RowTemDetalle.Item("ret") = 0.0
                    RowTemDetalle.Item("impret") = 0.0
                    RowTemDetalle.Item("subtotal") = FormatNumber(rdReader.Item("subtotal"), 2)
                    RowTemDetalle.Item("preciolista") = FormatNumber(rdReader.Item("preciolista"), 2)

                    RowTemDetalle.Item("SobrePedido") = False
                    RowTemDetalle.Item("Porc_Sobre_Pedido") = 0
                    RowTemDetalle.Item("id_precio") = rdReader.Item("id_precio")
                    RowTemDetalle.Item("id_empleado") = 0
                    RowTemDetalle.Item("PedidoTaller") = ""
                    RowTemDetalle.Item("costo") = 0.0

                    RowTemDetalle.Item("c_ClaveUnidad") = Trim(CStr(rdReader.Item("c_ClaveUnidad")))
                    RowTemDetalle.Item("c_ClaveProdServ") = Trim(CStr(rdReader.Item("c_ClaveProdServ")))
                    RowTemDetalle.Item("c_Impuesto") = Trim(CStr(rdReader.Item("c_Impuesto")))
                    RowTemDetalle.Item("c_TipoFactor") = Trim(CStr(rdReader.Item("c_TipoFactor")))
                    ' The tax fraction is derived from the returned ivaCal percentage, so 16
                    ' becomes 0.16.
                    RowTemDetalle.Item("c_Tasa") = CDbl(Trim(CStr(rdReader.Item("ivaCal")))) / 100

                    ' Retention is fixed at a zero rate for every promotion line.
                    RowTemDetalle.Item("c_ImpuestoR") = "002"
                    RowTemDetalle.Item("c_TipoFactorR") = "Tasa"
                    RowTemDetalle.Item("c_TasaR") = 0.0

                    ' Carries the promotion identifiers returned by the procedure, where the
                    ' handler's own rows store 0 or empty strings.
                    RowTemDetalle.Item("iTienePromo") = rdReader.Item("TienePromocion")
                    RowTemDetalle.Item("TipoPromo") = rdReader.Item("TipoPromocion")
                    RowTemDetalle.Item("ClavePromo") = rdReader.Item("ClavePromocion")
                    RowTemDetalle.Item("OpcionPromo") = rdReader.Item("OpcionPromocion")
                    RowTemDetalle.Item("Id_Promo") = rdReader.Item("Id_Promocion")

                    dtDetallePedidoVta.Rows.Add(RowTemDetalle)
                End While
            End If
            ' The reader is closed before the grid is rebound, so the shared connection is free
            ' for later commands.
            rdReader.Close()
            GridArti.DataSource = dtDetallePedidoVta
        End If

        Cmd = Nothing
        Exit Function
L0:
        ' On error, the reader is closed only if it was opened. Rows added before the failure
        ' remain in the table.
        If rdReader IsNot Nothing Then rdReader.Close()
        Cmd = Nothing
        MsgBox("Error: " & Err.Description, MsgBoxStyle.Exclamation, "CLI_SP_Aplicar_Promocion")
    End Function
End Class
