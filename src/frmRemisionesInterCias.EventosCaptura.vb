' Builds the SQL text for the sales consultation reports from the filter controls, and handles the
' capture-screen events of the inter-company remission form. These events cover related CFDI
' documents and their applied amounts, the customer's fiscal address, the over-order freight
' percentage, the border VAT checkbox and discount tickets. dtRelCfdi and dtAplicaciones are kept
' in step row by row: btnAdd_Click adds to both or to neither, and btnDel_Click removes the same
' index from both. listCfdiRelacionados is bound to dtRelCfdi, and its click and apply handlers
' find the matching dtAplicaciones row by document key. Several handlers open a modal dialog and
' then read Glb_ variables once ShowDialog returns.
Imports System.Web
Imports torreVio.Conexiones
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.Math
Imports torreVio.VOficina


Partial Public Class frmRemisionesInterCias
    Inherits System.Windows.Forms.Form

    Public Function SqlReportes(iOpt As Integer, sCveDocumento As String) As String
        Dim sSQL As String = ""

        If iOpt = 1 Or iOpt = 2 Then
            ' The whole query is wrapped as a derived table X so that the single select, or the
            ' union built below, gets one common Order By at the end.
            sSQL = sSQL & " select * from ("
            sSQL = sSQL & " Select id_Sucursal,     "
            sSQL = sSQL & " Movimiento,                    "
            sSQL = sSQL & " Folio,                    "
            sSQL = sSQL & " Vta.Fecha,                "
            sSQL = sSQL & " Vta.Id_Cliente,              "
            sSQL = sSQL & " C.NOMBRE as NombreCliente,"
            sSQL = sSQL & " Cotizacion ,                 "
            sSQL = sSQL & " Concepto,                 "
            sSQL = sSQL & " Renglones, "
            sSQL = sSQL & " Cantidad, "
            sSQL = sSQL & " SubTotal, "
            sSQL = sSQL & " impuestoart as impuesto, "
            sSQL = sSQL & " Descuentoart as descuento, "
            sSQL = sSQL & " neto as importe , "
            sSQL = sSQL & " TipoDocto,                "
            sSQL = sSQL & " TipoCredito,              "
            sSQL = sSQL & " Vta.Estatus,              "
            sSQL = sSQL & " Vta.Moneda,              "
            sSQL = sSQL & " Vta.tcambio,              "
            sSQL = sSQL & " Vta.fum,                  "
            ' Both correlated subqueries match CLI_EdoCta on cve_documento equal to movimiento
            ' concatenated with id_cliente, e.g. movimiento "F100" and client "C01" match
            ' "F100C01". When no row matches, the subquery yields NULL rather than '', because the
            ' coalesce only applies inside a found row.
            sSQL = sSQL & " (select coalesce(cfdi_uuid,'')  from CLI_EdoCta d where d.id_empresa='" & Glb_Id_Empresa.Trim & "' and d.cve_documento = Vta.movimiento + Vta.id_cliente ) as cfdi_uuid,"
            sSQL = sSQL & " (select coalesce(cfdi_canc_acuse,'')  from CLI_EdoCta d where d.id_empresa='" & Glb_Id_Empresa.Trim & "' and d.cve_documento = Vta.movimiento + Vta.id_cliente ) as cfdi_canc_acuse,"
            sSQL = sSQL & " Vta.id_usuario,Vta.AutorizoCliente "
            sSQL = sSQL & " From Facturas Vta "
            sSQL = sSQL & " Inner join Clientes C on Vta.id_empresa='" & Glb_Id_Empresa.Trim & "' "
            sSQL = sSQL & " and Vta.Id_Cliente = C.Id_Cliente         "
            sSQL = sSQL & " And Vta.Id_Empresa ='" & Glb_Id_Empresa.Trim & "' "

            If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
                sSQL = sSQL & " And Vta.Estatus       = '" & LiteralSql(Trim(CboEstatusConsulta.Text)) & "'"
            End If

            If Trim(CboTipoCreditoConsulta.Text) <> "TODOS" And Trim(CboTipoCreditoConsulta.Text) <> "TODAS" And Trim(CboTipoCreditoConsulta.Text) <> "" Then
                sSQL = sSQL & " And TipoCredito   = '" & LiteralSql(Trim(CboTipoCreditoConsulta.Text)) & "'"
            End If

            If Trim(cboTipoDoctoConsulta.Text) <> "TODOS" And Trim(cboTipoDoctoConsulta.Text) <> "TODAS" And Trim(cboTipoDoctoConsulta.Text) <> "" Then
                sSQL = sSQL & " And Vta.TipoDocto     = '" & LiteralSql(Trim(cboTipoDoctoConsulta.Text)) & "'"
            Else
                sSQL = sSQL & "  AND Vta.TipoDocto = 'FACTURA'"
            End If

            If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
                sSQL = sSQL & " And Vta.id_vendedor     = '" & LiteralSql(CboVendedorConsulta.SelectedValue.ToString.Trim) & "'"
            End If

            If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
                sSQL = sSQL & " And Vta.MONEDA     = '" & LiteralSql(cboMonedaConsulta.Text.Trim) & "'"
            End If


            If TxtClienteConsulta.Text.Trim.Length > 0 Then
                sSQL = sSQL & " And Vta.id_cliente     = '" & LiteralSql(TxtClienteConsulta.Text.Trim) & "'"
            End If

            ' The branch item whose value is 0 means all branches. For any other item the filter
            ' uses the combo's Text, not its value.
            If CboSucursalConsulta.SelectedValue <> 0 Then
                sSQL = sSQL & " And Vta.Id_sucursal   = '" & LiteralSql(CboSucursalConsulta.Text.Trim) & "'"
            End If

            ' There are three exclusive modes. Pending stamping means ACTUALIZAD with an empty
            ' UUID, and canceled without acuse means CANCELADO with an empty acuse. Both ignore
            ' the date range and add no quotation rows. Only the default mode applies the dates
            ' and appends the union.
            If chkFactPendTimbrar.Checked = True Then
                sSQL = sSQL & " AND (select coalesce(cfdi_uuid,'')  from CLI_EdoCta d where d.id_empresa='" & Glb_Id_Empresa.Trim & "' and d.cve_documento = Vta.movimiento + Vta.id_cliente ) =''"
                sSQL = sSQL & " AND Vta.Estatus='ACTUALIZAD'"
            ElseIf chk_Fact_SinAcuse.Checked = True Then
                sSQL = sSQL & " AND (select coalesce(cfdi_canc_acuse,'')  from CLI_EdoCta d where d.id_empresa='" & Glb_Id_Empresa.Trim & "' and d.cve_documento = Vta.movimiento + Vta.id_cliente ) =''"
                sSQL = sSQL & " AND Vta.Estatus='CANCELADO'"
            Else
                ' Dates are formatted yyyy/MM/dd with explicit times, so the whole end day up to
                ' 23:59:59 is included.
                sSQL = sSQL & " And vta.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
                sSQL = sSQL & " And vta.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"
                ' Quotations are excluded from the dated part because the union below brings them
                ' in separately.
                sSQL = sSQL & " And vta.TipoDocto <> 'COTIZACION'"

                ' The second select must list its columns in the same order and count as the
                ' first, so the CFDI columns are filled with '' literals. Open quotations, those
                ' not FACTURADO, CANCELADO or PROCESADO, are included whatever their date, and the
                ' status and credit-type filters do not apply to them.
                sSQL = sSQL & " union all "

                sSQL = sSQL & " Select id_Sucursal, Movimiento, Folio, Vta.Fecha,  Vta.Id_Cliente,C.NOMBRE as NombreCliente, "
                sSQL = sSQL & " Cotizacion ,   Concepto,   Renglones,  Cantidad,SubTotal,   impuestoart,Descuentoart,  "
                sSQL = sSQL & " neto, TipoDocto,TipoCredito,Vta.Estatus,Vta.Moneda,Vta.tcambio,Vta.fum,    "
                sSQL = sSQL & " '' AS cfdi_uuid,'' AS cfdi_canc_acuse,"
                sSQL = sSQL & " Vta.id_usuario, Vta.AutorizoCliente"
                sSQL = sSQL & " From Facturas Vta, Clientes C "
                sSQL = sSQL & " Where Vta.Id_Cliente = C.Id_Cliente AND Vta.TipoDocto = 'COTIZACION' AND "
                sSQL = sSQL & " VTA.ESTATUS NOT IN ('FACTURADO','CANCELADO','PROCESADO') "
                sSQL = sSQL & " And Vta.Id_Empresa ='" & Glb_Id_Empresa.Trim & "' "

                If CboSucursalConsulta.SelectedValue <> 0 Then
                    sSQL = sSQL & " And Vta.Id_sucursal   = '" & LiteralSql(CboSucursalConsulta.Text.Trim) & "'"
                End If

                If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
                    sSQL = sSQL & " And Vta.id_vendedor     = '" & LiteralSql(CboVendedorConsulta.SelectedValue.ToString.Trim) & "'"
                End If

                If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
                    sSQL = sSQL & " And Vta.MONEDA     = '" & LiteralSql(cboMonedaConsulta.Text.Trim) & "'"
                End If


                If TxtClienteConsulta.Text.Trim.Length > 0 Then
                    sSQL = sSQL & " And Vta.id_cliente     = '" & LiteralSql(TxtClienteConsulta.Text.Trim) & "'"
                End If

                ' If a document type other than COTIZACION is chosen, this condition plus the
                ' COTIZACION restriction leaves the union part empty.
                If Trim(cboTipoDoctoConsulta.Text) <> "TODOS" And Trim(cboTipoDoctoConsulta.Text) <> "TODAS" And Trim(cboTipoDoctoConsulta.Text) <> "" Then
                    sSQL = sSQL & " And TipoDocto     = '" & LiteralSql(Trim(cboTipoDoctoConsulta.Text)) & "'"
                End If

            End If

            ' The ordering groups by document type first, so quotations and invoices appear in
            ' separate blocks.
            sSQL = sSQL & " ) X Order By X.TipoDocto,X.Fecha Asc,X.ID_SUCURSAL,X.ESTATUS,  X.id_Cliente Asc "

        ElseIf iOpt = 3 Or iOpt = 4 Then
            ' In this mode the vendor filter compares Vta.id_Usuario with the combo's Text, unlike
            ' the SelectedValue used for iOpt 1 and 2.
            sSQL = sSQL & " Select            "
            sSQL = sSQL & " Vta.Cve_Documento,"
            sSQL = sSQL & " Vta.Folio,        "
            sSQL = sSQL & " Vta.Fecha,        "
            sSQL = sSQL & " Vta.FechaVence,   "
            sSQL = sSQL & " Vta.Cliente,      "
            sSQL = sSQL & " C.Nombre,         "
            sSQL = sSQL & " Vta.NomFac,       "
            sSQL = sSQL & " Vta.CalleFac,     "
            sSQL = sSQL & " Vta.ColoniaFac,   "
            sSQL = sSQL & " Vta.NumeroFac,    "
            sSQL = sSQL & " Vta.MunicipioFac, "
            sSQL = sSQL & " Vta.EstadoFac,    "
            sSQL = sSQL & " Vta.PaisFac,      "
            sSQL = sSQL & " Vta.CPostalFac,   "
            sSQL = sSQL & " Vta.rfc,          "
            sSQL = sSQL & " Vta.NumCtaPago,   "
            sSQL = sSQL & " Vta.MetodoDePago, "
            sSQL = sSQL & " Vta.FormaDePago,  "
            sSQL = sSQL & " Vta.Regimen,      "
            sSQL = sSQL & " C.TieneCredito,   "
            sSQL = sSQL & " Vta.Referencia,   "
            sSQL = sSQL & " Vta.Concepto,     "
            sSQL = sSQL & " Vta.Plazo,        "
            sSQL = sSQL & " Vta.Renglones,    "
            sSQL = sSQL & " Det.Articulo,     "
            sSQL = sSQL & " Det.Descripcion,  "
            sSQL = sSQL & " Det.UnidadVta,    "
            sSQL = sSQL & " Det.Pedida,       "
            sSQL = sSQL & " Det.Precio,       "
            sSQL = sSQL & " Det.Iva,          "
            sSQL = sSQL & " Det.PorcDescuento,"
            sSQL = sSQL & " Det.Subtotal,     "
            sSQL = sSQL & " Det.ImpIva,       "
            sSQL = sSQL & " Det.Descuento,    "
            sSQL = sSQL & " Det.Importe,      "
            sSQL = sSQL & " Vta.TipoDocto,    "
            sSQL = sSQL & " Vta.TipoCredito,  "
            sSQL = sSQL & " Vta.TipoPago,     "
            sSQL = sSQL & " Vta.Estatus,      "
            sSQL = sSQL & " Vta.Fum,          "
            sSQL = sSQL & " Vta.id_Usuario    "
            sSQL = sSQL & " From XmlVentas Vta, XmlClientes C , XmlVentasDet Det  "
            sSQL = sSQL & " Where Vta.Cliente = C.Cliente                         "
            sSQL = sSQL & " And Det.Cve_Documento = Vta.Cve_Documento             "

            If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
                sSQL = sSQL & " And Vta.Estatus       = '" & LiteralSql(Trim(CboEstatusConsulta.Text)) & "'"
            End If

            If Trim(CboTipoCreditoConsulta.Text) <> "TODOS" And Trim(CboTipoCreditoConsulta.Text) <> "TODAS" And Trim(CboTipoCreditoConsulta.Text) <> "" Then
                sSQL = sSQL & " And TipoCredito   = '" & LiteralSql(Trim(CboTipoCreditoConsulta.Text)) & "'"
            End If

            If Trim(cboTipoDoctoConsulta.Text) <> "TODOS" And Trim(cboTipoDoctoConsulta.Text) <> "TODAS" And Trim(cboTipoDoctoConsulta.Text) <> "" Then
                sSQL = sSQL & " And TipoDocto     = '" & LiteralSql(Trim(cboTipoDoctoConsulta.Text)) & "'"
            End If

            If Trim(CboVendedorConsulta.Text) <> "TODOS" And Trim(CboVendedorConsulta.Text) <> "TODAS" And Trim(CboVendedorConsulta.Text) <> "" Then
                sSQL = sSQL & " And Vta.id_Usuario     = '" & LiteralSql(Trim(CboVendedorConsulta.Text)) & "'"
            End If

            ' The start date has no time part, so it compares from midnight, and the end bound
            ' gets 23:59:59 to take in the whole last day.
            sSQL = sSQL & " And Vta.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & "'     "
            sSQL = sSQL & " And Vta.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"

            sSQL = sSQL & " Order By Fecha Asc, Cve_Documento Asc, Cliente Asc                    "

        End If

        ' Assigning to the function name sets the return value; it stays empty when iOpt matches
        ' neither branch.
        SqlReportes = sSQL

    End Function

    ''' <summary>
    ''' Doubles every single quote so the value stays inside a quoted SQL literal, e.g. ab'c becomes
    ''' ab''c. Nothing comes back as an empty string.
    ''' </summary>
    Private Shared Function LiteralSql(ByVal sValor As String) As String
        If sValor Is Nothing Then Return ""
        Return sValor.Replace("'", "''")
    End Function

    Private Sub CmdReporteDetallado_Click(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' Opens the committed-articles dialog modally, filled with the current article, stock company,
    ''' branch text and article name, and disposes it after it closes.
    ''' </summary>
    Private Sub txtDisponible_DoubleClick(sender As Object, e As EventArgs) Handles txtDisponible.DoubleClick
        Dim Form As frmArticulosFincados

        Form = New frmArticulosFincados
        Form.TxtArticulo.Text = TxtCodigoArticulo.Text
        Form.txtEmpresaExistencia.Text = txtId_EmpresaExistencia.Text
        Form.txt_Id_Sucursal.Text = cboSucursal.Text
        Form.txtNombreArticulo.Text = TxtNombreArticulo.Text
        Form.ShowDialog()
        Form.Dispose()
        Form = Nothing

    End Sub


    Private Sub CboTipoFletePedido_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTipoFletePedido.SelectedIndexChanged
        ' The percentage is copied only while iOpcCbos is 1, so selection changes with any other
        ' iOpcCbos value leave txt_PorcSobrePedido untouched. SelectedValue carries the
        ' percentage.
        If CboTipoFletePedido.Items.Count > 0 And iOpcCbos = 1 Then
            txt_PorcSobrePedido.Text = CboTipoFletePedido.SelectedValue.ToString
        End If
    End Sub


    Private Sub chkSobrePedido_CheckedChanged(sender As Object, e As EventArgs) Handles chkSobrePedido.CheckedChanged
        ' Checking the box enables the freight combo and takes its current value. An empty combo
        ' or an unchecked box leaves the percentage at 0.
        If chkSobrePedido.Checked = True Then
            CboTipoFletePedido.Enabled = True
            If CboTipoFletePedido.Items.Count > 0 Then
                'si hay elementos en el combo, tomo el valor en turno
                txt_PorcSobrePedido.Text = CboTipoFletePedido.SelectedValue
            Else
                txt_PorcSobrePedido.Text = 0
            End If
        Else
            CboTipoFletePedido.Enabled = False
            txt_PorcSobrePedido.Text = 0
        End If
    End Sub

    Private Sub BtnDomicilioF_Click(sender As Object, e As EventArgs) Handles BtnDomicilioF.Click
        gBoxDomicilio.Visible = True
    End Sub

    Private Sub btnCancelarDomicilio_Click(sender As Object, e As EventArgs) Handles btnCancelarDomicilio.Click
        gBoxDomicilio.Visible = False
    End Sub
    ' Actualizar domicilio fiscal desde solicitud de cotizacion
    Private Sub btnActualizarDomicilioCliente_Click(sender As Object, e As EventArgs) Handles btnActualizarDomicilioCliente.Click
        ' Any failure while building or running the update jumps to CatchError and shows a single
        ' message. An update that matches no customer row raises no error.
        On Error GoTo CatchError

        Dim sSQL As String
        Dim oCmd As SqlCommand

        sSQL = ""
        sSQL = sSQL & " Update clientes "
        sSQL = sSQL & " set direccion =@direccion,colonia=@colonia,entrecalles=@entrecalles,"
        sSQL = sSQL & "ciudad =@ciudad,edo=@edo,"
        sSQL = sSQL & "c_pais=@c_pais,pais=@pais"
        sSQL = sSQL & ",cpostal =@cpostal"
        sSQL = sSQL & " where id_empresa =@id_empresa"
        sSQL = sSQL & " and id_cliente =@id_cliente"

        ' The command runs on the shared Glb_cnnServer connection inside the Transa transaction,
        ' so it commits or rolls back with whatever else that transaction holds.
        oCmd = New SqlCommand(sSQL, Glb_cnnServer, Transa)
        oCmd.Parameters.AddWithValue("@direccion", Trim(txtDirCli.Text))
        oCmd.Parameters.AddWithValue("@colonia", Trim(txtColoniaCli.Text))
        oCmd.Parameters.AddWithValue("@entrecalles", Trim(txtEntreCallesCli.Text))
        oCmd.Parameters.AddWithValue("@ciudad", Trim(txtCiudadCli.Text))
        oCmd.Parameters.AddWithValue("@edo", Trim(txtEdoCli.Text))
        oCmd.Parameters.AddWithValue("@c_pais", Trim(txtcPaisCli.Text))
        oCmd.Parameters.AddWithValue("@pais", Trim(txtPaisCli.Text))
        ' The postal code is stored upper-cased. The company id is concatenated with "" so a
        ' Nothing value is sent as an empty string.
        oCmd.Parameters.AddWithValue("@cpostal", Trim(txtCPCli.Text.ToUpper))
        oCmd.Parameters.AddWithValue("@id_empresa", Glb_Id_Empresa & "")
        oCmd.Parameters.AddWithValue("@id_cliente", Trim(TxtCliente.Text))
        oCmd.ExecuteNonQuery()

        Exit Sub

CatchError:
        MsgBox("Error al intentar actualizar domicilio fiscal en Clientes  ", MsgBoxStyle.Critical, "Error en Actualizacion ")

    End Sub

    Private Sub btnCtaBancaria_Click(sender As Object, e As EventArgs) Handles btnCtaBancaria.Click
        ' Works only when AccionPedidoVenta is 1 or 2. The dialog's chosen account is read from
        ' Glb_CliCtaBancaria after it closes.
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
            My.Forms.FrmSelCliCtasBancarias.txtId_Cliente.Text = TxtCliente.Text.Trim
            My.Forms.FrmSelCliCtasBancarias.ShowDialog()
            txtCtaBancaria.Text = Glb_CliCtaBancaria
        End If
    End Sub


    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If Len(Trim(TxtCliente.Text)) > 0 Then
            ' Relation type "04" allows only one related document, so a second one is refused
            ' before the search dialog opens.
            If cboTipoRelacionCFDI.SelectedValue = "04" AndAlso listCfdiRelacionados.Items.Count > 0 Then
                MsgBox("Para este tipo de Relacion Fiscal, solo es posible relacionar un documento, revise su informacion", MsgBoxStyle.Exclamation, "Atencion")
                Exit Sub
            End If
            Dim _saldo As Double = 0
            'LLama al buscador de facturas por cliente
            'Llama al formulario que busca los cliente indicado
            Dim _frm As New frmSelCFDiaRelacionar
            _frm.txtId_Cliente.Text = TxtCliente.Text
            _frm.cboSucursal.Text = cboSucursal.Text

            _frm.txtId_Cliente.Text = TxtCliente.Text
            _frm.txtMonedaDefault.Text = CboMoneda.SelectedValue 'moneda_default

            _frm.txtSucursalDefault.Text = cboSucursal.SelectedValue
            ' The single quotes are part of the text passed to the dialog.
            _frm.txt_c_TipoComprobante.Text = "'I'"
            _frm.txtTipoDoctoDefault.Text = "FACTURA"
            _frm.txt_c_TipoRelacion.Text = cboTipoRelacionCFDI.SelectedValue
            _frm.txtUUID.Text = ""
            _frm.ShowDialog()
            ' The dialog reports its selection through Glb_sUUIDRel, and an empty UUID means
            ' nothing was chosen.
            If Len(Trim(Glb_sUUIDRel)) > 0 Then
                _saldo = Glb_SaldoDoctoRel
                ' The balance is stored negated, e.g. a balance of 1500 is kept as -1500.
                ' btnaplicar_Click compares the applied amount against the negation of
                ' txtSaldoAnt.
                _saldo = _saldo * -1
                Dim dr As DataRow = dtRelCfdi.NewRow()
                Dim drApp As DataRow = dtAplicaciones.NewRow()
                ' drApp holds the document key, the negated balance and an applied amount starting
                ' at 0. dr holds the current movement, the related document key and its UUID.
                drApp(0) = Glb_sCveDocumentoFacturaRel
                drApp(1) = _saldo
                drApp(2) = 0
                dr(0) = txtMovimiento.Text
                dr(1) = Glb_sCveDocumentoFacturaRel
                dr(2) = Glb_sUUIDRel

                ' A row equal in all three columns counts as a duplicate and is added to neither
                ' table, which keeps both tables aligned by index.
                Dim bIsOk As Boolean = True
                For Each row As DataRow In dtRelCfdi.Rows
                    If row.ItemArray(0) = dr.ItemArray(0) And row.ItemArray(1) = dr.ItemArray(1) And row.ItemArray(2) = dr.ItemArray(2) Then
                        bIsOk = False
                        Exit For
                    End If
                Next
                If bIsOk Then
                    dtRelCfdi.Rows.Add(dr)
                    dtAplicaciones.Rows.Add(drApp)
                    txtSaldoAnt.Text = _saldo
                    txtMontoAplicado.Text = "0"
                    ' Rebinding refreshes the list, and selecting the last item shows the document
                    ' just added.
                    listCfdiRelacionados.DataSource = dtRelCfdi
                    listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
                    listCfdiRelacionados.ValueMember = "UUID_Rel"
                    listCfdiRelacionados.SelectedIndex = listCfdiRelacionados.Items.Count - 1
                End If
            End If
        Else
            MsgBox("Debes Especificar el Cliente ", MsgBoxStyle.Exclamation, "Cliente no valido")
        End If
    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        ' The same SelectedIndex is removed from both tables, so this depends on their rows
        ' staying in the same order. The click handler is then called to refresh the balance and
        ' applied amount shown.
        If listCfdiRelacionados.Items.Count > 0 Then
            If dtAplicaciones.Rows.Count > 0 Then
                dtAplicaciones.Rows.RemoveAt(listCfdiRelacionados.SelectedIndex)
            End If
            If dtRelCfdi.Rows.Count > 0 Then
                dtRelCfdi.Rows.RemoveAt(listCfdiRelacionados.SelectedIndex)
            End If
            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados_Click(sender, e)
        Else
            txtSaldoAnt.Text = 0
            txtMontoAplicado.Text = 0
        End If
    End Sub

    Private Sub cboSucursal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSucursal.LostFocus
        ' While iOpcCbos is 1, the checkbox is preset from GLB_IvaFrontera being nonzero before
        ' ValidaIvaFrontera checks the branch.
        If iOpcCbos = 1 Then
            chk_UsaIvaFrontera.Checked = (GLB_IvaFrontera <> 0)
            ValidaIvaFrontera()
        End If
    End Sub

    Public Sub ValidaIvaFrontera()
        ' Glb_Sucursal_Frontera is read right after EsFrontera runs for the current branch text,
        ' so that call must come first.
        EsFrontera(Glb_Id_Empresa, cboSucursal.Text)

        ' The checkbox stays visible and checked only when it was already checked and the branch
        ' is a border branch. Otherwise it is hidden and unchecked until cboSucursal_LostFocus
        ' presets it again.
        If chk_UsaIvaFrontera.Checked = True And Glb_Sucursal_Frontera = True Then
            chk_UsaIvaFrontera.Visible = True
            chk_UsaIvaFrontera.Checked = True
        Else
            chk_UsaIvaFrontera.Visible = False
            chk_UsaIvaFrontera.Checked = False
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub listCfdiRelacionados_Click(sender As Object, e As EventArgs) Handles listCfdiRelacionados.Click
        If listCfdiRelacionados.Items.Count > 0 Then
            ' The list is bound to dtRelCfdi, so SelectedItem is a row view and column 1 is the
            ' related document key. The key is used to find its applications row.
            Dim _cvedoc As String = listCfdiRelacionados.SelectedItem.row(1).ToString
            For Each row As DataRow In dtAplicaciones.Rows
                If row.ItemArray(0) = _cvedoc Then
                    txtSaldoAnt.Text = row.ItemArray(1)
                    txtMontoAplicado.Text = row.ItemArray(2)
                    Exit For
                End If
            Next
        Else
            txtSaldoAnt.Text = 0
            txtMontoAplicado.Text = 0
        End If
    End Sub

    Private Sub btnaplicar_Click(sender As Object, e As EventArgs) Handles btnaplicar.Click
        ' The empty check comes first because CDbl cannot convert an empty string. With
        ' txtSaldoAnt at -1500, an amount of 1500 passes, 1600 is refused as above the balance,
        ' and 0 is refused as not positive.
        If txtMontoAplicado.Text = "" Then
            MsgBox("Debes Especificar un Monto Para Aplicar", MsgBoxStyle.Exclamation, "Monto Aplicado")
            Exit Sub
        End If
        If CDbl(txtMontoAplicado.Text) > -CDbl(txtSaldoAnt.Text) Then
            MsgBox("La Aplicación debe ser menor al saldo del documento", MsgBoxStyle.Information, "Error Monto Aplicado")
            Exit Sub
        End If
        If CDbl(txtMontoAplicado.Text) <= 0 Then
            MsgBox("Debes especificar el monto de la  Aplicación ", MsgBoxStyle.Information, "Error Monto Aplicado")
            Exit Sub
        End If
        If listCfdiRelacionados.Items.Count > 0 Then
            Dim _cvedoc As String = listCfdiRelacionados.SelectedItem.row(1).ToString
            For Each row As DataRow In dtAplicaciones.Rows
                If row.ItemArray(0) = _cvedoc Then
                    ' The applied amount goes into column 2 of the applications row for the
                    ' selected document.
                    row.Item(2) = txtMontoAplicado.Text
                    MsgBox("La Aplicación Se realizó correctamente.", MsgBoxStyle.Information, "Error Monto Aplicado")
                    Exit For
                End If
            Next
        Else
            MsgBox("No existe nada por aplicar.", MsgBoxStyle.Information, "Error Monto Aplicado")
        End If
    End Sub

    Private Sub txtTicketDscto_Leave(sender As Object, e As EventArgs) Handles txtTicketDscto.Leave
        ' A ticket fills article, price, quantity and discount from the Glb_ values read after the
        ' lookup. It runs the same LostFocus handlers as manual entry, then locks those fields so
        ' the ticket values stay. Clearing the ticket unlocks them.
        If Len(Trim(txtTicketDscto.Text)) > 0 Then 'Osea que hay algo

            'Busca Ticket
            VTS_SP_TraerTicketDscto(Glb_Id_Empresa, Glb_IdCliente, txtTicketDscto.Text)
            TxtCodigoArticulo.Text = Glb_Articulo
            TxtCodigoArticulo_LostFocus(sender, e)
            TxtPrecio.Text = FormatNumber(Glb_Precio, 2)
            txtCantidad.Text = Glb_Cant_Articulo
            txtCantidad_LostFocus(sender, e)
            txtPorcDescuento.Text = Glb_Dscto

            'Bloquea Controles
            TxtCodigoArticulo.Enabled = False
            TxtPrecio.Enabled = False
            txtCantidad.Enabled = False

            'Calcula total
            CalcularTotalArticulo()

        Else 'Osea que esta vacio

            'Desbloquea Controles
            TxtCodigoArticulo.Enabled = True
            TxtPrecio.Enabled = True
            txtCantidad.Enabled = True

        End If
    End Sub

    Private Sub TabConsulta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabConsulta.Click

    End Sub


    Private Sub GridArti_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridArti.CellContentClick

    End Sub

    Private Sub txtPorcDescuento_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcDescuento.LostFocus
        ' A blank discount is set to 0 before the article total is recalculated.
        If Len(Trim(txtPorcDescuento.Text)) <= 0 Then
            txtPorcDescuento.Text = 0
        End If
        CalcularTotalArticulo()
    End Sub

    Private Sub txtPrecioLista_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrecioLista.KeyPress
        ' Keystrokes are passed to Key_NumerosyDecimal, which receives the key event for this
        ' field.
        Key_NumerosyDecimal(txtPrecioLista, e)
    End Sub


    Private Sub TxtPrecio_KeyPress(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrecio.KeyPress
        ' Same numeric key handling as the list price field, applied to the sale price.
        Key_NumerosyDecimal(TxtPrecio, e)
    End Sub

End Class
