' Manages the article lines of a sales document on this form. A stored procedure decides whether
' an article is sold at retail and, when it is, adds its priced lines to dtDetallePedidoVta, which
' is bound to GridArti. Leaving the quantity or price box re-runs CalcularTotalArticulo; the
' quantity box can also open the promotion picker, and the price box enforces a minimum price.
' RevizasihayAutorizacion loads the price-authorization state into form fields, and
' RealizarSolicitudPrecio files a new request. Removing a line deletes its bound row, sets
' workshop lines aside in dtDetallePedidoVtaTempo, purges '---' lines and recomputes the document
' totals.
Partial Public Class frmFacturacionInterCias
    Inherits System.Windows.Forms.Form

    Public Function VTAS_SPR_EsArticuloMenudeo(Articulo As String, Cantidad As Double, Sucursal As String) As String()
        Dim cmd As SqlClient.SqlCommand = Nothing

        Dim msg As String()

        Dim dr As SqlClient.SqlDataReader = Nothing

        ReDim msg(2)

        On Error GoTo Falla

        ' The procedure is scoped by the global company and client plus the branch, article and
        ' quantity passed in.
        cmd = New SqlClient.SqlCommand("vtas.SPR_EsArticuloMenudeo", Glb_cnnServer)
        cmd.CommandType = CommandType.StoredProcedure

        'se crean los prámetros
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
        ' Precision and scale must be set on the output decimal, otherwise the provider cannot
        ' size the returned value; 18,4 keeps four decimal places.
        cmd.Parameters("@iCantidadN").Precision = 18
        cmd.Parameters("@iCantidadN").Scale = 4
        cmd.Parameters("@iCantidadN").Direction = ParameterDirection.Output

        cmd.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        cmd.Parameters("@msg").Direction = ParameterDirection.Output

        cmd.ExecuteNonQuery()

        msg(0) = cmd.Parameters("@msg").Value
        msg(1) = cmd.Parameters("@iCantidadN").Value

        ' Only a "SI" answer leads to detail lines. Here the same command is executed a second
        ' time, now as a reader, to fetch the procedure's result set of article lines.
        If msg(0) = "SI" Then
            dr = cmd.ExecuteReader

            If dr.HasRows Then

                Do While dr.Read
                    ' Each result row becomes one detail line. Quantity and available stock both
                    ' take the returned Cantidad, pending quantity starts at zero, and the sale
                    ' price fills both preciovta and precio.
                    RowTemDetalle = dtDetallePedidoVta.NewRow

                    RowTemDetalle("Movimiento") = Me.txtMovimiento.Text.Trim
                    RowTemDetalle("Division") = Trim(dr.Item("Division"))
                    RowTemDetalle("Depto") = Trim(dr.Item("Depto"))
                    RowTemDetalle("Familia") = Trim(dr.Item("Familia"))
                    RowTemDetalle("Inventariable") = Trim(dr.Item("Inventariable"))
                    RowTemDetalle("CodigoArticulo") = Trim(dr.Item("Articulo"))
                    RowTemDetalle("Descripcion") = Trim(dr.Item("Nombre"))
                    RowTemDetalle("unidadvta") = Trim(dr.Item("unidadvta"))
                    RowTemDetalle("cantidad") = CDbl(dr.Item("Cantidad"))
                    RowTemDetalle("cantPendiente") = 0.0
                    RowTemDetalle("Disponible") = CDbl(dr.Item("Cantidad"))
                    RowTemDetalle("preciovta") = dr.Item("preciovta")
                    RowTemDetalle("precio") = dr.Item("preciovta")

                    RowTemDetalle("iva") = (dr.Item("ivaCal"))
                    RowTemDetalle("impiva") = (dr.Item("impiva"))
                    RowTemDetalle("importe") = (dr.Item("importe"))
                    RowTemDetalle("porcdscto") = CDbl(dr.Item("porcdscto"))
                    ' FormatNumber rounds to two decimals as text before the column stores the
                    ' value. For example, 12.345 is stored from "12.35".
                    RowTemDetalle("dscto") = FormatNumber(dr.Item("dscto"), 2)
                    RowTemDetalle("ret") = 0.0

                    RowTemDetalle("impret") = 0.0
                    RowTemDetalle("subtotal") = FormatNumber(dr.Item("subtotal"), 2)
                    RowTemDetalle("preciolista") = FormatNumber(dr.Item("preciolista"), 2)
                    RowTemDetalle("SobrePedido") = False
                    RowTemDetalle("Porc_Sobre_Pedido") = 0
                    RowTemDetalle("id_precio") = dr.Item("id_precio")
                    RowTemDetalle("id_empleado") = 0
                    RowTemDetalle("PedidoTaller") = ""
                    RowTemDetalle("costo") = dr.Item("CostoPromedio")
                    RowTemDetalle("c_ClaveUnidad") = Trim(dr.Item("c_ClaveUnidad"))
                    RowTemDetalle("c_ClaveProdServ") = Trim(dr.Item("c_ClaveProdServ"))
                    RowTemDetalle("c_Impuesto") = Trim(dr.Item("c_Impuesto"))
                    RowTemDetalle("c_TipoFactor") = Trim(dr.Item("c_TipoFactor"))
                    ' The tax rate is stored as a fraction, so an ivaCal of 16 gives 0.16. The
                    ' withholding tax is fixed at code "002", factor "Tasa" and rate 0.
                    RowTemDetalle("c_Tasa") = CDbl(Trim(dr.Item("ivaCal"))) / 100
                    RowTemDetalle("c_ImpuestoR") = "002"
                    RowTemDetalle("c_TipoFactorR") = "Tasa"
                    RowTemDetalle("c_TasaR") = CDbl(0.00)

                    RowTemDetalle("iTienePromo") = dr.Item("TienePromocion")
                    RowTemDetalle("TipoPromo") = dr.Item("TipoPromocion")
                    RowTemDetalle("ClavePromo") = dr.Item("ClavePromocion")
                    RowTemDetalle("OpcionPromo") = dr.Item("OpcionPromocion")
                    RowTemDetalle("Id_Promo") = dr.Item("Id_Promocion")

                    dtDetallePedidoVta.Rows.Add(RowTemDetalle)

                Loop

            End If
            dr.Close()

            ' Rebinding the grid shows the lines just appended.
            GridArti.DataSource = dtDetallePedidoVta

        End If

        VTAS_SPR_EsArticuloMenudeo = msg
        cmd = Nothing

        Exit Function

