' This partial form class handles two actions on a sales document. cmdEliminar_Click takes the
' selected grid row, reads its current status through DameEstatusPedidoVenta and chooses an action
' by concept. Quotes and sales orders get a cancellation (or omit) dialog, after which the grid is
' reloaded. Remisiones get a revocation request through the shared solicitation form.
' TraerDatosPedidoVenta reads one movement from Facturas joined to Clientes into the form's
' controls, sets form-level state, then loads the movement's detail, related CFDI and advances.
' Both methods use On Error handlers that show Err.Description in a message box.
Imports System.Data.SqlClient
Partial Public Class frmRemisionesInterCias
    Inherits System.Windows.Forms.Form


    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        Dim iRen As Integer, sMovto As String, sEstatus As String, sConcepto As String, sCancel As String
        ' Assigned before any validation, so the value stays set even when the method exits early
        ' or fails.
        AccionPedidoVenta = 4
        ' Any runtime error jumps to GeneraMovto, including the error raised when Grid.CurrentRow
        ' is Nothing because no row is selected.
        On Error GoTo GeneraMovto
        iRen = Grid.CurrentRow.Index

        If iRen < 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        ' ColTipoCanc is used only by the REMISION branch below, where it must equal "CANCELABLE"
        ' exactly.
        sMovto = Grid.Rows(iRen).Cells("ColVenta").Value
        sCancel = Grid.Rows(iRen).Cells("ColTipoCanc").Value

        Dim result() As String
        ' The array is read at indexes 1, 2, 4 and 5 as status, concept, sAutorizado and sAccion.
        ' The last two are not declared in this method, so this assignment changes state outside
        ' it.
        result = DameEstatusPedidoVenta(sMovto)
        sEstatus = result(1)
        sConcepto = result(2)
        sAutorizado = result(4)
        sAccion = result(5)

        'Valida si ya fue cancelado'

        If sConcepto.Trim.ToUpper = "COTIZACION" Or sConcepto.Trim.ToUpper = "PEDIDO_VTA" Then

            ' For a quote or sales order, any of these statuses blocks the dialog. Only CANCELADO
            ' shows a message; for example FACTURADO or PROCESADO ends the method with no
            ' feedback.
            If {"CANCELADO", "FACTURADO", "REMISIONADO", "ENPROCESO", "PROCESADO"}.Contains(sEstatus.Trim.ToUpper) Then
                If sEstatus.Trim.ToUpper = "CANCELADO" Then
                    MsgBox("El Movimiento ya ha sido  CANCELADO ", MsgBoxStyle.Exclamation, "Estatus Incorrecto")
                    Exit Sub
                End If
            Else

                ' A fresh dialog instance is created for each attempt and prefilled from the
                ' selected row, with the table fixed to FACTURAS.
                Dim objCancelaDocto As New frmCliCancelacionDoctoVta

                objCancelaDocto.txtDocumento.Text = Grid.Rows(iRen).Cells("ColTipoDocto").Value
                objCancelaDocto.txtId_Cliente.Text = Grid.Rows(iRen).Cells("ColCliente").Value
                objCancelaDocto.TxtCliente.Text = Grid.Rows(iRen).Cells("ColNombreCliente").Value
                objCancelaDocto.txt_Id_Sucursal.Text = Grid.Rows(iRen).Cells("ColSucursal").Value
                objCancelaDocto.txtTotal.Text = Grid.Rows(iRen).Cells("ColImporte").Value
                objCancelaDocto.txtTabla.Text = "FACTURAS"
                objCancelaDocto.txtMovimiento.Text = sMovto
                objCancelaDocto.txtConcepto.Text = Grid.Rows(iRen).Cells("ColConcepto").Value
                objCancelaDocto.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")

                ' A PEDIDO_VTA in status COLOCADO reuses the same dialog as an omit action: the
                ' button reads OMITIR and the note says the movement is left for supervisor review
                ' rather than cancelled.
                If UCase(Trim(sConcepto)) = "PEDIDO_VTA" And UCase(Trim(sEstatus)) = "COLOCADO" Then
                    objCancelaDocto.cmdEjecutar.Text = "OMITIR"
                    objCancelaDocto.lbl_Titulo.Text = "Omitir Movimiento en Sistema"
                    objCancelaDocto.lbl_Nota.Text = "EL " + sConcepto + " tiene estatus [COLOCADO] " + vbCrLf +
                        "Este tipo de movimiento no se CANCELA." + vbCrLf +
                        " Se omite para su revisión por parte de un supervisor."
                Else
                    objCancelaDocto.lbl_Titulo.Text = "Cancelacion del Movimiento"
                    objCancelaDocto.lbl_Nota.Text = "_____________________________________"
                End If

                ' ShowDialog blocks until the dialog closes. RellenaGrid then reloads the grid
                ' whatever the user chose, so any status the dialog changed is shown.
                objCancelaDocto.ShowDialog()
                RellenaGrid()

            End If

        ElseIf sConcepto.Trim.ToUpper = "REMISION" Then
            ' Remisiones are refused unless the row's ColTipoCanc text is exactly "CANCELABLE";
            ' the message points to applications or a date in another period as possible causes.
            If sCancel <> "CANCELABLE" Then
                MsgBox("El Documento no es CANCELABLE , revise si tiene aplicaciones o su fecha es de otro periodo", MsgBoxStyle.Exclamation, "Atencion")
                Exit Sub
            End If
            ' A revocation request is prepared only while the status is neither CANCELADO nor
            ' REVOCADO; the Else branch reports those two as already revoked.
            If sEstatus.Trim.ToUpper <> "CANCELADO" And sEstatus.Trim.ToUpper <> "REVOCADO" Then

                ' If a revocation request is already pending, the user must confirm before a
                ' second one is sent. Choosing No stops here.
                If ExisteCliSolicitudAutorizacion(sMovto, "FACTURAS", "REVOCAR") Then
                    If MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Solicitud de Autorizacion ") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                ' FrmCliSolicitaCancelacion is used through its default instance, not a new
                ' object, so every field set here overwrites whatever an earlier request left on
                ' that same instance.
                FrmCliSolicitaCancelacion.txtTipoAutorizacion.Text = "REVOCAR"
                FrmCliSolicitaCancelacion.txtTipoAutorizacion.Text = "REVOCAR"
                FrmCliSolicitaCancelacion.txtDocumento.Text = Grid.Rows(iRen).Cells("ColTipoDocto").Value
                FrmCliSolicitaCancelacion.txtId_Cliente.Text = Grid.Rows(iRen).Cells("ColCliente").Value
                FrmCliSolicitaCancelacion.TxtCliente.Text = Grid.Rows(iRen).Cells("ColNombreCliente").Value
                FrmCliSolicitaCancelacion.txt_Id_Sucursal.Text = Grid.Rows(iRen).Cells("ColSucursal").Value
                FrmCliSolicitaCancelacion.txtTotal.Text = Grid.Rows(iRen).Cells("ColImporte").Value
                ' The CFDI cancellation-method label and reason combo are hidden for this REVOCAR
                ' request, and the request is routed to the ALMACEN department.
                FrmCliSolicitaCancelacion.lblMetodoCancCfdi.Visible = False
                FrmCliSolicitaCancelacion.cboRazonCancelacionCfdi.Visible = False
                FrmCliSolicitaCancelacion.txtTabla.Text = "FACTURAS"
                FrmCliSolicitaCancelacion.txtDeptoAutoriza.Text = "ALMACEN"
                FrmCliSolicitaCancelacion.txtMovimiento.Text = sMovto
                FrmCliSolicitaCancelacion.txtConcepto.Text = Grid.Rows(iRen).Cells("ColConcepto").Value
                FrmCliSolicitaCancelacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                FrmCliSolicitaCancelacion.Opacity = 0.9
                ' Unlike the quote/order branch, the grid is not reloaded after this dialog
                ' closes.
                FrmCliSolicitaCancelacion.ShowDialog()
            Else
                If sEstatus.Trim.ToUpper = "CANCELADO" Or sEstatus.Trim.ToUpper = "REVOCADO" Then
                    MsgBox("La Factura ya ha sido  REVOCADA ", MsgBoxStyle.Exclamation, "Estatus Incorrecto")
                    Exit Sub
                End If
            End If
        End If

        ' Ends the normal path so execution does not fall into the error handler below.
        Exit Sub
