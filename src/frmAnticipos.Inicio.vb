' Implements the advance-payment form's startup and state handling and the SQL text for its
' consultation grid. On load it fills the branch, bank, account, seller and SAT catalog combos and
' presets the service line from the activity article. Reset restores capture fields to defaults,
' and the Activa/DesActiva routines switch between toolbar buttons and the accept/cancel pair.
' EstableceSql builds a query over CLI_EdoCta rows of type ANTICIPO from the consultation filters,
' and CmdRefrescar_Click reloads the grid through RellenaGrid.
Imports System.Windows.Forms


Partial Public Class frmAnticipos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the capture area to a blank document: amounts become zero formatted with two
    ''' decimals and the exchange rate becomes 1. The combo presets only select something once Load
    ''' has bound those combos, and CboBancos needs at least one item for index 0.
    ''' </summary>
    Private Sub Reset()
        DpFecha.Value = Date.Today
        iCambiaCliente = 0
        TxtNombreCliente.Text = ""
        TxtConcepto.Text = ""
        TxtCliente.Text = ""
        TxtRfcCliente.Text = ""
        txtEstatusCliente.Text = ""
        txtc_RegimenFiscal.Text = ""
        txtRegimenFiscal.Text = ""
        txtObservaciones.Text = ""
        txtDirCli.Text = ""
        txtEntreCallesCli.Text = ""
        txtColoniaCli.Text = ""
        txtNumDirCli.Text = ""
        txtCPCli.Text = ""
        txtCiudadCli.Text = ""
        CmbEstadocli.Text = ""
        CboPaisCli.Text = ""
        txtNoCtaPago.Text = ""
        CboBancos.SelectedIndex = 0
        txtRfcBanco.Text = ""
        txtTipoCambio.Text = FormatCurrency(1, 2)
        txtFolio.Text = ""
        txtSerie.Text = ""
        TxtSaldoActual.Text = FormatCurrency(0, 2)
        TxtSaldoNormal.Text = FormatCurrency(0, 2)
        TxtSaldoPorAplicar.Text = FormatCurrency(0, 2)
        TxtSaldoVencido.Text = FormatCurrency(0, 2)

        ' Focus goes to the client box so capture starts from the client key; the address group
        ' stays hidden until it is shown again elsewhere.
        TxtCliente.Focus()
        gBoxDomicilio.Visible = False

        ' Client-dependent flags go back to zero so settings from a previously chosen client do
        ' not carry into the next document.
        iOpGpoCredito = 0
        iPrecioxCliente = 0
        iPlazo = 0
        iOpcEx1 = 0

        ' Only the rows are cleared; the table structures are kept for reuse in the next capture.
        dtDetallePedidoVta.Rows.Clear()
        dtDetallePedidoVtaTempo.Rows.Clear()

        txtImporte.Text = FormatNumber(0, 2)
        TxtImpIva.Text = FormatNumber(0, 2)
        txtTotal.Text = FormatNumber(0, 2)

        CboMoneda.SelectedValue = "MXN"
        CboMetodoPago.SelectedValue = "PUE"
        CboFormaPago.SelectedValue = "99"
        cboUsoCfdi.SelectedValue = "P01"

        ' Unbinding the list empties the related-CFDI view without touching the table that was
        ' bound to it.
        listCfdiRelacionados.DataSource = Nothing

    End Sub

    Private Sub frmAnticipos_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub

    Private Sub frmAnticipos_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate

    End Sub
    Private Sub frmAnticipos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Seguridad
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            ' Applies only when the trimmed profile, compared case-insensitively, is INCLUYENTE;
            ' EvaluarAcciones receives the form name and the four main action buttons.
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If


        ' Grid layout and the related-documents table are prepared before any combo is filled.
        FormateaGrid()
        CrearDtRel()

        'Cargar Cabeceras
        iOpcCbos = 0

        'Consecutivo
        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        ' The consultation combo is filled with True and the capture combo with False;
        ' EstableceSql treats a SelectedValue of 0 in the consultation combo as no branch filter.
        pubRellenarCboSucursales(cboSucursal, False, Glb_TipoSucursales_Clientes)

        CargarBancos(CboBancos)
        CargarCuentaBancarias(CboCuentas, Glb_Id_Empresa, "", False)


        pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")
        If CboVendedorConsulta.Items.Count > 0 Then
            ' Preselects the entry whose value is 0, and only when the seller list is not empty.
            CboVendedorConsulta.SelectedValue = 0
        End If


        ' iOpcCbos is 0 while the branch, bank, account and seller combos load and 1 from the SAT
        ' catalogs on.
        iOpcCbos = 1

        'Cargar Catalogos del SAT
        pubRellenarCboCatalogos(cboUsoCfdi, "USO_CFDI_ANTICIPO", False)
        ' Catalog keys pick the SAT lists; the consultation currency combo uses True, unlike the
        ' capture combos.
        pubRellenarCboCatalogos(CboMetodoPago, "METODOPAGO_ANTICIPO", False)
        pubRellenarCboCatalogos(CboFormaPago, "FORMAPAGO", False)
        pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        pubRellenarCboCatalogos(cboMonedaConsulta, "MONEDA", True)
        pubRellenarCboCatalogos(CboPaisCli, "PAIS", False)
        pubRellenarCboCatalogos(CboImpuestoArt, "IMPUESTOS_TRASLADOS", False)
        pubRellenarCboCatalogos(CboTipoFactorArt, "TIPOFACTOR", False)
        pubRellenarCboCatalogos(CboTasaImpArt, "TASA_IVA", False)
        pubRellenarCboCatalogos(cboTipoRelacionCFDI, "TIPO_RELACION_CFDI_PAGO", False)


        ' The array is replaced by the function's result, which must hold at least six elements
        ' because indices 0 through 5 are read below.
        Dim strInfo(6) As String
        strInfo = pubTraerArticuloActividad()

        txtCveProdServ.Text = strInfo(0)    'c_ClaveProdServ

        txtDescripcionServicio.Text = strInfo(1)  'Descripcion
        CboUnidadVta.Text = strInfo(2)      'c_ClaveUnidad

        CboImpuestoArt.SelectedValue = strInfo(3) 'c_Impuesto
        CboTipoFactorArt.SelectedValue = strInfo(4) 'c_TipoFactor
        CboTasaImpArt.Text = strInfo(5)     'PorcentajeIVA

        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            ' The permission check runs again after all loading, so the button state it sets is
            ' the one left in place.
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

    End Sub
    Private Sub frmAnticipos_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Errors are ignored so a resize that yields an invalid height does not stop the form.
        ' Example: form height 600 and FrameAcciones 80 give SSTab 480; with FrameConsultas 100
        ' the grid gets 340.
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
    End Sub

    ''' <summary>
    ''' Enables the toolbar for browsing; used together with DesActivaOpciones when no edit is in
    ''' progress.
    ''' </summary>
    Private Sub ActivaAcciones()
        cmdNuevo.Enabled = True
        cmdModificar.Enabled = True
        cmdConsultar.Enabled = True
        cmdEliminar.Enabled = True
        cmdRefrescar.Enabled = True
        CmdReporte.Enabled = True
        BtnExporta_a_Excel.Enabled = True
    End Sub

    Private Sub ActivaOpciones()
        CmdAceptar.Enabled = True
        CmdCancela.Enabled = True
    End Sub

    ''' <summary>
    ''' Disables the toolbar while a document is being edited, so only accept/cancel stay usable.
    ''' </summary>
    Private Sub DesActivaAcciones()
        cmdNuevo.Enabled = False
        cmdModificar.Enabled = False
        cmdConsultar.Enabled = False
        cmdEliminar.Enabled = False
        CmdReporte.Enabled = False
        cmdRefrescar.Enabled = False
        BtnExporta_a_Excel.Enabled = False
    End Sub

    Private Sub DesActivaOpciones()
        CmdAceptar.Enabled = False
        CmdCancela.Enabled = False
    End Sub

    ''' <summary>
    ''' With AccionPedidoVenta 1 the client, branch, currency and exchange rate can be edited; with
    ''' 2 the client and branch are locked while date, concept and payment fields open. Any other
    ''' value only enables the frame, and VAT always stays read-only.
    ''' </summary>
    Private Sub ActivaControles()
        FrameVenta.Enabled = True
        If AccionPedidoVenta = 1 Then
            cboSucursal.Enabled = True        'Aquí necesito cargar las Sucursales
            CboMoneda.Enabled = True          'Cargar las monedas que le corresponden al Cliente 
            txtTipoCambio.Enabled = True
            TxtCliente.Enabled = True
            BtnBuscarCliente.Enabled = True   'Activar el botón de Busca Actividad
            btnAdd.Enabled = True
            btnDel.Enabled = True
            cboTipoRelacionCFDI.Enabled = True
            txtImporte.Enabled = True         'Ver si Hay descuento
            TxtImpIva.Enabled = False          'El IVA
            txtTotal.Enabled = True

        ElseIf AccionPedidoVenta = 2 Then

            DpFecha.Enabled = True
            TxtConcepto.Enabled = True
            CboFormaPago.Enabled = True
            CboMetodoPago.Enabled = True
            cboUsoCfdi.Enabled = True
            txtObservaciones.Enabled = True

            TxtCliente.Enabled = False
            BtnBuscarCliente.Enabled = False
            btnAdd.Enabled = True
            btnDel.Enabled = True
            cboTipoRelacionCFDI.Enabled = True

            cboSucursal.Enabled = False
            txtImporte.Enabled = True         'Ver si Hay descuento
            TxtImpIva.Enabled = False          'El IVA
            txtTotal.Enabled = True

        End If
    End Sub

    Private Sub DesActivaControles()
        FrameVenta.Enabled = False
    End Sub
    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Wraps two UNION ALL branches in a derived table Xa: the first returns non-captured advances
    ''' limited by date or pending flags, the second returns those in CAPTURA. The outer select adds
    ''' UUID_RelCANC, the first active relation of type '04' pointing to each document, or an empty
    ''' string.
    ''' </summary>
    Private Function EstableceSql() As String

        Dim SqlStr As String

        SqlStr = " Select  * ,"
        SqlStr += " Coalesce((select top 1 uuid  " & vbCrLf &
                  vbTab & vbTab & vbTab & vbTab & vbTab & "From CLI_CFDI_Relacionados" & vbCrLf &
                  "                    Where c_TipoRelacion ='04' and Cve_Documento_Rel = Xa.Cve_Documento and estatus=1 ),'') as UUID_RelCANC "
        SqlStr += " From "
        SqlStr += " ( Select  "
        SqlStr += " Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado,doc.id_Sucursal,cve_documento,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        SqlStr += " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.RFC,doc.id_vendedor,"
        SqlStr += " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,coalesce(doc.version_cfdi,'0') as version_cfdi ,"
        SqlStr += " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        SqlStr += " Doc.fum, Doc.id_usuario, "

        ' StatusCanc is CANCELABLE when total equals saldodocto. Otherwise, active applications of
        ' relations of type '07' are summed as cargo minus abono and added to the total. Example:
        ' total 1000, saldo 400 and one application with abono 1000 give 1000 + (0 - 1000) = 0, so
        ' CANCELABLE; any nonzero sum gives NO CANCELABLE.
        SqlStr += " Case When Doc.total<>Doc.saldodocto then "
        'Cambio el 19/Ene/2022
        'Obtiene el monto total de cargos y abonos para las Notas de Crédito
        SqlStr += " Case When Doc.total + "
        SqlStr += " Coalesce((Select Sum(A.cargo-A.abono) "
        SqlStr += " From CLI_CFDI_Relacionados R "
        SqlStr += " " & vbTab & vbTab & "INNER Join cliaplicacion A ON A.cve_documento =R.Cve_Documento "
        SqlStr += " " & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "And A.estatus=1 "
        SqlStr += " " & vbTab & vbTab & "Where R.Cve_Documento = Doc.cve_documento "
        SqlStr += " And R.c_TipoRelacion ='07' and R.estatus=1),0)=0 "
        SqlStr += " " & vbTab & vbTab & "then "
        SqlStr += "           'CANCELABLE' "
        SqlStr += "  Else "
        SqlStr += "  'NO CANCELABLE' "
        SqlStr += "  End "
        SqlStr += "  Else 'CANCELABLE' end as StatusCanc, "


        'Agregado
        SqlStr += "  coalesce(Doc.sat_Estado,'') as EstadoSAT, "
        SqlStr += "  coalesce(Doc.c_ClaveCancelacion,'') as c_ClaveCancelacion, "
        SqlStr += "  coalesce((Select A.Descripcion from sat.c_MotivosCancelacion A where A.c_clave=Doc.c_ClaveCancelacion),'') as MotivoCancelacion, "
        SqlStr += "  coalesce(Doc.RazonCancelacion,'') as RazonCancelacion "


        SqlStr += " From CLI_EdoCta Doc   "
        SqlStr += " inner join  Clientes C on C.id_cliente=Doc.id_cliente "
        SqlStr += " Where Doc.Id_Empresa ='" & Glb_Id_Empresa.Trim & "'" &
                  " AND Doc.TipoDoc = 'ANTICIPO'"


        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
            SqlStr += " And Doc.sEstatus       = '" & Trim(CboEstatusConsulta.Text).Replace("'", "''") & "'"
        End If

        ' Documents in CAPTURA are excluded here because the second branch returns them.
        SqlStr += " And Doc.sEstatus       <> '" & "CAPTURA" & "'"  'No muestro ningún documento en captura.

        'No me filtra el vendedor
        If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
            SqlStr += " And Doc.id_vendedor     = '" & CboVendedorConsulta.SelectedValue.ToString.Trim & "'"
        End If


        If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
            SqlStr += " And Doc.c_Moneda     = '" & cboMonedaConsulta.SelectedValue & "'"
        End If
        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            SqlStr += " And Doc.id_cliente     = '" & TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
        End If
        ' The branch condition is skipped when SelectedValue is 0, and it compares Id_sucursal
        ' with the combo's Text, not its value.
        If CboSucursalConsulta.SelectedValue <> 0 Then
            SqlStr += " And Doc.Id_sucursal   = '" & CboSucursalConsulta.Text.Trim.Replace("'", "''") & "'"
        End If


        'Identificar las pendientes de timbrar
        If chkFactPendTimbrar.Checked = True Then 'Solo las que NO tiene el UUID
            ' Pending-to-stamp mode keeps ACTUALIZAD documents with no CFDI UUID and replaces the
            ' date range; the no-acuse mode keeps CANCELADO documents without a cancellation
            ' acuse.
            SqlStr += " AND  coalesce((select cfdi_uuid  from CLI_EdoCta d where d.id_empresa=Doc.id_empresa and d.cve_documento = Doc.cve_documento ),'') =''"
            SqlStr += " AND Doc.Estatus='ACTUALIZAD'"
        ElseIf chk_Fact_SinAcuse.Checked = True Then
            SqlStr += " AND coalesce((select cfdi_canc_acuse from CLI_EdoCta d where d.id_empresa=Doc.id_empresa and d.cve_documento =  Doc.cve_documento ),'')  =''"
            SqlStr += " AND Doc.Estatus='CANCELADO'"
        Else
            'Calcula todas las facturas en el periodo señalado
            SqlStr += " And Doc.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
            SqlStr += " And Doc.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"
        End If

        'Aquí hago el UNION para mostrar los anticipos en Captura
        SqlStr += " union all "
        SqlStr += " Select Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado,doc.id_Sucursal,cve_documento,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        SqlStr += " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.RFC,doc.id_vendedor,"
        SqlStr += " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,coalesce(doc.version_cfdi,'0') as version_cfdi ,"
        SqlStr += " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        SqlStr += " Doc.fum, Doc.id_usuario, "
        ' Captured documents get empty cancellation and SAT columns because they have not been
        ' stamped or cancelled.
        SqlStr += " '' StatusCanc, "
        SqlStr += "  '' as EstadoSAT, "
        SqlStr += "  '' as c_ClaveCancelacion, "
        SqlStr += "  '' as MotivoCancelacion, "
        SqlStr += "  '' as RazonCancelacion "


        SqlStr += " From CLI_EdoCta Doc   "
        SqlStr += " inner join  Clientes C on C.id_cliente=Doc.id_cliente "
        SqlStr += " Where Doc.Id_Empresa ='" & Glb_Id_Empresa.Trim & "'" &
                  " AND Doc.TipoDoc = 'ANTICIPO'"

        ' No date range applies in this branch, so captured advances appear for any period unless
        ' a pending flag is checked.
        SqlStr += " And Doc.sEstatus       = '" & "CAPTURA" & "'"

        'No me filtra el vendedor
        If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
            SqlStr += " And Doc.id_vendedor     = '" & CboVendedorConsulta.SelectedValue.ToString.Trim & "'"
        End If

        If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
            SqlStr += " And Doc.c_Moneda     = '" & cboMonedaConsulta.SelectedValue & "'"
        End If
        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            SqlStr += " And Doc.id_cliente     = '" & TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
        End If
        If CboSucursalConsulta.SelectedValue <> 0 Then
            SqlStr += " And Doc.Id_sucursal   = '" & CboSucursalConsulta.Text.Trim.Replace("'", "''") & "'"
        End If

        'Identificar las pendientes de timbrar
        If chkFactPendTimbrar.Checked = True Then 'Solo las que NO tiene el UUID
            SqlStr += " AND  coalesce((select cfdi_uuid  from CLI_EdoCta d where d.id_empresa=Doc.id_empresa and d.cve_documento = Doc.Cve_Documento ),'') =''"
            SqlStr += " AND Doc.Estatus='ACTUALIZAD'"
        ElseIf chk_Fact_SinAcuse.Checked = True Then
            SqlStr += " AND coalesce((select cfdi_canc_acuse from CLI_EdoCta d where d.id_empresa=Doc.id_empresa and d.cve_documento = Doc.Cve_Documento ),'')  =''"
            SqlStr += " AND Doc.Estatus='CANCELADO'"
        End If


        ' Sorts the combined rows by type, date, branch, status and client.
        SqlStr += ") Xa   Order By Xa.Tipo,Xa.Fecha Asc,Xa.ID_SUCURSAL,Xa.ESTATUS,  Xa.id_Cliente Asc "

        EstableceSql = SqlStr

    End Function

End Class