Falla:

        msg(0) = "NO"
        msg(1) = 0
        VTAS_SPR_EsArticuloMenudeo = msg
        If dr IsNot Nothing Then dr.Close()

        cmd = Nothing

        MsgBox("Error: " & Err.Description, MsgBoxStyle.Exclamation, "VTAS_SPR_EsArticuloMenudeo")

    End Function

    ''' <summary>
    ''' Spreads a document-level discount over the grid in proportion to each line's Importe.
    ''' Because TotalDescuento is set to 0, every line gets a 0 percent and 0 discount, and its
    ''' subtotal becomes Importe plus ImpIVA rounded to two decimals.
    ''' </summary>
    Private Sub prorrateo()
        Dim TotalDescuento As Double
        Dim PorcDescuentoArt As Double
        Dim PorcDescuento As Double
        Dim SumaTotal As Double

        For Each row As DataGridViewRow In GridArti.Rows
            SumaTotal = SumaTotal + row.Cells("Importe").Value
        Next

        TotalDescuento = 0
        ' This is the discount as a percentage of the summed Importe. For example, 50 over 1000
        ' gives 5, and PorcDescuentoArt turns that into the 0.05 factor applied per line.
        PorcDescuento = TotalDescuento * 100 / SumaTotal
        PorcDescuentoArt = PorcDescuento / 100

        'redondando el porcentaje
        PorcDescuento = Math.Round(PorcDescuento, 2)

        For Each row As DataGridViewRow In GridArti.Rows
            row.Cells("PorcDscto").Value = PorcDescuento
            row.Cells("Dscto").Value = Math.Round(PorcDescuentoArt * row.Cells("Importe").Value, 2)
            row.Cells("subtotal").Value = Math.Round(row.Cells("Importe").Value - row.Cells("Dscto").Value + row.Cells("ImpIVA").Value, 2)
        Next
    End Sub

    ''' <summary>
    ''' An empty box defaults to 1. A non-numeric entry is also reset to 1, but without
    ''' recalculating totals or checking promotions.
    ''' </summary>
    Private Sub txtCantidad_LostFocus(sender As Object, e As EventArgs) Handles txtCantidad.LostFocus
        If txtCantidad.Text.Trim.Length > 0 Then
        Else
            txtCantidad.Text = 1
        End If
        If IsNumeric(txtCantidad.Text) Then
            CalcularTotalArticulo()
            'Validar promociones con cantidad
            If CLI_SP_Tiene_Promocion(TxtCodigoArticulo.Text, CDbl(txtCantidad.Text), cboSucursal.Text) = 1 Then
                Glb_iTienePromocion = 1
                ' isPromoFormOpen blocks a second picker, since showing a modal dialog moves focus
                ' and can fire this handler again. The promotion option and key globals are
                ' cleared first so that only the new choice remains after the dialog closes.
                If isPromoFormOpen = False Then
                    Dim prom As New frmSeleccionarPromo
                    isPromoFormOpen = True
                    Glb_sPromoOpcion = ""
                    Glb_sClavePromocion = ""
                    prom.txtSucursal.Text = cboSucursal.Text
                    prom.txtArticulo.Text = TxtCodigoArticulo.Text
                    prom.txtCantidad.Text = txtCantidad.Text
                    prom.ShowDialog()
                    isPromoFormOpen = False
                End If
            End If
        Else
            txtCantidad.Text = 1
        End If
    End Sub

    ''' <summary>
    ''' The price may not fall below the special price when one differs from the list price, or
    ''' below the list price otherwise. For example, with list 100, special 90 and an entry of 85,
    ''' the user is warned and the box is reset to 90. A non-numeric entry is replaced by the
    ''' special price.
    ''' </summary>
    Private Sub TxtPrecio_LostFocus(sender As Object, e As EventArgs) Handles TxtPrecio.LostFocus
        If IsNumeric(TxtPrecio.Text) = False Then
            TxtPrecio.Text = FormatNumber(txtPrecioEspecial.Text)
        End If
        If CDbl(txtPrecioEspecial.Text) <> CDbl(txtPrecioLista.Text) Then
            If CDbl(TxtPrecio.Text) < CDbl(txtPrecioEspecial.Text) Then
                MsgBox("El precio capturado no puede estae por debajo del precio especial asignado", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Revisa tu informacion")
                TxtPrecio.Text = FormatNumber(txtPrecioEspecial.Text)
                TxtPrecio.Focus()
            End If
        Else
            If CDbl(TxtPrecio.Text) < CDbl(txtPrecioLista.Text) Then
                MsgBox("El precio capturado no puede estae por debajo del precio de lista", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Revisa tu informacion")
                TxtPrecio.Text = FormatNumber(txtPrecioEspecial.Text)
                TxtPrecio.Focus()
            End If
        End If

        CalcularTotalArticulo()
    End Sub

    ''' <summary>
    ''' Loads the active (estatus=1) price request for this movement and article into
    ''' iTieneSolicitudPrecio, iTienePrecioAutorizado and dPrecioSolicitudAutorizado. If several
    ''' rows match, the last one read wins. With no match, both flags are set to 0, while
    ''' dPrecioSolicitudAutorizado keeps its earlier value.
    ''' </summary>
    Public Sub RevizasihayAutorizacion()
        On Error GoTo MError


        Dim qry As String = " select Autorizado,PrecioSolicitado from CLI_PrecioxArtxMov where id_empresa =@id_empresa"
        qry = qry & " and Movimiento =@Movimiento and Articulo =@Articulo and estatus=1 "

        Dim cmdControl As New SqlClient.SqlCommand(qry, Glb_cnnServer)
        cmdControl.Parameters.AddWithValue("@id_empresa", Glb_Id_Empresa)
        cmdControl.Parameters.AddWithValue("@Movimiento", txtMovimiento.Text)
        cmdControl.Parameters.AddWithValue("@Articulo", TxtCodigoArticulo.Text.Trim)

        Dim dr As SqlClient.SqlDataReader = cmdControl.ExecuteReader

        If dr.HasRows = True Then
            While dr.Read = True
                iTieneSolicitudPrecio = 1
                iTienePrecioAutorizado = dr("Autorizado")
                dPrecioSolicitudAutorizado = dr("PrecioSolicitado")

            End While

        Else
            iTieneSolicitudPrecio = 0
            iTienePrecioAutorizado = 0
        End If
        dr.Close()

        Exit Sub
MError:
        If dr IsNot Nothing Then dr.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error RevizasihayAutorizacion")
    End Sub

    ''' <summary>
    ''' Returns True only when the insert reports "0" in the first slot of its result. An empty
    ''' concept, a concept over 50 characters (for example 51) or a runtime error all leave the
    ''' default False. The concept is kept in the shared sConceptoAutorizacion field.
    ''' </summary>
    Public Function RealizarSolicitudPrecio() As Boolean
        On Error GoTo MError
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

        Dim sResultadoEnvio As String()



        ' The request records the list price next to the price typed in, so both are sent as
        ' decimals.
        sResultadoEnvio = CLI_Inserta_Solicitud_PrecioxArtxMov(txtMovimiento.Text.Trim, TxtCodigoArticulo.Text.Trim, TxtCliente.Text.Trim, CDec(txtPrecioLista.Text), CDec(TxtPrecio.Text), sConceptoAutorizacion, Nothing)
        If sResultadoEnvio(0).ToString.Trim = "0" Then
            RealizarSolicitudPrecio = True

        Else
            RealizarSolicitudPrecio = False
        End If

        Exit Function
