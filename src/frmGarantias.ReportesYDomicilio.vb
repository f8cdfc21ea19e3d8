' Builds and shows four sales reports, and handles the edit screen's buttons for the fiscal
' address panel, the bank account picker and the list of related CFDIs. Rpts gets a SQL string
' from SqlReportes built from the query filter controls, reads it over the shared Glb_cnnServer
' connection into a typed table, loads a report file and shows it maximized in FrmReporte. Options
' 1 and 2 read one row per document from Facturas and Clientes; options 3 and 4 read one row per
' detail line from XmlVentas, XmlClientes and XmlVentasDet. The same iOpt must drive both methods,
' because the columns Rpts copies depend on the query branch. Other handlers fill another form's
' controls before ShowDialog and read its result back from NetVariables afterwards.
Partial Public Class frmGarantias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' iOpt must be 1 to 4. Any other value leaves sFiltro and the report name unset, and
    ''' SqlReportes returns an empty query.
    ''' </summary>
    Public Sub Rpts(ByVal iOpt As Integer, ByVal sCve_Documento As String)

        '**********************
        'Declas Variables
        '**********************
        Dim qryStr As String = SqlReportes(iOpt, sCve_Documento)
        Dim dtTabla As DataTable = New DataTable
        Dim sFiltro As String
        Dim Drd_Tmp As SqlClient.SqlDataReader
        Dim Row As DataRow

        ' Each option picks a report file named from a base name plus the shared prefix. For
        ' example, option 3 with prefix "A" loads rptRepDoctosClientesDet_A.rpt. Options 1 and 3
        ' produce a summary or detail caption; options 2 and 4 produce the same captions per
        ' salesperson.
        Select Case iOpt
            Case 1
                ' All four options fill the same typed table, so every column written in either
                ' branch below must exist in RptRepVentasDataTable.
                dtTabla = New dsClientes.RptRepVentasDataTable

                NetVariables.NombreReporteCrystal = "rptRepDoctosClientes_" & NetVariables.Glb_Prefijo_Reporte & ".rpt"
                ' sFiltro becomes the viewer's title, and for options 2 and 4 it is also passed to
                ' the report's Filtro formula.
                sFiltro = "Reporte RESUMIDO del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""
            Case 2
                dtTabla = New dsClientes.RptRepVentasDataTable

                NetVariables.NombreReporteCrystal = "rptRepDoctosClientesVend_" & NetVariables.Glb_Prefijo_Reporte & ".rpt"
                sFiltro = "Reporte RESUMIDO por VENDEDOR del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""
            Case 3
                dtTabla = New dsClientes.RptRepVentasDataTable

                NetVariables.NombreReporteCrystal = "rptRepDoctosClientesDet_" & NetVariables.Glb_Prefijo_Reporte & ".rpt"
                sFiltro = "Reporte DETALLADO del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""
            Case 4
                dtTabla = New dsClientes.RptRepVentasDataTable

                NetVariables.NombreReporteCrystal = "rptRepDoctosClientesDetVend_" & NetVariables.Glb_Prefijo_Reporte & ".rpt"
                sFiltro = "Reporte DETALLADO por VENDEDOR del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""
        End Select

        ' The command runs on the shared global connection, which must already be open.
        ' ExecuteReader sits outside the Try, so if it fails nothing is closed and the exception
        ' reaches the caller.
        Dim Cmd_Tmp As New SqlClient.SqlCommand(qryStr, Conexiones.Glb_cnnServer)
        Drd_Tmp = Cmd_Tmp.ExecuteReader
        Try
        dtTabla.Rows.Clear()
        ' When no rows come back, the table stays empty and the report is still loaded and shown.
        If Drd_Tmp.HasRows Then
            Do While Drd_Tmp.Read
                Row = dtTabla.NewRow

                ' The summary branch maps the aliases from SqlReportes' first query: cotizacion
                ' fills Referencia, Id_Sucursal fills Sucursal, and impuesto fills ImpIva.
                If iOpt = 1 Or iOpt = 2 Then
                    Row("movimiento") = Trim(Drd_Tmp!movimiento)
                    Row("Folio") = Trim(Drd_Tmp!Folio)
                    ' Dates are stored as yyyy/MM/dd text, which still sorts chronologically as a
                    ' string.
                    Row("Fecha") = Format(Drd_Tmp!Fecha, "yyyy/MM/dd")
                    Row("Cliente") = Trim(Drd_Tmp!id_Cliente)
                    Row("Nombre") = Trim(Drd_Tmp!NombreCliente)
                    Row("Referencia") = Trim(Drd_Tmp!cotizacion)
                    Row("Concepto") = Trim(Drd_Tmp!Concepto)
                    Row("TipoDocto") = Trim(Drd_Tmp!TipoDocto)
                    Row("TipoCredito") = Trim(Drd_Tmp!TipoCredito)
                    Row("Sucursal") = Trim(Drd_Tmp!Id_Sucursal)
                    Row("Estatus") = Trim(Drd_Tmp!Estatus)
                    Row("Id_Usuario") = Trim(Drd_Tmp!Id_Usuario)
                    ' FormatNumber turns each amount into text with two decimals. For example,
                    ' 1234.5 becomes "1,234.50" under the current regional settings.
                    Row("Pedida") = FormatNumber(Drd_Tmp!Cantidad, 2)
                    Row("SubTotal") = FormatNumber(Drd_Tmp!SubTotal, 2)
                    Row("Descuento") = FormatNumber(Drd_Tmp!Descuento, 2)
                    Row("ImpIva") = FormatNumber(Drd_Tmp!impuesto, 2)
                    Row("Importe") = FormatNumber(Drd_Tmp!Importe, 2)
                    ' Moneda is the only summary column copied without Trim or formatting.
                    Row("Moneda") = Drd_Tmp!Moneda
                    Row("TC") = FormatNumber(Drd_Tmp!TCambio, 2)
                Else
                    ' The detail branch writes Cve_Documento into Movimiento and adds the article
                    ' columns and TipoPago. Referencia, Concepto, Sucursal, Moneda and TC are left
                    ' unset.
                    Row("Movimiento") = Trim(Drd_Tmp!Cve_Documento)
                    Row("Folio") = Trim(Drd_Tmp!Folio)
                    Row("Fecha") = Format(Drd_Tmp!Fecha, "yyyy/MM/dd")
                    Row("Cliente") = Trim(Drd_Tmp!Cliente)
                    Row("Nombre") = Trim(Drd_Tmp!Nombre)
                    Row("TipoDocto") = Trim(Drd_Tmp!TipoDocto)
                    Row("TipoCredito") = Trim(Drd_Tmp!TipoCredito)
                    Row("TipoPago") = Trim(Drd_Tmp!TipoPago)
                    Row("Estatus") = Trim(Drd_Tmp!Estatus)
                    Row("Id_Usuario") = Trim(Drd_Tmp!Id_Usuario)
                    Row("Articulo") = Trim(Drd_Tmp!Articulo)
                    Row("Descripcion") = Trim(Drd_Tmp!Descripcion)
                    Row("UnidadVta") = Trim(Drd_Tmp!UnidadVta)
                    Row("Pedida") = FormatNumber(Drd_Tmp!Pedida, 2)
                    Row("SubTotal") = FormatNumber(Drd_Tmp!SubTotal, 2)
                    Row("Descuento") = FormatNumber(Drd_Tmp!Descuento, 2)
                    Row("ImpIva") = FormatNumber(Drd_Tmp!ImpIva, 2)
                    Row("Importe") = FormatNumber(Drd_Tmp!Importe, 2)
                End If

                dtTabla.Rows.Add(Row)
            Loop
        End If
        Finally
        ' Closing the reader in Finally frees the shared connection for later commands, even if
        ' filling a row throws.
        Drd_Tmp.Close()
        End Try
        Drd_Tmp = Nothing

        Dim FrmR As New FrmReporte
        ' Reporte is a form-level object, so each call reloads it with the file chosen above
        ' before formulas and data are set.
        Reporte.Load(IO.Path.Combine(NetVariables.GlbRutaAccesoReportes, NetVariables.NombreReporteCrystal))
        ' Formula text is passed as a quoted string literal with embedded single quotes doubled.
        ' For example, a'b becomes 'a''b'.
        Reporte.DataDefinition.FormulaFields("Empresa").Text = "'" & Trim(NetVariables.Glb_Id_Empresa).Replace("'", "''") & "'"
        Reporte.DataDefinition.FormulaFields("DetallesEmpresa").Text = "'" & Trim(NetVariables.Glb_DomicilioEmpresa).Replace("'", "''") & "'"
        Reporte.DataDefinition.FormulaFields("MensajeEmpresa").Text = "'" & Trim(NetVariables.Glb_MensajeEmpresa).Replace("'", "''") & "'"
        Reporte.DataDefinition.FormulaFields("NombreUsuario").Text = "'" & Trim(NetVariables.Glb_NombreUsuario).Replace("'", "''") & "'"
        ' Only the per-salesperson reports receive the Filtro formula; options 1 and 3 keep
        ' whatever the report file defines.
        If iOpt = 2 Or iOpt = 4 Then
            Reporte.DataDefinition.FormulaFields("Filtro").Text = "'" & Trim(sFiltro).Replace("'", "''") & "'"
        End If

        Reporte.SetDataSource(dtTabla)
        FrmR.Text = Trim(sFiltro)
        FrmR.Visor.ReportSource = Reporte
        FrmR.WindowState = FormWindowState.Maximized
        FrmR.Show()

        ' The cursor is reset only on the normal path; an exception earlier in the method leaves
        ' it unchanged.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns SQL text with every filter value concatenated in, text values having single quotes
    ''' doubled. For iOpt outside 1 to 4 it returns an empty string. sCveDocumento does not affect
    ''' the result.
    ''' </summary>
    Public Function SqlReportes(ByVal iOpt As Integer, ByVal sCveDocumento As String) As String

        '**********************
        'Declas Variables
        '**********************

        Dim Cadena1 As String = ""

        If iOpt = 1 Or iOpt = 2 Then

            ' The summary query is wrapped in derived table X so the final ORDER BY can use the
            ' inner select's columns.
            Cadena1 = Cadena1 & " select * from ("
            Cadena1 = Cadena1 & " Select id_Sucursal,     "
            Cadena1 = Cadena1 & " Movimiento,                    "
            Cadena1 = Cadena1 & " Folio,                    "
            Cadena1 = Cadena1 & " Vta.Fecha,                "
            Cadena1 = Cadena1 & " Vta.Id_Cliente,              "
            Cadena1 = Cadena1 & " C.NOMBRE as NombreCliente,"
            Cadena1 = Cadena1 & " Cotizacion ,                 "
            Cadena1 = Cadena1 & " Concepto,                 "
            Cadena1 = Cadena1 & " Renglones, "
            Cadena1 = Cadena1 & " Cantidad, "
            Cadena1 = Cadena1 & " SubTotal, "
            Cadena1 = Cadena1 & " impuestoart as impuesto, "
            Cadena1 = Cadena1 & " Descuentoart as descuento, "
            Cadena1 = Cadena1 & " neto as importe , "
            Cadena1 = Cadena1 & " TipoDocto,                "
            Cadena1 = Cadena1 & " TipoCredito,              "
            Cadena1 = Cadena1 & " Vta.Estatus,              "
            Cadena1 = Cadena1 & " Vta.Moneda,              "
            Cadena1 = Cadena1 & " Vta.tcambio,              "
            Cadena1 = Cadena1 & " Vta.fum,                  "
            ' Each subquery finds the CLI_EdoCta row whose cve_documento equals movimiento joined
            ' to id_cliente, e.g. "F100" and "C7" give "F100C7". No match yields NULL, since
            ' coalesce applies only inside a found row. More than one match makes SQL Server raise
            ' an error.
            Cadena1 = Cadena1 & " (select coalesce(cfdi_uuid,'')  from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ) as cfdi_uuid,"
            Cadena1 = Cadena1 & " (select coalesce(cfdi_canc_acuse,'')  from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ) as cfdi_canc_acuse,"
            Cadena1 = Cadena1 & " Vta.id_usuario,Vta.AutorizoCliente "
            Cadena1 = Cadena1 & " From Facturas Vta, Clientes C     "
            Cadena1 = Cadena1 & " Where Vta.Id_Cliente = C.Id_Cliente         "
            Cadena1 = Cadena1 & " And Vta.Id_Empresa ='" & NetVariables.Glb_Id_Empresa.Trim() & "' "

            If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
                Cadena1 = Cadena1 & " And Vta.Estatus       = '" & Trim(CboEstatusConsulta.Text).Replace("'", "''") & "'"
            End If
            If Trim(CboTipoCreditoConsulta.Text) <> "TODOS" And Trim(CboTipoCreditoConsulta.Text) <> "TODAS" And Trim(CboTipoCreditoConsulta.Text) <> "" Then
                Cadena1 = Cadena1 & " And TipoCredito   = '" & Trim(CboTipoCreditoConsulta.Text).Replace("'", "''") & "'"
            End If

            ' The summary reports always restrict to documents of type SG_EXTENDIDA, whatever the
            ' combos show.
            Cadena1 = Cadena1 + "  AND Vta.TipoDocto = 'SG_EXTENDIDA'"

            If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
                Cadena1 = Cadena1 & " And Vta.id_vendedor     = '" & CboVendedorConsulta.SelectedValue.ToString.Trim.Replace("'", "''") & "'"
            End If
            If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
                Cadena1 = Cadena1 & " And Vta.MONEDA     = '" & cboMonedaConsulta.Text.Trim.Replace("'", "''") & "'"
            End If

            If TxtClienteConsulta.Text.Trim.Length > 0 Then
                Cadena1 = Cadena1 & " And Vta.id_cliente     = '" & TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
            End If
            ' A SelectedValue of 0 means every branch. Otherwise the branch's displayed text, not
            ' its value, is compared with Id_sucursal.
            If CboSucursalConsulta.SelectedValue <> 0 Then
                Cadena1 = Cadena1 & " And Vta.Id_sucursal   = '" & CboSucursalConsulta.Text.Trim.Replace("'", "''") & "'"
            End If
            ' The bounds cover whole days. For example, from 01/03 to 05/03 spans 00:00:00 on the
            ' first day to 23:59:59 on the last, five days inclusive.
            Cadena1 = Cadena1 & " And vta.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
            Cadena1 = Cadena1 & " And vta.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"

            ' Rows are ordered by document type first, then date, branch, status and client.
            Cadena1 = Cadena1 & " ) X Order By X.TipoDocto,X.Fecha Asc,X.ID_SUCURSAL,X.ESTATUS,  X.id_Cliente Asc "

        ElseIf iOpt = 3 Or iOpt = 4 Then

            ' The detail query comma-joins header, client and detail tables, giving one row per
            ' detail line, with the header columns repeated on each line.
            Cadena1 = Cadena1 & " Select            "
            Cadena1 = Cadena1 & " Vta.Cve_Documento,"
            Cadena1 = Cadena1 & " Vta.Folio,        "
            Cadena1 = Cadena1 & " Vta.Fecha,        "
            Cadena1 = Cadena1 & " Vta.FechaVence,   "
            Cadena1 = Cadena1 & " Vta.Cliente,      "
            Cadena1 = Cadena1 & " C.Nombre,         "
            Cadena1 = Cadena1 & " Vta.NomFac,       "
            Cadena1 = Cadena1 & " Vta.CalleFac,     "
            Cadena1 = Cadena1 & " Vta.ColoniaFac,   "
            Cadena1 = Cadena1 & " Vta.NumeroFac,    "
            Cadena1 = Cadena1 & " Vta.MunicipioFac, "
            Cadena1 = Cadena1 & " Vta.EstadoFac,    "
            Cadena1 = Cadena1 & " Vta.PaisFac,      "
            Cadena1 = Cadena1 & " Vta.CPostalFac,   "
            Cadena1 = Cadena1 & " Vta.rfc,          "
            Cadena1 = Cadena1 & " Vta.NumCtaPago,   "
            Cadena1 = Cadena1 & " Vta.MetodoDePago, "
            Cadena1 = Cadena1 & " Vta.FormaDePago,  "
            Cadena1 = Cadena1 & " Vta.Regimen,      "
            Cadena1 = Cadena1 & " C.TieneCredito,   "
            Cadena1 = Cadena1 & " Vta.Referencia,   "
            Cadena1 = Cadena1 & " Vta.Concepto,     "
            Cadena1 = Cadena1 & " Vta.Plazo,        "
            Cadena1 = Cadena1 & " Vta.Renglones,    "
            Cadena1 = Cadena1 & " Det.Articulo,     "
            Cadena1 = Cadena1 & " Det.Descripcion,  "
            Cadena1 = Cadena1 & " Det.UnidadVta,    "
            Cadena1 = Cadena1 & " Det.Pedida,       "
            Cadena1 = Cadena1 & " Det.Precio,       "
            Cadena1 = Cadena1 & " Det.Iva,          "
            Cadena1 = Cadena1 & " Det.PorcDescuento,"
            Cadena1 = Cadena1 & " Det.Subtotal,     "
            Cadena1 = Cadena1 & " Det.ImpIva,       "
            Cadena1 = Cadena1 & " Det.Descuento,    "
            Cadena1 = Cadena1 & " Det.Importe,      "
            Cadena1 = Cadena1 & " Vta.TipoDocto,    "
            Cadena1 = Cadena1 & " Vta.TipoCredito,  "
            Cadena1 = Cadena1 & " Vta.TipoPago,     "
            Cadena1 = Cadena1 & " Vta.Estatus,      "
            Cadena1 = Cadena1 & " Vta.Fum,          "
            Cadena1 = Cadena1 & " Vta.id_Usuario    "
            Cadena1 = Cadena1 & " From XmlVentas Vta, XmlClientes C , XmlVentasDet Det  "
            Cadena1 = Cadena1 & " Where Vta.Cliente = C.Cliente                         "
            Cadena1 = Cadena1 & " And Det.Cve_Documento = Vta.Cve_Documento             "

            If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
                Cadena1 = Cadena1 & " And Vta.Estatus       = '" & Trim(CboEstatusConsulta.Text).Replace("'", "''") & "'"
            End If

            If Trim(CboTipoCreditoConsulta.Text) <> "TODOS" And Trim(CboTipoCreditoConsulta.Text) <> "TODAS" And Trim(CboTipoCreditoConsulta.Text) <> "" Then
                Cadena1 = Cadena1 & " And TipoCredito   = '" & Trim(CboTipoCreditoConsulta.Text).Replace("'", "''") & "'"
            End If

            ' Unlike the summary query, the salesperson filter here compares id_Usuario with the
            ' combo's text and accepts "TODAS" or a blank text as no filter.
            If Trim(CboVendedorConsulta.Text) <> "TODOS" And Trim(CboVendedorConsulta.Text) <> "TODAS" And Trim(CboVendedorConsulta.Text) <> "" Then
                Cadena1 = Cadena1 & " And Vta.id_Usuario     = '" & Trim(CboVendedorConsulta.Text).Replace("'", "''") & "'"
            End If

            ' These bounds carry no time part, so the upper bound is midnight at the start of
            ' DpFechaFin's day.
            Cadena1 = Cadena1 & " And Vta.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & "'     "
            Cadena1 = Cadena1 & " And Vta.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & "'     "
            Cadena1 = Cadena1 & " Order By Fecha Asc, Cve_Documento Asc, Cliente Asc                    "

        End If

        ' Assigning to the function name sets the return value.
        SqlReportes = Cadena1

    End Function
    Private Sub CmdReporteDetallado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Copies the article, branch and article name into the default instance of
    ''' frmArticulosFincados, then shows it modally.
    ''' </summary>
    Private Sub txtDisponible_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisponible.DoubleClick

        frmArticulosFincados.TxtArticulo.Text = TxtCodigoArticulo.Text
        frmArticulosFincados.txt_Id_Sucursal.Text = cboSucursal.Text
        frmArticulosFincados.txtNombreArticulo.Text = TxtNombreArticulo.Text
        frmArticulosFincados.ShowDialog()
    End Sub


    Private Sub CboTipoFletePedido_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboTipoFletePedido.SelectedIndexChanged
        ' The value is copied only while iOpcCbos is 1 and the combo has items. SelectedValue is
        ' used as the percentage text.
        If CboTipoFletePedido.Items.Count > 0 And iOpcCbos = 1 Then
            txt_PorcSobrePedido.Text = CboTipoFletePedido.SelectedValue.ToString()
        End If
    End Sub

    Private Sub chkSobrePedido_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSobrePedido.CheckedChanged
        ' Checking the box enables the combo and takes its current value, or 0 when it is empty.
        ' Unchecking disables it and resets the percentage to 0.
        If chkSobrePedido.Checked Then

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


    Private Sub TxtCodigoArticulo_TextChanged(sender As Object, e As EventArgs) Handles TxtCodigoArticulo.TextChanged

    End Sub

    ''' <summary>
    ''' The address panel is only shown here; saving does not hide it, only Cancel does.
    ''' </summary>
    Private Sub BtnDomicilioF_Click(sender As Object, e As EventArgs) Handles BtnDomicilioF.Click
        gBoxDomicilio.Visible = True
    End Sub

    Private Sub btnCancelarDomicilio_Click(sender As Object, e As EventArgs) Handles btnCancelarDomicilio.Click
        gBoxDomicilio.Visible = False
    End Sub

    ''' <summary>
    ''' Any error in the update, including an invalid Transa or connection, jumps to L0 and shows
    ''' one generic message. Success gives no message.
    ''' </summary>
    Private Sub btnActualizarDomicilioCliente_Click(sender As Object, e As EventArgs) Handles btnActualizarDomicilioCliente.Click
        On Error GoTo L0

        Dim Sql As String = ""
        Sql = Sql & " Update clientes "
        Sql = Sql & " set direccion =@direccion,colonia=@colonia,entrecalles=@entrecalles,ciudad =@ciudad,edo=@edo,pais=@pais,cpostal =@cpostal"
        Sql = Sql & " where id_cliente =@id_cliente"
        ' The command joins the form-level Transa transaction. Values are sent as parameters, so
        ' no quote escaping is needed.
        Dim cmdCuentas As New SqlClient.SqlCommand(Sql, Conexiones.Glb_cnnServer, Transa)
        cmdCuentas.Parameters.AddWithValue("@direccion", txtDirCli.Text.Trim)
        cmdCuentas.Parameters.AddWithValue("@colonia", txtColoniaCli.Text.Trim)
        cmdCuentas.Parameters.AddWithValue("@entrecalles", txtEntreCallesCli.Text.Trim)
        cmdCuentas.Parameters.AddWithValue("@ciudad", txtCiudadCli.Text.Trim)
        cmdCuentas.Parameters.AddWithValue("@edo", CmbEstadocli.Text.Trim)
        cmdCuentas.Parameters.AddWithValue("@pais", CboPaisCli.Text.Trim)
        ' The postal code is upper-cased but, unlike the other fields, not trimmed.
        cmdCuentas.Parameters.AddWithValue("@cpostal", txtCPCli.Text.ToUpper)
        cmdCuentas.Parameters.AddWithValue("@id_cliente", TxtCliente.Text.Trim)
        cmdCuentas.ExecuteNonQuery()

        Exit Sub
