' Loads one sales document, keyed by its movimiento, into the form: header, customer and credit
' figures, totals, the line-item grid and the list of related CFDI documents.
' TraerDatosPedidoVenta runs the header query and, only when a row is found, calls
' RellenaGridDetalle and then TraerListCFDIRelacionados with the same key. All three run
' parameterized queries on the shared Glb_cnnServer connection and read the results with a
' SqlDataReader. Each method has its own On Error handler that closes its reader and shows the
' error text in a message box titled with the method name, so a failure in a called method does
' not reach its caller.
Imports System.Data.SqlClient

Partial Public Class frmSGE
    Inherits System.Windows.Forms.Form

#Region "Datos Generales"

    ''' <summary>
    ''' Returns True and sets iOpcEx1 to 1 only when the query matches at least one row. Otherwise
    ''' it returns False and leaves iOpcEx1 at 0. If several rows match, the controls end up holding
    ''' the last row read.
    ''' </summary>
    Public Function TraerDatosPedidoVenta(ByVal PedidoVenta As String) As Boolean
        On Error GoTo ErrorAlTraerDatos
        ' Reset first so the flag stays 0 when no row is found or an error occurs.
        iOpcEx1 = 0

        Dim Snapshot As String = ""

        Snapshot = Snapshot + " Select V.movimiento, "
        Snapshot = Snapshot + " Coalesce(Serie,'') as Serie,    "
        Snapshot = Snapshot + " Folio,    "
        Snapshot = Snapshot + " Fecha,    "
        Snapshot = Snapshot + " V.id_sucursal,    "
        Snapshot = Snapshot + " V.ID_Cliente,V.GpoCredito, "
        Snapshot = Snapshot + " V.NomFac,         "
        Snapshot = Snapshot + " V.entrecallesfac, "
        Snapshot = Snapshot + " V.ColoniaFac,     "
        Snapshot = Snapshot + " V.direccionfac,   "
        Snapshot = Snapshot + " V.ciudadfac,      "
        Snapshot = Snapshot + " V.edofac,         "
        ' The Coalesce defaults (MEX, PPD, 99, P01, MXN) give the combo boxes below a value to
        ' select even when the document left these SAT codes null.
        Snapshot = Snapshot + " V.PaisFac,Coalesce(V.c_Pais,'MEX') as c_Pais, "
        Snapshot = Snapshot + " V.CPostalFac,     "
        Snapshot = Snapshot + " V.rfc,            "
        Snapshot = Snapshot + " V.NoCtaPago,      "
        Snapshot = Snapshot + " V.tipocredito,    "
        Snapshot = Snapshot + " V.tipodocto,      "
        Snapshot = Snapshot + " V.concepto,       "
        Snapshot = Snapshot + " V.Plazo,          "
        Snapshot = Snapshot + " Coalesce(V.c_MetodoPago,'PPD') as c_MetodoPago,Coalesce(V.c_FormaPago,'99') as c_FormaPago, "
        Snapshot = Snapshot + " Coalesce(V.c_UsoCFDI,'P01') as c_UsoCFDI,Coalesce(V.c_Moneda,'MXN') as c_Moneda, "
        Snapshot = Snapshot + " V.tcambio,        "
        Snapshot = Snapshot + " V.fechavence,     "
        Snapshot = Snapshot + " V.Renglones,      "
        Snapshot = Snapshot + " V.Articulos,      "
        Snapshot = Snapshot + " V.Subtotal,       "
        Snapshot = Snapshot + " V.impuestoart,    "
        Snapshot = Snapshot + " V.Descuentoart,   "
        Snapshot = Snapshot + " V.neto,           "
        Snapshot = Snapshot + " V.TipoDocto,      "
        Snapshot = Snapshot + " V.Estatus,        "
        Snapshot = Snapshot + " V.Id_Vendedor,    "
        Snapshot = Snapshot + " Coalesce(V.OC,'') as OC,           "
        Snapshot = Snapshot + " Coalesce(V.Observaciones,'') as Observaciones,"
        Snapshot = Snapshot + " V.Fum,            "
        Snapshot = Snapshot + " V.id_Usuario,     "
        ' Current balance is the sum of SaldoDocto over the customer's statement entries in the
        ' document's currency with sEstatus 'ACTUALIZAD', or 0 when none exist. For example,
        ' entries of 1000 and 250.50 give 1250.50.
        Snapshot = Snapshot + " (Select CoalEsce(Sum(d.SaldoDocto),0)  "
        Snapshot = Snapshot + " From CLI_EdoCta d where d.id_cliente = C.id_cliente "
        Snapshot = Snapshot + " And d.moneda =V.moneda and d.sEstatus='ACTUALIZAD') as saldoactual,"
        Snapshot = Snapshot + " CoalEsce(c.plazo,0) as plazocli,"
        Snapshot = Snapshot + " CoalEsce(c.limitecredito,0) as limite ,"
        Snapshot = Snapshot + " CoalEsce(c.id_precio,0) as id_precio "
        ' This implicit inner join with Clientes means a document whose customer is missing from
        ' Clientes returns no row, so the function returns False.
        Snapshot = Snapshot + " From  Facturas V, Clientes C               "
        Snapshot = Snapshot + " Where V.id_Cliente = C.id_Cliente "
        Snapshot = Snapshot + " And movimiento = @PedidoVenta   "

        Dim Cmd As New SqlCommand(Snapshot, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@PedidoVenta", Trim(PedidoVenta))
        Dim Tabla As SqlDataReader = Cmd.ExecuteReader
        TraerDatosPedidoVenta = False
        If Tabla.HasRows Then
            Do While Tabla.Read
                DpFecha.Value = Tabla("Fecha")
                cboSucursal.Text = Trim(Tabla("id_sucursal"))
                txtMovimiento.Text = Trim(Tabla("Movimiento"))
                lblTipoDocto.Text = Trim(Tabla("TipoDocto"))
                txtFolio.Text = Trim(Tabla("Folio"))
                txtSerie.Text = Tabla("Serie").ToString.Trim
                If TxtCliente.Text.Trim = "000000" Then
                    iCambiaCliente = 1
                End If
                TxtConcepto.Text = Tabla("Concepto").ToString.Trim
                TxtCliente.Text = Trim(Tabla("Id_Cliente"))
                TxtRfcCliente.Text = Trim(Tabla("Rfc"))
                TxtNombreCliente.Text = Trim(Tabla("NomFac"))
                txtObservaciones.Text = Trim(Tabla("Observaciones"))
                txtDirCli.Text = Trim(Tabla("DireccionFac"))
                txtCiudadCli.Text = Trim(Tabla("CiudadFac"))
                txtEntreCallesCli.Text = Trim(Tabla("entrecallesfac"))
                txtColoniaCli.Text = Trim(Tabla("ColoniaFac"))
                CmbEstadocli.Text = Trim(Tabla("edofac"))
                CboPaisCli.SelectedValue = Trim(Tabla("c_Pais"))
                txtCPCli.Text = Trim(Tabla("CPostalFac"))
                txtCtaBancaria.Text = Trim(Tabla("NoCtaPago"))
                CboMetodoPago.SelectedValue = Trim(Tabla("c_MetodoPago"))
                cboUsoCfdi.SelectedValue = Trim(Tabla("c_UsoCFDI"))
                ' Unlike the neighbouring combos, the payment-form value is assigned without Trim,
                ' so it must match the combo's values as stored.
                CboFormaPago.SelectedValue = Tabla("c_FormaPago")
                CboMoneda.SelectedValue = Trim(Tabla("c_Moneda"))
                txtTipoCambio.Text = Trim(Tabla("tcambio"))
                CmbTipoVenta.Text = Trim(Tabla("tipocredito"))
                TxtTotRenglones.Text = Trim(Tabla("Renglones"))
                TxtTotArticulos.Text = Trim(Tabla("Articulos"))
                TxtTotSubTotal.Text = FormatNumber(Tabla("SubTotal"), 2)
                TxtTotImpIva.Text = FormatNumber(Tabla("impuestoart"), 2)
                txtTotDescuentos.Text = FormatNumber(Tabla("Descuentoart"), 2)
                txtTotImporte.Text = FormatNumber(Tabla("neto"), 2)
                ' The vendor list is refilled for the customer just loaded before its
                ' SelectedValue is set. Selecting first would find no matching item.
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), "")
                CboVendedor.SelectedValue = Tabla("id_vendedor")
                TxtSaldoCliente.Text = FormatNumber(CDbl(Tabla("saldoactual")), 2)
                txtPlazo.Text = Trim(Tabla("Plazo"))
                iPlazo = Val(Tabla("PlazoCli"))
                TxtLimiteCreditoCliente.Text = FormatCurrency(CDbl(Tabla("limite")), 2)
                iPrecioxCliente = Val(Tabla("id_precio"))
                txtFechaVence.Text = Format(Tabla("Fechavence"), "dd/MM/yyyy")
                ' Available credit is limit minus current balance. For example, a limit of 50000
                ' and a balance of 12500.75 show 37,499.25. The result is negative when the
                ' balance exceeds the limit.
                txtSaldoDisponible.Text = FormatNumber(CDbl(Tabla("limite") - Tabla("saldoactual")), 2)
            Loop
            ' Detail and related-CFDI loading happen only after a row was found. They receive the
            ' untrimmed PedidoVenta argument, while the header query used a trimmed copy.
            TraerDatosPedidoVenta = True
            iOpcEx1 = 1
            Call RellenaGridDetalle(PedidoVenta)
            Call TraerListCFDIRelacionados(PedidoVenta)
        End If
        Tabla.Close()
        Tabla = Nothing
        Exit Function
' An error while filling controls can leave some of them already updated with the new document's
' values while the function reports False.
ErrorAlTraerDatos:
        If Tabla IsNot Nothing Then Tabla.Close()
        Tabla = Nothing
        TraerDatosPedidoVenta = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( " & "TraerDatosPedidoVenta" & " )")
    End Function

#End Region

#Region "Detalle Movimiento"

    ''' <summary>
    ''' Replaces the rows of dtDetallePedidoVta with the lines of the given movement for the current
    ''' company, binds the grid to it and shows the row count in the form title.
    ''' </summary>
    Public Sub RellenaGridDetalle(ByVal Movimiento As String)
        On Error GoTo ErrorAlTraerDatos
        Dim Snapshot As String = ""
        Snapshot = Snapshot + "    Select fd.movimiento,fd.articulo,coalesce(a.division,' ')as division,coalesce(a.depto,' ')as depto,"
        Snapshot = Snapshot + " coalesce(a.familia,' ') as familia,  fd.concepto,coalesce(a.inventariable,1 ) as inventariable, "
        Snapshot = Snapshot + " fd.unidadvta,fd.cantidad,fd.precioventa,fd.importe,fd.iva,fd.impuesto,fd.porcdscto,fd.descuento,"
        Snapshot = Snapshot + " fd.subtotal,coalesce(fd.precionormal,0) as precionormal, coalesce(fd.Id_Precio,0) as Id_Precio, "
        Snapshot = Snapshot + " fd.id_empleado_comision, "
        Snapshot = Snapshot + " coalesce(fd.PedidoTaller,'') as PedidoTaller, "
        Snapshot = Snapshot + " fd.sobrepedido, fd.porc_sobre_pedido,"
        ' Disponible is the stock of the article in the store linked to the line's branch, minus
        ' pending quantities. Those are quantities in workshop orders in 'Captura' (types
        ' COTIZACION, ACOND, TALLER) plus quantities in quotations in 'CAPTURA', all for the same
        ' company and branch. For example, stock 20, workshop orders 3 and quotations 5 give 12.
        Snapshot = Snapshot + " coalesce((Select existencia from existencias e inner join sucursales s"
        Snapshot = Snapshot + " on e.id_empresa=s.id_empresa and e.tienda=s.clave "
        Snapshot = Snapshot + " where e.id_empresa=fd.id_empresa and s.id_sucursal=fd.id_sucursal and e.articulo=fd.articulo),0)  "
        Snapshot = Snapshot + " -("
        Snapshot = Snapshot + " coalesce((select  SUM(PEDIDA) from pedidosTallerdet d"
        Snapshot = Snapshot + " inner join pedidosTaller p on d.pedido=p.pedido "
        Snapshot = Snapshot + " where tipo in('COTIZACION','ACOND','TALLER') AND P.estatus ='Captura' and d.Articulo=fd.articulo"
        Snapshot = Snapshot + " and p.id_empresa=fd.id_empresa and p.id_sucursal =fd.id_sucursal ),0) "
        Snapshot = Snapshot + " +"
        Snapshot = Snapshot + " Coalesce((select  SUM(D.CANTIDAD) from FacturasDet d"
        Snapshot = Snapshot + " inner join Facturas F on F.movimiento=d.movimiento"
        Snapshot = Snapshot + " where tipodocto ='COTIZACION'"
        Snapshot = Snapshot + " AND F.estatus ='CAPTURA' AND d.Articulo=fd.articulo"
        Snapshot = Snapshot + " and F.id_empresa=Fd.id_empresa and F.id_sucursal =fd.id_sucursal ),0)"
        Snapshot = Snapshot + " ) as Disponible ,"
        Snapshot = Snapshot + " coalesce(fd.c_ClaveUnidad,'') as c_ClaveUnidad,"
        Snapshot = Snapshot + " coalesce(fd.c_ClaveProdServ,'') as c_ClaveProdServ,"
        Snapshot = Snapshot + " coalesce(fd.c_Impuesto,'') as c_Impuesto,"
        Snapshot = Snapshot + " coalesce(fd.c_TipoFactor,'') as c_TipoFactor,"
        Snapshot = Snapshot + " coalesce(fd.c_Tasa,0) as c_Tasa"
        ' The left join keeps lines whose article is not in alm.Articulos. Those lines get blank
        ' division, department and family, and Inventariable defaults to 1.
        Snapshot = Snapshot + " from facturasdet fd left join"
        Snapshot = Snapshot + " alm.Articulos a on fd.articulo=a.articulo "
        Snapshot = Snapshot + " where movimiento = @Movimiento"
        Snapshot = Snapshot + " and fd.id_empresa = @Empresa"

        Dim Cmd As New SqlCommand(Snapshot, Glb_cnnServer)
        ' The parameters are given "" instead of Nothing, since a parameter whose value is Nothing
        ' is not sent and the query would fail for lack of a value.
        Cmd.Parameters.AddWithValue("@Movimiento", If(Movimiento, ""))
        Cmd.Parameters.AddWithValue("@Empresa", If(Glb_Id_Empresa, ""))
        Dim Tabla As SqlDataReader = Cmd.ExecuteReader
        Dim rowCount As Integer = 0

        Cursor = Cursors.WaitCursor
        ' The table is cleared before reading, so reloading a document does not add its lines
        ' again, and a movement with no lines leaves an empty grid.
        dtDetallePedidoVta.Rows.Clear()
        If Tabla.HasRows Then
            Do While Tabla.Read
                RowTemDetalle = dtDetallePedidoVta.NewRow
                RowTemDetalle("movimiento") = Trim(Tabla("movimiento"))
                RowTemDetalle("Division") = Tabla("Division").ToString.Trim
                RowTemDetalle("Depto") = Tabla("Depto").ToString.Trim
                RowTemDetalle("Familia") = Tabla("Familia").ToString.Trim
                RowTemDetalle("Inventariable") = Tabla("Inventariable")
                RowTemDetalle("SobrePedido") = Tabla("SobrePedido")
                RowTemDetalle("Porc_Sobre_Pedido") = Tabla("porc_sobre_pedido")
                RowTemDetalle("CodigoArticulo") = Trim(Tabla("articulo"))
                RowTemDetalle("Descripcion") = Tabla("concepto").ToString.Trim
                RowTemDetalle("unidadvta") = Trim(Tabla("unidadvta"))
                RowTemDetalle("cantidad") = Tabla("cantidad")
                ' Non-inventory lines show as available exactly the quantity requested. A service
                ' line for 2 units shows 2, so it never appears short of stock.
                If Tabla("Inventariable") = 0 Then
                    RowTemDetalle("Disponible") = Tabla("cantidad")
                Else
                    RowTemDetalle("Disponible") = Tabla("Disponible")
                End If

                RowTemDetalle("preciovta") = Trim(Tabla("precioventa"))
                RowTemDetalle("iva") = Tabla("iva")
                RowTemDetalle("impiva") = Tabla("impuesto")
                RowTemDetalle("importe") = Tabla("importe")
                RowTemDetalle("porcdscto") = Tabla("porcdscto")
                RowTemDetalle("dscto") = Tabla("descuento")
                RowTemDetalle("subtotal") = Tabla("subtotal")
                RowTemDetalle("preciolista") = Tabla("precionormal")
                RowTemDetalle("id_precio") = Tabla("Id_Precio")
                RowTemDetalle("id_empleado") = Tabla("id_empleado_comision")
                RowTemDetalle("PedidoTaller") = Tabla("PedidoTaller")
                RowTemDetalle("c_ClaveUnidad") = Tabla("c_ClaveUnidad")
                RowTemDetalle("c_ClaveProdServ") = Tabla("c_ClaveProdServ")
                RowTemDetalle("c_Impuesto") = Tabla("c_Impuesto")
                RowTemDetalle("c_TipoFactor") = Tabla("c_TipoFactor")
                RowTemDetalle("c_Tasa") = Tabla("c_Tasa")
                dtDetallePedidoVta.Rows.Add(RowTemDetalle)
            Loop
        End If

        Cursor = Cursors.Default
        ' The grid is bound once all rows are added. The title then shows, for example,
        ' "ProductName (3) Renglones" for three lines.
        GridArti.DataSource = dtDetallePedidoVta
        rowCount = dtDetallePedidoVta.Rows.Count
        ' The progress bar is set straight to its maximum, since no intermediate progress is
        ' reported.
        Barra.Value = Barra.Maximum
        Me.Text = My.Application.Info.ProductName & " (" & rowCount & ")" & " Renglones "
        Tabla.Close()
        Tabla = Nothing
        Exit Sub
ErrorAlTraerDatos:
        Cursor = Cursors.Default
        If Tabla IsNot Nothing Then Tabla.Close()
        Tabla = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( " & "RellenaGridDetalle" & " )")
    End Sub

    ''' <summary>
    ''' Fills dtRelCfdi with the documents related to the given movement and binds the list to show
    ''' each related document key, with its UUID as the value.
    ''' </summary>
    Sub TraerListCFDIRelacionados(ByVal Movimiento As String)
        On Error GoTo ErrorAlTraerDatos
        Dim Snapshot As String = ""

        Snapshot = Snapshot + "  Select Cve_Documento,Cve_Documento_Rel,UUID_Rel "
        Snapshot = Snapshot + " FROM Cli_CFDI_Relacionados   "
        Snapshot = Snapshot + " where Cve_Documento = @Movimiento"

        Dim Cmd As New SqlCommand(Snapshot, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Movimiento", If(Movimiento, ""))
        Dim Tabla As SqlDataReader = Cmd.ExecuteReader

        ' Clearing first keeps relations from a previously loaded document out of the list.
        dtRelCfdi.Rows.Clear()

        If Tabla.HasRows Then
            While Tabla.Read
                Dim row As DataRow = dtRelCfdi.NewRow()
                row("Cve_Documento") = Tabla("Cve_Documento")
                row("Cve_Documento_Rel") = Tabla("Cve_Documento_Rel")
                row("UUID_Rel") = Tabla("UUID_Rel")
                dtRelCfdi.Rows.Add(row)
            End While
            ' DataSource is set before DisplayMember and ValueMember, so the list shows the
            ' related document key and returns UUID_Rel as SelectedValue.
            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
            listCfdiRelacionados.ValueMember = "UUID_Rel"
        Else
            ' With no relations the list is unbound rather than bound to the now-empty table.
            listCfdiRelacionados.DataSource = Nothing
        End If
        Tabla.Close()
        Tabla = Nothing
        Exit Sub
' The handler also resets the cursor, which has no visible effect here because this method never
' changes it.
ErrorAlTraerDatos:
        Cursor = Cursors.Default
        If Tabla IsNot Nothing Then Tabla.Close()
        Tabla = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( " & "TraerListCFDIRelacionados" & " )")
    End Sub

#End Region

End Class
