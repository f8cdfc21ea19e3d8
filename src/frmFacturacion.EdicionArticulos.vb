' Builds and edits the detail lines of a sales document held in dtDetallePedidoVta and shown in
' GridArti. Stored-procedure and query results fill in article rows, price requests and
' price-authorization flags. Lost-focus handlers validate quantity and price, then call
' CalcularTotalArticulo to recalculate. Removing an article rebuilds the automatic "---" freight
' line from the rows still marked SobrePedido, then calls TotalesDocumentoVta. Rows, flags and
' promotion choices pass between methods through form-level and global fields, not through return
' values.
Imports System.Data.SqlClient


Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    Public Function VTAS_SPR_EsArticuloMenudeo(ByVal Articulo As String, ByVal Cantidad As Double, ByVal Sucursal As String) As String()

        Dim cmd As SqlCommand = Nothing

        ' The array has three slots, but only the first two are filled here.
        Dim ResulSp(2) As String

        On Error GoTo Errores

        cmd = New SqlCommand("vtas.SPR_EsArticuloMenudeo", Glb_cnnServer)
        cmd.CommandType = CommandType.StoredProcedure

        cmd.Parameters.Add("@sEmpresa", SqlDbType.NVarChar, 25)
        cmd.Parameters("@sEmpresa").Value = Glb_Id_Empresa
        cmd.Parameters("@sEmpresa").Direction = ParameterDirection.Input

        cmd.Parameters.Add("@sSucursal", SqlDbType.NVarChar, 25)
        cmd.Parameters("@sSucursal").Value = Sucursal
        cmd.Parameters("@sSucursal").Direction = ParameterDirection.Input

        cmd.Parameters.Add("@sIdCliente", SqlDbType.NVarChar, 10)
        cmd.Parameters("@sIdCliente").Value = Glb_IdCliente
        cmd.Parameters("@sIdCliente").Direction = ParameterDirection.Input

        cmd.Parameters.Add("@sArticulo", SqlDbType.NVarChar, 25)
        cmd.Parameters("@sArticulo").Value = Articulo
        cmd.Parameters("@sArticulo").Direction = ParameterDirection.Input

        cmd.Parameters.Add("@iCantidad", SqlDbType.Decimal)
        cmd.Parameters("@iCantidad").Value = Cantidad
        cmd.Parameters("@iCantidad").Direction = ParameterDirection.Input

        cmd.Parameters.Add("@iCantidadN", SqlDbType.Decimal)
        ' Precision and scale must be set on the decimal output parameter so the returned quantity
        ' keeps four decimal places instead of being rounded to an integer.
        cmd.Parameters("@iCantidadN").Precision = 18
        cmd.Parameters("@iCantidadN").Scale = 4
        cmd.Parameters("@iCantidadN").Direction = ParameterDirection.Output

        cmd.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        cmd.Parameters("@msg").Direction = ParameterDirection.Output

        Dim dr As SqlDataReader

        ' This first execution only reads the output parameters; they are available once
        ' ExecuteNonQuery returns.
        cmd.ExecuteNonQuery()

        ResulSp(0) = cmd.Parameters("@msg").Value
        ResulSp(1) = cmd.Parameters("@iCantidadN").Value

        If ResulSp(0) = "SI" Then

            ' ExecuteReader runs the same procedure again, this time to read its result set of
            ' article lines.
            dr = cmd.ExecuteReader

            If dr.HasRows Then
                Do While dr.Read
                    ' RowTemDetalle is a form-level row variable shared with other methods; each
                    ' pass creates a fresh row before filling it.
                    RowTemDetalle = dtDetallePedidoVta.NewRow
                    RowTemDetalle("Movimiento") = txtMovimiento.Text.Trim
                    RowTemDetalle("Division") = Trim(dr("Division"))
                    RowTemDetalle("Depto") = Trim(dr("Depto"))
                    RowTemDetalle("Familia") = Trim(dr("Familia"))
                    RowTemDetalle("Inventariable") = Trim(dr("Inventariable"))
                    RowTemDetalle("CodigoArticulo") = Trim(dr("Articulo"))
                    RowTemDetalle("Descripcion") = Trim(dr("Nombre"))
                    RowTemDetalle("unidadvta") = Trim(dr("unidadvta"))
                    RowTemDetalle("cantidad") = CDbl(dr("Cantidad"))
                    ' Nothing is left pending for these lines, and "Disponible" takes the same
                    ' quantity that was returned.
                    RowTemDetalle("cantPendiente") = 0.0
                    RowTemDetalle("Disponible") = CDbl(dr("Cantidad"))
                    RowTemDetalle("preciovta") = dr("preciovta")
                    RowTemDetalle("precio") = dr("preciovta")
                    RowTemDetalle("iva") = dr("ivaCal")
                    RowTemDetalle("impiva") = dr("impiva")
                    RowTemDetalle("importe") = dr("importe")
                    RowTemDetalle("porcdscto") = CDbl(dr("porcdscto"))
                    RowTemDetalle("dscto") = FormatNumber(dr("dscto"), 2)
                    RowTemDetalle("ret") = 0.0
                    RowTemDetalle("impret") = 0.0
                    RowTemDetalle("subtotal") = FormatNumber(dr("subtotal"), 2)
                    RowTemDetalle("preciolista") = FormatNumber(dr("preciolista"), 2)
                    RowTemDetalle("SobrePedido") = False
                    RowTemDetalle("Porc_Sobre_Pedido") = 0
                    RowTemDetalle("id_precio") = dr("id_precio")
                    RowTemDetalle("id_empleado") = 0
                    RowTemDetalle("PedidoTaller") = ""
                    RowTemDetalle("costo") = dr("CostoPromedio")
                    RowTemDetalle("c_ClaveUnidad") = Trim(dr("c_ClaveUnidad"))
                    RowTemDetalle("c_ClaveProdServ") = Trim(dr("c_ClaveProdServ"))
                    RowTemDetalle("c_Impuesto") = Trim(dr("c_Impuesto"))
                    RowTemDetalle("c_TipoFactor") = Trim(dr("c_TipoFactor"))
                    ' The IVA rate arrives as a percentage and is stored as a fraction, e.g.
                    ' ivaCal 16 gives c_Tasa 0.16.
                    RowTemDetalle("c_Tasa") = Trim(dr("ivaCal")) / 100
                    ' The retention fields are fixed for these rows: tax code "002", factor "Tasa"
                    ' and a rate of 0.
                    RowTemDetalle("c_ImpuestoR") = "002"
                    RowTemDetalle("c_TipoFactorR") = "Tasa"
                    RowTemDetalle("c_TasaR") = 0.0

                    RowTemDetalle("iTienePromo") = dr("TienePromocion")
                    RowTemDetalle("TipoPromo") = dr("TipoPromocion")
                    RowTemDetalle("ClavePromo") = dr("ClavePromocion")
                    RowTemDetalle("OpcionPromo") = dr("OpcionPromocion")
                    RowTemDetalle("Id_Promo") = dr("Id_Promocion")
                    dtDetallePedidoVta.Rows.Add(RowTemDetalle)
                Loop
            End If
            dr.Close()

            ' Rebinding after the appends makes GridArti show the new rows.
            GridArti.DataSource = dtDetallePedidoVta

        End If

        VTAS_SPR_EsArticuloMenudeo = ResulSp
        cmd = Nothing
        Exit Function

