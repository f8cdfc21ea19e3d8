' Handles two jobs for the indirect client invoicing form: dealing with a document picked in the
' grid, and loading a stored document back into the form's controls. When the user picks a row,
' its document number is looked up by status and type. A quotation is cancelled directly, while an
' "INDIRECTA" document opens the authorization request form so a revocation can be asked for.
' Loading runs in a fixed order: TraerDatosPedidoVenta fills the header, then calls
' RellenaGridDetalle for the lines and TraerListCFDIRelacionados for the related CFDI documents.
' All three query the shared connection Conexiones.Glb_cnnServer, filter by
' NetVariables.Glb_Id_Empresa where they filter by company, and refill the form-level tables
' dtDetallePedidoVta and dtRelCfdi.
Partial Public Class frmFact_Cli_Indirectos
    Inherits System.Windows.Forms.Form

#Region " Toolbar "

    ''' <summary>
    ''' Toolbar delete action. The selected row's status and document type decide the outcome: a
    ''' quotation is cancelled after the user confirms, an "INDIRECTA" document starts a revocation
    ''' request, and any other type does nothing.
    ''' </summary>
    Private Sub cmdEliminar_Click(sender As Object, e As System.EventArgs) Handles cmdEliminar.Click
        ' Set before any validation, so it keeps the value 4 even when the method exits early or
        ' the user declines.
        AccionPedidoVenta = 4
        Dim fila As Integer
        Dim PedidoVta As String

        ' Any runtime error below jumps to the handler, which shows Err.Description. This includes
        ' reading Index when the grid has no current row, because CurrentRow is then Nothing.
        On Error GoTo Error_Renamed
        fila = Me.Grid.CurrentRow.Index
        ' A negative index means no usable row, so the user is told to pick a valid cell and
        ' nothing else runs.
        If fila < 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        Else
            PedidoVta = Me.Grid.Rows(fila).Cells("ColVenta").Value
        End If

        Dim Estatus As String

        Dim TipoDocto As String
        ' Only elements 1, 2, 4 and 5 of the returned array are read: status, document type, and
        ' two values kept in sAutorizado and sAccion, which are declared outside this method for
        ' use elsewhere.
        Dim dEstatus() As String = Conexiones.DameEstatusPedidoVenta(PedidoVta)
        Estatus = dEstatus(1)
        TipoDocto = dEstatus(2)
        sAutorizado = dEstatus(4)
        sAccion = dEstatus(5)
        ' Comparisons are trimmed and upper-cased, so stored values with padding or mixed case
        ' still match.
        If TipoDocto.Trim.ToUpper = "COTIZACION" Then
            If Estatus.Trim.ToUpper <> "CANCELADO" Then

                ' Answering No leaves the document untouched.
                If MsgBox("Deseas Cancelar  el Documento : " & Trim(PedidoVta) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                    Exit Sub
                End If

                ' The grid is refreshed only when the cancel call returns True. On False this
                ' method shows nothing.
                If Conexiones.CLI_SP_CancelaCotizacionoFactura(PedidoVta.Trim) Then
                    MsgBox("La Cotizacion se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
                    RellenaGrid()
                End If

            Else
                If Estatus.Trim.ToUpper = "CANCELADO" Then
                    MsgBox("La Cotizacion ya ha sido  CANCELADA ", MsgBoxStyle.Exclamation, "Estatus Incorrecto")
                    Exit Sub
                Else
                    Exit Sub
                End If

            End If

        Else
            ' Any document type other than COTIZACION or INDIRECTA falls through to the end with
            ' no action.
            If TipoDocto.Trim.ToUpper = "INDIRECTA" Then
                ' A revocation request is only offered while the document is neither CANCELADO nor
                ' REVOCADO.
                If Estatus.Trim.ToUpper <> "CANCELADO" And Estatus.Trim.ToUpper <> "REVOCADO" Then
                    'Manda Solicitud de Autorizacion para Revocar


                    If Conexiones.ExisteCliSolicitudAutorizacion(PedidoVta, "INDIRECTA", "REVOCAR") Then
                        ' A pending request for the same document, table and action does not block
                        ' a new one; Yes continues and a second request can be sent.
                        If MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", vbQuestion + vbYesNo, "Solicitud de Autorizacion ") = vbNo Then
                            Exit Sub
                        End If
                    End If
                    ' Pre-fills the authorization form from the selected row and fixed values: the
                    ' action REVOCAR, the source table INDIRECTA and the approving department
                    ' ALMACEN. The dialog then records the request.
                    FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "REVOCAR"
                    FrmCliSolicitaAutorizacion.txtDocumento.Text = Me.Grid.Rows(fila).Cells("ColTipoDocto").Value
                    FrmCliSolicitaAutorizacion.txtId_Cliente.Text = Me.Grid.Rows(fila).Cells("ColCliente").Value
                    FrmCliSolicitaAutorizacion.TxtCliente.Text = Me.Grid.Rows(fila).Cells("ColNombreCliente").Value
                    FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = Me.Grid.Rows(fila).Cells("ColSucursal").Value
                    FrmCliSolicitaAutorizacion.txtTotal.Text = Me.Grid.Rows(fila).Cells("ColImporte").Value
                    FrmCliSolicitaAutorizacion.txtTabla.Text = "INDIRECTA"
                    FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "ALMACEN"
                    FrmCliSolicitaAutorizacion.txtMovimiento.Text = PedidoVta
                    FrmCliSolicitaAutorizacion.txtConcepto.Text = Me.Grid.Rows(fila).Cells("ColConcepto").Value
                    ' Request timestamp with a 24-hour clock, e.g. 05/03/2024 14:07:09.
                    FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                    FrmCliSolicitaAutorizacion.BackColor = Color.Maroon
                    FrmCliSolicitaAutorizacion.Opacity = 0.9
                    ' Shown modally; this method does not read the dialog's result and does not
                    ' refresh the grid afterwards.
                    FrmCliSolicitaAutorizacion.ShowDialog()
                Else
                    If Estatus.Trim.ToUpper = "CANCELADO" Or Estatus.Trim.ToUpper = "REVOCADO" Then
                        MsgBox("Salida de Control interno ya ha sido  REVOCADA ", MsgBoxStyle.Exclamation, "Estatus Incorrecto")
                        Exit Sub
                    Else
                        Exit Sub
                    End If

                End If

            End If

        End If
        Exit Sub
' Shared handler for every failure in the method, including errors from the status lookup and the
' cancel call.
Error_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Cancelar Cotizacion )")
    End Sub

#End Region

#Region " Trae Datos ENCABEZADO  #1 "
    ''' <summary>
    ''' Returns True only when the header query finds the document. On success it also loads the
    ''' detail lines and related CFDI documents. iOpcEx1 is reset to 0 on entry and set to 1 only on
    ''' success.
    ''' </summary>
    Function TraerDatosPedidoVenta(ByVal PedidoVenta As String) As Boolean
        On Error GoTo End_Function
        iOpcEx1 = 0

        Dim sSql As String
        sSql = ""

        ' Nullable columns are wrapped in Coalesce with fixed defaults, so the combo boxes and
        ' text boxes filled below never receive DBNull for those fields.
        sSql = sSql & " Select V.movimiento, "
        sSql = sSql & " Coalesce(Serie,'') as Serie,    "
        sSql = sSql & " Folio,    "
        sSql = sSql & " Fecha,    "
        sSql = sSql & " V.id_sucursal,    "
        sSql = sSql & " V.ID_Cliente,V.GpoCredito, "
        sSql = sSql & " V.NomFac,         "
        sSql = sSql & " V.entrecallesfac, "
        sSql = sSql & " V.ColoniaFac,     "
        sSql = sSql & " V.direccionfac,   "
        sSql = sSql & " V.ciudadfac,      "
        sSql = sSql & " V.edofac,         "
        sSql = sSql & " V.PaisFac,Coalesce(V.c_Pais,'MEX') as c_Pais, "
        sSql = sSql & " V.CPostalFac,     "
        sSql = sSql & " V.rfc,            "
        sSql = sSql & " V.NoCtaPago,      "
        sSql = sSql & " V.tipocredito,    "
        sSql = sSql & " V.tipodocto,      "
        sSql = sSql & " V.concepto,       "
        sSql = sSql & " V.Plazo,          "

        'Campos para CFDi
        sSql = sSql & " Coalesce(V.c_MetodoPago,'PPD') as c_MetodoPago,Coalesce(V.c_FormaPago,'99') as c_FormaPago, "
        sSql = sSql & " Coalesce(V.c_UsoCFDI,'P01') as c_UsoCFDI,Coalesce(V.c_Moneda,'MXN') as c_Moneda, "

        sSql = sSql & " V.tcambio,        "
        sSql = sSql & " V.fechavence,     "
        sSql = sSql & " V.Renglones,      "
        sSql = sSql & " V.Articulos,      "
        sSql = sSql & " V.Subtotal,       "
        sSql = sSql & " V.impuestoart,    "
        sSql = sSql & " V.Descuentoart,   "
        sSql = sSql & " V.neto,           "
        sSql = sSql & " V.TipoDocto,      "
        sSql = sSql & " V.Estatus,        "
        sSql = sSql & " V.Id_Vendedor,    "
        sSql = sSql & " Coalesce(V.OC,'') as OC,           "
        sSql = sSql & " Coalesce(V.Observaciones,'') as Observaciones,"
        sSql = sSql & " V.Fum,            "
        sSql = sSql & " V.id_Usuario,     "
        sSql = sSql & " Coalesce(V.iTipoEntrega,0) iTipoEntrega,     "
        ' Current client balance: the sum of SaldoDocto across the client's statement rows for the
        ' same company and currency whose status is 'ACTUALIZAD', or 0 when there are none.
        sSql = sSql & " (Select CoalEsce(Sum(d.SaldoDocto),0)  "
        sSql = sSql & " From CLI_EdoCta d where d.Id_Empresa=V.Id_Empresa and d.id_cliente = C.id_cliente "
        sSql = sSql & " And d.moneda =V.moneda and d.sEstatus='ACTUALIZAD') as saldoactual,"
        sSql = sSql & " CoalEsce(c.plazo,0) as plazocli,"
        sSql = sSql & " CoalEsce(c.limitecredito,0) as limite ,"
        sSql = sSql & " CoalEsce(c.id_precio,0) as id_precio "
        sSql = sSql & " From  Facturas V               "
        ' Inner join: a document whose client is missing from Clientes returns no row, so the
        ' function returns False.
        sSql = sSql & " Inner join Clientes C on "
        sSql = sSql & " V.id_Cliente = C.id_Cliente "
        sSql = sSql & " Where V.Id_Empresa=@Id_Empresa"
        sSql = sSql & " And V.movimiento = @Movimiento   "

        ' Appending "" turns a Nothing company id into an empty string, so the parameter always
        ' has a value.
        Dim Cmd As New SqlClient.SqlCommand(sSql, Conexiones.Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Id_Empresa", NetVariables.Glb_Id_Empresa & "")
        Cmd.Parameters.AddWithValue("@Movimiento", Trim(PedidoVenta))
        Dim dr As SqlClient.SqlDataReader
        dr = Cmd.ExecuteReader
        ' Default result, kept when the query returns no rows.
        TraerDatosPedidoVenta = False
        If dr.HasRows Then

            ' Every column is written into the controls for each row read. If several rows came
            ' back, the last one would win.
            While dr.Read

                DpFecha.Value = CDate(dr.Item("Fecha"))
                cboSucursal.Text = Trim(dr.Item("id_sucursal"))
                txtMovimiento.Text = Trim(dr.Item("Movimiento"))
                lblTipoDocto.Text = Trim(dr.Item("TipoDocto"))
                txtFolio.Text = Trim(dr.Item("Folio"))
                txtSerie.Text = dr.Item("Serie").ToString.Trim

                ' Reads the client box before the next lines overwrite it, so iCambiaCliente
                ' becomes 1 only when the previous client was "000000". It is never reset to 0
                ' here.
                If TxtCliente.Text.Trim = "000000" Then iCambiaCliente = 1

                TxtConcepto.Text = dr.Item("Concepto").ToString.Trim
                TxtCliente.Text = Trim(dr.Item("Id_Cliente"))
                TxtRfcCliente.Text = Trim(dr.Item("Rfc"))
                TxtNombreCliente.Text = Trim(dr.Item("NomFac"))
                txtObservaciones.Text = Trim(dr.Item("Observaciones"))
                txtOC.Text = Trim(dr.Item("OC"))

                txtDirCli.Text = Trim(dr.Item("DireccionFac"))
                txtCiudadCli.Text = Trim(dr.Item("CiudadFac"))
                txtEntreCallesCli.Text = Trim(dr.Item("entrecallesfac"))
                txtColoniaCli.Text = Trim(dr.Item("ColoniaFac"))
                CmbEstadocli.Text = Trim(dr.Item("edofac"))
                CboPaisCli.SelectedValue = Trim(dr.Item("c_Pais"))
                txtCPCli.Text = Trim(dr.Item("CPostalFac"))
                txtCtaBancaria.Text = Trim(dr.Item("NoCtaPago"))
                CboMetodoPago.SelectedValue = Trim(dr.Item("c_MetodoPago"))
                cboUsoCfdi.SelectedValue = Trim(dr.Item("c_UsoCFDI"))
                CboFormaPago.SelectedValue = dr.Item("c_FormaPago")
                CboMoneda.SelectedValue = Trim(dr.Item("c_Moneda"))

                txtTipoCambio.Text = Trim(dr.Item("tcambio"))
                CmbTipoVenta.Text = Trim(dr.Item("tipocredito"))

                TxtTotRenglones.Text = Trim(dr.Item("Renglones"))
                TxtTotArticulos.Text = Trim(dr.Item("Articulos"))
                TxtTotSubTotal.Text = FormatNumber(dr.Item("SubTotal"), 2)
                TxtTotImpIva.Text = FormatNumber(dr.Item("impuestoart"), 2)
                txtTotDescuentos.Text = FormatNumber(dr.Item("Descuentoart"), 2)
                txtTotImporte.Text = FormatNumber(dr.Item("neto"), 2)

                ' The vendor list is rebuilt for this client and branch before the vendor is
                ' selected, so the stored id_vendedor can match an item in the list.
                Conexiones.pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(dr.Item("Id_Sucursal")))
                CboVendedor.SelectedValue = dr.Item("id_vendedor")

                TxtSaldoCliente.Text = FormatNumber(CDbl(dr.Item("saldoactual")), 2)
                txtPlazo.Text = Trim(dr.Item("Plazo"))
                ' Val yields 0 for text that is not numeric, so a blank plazo or price list gives
                ' 0.
                Me.iPlazo = Val(dr.Item("PlazoCli"))
                Me.TxtLimiteCreditoCliente.Text = FormatCurrency(CDbl(dr.Item("limite")), 2)
                Me.iPrecioxCliente = Val(dr.Item("id_precio"))

                txtFechaVence.Text = Format(dr.Item("Fechavence"), "dd/MM/yyyy")
                ' Available credit is the limit minus the current balance. For example, a limit of
                ' 50000 and a balance of 12500.5 gives 37499.5, shown with two decimals. The
                ' result is negative when the balance exceeds the limit.
                txtSaldoDisponible.Text = FormatNumber(CDbl(dr.Item("limite") - dr.Item("saldoactual")), 2)

                ' A delivery type of 1 checks the client option and 2 checks the route-delivery
                ' option. Any other value, including the 0 that Coalesce supplies for NULL, clears
                ' both.
                If dr.Item("iTipoEntrega") = 1 Then
                    rbCliente.Checked = True
                    rbReparto.Checked = False
                ElseIf dr.Item("iTipoEntrega") = 2 Then
                    rbCliente.Checked = False
                    rbReparto.Checked = True
                Else
                    rbCliente.Checked = False
                    rbReparto.Checked = False
                End If

            End While

            ' Detail and CFDI loading receive the untrimmed PedidoVenta, while the header query
            ' used a trimmed value.
            TraerDatosPedidoVenta = True
            iOpcEx1 = 1
            RellenaGridDetalle(PedidoVenta)
            TraerListCFDIRelacionados(PedidoVenta)
        End If

        'Cierra la conexion 
        dr.Close()
        dr = Nothing
        Exit Function

