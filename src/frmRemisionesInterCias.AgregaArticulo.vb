' Adds one article line, typed into the entry controls, to the remission detail table
' `dtDetallePedidoVta`, and can then append promotion lines returned by the server. The click
' handler first checks the code, duplicates and price. It then checks stock to decide the
' over-order flag, lets `VTAS_SPR_EsArticuloMenudeo` replace the quantity, and calls
' `CalcularTotalArticulo`. After that it copies the control values into the shared `RowTemDetalle`
' row. Promotion rows are appended after the main row and before `TotalesDocumentoVta`, so the
' document totals include them.
Imports System.Data.SqlClient
Partial Public Class frmRemisionesInterCias
    Inherits System.Windows.Forms.Form

    Private Sub cmdAgregaaArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregaaArt.Click
        ' Any runtime error jumps to L0 and only shows a message, including a failed conversion of
        ' a non-numeric text box. A row already added to the table before the error stays there.
        On Error GoTo L0

        If TxtCodigoArticulo.Text.Trim.Length <= 0 Then
            MsgBox("Debes especificar el Articulo a Agregar", MsgBoxStyle.Exclamation, "Agregando Articulo ")
            Exit Sub
        End If

        'Verificando que no duplique articulo
        If dtDetallePedidoVtaTempo.Rows.Count > 0 Then
            ' Single quotes are doubled so the code is a valid `DataTable.Select` filter literal.
            ' The duplicate only blocks inventory articles (`Inventariable > 0`), so service
            ' articles may repeat. `And` does not short-circuit, so `txtInventariable` is
            ' converted even when nothing matches.
            If dtDetallePedidoVtaTempo.Select("CodigoArticulo='" & TxtCodigoArticulo.Text.Trim.Replace("'", "''") & "'").Count > 0 And txtInventariable.Text > 0 Then
                MsgBox("El articulo ya se encuentra en la cotizacion temporal que se generara,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                Exit Sub
            End If
        End If

        ' The same duplicate rule is applied to the main detail table.
        If dtDetallePedidoVta.Rows.Count > 0 Then
            If dtDetallePedidoVta.Select("CodigoArticulo='" & TxtCodigoArticulo.Text.Trim.Replace("'", "''") & "'").Count > 0 And txtInventariable.Text > 0 Then
                MsgBox("El articulo ya se encuentra en la cotizacion,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                Exit Sub
            End If
        End If
        ' This catches a blank price, which would otherwise fail the numeric comparison below.
        If Len(Trim(TxtPrecio.Text)) <= 0 Then
            MsgBox("El precio del articulo no puede ser menor o igual a cero ", MsgBoxStyle.Exclamation, "Precio Venta incorrecto")
            TxtPrecio.Focus()
            Exit Sub
        End If

        ' A price of zero or less is accepted only when a discount ticket is entered; for example,
        ' price 0 with ticket text present passes.
        If TxtPrecio.Text <= 0 And Len(Trim(txtTicketDscto.Text)) <= 0 Then
            MsgBox("El precio del articulo no puede ser menor o igual a cero ", MsgBoxStyle.Exclamation, "Precio Venta incorrecto")
            TxtPrecio.Focus()
            Exit Sub
        End If

        Dim Cantidad As Decimal

        ' `Cantidad` keeps the quantity as typed. It is this original value, not the
        ' retail-adjusted one, that is later passed to the promotion procedure.
        Cantidad = txtCantidad.Text

        ' Only inventory articles are checked for stock. For example, with 3 available and 5
        ' requested, the line is marked as over-order. This block only sets the flag and leaves
        ' the checkbox unchanged when stock suffices.
        If txtInventariable.Text > 0 Then
            Dim DisponibilidadArticulo As Decimal
            DisponibilidadArticulo = Conexiones.ValidaDisponibilidad_Articulo(Trim(txtId_EmpresaExistencia.Text), cboSucursal.Text.Trim, TxtCodigoArticulo.Text)
            If DisponibilidadArticulo <= 0 Then
                chkSobrePedido.Checked = True
            Else
                If DisponibilidadArticulo < txtCantidad.Text Then
                    chkSobrePedido.Checked = True
                End If
            End If
        End If

        Dim respMenudeo(2) As String

        ' When the first element returned is "SI", the second replaces the quantity text box. The
        ' row below stores that adjusted quantity.
        respMenudeo = VTAS_SPR_EsArticuloMenudeo(Trim(TxtCodigoArticulo.Text), Cantidad, Trim(cboSucursal.Text))
        If respMenudeo(0) = "SI" Then
            txtCantidad.Text = respMenudeo(1)
        End If

        'Calculando Totales del Articulo
        CalcularTotalArticulo()
        ' `RowTemDetalle` is a form-level field that the promotion method also reuses for each row
        ' it builds.
        RowTemDetalle = dtDetallePedidoVta.NewRow()
        RowTemDetalle.Item("Movimiento") = txtMovimiento.Text.Trim
        RowTemDetalle.Item("Division") = txtDivision.Text
        RowTemDetalle.Item("Depto") = txtDepto.Text
        RowTemDetalle.Item("Familia") = txtFamilia.Text
        RowTemDetalle.Item("Inventariable") = txtInventariable.Text
        RowTemDetalle.Item("Id_EmpresaExistencia") = Trim(txtId_EmpresaExistencia.Text)
        RowTemDetalle.Item("CodigoArticulo") = TxtCodigoArticulo.Text
        RowTemDetalle.Item("Descripcion") = TxtNombreArticulo.Text.Trim
        RowTemDetalle.Item("unidadvta") = CboUnidadVta.Text.Trim
        RowTemDetalle.Item("cantidad") = CDbl(txtCantidad.Text)

        ' Manual lines have no pending quantity; promotion lines take theirs from the server.
        RowTemDetalle.Item("CantPendiente") = 0

        RowTemDetalle.Item("Disponible") = CDbl(txtDisponible.Text)
        RowTemDetalle.Item("preciovta") = CDbl(TxtPrecio.Text)
        RowTemDetalle.Item("precio") = CDbl(TxtPrecio.Text)
        RowTemDetalle.Item("iva") = CDbl(CboTasaImpArt.Text)
        ' These amounts are read from the total text boxes after `CalcularTotalArticulo` has run,
        ' rounded to two decimals.
        RowTemDetalle.Item("impiva") = FormatNumber(TxtImpIva.Text, 2)
        RowTemDetalle.Item("importe") = FormatNumber(TxtImporte.Text, 2)
        RowTemDetalle.Item("porcdscto") = CDbl(txtPorcDescuento.Text)
        RowTemDetalle.Item("dscto") = FormatNumber(TxtDescuento.Text, 2)
        RowTemDetalle.Item("ret") = CDbl(CboTasaImpArtR.Text)
        RowTemDetalle.Item("impret") = CDbl(txtRetencion.Text)
        RowTemDetalle.Item("subtotal") = FormatNumber(TxtSubTotal.Text, 2)
        RowTemDetalle.Item("preciolista") = FormatNumber(txtPrecioLista.Text, 2)
        If chkSobrePedido.Checked = True Then
            RowTemDetalle.Item("SobrePedido") = True
            ' A blank percentage is written back as 0 so the `CDbl` below does not fail.
            If txt_PorcSobrePedido.Text.Trim.Length <= 0 Then
                txt_PorcSobrePedido.Text = 0
            End If
            RowTemDetalle.Item("Porc_Sobre_Pedido") = CDbl(txt_PorcSobrePedido.Text)
        Else
            RowTemDetalle.Item("SobrePedido") = False
            RowTemDetalle.Item("Porc_Sobre_Pedido") = 0
        End If
        RowTemDetalle.Item("id_precio") = iPrecioxCliente
        ' Only the codes MO and MOP record the selected employee; every other article stores 0.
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
        ' The rate is typed as a percentage and stored as a fraction, so 16 becomes 0.16.
        RowTemDetalle.Item("c_Tasa") = CboTasaImpArt.Text / 100

        RowTemDetalle.Item("c_ImpuestoR") = CboImpuestoArtR.SelectedValue
        RowTemDetalle.Item("c_TipoFactorR") = CboTipoFactorArtR.SelectedValue
        RowTemDetalle.Item("c_TasaR") = CboTasaImpArtR.Text / 100

        RowTemDetalle.Item("TicketDscto") = Trim(txtTicketDscto.Text)

        RowTemDetalle.Item("iTienePromo") = 0
        RowTemDetalle.Item("TipoPromo") = ""
        RowTemDetalle.Item("ClavePromo") = ""
        RowTemDetalle.Item("OpcionPromo") = ""
        RowTemDetalle.Item("Id_Promo") = 0

        ' The grid is rebound to the same table so the new row shows.
        dtDetallePedidoVta.Rows.Add(RowTemDetalle)
        GridArti.DataSource = dtDetallePedidoVta

        ' Promotions are looked up only when the global flag is positive, after the main row is
        ' already in the table. The list price text is converted to `Double` for the call.
        If NetVariables.Glb_iTienePromocion > 0 Then
            CLI_SP_Aplicar_Promocion(TxtCodigoArticulo.Text, Cantidad, cboSucursal.Text, txtPrecioLista.Text)
        End If

        ' Totals are recomputed after any promotion rows, and then the entry controls are
        ' re-enabled and cleared for the next article.
        TotalesDocumentoVta()
        txtCantidad.Enabled = True
        TxtPrecio.Enabled = True
        TxtCodigoArticulo.Enabled = True
        txtTicketDscto.Clear()
        resetArticulo()
        TxtCodigoArticulo.Focus()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")

    End Sub

    Public Function CLI_SP_Aplicar_Promocion(ByVal Articulo As String, ByVal Cantidad As Double, ByVal Sucursal As String, ByVal PrecioVta As Double)
        Dim Comando As SqlCommand = Nothing
        Dim dr As SqlDataReader = Nothing
        On Error GoTo L0

        Comando = New SqlCommand("CLI_SP_Aplicar_Promocion", Conexiones.Glb_cnnServer)
        Comando.CommandType = CommandType.StoredProcedure
        Comando.Parameters.Add("@sEmpresa", SqlDbType.NVarChar, 25)
        Comando.Parameters("@sEmpresa").Value = Glb_Id_Empresa
        Comando.Parameters("@sEmpresa").Direction = ParameterDirection.Input
        Comando.Parameters.Add("@sSucursal", SqlDbType.NVarChar, 25)
        Comando.Parameters("@sSucursal").Value = Sucursal
        Comando.Parameters("@sSucursal").Direction = ParameterDirection.Input
        Comando.Parameters.Add("@sIdCliente", SqlDbType.NVarChar, 10)
        Comando.Parameters("@sIdCliente").Value = Glb_IdCliente
        Comando.Parameters("@sIdCliente").Direction = ParameterDirection.Input
        Comando.Parameters.Add("@sArticulo", SqlDbType.NVarChar, 25)
        Comando.Parameters("@sArticulo").Value = Articulo
        Comando.Parameters("@sArticulo").Direction = ParameterDirection.Input
        Comando.Parameters.Add("@sCantidad", SqlDbType.Decimal)
        Comando.Parameters("@sCantidad").Value = Cantidad
        Comando.Parameters("@sCantidad").Direction = ParameterDirection.Input
        Comando.Parameters.Add("@iId_Promocion", SqlDbType.Int)
        Comando.Parameters("@iId_Promocion").Value = Glb_iId_Promocion
        Comando.Parameters("@iId_Promocion").Direction = ParameterDirection.Input
        Comando.Parameters.Add("@sOpcion", SqlDbType.NVarChar, 5)
        Comando.Parameters("@sOpcion").Value = Glb_sPromoOpcion
        Comando.Parameters("@sOpcion").Direction = ParameterDirection.Input
        Comando.Parameters.Add("@dPrecioVta", SqlDbType.Money)
        Comando.Parameters("@dPrecioVta").Value = PrecioVta
        Comando.Parameters("@dPrecioVta").Direction = ParameterDirection.Input
        Comando.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        Comando.Parameters("@msg").Direction = ParameterDirection.Output
        ' The shared connection must already be open, otherwise ADO.NET throws and control goes to
        ' L0.
        Comando.ExecuteNonQuery()

        ' Any other message value adds nothing and leaves the grid as it was.
        If Comando.Parameters("@msg").Value = "SI" Then
            dr = Comando.ExecuteReader
            If dr.HasRows Then
                While dr.Read
                    RowTemDetalle = dtDetallePedidoVta.NewRow()
                    RowTemDetalle.Item("Movimiento") = txtMovimiento.Text.Trim
                    RowTemDetalle.Item("Division") = Trim(dr.Item("Division"))
                    RowTemDetalle.Item("Depto") = Trim(dr.Item("Depto"))
                    RowTemDetalle.Item("Familia") = Trim(dr.Item("Familia"))
                    RowTemDetalle.Item("Inventariable") = Trim(dr.Item("Inventariable"))
                    RowTemDetalle.Item("Id_EmpresaExistencia") = Trim(dr.Item("Id_EmpresaExistencia"))
                    RowTemDetalle.Item("CodigoArticulo") = Trim(dr.Item("Articulo"))
                    RowTemDetalle.Item("Descripcion") = Trim(dr.Item("Nombre"))
                    RowTemDetalle.Item("unidadvta") = Trim(dr.Item("unidadvta"))
                    ' The promotion quantity fills both quantity and available, so these lines
                    ' never trigger the over-order check.
                    RowTemDetalle.Item("cantidad") = CDbl(dr.Item("PromoCantidad"))
                    RowTemDetalle.Item("cantPendiente") = CDbl(dr.Item("PromoCantPendiente"))
                    RowTemDetalle.Item("Disponible") = CDbl(dr.Item("PromoCantidad"))
                    RowTemDetalle.Item("preciovta") = dr.Item("preciovta")
                    RowTemDetalle.Item("precio") = dr.Item("preciovta")
                    RowTemDetalle.Item("iva") = dr.Item("ivaCal")
                    RowTemDetalle.Item("impiva") = dr.Item("impiva")
                    RowTemDetalle.Item("importe") = dr.Item("importe")
                    RowTemDetalle.Item("porcdscto") = CDbl(dr.Item("porcdscto"))
                    RowTemDetalle.Item("dscto") = FormatNumber(dr.Item("dscto"), 2)
                    ' Promotion lines carry no retention and zero cost.
                    RowTemDetalle.Item("ret") = 0.0
                    RowTemDetalle.Item("impret") = 0.0
                    RowTemDetalle.Item("subtotal") = FormatNumber(dr.Item("subtotal"), 2)
                    RowTemDetalle.Item("preciolista") = FormatNumber(dr.Item("preciolista"), 2)
                    RowTemDetalle.Item("SobrePedido") = False
                    RowTemDetalle.Item("Porc_Sobre_Pedido") = 0
                    RowTemDetalle.Item("id_precio") = dr.Item("id_precio")
                    RowTemDetalle.Item("id_empleado") = 0
                    RowTemDetalle.Item("PedidoTaller") = ""

                    RowTemDetalle.Item("costo") = 0.0
                    RowTemDetalle.Item("c_ClaveUnidad") = Trim(dr.Item("c_ClaveUnidad"))
                    RowTemDetalle.Item("c_ClaveProdServ") = Trim(dr.Item("c_ClaveProdServ"))
                    RowTemDetalle.Item("c_Impuesto") = Trim(dr.Item("c_Impuesto"))
                    RowTemDetalle.Item("c_TipoFactor") = Trim(dr.Item("c_TipoFactor"))
                    ' `ivaCal` is a percentage converted to a fraction, so 16 gives 0.16.
                    RowTemDetalle.Item("c_Tasa") = Trim(dr.Item("ivaCal")) / 100

                    ' Retention tax keys are fixed, with a zero rate to match the zero amounts
                    ' above.
                    RowTemDetalle.Item("c_ImpuestoR") = "002"
                    RowTemDetalle.Item("c_TipoFactorR") = "Tasa"
                    RowTemDetalle.Item("c_TasaR") = 0.0
                    'CAMBIOS 6-DICIEMBRE-2021
                    RowTemDetalle.Item("iTienePromo") = dr.Item("TienePromocion")
                    RowTemDetalle.Item("TipoPromo") = dr.Item("TipoPromocion")
                    RowTemDetalle.Item("ClavePromo") = dr.Item("ClavePromocion")
                    RowTemDetalle.Item("OpcionPromo") = dr.Item("OpcionPromocion")
                    RowTemDetalle.Item("Id_Promo") = dr.Item("Id_Promocion")

                    dtDetallePedidoVta.Rows.Add(RowTemDetalle)
                End While
            End If
            ' The reader is closed so the shared connection can run later commands.
            dr.Close()
            GridArti.DataSource = dtDetallePedidoVta
        End If

        Comando = Nothing
        Exit Function
L0:
        ' On failure the reader is closed if it was opened. Rows added before the error stay in
        ' the table.
        If dr IsNot Nothing Then dr.Close()
        Comando = Nothing
        MsgBox("Error: " & Err.Description, MsgBoxStyle.Exclamation, "CLI_SP_Aplicar_Promocion")

    End Function

End Class
