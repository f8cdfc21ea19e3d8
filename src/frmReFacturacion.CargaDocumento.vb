' Loads an existing re-invoice document into the form for viewing, and handles cancelling it or
' asking for its revocation. Consulting builds a key from the selected row's movement plus client
' and passes it to TraerDatosPedidoVenta, which fills the header controls and then uses the same
' key to call RellenaGridDetalle and TraerListCFDIRelacionados. All three queries run on the
' shared Glb_cnnServer connection. The header reader is still open while the two nested queries
' execute. The cancel path reads the document status first and acts only on documents whose type
' is REFACTURA.
Imports System.Data.SqlClient
Imports PuppeteerSharp
Imports PuppeteerSharp.Media
Imports System.ComponentModel

Partial Public Class frmReFacturacion
    Inherits System.Windows.Forms.Form

    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click

        ' Only an empty grid is caught here; with rows present, CurrentCell is assumed to be set.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If


        ' Mode 3 marks the form as consulting; the cancel handler sets 4 instead.
        Me.AccionPedidoVenta = 3

        ' The key concatenates the trimmed movement and client, e.g. movement "F001 " and client
        ' "C10" give "F001C10". This matches the SQL expression rtrim(movimiento) +
        ' rtrim(id_cliente) in the header, detail and related-CFDI queries.
        Cve_DoctoReFact = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString) & Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString)
        MovimientoRefact = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString)

        ' The controls are locked and the tabs reset only after the data loaded. A False result
        ' covers both "no row" and a query error, which has already shown its own message.
        If TraerDatosPedidoVenta(Cve_DoctoReFact) Then
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()

            ResetTABS()

            Me.Text = My.Application.Info.ProductName & " ( Consultando DOCUMENTO )"
        Else
            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If
    End Sub


    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        Dim sMovimiento As String, iPos As Integer, sEstatus As String
        Dim sTipoMovimiento As String

        ' The mode is set before any validation, so it stays 4 even if the handler exits early.
        AccionPedidoVenta = 4

        ' Every runtime error below, including a missing CurrentRow or a status array that is too
        ' short, jumps to ErrorCancelar.
        On Error GoTo ErrorCancelar

        iPos = Grid.CurrentRow.Index
        If iPos < 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        sMovimiento = CStr(Grid.Rows(iPos).Cells("ColVenta").Value)

        ' Positions 1, 2, 4 and 5 of the returned array are read. It must hold at least six
        ' elements or the error handler fires.
        Dim Vec() As String
        Vec = DameEstatusPedidoVenta(sMovimiento)
        sEstatus = Vec(1)
        sTipoMovimiento = Vec(2)
        ' sAutorizado and sAccion are class-level fields, so this click also changes state other
        ' code on the form can read.
        sAutorizado = Vec(4)
        sAccion = Vec(5)

        ' Documents of any other type leave silently without a message.
        If sTipoMovimiento.Trim.ToUpper <> "REFACTURA" Then
            Exit Sub
        End If

        ' A document still in CAPTURA is cancelled directly after a Yes/No confirmation. The grid
        ' is reloaded only when the cancel call reports success.
        If sEstatus.Trim.ToUpper = "CAPTURA" Then
            If MsgBox("Deseas Cancelar  el Documento : " & Trim(sMovimiento) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = MsgBoxResult.No Then
                Exit Sub
            End If
            If CLI_SP_CancelaReFacturaCaptura(sMovimiento.Trim) = True Then
                MsgBox("La Refactua se elimino satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
                RellenaGrid()
            End If

        ElseIf sEstatus.Trim.ToUpper = "CANCELADO" Then
            MsgBox("La Cotizacion ya ha sido  CANCELADA ", MsgBoxStyle.Exclamation, "Estatus Incorrecto")
        ElseIf sEstatus.Trim.ToUpper = "ACTUALIZAD" And Not sEstatus.Trim.ToUpper = "REVOCADO" Then
            ' A pending request for the same movement is not blocked; the user may confirm sending
            ' a duplicate.
            If ExisteCliSolicitudAutorizacion(sMovimiento, "FACTURAS", "REVOCAR") Then
                If MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud de Autorizacion ") = MsgBoxResult.No Then Exit Sub
            End If
            ' The request form is filled from the selected grid row's cells, so the grid must
            ' expose every named column. A missing one raises an error into the handler.
            FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "REVOCAR"
            FrmCliSolicitaAutorizacion.txtDocumento.Text = CStr(Grid.Rows(iPos).Cells("ColTipoDocto").Value)
            FrmCliSolicitaAutorizacion.txtId_Cliente.Text = CStr(Grid.Rows(iPos).Cells("ColCliente").Value)
            FrmCliSolicitaAutorizacion.TxtCliente.Text = CStr(Grid.Rows(iPos).Cells("ColNombreCliente").Value)
            FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = CStr(Grid.Rows(iPos).Cells("ColSucursal").Value)
            FrmCliSolicitaAutorizacion.txtTotal.Text = CStr(Grid.Rows(iPos).Cells("ColImporte").Value)
            FrmCliSolicitaAutorizacion.txtTabla.Text = "FACTURAS"
            FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "ALMACEN"
            FrmCliSolicitaAutorizacion.txtMovimiento.Text = sMovimiento
            FrmCliSolicitaAutorizacion.txtConcepto.Text = CStr(Grid.Rows(iPos).Cells("ColConcepto").Value)
            ' The request timestamp uses day/month/year with 24-hour time.
            FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
            FrmCliSolicitaAutorizacion.BackColor = Color.Maroon
            FrmCliSolicitaAutorizacion.Opacity = 0.9
            ' Shown modally; the grid is not refreshed after the dialog closes.
            FrmCliSolicitaAutorizacion.ShowDialog()

        ElseIf sEstatus.Trim.ToUpper = "CANCELADO" Or sEstatus.Trim.ToUpper = "REVOCADO" Then
            MsgBox("La Factura ya ha sido  REVOCADA ", MsgBoxStyle.Exclamation, "Estatus Incorrecto")
        End If
        ' Keeps the normal path from falling through into the error handler.
        Exit Sub

ErrorCancelar:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Cancelar Cotizacion )")
    End Sub


    ''' <summary>
    ''' Returns True when at least one header row matches the movement+client key, and sets iOpcEx1
    ''' to 1 on that path. On no match or on error it returns False with iOpcEx1 left at 0.
    ''' </summary>
    Public Function TraerDatosPedidoVenta(ByVal Cve_DoctoReFact As String) As Boolean
        Dim sSql As String
        Dim Dr As SqlClient.SqlDataReader
        Dim cmd As SqlClient.SqlCommand

        On Error GoTo ErrorConsultando

        iOpcEx1 = 0

        sSql = ""

        ' The header query joins Facturas with Clientes. Coalesce supplies fixed defaults when
        ' series, country, payment method, payment form, CFDI use, currency, OC or notes are null,
        ' so the combo and text assignments below never receive DBNull for those fields.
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
        ' The current balance sums SaldoDocto over the client's statement rows in the document's
        ' currency with status ACTUALIZAD. It yields 0 when there are none.
        sSql = sSql & " (Select CoalEsce(Sum(d.SaldoDocto),0)  "
        sSql = sSql & " From CLI_EdoCta d where d.id_cliente = C.id_cliente "
        sSql = sSql & " And d.moneda =V.moneda and d.sEstatus='ACTUALIZAD') as saldoactual,"
        sSql = sSql & " CoalEsce(c.plazo,0) as plazocli,"
        sSql = sSql & " CoalEsce(c.limitecredito,0) as limite ,"
        sSql = sSql & " CoalEsce(c.id_precio,0) as id_precio "
        sSql = sSql & " From  Facturas V, Clientes C               "
        sSql = sSql & " Where V.id_Cliente = C.id_Cliente "
        sSql = sSql & " And rtrim(movimiento) + rtrim(V.id_Cliente)  = @Cve_DoctoReFact   "

        cmd = New SqlClient.SqlCommand(sSql, Glb_cnnServer)
        ' The key is passed as a parameter rather than concatenated into the SQL text.
        cmd.Parameters.AddWithValue("@Cve_DoctoReFact", Trim(Cve_DoctoReFact))
        Dr = cmd.ExecuteReader

        ' The default result is False, so an empty reader leaves the function returning False.
        TraerDatosPedidoVenta = False

        If Dr.HasRows = True Then
            ' If several rows match, each pass overwrites the same controls and the last row wins.
            While Dr.Read
                DpFecha.Value = CDate(Dr("Fecha"))
                cboSucursal.Text = Trim(Dr("id_sucursal"))
                txtMovimiento.Text = Trim(Dr("Movimiento"))
                txtFolio.Text = Trim(Dr("Folio"))
                txtSerie.Text = Dr.Item("Serie").ToString.Trim
                ' This tests the client box before it is overwritten below, so it looks at the
                ' previously loaded client, not the one being read. The flag is only ever set
                ' here, never cleared.
                If TxtCliente.Text.Trim = "000000" Then
                    iCambiaCliente = 1
                End If
                TxtConcepto.Text = Dr.Item("Concepto").ToString.Trim
                TxtCliente.Text = Trim(Dr("Id_Cliente"))

                TxtRfcCliente.Text = Trim(Dr("Rfc"))
                TxtNombreCliente.Text = Trim(Dr("NomFac"))

                txtObservaciones.Text = Trim(Dr("Observaciones"))
                txtDirCli.Text = Trim(Dr("DireccionFac"))
                txtCiudadCli.Text = Trim(Dr("CiudadFac"))
                txtEntreCallesCli.Text = Trim(Dr("entrecallesfac"))

                txtColoniaCli.Text = Trim(Dr("ColoniaFac"))

                CmbEstadocli.Text = Trim(Dr("edofac"))

                CboPaisCli.SelectedValue = Trim(Dr("c_Pais"))
                txtCPCli.Text = Trim(Dr("CPostalFac"))


                txtCtaBancaria.Text = Trim(Dr("NoCtaPago"))

                CboMetodoPago.SelectedValue = Trim(Dr("c_MetodoPago"))
                cboUsoCfdi.SelectedValue = Trim(Dr("c_UsoCFDI"))
                ' The payment-form value is assigned untrimmed, unlike the other combo values.
                CboFormaPago.SelectedValue = Dr.Item("c_FormaPago")

                CboMoneda.Text = Trim(Dr("c_Moneda"))
                txtTipoCambio.Text = Trim(Dr("tcambio"))
                CmbTipoVenta.Text = Trim(Dr("tipocredito"))

                TxtTotRenglones.Text = Trim(Dr("Renglones"))
                TxtTotArticulos.Text = Trim(Dr("Articulos"))
                TxtTotSubTotal.Text = FormatNumber(Dr.Item("SubTotal"), 2)
                TxtTotImpIva.Text = FormatNumber(Dr.Item("impuestoart"), 2)
                txtTotDescuentos.Text = FormatNumber(Dr.Item("Descuentoart"), 2)
                txtTotImporte.Text = FormatNumber(Dr.Item("neto"), 2)

                ' The vendor list is refilled for this client and branch before selecting the
                ' vendor, because SelectedValue only takes effect if the value is among the loaded
                ' items.
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(Dr("id_sucursal")))
                CboVendedor.SelectedValue = Dr.Item("id_vendedor")

                TxtSaldoCliente.Text = FormatNumber(CDbl(Dr("saldoactual")), 2)
                txtPlazo.Text = Trim(Dr("Plazo"))
                ' Val tolerates non-numeric text, giving 0 instead of raising.
                iPlazo = CInt(Val(Dr.Item("PlazoCli")))
                TxtLimiteCreditoCliente.Text = FormatCurrency(CDbl(Dr.Item("limite")), 2)
                iPrecioxCliente = CInt(Val(Dr.Item("id_precio")))
                ' The due date is shown as dd/MM/yyyy. The available balance that follows is limit
                ' minus current balance, e.g. 50000 - 12500.5 = 37,499.50, and goes negative when
                ' the client is over its limit.
                txtFechaVence.Text = Format(Dr.Item("Fechavence"), "dd/MM/yyyy")
                ' Agregando Saldo Disponible
                txtSaldoDisponible.Text = FormatNumber(CDbl(Dr.Item("limite") - Dr.Item("saldoactual")), 2)
            End While
            TraerDatosPedidoVenta = True
            iOpcEx1 = 1


            ' The detail lines and related CFDI load with the same concatenated key while this
            ' reader is still open on the shared connection.
            RellenaGridDetalle(Cve_DoctoReFact)


            Call TraerListCFDIRelacionados(Cve_DoctoReFact)

        End If
        Dr.Close()
        Dr = Nothing
        Exit Function

