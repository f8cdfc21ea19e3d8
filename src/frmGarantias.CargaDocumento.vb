' Loads one saved sales document, keyed by its movimiento, into this form. TraerDatosPedidoVenta
' reads the Facturas header together with its customer from Clientes and fills the header,
' customer, tax-code and total fields. Only when that header is found does it call
' RellenaGridDetalle, which fills dtDetallePedidoVta for GridArti, and then
' TraerListCFDIRelacionados, which fills dtRelCfdi for listCfdiRelacionados. All three run their
' queries on the shared Glb_cnnServer connection. Each one reports errors in a message box after
' closing its reader.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class frmGarantias
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True when at least one Facturas row joined to its customer matches the trimmed
    ''' movement, and False when none matches or any step fails.
    ''' </summary>
    Public Function TraerDatosPedidoVenta(ByVal PedidoVenta As String) As Boolean
        On Error GoTo OEt

        ' iOpcEx1 is reset here and set back to 1 only after a header row has been loaded, so it
        ' stays 0 when the lookup finds nothing or fails.
        iOpcEx1 = 0

        Dim miComd As SqlCommand
        Dim xSQL As String = ""

        xSQL = xSQL & " Select V.movimiento, "
        xSQL = xSQL & " Coalesce(Serie,'') as Serie,    "
        xSQL = xSQL & " Folio,    "
        xSQL = xSQL & " Fecha,    "
        xSQL = xSQL & " V.id_sucursal,    "
        xSQL = xSQL & " V.ID_Cliente,V.GpoCredito, "
        xSQL = xSQL & " V.NomFac,         "
        xSQL = xSQL & " V.entrecallesfac, "
        xSQL = xSQL & " V.ColoniaFac,     "
        xSQL = xSQL & " V.direccionfac,   "
        xSQL = xSQL & " V.ciudadfac,      "
        xSQL = xSQL & " V.edofac,         "
        ' Null catalog codes in this and the following Coalesce calls fall back to fixed codes, so
        ' the combo SelectedValue assignments below always receive a non-null value.
        xSQL = xSQL & " V.PaisFac,Coalesce(V.c_Pais,'MEX') as c_Pais, "
        xSQL = xSQL & " V.CPostalFac,     "
        xSQL = xSQL & " V.rfc,            "
        xSQL = xSQL & " V.NoCtaPago,      "

        xSQL = xSQL & " V.tipocredito,    "
        xSQL = xSQL & " V.tipodocto,      "
        xSQL = xSQL & " V.concepto,       "
        xSQL = xSQL & " V.Plazo,          "
        xSQL = xSQL & " Coalesce(V.c_MetodoPago,'PPD') as c_MetodoPago,Coalesce(V.c_FormaPago,'99') as c_FormaPago, "
        xSQL = xSQL & " Coalesce(V.c_UsoCFDI,'P01') as c_UsoCFDI,Coalesce(V.c_Moneda,'MXN') as c_Moneda, "
        xSQL = xSQL & " V.tcambio,        "
        xSQL = xSQL & " V.fechavence,     "
        xSQL = xSQL & " V.Renglones,      "
        xSQL = xSQL & " V.Articulos,      "
        xSQL = xSQL & " V.Subtotal,       "
        xSQL = xSQL & " V.impuestoart,    "
        xSQL = xSQL & " V.Descuentoart,   "
        xSQL = xSQL & " V.neto,           "
        xSQL = xSQL & " V.TipoDocto,      "
        xSQL = xSQL & " V.Estatus,        "
        xSQL = xSQL & " V.Id_Vendedor,    "
        xSQL = xSQL & " Coalesce(V.OC,'') as OC,           "
        xSQL = xSQL & " Coalesce(V.Observaciones,'') as Observaciones,"
        xSQL = xSQL & " V.Fum,            "
        xSQL = xSQL & " V.id_Usuario,     "
        ' saldoactual adds up SaldoDocto for this customer, counting only documents in the same
        ' currency as this document with sEstatus 'ACTUALIZAD'. It is 0 when no such rows exist,
        ' so the later arithmetic never sees a null.
        xSQL = xSQL & " (Select CoalEsce(Sum(d.SaldoDocto),0)  "
        xSQL = xSQL & " From CLI_EdoCta d where d.id_cliente = C.id_cliente "
        xSQL = xSQL & " And d.moneda =V.moneda and d.sEstatus='ACTUALIZAD') as saldoactual,"
        ' The customer's plazo, credit limit and price list fall back to 0 when null, which the
        ' Val and CDbl conversions below depend on.
        xSQL = xSQL & " CoalEsce(c.plazo,0) as plazocli,"
        xSQL = xSQL & " CoalEsce(c.limitecredito,0) as limite ,"
        xSQL = xSQL & " CoalEsce(c.id_precio,0) as id_precio "
        xSQL = xSQL & " From  Facturas V, Clientes C               "
        xSQL = xSQL & " Where V.id_Cliente = C.id_Cliente "



        xSQL = xSQL & " And movimiento = @Movimiento   "

        miComd = New SqlCommand(xSQL, Glb_cnnServer)
        miComd.Parameters.AddWithValue("@Movimiento", Trim(PedidoVenta))
        Dim miLector As SqlDataReader = miComd.ExecuteReader
        ' Default result. It stays False when the reader returns no rows.
        TraerDatosPedidoVenta = False
        If miLector.HasRows = True Then
            ' If several rows matched, each iteration overwrites the controls, so the values from
            ' the last row are the ones that remain.
            While miLector.Read
                DpFecha.Value = CDate(miLector.Item("Fecha"))
                cboSucursal.Text = Trim(miLector.Item("id_sucursal"))
                txtMovimiento.Text = Trim(miLector.Item("Movimiento"))
                lblTipoDocto.Text = Trim(miLector.Item("TipoDocto"))
                txtFolio.Text = Trim(miLector.Item("Folio"))
                txtSerie.Text = miLector.Item("Serie").ToString.Trim
                ' This test runs before TxtCliente is overwritten a few lines below, so it checks
                ' the customer that was on screen before loading. It only ever sets iCambiaCliente
                ' to 1 and never resets it.
                If TxtCliente.Text.Trim = "000000" Then
                    iCambiaCliente = 1
                End If
                TxtConcepto.Text = miLector.Item("Concepto").ToString.Trim
                TxtCliente.Text = Trim(miLector.Item("Id_Cliente"))
                TxtRfcCliente.Text = Trim(miLector.Item("Rfc"))
                TxtNombreCliente.Text = Trim(miLector.Item("NomFac"))
                txtObservaciones.Text = Trim(miLector.Item("Observaciones"))
                txtDirCli.Text = Trim(miLector.Item("DireccionFac"))
                txtCiudadCli.Text = Trim(miLector.Item("CiudadFac"))
                txtEntreCallesCli.Text = Trim(miLector.Item("entrecallesfac"))
                txtColoniaCli.Text = Trim(miLector.Item("ColoniaFac"))
                CmbEstadocli.Text = Trim(miLector.Item("edofac"))
                CboPaisCli.SelectedValue = Trim(miLector.Item("c_Pais"))
                txtCPCli.Text = Trim(miLector.Item("CPostalFac"))

                txtCtaBancaria.Text = Trim(miLector.Item("NoCtaPago"))
                CboMetodoPago.SelectedValue = Trim(miLector.Item("c_MetodoPago"))
                cboUsoCfdi.SelectedValue = Trim(miLector.Item("c_UsoCFDI"))
                ' Unlike the other combos, the form-of-payment code is assigned without Trim.
                CboFormaPago.SelectedValue = miLector.Item("c_FormaPago")
                CboMoneda.SelectedValue = Trim(miLector.Item("c_Moneda"))
                txtTipoCambio.Text = Trim(miLector.Item("tcambio"))

                CmbTipoVenta.Text = Trim(miLector.Item("tipocredito"))

                TxtTotRenglones.Text = Trim(miLector.Item("Renglones"))
                TxtTotArticulos.Text = Trim(miLector.Item("Articulos"))
                TxtTotSubTotal.Text = FormatNumber(miLector.Item("SubTotal"), 2)
                TxtTotImpIva.Text = FormatNumber(miLector.Item("impuestoart"), 2)
                txtTotDescuentos.Text = FormatNumber(miLector.Item("Descuentoart"), 2)
                txtTotImporte.Text = FormatNumber(miLector.Item("neto"), 2)

                ' The salesperson combo is refilled for the newly loaded customer before its
                ' SelectedValue is set, so the stored id_vendedor can be matched against the
                ' refreshed list.
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), "")
                CboVendedor.SelectedValue = miLector.Item("id_vendedor")
                TxtSaldoCliente.Text = FormatNumber(CDbl(miLector.Item("saldoactual")), 2)


                ' txtPlazo shows the document's own term, while iPlazo receives the customer's
                ' default term from Clientes.
                txtPlazo.Text = Trim(miLector.Item("Plazo"))
                iPlazo = Val(miLector.Item("PlazoCli"))
                TxtLimiteCreditoCliente.Text = FormatCurrency(CDbl(miLector.Item("limite")), 2)
                ' iPrecioxCliente holds the customer's price-list id, or 0 when none is set.
                iPrecioxCliente = Val(miLector.Item("id_precio"))
                txtFechaVence.Text = Format(miLector.Item("Fechavence"), "dd/MM/yyyy")
                ' Available credit is the limit minus the current balance. For example, limite
                ' 50000 and saldoactual 12500.5 display as 37,500.50, and the result goes negative
                ' when the balance exceeds the limit.
                txtSaldoDisponible.Text = FormatNumber(CDbl(miLector.Item("limite") - miLector.Item("saldoactual")), 2)
            End While
            ' The result is set only after the loop has finished without raising an error.
            TraerDatosPedidoVenta = True

            iOpcEx1 = 1
            ' The detail and related-CFDI loads receive the untrimmed argument, whereas the header
            ' query used the trimmed value.
            RellenaGridDetalle(PedidoVenta)
            TraerListCFDIRelacionados(PedidoVenta)
        End If
        miLector.Close()
        miLector = Nothing

        Exit Function