Errores:
        ResulSp(0) = "NO"
        ResulSp(1) = 0
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        cmd = Nothing

        MsgBox("Error: " & Err.Description, vbExclamation, "VTAS_SPR_EsArticuloMenudeo")
        VTAS_SPR_EsArticuloMenudeo = ResulSp

    End Function

    ''' <summary>
    ''' Spreads the discount amount held in dDescuentoTemp across all grid rows in proportion to
    ''' each row's Importe. For example, a discount of 50 over Importe values of 400 and 600 gives
    ''' 5%, so the rows get discounts of 20 and 30. Each subtotal is then Importe minus Dscto plus
    ''' ImpIVA, rounded to 2 decimals.
    ''' </summary>
    Private Sub prorrateo()

        Dim dDescuentoTemp As Double = 0
        Dim dPorcDescuento As Double = 0
        Dim dFactorDescuento As Double = 0
        Dim dimporte As Double = 0

        For Each rowArt As DataGridViewRow In GridArti.Rows
            dimporte = dimporte + rowArt.Cells("Importe").Value
        Next

        ' The percentage is taken from the sum of Importe over every grid row computed above.
        dPorcDescuento = (dDescuentoTemp * 100) / dimporte
        dFactorDescuento = dPorcDescuento / 100

        ' Only the displayed percentage is rounded; the per-row amounts use the unrounded factor.
        dPorcDescuento = Math.Round(dPorcDescuento, 2)
        For Each rowArt As DataGridViewRow In GridArti.Rows

            rowArt.Cells("PorcDscto").Value = dPorcDescuento
            rowArt.Cells("Dscto").Value = Math.Round(dFactorDescuento * rowArt.Cells("Importe").Value, 2)
            rowArt.Cells("subtotal").Value = Math.Round((rowArt.Cells("Importe").Value - rowArt.Cells("Dscto").Value) + rowArt.Cells("ImpIVA").Value, 2)

        Next

    End Sub


    ''' <summary>
    ''' An empty quantity becomes 1 and recalculation continues. Any other non-numeric text also
    ''' becomes 1, but then the method exits without recalculating or checking for promotions.
    ''' </summary>
    Private Sub txtCantidad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.LostFocus
        If txtCantidad.Text.Trim.Length <= 0 Then
            txtCantidad.Text = 1
        End If

        If Not IsNumeric(txtCantidad.Text) Then
            txtCantidad.Text = 1
            Exit Sub
        End If

        CalcularTotalArticulo()

        'si no tiene promob aumenat la cantidad o hay un cambio en la cantidad de pedido valida que no tenga promo

        If CLI_SP_Tiene_Promocion(TxtCodigoArticulo.Text, CDbl(txtCantidad.Text), cboSucursal.Text) = 1 Then
            ' Any existing instance of the promotion selector is discarded first, so it opens
            ' anew each time, and the previous option and key are cleared first.
            Glb_iTienePromocion = 1
            My.Forms.frmSeleccionarPromo = Nothing
            Glb_sPromoOpcion = ""
            Glb_sClavePromocion = ""

            ' The selector gets the current branch, article and quantity before ShowDialog.
            ' ShowDialog blocks this handler until the selector closes, which lets it write
            ' Glb_sPromoOpcion and Glb_sClavePromocion.
            frmSeleccionarPromo.txtSucursal.Text = cboSucursal.Text
            frmSeleccionarPromo.txtArticulo.Text = TxtCodigoArticulo.Text
            frmSeleccionarPromo.txtCantidad.Text = txtCantidad.Text

            frmSeleccionarPromo.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' The lowest allowed price depends on the two price boxes. When txtPrecioEspecial differs from
    ''' txtPrecioLista, the special price is the floor; otherwise the list price is. For example,
    ''' with list 100 and special 90, a typed price of 85 is rejected and reset to 90, while 95 is
    ''' accepted. A rejected or non-numeric price is reset to the special price and focus returns to
    ''' the box.
    ''' </summary>
    Private Sub TxtPrecio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrecio.LostFocus
        If Not IsNumeric(TxtPrecio.Text) Then
            TxtPrecio.Text = FormatNumber(txtPrecioEspecial.Text)
            TxtPrecio.Focus()
            Exit Sub
        End If
        ' The comparisons use CDbl, so the two reference price boxes must hold numeric text or the
        ' handler raises an error.
        If CDbl(txtPrecioEspecial.Text) <> CDbl(txtPrecioLista.Text) Then
            If CDbl(TxtPrecio.Text) < CDbl(txtPrecioEspecial.Text) Then
                MsgBox("El precio capturado no puede estae por debajo del precio especial asignado", vbExclamation, "Revisa tu informacion")
                TxtPrecio.Text = FormatNumber(txtPrecioEspecial.Text)
                TxtPrecio.Focus()
            End If
        Else
            If CDbl(TxtPrecio.Text) < CDbl(txtPrecioLista.Text) Then
                MsgBox("El precio capturado no puede estae por debajo del precio de lista", vbExclamation, "Revisa tu informacion")
                TxtPrecio.Text = FormatNumber(txtPrecioEspecial.Text)
                TxtPrecio.Focus()
            End If
        End If
        ' The total is recalculated after an accepted price and also after a price was reset,
        ' since both branches fall through to here.
        CalcularTotalArticulo()
    End Sub

    ''' <summary>
    ''' Looks for an active request (estatus = 1) for the current company, movement and article in
    ''' CLI_PrecioxArtxMov. The results go to form-level fields. If several rows match, the last one
    ''' read wins. If none match, both flags are set to 0 and dPrecioSolicitudAutorizado keeps its
    ''' previous value.
    ''' </summary>
    Public Sub RevizasihayAutorizacion()
        On Error GoTo errores

        Dim querysql As String
        querysql = " select Autorizado,PrecioSolicitado from CLI_PrecioxArtxMov where id_empresa =@id_empresa"
        querysql = querysql & " and Movimiento =@Movimiento and Articulo =@Articulo and estatus=1 "

        Dim sqlCmd As New SqlCommand(querysql, Glb_cnnServer)
        ' A Nothing company id is sent as an empty string, because AddWithValue cannot take
        ' Nothing as a parameter value.
        sqlCmd.Parameters.AddWithValue("@id_empresa", If(Glb_Id_Empresa, ""))
        sqlCmd.Parameters.AddWithValue("@Movimiento", txtMovimiento.Text)
        sqlCmd.Parameters.AddWithValue("@Articulo", TxtCodigoArticulo.Text.Trim)
        Dim dr As SqlDataReader = sqlCmd.ExecuteReader

        If dr.HasRows Then
            Do While dr.Read
                iTieneSolicitudPrecio = 1
                iTienePrecioAutorizado = dr("Autorizado")
                dPrecioSolicitudAutorizado = dr("PrecioSolicitado")
            Loop
        Else
            iTieneSolicitudPrecio = 0
            iTienePrecioAutorizado = 0
        End If
        dr.Close()

        Exit Sub
errores:
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        MsgBox(Err.Description, vbExclamation, "Error RevizasihayAutorizacion")
    End Sub

    ''' <summary>
    ''' Asks for a request description and sends the request through
    ''' CLI_Inserta_Solicitud_PrecioxArtxMov. Returns True only when the first element of the result
    ''' is "0". It returns False when the description is empty, the dialog is cancelled (InputBox
    ''' then returns an empty string), the description is longer than 50 characters, or an error
    ''' occurs.
    ''' </summary>
    Public Function RealizarSolicitudPrecio() As Boolean
        On Error GoTo errores
        RealizarSolicitudPrecio = False

        sConceptoAutorizacion = InputBox("Concepto :", "Concepto de Solicitud de Autorizacion de Precios", "")

        If sConceptoAutorizacion.Trim.Length = 0 Then
            MsgBox("La solicitud ha sido cancelada ", vbInformation, "Solicitud de Autorizacion de Precios")
            Exit Function
        End If

        If sConceptoAutorizacion.Trim.Length > 50 Then
            MsgBox("La descripcion es demasiado extensa,La solicitud ha sido cancelada ", vbInformation, "Solicitud de Autorizacion de Precios")
            Exit Function
        End If

        ' The parameter order is fixed: movement, article, client, list price, captured price,
        ' description. CDec turns the prices into numbers, and they are stored back as strings in
        ' the array.
        Dim sArrParameters(6) As String
        Dim sArrResultado() As String

        sArrParameters(0) = txtMovimiento.Text.Trim
        sArrParameters(1) = TxtCodigoArticulo.Text.Trim
        sArrParameters(2) = TxtCliente.Text.Trim
        sArrParameters(3) = CDec(txtPrecioLista.Text)
        sArrParameters(4) = CDec(TxtPrecio.Text)
        sArrParameters(5) = sConceptoAutorizacion

        sArrResultado = CLI_Inserta_Solicitud_PrecioxArtxMov(sArrParameters)

        If sArrResultado(0).ToString.Trim = "0" Then
            RealizarSolicitudPrecio = True
        Else
            RealizarSolicitudPrecio = False
        End If

        Exit Function
