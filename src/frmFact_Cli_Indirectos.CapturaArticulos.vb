' Manages the item-capture side of the indirect-client billing form: the credit term and due date,
' client lookup, and adding and removing lines in the order detail table dtDetallePedidoVta.
' Adding or removing a line checks it, writes a row into that shared table, then rebinds GridArti
' and calls TotalesCotizacion so the totals match. Whenever a line marked SobrePedido exists, any
' "---" freight line is deleted and rebuilt from ImporteSobrePedido, so at most one such line
' exists. It is never edited in place. Price-authorization helpers read and write a
' requested-price record keyed by movement and article, and leave their results in form-level
' fields.
Partial Public Class frmFact_Cli_Indirectos
    Inherits System.Windows.Forms.Form

    Private Sub txtPlazo_TextChanged(sender As Object, e As EventArgs) Handles txtPlazo.TextChanged
        ' Runs only when iOpcEx1 is 1. Non-numeric text is ignored, so the sale type and due date
        ' stay as they were.
        If iOpcEx1 = 1 Then
            If IsNumeric(txtPlazo.Text) = True Then
                ' The term is capped at the credit department's iPlazo. Setting txtPlazo.Text
                ' raises this event again with the capped value. For example, typing 30 with
                ' iPlazo 15 shows the message, resets the text to 15, and the checks below then
                ' choose CREDITO/PPD, because 15 > 0 decides the final sale type.
                If Val(txtPlazo.Text) > Val(iPlazo) Then
                    MsgBox("El plazo de " & txtPlazo.Text & " No puede ser mayor al establecido por el departamento de credito " & Trim(iPlazo) & " dias.", vbExclamation, "Plazo de Cliente ")
                    txtPlazo.Text = iPlazo
                    txtPlazo.Focus()
                    CmbTipoVenta.Text = "CONTADO"
                    CboMetodoPago.SelectedValue = "PUE"
                End If

                ' A positive term means a credit sale with deferred payment (PPD). Zero or a
                ' negative term means cash with payment in one go (PUE).
                If Val(txtPlazo.Text) > 0 Then
                    CmbTipoVenta.Text = "CREDITO"
                    CboMetodoPago.SelectedValue = "PPD"
                End If
                If Val(txtPlazo.Text) <= 0 Then
                    CmbTipoVenta.Text = "CONTADO"
                    CboMetodoPago.SelectedValue = "PUE"
                End If


                ' The due date is the document date plus the term in days. For example, a date of
                ' the 1st and a term of 15 gives the 16th.
                txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)

            End If
        End If

    End Sub

    Private Sub DpFecha_ValueChanged(sender As Object, e As EventArgs) Handles DpFecha.ValueChanged
        ' Keeps the due date in step with a changed document date, using the same rule and iOpcEx1
        ' guard as the term handler.
        If iOpcEx1 = 1 Then
            If IsNumeric(txtPlazo.Text) = True Then
                txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
            End If
        End If
    End Sub

    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        ' Any failure from the dialog or the data loads is reported and ends the handler. Otherwise
        ' the payment form is set to 99 on every click, whatever AccionPedidoVenta is.
        On Error GoTo L0

        ' The client picker opens only for AccionPedidoVenta 1 or 2. In any other mode the client
        ' stays as it is.
        If (AccionPedidoVenta = 1 Or AccionPedidoVenta = 2) Then
            frmSelCliente.txtTipoCliente.Text = "INDIRECTO"
            frmSelCliente.ShowDialog()
            ' TxtCliente is filled from Glb_IdCliente once the dialog closes, because the three
            ' loads after it read TxtCliente and cboSucursal.
            TxtCliente.Text = Glb_IdCliente
            CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
            pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
            CargaDatosCliente()
        End If
        CboFormaPago.SelectedValue = 99

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al buscar cliente")
    End Sub

    Private Sub cmdAgregaaArt_Click(sender As Object, e As EventArgs) Handles cmdAgregaaArt.Click

        ' A fixed 16 percent used as the tax rate of the freight line built below, both for its
        ' amount and for its c_Tasa.
        Dim dPorc_Flete_Urgencia As Double = 16

        On Error GoTo L1

        If (TxtCodigoArticulo.Text.Trim.Length <= 0) Then
            MsgBox("Debes especificar el Articulo a Agregar", MsgBoxStyle.Exclamation, "Agregando Articulo ")
            Exit Sub
        End If

        If dtDetallePedidoVtaTempo.Rows.Count > 0 Then
            ' Duplicates are rejected only for inventory items (Inventariable > 0), so
            ' non-inventory codes can repeat. Both the pending temporary quote and the current
            ' detail are checked. Non-numeric Inventariable text raises an error that is reported
            ' at L1.
            If dtDetallePedidoVtaTempo.Select("CodigoArticulo='" & TxtCodigoArticulo.Text.Trim & "'").Count > 0 And CDbl(txtInventariable.Text) > 0 Then
                MsgBox("El articulo ya se encuentra en la cotizacion temporal que se generara,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                Exit Sub
            End If
        End If

        If dtDetallePedidoVta.Rows.Count > 0 Then
            If dtDetallePedidoVta.Select("CodigoArticulo='" & TxtCodigoArticulo.Text.Trim & "'").Count > 0 And CDbl(txtInventariable.Text) > 0 Then
                MsgBox("El articulo ya se encuentra en la cotizacion,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                Exit Sub
            End If
        End If

        ' Blank text is caught first, because the CDbl check below would throw on it.
        If Len(Trim(TxtPrecio.Text)) <= 0 Then
            MsgBox("El precio del articulo no puede ser menor o igual a cero ", MsgBoxStyle.Exclamation, "Precio Venta incorrecto")
            TxtPrecio.Focus()
            Exit Sub
        End If

        If CDbl(TxtPrecio.Text) <= 0 Then
            MsgBox("El precio del articulo no puede ser menor o igual a cero ", MsgBoxStyle.Exclamation, "Precio Venta incorrecto")
            TxtPrecio.Focus()
            Exit Sub
        End If

        ' Recalculates the line totals so that the import, tax, discount and subtotal text boxes
        ' copied into the row reflect the current quantity and price.
        CalcularTotalArticulo()


        ' Stock is checked only for inventory items. When nothing is available, or less than the
        ' quantity asked for, the line is accepted only with chkSobrePedido checked and freight
        ' types loaded. For example, 4 available against 10 requested requires SobrePedido.
        If CDbl(txtInventariable.Text) > 0 Then
            Dim iDisponibilidad_Articulo As Decimal
            iDisponibilidad_Articulo = ValidaDisponibilidad_Articulo(Glb_Id_Empresa, cboSucursal.Text.Trim, TxtCodigoArticulo.Text)
            If (iDisponibilidad_Articulo <= 0) Then
                ' The empty branch is the accepted case. Only the Else branch stops the add.
                If CboTipoFletePedido.Items.Count > 0 And chkSobrePedido.Checked = True Then
                Else
                    MsgBox("Debes especificar el tipo de flete sobre pedido para el articulo " & TxtCodigoArticulo.Text & " ", MsgBoxStyle.Exclamation, "Articulo sin disponibilidad")
                    chkSobrePedido.Focus()
                    Exit Sub
                End If

            ElseIf (CDbl(iDisponibilidad_Articulo) < CDbl(txtCantidad.Text)) Then
                If CboTipoFletePedido.Items.Count <= 0 Or chkSobrePedido.Checked = False Then
                    MsgBox("Debes especificar el tipo de flete sobre pedido para el articulo " & TxtCodigoArticulo.Text & " ", MsgBoxStyle.Exclamation, "Articulo con disponibilidad menor a la solicitada")
                    chkSobrePedido.Focus()
                    Exit Sub
                End If

            End If

        End If


        ' RowTemDetalle is a form-level row that is reused for the freight line further down. It
        ' is added to the table only after every column is filled.
        RowTemDetalle = dtDetallePedidoVta.NewRow()

        RowTemDetalle("Movimiento") = txtMovimiento.Text.Trim
        RowTemDetalle("Division") = txtDivision.Text
        RowTemDetalle("Depto") = txtDepto.Text
        RowTemDetalle("Familia") = txtFamilia.Text
        RowTemDetalle("Inventariable") = txtInventariable.Text
        RowTemDetalle("CodigoArticulo") = TxtCodigoArticulo.Text
        RowTemDetalle("Descripcion") = TxtNombreArticulo.Text.Trim
        RowTemDetalle("unidadvta") = CboUnidadVta.Text.Trim
        RowTemDetalle("Cantidad") = CDbl(txtCantidad.Text)
        RowTemDetalle("CantPendiente") = 0
        RowTemDetalle("Disponible") = CDbl(txtDisponible.Text)

        RowTemDetalle("preciovta") = CDbl(TxtPrecio.Text)
        RowTemDetalle("precio") = CDbl(TxtPrecio.Text)


        RowTemDetalle("iva") = CDbl(CboTasaImpArt.Text)
        ' The money columns go through FormatNumber, so they are stored rounded to two decimals.
        RowTemDetalle("impiva") = FormatNumber(TxtImpIva.Text, 2)
        RowTemDetalle("importe") = FormatNumber(TxtImporte.Text, 2)
        RowTemDetalle("porcdscto") = CDbl(txtPorcDescuento.Text)
        RowTemDetalle("dscto") = FormatNumber(TxtDescuento.Text, 2)
        RowTemDetalle("ret") = 0
        RowTemDetalle("impret") = 0
        RowTemDetalle("subtotal") = FormatNumber(TxtSubTotal.Text, 2)

        RowTemDetalle("preciolista") = FormatNumber(txtPrecioLista.Text, 2)

        ' An empty surcharge percentage is written back as 0 before conversion, so CDbl does not
        ' fail on it.
        If chkSobrePedido.Checked Then
            RowTemDetalle("SobrePedido") = True
            If txt_PorcSobrePedido.Text.Trim.Length <= 0 Then
                txt_PorcSobrePedido.Text = 0
            End If
            RowTemDetalle("Porc_Sobre_Pedido") = CDbl(txt_PorcSobrePedido.Text)
        Else
            RowTemDetalle("SobrePedido") = False
            RowTemDetalle("Porc_Sobre_Pedido") = 0
        End If

        RowTemDetalle("id_precio") = iPrecioxCliente

        ' Only labour codes MO and MOP carry the selected employee. All other lines store 0.
        If (TxtCodigoArticulo.Text.Trim.ToUpper = "MO" Or TxtCodigoArticulo.Text.Trim.ToUpper = "MOP") Then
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
        ' The tax percentage is stored as a fraction, e.g. 16 becomes 0.16.
        RowTemDetalle("c_Tasa") = CDbl(CboTasaImpArt.Text) / 100
        RowTemDetalle("c_ImpuestoR") = txtRet.Text
        RowTemDetalle("c_TipoFactorR") = txtRetencion.Text
        RowTemDetalle("c_TasaR") = 0

        RowTemDetalle("iTienePromo") = 0
        RowTemDetalle("TipoPromo") = ""
        RowTemDetalle("ClavePromo") = ""
        RowTemDetalle("OpcionPromo") = ""
        RowTemDetalle("Id_Promo") = 0

        dtDetallePedidoVta.Rows.Add(RowTemDetalle)


        ' With at least one SobrePedido line present, every existing "---" line is deleted first
        ' and then rebuilt, so the freight charge follows the whole current detail.
        If dtDetallePedidoVta.Compute("count(codigoArticulo)", "SobrePedido=1") > 0 Then

            Dim drow As DataRow()
            drow = dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
            For i = 0 To drow.Length - 1
                drow(i).Delete()
            Next


            Dim dImporteSobrePedido, dIVASobrePedido, dSubTotalSobrePedido As Double
            dImporteSobrePedido = ImporteSobrePedido()

            ' If every back-order line is fully covered by stock, the import is 0 and no freight
            ' line is added.
            If dImporteSobrePedido > 0 Then


                ' Example: an import of 30 gives tax 30 × 16 / 100 = 4.8 and a subtotal of 34.8.
                dIVASobrePedido = dImporteSobrePedido * (dPorc_Flete_Urgencia / 100)
                dSubTotalSobrePedido = dImporteSobrePedido + dIVASobrePedido

                RowTemDetalle = dtDetallePedidoVta.NewRow()
                RowTemDetalle("Movimiento") = txtMovimiento.Text.Trim
                RowTemDetalle("Division") = ""
                RowTemDetalle("Depto") = ""
                RowTemDetalle("Familia") = ""
                RowTemDetalle("Inventariable") = 0
                RowTemDetalle("CodigoArticulo") = "---"
                RowTemDetalle("Descripcion") = "SERVICIO DE FLETE URGENCIA"
                RowTemDetalle("unidadvta") = "ACTIVIDAD"
                RowTemDetalle("Cantidad") = 1
                RowTemDetalle("CantPendiente") = 0
                RowTemDetalle("Disponible") = 1
                RowTemDetalle("preciovta") = dImporteSobrePedido
                RowTemDetalle("precio") = dImporteSobrePedido
                RowTemDetalle("iva") = dPorc_Flete_Urgencia
                RowTemDetalle("impiva") = FormatNumber(dIVASobrePedido, 2)
                RowTemDetalle("importe") = FormatNumber(dImporteSobrePedido, 2)
                RowTemDetalle("porcdscto") = 0.0
                RowTemDetalle("dscto") = FormatNumber(0, 2)
                RowTemDetalle("subtotal") = FormatNumber(dSubTotalSobrePedido, 2)
                RowTemDetalle("preciolista") = FormatNumber(dImporteSobrePedido, 2)
                RowTemDetalle("SobrePedido") = False
                RowTemDetalle("Porc_Sobre_Pedido") = 0
                RowTemDetalle("id_precio") = iPrecioxCliente
                RowTemDetalle("id_empleado") = 0
                RowTemDetalle("PedidoTaller") = ""

                RowTemDetalle("costo") = 0.0

                RowTemDetalle("c_ClaveUnidad") = "ACT"
                RowTemDetalle("c_ClaveProdServ") = "72151802"
                RowTemDetalle("c_Impuesto") = "002"
                RowTemDetalle("c_TipoFactor") = "Tasa"
                RowTemDetalle("c_Tasa") = dPorc_Flete_Urgencia / 100
                RowTemDetalle("c_ImpuestoR") = ""
                RowTemDetalle("c_TipoFactorR") = ""
                RowTemDetalle("c_TasaR") = 0.0


                RowTemDetalle("TicketDscto") = "" 'ticket donde se aplico el descuento al que se hace referencia
                RowTemDetalle("iTienePromo") = 0
                RowTemDetalle("TipoPromo") = ""
                RowTemDetalle("ClavePromo") = ""
                RowTemDetalle("OpcionPromo") = ""
                RowTemDetalle("Id_Promo") = 0

                dtDetallePedidoVta.Rows.Add(RowTemDetalle)

            End If


        End If

        ' Rebinding and TotalesCotizacion run after all row changes, so the grid and the totals
        ' include the freight line. The inputs are then cleared for the next article.
        GridArti.DataSource = dtDetallePedidoVta
        TotalesCotizacion()
        resetArticulo()
        TxtCodigoArticulo.Focus()

        Exit Sub
L1:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")
    End Sub

    Private Sub txtCantidad_LostFocus(sender As Object, e As EventArgs) Handles txtCantidad.LostFocus
        ' Blank or non-numeric quantities fall back to 1. Only the non-numeric case leaves without
        ' recalculating.
        If txtCantidad.Text.Trim.Length <= 0 Then
            txtCantidad.Text = 1
        End If
        If IsNumeric(txtCantidad.Text) = False Then
            txtCantidad.Text = 1
            Exit Sub
        End If
        CalcularTotalArticulo()
    End Sub

    Private Sub TxtPrecio_LostFocus(sender As Object, e As EventArgs) Handles TxtPrecio.LostFocus
        ' Leaving the price box refreshes the line totals.
        CalcularTotalArticulo()
    End Sub

    Public Sub RevizasihayAutorizacion()
        ' Works on the shared connection Glb_cnnServer, which must already be open. The reader is
        ' closed on both paths, because an open reader blocks other commands on that connection.
        On Error GoTo L0

        Dim sSQL As String
        sSQL = "select Autorizado,PrecioSolicitado from CLI_PrecioxArtxMov where Movimiento = @Movimiento and Articulo = @Articulo and estatus=1 "
        Dim cmd As New SqlClient.SqlCommand(sSQL, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Movimiento", txtMovimiento.Text)
        cmd.Parameters.AddWithValue("@Articulo", TxtCodigoArticulo.Text.Trim)
        Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader
        ' If several active requests match, the last row read sets the fields. When none matches,
        ' both flags become 0, but dPrecioSolicitudAutorizado keeps its earlier value.
        If reader.HasRows Then

            While reader.Read

                iTieneSolicitudPrecio = 1
                iTienePrecioAutorizado = reader.Item("Autorizado")
                dPrecioSolicitudAutorizado = reader.Item("PrecioSolicitado")
            End While
        Else
            iTieneSolicitudPrecio = 0
            iTienePrecioAutorizado = 0
        End If
        reader.Close()

        Exit Sub
L0:
        If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error RevizasihayAutorizacion")
    End Sub

    Public Function RealizarSolicitudPrecio() As Boolean

        On Error GoTo L0

        ' Defaults to False, so a cancelled entry, a rejected entry or an error caught at L0 all
        ' report that no request was made.
        RealizarSolicitudPrecio = False

        sConceptoAutorizacion = InputBox("Concepto :", "Concepto de Solicitud de Autorizacion de Precios", "")
        ' InputBox returns an empty string on Cancel, so cancelling and entering nothing are
        ' handled alike. Concepts over 50 characters are refused.
        If sConceptoAutorizacion.Trim.Length = 0 Then
            MsgBox("La solicitud ha sido cancelada ", MsgBoxStyle.Information, "Solicitud de Autorizacion de Precios")
            Exit Function
        End If
        If sConceptoAutorizacion.Trim.Length > 50 Then
            MsgBox("La descripcion es demasiado extensa,La solicitud ha sido cancelada ", MsgBoxStyle.Information, "Solicitud de Autorizacion de Precios")
            Exit Function
        End If

        ' The request sends movement, article, client, list price, requested price and concept.
        ' The prices pass through CDec so non-numeric text fails here and goes to L0. Success is
        ' judged only by the first returned value being "0".
        If CLI_Inserta_Solicitud_PrecioxArtxMov(New String() {txtMovimiento.Text.Trim, TxtCodigoArticulo.Text.Trim, TxtCliente.Text.Trim, CStr(CDec(txtPrecioLista.Text)), CStr(CDec(TxtPrecio.Text)), sConceptoAutorizacion, Nothing})(0).ToString.Trim = "0" Then
            RealizarSolicitudPrecio = True
        Else
            RealizarSolicitudPrecio = False
        End If
        Exit Function
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error RealizarSolicitudPrecio")
    End Function

    Private Sub CboIVA_LostFocus(sender As Object, e As EventArgs) Handles CboTipoFactorArt.LostFocus
        ' Despite its name, this handler is wired to CboTipoFactorArt and refreshes the line
        ' totals when that box loses focus.
        CalcularTotalArticulo()
    End Sub

    Private Sub cmdQuitarArt_Click(sender As Object, e As EventArgs) Handles cmdQuitarArt.Click
        On Error GoTo L0


        If GridArti.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevamente", MsgBoxStyle.Information, "No ahi Articulo seleccinado")
            Exit Sub
        End If
        ' The grid's current row is mapped to its bound row in dtDetallePedidoVta. The
        ' "---" line is blocked because it is rebuilt below.
        Dim drSel As DataRow = CType(GridArti.CurrentRow.DataBoundItem, DataRowView).Row
        If drSel("CodigoArticulo").ToString.Trim = "---" Then
            MsgBox("El Articulo No se puede eliminar manualmente ", MsgBoxStyle.Information, "Atencion")
            Exit Sub
        End If

        ' Lines without a PedidoTaller are simply deleted. Workshop lines are first copied to
        ' dtDetallePedidoVtaTempo to go on another quote. The copy has to come before Delete,
        ' because a newly added row is detached by Delete and its values can no longer be read.
        If drSel("PedidoTaller").ToString.Length <= 0 Then
            drSel.Delete()
            GridArti.DataSource = dtDetallePedidoVta
        Else
            dtDetallePedidoVtaTempo.Rows.Add(drSel.ItemArray)
            drSel.Delete()
            MsgBox("El Articulo sera cargado en otra cotizacion ya que proviene de un servicio de taller y no puedes eliminarlo ", MsgBoxStyle.Information, "Atencion")
        End If

        Dim drow As DataRow()
        ' The "---" freight line is always removed. It comes back below only if a SobrePedido line
        ' remains, so removing the last back-order item also drops its freight charge.
        drow = dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
        For i = 0 To drow.Length - 1
            drow(i).Delete()
        Next

        If dtDetallePedidoVta.Compute("count(codigoArticulo)", "SobrePedido=1") > 0 Then


            Dim dImporteSobrePedido, dIVASobrePedido, dSubTotalSobrePedido As Double
            dImporteSobrePedido = ImporteSobrePedido()

            ' This uses the same 16% rate as on add, here as a literal. As on add, only the
            ' missing quantity is charged, or the whole quantity when stock is negative, and the
            ' surcharge line is added only when the total is positive.
            If dImporteSobrePedido > 0 Then
            dIVASobrePedido = dImporteSobrePedido * 0.16
            dSubTotalSobrePedido = dImporteSobrePedido + dIVASobrePedido

            ' The freight line rebuilt here uses the description "SERVICIO FLETE RAPIDO" and unit
            ' "N/A", unlike the one built on add. The ticket and promotion columns are not set.
            RowTemDetalle = dtDetallePedidoVta.NewRow()
            RowTemDetalle("Movimiento") = txtMovimiento.Text.Trim
            RowTemDetalle("Division") = ""
            RowTemDetalle("Depto") = ""
            RowTemDetalle("Familia") = ""
            RowTemDetalle("Inventariable") = 0
            RowTemDetalle("CodigoArticulo") = "---"
            RowTemDetalle("Descripcion") = "SERVICIO FLETE RAPIDO"
            RowTemDetalle("unidadvta") = "N/A"
            RowTemDetalle("Cantidad") = 1
            RowTemDetalle("CantPendiente") = 0
            RowTemDetalle("Disponible") = 1
            RowTemDetalle("preciovta") = dImporteSobrePedido
            RowTemDetalle("precio") = dImporteSobrePedido
            RowTemDetalle("iva") = 16.0
            RowTemDetalle("impiva") = FormatNumber(dIVASobrePedido, 2)
            RowTemDetalle("importe") = FormatNumber(dImporteSobrePedido, 2)
            RowTemDetalle("porcdscto") = 0.0
            RowTemDetalle("dscto") = FormatNumber(0, 2)
            RowTemDetalle("subtotal") = FormatNumber(dSubTotalSobrePedido, 2)
            RowTemDetalle("preciolista") = FormatNumber(dImporteSobrePedido, 2)
            RowTemDetalle("SobrePedido") = False
            RowTemDetalle("Porc_Sobre_Pedido") = 0
            RowTemDetalle("id_precio") = iPrecioxCliente
            RowTemDetalle("id_empleado") = 0
            RowTemDetalle("PedidoTaller") = ""

            RowTemDetalle("costo") = 0.0

            RowTemDetalle("c_ClaveUnidad") = "ACT"
            RowTemDetalle("c_ClaveProdServ") = "72151802"
            RowTemDetalle("c_Impuesto") = "002"
            RowTemDetalle("c_TipoFactor") = "Tasa"
            RowTemDetalle("c_Tasa") = 0.16
            RowTemDetalle("c_ImpuestoR") = ""
            RowTemDetalle("c_TipoFactorR") = ""
            RowTemDetalle("c_TasaR") = 0.0

            dtDetallePedidoVta.Rows.Add(RowTemDetalle)
            End If


        End If

        ' Rebinds the grid and recalculates totals after the deletion and the freight rebuild.
        GridArti.DataSource = dtDetallePedidoVta
        TotalesCotizacion()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")

    End Sub

    ''' <summary>
    ''' The back-order surcharge of the SobrePedido lines. Only the missing quantity is charged,
    ''' unless stock is negative. For example, price 100, quantity 10, available 4 and 5% give
    ''' 100 × 6 × 0.05 = 30. With negative stock the full quantity is charged.
    ''' </summary>
    Private Function ImporteSobrePedido() As Double
        Dim dImporte As Double = 0
        ' Only rows whose SobrePedido flag matches 1 are summed. Deleted rows are not returned by
        ' Select.
        For Each dr As DataRow In dtDetallePedidoVta.Select("SobrePedido=1", "")
            ' With negative stock the whole quantity is charged. For example, price 100, quantity
            ' 10, available -2 and 5% give 100 × 10 × 0.05 = 50.
            If dr("disponible") < 0 Then
                dImporte = dImporte + ((dr("PrecioVta") * dr("Cantidad")) * (dr("Porc_Sobre_Pedido") / 100))
            ElseIf dr("Cantidad") > dr("disponible") Then
                dImporte = dImporte + ((dr("PrecioVta") * (dr("Cantidad") - dr("disponible"))) * (dr("Porc_Sobre_Pedido") / 100))
            End If
        Next
        Return dImporte
    End Function

End Class
