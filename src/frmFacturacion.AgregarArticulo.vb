' Adds an article or service line to the billing form's order detail table (dtDetallePedidoVta)
' and, through a stored procedure, any promotion lines it triggers. The click handler validates
' the entry boxes, checks duplicates and stock, and builds one row from the form controls. It then
' rebuilds a single urgent freight row from every on-demand row, optionally calls
' CLI_SP_Aplicar_Promocion, and finally recomputes document totals and resets the entry fields.
' Both methods fill the same form-level RowTemDetalle field, rebind GridArti, and read global
' state such as Glb_Id_Empresa and the promotion globals.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports Newtonsoft.Json
Imports System.Drawing
Imports System.Web
Imports System.Math

Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

#Region "Agregar Articulo / Servicio Sobre Pedido"
    Private Sub cmdAgregaaArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregaaArt.Click
        ' Any runtime error jumps to L1 and only shows a message. This includes CDec or CDbl on
        ' non-numeric text in a box. Rows added before the failing line stay in the table.
        On Error GoTo L1
        If TxtCodigoArticulo.Text.Trim.Length <= 0 Then
            MsgBox("Debes especificar el Articulo a Agregar", MsgBoxStyle.Exclamation, "Agregando Articulo ")
            Exit Sub
        End If

        ' Duplicates are looked for in both the temporary quotation table and the current detail
        ' table. The check only runs when txtInventariable is above zero, so non-inventory lines
        ' such as services may be repeated.
        If dtDetallePedidoVtaTempo.Rows.Count > 0 Then

            If dtDetallePedidoVtaTempo.Select("CodigoArticulo='" & Me.TxtCodigoArticulo.Text.Trim & "'").Length > 0 And txtInventariable.Text > 0 Then
                MsgBox("El articulo ya se encuentra en la cotizacion temporal que se generara,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                Exit Sub
            End If
        End If
        If dtDetallePedidoVta.Rows.Count > 0 Then

            If dtDetallePedidoVta.Select("CodigoArticulo='" & Me.TxtCodigoArticulo.Text.Trim & "'").Length > 0 And txtInventariable.Text > 0 Then
                MsgBox("El articulo ya se encuentra en la cotizacion,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                Exit Sub
            End If
        End If

        ' An empty price box is always rejected. A zero or negative price is accepted only when a
        ' purchase ticket discount code is present.
        If Len(Trim(TxtPrecio.Text)) <= 0 Then
            MsgBox("El precio del articulo no puede ser menor o igual a cero ", MsgBoxStyle.Exclamation, "Precio Venta incorrecto")
            TxtPrecio.Focus()
            Exit Sub
        End If
        If TxtPrecio.Text <= 0 And Len(Trim(txtTicketDscto.Text)) <= 0 Then
            MsgBox("El precio del articulo no puede ser menor o igual a cero ", MsgBoxStyle.Exclamation, "Precio Venta incorrecto")
            TxtPrecio.Focus()
            Exit Sub
        End If
        Dim sCantidad As Decimal
        Dim iDisponibilidad As Decimal
        ' sCantidad keeps the quantity as typed. It is not updated if the retail check below
        ' rewrites txtCantidad, so the promotion call receives this original value.
        sCantidad = CDec(txtCantidad.Text)

        ' For inventory items, a shortfall must be covered by the on-demand option. Example:
        ' availability 3 and quantity 5 goes to the inner branch and requires chkSobrePedido
        ' checked and at least one freight type loaded. Availability 0 or below needs the same
        ' even for quantity 1.
        If txtInventariable.Text > 0 Then

            iDisponibilidad = ValidaDisponibilidad_Articulo(Glb_Id_Empresa, cboSucursal.Text.Trim, Me.TxtCodigoArticulo.Text)

            If iDisponibilidad <= 0 Then
                If CboTipoFletePedido.Items.Count <= 0 Or chkSobrePedido.Checked = False Then
                    MsgBox("Debes especificar el tipo de flete sobre pedido para el articulo " + TxtCodigoArticulo.Text + " ", MsgBoxStyle.Exclamation, "Articulo sin disponibilidad")
                    chkSobrePedido.Focus()
                    Exit Sub
                End If
            Else
                If iDisponibilidad < txtCantidad.Text Then
                    If CboTipoFletePedido.Items.Count <= 0 Or chkSobrePedido.Checked = False Then
                        MsgBox("Debes especificar el tipo de flete sobre pedido para el articulo " + TxtCodigoArticulo.Text + " ", MsgBoxStyle.Exclamation, "Articulo con disponibilidad menor a la solicitada")
                        chkSobrePedido.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If

        Dim IdArticuloVta(2) As String
        ' When the returned array's first element is "SI", its second element replaces the
        ' quantity box. That happens before CalcularTotalArticulo and before the row reads the
        ' quantity.
        IdArticuloVta = VTAS_SPR_EsArticuloMenudeo(Trim(TxtCodigoArticulo.Text), CDbl(sCantidad), Trim(cboSucursal.Text))
        If IdArticuloVta(0) = "SI" Then
            txtCantidad.Text = IdArticuloVta(1)
        End If

        ' Must run before the row is filled, because the amount fields below are read from the
        ' text boxes TxtImporte, TxtImpIva, TxtDescuento and TxtSubTotal.
        CalcularTotalArticulo()
        ' RowTemDetalle is a form-level field reused for every row this file creates, including
        ' the freight row and the promotion rows.
        RowTemDetalle = dtDetallePedidoVta.NewRow

        RowTemDetalle("Movimiento") = txtMovimiento.Text.Trim
        RowTemDetalle("Division") = Me.txtDivision.Text
        RowTemDetalle("Depto") = Me.txtDepto.Text
        RowTemDetalle("Familia") = Me.txtFamilia.Text
        RowTemDetalle("Inventariable") = Me.txtInventariable.Text
        RowTemDetalle("CodigoArticulo") = Me.TxtCodigoArticulo.Text
        RowTemDetalle("Descripcion") = Me.TxtNombreArticulo.Text.Trim

        RowTemDetalle("unidadvta") = CboUnidadVta.Text.Trim
        RowTemDetalle("cantidad") = CDbl(Me.txtCantidad.Text)
        RowTemDetalle("CantPendiente") = 0

        RowTemDetalle("Disponible") = CDbl(Me.txtDisponible.Text)

        RowTemDetalle("preciovta") = CDbl(Me.TxtPrecio.Text)
        RowTemDetalle("precio") = CDbl(Me.TxtPrecio.Text)
        RowTemDetalle("iva") = CDbl(CboTasaImpArt.Text)
        ' FormatNumber rounds the amount to two decimals as text before the column stores it.
        RowTemDetalle("impiva") = FormatNumber(Me.TxtImpIva.Text, 2)
        RowTemDetalle("importe") = FormatNumber(Me.TxtImporte.Text, 2)
        RowTemDetalle("porcdscto") = CDbl(Me.txtPorcDescuento.Text)
        RowTemDetalle("dscto") = FormatNumber(Me.TxtDescuento.Text, 2)
        RowTemDetalle("ret") = CDbl(CboTasaImpArtR.Text)
        RowTemDetalle("impret") = CDbl(txtRetencion.Text)
        RowTemDetalle("subtotal") = FormatNumber(Me.TxtSubTotal.Text, 2)
        RowTemDetalle("preciolista") = FormatNumber(Me.txtPrecioLista.Text, 2)

        If chkSobrePedido.Checked = True Then
            RowTemDetalle("SobrePedido") = True
            ' An empty percentage box is written back as 0 so CDbl does not fail on it.
            If txt_PorcSobrePedido.Text.Trim.Length <= 0 Then txt_PorcSobrePedido.Text = 0
            RowTemDetalle("Porc_Sobre_Pedido") = CDbl(txt_PorcSobrePedido.Text)
        Else
            RowTemDetalle("SobrePedido") = False
            RowTemDetalle("Porc_Sobre_Pedido") = 0
        End If

        RowTemDetalle("id_precio") = iPrecioxCliente

        ' Only the labour codes MO and MOP record the selected employee; every other article
        ' stores 0.
        If Me.TxtCodigoArticulo.Text.Trim.ToUpper = "MO" Or Me.TxtCodigoArticulo.Text.Trim.ToUpper = "MOP" Then
            RowTemDetalle("id_empleado") = Me.cboEmpleado.SelectedValue
        Else
            RowTemDetalle("id_empleado") = 0
        End If

        RowTemDetalle("PedidoTaller") = ""
        RowTemDetalle("costo") = CDbl(TxtCosto.Text)

        RowTemDetalle("c_ClaveUnidad") = CboUnidadVta.SelectedValue 'Agregado para Facturación Electronica
        RowTemDetalle("c_ClaveProdServ") = txtCveProdServ.Text  'Agregado para Facturación Electronica
        RowTemDetalle("c_Impuesto") = CboImpuestoArt.SelectedValue
        RowTemDetalle("c_TipoFactor") = CboTipoFactorArt.SelectedValue
        ' Fiscal rates are stored as fractions, so a 16 in the tax rate box becomes 0.16. The
        ' retention rate below works the same way.
        RowTemDetalle("c_Tasa") = CDbl(Me.CboTasaImpArt.Text) / 100
        RowTemDetalle("c_ImpuestoR") = CboImpuestoArtR.SelectedValue
        RowTemDetalle("c_TipoFactorR") = CboTipoFactorArtR.SelectedValue
        RowTemDetalle("c_TasaR") = CDbl(Me.CboTasaImpArtR.Text) / 100


        'SE AÑADEN CAMPOS PARA ENCONTRAR DESCUENTOS DEL TICKET DE COMPRA
        RowTemDetalle("TicketDscto") = Trim(Me.txtTicketDscto.Text)
        ''SE AÑADEN CAMPOS PARA LAS PROMOCIONES DE VENTAS
        RowTemDetalle("iTienePromo") = 0
        RowTemDetalle("TipoPromo") = ""
        RowTemDetalle("ClavePromo") = ""
        RowTemDetalle("OpcionPromo") = ""
        RowTemDetalle("Id_Promo") = 0
        dtDetallePedidoVta.Rows.Add(RowTemDetalle)

        '*************AQUI SE METE LA FUNCION QUE CALCULA EL FLETE SOBRE PEDIDO*******************************************
        If dtDetallePedidoVta.Compute("count(codigoArticulo)", "SobrePedido=1") > 0 Then

            Dim dFleteSobrePedido As Double
            Dim dFleteSobrePedidoIva As Double
            Dim dFleteSobrePedidoTotal As Double
            Dim iIvaSobrePedido As Double
            Dim RowBorra As DataRow

            ' Freight always uses a fixed 16 percent rate, whatever tax rate the articles carry.
            iIvaSobrePedido = 16

            ' Any existing freight row (code "---") is removed first. The table therefore holds at
            ' most one freight line, recomputed from all on-demand rows each time an article is
            ' added.
            For Each RowBorra In dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
                RowBorra.Delete()
            Next

            dFleteSobrePedido = 0

            ' Freight is a percentage of the price of the units not in stock. Example: PrecioVta
            ' 100, Cantidad 5, disponible 3, Porc_Sobre_Pedido 10 gives 100 × 2 × 0.10 = 20. With
            ' disponible -1 the whole quantity counts: 100 × 5 × 0.10 = 50. Rows with enough stock
            ' add nothing.
            For Each RowSobrePedido As DataRow In dtDetallePedidoVta.Select("SobrePedido=1", "")

                If RowSobrePedido("disponible") < 0 Then
                    dFleteSobrePedido = dFleteSobrePedido + (RowSobrePedido("PrecioVta") * RowSobrePedido("Cantidad")) * (RowSobrePedido("Porc_Sobre_Pedido") / 100)
                ElseIf RowSobrePedido("Cantidad") > RowSobrePedido("disponible") Then
                    dFleteSobrePedido = dFleteSobrePedido + (RowSobrePedido("PrecioVta") * (RowSobrePedido("Cantidad") - RowSobrePedido("disponible"))) * (RowSobrePedido("Porc_Sobre_Pedido") / 100)
                End If

            Next
            ' Example: freight 20 gives IVA 3.2 and total 23.2. When the sum is 0, the old freight
            ' row stays deleted and no new one is added.
            If dFleteSobrePedido > 0 Then
                dFleteSobrePedidoIva = dFleteSobrePedido * (iIvaSobrePedido / 100)
                dFleteSobrePedidoTotal = dFleteSobrePedido + dFleteSobrePedidoIva

                ' The freight line is one unit with no cost, discount or retention. Its subtotal
                ' column holds the amount including IVA, while importe holds it before IVA.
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
                RowTemDetalle("cantPendiente") = 0
                RowTemDetalle("Disponible") = 1
                RowTemDetalle("preciovta") = CDbl(dFleteSobrePedido)
                RowTemDetalle("precio") = CDbl(dFleteSobrePedido)
                RowTemDetalle("iva") = CDbl(iIvaSobrePedido)
                RowTemDetalle("impiva") = FormatNumber(dFleteSobrePedidoIva, 2)
                RowTemDetalle("importe") = FormatNumber(dFleteSobrePedido, 2)
                RowTemDetalle("porcdscto") = CDbl(0)
                RowTemDetalle("dscto") = FormatNumber(0, 2)
                RowTemDetalle("ret") = CDbl(0)
                RowTemDetalle("impret") = CDbl(0)
                RowTemDetalle("subtotal") = FormatNumber(dFleteSobrePedidoTotal, 2)
                RowTemDetalle("preciolista") = FormatNumber(dFleteSobrePedido, 2)
                RowTemDetalle("SobrePedido") = False
                RowTemDetalle("Porc_Sobre_Pedido") = 0
                RowTemDetalle("id_precio") = iPrecioxCliente
                RowTemDetalle("id_empleado") = 0
                RowTemDetalle("PedidoTaller") = ""
                RowTemDetalle("costo") = CDbl(0)
                ' Fixed fiscal catalog keys are used for the freight service instead of values
                ' from the form controls.
                RowTemDetalle("c_ClaveUnidad") = "ACT"  'Agregado para Facturación Electronica
                RowTemDetalle("c_ClaveProdServ") = "72151802"  'Agregado para Facturación Electronica
                RowTemDetalle("c_Impuesto") = "002"
                RowTemDetalle("c_TipoFactor") = "Tasa"
                RowTemDetalle("c_Tasa") = CDbl(iIvaSobrePedido / 100)
                RowTemDetalle("c_ImpuestoR") = ""
                RowTemDetalle("c_TipoFactorR") = ""
                RowTemDetalle("c_TasaR") = CDbl(0)
                RowTemDetalle("TicketDscto") = ""
                RowTemDetalle("iTienePromo") = 0
                RowTemDetalle("TipoPromo") = ""
                RowTemDetalle("ClavePromo") = ""
                RowTemDetalle("OpcionPromo") = ""
                RowTemDetalle("Id_Promo") = 0
                dtDetallePedidoVta.Rows.Add(RowTemDetalle)
            End If

        End If
        ' The grid is rebound after the detail rows and the freight line have been added.
        GridArti.DataSource = dtDetallePedidoVta

        ' Promotions are only evaluated when the global flag is set. The call passes the typed
        ' quantity and the list price, not the sale price.
        If Glb_iTienePromocion > 0 Then
            Call CLI_SP_Aplicar_Promocion(Me.TxtCodigoArticulo.Text, CDbl(sCantidad), Me.cboSucursal.Text, CDbl(Me.txtPrecioLista.Text))
        End If

        ' Totals are recalculated last, so they include the freight line and any promotion rows
        ' added above.
        TotalesDocumentoVta()
        txtCantidad.Enabled = True
        TxtPrecio.Enabled = True
        TxtCodigoArticulo.Enabled = True
        'SE AÑADEN CAMPOS PARA ENCONTRAR DESCUENTOS DEL TICKET DE COMPRA
        txtTicketDscto.Clear()

        ' The entry fields are reset only after the row and the totals are done. Focus then
        ' returns to the article code for the next entry.
        resetArticulo()
        TxtCodigoArticulo.Focus()
        Exit Sub
' Error exit for the handler. It shows the runtime error text and adds nothing further.
L1:     MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")

    End Sub

#End Region

    ''' <summary>
    ''' Called for its side effects only: it appends rows and rebinds the grid. No return value is
    ''' set, so the function returns Nothing.
    ''' </summary>
    Function CLI_SP_Aplicar_Promocion(ByVal Articulo As String, ByVal Cantidad As Double, ByVal Sucursal As String, ByVal PrecioVta As Double)

        Dim cmdPromocion As System.Data.SqlClient.SqlCommand = Nothing
        Dim drPromocion As SqlClient.SqlDataReader = Nothing

        ' On failure, L0 closes an open reader and shows the error. The caller continues with
        ' totals as if nothing happened.
        On Error GoTo L0

        ' Expects the shared connection Glb_cnnServer to be open already; this function neither
        ' opens nor closes it.
        cmdPromocion = New SqlClient.SqlCommand("CLI_SP_Aplicar_Promocion", Glb_cnnServer)
        cmdPromocion.CommandType = System.Data.CommandType.StoredProcedure

        cmdPromocion.Parameters.Add("@sEmpresa", SqlDbType.NVarChar, 25)
        cmdPromocion.Parameters("@sEmpresa").Value = Glb_Id_Empresa
        cmdPromocion.Parameters("@sEmpresa").Direction = ParameterDirection.Input

        cmdPromocion.Parameters.Add("@sSucursal", SqlDbType.NVarChar, 25)
        cmdPromocion.Parameters("@sSucursal").Value = Sucursal
        cmdPromocion.Parameters("@sSucursal").Direction = ParameterDirection.Input

        cmdPromocion.Parameters.Add("@sIdCliente", SqlDbType.NVarChar, 10)
        cmdPromocion.Parameters("@sIdCliente").Value = Glb_IdCliente
        cmdPromocion.Parameters("@sIdCliente").Direction = ParameterDirection.Input

        cmdPromocion.Parameters.Add("@sArticulo", SqlDbType.NVarChar, 25)
        cmdPromocion.Parameters("@sArticulo").Value = Articulo
        cmdPromocion.Parameters("@sArticulo").Direction = ParameterDirection.Input

        cmdPromocion.Parameters.Add("@sCantidad", SqlDbType.Decimal)
        cmdPromocion.Parameters("@sCantidad").Value = Cantidad
        cmdPromocion.Parameters("@sCantidad").Direction = ParameterDirection.Input

        ' The promotion id and option come from globals set elsewhere, not from the arguments.
        cmdPromocion.Parameters.Add("@iId_Promocion", SqlDbType.Int)
        cmdPromocion.Parameters("@iId_Promocion").Value = Glb_iId_Promocion
        cmdPromocion.Parameters("@iId_Promocion").Direction = ParameterDirection.Input

        cmdPromocion.Parameters.Add("@sOpcion", SqlDbType.NVarChar, 5)
        cmdPromocion.Parameters("@sOpcion").Value = Glb_sPromoOpcion
        cmdPromocion.Parameters("@sOpcion").Direction = ParameterDirection.Input

        cmdPromocion.Parameters.Add("@dPrecioVta", SqlDbType.Money)
        cmdPromocion.Parameters("@dPrecioVta").Value = PrecioVta
        cmdPromocion.Parameters("@dPrecioVta").Direction = ParameterDirection.Input

        ' @msg is the only output. The value "SI" means the procedure has promotion rows to
        ' return.
        cmdPromocion.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        cmdPromocion.Parameters("@msg").Direction = ParameterDirection.Output

        ' The procedure runs once here to read @msg. When the answer is "SI", ExecuteReader runs
        ' it a second time with the same parameters to get the rows.
        cmdPromocion.ExecuteNonQuery()

        If cmdPromocion.Parameters("@msg").Value = "SI" Then

            drPromocion = cmdPromocion.ExecuteReader
            If drPromocion.HasRows Then
                While drPromocion.Read
                    ' Each result row becomes one detail line. It carries the promotion markers
                    ' from the procedure so promotion lines can be told apart from ordinary ones.
                    RowTemDetalle = dtDetallePedidoVta.NewRow
                    RowTemDetalle("Movimiento") = txtMovimiento.Text.Trim
                    RowTemDetalle("Division") = Trim(drPromocion("Division"))
                    RowTemDetalle("Depto") = Trim(drPromocion("Depto"))
                    RowTemDetalle("Familia") = Trim(drPromocion("Familia"))
                    RowTemDetalle("Inventariable") = Trim(drPromocion("Inventariable"))
                    RowTemDetalle("CodigoArticulo") = Trim(drPromocion("Articulo"))
                    RowTemDetalle("Descripcion") = Trim(drPromocion("Nombre"))
                    RowTemDetalle("unidadvta") = Trim(drPromocion("unidadvta"))
                    RowTemDetalle("cantidad") = CDbl(drPromocion("PromoCantidad"))
                    RowTemDetalle("cantPendiente") = CDbl(drPromocion("PromoCantPendiente"))
                    ' Disponible is set to the promotion quantity and SobrePedido to False, so
                    ' promotion lines never add freight.
                    RowTemDetalle("Disponible") = CDbl(drPromocion("PromoCantidad"))
                    RowTemDetalle("preciovta") = drPromocion("preciovta")
                    RowTemDetalle("precio") = drPromocion("preciovta")
                    RowTemDetalle("iva") = drPromocion("ivaCal")
                    RowTemDetalle("impiva") = drPromocion("impiva")
                    RowTemDetalle("importe") = drPromocion("importe")
                    RowTemDetalle("porcdscto") = CDbl(drPromocion("porcdscto"))
                    RowTemDetalle("dscto") = FormatNumber(drPromocion("dscto"), 2)
                    RowTemDetalle("ret") = CDbl(0)
                    RowTemDetalle("impret") = CDbl(0)
                    RowTemDetalle("subtotal") = FormatNumber(drPromocion("subtotal"), 2)
                    RowTemDetalle("preciolista") = FormatNumber(drPromocion("preciolista"), 2)
                    RowTemDetalle("SobrePedido") = False
                    RowTemDetalle("Porc_Sobre_Pedido") = 0
                    RowTemDetalle("id_precio") = drPromocion("id_precio")
                    RowTemDetalle("id_empleado") = 0
                    RowTemDetalle("PedidoTaller") = ""
                    RowTemDetalle("costo") = CDbl(0)

                    RowTemDetalle("c_ClaveUnidad") = Trim(drPromocion("c_ClaveUnidad"))
                    RowTemDetalle("c_ClaveProdServ") = Trim(drPromocion("c_ClaveProdServ"))
                    RowTemDetalle("c_Impuesto") = Trim(drPromocion("c_Impuesto"))
                    RowTemDetalle("c_TipoFactor") = Trim(drPromocion("c_TipoFactor"))
                    ' The tax rate arrives as a percentage in ivaCal and is stored as a fraction,
                    ' as in the main article row.
                    RowTemDetalle("c_Tasa") = CDbl(Trim(drPromocion("ivaCal"))) / 100
                    ' Retention keys are filled with fixed values, but the retention rate and
                    ' amount stay at zero.
                    RowTemDetalle("c_ImpuestoR") = "002"
                    RowTemDetalle("c_TipoFactorR") = "Tasa"
                    RowTemDetalle("c_TasaR") = CDbl(0)

                    RowTemDetalle("iTienePromo") = drPromocion("TienePromocion")
                    RowTemDetalle("TipoPromo") = drPromocion("TipoPromocion")
                    RowTemDetalle("ClavePromo") = drPromocion("ClavePromocion")
                    RowTemDetalle("OpcionPromo") = drPromocion("OpcionPromocion")
                    RowTemDetalle("Id_Promo") = drPromocion("Id_Promocion")


                    dtDetallePedidoVta.Rows.Add(RowTemDetalle)

                End While

            End If
            ' The reader is closed before leaving so the shared connection can run later commands;
            ' an open reader blocks other commands on a connection without multiple active result
            ' sets.
            drPromocion.Close()
            GridArti.DataSource = dtDetallePedidoVta
        End If
        cmdPromocion = Nothing
        Exit Function

L0:
        ' The error path also closes the reader so the shared connection is not left busy.
        If drPromocion IsNot Nothing Then drPromocion.Close()
        cmdPromocion = Nothing
        MsgBox("Error: " & Err.Description, MsgBoxStyle.Exclamation, "CLI_SP_Aplicar_Promocion")
    End Function
End Class
