' Handles the article-entry side of a quote or order form. It sets the credit term and due date,
' picks the customer, and adds article lines to dtDetallePedidoVta after duplicate, price and
' stock checks, then rebuilds a single urgent-freight service line. It also checks a typed price
' against the list price through the VtasAutorizaPrecios table. The handlers share form state with
' the price checks: iOpcEx1, iPlazo, iTienePrecioAutorizado and sEstatusAutorizacion, along with
' the Glb_cnnServer connection. Every edit path ends in CalcularTotalArticulo, and adding a line
' also calls TotalesCotizacion.
Imports System.Data.SqlClient
Partial Public Class frmGarantias
    Inherits System.Windows.Forms.Form

    Private Sub txtPlazo_TextChanged(sender As System.Object, ByVal e As System.EventArgs) Handles txtPlazo.TextChanged

        ' Term edits take effect only while iOpcEx1 is 1; in any other mode, typing a term changes
        ' neither the sale type nor the due date.
        If iOpcEx1 = 1 Then
            If IsNumeric(txtPlazo.Text) Then

                ' A term above the credit limit in iPlazo is reset to the limit. Assigning
                ' txtPlazo.Text raises this handler again with that value, which sets the sale
                ' type, payment method and due date from it.
                If Val(txtPlazo.Text) > Val(iPlazo) Then
                    MsgBox("El plazo de " + txtPlazo.Text + " No puede ser mayor al establecido por el departamento de credito " & Trim(iPlazo) & " dias.", MsgBoxStyle.Exclamation, "Plazo de Cliente ")
                    CmbTipoVenta.Text = "CONTADO"
                    CboMetodoPago.SelectedValue = "PUE"
                    txtPlazo.Text = iPlazo
                    txtPlazo.Focus()
                    Return
                Else
                    ' With a limit of 45, a term of 30 gives CREDITO, PPD and a due date 30 days
                    ' after DpFecha. A term of 0 or less gives CONTADO, PUE and a due date offset
                    ' by that many days.
                    If Val(txtPlazo.Text) > 0 Then
                        CmbTipoVenta.Text = "CREDITO"
                        CboMetodoPago.SelectedValue = "PPD"
                    End If
                    If Val(txtPlazo.Text) <= 0 Then
                        CmbTipoVenta.Text = "CONTADO"
                        CboMetodoPago.SelectedValue = "PUE"
                    End If
                    ' DateAdd returns a Date, and assigning it to Text turns it into its default
                    ' string form.
                    txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
                End If

            End If

        End If
    End Sub

    Private Sub DpFecha_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DpFecha.ValueChanged
        ' Keeps the due date in step when the base date changes, using the same term-plus-date
        ' rule as the term box, and only when the term is numeric.
        If iOpcEx1 = 1 And IsNumeric(txtPlazo.Text) Then
            txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
        End If

    End Sub

    Private Sub BtnBuscarCliente_Click(sender As System.Object, e As System.EventArgs) Handles BtnBuscarCliente.Click
        ' Any error in the dialog, the vendor fill or the customer load is ignored, and the
        ' remaining statements still run.
        On Error Resume Next
        ' Customer lookup is offered only for AccionPedidoVenta 1 or 2. In every other mode the
        ' button does nothing.
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
            frmSelCliente.ShowDialog()

            ' Reads Glb_IdCliente after the dialog closes. The vendor list and customer data then
            ' follow that value.
            TxtCliente.Text = Glb_IdCliente
            pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), "")

            CargaDatosCliente()
        End If

    End Sub

    Private Sub cmdAgregaaArt_Click(sender As System.Object, e As System.EventArgs) Handles cmdAgregaaArt.Click
        ' A runtime error anywhere below, such as CDbl on non-numeric text, jumps to L1 and shows
        ' the message. If the error comes after Rows.Add, the article row stays in the table.
        On Error GoTo L1
        If TxtCodigoArticulo.Text.Trim.Length <= 0 Then
            MsgBox("Debes especificar el Articulo a Agregar", MsgBoxStyle.Exclamation, "Agregando Articulo ")
            Return
        End If

        ' The duplicate check looks in both the temporary detail and the current detail. It
        ' applies only to inventoried articles (txtInventariable > 0), so a non-inventoried code
        ' can appear on several lines.
        If dtDetallePedidoVtaTempo.Rows.Count > 0 Then
            If dtDetallePedidoVtaTempo.Select("CodigoArticulo='" & TxtCodigoArticulo.Text.Trim & "'").Count > 0 And txtInventariable.Text > 0 Then
                MsgBox("El articulo ya se encuentra en la cotizacion temporal que se generara,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                Return
            End If
        End If

        If dtDetallePedidoVta.Rows.Count > 0 Then
            If dtDetallePedidoVta.Select("CodigoArticulo='" & TxtCodigoArticulo.Text.Trim & "'").Count > 0 And txtInventariable.Text > 0 Then
                MsgBox("El articulo ya se encuentra en la cotizacion,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                Return
            End If
        End If


        ' The empty check comes first because CDbl on empty text would raise an error and land in
        ' L1 instead of showing this message.
        If Len(Trim(TxtPrecio.Text)) <= 0 Then
            MsgBox("El precio del articulo no puede ser menor o igual a cero ", MsgBoxStyle.Exclamation, "Precio Venta incorrecto")
            TxtPrecio.Focus()
            Return
        End If

        If CDbl(TxtPrecio.Text) <= 0 Then
            MsgBox("El precio del articulo no puede ser menor o igual a cero ", MsgBoxStyle.Exclamation, "Precio Venta incorrecto")
            TxtPrecio.Focus()
            Return
        End If

        'Revisando disponibilidad del articulo
        CalcularTotalArticulo()
        ' Availability is checked only for inventoried articles, per company and per branch text.
        If txtInventariable.Text > 0 Then
            Dim iValidaDisponibilidad As Decimal = ValidaDisponibilidad_Articulo(Glb_Id_Empresa, cboSucursal.Text.Trim, TxtCodigoArticulo.Text)
            ' With nothing available, or less than requested (for example 3 available against 5
            ' ordered), the line is accepted only if chkSobrePedido is checked and the
            ' freight-type list has items.
            If iValidaDisponibilidad <= 0 Then
                If CboTipoFletePedido.Items.Count <= 0 Or chkSobrePedido.Checked = False Then
                    MsgBox("Debes especificar el tipo de flete sobre pedido para el articulo " & TxtCodigoArticulo.Text & " ", MsgBoxStyle.Exclamation, "Articulo sin disponibilidad")
                    chkSobrePedido.Focus()
                    Return
                End If

            ElseIf iValidaDisponibilidad < txtCantidad.Text Then
                If CboTipoFletePedido.Items.Count <= 0 Or chkSobrePedido.Checked = False Then
                    MsgBox("Debes especificar el tipo de flete sobre pedido para el articulo " & TxtCodigoArticulo.Text & " ", MsgBoxStyle.Exclamation, "Articulo con disponibilidad menor a la solicitada")
                    chkSobrePedido.Focus()
                    Return
                End If

            End If

        End If

        ' Every field of the new row is copied from the entry boxes. The money amounts are rounded
        ' to two decimals with FormatNumber.
        RowTemDetalle = dtDetallePedidoVta.NewRow
        RowTemDetalle("Movimiento") = txtMovimiento.Text.Trim
        RowTemDetalle("Division") = txtDivision.Text
        RowTemDetalle("Depto") = txtDepto.Text
        RowTemDetalle("Familia") = txtFamilia.Text
        RowTemDetalle("Inventariable") = txtInventariable.Text
        RowTemDetalle("CodigoArticulo") = TxtCodigoArticulo.Text
        RowTemDetalle("Descripcion") = TxtNombreArticulo.Text.Trim
        RowTemDetalle("unidadvta") = CboUnidadVta.Text.Trim
        RowTemDetalle("cantidad") = CDbl(txtCantidad.Text)
        RowTemDetalle("Disponible") = CDbl(txtDisponible.Text)
        RowTemDetalle("preciovta") = CDbl(TxtPrecio.Text)
        RowTemDetalle("iva") = CDbl(CboTasaImpArt.Text)
        RowTemDetalle("impiva") = FormatNumber(TxtImpIva.Text, 2)
        RowTemDetalle("importe") = FormatNumber(TxtImporte.Text, 2)
        RowTemDetalle("porcdscto") = CDbl(txtPorcDescuento.Text)
        RowTemDetalle("dscto") = FormatNumber(TxtDescuento.Text, 2)
        RowTemDetalle("subtotal") = FormatNumber(TxtSubTotal.Text, 2)
        RowTemDetalle("preciolista") = FormatNumber(txtPrecioLista.Text, 2)
        If chkSobrePedido.Checked = True Then
            RowTemDetalle("SobrePedido") = True
            ' A blank surcharge percentage is written back as 0, so the CDbl below cannot fail on
            ' empty text.
            If txt_PorcSobrePedido.Text.Trim.Length <= 0 Then txt_PorcSobrePedido.Text = 0
            RowTemDetalle("Porc_Sobre_Pedido") = CDbl(txt_PorcSobrePedido.Text)
        Else
            RowTemDetalle("SobrePedido") = False
            RowTemDetalle("Porc_Sobre_Pedido") = 0
        End If
        RowTemDetalle("id_precio") = iPrecioxCliente

        ' Only the labor codes MO and MOP, in any letter case, carry the selected employee. Every
        ' other article stores 0.
        If TxtCodigoArticulo.Text.Trim.ToUpper = "MO" Or TxtCodigoArticulo.Text.Trim.ToUpper = "MOP" Then
            RowTemDetalle("id_empleado") = cboEmpleado.SelectedValue
        Else
            RowTemDetalle("id_empleado") = 0
        End If


        RowTemDetalle("PedidoTaller") = ""
        RowTemDetalle("costo") = CDbl(TxtCosto.Text)
        RowTemDetalle("c_ClaveUnidad") = CboUnidadVta.SelectedValue
        RowTemDetalle("c_ClaveProdServ") = txtCveProdServ.Text
        RowTemDetalle("c_Impuesto") = CboImpuestoArt.SelectedValue
        RowTemDetalle("c_TipoFactor") = CboTipoFactorArt.SelectedValue
        ' The tax rate is stored as a fraction, so 16 in the combo becomes 0.16.
        RowTemDetalle("c_Tasa") = CDbl(CboTasaImpArt.Text) / 100

        ' The article is added before the freight recalculation so its own surcharge is included
        ' in the total.
        dtDetallePedidoVta.Rows.Add(RowTemDetalle)
        'Servicio de Flete Urgente
        If dtDetallePedidoVta.Compute("count(codigoArticulo)", "SobrePedido=1") > 0 Then
            Dim iImporteSobrePedido As Double
            Dim iIva As Double = 16
            Dim iTotIva As Double
            Dim iTotPedido As Double
            'Eliminando los servicios sobre pedido
            For Each servicio As DataRow In dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
                servicio.Delete()
            Next
            iImporteSobrePedido = 0
            For Each artsobre As DataRow In dtDetallePedidoVta.Select("SobrePedido=1", "")
                ' The surcharge uses the Disponible stored on each line, which came from
                ' txtDisponible when the line was added. At price 100, quantity 5 and 10%, a
                ' negative stock charges 100*5*0.10 = 50. With 2 in stock, the missing 3 are
                ' charged: 100*3*0.10 = 30. With stock at or above the quantity, nothing is
                ' charged.
                If artsobre("disponible") < 0 Then
                    iImporteSobrePedido = iImporteSobrePedido + (artsobre("PrecioVta") * artsobre("Cantidad") * (artsobre("Porc_Sobre_Pedido") / 100))
                ElseIf artsobre("disponible") < artsobre("Cantidad") Then
                    iImporteSobrePedido = iImporteSobrePedido + (artsobre("PrecioVta") * (artsobre("Cantidad") - artsobre("disponible")) * (artsobre("Porc_Sobre_Pedido") / 100))
                End If

            Next
            ' Tax on the freight is fixed at 16%, whatever the articles' own rates. For example,
            ' 30 gives 4.8 tax and 34.8 total.
            If iImporteSobrePedido > 0 Then
                iTotIva = iImporteSobrePedido * (iIva / 100)
                iTotPedido = iImporteSobrePedido + iTotIva

                ' The freight line is one ACTIVIDAD unit priced at the surcharge. Its subtotal
                ' holds the amount with tax, and its cost is 0.
                RowTemDetalle = dtDetallePedidoVta.NewRow
                RowTemDetalle("Movimiento") = txtMovimiento.Text.Trim
                RowTemDetalle("Division") = ""
                RowTemDetalle("Depto") = ""
                RowTemDetalle("Familia") = ""
                RowTemDetalle("Inventariable") = 0
                RowTemDetalle("CodigoArticulo") = "---"
                RowTemDetalle("Descripcion") = "SERVICIO DE FLETE URGENCIA"
                RowTemDetalle("unidadvta") = "ACTIVIDAD"
                RowTemDetalle("cantidad") = 1
                RowTemDetalle("Disponible") = 1
                RowTemDetalle("preciovta") = iImporteSobrePedido
                RowTemDetalle("iva") = iIva
                RowTemDetalle("impiva") = FormatNumber(iTotIva, 2)
                RowTemDetalle("importe") = FormatNumber(iImporteSobrePedido, 2)
                RowTemDetalle("porcdscto") = 0.0
                RowTemDetalle("dscto") = FormatNumber(0, 2)
                RowTemDetalle("subtotal") = FormatNumber(iTotPedido, 2)
                RowTemDetalle("preciolista") = FormatNumber(iImporteSobrePedido, 2)
                ' The line is marked as not on order, so the SobrePedido=1 filter never counts it
                ' in a later surcharge.
                RowTemDetalle("SobrePedido") = False
                RowTemDetalle("Porc_Sobre_Pedido") = 0
                RowTemDetalle("id_precio") = iPrecioxCliente
                RowTemDetalle("id_empleado") = 0
                RowTemDetalle("PedidoTaller") = ""
                RowTemDetalle("costo") = 0R
                RowTemDetalle("c_ClaveUnidad") = "ACT"
                RowTemDetalle("c_ClaveProdServ") = "72151802"
                RowTemDetalle("c_Impuesto") = "002"
                RowTemDetalle("c_TipoFactor") = "Tasa"
                RowTemDetalle("c_Tasa") = iIva / 100

                dtDetallePedidoVta.Rows.Add(RowTemDetalle)
            End If

        End If

        ' Rebinds the grid and refreshes the totals, then clears the entry boxes for the next
        ' article. The Return keeps a successful add from falling into L1.
        GridArti.DataSource = dtDetallePedidoVta
        TotalesCotizacion()
        resetArticulo()
        TxtCodigoArticulo.Focus()
        Return

L1:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")

    End Sub

    Private Sub txtCantidad_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtCantidad.LostFocus
        ' An empty quantity becomes 1 and is still recalculated. A non-numeric quantity becomes 1
        ' and returns without recalculating.
        If txtCantidad.Text.Trim.Length <= 0 Then txtCantidad.Text = 1
        If IsNumeric(txtCantidad.Text) = False Then
            txtCantidad.Text = 1
            Return
        End If
        CalcularTotalArticulo()
    End Sub

    Private Sub TxtPrecio_LostFocus(sender As System.Object, e As System.EventArgs) Handles TxtPrecio.LostFocus
        ' With no article's list price there is nothing to check the price against. An empty or
        ' non-numeric price goes back to the list price.
        If Not IsNumeric(txtPrecioLista.Text) Then Return
        If Not IsNumeric(TxtPrecio.Text) Then GoTo CmdSinSolicitud_Click
        ' RevizasihayAutorizacion sets iTienePrecioAutorizado to 1 when a request for this
        ' movement and article has been approved. After that, this whole check is skipped and the
        ' typed price is kept.
        If iTienePrecioAutorizado <> 1 Then
            If RevizasihayAutorizacion() Then
                ' Status 0 is a pending request and -1 a rejected one. Any other status is an
                ' approval, and the list-price comparison below is skipped.
                If sEstatusAutorizacion = 0 Then
                    MsgBox("La Solicitud de precio para este articulo  aun no ha sido autorizada", MsgBoxStyle.Information, "Solicitud en estatus Pendiente")
                    GoTo CmdSinSolicitud_Click
                ElseIf sEstatusAutorizacion = -1 Then
                    MsgBox("La Solicitud de precio para este articulo  ha sido rechazada ", MsgBoxStyle.Information, "Solicitud en estatus Pendiente")

                    If MsgBox("Deseas solicitar una autorizacion  de precio nuevamente para esta cotizacion?", MsgBoxStyle.Question + vbYesNo, "Solictud de Autorizacion de Precio") = MsgBoxResult.Yes Then
                        If RealizarSolicitudPrecio() = True Then
                            MsgBox("La Solicitud de precio ha sido realizada satisfactoriamente", MsgBoxStyle.Information, "Solicitud de Autorizacion de Precio")
                        Else
                            MsgBox("La Solicitud de precio no ha podido ser registrada", MsgBoxStyle.Critical, "Solicitud de Autorizacion de Precio")
                        End If

                    End If

                    GoTo CmdSinSolicitud_Click
                End If

            End If


            ' With a list price of 120 and a typed price of 100, the user is asked to request
            ' approval. Whichever answer is given, the list price is restored below.
            If iTienePrecioAutorizado <> 1 And CDbl(TxtPrecio.Text) < CDbl(txtPrecioLista.Text) Then
                If MsgBox("El precio capturado esta por debajo del precio de lista, deseas solicitar una autorizacion de precio para esta cotizacion?", MsgBoxStyle.Question + vbYesNo, "Solictud de Autorizacion de Precio") = MsgBoxResult.Yes Then
                    ' Here only a successful request is announced. A failed one shows just the
                    ' error message from inside RealizarSolicitudPrecio.
                    If RealizarSolicitudPrecio() = True Then MsgBox("La Solicitud de precio ha sido realizada satisfactoriamente", MsgBoxStyle.Information, "Solicitud de Autorizacion de Precio")
                End If

                GoTo CmdSinSolicitud_Click
            End If
        End If

        CalcularTotalArticulo()
        Return

' Every empty, pending, rejected or below-list path lands here. It puts the list price back into
' the price box and recalculates, so a lower price is never kept without an authorization.
CmdSinSolicitud_Click:
        ' The restored price is FormatNumber's text of the list price. The recalculation then
        ' works from that value.
        TxtPrecio.Text = FormatNumber(txtPrecioLista.Text)

        TxtPrecio.Focus()
        CalcularTotalArticulo()

        Return

    End Sub

    Function RevizasihayAutorizacion() As Boolean
        On Error GoTo L0
        Dim ArmaWhere As String
        Dim SelectStr As String
        Dim cmd As SqlCommand
        Dim dataReader As SqlDataReader
        ' Returns False when no row matches or on any error. An approved request (a status other
        ' than 0, pending, or -1, rejected) also marks the form as having an authorized price.
        RevizasihayAutorizacion = False
        ' Parameters match the movement as typed and the article code trimmed.
        ArmaWhere = "select estatus from VtasAutorizaPrecios where Movimiento = @Movimiento and Articulo = @Articulo"
        SelectStr = ArmaWhere
        cmd = New SqlCommand(SelectStr, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Movimiento", txtMovimiento.Text)
        cmd.Parameters.AddWithValue("@Articulo", TxtCodigoArticulo.Text.Trim)
        dataReader = cmd.ExecuteReader()
        If dataReader.HasRows = False Then
            dataReader.Close()
            Exit Function
        End If

        ' With several matching rows, sEstatusAutorizacion ends with the last row's status.
        ' iTienePrecioAutorizado becomes 1 if any row is approved, and this loop never clears it.
        While dataReader.Read()
            RevizasihayAutorizacion = True
            sEstatusAutorizacion = dataReader("Estatus")
            If sEstatusAutorizacion <> 0 And sEstatusAutorizacion <> -1 Then iTienePrecioAutorizado = 1
        End While
        dataReader.Close()

        Exit Function
L0:
        ' The reader is closed only if it was opened before the error.
        If dataReader IsNot Nothing Then dataReader.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error RevizasihayAutorizacion")
        Exit Function
    End Function

    Function RealizarSolicitudPrecio() As Boolean
        On Error GoTo L0
        Dim ArmaWhere As String
        Dim SelectStr As String
        Dim cmd As SqlCommand
        Dim dataReader As SqlDataReader

        ' Returns False on cancel, on a concept that is too long, or on any error.
        RealizarSolicitudPrecio = False
        ' InputBox returns an empty string on Cancel, so cancelling and leaving the box blank both
        ' stop the request here.
        sConceptoAutorizacion = InputBox("Concepto :", "Concepto de Solicitud de Autorizacion de Precios")
        If sConceptoAutorizacion.Trim.Length = 0 Then
            MsgBox("La solicitud ha sido cancelada ", MsgBoxStyle.Information, "Solicitud de Autorizacion de Precios")
            Exit Function
        End If
        ' The 50-character limit is checked on the trimmed text, but the concept is stored
        ' untrimmed.
        If sConceptoAutorizacion.Trim.Length > 50 Then
            MsgBox("La descripcion es demasiado extensa,La solicitud ha sido cancelada ", MsgBoxStyle.Information, "Solicitud de Autorizacion de Precios")
            Exit Function
        End If

        ArmaWhere = " Insert into  VtasAutorizaPrecios   (movimiento,articulo,preciolista,preciosolicitado,concepto,Fechasolicita,solicita,id_usuario,Fum )"
        ArmaWhere = ArmaWhere & " values ("
        ArmaWhere = ArmaWhere & "@movimiento,"
        ArmaWhere = ArmaWhere & "@articulo,"
        ArmaWhere = ArmaWhere & "@preciolista,"
        ArmaWhere = ArmaWhere & "@preciosolicitado,"
        ArmaWhere = ArmaWhere & "@concepto,"
        ArmaWhere = ArmaWhere & "@Fechasolicita,"
        ArmaWhere = ArmaWhere & "@solicita,    "
        ArmaWhere = ArmaWhere & "@id_usuario,    "
        ArmaWhere = ArmaWhere & "@Fum)"

        SelectStr = ArmaWhere
        cmd = New SqlCommand(SelectStr, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@movimiento", txtMovimiento.Text.Trim)
        cmd.Parameters.AddWithValue("@articulo", TxtCodigoArticulo.Text.Trim)
        ' The list price and requested price are sent as the text in the boxes. AddWithValue
        ' passes them as strings, and the server converts them to the column types.
        cmd.Parameters.AddWithValue("@preciolista", txtPrecioLista.Text)
        cmd.Parameters.AddWithValue("@preciosolicitado", TxtPrecio.Text)
        cmd.Parameters.AddWithValue("@concepto", sConceptoAutorizacion)
        ' The request date goes as dd/MM/yyyy text and Fum as yyyy/MM/dd text. How each is read
        ' depends on the column types and the server's date settings.
        cmd.Parameters.AddWithValue("@Fechasolicita", Format(Date.Now, "dd/MM/yyyy"))
        cmd.Parameters.AddWithValue("@solicita", Trim(Glb_Id_Usuario))
        cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
        cmd.Parameters.AddWithValue("@Fum", Format(Date.Now, "yyyy/MM/dd"))
        ' ExecuteReader runs the insert. A failure here goes to L0 before the result is set to
        ' True.
        dataReader = cmd.ExecuteReader()
        ' The insert returns no rows: the request is made once it runs, and an error goes to L0
        ' with False. A row, if one comes back, gives its Estatus.
        RealizarSolicitudPrecio = True

        If dataReader.HasRows = False Then
            dataReader.Close()
            Exit Function
        End If

        While dataReader.Read()
            RealizarSolicitudPrecio = True
            sEstatusAutorizacion = dataReader("Estatus")
        End While
        dataReader.Close()

        Exit Function
L0:
        If dataReader IsNot Nothing Then dataReader.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error RevizasihayAutorizacion")
        Exit Function
    End Function

    ''' <summary>
    ''' Bound to the tax-factor combo's LostFocus, despite the handler's name, so that leaving it
    ''' recalculates the article line.
    ''' </summary>
    Private Sub CboIVA_LostFocus(sender As System.Object, e As System.EventArgs) Handles CboTipoFactorArt.LostFocus
        CalcularTotalArticulo()
    End Sub

End Class