L0:
        MsgBox("Error al intentar actualizar domicilio fiscal en Clientes  ", vbCritical, "Error en Actualizacion ")
        Exit Sub
    End Sub

    Private Sub btnCtaBancaria_Click(sender As Object, e As EventArgs) Handles btnCtaBancaria.Click
        ' The picker opens only when NetVariables.iAccion is 1 or 2. The chosen account is read
        ' from Glb_CliCtaBancaria once the modal dialog closes.
        If NetVariables.iAccion = 1 Or NetVariables.iAccion = 2 Then
            FrmSelCliCtasBancarias.txtId_Cliente.Text = TxtCliente.Text.Trim
            FrmSelCliCtasBancarias.ShowDialog()
            txtCtaBancaria.Text = NetVariables.Glb_CliCtaBancaria
        End If
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click

        ' A client is required because the selection form lists that client's documents.
        If Len(Trim(TxtCliente.Text)) <= 0 Then
            MsgBox("Debes Especificar el Cliente ", vbExclamation, "Cliente no valido")
            Exit Sub
        End If

        frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
        frmSelCFDiaRelacionar.cboSucursal.Text = cboSucursal.Text
        frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
        frmSelCFDiaRelacionar.txtMonedaDefault.Text = CboMoneda.SelectedValue
        frmSelCFDiaRelacionar.txtSucursalDefault.Text = cboSucursal.SelectedValue
        frmSelCFDiaRelacionar.txtTipoDoctoDefault.Text = "FACTURA"

        frmSelCFDiaRelacionar.ShowDialog()

        ' A row is added only when the selection form left a UUID in Glb_sUUIDRel. Picking the
        ' same CFDI twice adds it twice, since nothing checks for duplicates.
        If Len(Trim(NetVariables.Glb_sUUIDRel)) > 0 Then
            Dim Row As DataRow = dtRelCfdi.NewRow
            ' Columns are set by position: movement, related document key, then UUID. The
            ' DisplayMember and ValueMember names below must match columns 1 and 2 of dtRelCfdi.
            Row.Item(0) = txtMovimiento.Text
            Row.Item(1) = NetVariables.Glb_sCveDocumentoFacturaRel
            Row.Item(2) = NetVariables.Glb_sUUIDRel
            dtRelCfdi.Rows.Add(Row)

            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
            listCfdiRelacionados.ValueMember = "UUID_Rel"
        End If

    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click

        If listCfdiRelacionados.Items.Count > 0 Then
            ' This removes the table row at the list's selected index. With items but no selection
            ' the index is -1 and RemoveAt throws.
            dtRelCfdi.Rows.RemoveAt(listCfdiRelacionados.SelectedIndex)
            listCfdiRelacionados.DataSource = dtRelCfdi
        End If

    End Sub

    Private Sub TxtPrecio_TextChanged(sender As Object, e As EventArgs) Handles TxtPrecio.TextChanged

    End Sub

    Private Sub imgQR_Click(sender As Object, e As EventArgs) Handles imgQR.Click


    End Sub
End Class
