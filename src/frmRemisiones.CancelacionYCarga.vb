' Handles two actions of the sales-document form: starting the cancellation of the selected grid
' row, and loading one stored document back into the form's controls. The cancel handler reads the
' row's movement and asks Conexiones for its type and status. Quotes and sales orders get a
' prefilled cancellation dialog, remissions get a revocation-request dialog, and documents already
' cancelled or revoked are refused. The loader runs one parameterized query over Facturas joined
' to Clientes and copies the fields into the header controls. It then refills the use-of-CFDI
' combo, the detail grid, related CFDIs and advances for the same movement. Both routines trap
' errors with On Error and report them in a message box.
Imports System.Data.SqlClient

Partial Public Class frmRemisiones
    Inherits System.Windows.Forms.Form

    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        ' Sets the form-level action code before anything else, so it is already 4 even when the
        ' routine later exits early or fails.
        AccionPedidoVenta = 4
        Dim iFila As Integer
        Dim MovimientoAcancelar As String, TipoCancelacion As String
        Dim sEstatusPedidoCancelar As String, sTipoVentaCancelar As String
        ' Any runtime error below, including Grid.CurrentRow being Nothing when no row is current,
        ' jumps to label A and is shown as a message instead of propagating.
        On Error GoTo A

        iFila = Grid.CurrentRow.Index
        If iFila >= 0 Then
            ' ColVenta holds the movement key that every lookup and dialog below uses.
            MovimientoAcancelar = Grid.Rows(iFila).Cells("ColVenta").Value
            TipoCancelacion = Grid.Rows(iFila).Cells("ColTipoCanc").Value
        Else
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        ' Positions 1, 2, 4 and 5 of the returned array are read as status, document type and the
        ' form-level sAutorizado and sAccion; an array shorter than six elements raises an error
        ' handled at A.
        Dim Estatus As String() = Conexiones.DameEstatusPedidoVenta(MovimientoAcancelar)
        sEstatusPedidoCancelar = Estatus(1)
        sTipoVentaCancelar = Estatus(2)
        sAutorizado = Estatus(4)
        sAccion = Estatus(5)

        ' Types are compared trimmed and upper-cased; any type other than COTIZACION, PEDIDO_VTA
        ' and REMISION falls through with no action and no message.
        If sTipoVentaCancelar.Trim.ToUpper = "COTIZACION" Or sTipoVentaCancelar.Trim.ToUpper = "PEDIDO_VTA" Then
            ' Only statuses outside these five open the dialog; a quote in status FACTURADO, for
            ' example, reaches the Else branch, which shows a message only for CANCELADO, so the
            ' other four blocked statuses end silently.
            If Not sEstatusPedidoCancelar.Trim.ToUpper = "CANCELADO" And
               Not sEstatusPedidoCancelar.Trim.ToUpper = "FACTURADO" And
               Not sEstatusPedidoCancelar.Trim.ToUpper = "REMISIONADO" And
               Not sEstatusPedidoCancelar.Trim.ToUpper = "ENPROCESO" And
               Not sEstatusPedidoCancelar.Trim.ToUpper = "PROCESADO" Then
                ' The dialog is prefilled from the selected row, txtTabla fixes the source table
                ' as FACTURAS, and the request time is stamped as text in day/month/year 24-hour
                ' form.
                Dim fCancelDoctoVta As New frmCliCancelacionDoctoVta
                fCancelDoctoVta.txtDocumento.Text = Grid.Rows(iFila).Cells("ColTipoDocto").Value
                fCancelDoctoVta.txtId_Cliente.Text = Grid.Rows(iFila).Cells("ColCliente").Value
                fCancelDoctoVta.TxtCliente.Text = Grid.Rows(iFila).Cells("ColNombreCliente").Value
                fCancelDoctoVta.txt_Id_Sucursal.Text = Grid.Rows(iFila).Cells("ColSucursal").Value
                fCancelDoctoVta.txtTotal.Text = Grid.Rows(iFila).Cells("ColImporte").Value
                fCancelDoctoVta.txtTabla.Text = "FACTURAS"
                fCancelDoctoVta.txtMovimiento.Text = MovimientoAcancelar
                fCancelDoctoVta.txtConcepto.Text = Grid.Rows(iFila).Cells("ColConcepto").Value
                fCancelDoctoVta.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                ' The type is trimmed and upper-cased here, so PEDIDO_VTA in COLOCADO status
                ' takes the OMITIR path whatever its case.
                If UCase(Trim(sTipoVentaCancelar)) = "PEDIDO_VTA" And UCase(Trim(sEstatusPedidoCancelar)) = "COLOCADO" Then
                    fCancelDoctoVta.cmdEjecutar.Text = "OMITIR"
                    fCancelDoctoVta.lbl_Titulo.Text = "Omitir Movimiento en Sistema"
                    fCancelDoctoVta.lbl_Nota.Text = "EL " + sTipoVentaCancelar + " tiene estatus [COLOCADO] " + ControlChars.NewLine + "Este tipo de movimiento no se CANCELA." + ControlChars.NewLine + " Se omite para su revisión por parte de un supervisor."
                Else
                    fCancelDoctoVta.lbl_Titulo.Text = "Cancelacion del Movimiento"
                    fCancelDoctoVta.lbl_Nota.Text = "_____________________________________"
                End If

                ' ShowDialog blocks until the dialog closes, so RellenaGrid reloads the grid only
                ' after whatever the dialog did, showing the new status.
                fCancelDoctoVta.ShowDialog()
                RellenaGrid()
            Else
                If sEstatusPedidoCancelar.Trim.ToUpper = "CANCELADO" Then
                    MsgBox("El Movimiento ya ha sido  CANCELADO ", MsgBoxStyle.Exclamation, "Estatus Incorrecto")
                    Exit Sub
                End If
            End If
        ElseIf sTipoVentaCancelar.Trim.ToUpper = "REMISION" Then
            If Not sEstatusPedidoCancelar.Trim.ToUpper = "CANCELADO" And
               Not sEstatusPedidoCancelar.Trim.ToUpper = "REVOCADO" Then
                ' A pending REVOCAR request for the same movement in FACTURAS prompts the user; No
                ' exits, Yes sends another request alongside the pending one.
                If Conexiones.ExisteCliSolicitudAutorizacion(MovimientoAcancelar, "FACTURAS", "REVOCAR") Then
                    If MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud de Autorizacion ") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
                ' Remissions are not cancelled directly: a revocation request addressed to the
                ' ALMACEN department is opened instead, with the CFDI cancellation-reason label
                ' and combo hidden.
                Dim fSolicitaAutoriza As New FrmCliSolicitaCancelacion
                fSolicitaAutoriza.txtTipoAutorizacion.Text = "REVOCAR"
                fSolicitaAutoriza.txtDocumento.Text = Grid.Rows(iFila).Cells("ColTipoDocto").Value
                fSolicitaAutoriza.txtId_Cliente.Text = Grid.Rows(iFila).Cells("ColCliente").Value
                fSolicitaAutoriza.TxtCliente.Text = Grid.Rows(iFila).Cells("ColNombreCliente").Value
                fSolicitaAutoriza.txt_Id_Sucursal.Text = Grid.Rows(iFila).Cells("ColSucursal").Value
                fSolicitaAutoriza.txtTotal.Text = Grid.Rows(iFila).Cells("ColImporte").Value
                fSolicitaAutoriza.lblMetodoCancCfdi.Visible = False
                fSolicitaAutoriza.cboRazonCancelacionCfdi.Visible = False
                fSolicitaAutoriza.txtTabla.Text = "FACTURAS"
                fSolicitaAutoriza.txtDeptoAutoriza.Text = "ALMACEN"
                fSolicitaAutoriza.txtMovimiento.Text = MovimientoAcancelar
                fSolicitaAutoriza.txtConcepto.Text = Grid.Rows(iFila).Cells("ColConcepto").Value
                fSolicitaAutoriza.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                fSolicitaAutoriza.Opacity = 0.9
                ' Unlike the quote and order branch, the grid is not refreshed after this dialog
                ' closes.
                fSolicitaAutoriza.ShowDialog()
            Else
                If sEstatusPedidoCancelar.Trim.ToUpper = "CANCELADO" Or sEstatusPedidoCancelar.Trim.ToUpper = "REVOCADO" Then
                    MsgBox("La Remision ya ha sido  REVOCADA ", MsgBoxStyle.Exclamation, "Estatus Incorrecto")
                    Exit Sub
                End If
            End If
        End If
        ' Keeps the normal path from falling into the error handler below.
        Exit Sub
