' Cancels or revokes the sales document picked in the grid, and loads one invoice with its client
' data into the form's controls. cmdEliminar_Click reads the selected row and gets the document's
' status and type from DameEstatusPedidoVenta. Quotations and sales orders go to a cancellation
' dialog. Invoices are revoked at once on their issue day through CLI_SP_CancelaFactura_InterCia,
' or otherwise through an authorization request whose permission level depends on the days
' elapsed. TraerDatosPedidoVenta queries Facturas joined to Clientes, fills the controls, and then
' loads detail lines, related CFDIs and advances. Both methods share form-level state such as
' AccionPedidoVenta, iOpcEx1 and iCambiaCliente, and the default FrmCliSolicitaCancelacion
' instance, whose flags are reset after each dialog.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Imports eFacturaInterfazDLL
Imports Newtonsoft.Json
Imports CrystalDecisions.CrystalReports.Engine
Imports eFacturaInterfaz
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Button
Imports System.Web.UI.WebControls.Expressions

Partial Public Class frmFacturacionInterCias
    Inherits Form

    ''' <summary>
    ''' Routes the current grid row by document type and status: quotations and sales orders open a
    ''' cancellation dialog, invoices go down the revoke path, and any other type exits silently.
    ''' </summary>
    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        ' Set before any check, so the action stays Cancela even when the method exits early.
        AccionPedidoVenta = AccionesFacturasVta.Cancela
        Dim sTipoCancelacion, _Fumsalida, sTipoDocto As String
        ' Any runtime error, including one from a missing current row or a short status array,
        ' jumps to MError and is shown in a message box.
        On Error GoTo MError

        Dim Fila As Integer = Grid.CurrentRow.Index
        If Fila < 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        Dim _FolioPedidoVta As String
        Dim DatosDocto() As String
        _FolioPedidoVta = Grid.Rows(Fila).Cells("ColVenta").Value
        sTipoCancelacion = Grid.Rows(Fila).Cells("ColTipoCanc").Value
        ' Only indexes 1, 2, 4 and 5 of the returned array are read: status, document type, and
        ' the form-level fields sAutorizado and sAccion.
        DatosDocto = DameEstatusPedidoVenta(_FolioPedidoVta)
        _Fumsalida = DatosDocto(1)
        sTipoDocto = DatosDocto(2)
        sAutorizado = DatosDocto(4)
        sAccion = DatosDocto(5)
        ' A quotation or sales order can be cancelled only while its status is outside the blocked
        ' list; a status of CANCELADO gets its own message, and every other blocked status gets a
        ' generic one.
        If sTipoDocto.Trim.ToUpper = "COTIZACION" Or sTipoDocto.Trim.ToUpper = "PEDIDO_VTA" Then
            If Not {"CANCELADO", "FACTURADO", "REMISIONADO", "ENPROCESO", "PROCESADO"}.Contains(_Fumsalida.Trim.ToUpper) Then


                ' A new dialog instance is filled from the grid row; this method only prepares it
                ' and refreshes the grid afterwards.
                Dim FrmCanDocto As New frmCliCancelacionDoctoVta
                FrmCanDocto.txtDocumento.Text = Grid.Rows(Fila).Cells("ColTipoDocto").Value
                FrmCanDocto.txtId_Cliente.Text = Grid.Rows(Fila).Cells("ColCliente").Value
                FrmCanDocto.TxtCliente.Text = Grid.Rows(Fila).Cells("ColNombreCliente").Value
                FrmCanDocto.txt_Id_Sucursal.Text = Grid.Rows(Fila).Cells("ColSucursal").Value
                FrmCanDocto.txtTotal.Text = Grid.Rows(Fila).Cells("ColImporte").Value
                FrmCanDocto.txtTabla.Text = "FACTURAS"
                FrmCanDocto.txtMovimiento.Text = _FolioPedidoVta
                FrmCanDocto.txtConcepto.Text = Grid.Rows(Fila).Cells("ColConcepto").Value

                FrmCanDocto.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                ' As in the check above, the type is compared upper-cased. A COLOCADO
                ' sales order is set aside for a supervisor instead of cancelled, so the button
                ' and labels switch to OMITIR.
                If UCase(Trim(sTipoDocto)) = "PEDIDO_VTA" And UCase(Trim(_Fumsalida)) = "COLOCADO" Then
                    FrmCanDocto.cmdEjecutar.Text = "OMITIR"
                    FrmCanDocto.lbl_Titulo.Text = "Omitir Movimiento en Sistema"
                    FrmCanDocto.lbl_Nota.Text = "EL " & sTipoDocto & " tiene estatus [COLOCADO] " & vbNewLine & "Este tipo de movimiento no se CANCELA." & vbNewLine & " Se omite para su revisión por parte de un supervisor."

                Else
                    FrmCanDocto.lbl_Titulo.Text = "Cancelacion del Movimiento"
                    FrmCanDocto.lbl_Nota.Text = "_____________________________________"
                End If

                ' The grid is reloaded whatever the dialog returns, so any status change made
                ' inside it shows up.
                FrmCanDocto.ShowDialog()
                RellenaGrid()
                Exit Sub
            Else
                If _Fumsalida.Trim.ToUpper = "CANCELADO" Then
                    MsgBox("El Movimiento ya ha sido  CANCELADO ", vbExclamation, "Estatus Incorrecto")
                    Exit Sub
                End If
                MsgBox("El Movimiento tiene estatus [" & _Fumsalida.Trim.ToUpper & "] y no se puede cancelar", vbExclamation, "Estatus Incorrecto")
                Exit Sub
            End If

        ElseIf sTipoDocto.Trim.ToUpper <> "FACTURA" Then
            Exit Sub
        End If




        Dim aryDatos() As String
        ' The comparison is exact and case-sensitive on the untrimmed cell value.
        If sTipoCancelacion = "CANCELABLE" Then
            If _Fumsalida.Trim.ToUpper <> "CANCELADO" And _Fumsalida.Trim.ToUpper <> "REVOCADO" Then

                Dim sFecha As String = Grid.Rows(Fila).Cells("ColFecha").Value.ToString.Trim

                Dim fechaVenc As Date
                Dim dias As Integer = 0

                Dim fechaActual As Date
                Dim difFechas As TimeSpan
                ' If the date cell does not parse, dias stays 0 and the invoice is handled as a
                ' same-day revocation.
                If Date.TryParse(sFecha, fechaVenc) Then
                    fechaActual = Date.Now
                    ' Only the calendar dates are compared, so an invoice from 23:50 yesterday
                    ' checked at 00:10 today gives dias = 1.
                    difFechas = fechaActual.Date - fechaVenc.Date
                    dias = difFechas.Days
                End If

                ' On the issue day the user only confirms, and the revocation runs right away
                ' without a supervisor permission.
                If dias = 0 Then

                    ' bMismoDia and an empty permission mark the same-day mode on the shared
                    ' default form; bMismoDia is set back to False after the dialog so later
                    ' openings do not inherit it.
                    FrmCliSolicitaCancelacion.bMismoDia = True
                    FrmCliSolicitaCancelacion.sPermisoAutorizacion = "" 'solo para los casos de permiso de mismo dia, es vacio

                    FrmCliSolicitaCancelacion.txtTipoAutorizacion.Text = "REVOCAR"
                    FrmCliSolicitaCancelacion.txtDocumento.Text = Grid.Rows(Fila).Cells("ColTipoDocto").Value
                    FrmCliSolicitaCancelacion.txtId_Cliente.Text = Grid.Rows(Fila).Cells("ColCliente").Value
                    FrmCliSolicitaCancelacion.TxtCliente.Text = Grid.Rows(Fila).Cells("ColNombreCliente").Value
                    FrmCliSolicitaCancelacion.txt_Id_Sucursal.Text = Grid.Rows(Fila).Cells("ColSucursal").Value
                    FrmCliSolicitaCancelacion.txtTotal.Text = Grid.Rows(Fila).Cells("ColImporte").Value
                    FrmCliSolicitaCancelacion.txtTabla.Text = "FACTURAS"
                    FrmCliSolicitaCancelacion.txtDeptoAutoriza.Text = "ALMACEN"

                    FrmCliSolicitaCancelacion.txtMovimiento.Text = _FolioPedidoVta
                    FrmCliSolicitaCancelacion.txtConcepto.Text = Grid.Rows(Fila).Cells("ColConcepto").Value
                    FrmCliSolicitaCancelacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                    ' Green for a direct revocation, maroon for an authorization request.
                    FrmCliSolicitaCancelacion.BackColor = Color.DarkGreen
                    FrmCliSolicitaCancelacion.Opacity = 0.9

                    Dim Result As DialogResult = FrmCliSolicitaCancelacion.ShowDialog()

                    FrmCliSolicitaCancelacion.bMismoDia = False
                    ' Anything other than OK, such as closing or cancelling the dialog, leaves the
                    ' invoice untouched.
                    If Result <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                    Me.Cursor = Cursors.WaitCursor
                    ' The result array carries "0" in element 0 on success, an error text in
                    ' element 1, and the new cancellation movement in element 2.
                    aryDatos = CLI_SP_CancelaFactura_InterCia(_FolioPedidoVta.Trim, "")

                    Me.Cursor = Cursors.Default
                    If aryDatos(0).ToString.Trim = "0" Then
                        MsgBox("La factura " & _FolioPedidoVta.Trim & " ha sido Revocada satisfactoriamente con el movimiento de Cancelacion " & aryDatos(2).ToString.Trim, vbInformation, "Atencion")
                        RellenaGrid()
                    Else
                        MsgBox("Error: " & aryDatos(1).ToString, vbCritical, "Error al Revocar")
                    End If

                    Exit Sub
                Else
                    ' A pending REVOCAR request for the same invoice in FACTURAS makes the user
                    ' confirm before sending a duplicate.
                    If ExisteCliSolicitudAutorizacion(_FolioPedidoVta, "FACTURAS", "REVOCAR") Then
                        If MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", vbQuestion + vbYesNo, "Solicitud de Autorizacion ") = vbNo Then
                            Exit Sub
                        End If
                    End If
                    Dim SPermiso As String = ""
                    ' Example: an invoice 10 days old gets REVOCAR_FACTURA_8A30. Any dias outside
                    ' 1–30, including a negative value from a future date, falls to
                    ' REVOCAR_FACTURA_31.
                    If (dias >= 1 And dias <= 7) Then
                        SPermiso = "REVOCAR_FACTURA_1A7"
                    ElseIf (dias >= 8 And dias <= 30) Then
                        SPermiso = "REVOCAR_FACTURA_8A30"
                    Else
                        SPermiso = "REVOCAR_FACTURA_31"
                    End If
                    FrmCliSolicitaCancelacion.sPermisoAutorizacion = SPermiso
                    FrmCliSolicitaCancelacion.txtTipoAutorizacion.Text = "REVOCAR"
                    FrmCliSolicitaCancelacion.txtDocumento.Text = Grid.Rows(Fila).Cells("ColTipoDocto").Value
                    FrmCliSolicitaCancelacion.txtId_Cliente.Text = Grid.Rows(Fila).Cells("ColCliente").Value
                    FrmCliSolicitaCancelacion.TxtCliente.Text = Grid.Rows(Fila).Cells("ColNombreCliente").Value
                    FrmCliSolicitaCancelacion.txt_Id_Sucursal.Text = Grid.Rows(Fila).Cells("ColSucursal").Value
                    FrmCliSolicitaCancelacion.txtTotal.Text = Grid.Rows(Fila).Cells("ColImporte").Value
                    FrmCliSolicitaCancelacion.txtTabla.Text = "FACTURAS"
                    FrmCliSolicitaCancelacion.txtDeptoAutoriza.Text = "ALMACEN"

                    FrmCliSolicitaCancelacion.txtMovimiento.Text = _FolioPedidoVta
                    FrmCliSolicitaCancelacion.txtConcepto.Text = Grid.Rows(Fila).Cells("ColConcepto").Value
                    FrmCliSolicitaCancelacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                    FrmCliSolicitaCancelacion.BackColor = Color.Maroon
                    FrmCliSolicitaCancelacion.Opacity = 0.9
                    ' The dialog only records the request; the grid is not refreshed, and the
                    ' permission is cleared afterwards so the shared form starts clean next time.
                    FrmCliSolicitaCancelacion.ShowDialog()
                    FrmCliSolicitaCancelacion.sPermisoAutorizacion = ""
                    Exit Sub
                End If

            Else
                ' This branch is reached only when the status is CANCELADO or REVOCADO, so the
                ' message always shows.
                If _Fumsalida.Trim.ToUpper = "CANCELADO" Or _Fumsalida.Trim.ToUpper = "REVOCADO" Then
                    MsgBox("La Factura ya ha sido  REVOCADA ", vbExclamation, "Estatus Incorrecto")
                    Exit Sub
                End If
            End If

        Else
            MsgBox("El Documento no es CANCELABLE, revise si tiene aplicaciones activas", vbExclamation, "Atencion")
            Exit Sub
        End If

        Exit Sub
