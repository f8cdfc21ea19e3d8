' Builds the SQL text for the billing consultation reports and handles several capture-screen
' events: the fiscal domicile, the bank account, related CFDI documents with their applied
' amounts, discount tickets, and freight and discount fields. SqlReportes reads the consultation
' filter combos, date pickers and pending checkboxes and returns one SQL string. Related documents
' live in two parallel DataTables, dtRelCfdi and dtAplicaciones. btnAdd_Click adds a row to both,
' and btnDel_Click removes from both at the same index, so the two must stay in the same order.
' listCfdiRelacionados is bound to dtRelCfdi, and its click handler finds the application row by
' document key to show the balance and the applied amount. Dialogs opened here hand their results
' back through global values such as Glb_sUUIDRel and Glb_CliCtaBancaria, which are read after
' ShowDialog returns.
Imports System.Data.SqlClient
Partial Public Class frmFacturacionInterCias
    Inherits Form

    Public Function SqlReportes(ByVal iOpt As Integer, ByVal sCveDocumento As String) As String

        Dim Sql As String = ""

        ' The whole summary is wrapped in an outer select aliased X, so the final ORDER BY applies
        ' to both branches of the union built below.
        If iOpt = 1 Or iOpt = 2 Then
            'cambios reportes, agrego uuid y acuse
            Sql += " select * from ("
            Sql += " Select id_Sucursal,     "
            Sql += " Movimiento,                    "
            Sql += " Folio,                    "
            Sql += " Vta.Fecha,                "
            Sql += " Vta.Id_Cliente,              "
            Sql += " C.NOMBRE as NombreCliente,"
            Sql += " Cotizacion ,                 "
            Sql += " Concepto,                 "
            Sql += " Renglones, "
            Sql += " Cantidad, "
            Sql += " SubTotal, "
            Sql += " impuestoart as impuesto, "
            Sql += " Descuentoart as descuento, "
            Sql += " neto as importe , "
            Sql += " TipoDocto,                "
            Sql += " TipoCredito,              "
            Sql += " Vta.Estatus,              "
            Sql += " Vta.Moneda,              "
            Sql += " Vta.tcambio,              "
            Sql += " Vta.fum,                  "
            ' cfdi_uuid and cfdi_canc_acuse come from the CLI_EdoCta row whose cve_documento
            ' equals movimiento concatenated with id_cliente. Coalesce turns a null column on that
            ' row into an empty string, which lets the pending filters further down compare
            ' against ''.
            Sql += " (select coalesce(cfdi_uuid,'')  from CLI_EdoCta d where d.id_empresa='" & NetVariables.Glb_Id_Empresa.Trim & "' and d.cve_documento = Vta.movimiento + Vta.id_cliente ) as cfdi_uuid,"
            Sql += " (select coalesce(cfdi_canc_acuse,'')  from CLI_EdoCta d where d.id_empresa='" & NetVariables.Glb_Id_Empresa.Trim & "' and d.cve_documento = Vta.movimiento + Vta.id_cliente ) as cfdi_canc_acuse,"

            Sql += " Vta.id_usuario,Vta.AutorizoCliente "
            Sql += " From Facturas Vta "
            Sql += " Inner join Clientes C on Vta.id_empresa='" & NetVariables.Glb_Id_Empresa.Trim & "' "
            Sql += " and Vta.Id_Cliente = C.Id_Cliente         "
            Sql += " And Vta.Id_Empresa ='" & NetVariables.Glb_Id_Empresa.Trim & "' "
            ' The status and credit-type filters are only appended to this first branch. The
            ' quotation branch added later never receives them.
            If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
                Sql += " And Vta.Estatus       = '" & TextoSql(Trim(CboEstatusConsulta.Text)) & "'"
            End If
            If Trim(CboTipoCreditoConsulta.Text) <> "TODOS" And Trim(CboTipoCreditoConsulta.Text) <> "TODAS" And Trim(CboTipoCreditoConsulta.Text) <> "" Then
                Sql += " And TipoCredito   = '" & TextoSql(Trim(CboTipoCreditoConsulta.Text)) & "'"
            End If
            ' When no specific document type is chosen, this branch is limited to 'FACTURA' rather
            ' than left open.
            If Trim(cboTipoDoctoConsulta.Text) <> "TODOS" And Trim(cboTipoDoctoConsulta.Text) <> "TODAS" And Trim(cboTipoDoctoConsulta.Text) <> "" Then
                Sql += " And Vta.TipoDocto     = '" & TextoSql(Trim(cboTipoDoctoConsulta.Text)) & "'"
            Else
                Sql += "  AND Vta.TipoDocto = 'FACTURA'"
            End If
            If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
                Sql += " And Vta.id_vendedor     = '" & TextoSql(CboVendedorConsulta.SelectedValue.ToString().Trim) & "'"
            End If
            If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
                Sql += " And Vta.MONEDA     = '" & TextoSql(cboMonedaConsulta.Text.Trim) & "'"
            End If
            If TxtClienteConsulta.Text.Trim.Length > 0 Then
                Sql += " And Vta.id_cliente     = '" & TextoSql(TxtClienteConsulta.Text.Trim) & "'"
            End If
            ' A SelectedValue of 0 means every branch. Otherwise the filter compares id_sucursal
            ' with the combo's displayed text, not with its value.
            If CboSucursalConsulta.SelectedValue <> 0 Then
                Sql += " And Vta.Id_sucursal   = '" & TextoSql(CboSucursalConsulta.Text.Trim) & "'"
            End If

            ' Three modes exclude each other, and the pending-stamp checkbox wins if both are
            ' checked. (1) Pending stamp: ACTUALIZAD with no uuid. (2) Cancelled without acuse:
            ' CANCELADO with no acuse. (3) Otherwise: a date range plus open quotations. The first
            ' two modes apply no date range.
            If chkFactPendTimbrar.Checked Then
                Sql += " AND (select coalesce(cfdi_uuid,'')  from CLI_EdoCta d where d.id_empresa='" & NetVariables.Glb_Id_Empresa.Trim & "' and d.cve_documento = Vta.movimiento + Vta.id_cliente ) =''"
                Sql += " AND Vta.Estatus='ACTUALIZAD'"
            ElseIf chk_Fact_SinAcuse.Checked Then
                Sql += " AND (select coalesce(cfdi_canc_acuse,'')  from CLI_EdoCta d where d.id_empresa='" & NetVariables.Glb_Id_Empresa.Trim & "' and d.cve_documento = Vta.movimiento + Vta.id_cliente ) =''"
                Sql += " AND Vta.Estatus='CANCELADO'"
            Else
                ' The range runs from midnight of DpFechaIni's day to 23:59:59 of DpFechaFin's
                ' day, written in the yyyy/MM/dd form, so both whole end days are included.
                Sql += " And vta.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
                Sql += " And vta.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"
                ' Quotations are kept out of the first branch because the union's second branch
                ' supplies them under its own rules.
                Sql += " And vta.TipoDocto <> 'COTIZACION'"
                ' The second branch lists quotations not yet FACTURADO, CANCELADO or PROCESADO,
                ' with no date limit. It fills the uuid and acuse columns with '' so its columns
                ' line up, position by position, with those of the first select.
                Sql += " union all "
                Sql += " Select id_Sucursal, Movimiento, Folio, Vta.Fecha,  Vta.Id_Cliente,C.NOMBRE as NombreCliente, "
                Sql += " Cotizacion ,   Concepto,   Renglones,  Cantidad,SubTotal,   impuestoart,Descuentoart,  "
                Sql += " neto, TipoDocto,TipoCredito,Vta.Estatus,Vta.Moneda,Vta.tcambio,Vta.fum,    "
                Sql += " '' AS cfdi_uuid,'' AS cfdi_canc_acuse,"
                Sql += " Vta.id_usuario, Vta.AutorizoCliente"
                Sql += " From Facturas Vta, Clientes C "
                Sql += " Where Vta.Id_Cliente = C.Id_Cliente AND Vta.TipoDocto = 'COTIZACION' AND "
                Sql += " VTA.ESTATUS NOT IN ('FACTURADO','CANCELADO','PROCESADO') "
                Sql += " And Vta.Id_Empresa ='" & NetVariables.Glb_Id_Empresa.Trim & "' "
                If CboSucursalConsulta.SelectedValue <> 0 Then
                    Sql += " And Vta.Id_sucursal   = '" & TextoSql(CboSucursalConsulta.Text.Trim) & "'"
                End If
                If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
                    Sql += " And Vta.id_vendedor     = '" & TextoSql(CboVendedorConsulta.SelectedValue.ToString().Trim) & "'"
                End If
                If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
                    Sql += " And Vta.MONEDA     = '" & TextoSql(cboMonedaConsulta.Text.Trim) & "'"
                End If
                If TxtClienteConsulta.Text.Trim.Length > 0 Then
                    Sql += " And Vta.id_cliente     = '" & TextoSql(TxtClienteConsulta.Text.Trim) & "'"
                End If
                ' If a specific document type other than COTIZACION is chosen, this clause
                ' conflicts with TipoDocto = 'COTIZACION'. For example, choosing FACTURA makes the
                ' quotation branch return no rows.
                If Trim(cboTipoDoctoConsulta.Text) <> "TODOS" And Trim(cboTipoDoctoConsulta.Text) <> "TODAS" And Trim(cboTipoDoctoConsulta.Text) <> "" Then
                    Sql += " And TipoDocto     = '" & TextoSql(Trim(cboTipoDoctoConsulta.Text)) & "'"
                End If
            End If

            ' Rows are sorted first by document type, so invoices and quotations form separate
            ' blocks, and then by date, branch, status and client.
            Sql += " ) X Order By X.TipoDocto,X.Fecha Asc,X.ID_SUCURSAL,X.ESTATUS,  X.id_Cliente Asc "

        ElseIf iOpt = 3 Or iOpt = 4 Then

            ' Joins each XmlVentas header to its client and to every XmlVentasDet line with the
            ' same Cve_Documento. The result has one row per line item, with the header columns
            ' repeated on each row.
            Sql += " Select            "
            Sql += " Vta.Cve_Documento,"
            Sql += " Vta.Folio,        "
            Sql += " Vta.Fecha,        "
            Sql += " Vta.FechaVence,   "
            Sql += " Vta.Cliente,      "
            Sql += " C.Nombre,         "
            Sql += " Vta.NomFac,       "
            Sql += " Vta.CalleFac,     "
            Sql += " Vta.ColoniaFac,   "
            Sql += " Vta.NumeroFac,    "
            Sql += " Vta.MunicipioFac, "
            Sql += " Vta.EstadoFac,    "
            Sql += " Vta.PaisFac,      "
            Sql += " Vta.CPostalFac,   "
            Sql += " Vta.rfc,          "
            Sql += " Vta.NumCtaPago,   "
            Sql += " Vta.MetodoDePago, "
            Sql += " Vta.FormaDePago,  "
            Sql += " Vta.Regimen,      "
            Sql += " C.TieneCredito,   "
            Sql += " Vta.Referencia,   "
            Sql += " Vta.Concepto,     "
            Sql += " Vta.Plazo,        "
            Sql += " Vta.Renglones,    "
            Sql += " Det.Articulo,     "
            Sql += " Det.Descripcion,  "
            Sql += " Det.UnidadVta,    "
            Sql += " Det.Pedida,       "
            Sql += " Det.Precio,       "
            Sql += " Det.Iva,          "
            Sql += " Det.PorcDescuento,"
            Sql += " Det.Subtotal,     "
            Sql += " Det.ImpIva,       "
            Sql += " Det.Descuento,    "
            Sql += " Det.Importe,      "
            Sql += " Vta.TipoDocto,    "
            Sql += " Vta.TipoCredito,  "
            Sql += " Vta.TipoPago,     "
            Sql += " Vta.Estatus,      "
            Sql += " Vta.Fum,          "
            Sql += " Vta.id_Usuario    "
            Sql += " From XmlVentas Vta, XmlClientes C , XmlVentasDet Det  "
            Sql += " Where Vta.Cliente = C.Cliente                         "
            Sql += " And Det.Cve_Documento = Vta.Cve_Documento             "
            If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
                Sql += " And Vta.Estatus       = '" & TextoSql(Trim(CboEstatusConsulta.Text)) & "'"
            End If
            If Trim(CboTipoCreditoConsulta.Text) <> "TODOS" And Trim(CboTipoCreditoConsulta.Text) <> "TODAS" And Trim(CboTipoCreditoConsulta.Text) <> "" Then
                Sql += " And TipoCredito   = '" & TextoSql(Trim(CboTipoCreditoConsulta.Text)) & "'"
            End If
            If Trim(cboTipoDoctoConsulta.Text) <> "TODOS" And Trim(cboTipoDoctoConsulta.Text) <> "TODAS" And Trim(cboTipoDoctoConsulta.Text) <> "" Then
                Sql += " And TipoDocto     = '" & TextoSql(Trim(cboTipoDoctoConsulta.Text)) & "'"
            End If
            ' Unlike the summary query, the vendor filter here compares id_Usuario with the
            ' combo's text, and it also skips "TODAS" and blank.
            If Trim(CboVendedorConsulta.Text) <> "TODOS" And Trim(CboVendedorConsulta.Text) <> "TODAS" And Trim(CboVendedorConsulta.Text) <> "" Then
                Sql += " And Vta.id_Usuario     = '" & TextoSql(Trim(CboVendedorConsulta.Text)) & "'"
            End If
            ' The start bound has no time part, so it compares as the start of that day. The end
            ' bound adds 23:59:59.
            Sql += " And Vta.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & "'     "
            Sql += " And Vta.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"
            Sql += " Order By Fecha Asc, Cve_Documento Asc, Cliente Asc                    "

        End If

        ' Assigning to the function name sets the return value; the function ends right after.
        SqlReportes = Sql
        Sql = Nothing

    End Function

    ''' <summary>
    ''' Doubles each single quote so that a value such as ab'c becomes ab''c and stays inside its
    ''' SQL literal. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("'", "''")
    End Function

    Private Sub CmdReporteDetallado_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the existence-lookup dialog for the current article, pre-filled with its code, name,
    ''' company and the branch text. The dialog is modal and is disposed once it closes.
    ''' </summary>
    Private Sub txtDisponible_DoubleClick(sender As Object, e As EventArgs) Handles txtDisponible.DoubleClick

        'mandar articulo a consulta de existencias
        Dim frm As New frmArticulosFincados
        frm.TxtArticulo.Text = TxtCodigoArticulo.Text
        frm.txtEmpresaExistencia.Text = txtId_EmpresaExistencia.Text
        frm.txt_Id_Sucursal.Text = cboSucursal.Text
        frm.txtNombreArticulo.Text = TxtNombreArticulo.Text
        frm.ShowDialog()
        frm.Dispose()

    End Sub


    ''' <summary>
    ''' The freight combo's SelectedValue is used directly as the over-order percentage. The copy
    ''' only happens while iOpcCbos is 1 and the combo has items.
    ''' </summary>
    Private Sub CboTipoFletePedido_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTipoFletePedido.SelectedIndexChanged

        If CboTipoFletePedido.Items.Count > 0 And iOpcCbos = 1 Then
            txt_PorcSobrePedido.Text = CboTipoFletePedido.SelectedValue.ToString
        End If

    End Sub

    ''' <summary>
    ''' Checking the box enables the freight combo and loads its value, or 0 when the combo is
    ''' empty. Unchecking disables the combo and resets the percentage to 0.
    ''' </summary>
    Private Sub chkSobrePedido_CheckedChanged(sender As Object, e As EventArgs) Handles chkSobrePedido.CheckedChanged

        If chkSobrePedido.Checked = True Then
            CboTipoFletePedido.Enabled = True
            If CboTipoFletePedido.Items.Count > 0 Then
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
        ' Shows the fiscal-domicile panel; btnCancelarDomicilio hides it again without saving.
        gBoxDomicilio.Visible = True
    End Sub

    Private Sub btnCancelarDomicilio_Click(sender As Object, e As EventArgs) Handles btnCancelarDomicilio.Click
        gBoxDomicilio.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the edited fiscal address back to the client row, keyed by company and client, using
    ''' SQL parameters. The command runs on Glb_cnnServer inside Transa. The postal code is
    ''' upper-cased but not trimmed, and nothing is shown when the update succeeds.
    ''' </summary>
    Private Sub btnActualizarDomicilioCliente_Click(sender As Object, e As EventArgs) Handles btnActualizarDomicilioCliente.Click

        ' Any exception from building or running the command jumps to the label below, which only
        ' shows a message box.
        On Error GoTo Error_Al_Actualizar_Cliente

        Dim Sql As String = ""
        Sql += " Update clientes "
        Sql += " set direccion =@direccion,colonia=@colonia,entrecalles=@entrecalles,ciudad =@ciudad,edo=@edo,c_pais=@c_pais,pais=@pais,cpostal =@cpostal"
        Sql += " where id_empresa =@id_empresa"
        Sql += " and id_cliente =@id_cliente"
        Dim cmdUpdCliente As New SqlClient.SqlCommand(Sql, Glb_cnnServer, Transa)
        cmdUpdCliente.Parameters.AddWithValue("@direccion", txtDirCli.Text.Trim)
        cmdUpdCliente.Parameters.AddWithValue("@colonia", txtColoniaCli.Text.Trim)
        cmdUpdCliente.Parameters.AddWithValue("@entrecalles", txtEntreCallesCli.Text.Trim)
        cmdUpdCliente.Parameters.AddWithValue("@ciudad", txtCiudadCli.Text.Trim)
        cmdUpdCliente.Parameters.AddWithValue("@edo", txtEdoCli.Text.Trim)
        cmdUpdCliente.Parameters.AddWithValue("@c_pais", txtcPaisCli.Text.Trim)
        cmdUpdCliente.Parameters.AddWithValue("@pais", txtPaisCli.Text.Trim)
        cmdUpdCliente.Parameters.AddWithValue("@cpostal", txtCPCli.Text.ToUpper)
        cmdUpdCliente.Parameters.AddWithValue("@id_empresa", Glb_Id_Empresa)
        cmdUpdCliente.Parameters.AddWithValue("@id_cliente", TxtCliente.Text.Trim)
        cmdUpdCliente.ExecuteNonQuery()

        ' Leaves before the error label so the failure message does not appear after a successful
        ' update.
        Exit Sub