MError:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error RealizarSolicitudPrecio")

    End Function

    Private Sub CboIVA_LostFocus(sender As Object, e As EventArgs) Handles CboTipoFactorArt.LostFocus
        CalcularTotalArticulo()
    End Sub

    ''' <summary>
    ''' Acts on the grid's current row. Lines coded '---' cannot be removed by hand; a line with a
    ''' workshop order (PedidoTaller) is copied into dtDetallePedidoVtaTempo before it is deleted,
    ''' so it can be loaded into another quote.
    ''' </summary>
    Private Sub cmdQuitarArt_Click(sender As Object, e As EventArgs) Handles cmdQuitarArt.Click
        On Error GoTo Salir

        If GridArti.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevamente", vbInformation + vbOKOnly, "No ahi Articulo seleccinado")
            Exit Sub
        End If

        ' The grid's current row is resolved to its bound row in dtDetallePedidoVta.
        Dim drSel As DataRow = CType(GridArti.CurrentRow.DataBoundItem, DataRowView).Row
        If drSel.Item("CodigoArticulo").ToString.Trim = "---" Then
            MsgBox("El Articulo No se puede eliminar manualmente ", vbInformation + vbOKOnly, "Atencion")
            Exit Sub
        End If

        If drSel.Item("PedidoTaller").ToString.Length <= 0 Then
            drSel.Delete()
            GridArti.DataSource = dtDetallePedidoVta
        Else
            dtDetallePedidoVtaTempo.Rows.Add(drSel.ItemArray)
            drSel.Delete()
            MsgBox("El Articulo sera cargado en otra cotizacion ya que proviene de un servicio de taller y no puedes eliminarlo ", vbInformation + vbOKOnly, "Atencion")
        End If

        ''COdigo de Limpieza
        Dim foundRows As System.Data.DataRow() = dtDetallePedidoVta.Select("CodigoArticulo='---'", "")

        Dim I As Integer
        For I = 0 To foundRows.Length - 1
            foundRows(I).Delete()
        Next I

        GridArti.DataSource = dtDetallePedidoVta

        TotalesDocumentoVta()
        Exit Sub
Salir:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error al intentar agregar articulo")
    End Sub

End Class
