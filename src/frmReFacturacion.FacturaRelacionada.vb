' Lets the user pick an earlier invoice to relate to the current one, then copies that invoice's
' header and customer credit data into the form. The button handler checks that a customer is
' entered and opens the selection dialog, which hands back its choice through the globals
' Glb_sUUIDRel and Glb_sCveDocumentoFacturaRel. The handler stores the choice as the single row of
' dtRelCfdi, puts the document key in txtMovimientoFactura and calls CargaFactura. CargaFactura
' reads that key, fills the controls, sets iOpcEx1 and loads the detail grid.
Partial Public Class frmReFacturacion
    Inherits System.Windows.Forms.Form

    Public Sub CargaFactura()
        ' Any runtime error jumps to the handler at the end, which closes the reader if it is open
        ' and shows the error description.
        On Error GoTo Err_Carga_Pedido
        ' iOpcEx1 stays 0 unless at least one header row is read, so it tells whether the lookup
        ' found the invoice.
        iOpcEx1 = 0
        Dim sSql As String = ""
        Dim tEncabezado As SqlClient.SqlDataReader

        ' Coalesce gives defaults when values are missing: for example, a customer with no
        ' c_MetodoPago gets 'PPD' and one with no c_UsoCFDI gets 'P01'. saldoactual adds up the
        ' customer's account-statement balances with status 'ACTUALIZAD' in the invoice's
        ' currency, and is 0 when there are none.
        sSql = sSql + " Select V.movimiento, " _
                    + " Coalesce(SerieFiscal,'') as SerieFiscal,    " _
                    + " Folio,    " _
                    + " Fecha,    " _
                    + " V.id_sucursal,    " _
                    + " V.ID_Cliente,V.GpoCredito, " _
                    + " V.NomFac,         " _
                    + " V.entrecallesfac, " _
                    + " V.ColoniaFac,     " _
                    + " V.direccionfac,   " _
                    + " V.ciudadfac,      " _
                    + " V.edofac,         " _
                    + " V.PaisFac,Coalesce(V.c_Pais,'MEX') as c_Pais, " _
                    + " V.CPostalFac,     " _
                    + " V.rfc,            " _
                    + " V.NoCtaPago,      " _
                    + " V.tipocredito,    " _
                    + " V.tipodocto,      " _
                    + " V.concepto,       " _
                    + " V.Plazo,          " _
                    + " Coalesce(C.c_MetodoPago,'PPD') as c_MetodoPago,Coalesce(C.c_FormaPago,'99') as c_FormaPago, " _
                    + " Coalesce(C.c_UsoCFDI,'P01') as c_UsoCFDI,Coalesce(V.c_Moneda,'MXN') as c_Moneda, " _
                    + " V.tcambio,        " _
                    + " V.fechavence,     " _
                    + " V.Renglones,      " _
                    + " V.Articulos,      " _
                    + " V.Subtotal,       " _
                    + " V.impuestoart,    " _
                    + " V.Descuentoart,   " _
                    + " V.neto,           " _
                    + " V.TipoDocto,      " _
                    + " V.Estatus,        " _
                    + " V.Id_Vendedor,    " _
                    + " Coalesce(V.OC,'') as OC,           " _
                    + " Coalesce(V.Observaciones,'') as Observaciones," _
                    + " V.Fum,            " _
                    + " V.id_Usuario,     " _
                    + " (Select CoalEsce(Sum(d.SaldoDocto),0)  " _
                    + " From CLI_EdoCta d where d.id_cliente = C.id_cliente " _
                    + " And d.moneda =V.moneda and d.sEstatus='ACTUALIZAD') as saldoactual," _
                    + " CoalEsce(c.plazo,0) as plazocli," _
                    + " CoalEsce(c.limitecredito,0) as limite ," _
                    + " CoalEsce(c.id_precio,0) as id_precio " _
                    + " From  Facturas V, Clientes C               " _
                    + " Where V.id_Cliente = C.id_Cliente "

        ' The key is the trimmed movement joined to the trimmed customer id. For example, movement
        ' "F123 " and customer "00045" match "F12300045". txtMovimientoFactura must hold that
        ' joined form.
        sSql = sSql + " And rtrim(V.movimiento) + rtrim(V.Id_Cliente) = @MovimientoFactura   "

        Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sSql, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@MovimientoFactura", Trim(txtMovimientoFactura.Text))
        tEncabezado = cmd.ExecuteReader()

        If tEncabezado.HasRows Then
            ' If several rows match, each row overwrites the controls, so the last row read wins.
            Do While tEncabezado.Read
                DpFecha.Value = tEncabezado("Fecha")
                cboSucursal.Text = Trim(tEncabezado("id_sucursal"))
                txtMovimiento.Text = Trim(tEncabezado("Movimiento"))
                txtFolioFactura.Text = Trim(tEncabezado("Folio"))
                txtSerieFactura.Text = tEncabezado("SerieFiscal").ToString.Trim
                ' This tests the customer already on the form, not the customer of the row that
                ' was read.
                If TxtCliente.Text.Trim = "000000" Then
                    iCambiaCliente = 1
                End If

                TxtConcepto.Text = tEncabezado("Concepto").ToString.Trim
                txtObservaciones.Text = Trim(tEncabezado("Observaciones"))
                txtDirCli.Text = Trim(tEncabezado("DireccionFac"))
                txtCiudadCli.Text = Trim(tEncabezado("CiudadFac"))
                txtEntreCallesCli.Text = Trim(tEncabezado("entrecallesfac"))
                txtColoniaCli.Text = Trim(tEncabezado("ColoniaFac"))
                CmbEstadocli.Text = Trim(tEncabezado("edofac"))
                CboPaisCli.SelectedValue = Trim(tEncabezado("c_Pais"))
                txtCPCli.Text = Trim(tEncabezado("CPostalFac"))
                txtCtaBancaria.Text = Trim(tEncabezado("NoCtaPago"))
                CboMetodoPago.SelectedValue = Trim(tEncabezado("c_MetodoPago"))
                cboUsoCfdi.SelectedValue = Trim(tEncabezado("c_UsoCFDI"))
                CboFormaPago.SelectedValue = tEncabezado("c_FormaPago")
                CboMoneda.Text = Trim(tEncabezado("c_Moneda"))
                txtTipoCambio.Text = Trim(tEncabezado("tcambio"))
                CmbTipoVenta.Text = Trim(tEncabezado("tipocredito"))

                TxtTotRenglones.Text = Trim(tEncabezado("Renglones"))
                TxtTotArticulos.Text = Trim(tEncabezado("Articulos"))
                TxtTotSubTotal.Text = FormatNumber(tEncabezado("SubTotal"), 2)
                TxtTotImpIva.Text = FormatNumber(tEncabezado("impuestoart"), 2)
                txtTotDescuentos.Text = FormatNumber(tEncabezado("Descuentoart"), 2)
                txtTotImporte.Text = FormatNumber(tEncabezado("neto"), 2)

                ' The vendor list is rebuilt for the current customer and the invoice's branch
                ' before the vendor is selected, so the stored vendor id can be found in the list.
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(tEncabezado("Id_Sucursal")))
                CboVendedor.SelectedValue = tEncabezado("id_vendedor")
                TxtSaldoCliente.Text = FormatNumber(CDbl(tEncabezado("saldoactual")), 2)
                txtPlazo.Text = Trim(tEncabezado("Plazo"))
                ' The payment term and price list here come from the customer record, not the
                ' invoice. Val turns non-numeric text into 0.
                iPlazo = Val(tEncabezado("PlazoCli"))
                TxtLimiteCreditoCliente.Text = FormatCurrency(CDbl(tEncabezado("limite")), 2)
                iPrecioxCliente = Val(tEncabezado("id_precio"))
                txtFechaVence.Text = Format(tEncabezado("Fechavence"), "dd/MM/yyyy")
                ' Available credit is limit minus current balance: a limit of 10000 and a balance
                ' of 2500 show 7,500.00, and the result goes negative when the balance is larger.
                txtSaldoDisponible.Text = FormatNumber(CDbl(tEncabezado("limite") - tEncabezado("saldoactual")), 2)

            Loop
            iOpcEx1 = 1

            ' The detail grid loads only when the header was found, using the same key text
            ' without trimming.
            RellenaGridDetalle(txtMovimientoFactura.Text)
        End If
        tEncabezado.Close()
        tEncabezado = Nothing
        Exit Sub


