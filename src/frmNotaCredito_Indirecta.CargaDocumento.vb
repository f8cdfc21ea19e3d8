' Cancels the credit note selected in the grid and loads an indirect credit note ('NCI') with its
' customer, balances and related CFDI into the form. The cancel handler reads the document's
' status with DameEstatusCLI_EdoCta: a CAPTURA document is cancelled directly through
' CLI_SP_CancelaNotaCreditoCargo and the grid is refilled, and any other status opens the
' authorization request form, prefilled from the grid row. TraerDatosDocto runs one query over
' CLI_EdoCta joined to Clientes, fills the header, address, catalog combos, totals and balances,
' and for CFDI 3.3 calls TraerListCFDIRelacionados. Every query runs on the shared Glb_cnnServer
' connection, and each reader is closed before the method exits so that the next command can run
' on it.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports torreVio.NetVariables
Imports System.Web

Partial Public Class frmNotaCredito_Indirecta
    Inherits System.Windows.Forms.Form

    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click

        ' Set before any check, so it stays 4 even when the user backs out or an error occurs.
        AccionPedidoVenta = 4

        ' Any runtime error jumps to L0 and only shows Err.Description. This includes a missing
        ' CurrentRow when the grid has no selection.
        On Error GoTo L0

        Dim iRow As Integer
        iRow = Grid.CurrentRow.Index
        If iRow < 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        Dim Movimiento As String, sEstatus, MovimientoOrigen As String
        Movimiento = Grid.Rows(iRow).Cells("ColCve_Documento").Value

        ' Only positions 1 (status), 2 (origin document), 4 and 5 of the returned array are used.
        ' The last two go into form-level fields.
        Dim resultdataEstatus() As String = DameEstatusCLI_EdoCta(Movimiento)
        sEstatus = resultdataEstatus(1)
        MovimientoOrigen = resultdataEstatus(2)
        sAutorizado = resultdataEstatus(4)
        sAccion = resultdataEstatus(5)

        ' A pending request only triggers a warning. Answering Yes goes on to the status check
        ' below, so a CAPTURA document can still be cancelled directly.
        If ExisteCliSolicitudAutorizacion(Movimiento, "CLI_EdoCta", "CANCELAR") = True Then
            If MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud de Autorizacion ") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If


        ' The comparison ignores case and surrounding spaces. Every status other than CAPTURA
        ' needs an authorization request instead of a direct cancellation.
        If UCase(Trim(sEstatus)) = "CAPTURA" Then
            If MsgBox("Deseas Cancelar  el Documento : " & Trim(Movimiento) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim sMotivo As String
            ' InputBox returns an empty string on Cancel, so both Cancel and a blank reason end
            ' with the same "cancelled" message.
            sMotivo = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " & Movimiento.Trim)

            If sMotivo.Trim.Length = 0 Then
                MsgBox("La operacion solicitada ha sido cancelada ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                Exit Sub
            End If

            ' The limit applies to the trimmed text, so a reason of 201 characters is rejected and
            ' one of exactly 200 is accepted.
            If sMotivo.Trim.Length > 200 Then
                MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                Exit Sub
            End If

            ' When the call fails, no message is shown here and the grid is not refreshed.
            If CLI_SP_CancelaNotaCreditoCargo(Movimiento.Trim, sMotivo.Trim) = True Then
                MsgBox("El movimiento " & Movimiento.Trim & " se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")

                RellenaGrid()
            End If
        Else
            FrmCliSolicitaCancelacion.txtTipoAutorizacion.Text = "CANCELAR"
            ' The request carries the origin document in txtDocumento, while txtMovimiento below
            ' gets the credit note's own key.
            FrmCliSolicitaCancelacion.txtDocumento.Text = MovimientoOrigen
            FrmCliSolicitaCancelacion.txtId_Cliente.Text = Grid.Rows(iRow).Cells("ColCliente").Value
            FrmCliSolicitaCancelacion.TxtCliente.Text = Grid.Rows(iRow).Cells("ColNombreCliente").Value
            FrmCliSolicitaCancelacion.txt_Id_Sucursal.Text = Grid.Rows(iRow).Cells("ColSucursal").Value
            FrmCliSolicitaCancelacion.txtTotal.Text = Grid.Rows(iRow).Cells("ColTotal").Value

            FrmCliSolicitaCancelacion.txtTabla.Text = "CLI_EdoCta"
            FrmCliSolicitaCancelacion.txtDeptoAutoriza.Text = "CONTROL"
            FrmCliSolicitaCancelacion.txtMovimiento.Text = Movimiento
            FrmCliSolicitaCancelacion.txtConcepto.Text = Grid.Rows(iRow).Cells("ColConcepto").Value
            FrmCliSolicitaCancelacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
            FrmCliSolicitaCancelacion.BackColor = Color.Maroon
            FrmCliSolicitaCancelacion.Opacity = 0.9
            ' Shown modally, so the handler waits until the request form closes.
            FrmCliSolicitaCancelacion.ShowDialog()
        End If

        Exit Sub
L0:
        MsgBox(Err.Description, vbOKOnly, "Error ( Cancelar Cotizacion )")
    End Sub
    ''' <summary>
    ''' Returns True and sets iOpcEx1 to 1 only when a matching NCI row is found. When nothing is
    ''' found or an error occurs, it returns False and iOpcEx1 stays 0.
    ''' </summary>
    Public Function TraerDatosDocto(ByVal Cve_DoctoNCR As String) As Boolean

        On Error GoTo L0
        iOpcEx1 = 0

        Dim sSql As String = ""

        ' The COALESCE defaults give PUE, 99, G02, MXN and MEX when a value is missing. A missing
        ' version_cfdi becomes '0', which matches neither version branch further down.
        sSql = sSql & " Select Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado, coalesce(doc.version_cfdi,'0') as version_cfdi ,"
        sSql = sSql & " doc.id_Sucursal,cve_documento,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        sSql = sSql & " Coalesce(c.c_Pais,'MEX') as c_Pais, "
        sSql = sSql & " Coalesce(doc.c_MetodoPago,'PUE') as c_MetodoPago,Coalesce(doc.c_FormaPago,'99') as c_FormaPago, "
        sSql = sSql & " Coalesce(doc.c_UsoCFDI,'G02') as c_UsoCFDI,Coalesce(doc.c_Moneda,'MXN') as c_Moneda, "
        sSql = sSql & " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.Rfc,doc.id_vendedor,"
        sSql = sSql & " Coalesce(c.direccion,'') as direccion , Coalesce(c.entrecalles,'') entrecalles ,Coalesce(c.colonia,'') colonia, Coalesce(c.ciudad,'') ciudad, Coalesce(c.edo,'') edo, Coalesce(c.c_pais,'MEX') c_pais,Coalesce(c.CPostal,'') CPostal,"
        sSql = sSql & " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,"
        sSql = sSql & " coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"
        ' The four subqueries sum SaldoDocto over the same customer, branch and currency, counting
        ' only ACTUALIZAD or REVOCADO rows. This one covers every charge.
        sSql = sSql & " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and D.CARGO>0) as saldoactual, "
        ' A due date of today or later gives DATEDIFF <= 0 and counts as current. A due date of
        ' yesterday gives 1 and falls into saldoVencido instead.
        sSql = sSql & " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and Datediff(Day,d.fechavence,GETDATE())<=0 and D.CARGO>0) as saldoNormal, "
        sSql = sSql & " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and Datediff(Day,d.fechavence,GETDATE())>0 and D.CARGO>0)  As saldoVencido, "
        ' Credit balance is taken from payment rows whose remaining balance is negative.
        sSql = sSql & " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and D.abono>0 and d.saldodocto <0) as saldoafavor, "
        sSql = sSql & " Doc.importe, Doc.iva, Doc.total,"
        sSql = sSql & " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        sSql = sSql & " Doc.fum, Doc.id_usuario"
        sSql = sSql & " From CLI_EdoCta  Doc "
        ' The same @Id_Empresa parameter filters both the join and the WHERE clause.
        sSql = sSql & " inner join Clientes C on Doc.id_cliente=C.id_cliente AND DOC.ID_EMPRESA=@Id_Empresa"
        sSql = sSql & " Where Doc.CveTipoDocto ='NCI' "
        sSql = sSql & " And Doc.Id_Empresa =@Id_Empresa"
        sSql = sSql & " And Doc.Cve_Documento= @Cve_Documento"

        Dim cmd As New SqlCommand(sSql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa.Trim)
        cmd.Parameters.AddWithValue("@Cve_Documento", Trim(Cve_DoctoNCR))
        Dim dr As SqlDataReader
        dr = cmd.ExecuteReader

        TraerDatosDocto = False

        If dr.HasRows = True Then

            ' If several rows matched, the last row read would determine what the controls show.
            While dr.Read = True

                DpFecha.Value = dr("Fecha")

                cboSucursal.Text = Trim(dr("id_sucursal"))
                txtMovimiento.Text = Trim(dr("cve_documento"))
                txtFolio.Text = Trim(dr("Folio"))
                txtSerie.Text = dr("Serie").ToString.Trim

                If TxtCliente.Text.Trim = "000000" Then
                    iCambiaCliente = 1
                End If

                TxtConcepto.Text = dr("Concepto").ToString.Trim

                TxtCliente.Text = Trim(dr("Id_Cliente"))
                TxtRfcCliente.Text = Trim(dr("Rfc"))
                TxtNombreCliente.Text = Trim(dr("NombreCliente"))

                txtDirCli.Text = Trim(dr("Direccion"))
                txtCiudadCli.Text = Trim(dr("Ciudad"))
                txtEntreCallesCli.Text = Trim(dr("entrecalles"))
                txtColoniaCli.Text = Trim(dr("Colonia"))
                CmbEstadocli.Text = Trim(dr("edo"))
                CboPaisCli.SelectedValue = Trim(dr("c_Pais"))
                txtCPCli.Text = Trim(dr("CPostal"))

                CboMetodoPago.SelectedValue = Trim(dr("c_MetodoPago"))
                cboUsoCfdi.SelectedValue = Trim(dr("c_UsoCFDI"))
                CboFormaPago.SelectedValue = dr("c_FormaPago")
                CboMoneda.SelectedValue = Trim(dr("c_Moneda"))

                ' FormatCurrency uses the current culture's currency symbol and rounds to two
                ' decimals.
                txtImporte.Text = FormatCurrency(dr("importe"), 2)
                TxtImpIva.Text = FormatCurrency(dr("iva"), 2)
                txtTotal.Text = FormatCurrency(dr("Total"), 2)
                txtTipoCambio.Text = Trim(dr("tcambio"))

                ' The salesperson list is refilled for this customer and branch first, so that the
                ' stored id_vendedor can be selected from it.
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), dr("Id_Sucursal"))
                SeleccionaVendedorCaptura(dr("id_vendedor").ToString, "")

                ' For 3.3 the related invoice comes from Cli_CFDI_Relacionados and the manual
                ' reference box is hidden. For 3.2 the box is shown, and any other version leaves
                ' its visibility unchanged.
                If Trim(dr("version_cfdi")) = "3.3" Then
                    TraerListCFDIRelacionados(txtMovimiento.Text)
                    gbReferencia.Visible = False
                ElseIf Trim(dr("version_cfdi")) = "3.2" Then
                    gbReferencia.Visible = True
                End If

                TxtSaldoActual.Text = FormatCurrency(dr("saldoactual"), 2)
                TxtSaldoNormal.Text = FormatCurrency(dr("saldoNormal"), 2)
                TxtSaldoVencido.Text = FormatCurrency(dr("saldoVencido"), 2)
                TxtSaldoPorAplicar.Text = FormatCurrency(dr("saldoafavor"), 2)
            End While

            TraerDatosDocto = True
            iOpcEx1 = 1
        End If

        dr.Close()
        dr = Nothing

        Exit Function