GeneraMovto:
        ' Only the error text is shown; any dialog already opened or field already filled is left
        ' as it was.
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Cancelar Movimiento )")

    End Sub

    ''' <summary>
    ''' Returns True only when the query returns at least one row. On a row it fills the header
    ''' controls and then loads the lines, related CFDI and advances for the same movement. It
    ''' returns False with the controls untouched when no row matches, and False after a message
    ''' when an error occurs.
    ''' </summary>
    Public Function TraerDatosPedidoVenta(ByVal PedidoVenta As String) As Boolean
        Dim DataReader As SqlDataReader
        Dim Comm_Command As SqlCommand
        Dim Sql As String
        Dim sUsoCfdi As String
        On Error GoTo MuestraErr
        ' Reset to 0 here and set to 1 only after a row has been loaded, so other code can tell
        ' whether a load completed.
        iOpcEx1 = 0

        Sql = ""
        ' The Coalesce calls supply defaults for nullable columns: Serie '', c_Pais 'MEX',
        ' c_MetodoPago 'PPD', c_FormaPago '99', c_UsoCFDI 'P01', c_Moneda 'MXN', regime 'XXX' with
        ' description 'NO ESPECIFICADO', and iTipoEntrega 0.
        Sql = Sql + " Select V.movimiento, "
        Sql = Sql + " Coalesce(Serie,'') as Serie,    "
        Sql = Sql + " Folio,    "
        Sql = Sql + " Fecha,    "
        Sql = Sql + " V.id_sucursal,    "

        Sql = Sql + " V.ID_Cliente,V.GpoCredito, "
        Sql = Sql + " V.NomFac,         "
        Sql = Sql + " V.entrecallesfac, "
        Sql = Sql + " V.ColoniaFac,     "
        Sql = Sql + " V.direccionfac,   "
        Sql = Sql + " V.ciudadfac,      "
        Sql = Sql + " V.edofac,         "
        Sql = Sql + " V.PaisFac,Coalesce(V.c_Pais,'MEX') as c_Pais, "
        Sql = Sql + " V.CPostalFac,     "
        Sql = Sql + " V.rfc,            "
        Sql = Sql + " V.NoCtaPago,      "
        Sql = Sql + " V.tipocredito,    "
        Sql = Sql + " V.tipodocto,      "
        Sql = Sql + " V.concepto,       "
        Sql = Sql + " V.Plazo,          "
        Sql = Sql + " Coalesce(V.c_MetodoPago,'PPD') as c_MetodoPago,Coalesce(V.c_FormaPago,'99') as c_FormaPago, "
        Sql = Sql + " Coalesce(V.c_UsoCFDI,'P01') as c_UsoCFDI,Coalesce(V.c_Moneda,'MXN') as c_Moneda, "

        Sql = Sql + " V.tcambio,        "
        Sql = Sql + " V.fechavence,     "
        Sql = Sql + " V.Renglones,      "
        Sql = Sql + " V.Articulos,      "
        Sql = Sql + " V.Subtotal,       "

        Sql = Sql + " V.impuestoart,    "
        Sql = Sql + " V.Descuentoart,   "
        Sql = Sql + " V.neto,           "
        Sql = Sql + " V.TipoDocto,      "
        Sql = Sql + " V.Estatus,        "
        Sql = Sql + " V.Id_Vendedor,    "
        Sql = Sql + " Coalesce(V.OC,'') as OC,           "
        Sql = Sql + " Coalesce(V.Observaciones,'') as Observaciones,"
        Sql = Sql + " Coalesce(C.c_RegimenFiscal,'XXX') c_RegimenFiscal ,"
        Sql = Sql + " Coalesce((Select  Descripcion from sat.c_regimenfiscal R  where R. c_regimenFiscal=C.c_RegimenFiscal ),'NO ESPECIFICADO') RegimenFiscal,"
        Sql = Sql + " V.Fum,            "
        Sql = Sql + " V.id_Usuario,     "
        Sql = Sql + " Coalesce(V.iTipoEntrega,0) iTipoEntrega,     "

        ' saldoactual sums SaldoDocto from CLI_EdoCta for the same company, client and document
        ' currency, counting only rows with sEstatus 'ACTUALIZAD'. It gives 0 when there are none.
        Sql = Sql + " (Select CoalEsce(Sum(d.SaldoDocto),0)  "
        Sql = Sql + " From CLI_EdoCta d where d.id_empresa = @Id_Empresa and d.id_cliente = C.id_cliente "
        Sql = Sql + " And d.moneda =V.moneda and d.sEstatus='ACTUALIZAD') as saldoactual,"
        Sql = Sql + " CoalEsce(c.plazo,0) as plazocli,"
        Sql = Sql + " CoalEsce(c.limitecredito,0) as limite ,"
        Sql = Sql + " CoalEsce(c.id_precio,0) as id_precio,C.Iva_Frontera "
        Sql = Sql + " From Facturas V "
        ' The company and movement filters sit in the inner join's ON clause, which has the same
        ' effect as a WHERE clause.
        Sql = Sql + " Inner Join Clientes C on V.Id_Empresa = @Id_Empresa "
        Sql = Sql + " and V.id_Cliente = C.id_Cliente "
        Sql = Sql + " And V.movimiento = @Movimiento   "


        Comm_Command = New SqlCommand(Sql, Glb_cnnServer)
        Comm_Command.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa.Trim)
        ' Both values are trimmed and passed as parameters rather than concatenated into the SQL
        ' text.
        Comm_Command.Parameters.AddWithValue("@Movimiento", Trim(PedidoVenta))
        DataReader = Comm_Command.ExecuteReader()
        TraerDatosPedidoVenta = False

        If DataReader.HasRows = True Then
            ' If several rows matched, each pass overwrites the same controls, so the last row
            ' read wins.
            While DataReader.Read()

                DpFecha.Value = DataReader.Item("Fecha")

                cboSucursal.Text = Trim(DataReader.Item("id_sucursal"))

                txtMovimiento.Text = Trim(DataReader.Item("Movimiento"))
                cboTipoDocumento.Text = Trim(DataReader.Item("TipoDocto"))
                txtFolio.Text = Trim(DataReader.Item("Folio"))
                txtSerie.Text = DataReader.Item("Serie").ToString.Trim
                TxtConcepto.Text = DataReader.Item("Concepto").ToString.Trim
                TxtCliente.Text = Trim(DataReader.Item("Id_Cliente"))

                ' Records the loaded client in a global, separate from the text box, which the
                ' user may change later.
                Glb_IdCliente_Ant = TxtCliente.Text


                TxtRfcCliente.Text = Trim(DataReader.Item("Rfc"))
                TxtNombreCliente.Text = Trim(DataReader.Item("NomFac"))

                txtOC.Text = Trim(DataReader.Item("OC"))
                txtObservaciones.Text = Trim(DataReader.Item("Observaciones"))
                txtc_RegimenFiscal.Text = Trim(DataReader.Item("c_RegimenFiscal"))
                txtRegimenFiscal.Text = Trim(DataReader.Item("RegimenFiscal"))

                ' Kept in a local until after the loop, because cboUsoCfdi is refilled for the
                ' fiscal regime before this value is selected.
                sUsoCfdi = Trim(DataReader.Item("c_UsoCFDI"))
                chk_UsaIvaFrontera.Checked = DataReader.Item("Iva_Frontera")

                txtDirCli.Text = Trim(DataReader.Item("DireccionFac"))
                txtCiudadCli.Text = Trim(DataReader.Item("CiudadFac"))
                txtEntreCallesCli.Text = Trim(DataReader.Item("entrecallesfac"))
                txtColoniaCli.Text = Trim(DataReader.Item("ColoniaFac"))
                txtEdoCli.Text = Trim(DataReader.Item("edofac"))
                txtCPCli.Text = Trim(DataReader.Item("CPostalFac"))
                txtcPaisCli.Text = Trim(DataReader.Item("c_Pais"))
                txtPaisCli.Text = Trim(DataReader.Item("PaisFac"))
                txtCtaBancaria.Text = Trim(DataReader.Item("NoCtaPago"))
                CboMetodoPago.SelectedValue = Trim(DataReader.Item("c_MetodoPago"))
                CboFormaPago.SelectedValue = DataReader.Item("c_FormaPago")

                txtMoneda_A.Text = Trim(DataReader.Item("c_Moneda"))
                CboMoneda.SelectedValue = Trim(DataReader.Item("c_Moneda"))

                txtTC_A.Text = CDbl(DataReader.Item("tcambio"))
                txtTipoCambio.Text = CDbl(DataReader.Item("tcambio"))

                CmbTipoVenta.Text = Trim(DataReader.Item("tipocredito"))
                TxtTotRenglones.Text = Trim(DataReader.Item("Renglones"))
                TxtTotArticulos.Text = Trim(DataReader.Item("Articulos"))
                TxtTotSubTotal.Text = FormatNumber(DataReader.Item("SubTotal"), 2)
                TxtTotImpIva.Text = FormatNumber(DataReader.Item("impuestoart"), 2)
                txtTotDescuentos.Text = FormatNumber(DataReader.Item("Descuentoart"), 2)
                txtTotImporte.Text = FormatNumber(DataReader.Item("neto"), 2)
                ' The vendor list is refilled for this client and branch before SelectedValue is
                ' set, so the stored vendor can match an item.
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(DataReader.Item("Id_Sucursal")))
                CboVendedor.SelectedValue = DataReader.Item("id_vendedor")

                TxtSaldoCliente.Text = FormatNumber(CDbl(DataReader.Item("saldoactual")), 2)
                txtPlazo.Text = Trim(DataReader.Item("Plazo"))
                iPlazo = Val(DataReader.Item("PlazoCli"))
                TxtLimiteCreditoCliente.Text = FormatCurrency(CDbl(DataReader.Item("limite")), 2)
                iPrecioxCliente = Val(DataReader.Item("id_precio"))
                txtFechaVence.Text = Format(DataReader.Item("Fechavence"), "dd/MM/yyyy")
                ' Available credit is the limit minus the current balance; for example 50000 −
                ' 12500.5 = 37499.5, shown with two decimals.
                txtSaldoDisponible.Text = FormatNumber(CDbl(DataReader.Item("limite") - DataReader.Item("saldoactual")), 2)


                ' An iTipoEntrega of 1 checks rbCliente and 2 checks rbReparto. Any other value,
                ' including the coalesced 0, clears both.
                If DataReader.Item("iTipoEntrega") = 1 Then
                    rbCliente.Checked = True
                    rbReparto.Checked = False

                ElseIf DataReader.Item("iTipoEntrega") = 2 Then
                    rbCliente.Checked = False
                    rbReparto.Checked = True
                Else
                    rbCliente.Checked = False
                    rbReparto.Checked = False

                End If

            End While

            TraerDatosPedidoVenta = True
            ' Runs after the loop, once chk_UsaIvaFrontera holds the client's Iva_Frontera value.
            ValidaIvaFrontera()

            iOpcEx1 = 1
            ' These tables are checked before RellenaGridDetalle and TraerListCFDIRelacionados
            ' reload them, so the counts reflect what they held before this load. Any rows block
            ' changing the client; none allow it.
            If dtDetallePedidoVta.Rows.Count > 0 Or dtRelCfdi.Rows.Count > 0 Then
                iCambiaCliente = 0
            Else
                iCambiaCliente = 1
            End If

            ' Client "000000" always allows changing the client, whatever the tables hold.
            If TxtCliente.Text.Trim = "000000" Then
                iCambiaCliente = 1
            End If

            pubRellenarCboUsoCFDI(cboUsoCfdi, Trim(txtc_RegimenFiscal.Text))
            cboUsoCfdi.SelectedValue = Trim(sUsoCfdi)

            RellenaGridDetalle(PedidoVenta)
            TraerListCFDIRelacionados(PedidoVenta)

            TraerAnticipos(PedidoVenta)

        End If

        ' Reached both when no row matched, with the function still False, and after a successful
        ' load.
        DataReader.Close()
        DataReader = Nothing
        Exit Function

MuestraErr:
        ' DataReader is Nothing when the error occurred before ExecuteReader, so it is closed only
        ' if it was opened.
        If Not DataReader Is Nothing Then DataReader.Close()
        DataReader = Nothing
        TraerDatosPedidoVenta = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatosPedidoVenta )")

    End Function

End Class
