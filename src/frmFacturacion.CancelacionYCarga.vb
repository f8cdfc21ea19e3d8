' Handles two actions on the billing form: cancelling or revoking the sale document selected in
' the grid, and loading a saved invoice into the form's controls. cmdEliminar_Click reads the
' selected row and asks DameEstatusPedidoVenta for the live status and document type. Quotes and
' sale orders then go to a cancellation dialog. Invoices either revoke at once through
' CLI_SP_CancelaFactura when issued today, or open an authorization request whose required
' permission depends on the invoice's age in days. TraerDatosPedidoVenta runs one parameterized
' query over Facturas and Clientes, fills the header, address, SAT, totals and credit controls,
' then loads the detail, related CFDI and advances for the same movement. Both methods send any
' runtime error to a local handler that shows the error text.
Imports System.Data.SqlClient
Imports System.Runtime.Remoting
Imports Microsoft.SqlServer
Imports System.Data.OleDb
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Bitmap
Imports System.Security.Policy
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Math
Imports System.Web.Util
Imports System.Web

Imports ThoughtWorks.QRCode.Codec


Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The action flag is set before any check, so it stays at CancelaVenta even when the handler
    ''' exits early or fails.
    ''' </summary>
    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        AccionPedidoVenta = eTipoAccionVta.CancelaVenta

        ' Any runtime error below jumps to Err_, which restores the default cursor and shows the
        ' error text rather than letting the exception leave the handler.
        On Error GoTo Err_

        Dim iRenPos As Integer
        Dim sPedidoVenta As String
        Dim sStatus As String = "", sTipoDocumento As String = ""
        Dim sTipoCancelacion As String = ""
        Dim sValores() As String

        iRenPos = Grid.CurrentRow.Index
        If iRenPos < 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        sPedidoVenta = CStr(Grid.Rows(iRenPos).Cells("ColVenta").Value)
        sTipoCancelacion = CStr(Grid.Rows(iRenPos).Cells("ColTipoCanc").Value)

        ' The returned array is read by position: 1 is the status, 2 the document type, and 4 and
        ' 5 go into the form-level sAutorizado and sAccion. These indexes must match the order the
        ' function fills them in.
        sValores = DameEstatusPedidoVenta(sPedidoVenta)
        sStatus = sValores(1)
        sTipoDocumento = sValores(2)
        sAutorizado = sValores(4)
        sAccion = sValores(5)

        ' Quotes and sale orders take this branch and invoices take the ElseIf. Any other document
        ' type falls through with no action and no message.
        If Trim(sTipoDocumento.Trim.ToUpper) = "COTIZACION" Or Trim(sTipoDocumento.Trim.ToUpper) = "PEDIDO_VTA" Then

            ' These five statuses end the handler. Only CANCELADO shows a message; the other four
            ' exit silently.
            If {"CANCELADO", "FACTURADO", "REMISIONADO", "ENPROCESO", "PROCESADO"}.Contains(sStatus.Trim.ToUpper) Then

                If sStatus.Trim.ToUpper = "CANCELADO" Then

                    MsgBox("El Movimiento ya ha sido  CANCELADO ", MsgBoxStyle.Exclamation, "Estatus Incorrecto")

                    Exit Sub
                End If


                Exit Sub

            Else

                ' Any other status, such as COLOCADO, opens a new cancellation dialog. It is
                ' prefilled from the grid row, its table is fixed to FACTURAS and its request time
                ' uses the dd/MM/yyyy HH:mm:ss format.
                Dim frmCancelaDoctoVta = New frmCliCancelacionDoctoVta()

                frmCancelaDoctoVta.txtDocumento.Text = CStr(Grid.Rows(iRenPos).Cells("ColTipoDocto").Value)
                frmCancelaDoctoVta.txtId_Cliente.Text = CStr(Grid.Rows(iRenPos).Cells("ColCliente").Value)
                frmCancelaDoctoVta.TxtCliente.Text = CStr(Grid.Rows(iRenPos).Cells("ColNombreCliente").Value)

                frmCancelaDoctoVta.txt_Id_Sucursal.Text = CStr(Grid.Rows(iRenPos).Cells("ColSucursal").Value)
                frmCancelaDoctoVta.txtTotal.Text = CStr(Grid.Rows(iRenPos).Cells("ColImporte").Value)
                frmCancelaDoctoVta.txtTabla.Text = "FACTURAS"
                frmCancelaDoctoVta.txtMovimiento.Text = sPedidoVenta

                frmCancelaDoctoVta.txtConcepto.Text = CStr(Grid.Rows(iRenPos).Cells("ColConcepto").Value)
                frmCancelaDoctoVta.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")

                ' A PEDIDO_VTA in COLOCADO status reuses the same dialog, but its button and note
                ' are relabelled to say the movement is skipped for supervisor review rather than
                ' cancelled.
                If UCase(Trim(sTipoDocumento)) = "PEDIDO_VTA" And UCase(Trim(sStatus)) = "COLOCADO" Then

                    frmCancelaDoctoVta.cmdEjecutar.Text = "OMITIR"

                    frmCancelaDoctoVta.lbl_Titulo.Text = "Omitir Movimiento en Sistema"
                    frmCancelaDoctoVta.lbl_Nota.Text = "EL " & sTipoDocumento & " tiene estatus [COLOCADO] " & vbCrLf &
                                                "Este tipo de movimiento no se CANCELA." & vbCrLf &
                                                " Se omite para su revisión por parte de un supervisor."

                Else

                    frmCancelaDoctoVta.lbl_Titulo.Text = "Cancelacion del Movimiento"
                    frmCancelaDoctoVta.lbl_Nota.Text = "_____________________________________"

                End If

                ' ShowDialog blocks until the dialog closes. RellenaGrid then reloads the grid
                ' whatever the dialog result was, so a changed status appears.
                frmCancelaDoctoVta.ShowDialog()
                RellenaGrid()

            End If

        ElseIf Trim(sTipoDocumento.Trim.ToUpper) = "FACTURA" Then

            ' The ColTipoCanc value is compared exactly, with no trimming or case change. Any text
            ' other than "CANCELABLE" blocks the invoice.
            If sTipoCancelacion <> "CANCELABLE" Then

                MsgBox("El Documento no es CANCELABLE, revise si tiene aplicaciones activas", MsgBoxStyle.Exclamation, "Atencion")

                Exit Sub
            Else


                If sStatus.Trim.ToUpper <> "CANCELADO" And sStatus.Trim.ToUpper <> "REVOCADO" Then

                    ' The invoice age in days comes from ColFecha. If the text does not parse, the
                    ' age stays 0 and the invoice is treated as issued today.
                    Dim StrFechaEmisionxFactura As String = Grid.Rows(iRenPos).Cells("ColFecha").Value.ToString().Trim
                    Dim DtFechaEmisionxFactura As Date
                    Dim IntDiasxEmisionFactura As Integer = 0

                    If DateTime.TryParse(StrFechaEmisionxFactura, DtFechaEmisionxFactura) Then
                        Dim FechaHoy As Date = DateTime.Now
                        ' Only the date parts are subtracted, so the time of day is ignored. For
                        ' example, issued on the 10th at 23:59 and checked on the 11th at 00:01
                        ' gives 1 day.
                        Dim dateDiff As TimeSpan = FechaHoy.Date - DtFechaEmisionxFactura.Date
                        IntDiasxEmisionFactura = dateDiff.Days
                    End If

                    If IntDiasxEmisionFactura = 0 Then

                        ' FrmCliSolicitaCancelacion is the shared default instance, so the flags
                        ' set here persist between openings. That is why bMismoDia and
                        ' sPermisoAutorizacion are reset after each ShowDialog.
                        FrmCliSolicitaCancelacion.bMismoDia = True

                        FrmCliSolicitaCancelacion.sPermisoAutorizacion = ""

                        FrmCliSolicitaCancelacion.txtTipoAutorizacion.Text = "REVOCAR"

                        FrmCliSolicitaCancelacion.txtDocumento.Text = CStr(Grid.Rows(iRenPos).Cells("ColTipoDocto").Value)
                        FrmCliSolicitaCancelacion.txtId_Cliente.Text = CStr(Grid.Rows(iRenPos).Cells("ColCliente").Value)
                        FrmCliSolicitaCancelacion.TxtCliente.Text = CStr(Grid.Rows(iRenPos).Cells("ColNombreCliente").Value)
                        FrmCliSolicitaCancelacion.txt_Id_Sucursal.Text = CStr(Grid.Rows(iRenPos).Cells("ColSucursal").Value)
                        FrmCliSolicitaCancelacion.txtTotal.Text = CStr(Grid.Rows(iRenPos).Cells("ColImporte").Value)
                        FrmCliSolicitaCancelacion.txtTabla.Text = "FACTURAS"
                        FrmCliSolicitaCancelacion.txtDeptoAutoriza.Text = "ALMACEN"
                        FrmCliSolicitaCancelacion.txtMovimiento.Text = sPedidoVenta

                        FrmCliSolicitaCancelacion.txtConcepto.Text = CStr(Grid.Rows(iRenPos).Cells("ColConcepto").Value)
                        FrmCliSolicitaCancelacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")

                        FrmCliSolicitaCancelacion.BackColor = Color.DarkGreen
                        FrmCliSolicitaCancelacion.Opacity = 0.9

                        ' The same-day path needs no permission (an empty sPermisoAutorizacion)
                        ' and uses a green background. Only an OK result goes on to the stored
                        ' procedure.
                        Dim dlgResult As DialogResult = FrmCliSolicitaCancelacion.ShowDialog()

                        ' The flag is reset right after the dialog closes, so a later opening of
                        ' the same form instance does not inherit the same-day mode.
                        FrmCliSolicitaCancelacion.bMismoDia = False

                        If dlgResult <> System.Windows.Forms.DialogResult.OK Then

                            Exit Sub

                        End If

                        Dim sRes() As String
                        ' The wait cursor covers the stored-procedure call. Err_ also restores the
                        ' default cursor if the call raises.
                        Cursor = Cursors.WaitCursor

                        ' The result is read by position: element 0 equal to "0" means success and
                        ' element 2 holds the cancellation movement; otherwise element 1 holds the
                        ' error text.
                        sRes = CLI_SP_CancelaFactura(sPedidoVenta.Trim, "")

                        Cursor = Cursors.Default

                        If sRes(0).ToString().Trim = "0" Then

                            MsgBox("La factura " & sPedidoVenta.Trim & " ha sido Revocada satisfactoriamente con el movimiento de Cancelacion " & sRes(2).ToString().Trim _
                                   , MsgBoxStyle.Information, "Atencion")

                            RellenaGrid()
                        Else

                            MsgBox("Error: " & sRes(1).ToString(), MsgBoxStyle.Critical, "Error al Revocar")
                        End If

                    Else

                        ' For invoices older than today, an existing pending REVOCAR request for
                        ' this movement in FACTURAS triggers a prompt. No stops here; Yes goes on
                        ' to file another request.
                        Dim iResCancela As Boolean = ExisteCliSolicitudAutorizacion(sPedidoVenta, "FACTURAS", "REVOCAR")

                        If iResCancela = True Then

                            Dim result As MsgBoxResult = MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ",
                                        MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud de Autorizacion ")

                            If result = MsgBoxResult.No Then
                                Exit Sub
                            End If

                        End If

                        Dim sPermisoNecesario As String = ""

                        ' Permission tiers by age: 1–7 days needs REVOCAR_FACTURA_1A7, 8–30 needs
                        ' REVOCAR_FACTURA_8A30, and any other count falls to REVOCAR_FACTURA_31,
                        ' including a negative count from a future date. For example, 12 days maps
                        ' to 8A30 and 45 days to 31.
                        If IntDiasxEmisionFactura >= 1 And IntDiasxEmisionFactura <= 7 Then
                            sPermisoNecesario = "REVOCAR_FACTURA_1A7"

                        ElseIf IntDiasxEmisionFactura >= 8 And IntDiasxEmisionFactura <= 30 Then
                            sPermisoNecesario = "REVOCAR_FACTURA_8A30"

                        Else
                            sPermisoNecesario = "REVOCAR_FACTURA_31"

                        End If

                        FrmCliSolicitaCancelacion.sPermisoAutorizacion = sPermisoNecesario

                        FrmCliSolicitaCancelacion.txtTipoAutorizacion.Text = "REVOCAR"

                        FrmCliSolicitaCancelacion.txtDocumento.Text = CStr(Grid.Rows(iRenPos).Cells("ColTipoDocto").Value)
                        FrmCliSolicitaCancelacion.txtId_Cliente.Text = CStr(Grid.Rows(iRenPos).Cells("ColCliente").Value)
                        FrmCliSolicitaCancelacion.TxtCliente.Text = CStr(Grid.Rows(iRenPos).Cells("ColNombreCliente").Value)
                        FrmCliSolicitaCancelacion.txt_Id_Sucursal.Text = CStr(Grid.Rows(iRenPos).Cells("ColSucursal").Value)
                        FrmCliSolicitaCancelacion.txtTotal.Text = CStr(Grid.Rows(iRenPos).Cells("ColImporte").Value)
                        FrmCliSolicitaCancelacion.txtTabla.Text = "FACTURAS"
                        FrmCliSolicitaCancelacion.txtDeptoAutoriza.Text = "ALMACEN"
                        FrmCliSolicitaCancelacion.txtMovimiento.Text = sPedidoVenta

                        FrmCliSolicitaCancelacion.txtConcepto.Text = CStr(Grid.Rows(iRenPos).Cells("ColConcepto").Value)
                        FrmCliSolicitaCancelacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")

                        ' A maroon background marks the request dialog apart from the green
                        ' same-day one. Its result is not checked and the grid is not reloaded
                        ' afterwards.
                        FrmCliSolicitaCancelacion.BackColor = Color.Maroon
                        FrmCliSolicitaCancelacion.Opacity = 0.9
                        FrmCliSolicitaCancelacion.ShowDialog()

                        ' The permission is cleared so the next opening of the shared instance
                        ' starts without a tier.
                        FrmCliSolicitaCancelacion.sPermisoAutorizacion = ""

                    End If

                ElseIf sStatus.Trim.ToUpper = "CANCELADO" Or sStatus.Trim.ToUpper = "REVOCADO" Then

                    ' Reached only for CANCELADO or REVOCADO invoices, because every other status
                    ' took the branch above.
                    MsgBox("La Factura ya ha sido  REVOCADA ", MsgBoxStyle.Exclamation, "Estatus Incorrecto")
                    Exit Sub

                End If
            End If

        End If

        ' Keeps the normal path from running into the error handler.
        Exit Sub