MError:
        MsgBox(Err.Description, , "Error ( Cancelar Movimiento )")
    End Sub
    ''' <summary>
    ''' Returns True only when the movement exists for the current company. Besides filling
    ''' controls, it sets iPlazo, iPrecioxCliente, Glb_IdCliente_Ant, iOpcEx1 and iCambiaCliente.
    ''' </summary>
    Function TraerDatosPedidoVenta(ByVal PedidoVenta As String) As Boolean
        Dim cSql As String
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim cUsoCFDI As String
        On Error GoTo MError

        ' Stays 0 during loading and while no row is found; it becomes 1 only after a successful
        ' load.
        iOpcEx1 = 0

        'Cuando cargue los datos aun no hay bandera
        cSql = ""
        ' Coalesce supplies defaults for nullable columns: empty Serie, OC and Observaciones, MEX
        ' country, PPD method, 99 payment form, P01 use, MXN currency, XXX regime and delivery
        ' type 0.
        cSql = cSql & " Select V.movimiento, "
        cSql = cSql & " Coalesce(Serie,'') as Serie,    "
        cSql = cSql & " Folio,    "
        cSql = cSql & " Fecha,    "
        cSql = cSql & " V.id_sucursal,    "
        cSql = cSql & " V.ID_Cliente,V.GpoCredito, "
        cSql = cSql & " V.NomFac,         "
        cSql = cSql & " V.entrecallesfac, "
        cSql = cSql & " V.ColoniaFac,     "
        cSql = cSql & " V.direccionfac,   "
        cSql = cSql & " V.ciudadfac,      "
        cSql = cSql & " V.edofac,         "
        cSql = cSql & " V.PaisFac,Coalesce(V.c_Pais,'MEX') as c_Pais, "
        cSql = cSql & " V.CPostalFac,     "
        cSql = cSql & " V.rfc,            "
        cSql = cSql & " V.NoCtaPago,      "
        cSql = cSql & " V.tipocredito,    "
        cSql = cSql & " V.tipodocto,      "
        cSql = cSql & " V.concepto,       "
        cSql = cSql & " V.Plazo,          "
        cSql = cSql & " Coalesce(V.c_MetodoPago,'PPD') as c_MetodoPago,Coalesce(V.c_FormaPago,'99') as c_FormaPago, "
        cSql = cSql & " Coalesce(V.c_UsoCFDI,'P01') as c_UsoCFDI,Coalesce(V.c_Moneda,'MXN') as c_Moneda, "
        cSql = cSql & " V.tcambio,        "
        cSql = cSql & " V.fechavence,     "
        cSql = cSql & " V.Renglones,      "
        cSql = cSql & " V.Articulos,      "
        cSql = cSql & " V.Subtotal,       "
        cSql = cSql & " V.impuestoart,    "
        cSql = cSql & " V.Descuentoart,   "
        cSql = cSql & " V.neto,           "
        cSql = cSql & " V.TipoDocto,      "
        cSql = cSql & " V.Estatus,        "
        cSql = cSql & " V.Id_Vendedor,    "
        cSql = cSql & " Coalesce(V.OC,'') as OC,           "
        cSql = cSql & " Coalesce(V.Observaciones,'') as Observaciones,"
        cSql = cSql & " Coalesce(C.c_RegimenFiscal,'XXX') c_RegimenFiscal ,"
        cSql = cSql & " Coalesce((Select  Descripcion from sat.c_regimenfiscal R  where R. c_regimenFiscal=C.c_RegimenFiscal ),'NO ESPECIFICADO') RegimenFiscal,"
        cSql = cSql & " V.Fum,            "
        cSql = cSql & " V.id_Usuario,     "
        cSql = cSql & " Coalesce(V.iTipoEntrega,0) iTipoEntrega,     "
        ' Balance is the sum of SaldoDocto over the client's ACTUALIZAD account entries in the
        ' invoice's own currency for this company; it is 0 when there are none.
        cSql = cSql & " (Select CoalEsce(Sum(d.SaldoDocto),0)  "
        cSql = cSql & " From CLI_EdoCta d where d.id_empresa = @IdEmpresa and d.id_cliente = C.id_cliente "
        cSql = cSql & " And d.moneda =V.moneda and d.sEstatus='ACTUALIZAD') as saldoactual,"
        cSql = cSql & " CoalEsce(c.plazo,0) as plazocli,"
        cSql = cSql & " CoalEsce(c.limitecredito,0) as limite ,"
        cSql = cSql & " CoalEsce(c.id_precio,0) as id_precio,C.Iva_Frontera "

        cSql = cSql & " From Facturas V "
        ' The company and movement filters sit in the join condition, which for an inner join
        ' filters the result the same way a WHERE clause would.
        cSql = cSql & " Inner Join Clientes C on V.Id_Empresa = @IdEmpresa "
        cSql = cSql & " and V.id_Cliente = C.id_Cliente "
        cSql = cSql & " And V.movimiento = @Movimiento   "

        ' Runs on the shared global connection with parameterized company and movement values,
        ' both trimmed.
        cmd = New SqlCommand(cSql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@IdEmpresa", Glb_Id_Empresa.Trim)
        cmd.Parameters.AddWithValue("@Movimiento", Trim(PedidoVenta))
        dr = cmd.ExecuteReader
        TraerDatosPedidoVenta = False
        If dr.HasRows Then
            ' Every returned row overwrites the controls, so if several rows came back the last
            ' one would win.
            While dr.Read

                DpFecha.Value = dr.Item("Fecha")
                cboSucursal.Text = Trim(dr.Item("id_sucursal"))

                txtMovimiento.Text = Trim(dr.Item("Movimiento"))

                cboTipoDocumento.Text = Trim(dr.Item("TipoDocto"))

                txtFolio.Text = Trim(dr.Item("Folio"))
                txtSerie.Text = dr.Item("Serie").ToString.Trim
                TxtConcepto.Text = dr.Item("Concepto").ToString.Trim
                TxtCliente.Text = Trim(dr.Item("Id_Cliente"))
                Glb_IdCliente_Ant = TxtCliente.Text
                TxtRfcCliente.Text = Trim(dr.Item("Rfc"))
                TxtNombreCliente.Text = Trim(dr.Item("NomFac"))
                txtOC.Text = Trim(dr.Item("OC"))
                txtObservaciones.Text = Trim(dr.Item("Observaciones"))
                txtc_RegimenFiscal.Text = Trim(dr.Item("c_RegimenFiscal"))
                txtRegimenFiscal.Text = Trim(dr.Item("RegimenFiscal"))

                cUsoCFDI = Trim(dr.Item("c_UsoCFDI"))
                chk_UsaIvaFrontera.Checked = dr.Item("Iva_Frontera")

                txtDirCli.Text = Trim(dr.Item("DireccionFac"))
                txtCiudadCli.Text = Trim(dr.Item("CiudadFac"))
                txtEntreCallesCli.Text = Trim(dr.Item("entrecallesfac"))
                txtColoniaCli.Text = Trim(dr.Item("ColoniaFac"))
                txtEdoCli.Text = Trim(dr.Item("edofac"))
                txtCPCli.Text = Trim(dr.Item("CPostalFac"))
                txtcPaisCli.Text = Trim(dr.Item("c_Pais"))
                txtPaisCli.Text = Trim(dr.Item("PaisFac"))

                txtCtaBancaria.Text = Trim(dr.Item("NoCtaPago"))

                CboMetodoPago.SelectedValue = Trim(dr.Item("c_MetodoPago"))
                CboFormaPago.SelectedValue = dr.Item("c_FormaPago")

                txtMoneda_A.Text = Trim(dr.Item("c_Moneda"))
                CboMoneda.SelectedValue = Trim(dr.Item("c_Moneda"))
                txtTC_A.Text = CDbl(dr.Item("tcambio"))
                txtTipoCambio.Text = CDbl(dr.Item("tcambio"))


                CmbTipoVenta.Text = Trim(dr.Item("tipocredito"))

                TxtTotRenglones.Text = Trim(dr.Item("Renglones"))
                TxtTotArticulos.Text = Trim(dr.Item("Articulos"))
                TxtTotSubTotal.Text = FormatNumber(dr.Item("SubTotal"), 2)

                TxtTotImpIva.Text = FormatNumber(dr.Item("impuestoart"), 2)
                txtTotDescuentos.Text = FormatNumber(dr.Item("Descuentoart"), 2)
                txtTotImporte.Text = FormatNumber(dr.Item("neto"), 2)
                ' The vendor combo is refilled for this client and branch before its SelectedValue
                ' is set, so the stored vendor can match an item.
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(dr.Item("Id_Sucursal")))
                CboVendedor.SelectedValue = dr.Item("id_vendedor")

                TxtSaldoCliente.Text = FormatNumber(CDbl(dr.Item("saldoactual")), 2)


                txtPlazo.Text = Trim(dr.Item("Plazo"))
                iPlazo = Val(dr.Item("PlazoCli"))
                TxtLimiteCreditoCliente.Text = FormatCurrency(CDbl(dr.Item("limite")), 2)
                iPrecioxCliente = Val(dr.Item("id_precio"))
                txtFechaVence.Text = Format(dr.Item("Fechavence"), "dd/MM/yyyy")


                ' Available credit is limit minus current balance; for example 50,000 − 12,500
                ' gives 37,500.00.
                txtSaldoDisponible.Text = FormatNumber(CDbl(dr.Item("limite") - dr.Item("saldoactual")), 2)


                ' Delivery type 1 selects the client option and 2 selects delivery; any other
                ' value, including the default 0, clears both.
                If dr.Item("iTipoEntrega") = 1 Then
                    rbCliente.Checked = True
                    rbReparto.Checked = False
                Else
                    If dr.Item("iTipoEntrega") = 2 Then
                        rbCliente.Checked = False
                        rbReparto.Checked = True
                    Else
                        rbCliente.Checked = False
                        rbReparto.Checked = False
                    End If
                End If

            End While

            TraerDatosPedidoVenta = True
            ' Runs once, after every field from the row is in place.
            ValidaIvaFrontera()
            iOpcEx1 = 1

            ' The client may be changed only while no detail lines or related CFDIs are loaded.
            ' These tables are checked before RellenaGridDetalle runs, so they still hold whatever
            ' was loaded before this call.
            If dtDetallePedidoVta.Rows.Count > 0 Or dtRelCfdi.Rows.Count > 0 Then
                iCambiaCliente = 0
            Else
                iCambiaCliente = 1
            End If

            ' Client "000000" can always be changed.
            If Trim(TxtCliente.Text) = "000000" Then
                iCambiaCliente = 1
            End If

            ' The use list is filtered by the client's tax regime, and then the use stored on the
            ' invoice is selected.
            CatalogosSAT.pubRellenarCboUsoCFDI(cboUsoCfdi, Trim(txtc_RegimenFiscal.Text))
            cboUsoCfdi.SelectedValue = Trim(cUsoCFDI)


            ' Detail lines, related CFDIs and advances load only when the invoice was found.
            RellenaGridDetalle(PedidoVenta)
            TraerListCFDIRelacionados(PedidoVenta)
            TraerAnticipos(PedidoVenta)


        End If
        dr.Close()

        dr = Nothing

        Exit Function

MError:
        ' On error the reader is closed if still open, and the function returns False after
        ' showing the message.
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        dr = Nothing

        TraerDatosPedidoVenta = False
        MsgBox(Err.Description, , "Error ( TraerDatosPedidoVenta )")
    End Function
End Class
