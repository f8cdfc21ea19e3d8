' Builds and shows Crystal Reports of sales documents for this form. It also holds a few small
' handlers for the order-entry part of the form. Rpts is the entry point: it asks SqlReportes for
' a query text, runs it on the shared connection Glb_cnnServer, and copies each row into a typed
' dsClientes table. It then loads the .rpt file matching the option and shows it in a new
' maximized FrmReporte. Options 1–2 read summary rows from Facturas, and options 3–4 read
' line-level rows from XmlVentas with its detail table. The query filters come from the form's
' consulta combos, date pickers and check boxes at the moment Rpts is called.
Partial Public Class frmRemisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' iOpt selects layout and query: 1 summary, 2 summary per salesperson, 3 detailed, 4 detailed
    ''' per salesperson. sCve_Documento is passed through to SqlReportes, which does not use it in
    ''' building the query.
    ''' </summary>
    Public Sub Rpts(ByVal iOpt As Integer, ByVal sCve_Documento As String)
        Dim sSql As String = SqlReportes(iOpt, sCve_Documento)
        Dim dtDatos As New DataTable
        Dim sTitFiltro As String
        Dim Comm As SqlClient.SqlCommand
        Dim Dr As SqlClient.SqlDataReader
        Dim Dw As DataRow
        Dim Frm_R As FrmReporte

        ' Each option picks the typed table, the report file name and the caption text. The file
        ' name is the base name plus Glb_Prefijo_Reporte; for example, a prefix "A" with option 3
        ' gives "rptRepDoctosClientesDet_A.rpt". The caption repeats the date range in dd/MM/yyyy
        ' form and the status combo text.
        Select Case iOpt
            Case 1
                dtDatos = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientes_" & Glb_Prefijo_Reporte & ".rpt"
                sTitFiltro = "Reporte RESUMIDO del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""
            Case 2
                dtDatos = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientesVend_" & Glb_Prefijo_Reporte & ".rpt"
                sTitFiltro = "Reporte RESUMIDO por VENDEDOR del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""
            Case 3
                dtDatos = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientesDet_" & Glb_Prefijo_Reporte & ".rpt"
                sTitFiltro = "Reporte DETALLADO del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""
            Case 4
                dtDatos = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientesDetVend_" & Glb_Prefijo_Reporte & ".rpt"
                sTitFiltro = "Reporte DETALLADO por VENDEDOR del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""
        End Select

        ' The reader is opened on the shared global connection, so that connection must already be
        ' open when Rpts runs.
        Comm = New SqlClient.SqlCommand(sSql, Glb_cnnServer)
        Dr = Comm.ExecuteReader
        ' Closing the reader in Finally frees the shared connection for later commands even if a
        ' column lookup or conversion below throws.
        Try
        dtDatos.Rows.Clear()

        If Dr.HasRows Then
            While Dr.Read
                Dw = dtDatos.NewRow

                ' Options 1–2 and 3–4 return different column sets, so each branch maps its own
                ' source columns onto the same report table. In this branch Cliente is read from
                ' id_Cliente, Nombre from NombreCliente and Referencia from cotizacion.
                If iOpt = 1 Or iOpt = 2 Then
                    Dw.Item("movimiento") = Trim(Dr!movimiento)
                    Dw.Item("Folio") = Trim(Dr!Folio)
                    ' Dates are stored as yyyy/MM/dd text, and amounts are stored as FormatNumber
                    ' strings with two decimals, so the report receives display text rather than
                    ' raw numbers.
                    Dw.Item("Fecha") = Format(Dr.Item("Fecha"), "yyyy/MM/dd")
                    Dw.Item("Cliente") = Trim(Dr.Item("id_Cliente"))
                    Dw.Item("Nombre") = Trim(Dr.Item("NombreCliente"))
                    Dw.Item("Referencia") = Trim(Dr.Item("cotizacion"))
                    Dw.Item("Concepto") = Trim(Dr.Item("Concepto"))
                    Dw.Item("TipoDocto") = Trim(Dr.Item("TipoDocto"))
                    Dw.Item("TipoCredito") = Trim(Dr.Item("TipoCredito"))
                    Dw.Item("Sucursal") = Trim(Dr.Item("Id_Sucursal"))
                    Dw.Item("Estatus") = Trim(Dr.Item("Estatus"))
                    Dw.Item("Id_Usuario") = Trim(Dr.Item("Id_Usuario"))
                    Dw.Item("Pedida") = FormatNumber(Dr.Item("Cantidad"), 2)
                    Dw.Item("SubTotal") = FormatNumber(Dr.Item("SubTotal"), 2)
                    Dw.Item("Descuento") = FormatNumber(Dr.Item("Descuento"), 2)
                    Dw.Item("ImpIva") = FormatNumber(Dr.Item("impuesto"), 2)
                    Dw.Item("Importe") = FormatNumber(Dr.Item("Importe"), 2)
                    Dw.Item("Moneda") = Dr.Item("Moneda")
                    Dw.Item("TC") = FormatNumber(Dr.Item("TCambio"), 2)
                Else
                    ' In the detailed query the document key is Cve_Documento, so it fills the
                    ' Movimiento column. This branch sets the article fields and TipoPago;
                    ' Referencia, Moneda and TC are left unset.
                    Dw.Item("Movimiento") = Trim(Dr!Cve_Documento)
                    Dw.Item("Folio") = Trim(Dr!Folio)
                    Dw.Item("Fecha") = Format(Dr.Item("Fecha"), "yyyy/MM/dd")
                    Dw.Item("Cliente") = Trim(Dr.Item("Cliente"))
                    Dw.Item("Nombre") = Trim(Dr.Item("Nombre"))
                    Dw.Item("TipoDocto") = Trim(Dr.Item("TipoDocto"))
                    Dw.Item("TipoCredito") = Trim(Dr.Item("TipoCredito"))
                    Dw.Item("TipoPago") = Trim(Dr.Item("TipoPago"))
                    Dw.Item("Estatus") = Trim(Dr.Item("Estatus"))
                    Dw.Item("Id_Usuario") = Trim(Dr.Item("Id_Usuario"))
                    Dw.Item("Articulo") = Trim(Dr.Item("Articulo"))
                    Dw.Item("Descripcion") = Trim(Dr.Item("Descripcion"))

                    Dw.Item("UnidadVta") = Trim(Dr.Item("UnidadVta"))
                    Dw.Item("Pedida") = FormatNumber(Dr.Item("Pedida"), 2)

                    Dw.Item("SubTotal") = FormatNumber(Dr.Item("SubTotal"), 2)
                    Dw.Item("Descuento") = FormatNumber(Dr.Item("Descuento"), 2)
                    Dw.Item("ImpIva") = FormatNumber(Dr.Item("ImpIva"), 2)
                    Dw.Item("Importe") = FormatNumber(Dr.Item("Importe"), 2)
                End If

                dtDatos.Rows.Add(Dw)
            End While
        End If
        Finally
        Dr.Close()
        End Try
        Dr = Nothing

        Frm_R = New FrmReporte
        ' The report file path is the reports root, then the module folder, then the name chosen
        ' above.
        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        ' Each company and user value is wrapped in single quotes so Crystal reads the formula as
        ' a string literal.
        Reporte.DataDefinition.FormulaFields.Item("Empresa").Text = "'" & Trim(Glb_Id_Empresa) & "'"
        Reporte.DataDefinition.FormulaFields.Item("DetallesEmpresa").Text = "'" & Trim(Glb_DomicilioEmpresa) & "'"
        Reporte.DataDefinition.FormulaFields.Item("MensajeEmpresa").Text = "'" & Trim(Glb_MensajeEmpresa) & "'"
        Reporte.DataDefinition.FormulaFields.Item("NombreUsuario").Text = "'" & Trim(Glb_NombreUsuario) & "'"

        ' Only the per-salesperson layouts (2 and 4) set the Filtro formula. Options 1 and 3 show
        ' the filter text only in the window caption.
        If iOpt = 2 Or iOpt = 4 Then
            Reporte.DataDefinition.FormulaFields.Item("Filtro").Text = "'" & Trim(sTitFiltro) & "'"
        End If

        ' The report is bound to the filled table before the viewer receives it, so the viewer
        ' renders these rows.
        Reporte.SetDataSource(dtDatos)
        Frm_R.Text = Trim(sTitFiltro)
        Frm_R.Visor.ReportSource = Reporte
        Frm_R.WindowState = FormWindowState.Maximized
        Frm_R.Show()

        ' The cursor is reset here, so the caller can set a wait cursor before calling Rpts.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns the SQL text for the report options. Options 1–2 produce a union over Facturas,
    ''' options 3–4 a join over the Xml tables, and any other value returns an empty string. Every
    ''' text taken from the form has single quotes doubled, so it stays inside one SQL literal.
    ''' </summary>
    Public Function SqlReportes(ByVal iOpt As Integer, ByVal sCveDocumento As String) As String
        Dim sSql As String = ""
        If iOpt = 1 Or iOpt = 2 Then

            ' The outer select * from (...) X lets a single ORDER BY sort the rows of both parts
            ' of the union.
            sSql &= " select * from ("
            sSql &= " Select id_Sucursal,     "
            sSql &= " Movimiento,                    "
            sSql &= " Folio,                    "
            sSql &= " Vta.Fecha,                "
            sSql &= " Vta.Id_Cliente,              "
            sSql &= " C.NOMBRE as NombreCliente,"
            sSql &= " Cotizacion ,                 "
            sSql &= " Concepto,                 "
            sSql &= " Renglones, "
            sSql &= " Cantidad, "
            sSql &= " SubTotal, "
            sSql &= " impuestoart as impuesto, "
            sSql &= " Descuentoart as descuento, "
            sSql &= " neto as importe , "
            sSql &= " TipoDocto,                "
            sSql &= " TipoCredito,              "
            sSql &= " Vta.Estatus,              "
            sSql &= " Vta.Moneda,              "
            sSql &= " Vta.tcambio,              "
            sSql &= " Vta.fum,                  "
            ' The stamp UUID and the cancellation receipt come from CLI_EdoCta, whose key is the
            ' document's Movimiento joined to its Id_Cliente. For example, movimiento 'F100' and
            ' client 'C7' are looked up as 'F100C7'. A missing value becomes ''.
            sSql &= " (select coalesce(cfdi_uuid,'')  from CLI_EdoCta d where d.id_empresa='" & Glb_Id_Empresa.Trim & "' and d.cve_documento = Vta.movimiento + Vta.id_cliente ) as cfdi_uuid,"
            sSql &= " (select coalesce(cfdi_canc_acuse,'')  from CLI_EdoCta d where d.id_empresa='" & Glb_Id_Empresa.Trim & "' and d.cve_documento = Vta.movimiento + Vta.id_cliente ) as cfdi_canc_acuse,"
            sSql &= " Vta.id_usuario,Vta.AutorizoCliente "
            sSql &= " From Facturas Vta "
            sSql &= " Inner join Clientes C on Vta.id_empresa='" & Glb_Id_Empresa.Trim & "' "
            sSql &= " and Vta.Id_Cliente = C.Id_Cliente         "
            sSql &= " And Vta.Id_Empresa ='" & Glb_Id_Empresa.Trim & "' "

            If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
                sSql &= " And Vta.Estatus       = '" & Trim(CboEstatusConsulta.Text).Replace("'", "''") & "'"
            End If

            If Trim(CboTipoCreditoConsulta.Text) <> "TODOS" And Trim(CboTipoCreditoConsulta.Text) <> "TODAS" And Trim(CboTipoCreditoConsulta.Text) <> "" Then
                sSql &= " And TipoCredito   = '" & Trim(CboTipoCreditoConsulta.Text).Replace("'", "''") & "'"
            End If

            ' Without a chosen document type, the invoice part is limited to 'FACTURA'. Open
            ' quotations then come only from the union part below.
            If Trim(cboTipoDoctoConsulta.Text) <> "TODOS" And Trim(cboTipoDoctoConsulta.Text) <> "TODAS" And Trim(cboTipoDoctoConsulta.Text) <> "" Then
                sSql &= " And Vta.TipoDocto     = '" & Trim(cboTipoDoctoConsulta.Text).Replace("'", "''") & "'"
            Else
                sSql &= "  AND Vta.TipoDocto = 'FACTURA'"
            End If
            If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
                sSql &= " And Vta.id_vendedor     = '" & CboVendedorConsulta.SelectedValue.ToString.Trim.Replace("'", "''") & "'"
            End If

            If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
                sSql &= " And Vta.MONEDA     = '" & cboMonedaConsulta.Text.Trim.Replace("'", "''") & "'"
            End If
            If TxtClienteConsulta.Text.Trim.Length > 0 Then
                sSql &= " And Vta.id_cliente     = '" & TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
            End If
            ' A branch SelectedValue of 0 means all branches. Any other value filters Id_sucursal
            ' by the combo's displayed text rather than by the value.
            If CboSucursalConsulta.SelectedValue <> 0 Then
                sSql &= " And Vta.Id_sucursal   = '" & CboSucursalConsulta.Text.Trim.Replace("'", "''") & "'"
            End If
            ' The two check boxes replace the date range. "Pending stamp" wins over "without
            ' cancellation receipt": it lists ACTUALIZAD invoices with an empty UUID, while the
            ' other lists CANCELADO invoices with an empty receipt. In both of these modes the
            ' quotation union is not added.
            If chkFactPendTimbrar.Checked Then
                sSql &= " AND (select coalesce(cfdi_uuid,'')  from CLI_EdoCta d where d.id_empresa='" & Glb_Id_Empresa.Trim & "' and d.cve_documento = Vta.movimiento + Vta.id_cliente ) =''"
                sSql &= " AND Vta.Estatus='ACTUALIZAD'"
            ElseIf chk_Fact_SinAcuse.Checked Then
                sSql &= " AND (select coalesce(cfdi_canc_acuse,'')  from CLI_EdoCta d where d.id_empresa='" & Glb_Id_Empresa.Trim & "' and d.cve_documento = Vta.movimiento + Vta.id_cliente ) =''"
                sSql &= " AND Vta.Estatus='CANCELADO'"
            Else
                ' The range spans from 00:00:00 of the start day to 23:59:59 of the end day, so
                ' invoices dated any time on the end day are included.
                sSql &= " And vta.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
                sSql &= " And vta.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"

                ''cotizaciones
                sSql &= " union all "
                ' This quotation part returns the same columns in the same order as the first
                ' select, as UNION ALL requires. It adds empty UUID and receipt values, and its
                ' columns take the first select's names.
                sSql &= " Select id_Sucursal, Movimiento, Folio, Vta.Fecha,  Vta.Id_Cliente,C.NOMBRE as NombreCliente, "
                sSql &= " Cotizacion ,   Concepto,   Renglones,  Cantidad,SubTotal,   impuestoart,Descuentoart,  "
                sSql &= " neto, TipoDocto,TipoCredito,Vta.Estatus,Vta.Moneda,Vta.tcambio,Vta.fum,    "
                sSql &= " '' AS cfdi_uuid,'' AS cfdi_canc_acuse,"
                sSql &= " Vta.id_usuario, Vta.AutorizoCliente"
                sSql &= " From Facturas Vta, Clientes C "
                ' Quotations are taken with no date range and no status or credit-type filter.
                ' Only quotations not yet FACTURADO, CANCELADO or PROCESADO are included.
                sSql &= " Where Vta.Id_Cliente = C.Id_Cliente AND Vta.TipoDocto = 'COTIZACION' AND "
                sSql &= " VTA.ESTATUS NOT IN ('FACTURADO','CANCELADO','PROCESADO') "
                sSql &= " And Vta.Id_Empresa ='" & Glb_Id_Empresa.Trim & "' "

                If CboSucursalConsulta.SelectedValue <> 0 Then
                    sSql &= " And Vta.Id_sucursal   = '" & CboSucursalConsulta.Text.Trim.Replace("'", "''") & "'"
                End If
                If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
                    sSql &= " And Vta.id_vendedor     = '" & CboVendedorConsulta.SelectedValue.ToString.Trim.Replace("'", "''") & "'"
                End If


                If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
                    sSql &= " And Vta.MONEDA     = '" & cboMonedaConsulta.Text.Trim.Replace("'", "''") & "'"
                End If

                If TxtClienteConsulta.Text.Trim.Length > 0 Then
                    sSql &= " And Vta.id_cliente     = '" & TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
                End If

                ' If the user picks a document type here, this test is combined with TipoDocto =
                ' 'COTIZACION'. Picking FACTURA therefore returns no quotation rows, and picking
                ' COTIZACION returns quotations from this part alone.
                If Trim(cboTipoDoctoConsulta.Text) <> "TODOS" And Trim(cboTipoDoctoConsulta.Text) <> "TODAS" And Trim(cboTipoDoctoConsulta.Text) <> "" Then
                    sSql &= " And TipoDocto     = '" & Trim(cboTipoDoctoConsulta.Text).Replace("'", "''") & "'"
                End If

            End If

            ' Rows are sorted by document type first, so invoices and quotations come out in
            ' separate blocks.
            sSql &= " ) X Order By X.TipoDocto,X.Fecha Asc,X.ID_SUCURSAL,X.ESTATUS,  X.id_Cliente Asc "

        ElseIf iOpt = 3 Or iOpt = 4 Then
            ' This detailed query returns one row per detail line of each XmlVentas document.
            ' Header fields repeat on every line of the same document.
            sSql &= " Select            "
            sSql &= " Vta.Cve_Documento,"
            sSql &= " Vta.Folio,        "
            sSql &= " Vta.Fecha,        "
            sSql &= " Vta.FechaVence,   "
            sSql &= " Vta.Cliente,      "
            sSql &= " C.Nombre,         "
            sSql &= " Vta.NomFac,       "
            sSql &= " Vta.CalleFac,     "
            sSql &= " Vta.ColoniaFac,   "
            sSql &= " Vta.NumeroFac,    "
            sSql &= " Vta.MunicipioFac, "
            sSql &= " Vta.EstadoFac,    "
            sSql &= " Vta.PaisFac,      "
            sSql &= " Vta.CPostalFac,   "
            sSql &= " Vta.rfc,          "
            sSql &= " Vta.NumCtaPago,   "
            sSql &= " Vta.MetodoDePago, "
            sSql &= " Vta.FormaDePago,  "
            sSql &= " Vta.Regimen,      "
            sSql &= " C.TieneCredito,   "
            sSql &= " Vta.Referencia,   "
            sSql &= " Vta.Concepto,     "
            sSql &= " Vta.Plazo,        "
            sSql &= " Vta.Renglones,    "
            sSql &= " Det.Articulo,     "
            sSql &= " Det.Descripcion,  "
            sSql &= " Det.UnidadVta,    "
            sSql &= " Det.Pedida,       "
            sSql &= " Det.Precio,       "
            sSql &= " Det.Iva,          "
            sSql &= " Det.PorcDescuento,"
            sSql &= " Det.Subtotal,     "
            sSql &= " Det.ImpIva,       "
            sSql &= " Det.Descuento,    "
            sSql &= " Det.Importe,      "
            sSql &= " Vta.TipoDocto,    "
            sSql &= " Vta.TipoCredito,  "
            sSql &= " Vta.TipoPago,     "
            sSql &= " Vta.Estatus,      "
            sSql &= " Vta.Fum,          "
            sSql &= " Vta.id_Usuario    "
            ' The three tables are joined by conditions in the WHERE clause: sale to client on
            ' Cliente, and detail to sale on Cve_Documento.
            sSql &= " From XmlVentas Vta, XmlClientes C , XmlVentasDet Det  "
            sSql &= " Where Vta.Cliente = C.Cliente                         "
            sSql &= " And Det.Cve_Documento = Vta.Cve_Documento             "

            If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
                sSql &= " And Vta.Estatus       = '" & Trim(CboEstatusConsulta.Text).Replace("'", "''") & "'"
            End If

            If Trim(CboTipoCreditoConsulta.Text) <> "TODOS" And Trim(CboTipoCreditoConsulta.Text) <> "TODAS" And Trim(CboTipoCreditoConsulta.Text) <> "" Then
                sSql &= " And TipoCredito   = '" & Trim(CboTipoCreditoConsulta.Text).Replace("'", "''") & "'"
            End If

            If Trim(cboTipoDoctoConsulta.Text) <> "TODOS" And Trim(cboTipoDoctoConsulta.Text) <> "TODAS" And Trim(cboTipoDoctoConsulta.Text) <> "" Then
                sSql &= " And TipoDocto     = '" & Trim(cboTipoDoctoConsulta.Text).Replace("'", "''") & "'"
            End If
            ' Here the salesperson combo's text is compared to id_Usuario. Options 1–2 use
            ' SelectedValue against id_vendedor instead.
            If Trim(CboVendedorConsulta.Text) <> "TODOS" And Trim(CboVendedorConsulta.Text) <> "TODAS" And Trim(CboVendedorConsulta.Text) <> "" Then
                sSql &= " And Vta.id_Usuario     = '" & Trim(CboVendedorConsulta.Text).Replace("'", "''") & "'"
            End If

            ' The bounds are date-only strings. Any row on the end date that carries a time later
            ' than midnight compares greater and is excluded.
            sSql &= " And Vta.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & "'     "
            sSql &= " And Vta.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & "'     "

            sSql &= " Order By Fecha Asc, Cve_Documento Asc, Cliente Asc                    "
        End If

        SqlReportes = sSql
    End Function

    Private Sub CmdReporteDetallado_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Fills the fields of the article lookup form from the current article and branch before
    ''' showing it as a modal dialog.
    ''' </summary>
    Private Sub txtDisponible_DoubleClick(sender As Object, e As EventArgs) Handles txtDisponible.DoubleClick
        frmArticulosFincados.TxtArticulo.Text = TxtCodigoArticulo.Text
        frmArticulosFincados.txt_Id_Sucursal.Text = cboSucursal.Text
        frmArticulosFincados.txtNombreArticulo.Text = TxtNombreArticulo.Text
        frmArticulosFincados.ShowDialog()
    End Sub

    Private Sub CboTipoFletePedido_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTipoFletePedido.SelectedIndexChanged
        ' The flete percentage is only copied when the list has items and iOpcCbos equals 1;
        ' otherwise changing the selection leaves the text as it is.
        If CboTipoFletePedido.Items.Count > 0 And iOpcCbos = 1 Then
            txt_PorcSobrePedido.Text = CboTipoFletePedido.SelectedValue.ToString
        End If
    End Sub

    Private Sub chkSobrePedido_CheckedChanged(sender As Object, e As EventArgs) Handles chkSobrePedido.CheckedChanged
        ' Checking the box enables the flete combo and loads its selected value. Unchecking it, or
        ' checking it with an empty list, sets the percentage text to 0.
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

    ''' <summary>
    ''' Shows the address group box; btnCancelarDomicilio hides it again without changing any
    ''' fields.
    ''' </summary>
    Private Sub BtnDomicilioF_Click(sender As Object, e As EventArgs) Handles BtnDomicilioF.Click
        gBoxDomicilio.Visible = True
    End Sub

    Private Sub btnCancelarDomicilio_Click(sender As Object, e As EventArgs) Handles btnCancelarDomicilio.Click
        gBoxDomicilio.Visible = False
    End Sub

End Class