Err_:
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Cancelar Movimiento )")

    End Sub


    ''' <summary>
    ''' Returns True only when the movement exists for the current company and its values were
    ''' copied into the form. It returns False when no row matches or any step fails.
    ''' </summary>
    Public Function TraerDatosPedidoVenta(ByVal PedidoVenta As String) As Boolean
        Dim Sql As String
        Dim Comm As SqlCommand
        Dim dr As SqlDataReader
        Dim sCveUsoCFDI As String

        On Error GoTo Err_

        ' iOpcEx1 is held at 0 during the load and set to 1 only after a row has loaded, so an
        ' empty or failed lookup leaves it at 0.
        iOpcEx1 = 0

        ' Coalesce supplies defaults for nullable columns: c_Pais MEX, c_MetodoPago PPD,
        ' c_FormaPago 99, c_UsoCFDI P01, c_Moneda MXN, regime XXX described as NO ESPECIFICADO, an
        ' empty OC and Observaciones, and iTipoEntrega 0.
        Sql = ""
        Sql = Sql & " Select V.movimiento, "
        Sql = Sql & " Coalesce(Serie,'') as Serie,    "
        Sql = Sql & " Folio,    "
        Sql = Sql & " Fecha,    "
        Sql = Sql & " V.id_sucursal,    "
        Sql = Sql & " V.ID_Cliente,V.GpoCredito, "
        Sql = Sql & " V.NomFac,         "
        Sql = Sql & " V.entrecallesfac, "
        Sql = Sql & " V.ColoniaFac,     "
        Sql = Sql & " V.direccionfac,   "
        Sql = Sql & " V.ciudadfac,      "
        Sql = Sql & " V.edofac,         "
        Sql = Sql & " V.PaisFac,Coalesce(V.c_Pais,'MEX') as c_Pais, "
        Sql = Sql & " V.CPostalFac,     "
        Sql = Sql & " V.rfc,            "
        Sql = Sql & " V.NoCtaPago,      "
        Sql = Sql & " V.tipocredito,    "
        Sql = Sql & " V.tipodocto,      "
        Sql = Sql & " V.concepto,       "
        Sql = Sql & " V.Plazo,          "
        Sql = Sql & " Coalesce(V.c_MetodoPago,'PPD') as c_MetodoPago,Coalesce(V.c_FormaPago,'99') as c_FormaPago, "
        Sql = Sql & " Coalesce(V.c_UsoCFDI,'P01') as c_UsoCFDI,Coalesce(V.c_Moneda,'MXN') as c_Moneda, "
        Sql = Sql & " V.tcambio,        "
        Sql = Sql & " V.fechavence,     "
        Sql = Sql & " V.Renglones,      "
        Sql = Sql & " V.Articulos,      "
        Sql = Sql & " V.Subtotal,       "
        Sql = Sql & " V.impuestoart,    "
        Sql = Sql & " V.Descuentoart,   "
        Sql = Sql & " V.neto,           "
        Sql = Sql & " V.TipoDocto,      "
        Sql = Sql & " V.Estatus,        "
        Sql = Sql & " V.Id_Vendedor,    "
        Sql = Sql & " Coalesce(V.OC,'') as OC,           "
        Sql = Sql & " Coalesce(V.Observaciones,'') as Observaciones,"
        Sql = Sql & " Coalesce(C.c_RegimenFiscal,'XXX') c_RegimenFiscal ,"
        Sql = Sql & " Coalesce((Select  Descripcion from sat.c_regimenfiscal R  where R. c_regimenFiscal=C.c_RegimenFiscal ),'NO ESPECIFICADO') RegimenFiscal,"
        Sql = Sql & " V.Fum,            "
        Sql = Sql & " V.id_Usuario,     "
        Sql = Sql & " Coalesce(V.iTipoEntrega,0) iTipoEntrega,     "
        ' saldoactual sums SaldoDocto for the same company, customer and currency, counting only
        ' rows whose sEstatus is ACTUALIZAD. It yields 0 when none match.
        Sql = Sql & " (Select CoalEsce(Sum(d.SaldoDocto),0)  "
        Sql = Sql & " From CLI_EdoCta d where d.id_empresa = @IdEmpresa and d.id_cliente = C.id_cliente "
        Sql = Sql & " And d.moneda =V.moneda and d.sEstatus='ACTUALIZAD') as saldoactual,"
        Sql = Sql & " CoalEsce(c.plazo,0) as plazocli,"
        Sql = Sql & " CoalEsce(c.limitecredito,0) as limite ,"

        Sql = Sql & " CoalEsce(c.id_precio,0) as id_precio,C.Iva_Frontera "

        Sql = Sql & " From Facturas V "
        ' The company and movement filters sit in the join condition; for an inner join this
        ' filters the same way as a WHERE clause. Both values are passed as parameters rather than
        ' concatenated.
        Sql = Sql & " Inner Join Clientes C on V.Id_Empresa = @IdEmpresa "
        Sql = Sql & " and V.id_Cliente = C.id_Cliente "
        Sql = Sql & " And V.movimiento = @Movimiento   "

        Comm = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Comm.Parameters.AddWithValue("@IdEmpresa", NetVariables.Glb_Id_Empresa.Trim)
        Comm.Parameters.AddWithValue("@Movimiento", Trim(PedidoVenta))
        dr = Comm.ExecuteReader()

        TraerDatosPedidoVenta = False

        If dr.HasRows = True Then

            ' If more than one row matched, each pass overwrites the same controls and the last
            ' row wins.
            While dr.Read = True

                ' Columns without Coalesce, such as Rfc, NomFac or DireccionFac, go through CStr.
                ' A NULL in any of them raises an error and sends the load to Err_, which returns
                ' False.
                DpFecha.Value = dr.Item("Fecha")
                cboSucursal.Text = Trim(CStr(dr.Item("id_sucursal")))
                txtMovimiento.Text = Trim(CStr(dr.Item("Movimiento")))
                cboTipoDocumento.Text = Trim(CStr(dr.Item("TipoDocto")))
                txtFolio.Text = Trim(CStr(dr.Item("Folio")))
                txtSerie.Text = dr.Item("Serie").ToString.Trim
                TxtConcepto.Text = dr.Item("Concepto").ToString.Trim

                TxtCliente.Text = Trim(CStr(dr.Item("Id_Cliente")))
                NetVariables.Glb_IdCliente_Ant = TxtCliente.Text

                TxtRfcCliente.Text = Trim(CStr(dr.Item("Rfc")))
                TxtNombreCliente.Text = Trim(CStr(dr.Item("NomFac")))

                txtObservaciones.Text = Trim(CStr(dr.Item("Observaciones")))

                txtc_RegimenFiscal.Text = Trim(CStr(dr.Item("c_RegimenFiscal")))
                txtRegimenFiscal.Text = Trim(CStr(dr.Item("RegimenFiscal")))

                sCveUsoCFDI = Trim(CStr(dr.Item("c_UsoCFDI")))

                ' Iva_Frontera is assigned straight to Checked, so this column must hold a value
                ' convertible to Boolean.
                chk_UsaIvaFrontera.Checked = dr.Item("Iva_Frontera")

                'igual para la dirección del cliente
                txtDirCli.Text = Trim(CStr(dr.Item("DireccionFac")))
                txtCiudadCli.Text = Trim(CStr(dr.Item("CiudadFac")))
                txtEntreCallesCli.Text = Trim(CStr(dr.Item("entrecallesfac")))
                txtColoniaCli.Text = Trim(CStr(dr.Item("ColoniaFac")))
                txtEdoCli.Text = Trim(CStr(dr.Item("edofac")))
                txtCPCli.Text = Trim(CStr(dr.Item("CPostalFac")))

                txtcPaisCli.Text = Trim(CStr(dr.Item("c_Pais")))
                txtPaisCli.Text = Trim(CStr(dr.Item("PaisFac")))

                txtCtaBancaria.Text = Trim(CStr(dr.Item("NoCtaPago")))

                'Datos del SAT 1ERO EXTRAEMOS LOS VALORES DE DESCRIPCION RECUPERADOS DEL RECORDSET
                'ya que el control de origen del combo se alimenta por otra tabla
                CboMetodoPago.SelectedValue = Trim(CStr(dr.Item("c_MetodoPago")))
                ' The SAT combos are selected by code, not by text. A code absent from a combo's
                ' bound list leaves that combo without the intended selection.
                CboFormaPago.SelectedValue = dr.Item("c_FormaPago")

                txtMoneda_A.Text = Trim(CStr(dr.Item("c_Moneda")))
                CboMoneda.SelectedValue = Trim(CStr(dr.Item("c_Moneda")))

                ' The exchange rate passes through CDbl before becoming text, so both
                ' exchange-rate boxes show the same numeric value in the current culture's format.
                txtTC_A.Text = CStr(CDbl(dr.Item("tcambio")))
                txtTipoCambio.Text = CStr(CDbl(dr.Item("tcambio")))

                CmbTipoVenta.Text = Trim(CStr(dr.Item("tipocredito")))
                TxtTotRenglones.Text = Trim(CStr(dr.Item("Renglones")))
                TxtTotArticulos.Text = Trim(CStr(dr.Item("Articulos")))

                TxtTotSubTotal.Text = FormatNumber(dr.Item("SubTotal"), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                TxtTotImpIva.Text = FormatNumber(dr.Item("impuestoart"), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                txtTotDescuentos.Text = FormatNumber(dr.Item("Descuentoart"), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                txtTotImporte.Text = FormatNumber(dr.Item("neto"), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

                ' The vendor combo is refilled for this customer and branch before id_vendedor is
                ' selected, because SelectedValue can only match an item already in the list.
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(CStr(dr.Item("Id_Sucursal"))))
                CboVendedor.SelectedValue = dr.Item("id_vendedor")

                TxtSaldoCliente.Text = FormatNumber(CDbl(dr.Item("saldoactual")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

                txtPlazo.Text = Trim(CStr(dr.Item("Plazo")))
                ' Val returns 0 for non-numeric text, so the customer plazo and price list fall
                ' back to 0 rather than failing.
                iPlazo = CInt(Val(dr.Item("PlazoCli")))
                'RECUPERA LIMITE DE CREDITO
                TxtLimiteCreditoCliente.Text = FormatCurrency(CDbl(dr.Item("limite")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

                'RECUPERA LISTA DE PRECIO DEL CLIENTE
                iPrecioxCliente = CInt(Val(dr.Item("id_precio")))

                ' The due date is shown as day/month/year text.
                txtFechaVence.Text = Format(dr.Item("Fechavence"), "dd/MM/yyyy")

                ''''AGO2019 se actualizan variables para recalculo de vencimientos y saldo disponible
                txtSaldoDisponible.Text = FormatNumber(CDbl(dr.Item("limite") - dr.Item("saldoactual")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

                ' A delivery type of 1 checks rbCliente and 2 checks rbReparto. Any other value,
                ' including the default 0, clears both.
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

            ' The return value becomes True only after at least one row has been copied.
            TraerDatosPedidoVenta = True

            ' ValidaIvaFrontera runs after the checkbox and customer fields hold the loaded
            ' values.
            ValidaIvaFrontera()

            iOpcEx1 = 1

            ' iCambiaCliente becomes 0 when the detail or related-CFDI tables already have rows,
            ' and 1 otherwise. This is checked before RellenaGridDetalle below, so it reflects the
            ' tables' contents from before this load's detail refresh.
            If dtDetallePedidoVta.Rows.Count > 0 Or dtRelCfdi.Rows.Count > 0 Then
                iCambiaCliente = 0
            Else
                iCambiaCliente = 1
            End If

            ' Customer 000000 always allows a customer change, whatever the tables hold.
            If TxtCliente.Text.Trim = "000000" Then
                iCambiaCliente = 1
            End If

            '*****************
            'JUL2020
            'Llenamos usos posibles Cfdi por Regimen Fiscal de Receptor

            CatalogosSAT.pubRellenarCboUsoCFDI(cboUsoCfdi, Trim(txtc_RegimenFiscal.Text))

            ' The CFDI use list is filled for the receiver's fiscal regime first, so selecting the
            ' saved code only succeeds when that code is valid for the regime. After this, the
            ' detail, related CFDIs and advances are loaded for the same movement.
            cboUsoCfdi.SelectedValue = Trim(sCveUsoCFDI)
            '*****************

            Call RellenaGridDetalle(PedidoVenta)

            'Recupera CFDI Relacionado
            Call TraerListCFDIRelacionados(PedidoVenta)

            'TRAE ANTICIPOS APLICADOS
            Call TraerAnticipos(PedidoVenta)

        End If

        ' Normal exit closes the reader. If no row matched, the function still returns False from
        ' the earlier default.
        dr.Close()
        dr = Nothing

        Exit Function
Err_:
        ' The reader is closed only if it was opened and is still open. The function then returns
        ' False before the error text is shown.
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        dr = Nothing
        TraerDatosPedidoVenta = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatosPedidoVenta )")

    End Function


End Class