Err_Carga_Pedido:
        ' The reader may not exist yet if the error came before ExecuteReader, hence the Nothing
        ' check.
        If tEncabezado IsNot Nothing Then tEncabezado.Close()
        tEncabezado = Nothing

        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatosDevolucion )")
    End Sub

    Private Sub btnSelFactura_Click(sender As Object, e As EventArgs) Handles btnSelFactura.Click
        ' With Resume Next, a failing statement is skipped and the steps after it still run.
        On Error Resume Next
        If Len(Trim(TxtCliente.Text)) <= 0 Then
            MsgBox("Debes Especificar el Cliente ", vbExclamation, "Cliente no valido")
            Exit Sub
        End If

        ' Values of AccionPedidoVenta other than 1 or 2 leave the form unchanged.
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
            frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
            frmSelCFDiaRelacionar.cboSucursal.Text = cboSucursal.Text
            frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
            frmSelCFDiaRelacionar.txtMonedaDefault.Text = CboMoneda.SelectedValue
            frmSelCFDiaRelacionar.txtSucursalDefault.Text = cboSucursal.SelectedValue
            frmSelCFDiaRelacionar.txtTipoDoctoDefault.Text = "FACTURA"
            ' The dialog is modal, so the globals are read only after the user closes it.
            frmSelCFDiaRelacionar.ShowDialog()
            ' An empty UUID means nothing was chosen, and the earlier relation and loaded data
            ' stay as they were.
            If Len(Trim(Glb_sUUIDRel)) > 0 Then
                ' Clearing first keeps only one related document at a time.
                dtRelCfdi.Rows.Clear()

                Dim r As DataRow
                r = dtRelCfdi.NewRow
                ' Each row holds the current movement, the related document key and its UUID, in
                ' that column order.
                r(0) = txtMovimiento.Text
                r(1) = Glb_sCveDocumentoFacturaRel
                r(2) = Glb_sUUIDRel
                dtRelCfdi.Rows.Add(r)

                ' CargaFactura reads its key from this text box, so the box must be set before the
                ' call.
                txtMovimientoFactura.Text = Glb_sCveDocumentoFacturaRel
                txtUUIDFact.Text = Glb_sUUIDRel
                CargaFactura()
            End If
        End If

    End Sub

    Private Sub TxtClienteConsulta_TextChanged(sender As Object, e As EventArgs) Handles TxtClienteConsulta.TextChanged
    End Sub

End Class