OEt:
        ' The handler closes the reader if it was opened, forces a False result and shows the
        ' error text with the method name as the caption.
        If miLector IsNot Nothing Then miLector.Close()
        miLector = Nothing
        TraerDatosPedidoVenta = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatosPedidoVenta )")

    End Function
    ''' <summary>
    ''' Rebuilds dtDetallePedidoVta from the document's FacturasDet lines and binds it to GridArti,
    ''' then shows the line count in the window title.
    ''' </summary>
    Public Sub RellenaGridDetalle(ByVal Movimiento As String)
        On Error GoTo OEt
        Dim miComd As SqlCommand
        Dim xSQL As String = ""
        xSQL = "    Select fd.movimiento,fd.articulo,coalesce(a.division,' ')as division,coalesce(a.depto,' ')as depto,"
        xSQL = xSQL & " coalesce(a.familia,' ') as familia,  fd.concepto,coalesce(a.inventariable,1 ) as inventariable, "
        xSQL = xSQL & " fd.unidadvta,fd.cantidad,fd.precioventa,fd.importe,fd.iva,fd.impuesto,fd.porcdscto,fd.descuento,"
        xSQL = xSQL & " fd.subtotal,coalesce(fd.precionormal,0) as precionormal, coalesce(fd.Id_Precio,0) as Id_Precio, "
        xSQL = xSQL & " fd.id_empleado_comision, "
        xSQL = xSQL & " coalesce(fd.PedidoTaller,'') as PedidoTaller, "
        xSQL = xSQL & " fd.sobrepedido, fd.porc_sobre_pedido,"
        ' Disponible is the stock in the store that matches the line's branch, minus quantities
        ' held by workshop orders in 'Captura' and by quotation documents in 'CAPTURA' for the
        ' same article. For example, a stock of 10 with 3 held by workshop orders and 2 by
        ' quotations gives 5.
        xSQL = xSQL & " coalesce((Select existencia from existencias e inner join sucursales s"
        xSQL = xSQL & " on e.id_empresa=s.id_empresa and e.tienda=s.clave "
        xSQL = xSQL & " where e.id_empresa=fd.id_empresa and s.id_sucursal=fd.id_sucursal and e.articulo=fd.articulo),0)  "
        xSQL = xSQL & " -("
        xSQL = xSQL & " coalesce((select  SUM(PEDIDA) from pedidosTallerdet d"
        xSQL = xSQL & " inner join pedidosTaller p on d.pedido=p.pedido "
        xSQL = xSQL & " where tipo in('COTIZACION','ACOND','TALLER') AND P.estatus ='Captura' and d.Articulo=fd.articulo"
        xSQL = xSQL & " and p.id_empresa=fd.id_empresa and p.id_sucursal =fd.id_sucursal ),0) "
        xSQL = xSQL & " +"
        xSQL = xSQL & " Coalesce((select  SUM(D.CANTIDAD) from FacturasDet d"
        xSQL = xSQL & " inner join Facturas F on F.movimiento=d.movimiento"
        xSQL = xSQL & " where tipodocto ='COTIZACION'"
        xSQL = xSQL & " AND F.estatus ='CAPTURA' AND d.Articulo=fd.articulo"
        xSQL = xSQL & " and F.id_empresa=Fd.id_empresa and F.id_sucursal =fd.id_sucursal ),0)"
        xSQL = xSQL & " ) as Disponible ,"
        xSQL = xSQL & " coalesce(fd.c_ClaveUnidad,'') as c_ClaveUnidad,"
        xSQL = xSQL & " coalesce(fd.c_ClaveProdServ,'') as c_ClaveProdServ,"
        xSQL = xSQL & " coalesce(fd.c_Impuesto,'') as c_Impuesto,"
        xSQL = xSQL & " coalesce(fd.c_TipoFactor,'') as c_TipoFactor,"
        xSQL = xSQL & " coalesce(fd.c_Tasa,0) as c_Tasa"
        xSQL = xSQL & " from facturasdet fd left join"
        xSQL = xSQL & " articulos a on fd.articulo=a.articulo "
        xSQL = xSQL & " where movimiento = @Movimiento"
        ' Because this filter is applied to the left-joined articulos table in WHERE, any line
        ' without an articulos row for the current company is left out of the result.
        xSQL = xSQL & " and a.id_empresa = @IdEmpresa"
        miComd = New SqlCommand(xSQL, Glb_cnnServer)
        miComd.Parameters.AddWithValue("@Movimiento", If(Movimiento, ""))
        miComd.Parameters.AddWithValue("@IdEmpresa", Glb_Id_Empresa & "")
        Dim miLector As SqlDataReader = miComd.ExecuteReader
        Dim Cont As Integer = 0

        Cursor = Cursors.WaitCursor
        ' Existing rows are cleared first, so each call replaces the grid contents rather than
        ' appending to them.
        dtDetallePedidoVta.Rows.Clear()


        If miLector.HasRows = True Then
            While miLector.Read
                ' RowTemDetalle is a shared form field that is reassigned to a new row on every
                ' iteration.
                RowTemDetalle = dtDetallePedidoVta.NewRow
                RowTemDetalle("movimiento") = Trim(miLector.Item("movimiento"))
                RowTemDetalle("Division") = miLector.Item("Division").ToString.Trim
                RowTemDetalle("Depto") = miLector.Item("Depto").ToString.Trim
                RowTemDetalle("Familia") = miLector.Item("Familia").ToString.Trim
                RowTemDetalle("Inventariable") = miLector.Item("Inventariable")
                RowTemDetalle("SobrePedido") = miLector.Item("SobrePedido")
                RowTemDetalle("Porc_Sobre_Pedido") = miLector.Item("porc_sobre_pedido")
                RowTemDetalle("CodigoArticulo") = Trim(miLector.Item("articulo"))
                RowTemDetalle("Descripcion") = miLector.Item("concepto").ToString.Trim
                RowTemDetalle("unidadvta") = Trim(miLector.Item("unidadvta"))
                RowTemDetalle("cantidad") = miLector.Item("cantidad")
                ' For non-inventory articles, availability is simply the line quantity, so the
                ' stock-based Disponible is ignored for them.
                If miLector.Item("Inventariable") = 0 Then
                    RowTemDetalle("Disponible") = miLector.Item("cantidad")
                Else
                    RowTemDetalle("Disponible") = miLector.Item("Disponible")
                End If

                RowTemDetalle("preciovta") = Trim(miLector.Item("precioventa"))
                RowTemDetalle("iva") = miLector.Item("iva")
                RowTemDetalle("impiva") = miLector.Item("impuesto")
                RowTemDetalle("importe") = miLector.Item("importe")
                RowTemDetalle("porcdscto") = miLector.Item("porcdscto")
                RowTemDetalle("dscto") = miLector.Item("descuento")
                RowTemDetalle("subtotal") = miLector.Item("subtotal")

                RowTemDetalle("preciolista") = miLector.Item("precionormal")
                RowTemDetalle("id_precio") = miLector.Item("Id_Precio")
                RowTemDetalle("id_empleado") = miLector.Item("id_empleado_comision")
                RowTemDetalle("PedidoTaller") = miLector.Item("PedidoTaller")

                RowTemDetalle("c_ClaveUnidad") = miLector.Item("c_ClaveUnidad")
                RowTemDetalle("c_ClaveProdServ") = miLector.Item("c_ClaveProdServ")
                RowTemDetalle("c_Impuesto") = miLector.Item("c_Impuesto")
                RowTemDetalle("c_TipoFactor") = miLector.Item("c_TipoFactor")
                RowTemDetalle("c_Tasa") = miLector.Item("c_Tasa")

                dtDetallePedidoVta.Rows.Add(RowTemDetalle)
            End While
        End If
        Cursor = Cursors.Default
        GridArti.DataSource = dtDetallePedidoVta

        Cont = dtDetallePedidoVta.Rows.Count
        ' The progress bar is set to full once loading completes, whether or not any rows were
        ' read.
        Barra.Value = Barra.Maximum
        Me.Text = My.Application.Info.ProductName & " (" & Cont & ") Renglones "
        miLector.Close()
        miLector = Nothing
        Exit Sub