Error_Al_Actualizar_Cliente:
        MsgBox("Error al intentar actualizar domicilio fiscal en Clientes  ", MsgBoxStyle.Critical, "Error en Actualizacion ")

    End Sub

    Private Sub btnCtaBancaria_Click(sender As Object, e As EventArgs) Handles btnCtaBancaria.Click

        ' The bank account can only be picked while the order is being created or modified. The
        ' account comes back through Glb_CliCtaBancaria after the dialog closes.
        If AccionPedidoVenta = AccionesFacturasVta.Nueva Or AccionPedidoVenta = AccionesFacturasVta.Modifica Then

            FrmSelCliCtasBancarias.txtId_Cliente.Text = TxtCliente.Text.Trim
            FrmSelCliCtasBancarias.ShowDialog()

            txtCtaBancaria.Text = Glb_CliCtaBancaria

        End If

    End Sub

    ''' <summary>
    ''' Adds one related CFDI after checks on the client and the relation type. The selection dialog
    ''' is filtered by client, currency, branch, type 'I' and FACTURA. Nothing is added when
    ''' Glb_sUUIDRel is blank after the dialog returns.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click

        If Len(Trim(TxtCliente.Text)) <= 0 Then
            MsgBox("Debes Especificar el Cliente ", MsgBoxStyle.Exclamation, "Cliente no valido")
            Exit Sub
        End If

        ' For relation type "04", only one related document is allowed, so a second add is
        ' refused.
        If cboTipoRelacionCFDI.SelectedValue = "04" Then
            If listCfdiRelacionados.Items.Count >= 1 Then
                MsgBox("Para este tipo de Relacion Fiscal, solo es posible relacionar un documento, revise su informacion", MsgBoxStyle.Exclamation, "Atencion")
                Exit Sub
            End If
        End If

        Dim SaldoDocto As Double = 0

        Dim frmCFDI As New frmSelCFDiaRelacionar
        frmCFDI.txtId_Cliente.Text = TxtCliente.Text
        frmCFDI.cboSucursal.Text = cboSucursal.Text
        frmCFDI.txtId_Cliente.Text = TxtCliente.Text
        frmCFDI.txtMonedaDefault.Text = CboMoneda.SelectedValue
        frmCFDI.txtSucursalDefault.Text = cboSucursal.SelectedValue
        frmCFDI.txt_c_TipoComprobante.Text = "'I'"
        frmCFDI.txtTipoDoctoDefault.Text = "FACTURA"
        frmCFDI.txt_c_TipoRelacion.Text = cboTipoRelacionCFDI.SelectedValue
        frmCFDI.txtUUID.Text = ""
        frmCFDI.ShowDialog()
        If Len(Trim(Glb_sUUIDRel)) > 0 Then 'Si el UUID es Valido

            ' The document balance is stored negated. For example, a balance of 1500 is kept as
            ' -1500, and btnaplicar_Click compares the applied amount against -txtSaldoAnt, so up
            ' to 1500 is accepted.
            SaldoDocto = Glb_SaldoDoctoRel
            SaldoDocto = SaldoDocto * (-1)

            Dim rowNewCfdiRel As DataRow = dtRelCfdi.NewRow
            Dim rowNewAplic As DataRow = dtAplicaciones.NewRow

            ' The application row holds the related document key, the negated balance and an
            ' applied amount starting at 0. Its key is what the list's click handler and
            ' btnaplicar_Click search for.
            rowNewAplic.Item(0) = Glb_sCveDocumentoFacturaRel
            rowNewAplic.Item(1) = SaldoDocto
            rowNewAplic.Item(2) = 0

            rowNewCfdiRel.Item(0) = txtMovimiento.Text
            rowNewCfdiRel.Item(1) = Glb_sCveDocumentoFacturaRel
            rowNewCfdiRel.Item(2) = Glb_sUUIDRel

            Dim bCfdiRel As Boolean = True

            ' A pair that matches an existing row on movement, related document and UUID is
            ' dropped from both tables. This keeps dtRelCfdi and dtAplicaciones the same length
            ' and in the same order.
            For Each row As DataRow In dtRelCfdi.Rows
                If row.ItemArray(0) = rowNewCfdiRel.ItemArray(0) And row.ItemArray(1) = rowNewCfdiRel.ItemArray(1) And row.ItemArray(2) = rowNewCfdiRel.ItemArray(2) Then
                    bCfdiRel = False
                    Exit For
                End If
            Next

            If bCfdiRel = True Then
                dtRelCfdi.Rows.Add(rowNewCfdiRel)
                dtAplicaciones.Rows.Add(rowNewAplic)
                txtSaldoAnt.Text = SaldoDocto
                txtMontoAplicado.Text = 0
                ' The list is rebound on each add, showing Cve_Documento_Rel with UUID_Rel as its
                ' value, and the newly added last row is selected.
                listCfdiRelacionados.DataSource = dtRelCfdi
                listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
                listCfdiRelacionados.ValueMember = "UUID_Rel"
                listCfdiRelacionados.SelectedIndex = listCfdiRelacionados.Items.Count - 1
            End If

        End If

    End Sub

    ''' <summary>
    ''' Removes the selected entry from both tables by the list's selected index. This relies on row
    ''' n of dtAplicaciones belonging to row n of dtRelCfdi.
    ''' </summary>
    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click

        If listCfdiRelacionados.Items.Count > 0 Then

            If dtAplicaciones.Rows.Count > 0 Then
                dtAplicaciones.Rows.RemoveAt(listCfdiRelacionados.SelectedIndex)
            End If

            If dtRelCfdi.Rows.Count > 0 Then
                dtRelCfdi.Rows.RemoveAt(listCfdiRelacionados.SelectedIndex)
            End If

            listCfdiRelacionados.DataSource = dtRelCfdi
            ' Calling the click handler refreshes the balance and applied boxes for whatever row
            ' is now selected, or sets them to 0 when the list is empty.
            listCfdiRelacionados_Click(sender, e)

        Else
            txtSaldoAnt.Text = 0
            txtMontoAplicado.Text = 0
        End If

    End Sub

    'PEDIDOS VENTAS
    Private Sub cboSucursal_LostFocus(sender As Object, e As EventArgs) Handles cboSucursal.LostFocus

        ' While iOpcCbos is 1, the frontier checkbox is first reset from GLB_IvaFrontera (checked
        ' when it is non-zero) and then re-validated for the new branch.
        If iOpcCbos = 1 Then
            chk_UsaIvaFrontera.Checked = IIf(GLB_IvaFrontera = 0.0, False, True)
            ValidaIvaFrontera()
        End If

    End Sub

    'PEDIDOS VENTAS
    Sub ValidaIvaFrontera()

        ' The test that follows reads Glb_Sucursal_Frontera after this call for the current
        ' company and branch text.
        Call EsFrontera(NetVariables.Glb_Id_Empresa, cboSucursal.Text)

        ' The checkbox stays visible and checked only if it was already checked and the branch is
        ' a frontier one. Otherwise it is hidden and cleared until cboSucursal_LostFocus resets
        ' it.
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

    ''' <summary>
    ''' Takes column 1 of the selected row, the related document key, and shows the balance and
    ''' applied amount from the first dtAplicaciones row with that key. If no row matches, the boxes
    ''' keep their previous values.
    ''' </summary>
    Private Sub listCfdiRelacionados_Click(sender As Object, e As EventArgs) Handles listCfdiRelacionados.Click

        If listCfdiRelacionados.Items.Count > 0 Then

            Dim cSelCfdiRel As String = listCfdiRelacionados.SelectedItem.row(1).ToString

            For Each row As DataRow In dtAplicaciones.Rows

                If row.ItemArray(0) = cSelCfdiRel Then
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

    ''' <summary>
    ''' Accepts an amount only if it is non-empty, positive and not above the negated balance. With
    ''' txtSaldoAnt at -1500, an amount of 2000 is rejected and 1500 is accepted.
    ''' </summary>
    Private Sub btnaplicar_Click(sender As Object, e As EventArgs) Handles btnaplicar.Click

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

            Dim cSelCfdiRel As String = listCfdiRelacionados.SelectedItem.row(1).ToString

            ' The amount is written as text into column 2 of the first matching application row,
            ' and the handler ends there.
            For Each row As DataRow In dtAplicaciones.Rows

                If row.ItemArray(0) = cSelCfdiRel Then
                    row.Item(2) = txtMontoAplicado.Text
                    MsgBox("La Aplicación Se realizó correctamente.", MsgBoxStyle.Information, "Error Monto Aplicado")
                    Exit Sub
                End If

            Next

        Else
            MsgBox("No existe nada por aplicar.", MsgBoxStyle.Information, "Error Monto Aplicado")
        End If

    End Sub

    ''' <summary>
    ''' A non-empty ticket is looked up for the company and client, and the ticket's article is
    ''' loaded through TxtCodigoArticulo_LostFocus. The ticket's price is written only after that
    ''' handler has run; then quantity and discount are filled in and the total is recalculated. The
    ''' article, price and quantity boxes are locked until the ticket box is emptied again.
    ''' </summary>
    Private Sub txtTicketDscto_Leave(sender As Object, e As EventArgs) Handles txtTicketDscto.Leave

        If Len(Trim(txtTicketDscto.Text)) > 0 Then

            Call VTS_SP_TraerTicketDscto(Glb_Id_Empresa, Glb_IdCliente, txtTicketDscto.Text)

            TxtCodigoArticulo.Text = Glb_Articulo
            'sale el evento keypress
            TxtCodigoArticulo_LostFocus(sender, e)
            TxtPrecio.Text = FormatNumber(Glb_Precio, 2)
            txtCantidad.Text = Glb_Cant_Articulo 'debe ser 1
            txtCantidad_LostFocus(sender, e)
            txtPorcDescuento.Text = Glb_Dscto
            'deshabilitar controles una vez aplicado ticket
            TxtCodigoArticulo.Enabled = False
            TxtPrecio.Enabled = False
            txtCantidad.Enabled = False
            CalcularTotalArticulo()

        Else
            TxtCodigoArticulo.Enabled = True
            TxtPrecio.Enabled = True
            txtCantidad.Enabled = True
        End If

    End Sub

    Private Sub TabConsulta_Click(sender As Object, e As EventArgs) Handles TabConsulta.Click
    End Sub

    Private Sub GridArti_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridArti.CellContentClick

    End Sub

    Private Sub txtPorcDescuento_LostFocus(sender As Object, e As EventArgs) Handles txtPorcDescuento.LostFocus

        ' A blank discount is set to 0 before the article total is recalculated.
        If Len(Trim(txtPorcDescuento.Text)) <= 0 Then txtPorcDescuento.Text = 0
        CalcularTotalArticulo()

    End Sub

    Private Sub txtPrecioLista_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrecioLista.KeyPress
        ' Each keystroke in the list-price box is passed to Key_NumerosyDecimal together with the
        ' box.
        Key_NumerosyDecimal(txtPrecioLista, e)
    End Sub

    Private Sub TxtPrecio_KeyPress(sender As Object, e As EventArgs) Handles TxtPrecio.KeyPress
        Key_NumerosyDecimal(TxtPrecio, e)
    End Sub

End Class