' Closes the reader if it was opened, forces a False result and shows the error text.
End_Function:

        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        TraerDatosPedidoVenta = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatosPedidoVenta )")


    End Function

#End Region

#Region " Trae Datos GRID DETALLE  #2 "
    ''' <summary>
    ''' Rebuilds dtDetallePedidoVta with one row per detail line of the document, binds it to
    ''' GridArti, and puts the line count in the window title.
    ''' </summary>
    Sub RellenaGridDetalle(ByVal Movimiento As String)
        On Error GoTo End_Function
        Dim sSql As String
        sSql = "    Select fd.movimiento,fd.articulo,coalesce(a.division,' ')as division,coalesce(a.depto,' ')as depto,"
        sSql = sSql & " coalesce(a.familia,' ') as familia, "
        sSql = sSql & " fd.concepto,coalesce(a.inventariable,1 ) as inventariable, "
        sSql = sSql & " fd.unidadvta,fd.cantidad,fd.precioventa,Coalesce(fd.precio,0)precio ,Coalesce(fd.preciolista,0)preciolista,fd.importe,fd.iva,fd.impuesto,fd.porcdscto,fd.descuento,"
        sSql = sSql & " fd.subtotal,coalesce(fd.precionormal,0) as precionormal, coalesce(fd.Id_Precio,0) as Id_Precio, "
        sSql = sSql & " fd.id_empleado_comision, "

        '11092020
        sSql = sSql & " coalesce(fd.PedidoTaller,'') as PedidoTaller, "

        '25/11/2014 error de sobreventa: salia mas de lo maximo permitido, se usa fd.porc_sobre_pedido en lugar de a.porc_sobre_pedido
        sSql = sSql & " fd.sobrepedido, fd.porc_sobre_pedido,"
        ' Disponible is the branch store's stock minus quantities still in capture on workshop
        ' orders and on quotations at the same branch. For example, stock 10 with 3 on workshop
        ' orders and 2 on quotes gives 5. A captured quotation's own lines are included in that
        ' subtraction.
        sSql = sSql & " coalesce((Select existencia from existencias e inner join Gob_Rel_DirEmpSuc s"
        sSql = sSql & " on e.id_empresa=s.id_empresa and e.tienda=s.clave "
        sSql = sSql & " where e.id_empresa=fd.id_empresa and s.id_sucursal=fd.id_sucursal and e.articulo=fd.articulo),0)  " '<<--- EXISTENCIA EN EL INVENTARIO
        sSql = sSql & " -("           '<<---*** CORRECCION VERIFICADO
        sSql = sSql & " coalesce((select  SUM(PEDIDA) from pedidosTallerdet d"
        sSql = sSql & " inner join pedidosTaller p on d.pedido=p.pedido "
        'Dejo del estatus solo las cotizaciones por que eso no afecta en ningun nada    
        sSql = sSql & " where tipo in('COTIZACION','ACOND','TALLER') AND P.estatus ='Captura' and d.Articulo=fd.articulo"
        sSql = sSql & " and p.id_empresa=fd.id_empresa and p.id_sucursal =fd.id_sucursal ),0) "
        sSql = sSql & " +"
        sSql = sSql & " Coalesce((select  SUM(D.CANTIDAD) from FacturasDet d"
        sSql = sSql & " inner join Facturas F on F.movimiento=d.movimiento"
        sSql = sSql & " where tipodocto ='COTIZACION'"
        sSql = sSql & " AND F.estatus ='CAPTURA' AND d.Articulo=fd.articulo"
        sSql = sSql & " and F.id_empresa=Fd.id_empresa and F.id_sucursal =fd.id_sucursal ),0)"
        sSql = sSql & " ) as Disponible ,"

        'Campos para CFDI
        sSql = sSql & " coalesce(fd.c_ClaveUnidad,'') as c_ClaveUnidad,"
        sSql = sSql & " coalesce(fd.c_ClaveProdServ,'') as c_ClaveProdServ,"
        sSql = sSql & " coalesce(fd.c_Impuesto,'') as c_Impuesto,"
        sSql = sSql & " coalesce(fd.c_TipoFactor,'') as c_TipoFactor,"
        ' Retention and retention amount come back as constant 0.
        sSql = sSql & " coalesce(fd.c_Tasa,0) as c_Tasa ,0 retencion ,0 impretencion "
        sSql = sSql & " from facturasdet fd left join"
        ' Left join: lines whose article is missing from alm.Articulos still load, with blank
        ' classification fields and inventariable defaulting to 1.
        sSql = sSql & " alm.Articulos a on fd.articulo=a.articulo "
        sSql = sSql & " where movimiento =@Movimiento"
        sSql = sSql & " and fd.id_empresa = @Id_Empresa"

        Dim Cmd As New SqlClient.SqlCommand(sSql, Conexiones.Glb_cnnServer)
        ' If() turns a Nothing document number into an empty string, which matches no lines.
        Cmd.Parameters.AddWithValue("@Movimiento", If(Movimiento, ""))
        Cmd.Parameters.AddWithValue("@Id_Empresa", NetVariables.Glb_Id_Empresa & "")
        Dim dr As SqlClient.SqlDataReader
        dr = Cmd.ExecuteReader
        Dim i As Integer = 0

        Cursor = Cursors.WaitCursor
        ' Cleared before reading, so a document with no lines leaves an empty table bound to the
        ' grid.
        dtDetallePedidoVta.Rows.Clear()
        If dr.HasRows Then

            While dr.Read

                RowTemDetalle = dtDetallePedidoVta.NewRow
                RowTemDetalle("movimiento") = Trim(dr.Item("movimiento"))
                RowTemDetalle("Division") = dr.Item("Division").ToString.Trim
                RowTemDetalle("Depto") = dr.Item("Depto").ToString.Trim
                RowTemDetalle("Familia") = dr.Item("Familia").ToString.Trim
                RowTemDetalle("Inventariable") = dr.Item("Inventariable")
                RowTemDetalle("SobrePedido") = dr.Item("SobrePedido")
                RowTemDetalle("Porc_Sobre_Pedido") = dr.Item("porc_sobre_pedido")
                RowTemDetalle("CodigoArticulo") = Trim(dr.Item("articulo"))
                RowTemDetalle("Descripcion") = dr.Item("concepto").ToString.Trim
                RowTemDetalle("unidadvta") = Trim(dr.Item("unidadvta"))
                RowTemDetalle("Cantidad") = dr.Item("cantidad")
                ' Pending quantity always starts at 0 when a line is loaded.
                RowTemDetalle("CantPendiente") = 0

                ' Non-inventory articles take their own ordered quantity as available, so stock
                ' never limits them.
                If dr.Item("Inventariable") = 0 Then
                    RowTemDetalle("Disponible") = dr.Item("cantidad")
                Else
                    RowTemDetalle("Disponible") = dr.Item("Disponible")
                End If


                RowTemDetalle("preciovta") = Trim(dr.Item("precioventa"))
                RowTemDetalle("precio") = Trim(dr.Item("precio"))
                RowTemDetalle("iva") = dr.Item("iva")
                RowTemDetalle("impiva") = dr.Item("impuesto")
                RowTemDetalle("importe") = dr.Item("importe")

                RowTemDetalle("porcdscto") = dr.Item("porcdscto")
                RowTemDetalle("dscto") = dr.Item("descuento")
                RowTemDetalle("ret") = dr.Item("retencion")
                RowTemDetalle("impret") = dr.Item("impretencion")

                RowTemDetalle("subtotal") = dr.Item("subtotal")

                RowTemDetalle("preciolista") = dr.Item("preciolista")

                RowTemDetalle("id_precio") = dr.Item("Id_Precio")
                RowTemDetalle("id_empleado") = dr.Item("id_empleado_comision")

                '11092020
                RowTemDetalle("PedidoTaller") = dr.Item("PedidoTaller")

                'Campos para CFDI
                RowTemDetalle("c_ClaveUnidad") = dr.Item("c_ClaveUnidad")
                RowTemDetalle("c_ClaveProdServ") = dr.Item("c_ClaveProdServ")
                RowTemDetalle("c_Impuesto") = dr.Item("c_Impuesto")
                RowTemDetalle("c_TipoFactor") = dr.Item("c_TipoFactor")
                RowTemDetalle("c_Tasa") = dr.Item("c_Tasa")
                ' Retention factor and rate are fixed at 0, in line with the zero retention
                ' columns above.
                RowTemDetalle("c_TipoFactorR") = 0
                RowTemDetalle("c_TasaR") = 0


                dtDetallePedidoVta.Rows.Add(RowTemDetalle)

            End While

        End If
        Cursor = Cursors.Default
        GridArti.DataSource = dtDetallePedidoVta
        i = dtDetallePedidoVta.Rows.Count

        ' The progress bar is filled and the title shows the count, e.g. "(3) Renglones".
        Barra.Value = Me.Barra.Maximum
        Me.Text = My.Application.Info.ProductName & " (" & i & ") Renglones "

        'Cierra la conexion 
        dr.Close()
        dr = Nothing
        Exit Sub