OEt:
        Cursor = Cursors.Default
        If miLector IsNot Nothing Then miLector.Close()
        miLector = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGridDetalle )")

    End Sub

    ''' <summary>
    ''' Reloads the CFDI relations stored for the movement into dtRelCfdi and binds them to
    ''' listCfdiRelacionados.
    ''' </summary>
    Public Sub TraerListCFDIRelacionados(ByVal Movimiento As String)
        On Error GoTo OEt
        Dim miComd As SqlCommand
        Dim xSQL As String = ""
        xSQL = "  Select Cve_Documento,Cve_Documento_Rel,UUID_Rel "
        xSQL = xSQL & " FROM Cli_CFDI_Relacionados   "
        xSQL = xSQL & " where Cve_Documento = @Movimiento"

        miComd = New SqlCommand(xSQL, Glb_cnnServer)
        miComd.Parameters.AddWithValue("@Movimiento", If(Movimiento, ""))
        Dim miLector As SqlDataReader = miComd.ExecuteReader

        ' The table is cleared even when no rows come back, so relations from a previously loaded
        ' document do not carry over.
        dtRelCfdi.Rows.Clear()

        If miLector.HasRows = True Then


            While miLector.Read
                Dim RowTem As DataRow

                RowTem = dtRelCfdi.NewRow
                RowTem("Cve_Documento") = miLector.Item("Cve_Documento")
                RowTem("Cve_Documento_Rel") = miLector.Item("Cve_Documento_Rel")
                RowTem("UUID_Rel") = miLector.Item("UUID_Rel")
                dtRelCfdi.Rows.Add(RowTem)
            End While
            ' The data source is assigned before DisplayMember and ValueMember. The list shows the
            ' related document key and uses the related UUID as its value.
            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
            listCfdiRelacionados.ValueMember = "UUID_Rel"
        Else
            ' With no relations, the list is unbound so that it appears empty.
            listCfdiRelacionados.DataSource = Nothing
        End If

        miLector.Close()
        miLector = Nothing
        Exit Sub

' On error, the reader is closed if it exists and the message names this method, but the list
' binding is left as it was.
OEt:
        Cursor = Cursors.Default
        If miLector IsNot Nothing Then miLector.Close()
        miLector = Nothing

        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerListCFDIRelacionados )")
    End Sub

End Class