errores:
        MsgBox(Err.Description, vbExclamation, "Error RealizarSolicitudPrecio")
    End Function

    ''' <summary>
    ''' Changing the tax factor selection triggers the same article total recalculation as the
    ''' quantity and price boxes.
    ''' </summary>
    Private Sub CboIVA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboTipoFactorArt.LostFocus
        CalcularTotalArticulo()
    End Sub

    ''' <summary>
    ''' Removes the selected detail line, then rebuilds the automatic freight line so it matches the
    ''' rows that remain, and then refreshes the document totals.
    ''' </summary>
    Private Sub cmdQuitarArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuitarArt.Click
        On Error GoTo Errores
        Dim rows() As DataRow

        If GridArti.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevamente", vbInformation, "No ahi Articulo seleccinado")
            Exit Sub
        End If

        '-- Verificar que el articulo no sea el automatico del servicio de flete, ya que estos no se pueden eliminar
        ' The grid's current row is resolved to its bound row in dtDetallePedidoVta.
        Dim drSel As DataRow = CType(GridArti.CurrentRow.DataBoundItem, DataRowView).Row
        If drSel.Item("CodigoArticulo").ToString.Trim = "---" Then
            MsgBox("El Articulo No se puede eliminar manualmente ", vbInformation, "Atencion")
            Exit Sub
        End If

        ' A line with an empty PedidoTaller is simply deleted. Any other line is first copied into
        ' dtDetallePedidoVtaTempo and then deleted from this document.
        If drSel.Item("PedidoTaller").ToString.Length <= 0 Then
            drSel.Delete()
            GridArti.DataSource = dtDetallePedidoVta
        Else
            dtDetallePedidoVtaTempo.Rows.Add(drSel.ItemArray)
            drSel.Delete()
            MsgBox("El Articulo sera cargado en otra cotizacion ya que proviene de un servicio de taller y no puedes eliminarlo ", vbInformation, "Atencion")
        End If

        ' Every existing freight line is removed here, so at most one is rebuilt below.
        rows = dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
        For Each ROW3 As DataRow In rows
            ROW3.Delete()
        Next

        ' Select and Compute skip rows already marked Deleted, so only surviving SobrePedido rows
        ' count.
        If dtDetallePedidoVta.Compute("count(codigoArticulo)", "SobrePedido=1") > 0 Then
            Dim dTotalSobrePedido As Double = 0
            Dim dTotalIva As Double
            Dim dTotal As Double

            Dim rowsSobrePedido() As DataRow
            rowsSobrePedido = dtDetallePedidoVta.Select("SobrePedido=1", "")
            For Each rowArtSOBRE_PEDIDO As DataRow In rowsSobrePedido
                ' Each row contributes PrecioVta times Cantidad times its percentage. For example,
                ' 200×3 at 10% gives 60, and 150×2 at 5% gives 15, so the total is 75, with IVA of
                ' 12 and a final total of 87.
                dTotalSobrePedido = dTotalSobrePedido + ((rowArtSOBRE_PEDIDO("PrecioVta") * rowArtSOBRE_PEDIDO("Cantidad")) * (rowArtSOBRE_PEDIDO("Porc_Sobre_Pedido") / 100))
            Next

            ' A fixed 16% IVA rate is applied to the freight amount, matching the iva value of
            ' 16.0 stored on the row.
            dTotalIva = dTotalSobrePedido * 0.16
            dTotal = dTotalSobrePedido + dTotalIva

            'agrega prodicto ventas_detalle
            'creamos un detalle con el servicio de sobrepdeido
            RowTemDetalle = dtDetallePedidoVta.NewRow
            RowTemDetalle("Movimiento") = txtMovimiento.Text.Trim
            RowTemDetalle("Division") = ""
            RowTemDetalle("Depto") = ""
            RowTemDetalle("Familia") = ""
            RowTemDetalle("Inventariable") = 0
            RowTemDetalle("CodigoArticulo") = "---"
            RowTemDetalle("Descripcion") = "SERVICIO FLETE RAPIDO"
            RowTemDetalle("unidadvta") = "N/A"
            RowTemDetalle("cantidad") = 1
            RowTemDetalle("Disponible") = 1
            RowTemDetalle("preciovta") = dTotalSobrePedido
            RowTemDetalle("iva") = 16.0
            RowTemDetalle("impiva") = FormatNumber(dTotalIva, 2)
            RowTemDetalle("importe") = FormatNumber(dTotalSobrePedido, 2)
            RowTemDetalle("porcdscto") = 0.0
            RowTemDetalle("dscto") = FormatNumber(0, 2)
            RowTemDetalle("subtotal") = FormatNumber(dTotal, 2)
            RowTemDetalle("preciolista") = FormatNumber(dTotalSobrePedido, 2)
            ' The freight row itself is marked SobrePedido False, so it is never counted in its
            ' own total when the line is rebuilt later.
            RowTemDetalle("SobrePedido") = False
            RowTemDetalle("Porc_Sobre_Pedido") = 0
            RowTemDetalle("id_precio") = iPrecioxCliente
            RowTemDetalle("id_empleado") = 0
            RowTemDetalle("PedidoTaller") = ""
            dtDetallePedidoVta.Rows.Add(RowTemDetalle)

        End If

        GridArti.DataSource = dtDetallePedidoVta
        ' Totals are refreshed after the grid is rebound, so they include the deletion and the
        ' rebuilt freight line.
        TotalesDocumentoVta()

        Exit Sub
Errores:
        MsgBox(Err.Description, vbExclamation, "Error al intentar agregar articulo")
    End Sub
End Class