' Restores the normal cursor, which was set to the wait cursor before the rows were read, then
' shows the error text.
End_Function:
        Cursor = Cursors.Default
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGridDetalle )")

    End Sub

#End Region

#Region " Documentos CFDI Relacionados  "
    'Documentos CFDI Relacionados
    Sub TraerListCFDIRelacionados(ByVal Movimiento As String)
        ' Fills the related-documents list for the given document from Cli_CFDI_Relacionados. The
        ' list shows each related document key and uses its UUID as the value.
        On Error GoTo End_Function

        Dim sSql As String
        sSql = "  Select Cve_Documento,Cve_Documento_Rel,UUID_Rel "
        sSql = sSql & " FROM Cli_CFDI_Relacionados   "
        ' Filtered by document key only, with no company condition.
        sSql = sSql & " where Cve_Documento =@Movimiento"

        Dim Cmd As New SqlClient.SqlCommand(sSql, Conexiones.Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Movimiento", If(Movimiento, ""))
        Dim dr As SqlClient.SqlDataReader
        dr = Cmd.ExecuteReader


        ' Cleared first, so the table never keeps rows left over from a previously loaded
        ' document.
        dtRelCfdi.Rows.Clear()
        If dr.HasRows Then

            While dr.Read

                Dim RowTem As DataRow = dtRelCfdi.NewRow()

                RowTem("Cve_Documento") = dr.Item("Cve_Documento")

                RowTem("Cve_Documento_Rel") = dr.Item("Cve_Documento_Rel")
                RowTem("UUID_Rel") = dr.Item("UUID_Rel")

                dtRelCfdi.Rows.Add(RowTem)

            End While

            ' Bound only when rows exist. Otherwise the list's DataSource is set to Nothing, so it
            ' shows nothing.
            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
            listCfdiRelacionados.ValueMember = "UUID_Rel"


        Else
            listCfdiRelacionados.DataSource = Nothing
        End If

        'Cierra la conexion 
        dr.Close()
        dr = Nothing
        Exit Sub

' Restores the default cursor and shows the error text.
End_Function:
        Cursor = Cursors.Default
        dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerListCFDIRelacionados )")

    End Sub
    'Documentos CFDI Relacionados

#End Region

End Class