A:
        MsgBox(Err.Description, , "Error ( Cancelar Movimiento )")
    End Sub

    ''' <summary>
    ''' Returns True only when the movement exists for the current company; with no rows it returns
    ''' False without a message, and on error it returns False after closing the reader.
    ''' </summary>
    Public Function TraerDatosPedidoVenta(ByVal PedidoVenta As String) As Boolean
        Dim sUsoCfdi As String
        On Error GoTo A
        ' iOpcEx1 is 0 for the whole load and becomes 1 only after rows were found and copied;
        ' with no rows or on error it stays 0.
        iOpcEx1 = 0
        Dim Consulta As String = ""
        Consulta = Consulta & " Select V.movimiento, "
        Consulta = Consulta & " Coalesce(Serie,'') as Serie,    "
        Consulta = Consulta & " Folio,    "
        Consulta = Consulta & " Fecha,    "
        Consulta = Consulta & " V.id_sucursal,    "
        Consulta = Consulta & " V.ID_Cliente,V.GpoCredito, "
        Consulta = Consulta & " V.NomFac,         "
        Consulta = Consulta & " V.entrecallesfac, "
        Consulta = Consulta & " V.ColoniaFac,     "
        Consulta = Consulta & " V.direccionfac,   "
        Consulta = Consulta & " V.ciudadfac,      "
        Consulta = Consulta & " V.edofac,         "
        Consulta = Consulta & " V.PaisFac,Coalesce(V.c_Pais,'MEX') as c_Pais, "
        Consulta = Consulta & " V.CPostalFac,     "
        Consulta = Consulta & " V.rfc,            "
        Consulta = Consulta & " V.NoCtaPago,      "
        Consulta = Consulta & " V.tipocredito,    "
        Consulta = Consulta & " V.tipodocto,      "
        Consulta = Consulta & " V.concepto,       "
        Consulta = Consulta & " V.Plazo,          "
        ' Null catalog codes get defaults in SQL so the combos always receive a value: method PPD,
        ' form 99, use P01, currency MXN, and country MEX.
        Consulta = Consulta & " Coalesce(V.c_MetodoPago,'PPD') as c_MetodoPago,Coalesce(V.c_FormaPago,'99') as c_FormaPago, "
        Consulta = Consulta & " Coalesce(V.c_UsoCFDI,'P01') as c_UsoCFDI,Coalesce(V.c_Moneda,'MXN') as c_Moneda, "
        Consulta = Consulta & " V.tcambio,        "
        Consulta = Consulta & " V.fechavence,     "
        Consulta = Consulta & " V.Renglones,      "
        Consulta = Consulta & " V.Articulos,      "
        Consulta = Consulta & " V.Subtotal,       "
        Consulta = Consulta & " V.impuestoart,    "
        Consulta = Consulta & " V.Descuentoart,   "
        Consulta = Consulta & " V.neto,           "
        Consulta = Consulta & " V.TipoDocto,      "
        Consulta = Consulta & " V.Estatus,        "
        Consulta = Consulta & " V.Id_Vendedor,    "
        Consulta = Consulta & " Coalesce(V.OC,'') as OC,           "
        Consulta = Consulta & " Coalesce(V.Observaciones,'') as Observaciones,"
        ' A client without a fiscal regime gets code XXX and description NO ESPECIFICADO;
        ' otherwise the description is looked up in sat.c_regimenfiscal by code.
        Consulta = Consulta & " Coalesce(C.c_RegimenFiscal,'XXX') c_RegimenFiscal ,"
        Consulta = Consulta & " Coalesce((Select  Descripcion from sat.c_regimenfiscal R  where R. c_regimenFiscal=C.c_RegimenFiscal ),'NO ESPECIFICADO') RegimenFiscal,"
        Consulta = Consulta & " V.Fum,            "
        Consulta = Consulta & " V.id_Usuario,     "
        Consulta = Consulta & " Coalesce(V.iTipoEntrega,0) iTipoEntrega,     "
        ' saldoactual sums SaldoDocto of the client's account-statement rows that share the
        ' document's currency and have sEstatus ACTUALIZAD; no matching rows give 0.
        Consulta = Consulta & " (Select CoalEsce(Sum(d.SaldoDocto),0)  "
        Consulta = Consulta & " From CLI_EdoCta d where d.id_empresa = @Id_Empresa and d.id_cliente = C.id_cliente "
        Consulta = Consulta & " And d.moneda =V.moneda and d.sEstatus='ACTUALIZAD') as saldoactual,"
        Consulta = Consulta & " CoalEsce(c.plazo,0) as plazocli,"
        Consulta = Consulta & " CoalEsce(c.limitecredito,0) as limite ,"
        Consulta = Consulta & " CoalEsce(c.id_precio,0) as id_precio,C.Iva_Frontera "
        Consulta = Consulta & " From Facturas V "
        ' Company and movement filters sit in the join condition; with an inner join this
        ' restricts the result just as a WHERE clause would.
        Consulta = Consulta & " Inner Join Clientes C on V.Id_Empresa = @Id_Empresa "
        Consulta = Consulta & " and V.id_Cliente = C.id_Cliente "
        Consulta = Consulta & " And V.movimiento = @Movimiento   "
        Dim Cmd As New SqlCommand(Consulta, Conexiones.Glb_cnnServer())
        ' Both values are trimmed and passed as parameters, so the movement text is never
        ' concatenated into the SQL.
        Cmd.Parameters.AddWithValue("@Id_Empresa", NetVariables.Glb_Id_Empresa.Trim)
        Cmd.Parameters.AddWithValue("@Movimiento", Trim(PedidoVenta))
        Dim drd As SqlDataReader = Cmd.ExecuteReader()
        TraerDatosPedidoVenta = False
        If drd.HasRows Then
            While drd.Read
                DpFecha.Value = drd("Fecha")
                cboSucursal.Text = Trim(drd("id_sucursal"))
                txtMovimiento.Text = Trim(drd("Movimiento"))
                cboTipoDocumento.Text = Trim(drd("TipoDocto"))
                txtFolio.Text = Trim(drd("Folio"))
                txtSerie.Text = drd("Serie").ToString.Trim
                TxtConcepto.Text = drd("Concepto").ToString.Trim
                TxtCliente.Text = Trim(drd("Id_Cliente"))
                ' The loaded client id is also recorded globally in
                ' NetVariables.Glb_IdCliente_Ant.
                NetVariables.Glb_IdCliente_Ant = TxtCliente.Text

                TxtRfcCliente.Text = Trim(drd("Rfc"))
                TxtNombreCliente.Text = Trim(drd("NomFac"))
                txtObservaciones.Text = Trim(drd("Observaciones"))
                txtc_RegimenFiscal.Text = Trim(drd("c_RegimenFiscal"))
                txtRegimenFiscal.Text = Trim(drd("RegimenFiscal"))
                ' sUsoCfdi is applied only at the end, after the use combo has been refilled for the
                ' client's regime.
                sUsoCfdi = Trim(drd("c_UsoCFDI"))
                chk_UsaIvaFrontera.Checked = CBool(drd("Iva_Frontera"))

                txtDirCli.Text = Trim(drd("DireccionFac"))
                txtCiudadCli.Text = Trim(drd("CiudadFac"))
                txtEntreCallesCli.Text = Trim(drd("entrecallesfac"))
                txtColoniaCli.Text = Trim(drd("ColoniaFac"))
                txtEdoCli.Text = Trim(drd("edofac"))
                txtCPCli.Text = Trim(drd("CPostalFac"))
                txtcPaisCli.Text = Trim(drd("c_Pais"))
                txtPaisCli.Text = Trim(drd("PaisFac"))
                txtCtaBancaria.Text = Trim(drd("NoCtaPago"))
                ' Payment method, form and currency are selected by value, so each combo must
                ' already hold its catalog for these codes to select an item.
                CboMetodoPago.SelectedValue = Trim(drd("c_MetodoPago"))
                CboFormaPago.SelectedValue = drd("c_FormaPago")
                txtMoneda_A.Text = Trim(drd("c_Moneda"))
                CboMoneda.SelectedValue = Trim(drd("c_Moneda"))
                ' The exchange rate is written to both txtTC_A and txtTipoCambio, just as the
                ' currency goes to both txtMoneda_A and CboMoneda.
                txtTC_A.Text = CType(drd("tcambio"), Double)
                txtTipoCambio.Text = CType(drd("tcambio"), Double)
                CmbTipoVenta.Text = Trim(drd("tipocredito"))
                TxtTotRenglones.Text = Trim(drd("Renglones"))
                TxtTotArticulos.Text = Trim(drd("Articulos"))
                ' Totals are shown with two decimals; a neto of 1234.5 displays as 1,234.50 under
                ' a culture with comma grouping.
                TxtTotSubTotal.Text = FormatNumber(drd("SubTotal"), 2)
                TxtTotImpIva.Text = FormatNumber(drd("impuestoart"), 2)
                txtTotDescuentos.Text = FormatNumber(drd("Descuentoart"), 2)
                txtTotImporte.Text = FormatNumber(drd("neto"), 2)

                ' The vendor combo is refilled for this client and branch before id_vendedor is
                ' selected, so the stored vendor is chosen from that list.
                Conexiones.pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(drd("Id_Sucursal")))
                CboVendedor.SelectedValue = drd("id_vendedor")

                TxtSaldoCliente.Text = FormatNumber(CType(drd("saldoactual"), Double), 2)

                txtPlazo.Text = Trim(drd("Plazo"))
                iPlazo = Val(drd("PlazoCli"))
                TxtLimiteCreditoCliente.Text = FormatCurrency(CType(drd("limite"), Double), 2)
                iPrecioxCliente = Val(drd("id_precio"))
                txtFechaVence.Text = Format(drd("Fechavence"), "dd/MM/yyyy")
                ' Available credit is limit minus current balance: a limit of 50000 and a
                ' saldoactual of 12500.5 give 37,499.50, and the result goes negative when the
                ' balance exceeds the limit.
                txtSaldoDisponible.Text = FormatNumber(CType(drd("limite") - drd("saldoactual"), Double), 2)

                ' Code 1 checks rbCliente and 2 checks rbReparto; 0, the SQL default for null, or
                ' any other value clears both.
                If drd("iTipoEntrega") = 1 Then
                    rbCliente.Checked = True
                    rbReparto.Checked = False
                ElseIf drd("iTipoEntrega") = 2 Then
                    rbCliente.Checked = False
                    rbReparto.Checked = True
                Else
                    rbCliente.Checked = False
                    rbReparto.Checked = False
                End If
            End While
            ' Set after the loop, so True means at least one row was read; with several rows the
            ' controls keep the last one.
            TraerDatosPedidoVenta = True
            ValidaIvaFrontera()
            iOpcEx1 = 1
            ' These counts are taken before RellenaGridDetalle and TraerListCFDIRelacionados
            ' reload the tables below, so they reflect what the tables held before this call;
            ' iCambiaCliente is 0 when either table has rows and 1 when both are empty.
            If dtDetallePedidoVta.Rows.Count > 0 Or dtRelCfdi.Rows.Count > 0 Then
                iCambiaCliente = 0
            Else
                iCambiaCliente = 1
            End If
            ' Client 000000 always gets iCambiaCliente 1, whatever the tables hold.
            If TxtCliente.Text.Trim = "000000" Then
                iCambiaCliente = 1
            End If
            CatalogosSAT.pubRellenarCboUsoCFDI(cboUsoCfdi, Trim(txtc_RegimenFiscal.Text))
            cboUsoCfdi.SelectedValue = Trim(sUsoCfdi)
            ' Detail lines, related CFDIs and advances are loaded for the same movement only after
            ' the header, and only when the header was found.
            RellenaGridDetalle(PedidoVenta)
            TraerListCFDIRelacionados(PedidoVenta)
            TraerAnticipos(PedidoVenta)
        End If
        ' The reader is closed on both the found and not-found paths before leaving.
        drd.Close()
        drd = Nothing
        Exit Function
A:
        ' The handler closes the reader if it was opened, forces the result to False and reports
        ' the error text.
        If drd IsNot Nothing Then drd.Close()
        drd = Nothing
        TraerDatosPedidoVenta = False
        MsgBox(Err.Description, , "Error ( TraerDatosPedidoVenta )")
    End Function

End Class