' Closes the reader if it is open and forces a False result, so callers treat an error like a
' missing document.
ErrorConsultando:
        If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        Dr = Nothing
        TraerDatosPedidoVenta = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatosPedidoVenta )")
    End Function


    ''' <summary>
    ''' Receives the movement+client key and lets a subquery resolve it back to the stored movement.
    ''' A missing document falls back to an empty string. A key matching more than one Facturas row
    ''' makes the subquery fail and lands in the handler.
    ''' </summary>
    Public Sub RellenaGridDetalle(ByVal Movimiento As String)
        Dim sSql As String
        Dim Dr As SqlClient.SqlDataReader
        Dim cmd As SqlClient.SqlCommand, Conta As Integer

        On Error GoTo ErrorLeyendo

        sSql = "  Select fd.movimiento,fd.articulo,coalesce(a.division,' ')as division,coalesce(a.depto,' ')as depto,"
        sSql = sSql & " coalesce(a.familia,' ') as familia,  fd.concepto,coalesce(a.inventariable,1 ) as inventariable, "
        sSql = sSql & " fd.unidadvta, fd.cantidad, fd.precioventa, fd.importe, fd.iva, fd.impuesto, fd.porcdscto, fd.descuento,"
        sSql = sSql & " fd.subtotal,coalesce(fd.precionormal,0) as precionormal, coalesce(fd.Id_Precio,0) as Id_Precio, "
        sSql = sSql & " fd.id_empleado_comision, "
        sSql = sSql & " coalesce(fd.PedidoTaller,'') as PedidoTaller, "
        sSql = sSql & " fd.sobrepedido, fd.porc_sobre_pedido,"

        sSql = sSql & " coalesce(fd.c_ClaveUnidad,'') as c_ClaveUnidad,"
        sSql = sSql & " coalesce(fd.c_ClaveProdServ,'') as c_ClaveProdServ,"
        sSql = sSql & " coalesce(fd.c_Impuesto,'') as c_Impuesto,"
        sSql = sSql & " coalesce(fd.c_TipoFactor,'') as c_TipoFactor,"
        sSql = sSql & " coalesce(fd.c_Tasa,0) as c_Tasa"

        sSql = sSql & " from Facturasdet fd "
        ' The left join keeps lines whose article is not in the catalog. Their division,
        ' department and family become a blank and inventariable becomes 1.
        sSql = sSql & " left join Articulos a on fd.articulo=a.articulo and fd.id_empresa=a.id_empresa "
        sSql = sSql & " where fd.movimiento =Coalesce((Select rtrim(Movimiento)  From Facturas F  Where rtrim(F.Movimiento) + rtrim(F.Id_Cliente) =@Movimiento),'')"

        cmd = New SqlClient.SqlCommand(sSql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Movimiento", Movimiento)
        Dr = cmd.ExecuteReader

        Conta = 0
        Me.Cursor = Cursors.WaitCursor
        ' The table is cleared first so reloading a document replaces the lines instead of
        ' appending them.
        dtDetallePedidoVta.Rows.Clear()
        If Dr.HasRows = True Then
            While Dr.Read
                ' RowTemDetalle is a class-level field reused for each new row.
                RowTemDetalle = dtDetallePedidoVta.NewRow
                RowTemDetalle("movimiento") = Trim(Dr("movimiento"))
                RowTemDetalle("Division") = Dr.Item("Division").ToString.Trim
                RowTemDetalle("Depto") = Dr.Item("Depto").ToString.Trim
                RowTemDetalle("Familia") = Dr.Item("Familia").ToString.Trim
                RowTemDetalle("Inventariable") = Dr.Item("Inventariable")
                RowTemDetalle("SobrePedido") = Dr.Item("SobrePedido")
                RowTemDetalle("Porc_Sobre_Pedido") = Dr.Item("porc_sobre_pedido")
                RowTemDetalle("CodigoArticulo") = Trim(Dr("articulo"))
                RowTemDetalle("Descripcion") = Dr.Item("concepto").ToString.Trim

                RowTemDetalle("unidadvta") = Trim(Dr("unidadvta"))


                RowTemDetalle("cantidad") = Dr.Item("cantidad")
                ' Disponible starts equal to the invoiced quantity.
                RowTemDetalle("Disponible") = Dr.Item("cantidad")


                ' The price is stored as trimmed text, leaving the conversion to the column's type
                ' to the DataTable.
                RowTemDetalle("preciovta") = Trim(Dr("precioventa"))


                RowTemDetalle("iva") = Dr.Item("iva")
                RowTemDetalle("impiva") = Dr.Item("impuesto")
                RowTemDetalle("importe") = Dr.Item("importe")
                RowTemDetalle("porcdscto") = Dr.Item("porcdscto")
                RowTemDetalle("dscto") = Dr.Item("descuento")

                RowTemDetalle("subtotal") = Dr.Item("subtotal")
                RowTemDetalle("preciolista") = Dr.Item("precionormal")
                RowTemDetalle("id_precio") = Dr.Item("Id_Precio")
                RowTemDetalle("id_empleado") = Dr.Item("id_empleado_comision")
                RowTemDetalle("PedidoTaller") = Dr.Item("PedidoTaller")
                RowTemDetalle("c_ClaveUnidad") = Dr.Item("c_ClaveUnidad")

                RowTemDetalle("c_ClaveProdServ") = Dr.Item("c_ClaveProdServ")
                RowTemDetalle("c_Impuesto") = Dr.Item("c_Impuesto")
                RowTemDetalle("c_TipoFactor") = Dr.Item("c_TipoFactor")
                RowTemDetalle("c_Tasa") = Dr.Item("c_Tasa")

                dtDetallePedidoVta.Rows.Add(RowTemDetalle)
            End While
        End If
        Me.Cursor = Cursors.Default

        ' Rebinding after the fill shows the refreshed table even when it ended up empty.
        GridArti.DataSource = dtDetallePedidoVta

        Conta = dtDetallePedidoVta.Rows.Count
        Barra.Value = Barra.Maximum
        ' The title shows the line count, but cmdConsultar replaces it right after
        ' TraerDatosPedidoVenta returns.
        Me.Text = My.Application.Info.ProductName & " (" & Conta & ") Renglones "
        Dr.Close()
        Dr = Nothing
        Exit Sub

' Restores the cursor, which may still be the wait cursor if the error hit inside the read loop.
ErrorLeyendo:
        Me.Cursor = Cursors.Default
        If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        Dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGridDetalle )")
    End Sub

    ''' <summary>
    ''' Fills the related-invoice fields for the given key. The inner join drops relations whose
    ''' related document has no CLI_EdoCta row. With several relations the text boxes keep the last
    ''' one read. dtRelCfdi is cleared here but not refilled.
    ''' </summary>
    Public Sub TraerListCFDIRelacionados(ByVal Movimiento As String)

        Dim sSql As String
        Dim Dr As SqlClient.SqlDataReader
        Dim cmd As SqlClient.SqlCommand

        On Error GoTo ErrorLeyendo

        sSql = "  Select R.Cve_Documento,R.Cve_Documento_Rel,R.UUID_Rel , Coalesce(C.SerieFiscal,'') as Serie,C.Numero as Folio"
        sSql = sSql & " FROM Cli_CFDI_Relacionados  R Inner join CLI_EdoCta C on R.Cve_Documento_Rel= C.Cve_Documento "
        sSql = sSql & " where R.Cve_Documento =@Movimiento"

        cmd = New SqlClient.SqlCommand(sSql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Movimiento", Movimiento)
        Dr = cmd.ExecuteReader

        dtRelCfdi.Rows.Clear()
        If Dr.HasRows = True Then
            While Dr.Read
                txtMovimientoFactura.Text = Trim(Dr("Cve_Documento_Rel"))
                txtUUIDFact.Text = Trim(Dr("UUID_Rel"))
                txtSerieFactura.Text = Dr.Item("Serie")
                txtFolioFactura.Text = Dr.Item("Folio")
            End While
        Else
            ' With no relation the four fields are blanked, so values from a previously consulted
            ' document do not remain.
            txtMovimientoFactura.Text = ""
            txtUUIDFact.Text = ""
            txtSerieFactura.Text = ""
            txtFolioFactura.Text = ""
        End If
        Dr.Close()
        Dr = Nothing
        Exit Sub
ErrorLeyendo:
        ' Same cleanup as the other readers: reset the cursor, close any open reader and report
        ' the error text.
        Me.Cursor = Cursors.Default
        If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        Dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerListCFDIRelacionados )")
    End Sub

End Class