L0:
        ' dr is Nothing when ExecuteReader itself failed. Otherwise it is closed so the shared
        ' connection stays usable.
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        TraerDatosDocto = False
        MsgBox(Err.Description, vbOKOnly, "Error ( TraerDatosDocto )")
    End Function
    ''' <summary>
    ''' Fills the related-invoice boxes from the related-documents table joined to CLI_EdoCta. With
    ''' several related rows, the last one read stays on screen, and with none the boxes are
    ''' cleared.
    ''' </summary>
    Public Sub TraerListCFDIRelacionados(ByVal Movimiento As String)

        On Error GoTo L0

        Dim sSql As String = ""

        sSql = "  Select R.Cve_Documento,R.Cve_Documento_Rel,R.UUID_Rel , Coalesce(C.SerieFiscal,'') as Serie,C.Numero as Folio"
        sSql = sSql & " FROM Cli_CFDI_Relacionados  R Inner join CLI_EdoCta C on R.Cve_Documento_Rel= C.Cve_Documento "
        sSql = sSql & " where R.Cve_Documento =@Cve_Documento"

        Dim cmd As New SqlCommand(sSql, Glb_cnnServer)
        ' A Nothing argument is sent as an empty string, which matches no row and clears the
        ' boxes.
        cmd.Parameters.AddWithValue("@Cve_Documento", If(Movimiento, ""))
        Dim dr As SqlDataReader
        dr = cmd.ExecuteReader

        ' The related-CFDI table is emptied but not refilled by this method.
        dtRelCfdi.Rows.Clear()

        If dr.HasRows = True Then
            While dr.Read
                txtMovimientoFactura.Text = Trim(dr("Cve_Documento_Rel"))
                txtUUIDFact.Text = Trim(dr("UUID_Rel"))
                txtSerieFactura.Text = dr("Serie")
                txtFolioFactura.Text = dr("Folio")
            End While
        Else
            txtMovimientoFactura.Text = ""
            txtUUIDFact.Text = ""
            txtSerieFactura.Text = ""
            txtFolioFactura.Text = ""
        End If

        dr.Close()
        dr = Nothing

        Exit Sub
L0:
        ' Restores the cursor in case a caller set a wait cursor before the failure.
        Me.Cursor = Cursors.Default
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        MsgBox(Err.Description, vbOKOnly, "Error ( TraerListCFDIRelacionados )")
    End Sub


End Class
