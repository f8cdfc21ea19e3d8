' Builds sales reports from the consultation filters and shows them in a Crystal Reports viewer,
' and handles several editing-panel events: the fiscal address panel, the freight surcharge
' percentage, bank account selection and the reserved-article lookup. Rpts asks SqlReportes for
' the SQL, reads the rows on the global connection into a DataTable, loads the .rpt file named
' after the option and Glb_Prefijo_Reporte, fills its formula fields and data source, and opens
' the viewer. Form-level state connects these steps: Reporte, NombreReporteCrystal, the filter
' combos and date pickers, and the Transa transaction used by the address update.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports torreVio.PreciosVtaComunes
Imports System.Drawing.Printing
Imports System.Resources
Imports OfficeOpenXml
Imports System.Math
Imports System.Web
Imports torreVio.FrmFactDirectas
Imports ThoughtWorks.QRCode.Codec
Imports System.Drawing.Imaging
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports torreVio.FrmClientesProvCatalogos
Imports torreVio.FrmIntegraCXC

Partial Public Class frmFact_Cli_Indirectos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Options 1 and 2 are summary reports and 3 and 4 are detailed ones; 2 and 4 are the
    ''' per-seller variants. sCve_Documento is passed straight to SqlReportes.
    ''' </summary>
    Sub Rpts(ByVal iOpt As Integer, ByVal sCve_Documento As String)
        Dim sSql As String = SqlReportes(iOpt, sCve_Documento)
        Dim dtReporte As New DataTable
        Dim sEncabezadoReporte As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Dr As SqlClient.SqlDataReader
        Dim Dr1 As DataRow

        ' Each option sets the report file as a fixed prefix, an underscore, Glb_Prefijo_Reporte
        ' and ".rpt", so option 3 with prefix "X" loads rptRepDoctosClientesDet_X.rpt. Each option
        ' also builds a header from the date pickers and the status combo.
        Select Case iOpt
            Case 1
                dtReporte = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientes_" & Glb_Prefijo_Reporte & ".rpt"
                sEncabezadoReporte = "Reporte RESUMIDO del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""
            Case 2
                NombreReporteCrystal = "rptRepDoctosClientesVend_" & Glb_Prefijo_Reporte & ".rpt"
                sEncabezadoReporte = "Reporte RESUMIDO por VENDEDOR del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""
            Case 3
                dtReporte = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientesDet_" & Glb_Prefijo_Reporte & ".rpt"
                sEncabezadoReporte = "Reporte DETALLADO del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""
            Case 4
                NombreReporteCrystal = "rptRepDoctosClientesDetVend_" & Glb_Prefijo_Reporte & ".rpt"
                sEncabezadoReporte = "Reporte DETALLADO por VENDEDOR del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""
        End Select

        ' The reader runs on the shared global connection with no transaction, so that connection
        ' must already be open.
        Cmd = New SqlClient.SqlCommand(sSql, Conexiones.Glb_cnnServer)
        Dr = Cmd.ExecuteReader
        ' Empties the table so no rows from an earlier fill remain before the new rows go in.
        dtReporte.Rows.Clear()
        If Dr.HasRows Then
            While Dr.Read
                Dr1 = dtReporte.NewRow
                ' The branch decides which reader columns are copied. The first set reads
                ' id_Cliente, NombreCliente, cotizacion (stored as Referencia), impuesto (stored
                ' as ImpIva) and Cantidad (stored as Pedida), and also copies currency and
                ' exchange rate. The second set reads Cliente, Nombre, TipoPago and the article,
                ' description and unit columns.
                If iOpt = 1 Or iOpt = 3 Then

                    Dr1("movimiento") = Trim(Dr("movimiento"))
                    Dr1("Folio") = Trim(Dr("Folio"))
                    ' Dates are stored as yyyy/MM/dd text, and amounts as two-decimal text from
                    ' FormatNumber with regional grouping, so 1234.5 becomes "1,234.50" under a
                    ' comma-grouping culture.
                    Dr1("Fecha") = Format(Dr("Fecha"), "yyyy/MM/dd")
                    Dr1("Cliente") = Trim(Dr("id_Cliente"))
                    Dr1("Nombre") = Trim(Dr("NombreCliente"))
                    Dr1("Referencia") = Trim(Dr("cotizacion"))
                    Dr1("Concepto") = Trim(Dr("Concepto"))
                    Dr1("TipoDocto") = Trim(Dr("TipoDocto"))
                    Dr1("TipoCredito") = Trim(Dr("TipoCredito"))
                    Dr1("Sucursal") = Trim(Dr("Id_Sucursal"))
                    Dr1("Estatus") = Trim(Dr("Estatus"))
                    Dr1("Id_Usuario") = Trim(Dr("Id_Usuario"))
                    Dr1("Pedida") = FormatNumber(Dr("Cantidad"), 2)
                    Dr1("SubTotal") = FormatNumber(Dr("SubTotal"), 2)
                    Dr1("Descuento") = FormatNumber(Dr("Descuento"), 2)
                    Dr1("ImpIva") = FormatNumber(Dr("impuesto"), 2)
                    Dr1("Importe") = FormatNumber(Dr("Importe"), 2)
                    Dr1("Moneda") = Dr("Moneda")
                    Dr1("TC") = FormatNumber(Dr("TCambio"), 2)
                Else
                    Dr1("Movimiento") = Trim(Dr("Movimiento"))
                    Dr1("Folio") = Trim(Dr("Folio"))
                    Dr1("Fecha") = Format(Dr("Fecha"), "yyyy/MM/dd")
                    Dr1("Cliente") = Trim(Dr("Cliente"))
                    Dr1("Nombre") = Trim(Dr("Nombre"))
                    Dr1("TipoDocto") = Trim(Dr("TipoDocto"))
                    Dr1("TipoCredito") = Trim(Dr("TipoCredito"))
                    Dr1("TipoPago") = Trim(Dr("TipoPago"))
                    Dr1("Estatus") = Trim(Dr("Estatus"))
                    Dr1("Id_Usuario") = Trim(Dr("Id_Usuario"))

                    Dr1("Articulo") = Trim(Dr("Articulo"))
                    Dr1("Descripcion") = Trim(Dr("Descripcion"))
                    Dr1("UnidadVta") = Trim(Dr("UnidadVta"))
                    Dr1("Pedida") = FormatNumber(Dr("Pedida"), 2)
                    Dr1("SubTotal") = FormatNumber(Dr("SubTotal"), 2)
                    Dr1("Descuento") = FormatNumber(Dr("Descuento"), 2)
                    Dr1("ImpIva") = FormatNumber(Dr("ImpIva"), 2)
                    Dr1("Importe") = FormatNumber(Dr("Importe"), 2)
                End If
                dtReporte.Rows.Add(Dr1)
            End While
        End If

        ' The reader is closed before the viewer work begins, because a SqlConnection without MARS
        ' allows only one open reader at a time.
        Dr.Close()
        Dr = Nothing

        Dim ViewReportes As New FrmReporte


        ' The report path is the reports root, then the module folder, then the file name chosen
        ' above.
        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        ' Each formula value is wrapped in single quotes so Crystal reads it as a string literal
        ' and not as a formula expression.
        Reporte.DataDefinition.FormulaFields("Empresa").Text = "'" & Trim(Glb_Id_Empresa) & "'"

        Reporte.DataDefinition.FormulaFields("DetallesEmpresa").Text = "'" & Trim(Glb_DomicilioEmpresa) & "'"
        Reporte.DataDefinition.FormulaFields("MensajeEmpresa").Text = "'" & Trim(Glb_MensajeEmpresa) & "'"
        Reporte.DataDefinition.FormulaFields("NombreUsuario").Text = "'" & Trim(Glb_NombreUsuario) & "'"
        ' Only the per-seller reports get the header text through their Filtro formula field.
        If iOpt = 2 Or iOpt = 4 Then
            Reporte.DataDefinition.FormulaFields("Filtro").Text = "'" & Trim(sEncabezadoReporte) & "'"
        End If


        ' The filled table becomes the report's data source. It is set after the formulas and
        ' before the viewer receives the report.
        Reporte.SetDataSource(dtReporte)

        ' The viewer is shown modeless, so Rpts returns at once. The cursor is then reset to the
        ' default, whatever the caller had set.
        ViewReportes.Text = Trim(sEncabezadoReporte)
        ViewReportes.Visor.ReportSource = Reporte
        ViewReportes.WindowState = FormWindowState.Maximized
        ViewReportes.Show()


        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Returns the SQL text for options 1 to 4 and an empty string for any other option. Every
    ''' filter value comes from the form's consultation controls.
    ''' </summary>
    Function SqlReportes(ByVal iOpt As Integer, ByVal sCveDocumento As String) As String
        'Arma instrucion para CREAR los reportes
        Dim sSql As String = ""
        ' For options 1 and 2 the query is two SELECTs joined by UNION ALL and wrapped in derived
        ' table X, so the final ORDER BY sorts the combined rows.
        If iOpt = 1 Or iOpt = 2 Then
            sSql = sSql & " select * from ("
            sSql = sSql & " Select id_Sucursal,     "
            sSql = sSql & " Movimiento,                    "
            sSql = sSql & " Folio,                    "
            sSql = sSql & " Vta.Fecha,                "
            sSql = sSql & " Vta.Id_Cliente,              "
            sSql = sSql & " C.NOMBRE as NombreCliente,"
            sSql = sSql & " Cotizacion ,                 "
            sSql = sSql & " Concepto,                 "
            sSql = sSql & " Renglones, "
            sSql = sSql & " Cantidad, "
            sSql = sSql & " SubTotal, "
            sSql = sSql & " impuestoart as impuesto, "
            sSql = sSql & " Descuentoart as descuento, "
            sSql = sSql & " neto as importe , "
            sSql = sSql & " TipoDocto,                "
            sSql = sSql & " TipoCredito,              "
            sSql = sSql & " Vta.Estatus,              "
            sSql = sSql & " Vta.Moneda,              "
            sSql = sSql & " Vta.tcambio,              "
            sSql = sSql & " Vta.fum,                  "
            ' Correlated subqueries take the CFDI UUID and cancellation acknowledgment from
            ' CLI_EdoCta, keyed by movement joined to client id, so movement "F10" and client "C7"
            ' look for "F10C7". If no row matches, the column is NULL, because COALESCE only
            ' applies inside a row that exists. If more than one row matches, SQL Server raises an
            ' error.
            sSql = sSql & " (select coalesce(cfdi_uuid,'')  from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ) as cfdi_uuid,"


            sSql = sSql & " (select coalesce(cfdi_canc_acuse,'')  from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ) as cfdi_canc_acuse,"

            sSql = sSql & " Vta.id_usuario,Vta.AutorizoCliente "
            sSql = sSql & " From Facturas Vta, Clientes C     "
            sSql = sSql & " Where Vta.Id_Cliente = C.Id_Cliente         "
            ' Single quotes in each value are doubled so an apostrophe stays inside the SQL
            ' literal.
            sSql = sSql & " And Vta.Id_Empresa ='" & Glb_Id_Empresa.Trim.Replace("'", "''") & "' "
            If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
                sSql = sSql & " And Vta.Estatus       = '" & Trim(CboEstatusConsulta.Text).Replace("'", "''") & "'"
            End If

            ' When no specific document type is chosen, the first part of the query keeps only
            ' FACTURA rows.
            If Trim(cboTipoDoctoConsulta.Text) <> "TODOS" And Trim(cboTipoDoctoConsulta.Text) <> "TODAS" And Trim(cboTipoDoctoConsulta.Text) <> "" Then
                sSql = sSql & " And Vta.TipoDocto     = '" & Trim(cboTipoDoctoConsulta.Text).Replace("'", "''") & "'"
            Else
                sSql &= "  AND Vta.TipoDocto = 'FACTURA'"
            End If

            ' The seller filter compares the combo's SelectedValue, not its displayed text, with
            ' id_vendedor.
            If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
                sSql = sSql & " And Vta.id_vendedor     = '" & CboVendedorConsulta.SelectedValue.ToString.Trim.Replace("'", "''") & "'"
            End If

            If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
                sSql = sSql & " And Vta.MONEDA     = '" & cboMonedaConsulta.Text.Trim.Replace("'", "''") & "'"
            End If

            If TxtClienteConsulta.Text.Trim.Length > 0 Then
                sSql = sSql & " And Vta.id_cliente     = '" & TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
            End If

            ' A nonzero selected value turns on the branch filter, and the combo's displayed text
            ' is what gets compared with Id_sucursal.
            If CboSucursalConsulta.SelectedValue <> 0 Then
                sSql = sSql & " And Vta.Id_sucursal   = '" & CboSucursalConsulta.Text.Trim.Replace("'", "''") & "'"
            End If
            ' The bounds carry times, so a one-day range D to D covers D 00:00:00 through D
            ' 23:59:59.
            sSql = sSql & " And vta.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
            sSql = sSql & " And vta.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"

            ' UNION ALL keeps duplicate rows. The second SELECT must list the same number of
            ' columns in the same order, and the result takes its column names from the first
            ' SELECT.
            sSql = sSql & " union all "

            sSql = sSql & " Select id_Sucursal, Movimiento, Folio, Vta.Fecha,  Vta.Id_Cliente,C.NOMBRE as NombreCliente, "
            sSql = sSql & " Cotizacion ,   Concepto,   Renglones,  Cantidad,SubTotal,   impuestoart,Descuentoart,  "
            sSql = sSql & " neto, TipoDocto,TipoCredito,Vta.Estatus,Vta.Moneda,Vta.tcambio,Vta.fum,    "

            ' These rows get empty strings for the two CFDI columns instead of looking them up.
            sSql = sSql & " '' AS cfdi_uuid,'' AS cfdi_canc_acuse,"
            sSql = sSql & " Vta.id_usuario, Vta.AutorizoCliente"
            sSql = sSql & " From Facturas Vta, Clientes C "
            ' The second part returns quotations whose status is not FACTURADO, CANCELADO or
            ' PROCESADO. No date range or status combo filter applies to it.
            sSql = sSql & " Where Vta.Id_Cliente = C.Id_Cliente AND Vta.TipoDocto = 'COTIZACION' AND "
            sSql = sSql & " VTA.ESTATUS NOT IN ('FACTURADO','CANCELADO','PROCESADO') "
            sSql = sSql & " And Vta.Id_Empresa ='" & Glb_Id_Empresa.Trim.Replace("'", "''") & "' "
            If CboSucursalConsulta.SelectedValue <> 0 Then
                sSql = sSql & " And Vta.Id_sucursal   = '" & CboSucursalConsulta.Text.Trim.Replace("'", "''") & "'"
            End If
            If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
                sSql = sSql & " And Vta.id_vendedor     = '" & CboVendedorConsulta.SelectedValue.ToString.Trim.Replace("'", "''") & "'"
            End If
            If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
                sSql = sSql & " And Vta.MONEDA     = '" & cboMonedaConsulta.Text.Trim.Replace("'", "''") & "'"
            End If
            If TxtClienteConsulta.Text.Trim.Length > 0 Then
                sSql = sSql & " And Vta.id_cliente     = '" & TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
            End If
            ' Because this part already requires COTIZACION, choosing any other specific type,
            ' such as FACTURA, asks for TipoDocto = 'COTIZACION' and 'FACTURA' together, so the
            ' second part returns no rows.
            If Trim(cboTipoDoctoConsulta.Text) <> "TODOS" And Trim(cboTipoDoctoConsulta.Text) <> "TODAS" And Trim(cboTipoDoctoConsulta.Text) <> "" Then
                sSql = sSql & " And TipoDocto     = '" & Trim(cboTipoDoctoConsulta.Text).Replace("'", "''") & "'"
            End If
            ' The combined rows are sorted by document type, then date, branch, status and client.
            sSql = sSql & " ) X Order By X.TipoDocto,X.Fecha Asc,X.ID_SUCURSAL,X.ESTATUS,  X.id_Cliente Asc "


        ElseIf iOpt = 3 Or iOpt = 4 Then
            ' For options 3 and 4 the query joins the XmlVentas header, XmlClientes and
            ' XmlVentasDet detail, giving one row per detail line of each document.
            sSql = sSql & " Select            "
            sSql = sSql & " Vta.Cve_Documento,"
            sSql = sSql & " Vta.Folio,        "
            sSql = sSql & " Vta.Fecha,        "
            sSql = sSql & " Vta.FechaVence,   "
            sSql = sSql & " Vta.Cliente,      "
            sSql = sSql & " C.Nombre,         "
            sSql = sSql & " Vta.NomFac,       "
            sSql = sSql & " Vta.CalleFac,     "
            sSql = sSql & " Vta.ColoniaFac,   "
            sSql = sSql & " Vta.NumeroFac,    "
            sSql = sSql & " Vta.MunicipioFac, "
            sSql = sSql & " Vta.EstadoFac,    "
            sSql = sSql & " Vta.PaisFac,      "
            sSql = sSql & " Vta.CPostalFac,   "
            sSql = sSql & " Vta.rfc,          "
            sSql = sSql & " Vta.NumCtaPago,   "
            sSql = sSql & " Vta.MetodoDePago, "
            sSql = sSql & " Vta.FormaDePago,  "
            sSql = sSql & " Vta.Regimen,      "
            sSql = sSql & " C.TieneCredito,   "
            sSql = sSql & " Vta.Referencia,   "
            sSql = sSql & " Vta.Concepto,     "
            sSql = sSql & " Vta.Plazo,        "
            sSql = sSql & " Vta.Renglones,    "
            sSql = sSql & " Det.Articulo,     "
            sSql = sSql & " Det.Descripcion,  "
            sSql = sSql & " Det.UnidadVta,    "
            sSql = sSql & " Det.Pedida,       "
            sSql = sSql & " Det.Precio,       "
            sSql = sSql & " Det.Iva,          "
            sSql = sSql & " Det.PorcDescuento,"
            sSql = sSql & " Det.Subtotal,     "
            sSql = sSql & " Det.ImpIva,       "
            sSql = sSql & " Det.Descuento,    "
            sSql = sSql & " Det.Importe,      "
            sSql = sSql & " Vta.TipoDocto,    "
            sSql = sSql & " Vta.TipoCredito,  "
            sSql = sSql & " Vta.TipoPago,     "
            sSql = sSql & " Vta.Estatus,      "
            sSql = sSql & " Vta.Fum,          "
            sSql = sSql & " Vta.id_Usuario    "
            sSql = sSql & " From XmlVentas Vta, XmlClientes C , XmlVentasDet Det  "
            sSql = sSql & " Where Vta.Cliente = C.Cliente                         "
            sSql = sSql & " And Det.Cve_Documento = Vta.Cve_Documento             "

            If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
                sSql = sSql & " And Vta.Estatus       = '" & Trim(CboEstatusConsulta.Text).Replace("'", "''") & "'"
            End If

            If Trim(cboTipoDoctoConsulta.Text) <> "TODOS" And Trim(cboTipoDoctoConsulta.Text) <> "TODAS" And Trim(cboTipoDoctoConsulta.Text) <> "" Then
                sSql = sSql & " And TipoDocto     = '" & Trim(cboTipoDoctoConsulta.Text).Replace("'", "''") & "'"
            End If

            ' In this branch the seller combo's text, not its selected value, is compared with
            ' id_Usuario.
            If Trim(CboVendedorConsulta.Text) <> "TODOS" And Trim(CboVendedorConsulta.Text) <> "TODAS" And Trim(CboVendedorConsulta.Text) <> "" Then
                sSql = sSql & " And Vta.id_Usuario     = '" & Trim(CboVendedorConsulta.Text).Replace("'", "''") & "'"
            End If
            ' Unlike options 1 and 2, these bounds have no time part, so the database converts
            ' them to midnight of each date.
            sSql = sSql & " And Vta.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & "'     "
            sSql = sSql & " And Vta.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & "'     "
            ' Rows are ordered by date, then document key, then client.
            sSql = sSql & " Order By Fecha Asc, Cve_Documento Asc, Cliente Asc                    "
        End If
        Return sSql
    End Function

    Private Sub CmdReporteDetallado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the reserved-articles dialog as a modal window, prefilled with the current article
    ''' code, branch and article name.
    ''' </summary>
    Private Sub txtDisponible_DoubleClick(sender As Object, e As EventArgs) Handles txtDisponible.DoubleClick
        frmArticulosFincados.TxtArticulo.Text = TxtCodigoArticulo.Text
        frmArticulosFincados.txt_Id_Sucursal.Text = cboSucursal.Text
        frmArticulosFincados.txtNombreArticulo.Text = TxtNombreArticulo.Text
        frmArticulosFincados.ShowDialog()
    End Sub

    ''' <summary>
    ''' The percentage is copied only when the combo has items and iOpcCbos equals 1, so changes
    ''' raised while iOpcCbos holds any other value are ignored.
    ''' </summary>
    Private Sub CboTipoFletePedido_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTipoFletePedido.SelectedIndexChanged

        If CboTipoFletePedido.Items.Count > 0 And iOpcCbos = 1 Then
            txt_PorcSobrePedido.Text = CboTipoFletePedido.SelectedValue.ToString
        End If
    End Sub

    ''' <summary>
    ''' Checking the box enables the freight combo and copies its selected value as the surcharge
    ''' percentage, or 0 when the combo is empty. Unchecking disables the combo and resets the
    ''' percentage to 0.
    ''' </summary>
    Private Sub chkSobrePedido_CheckedChanged(sender As Object, e As EventArgs) Handles chkSobrePedido.CheckedChanged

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
    ''' Shows the fiscal address panel for editing. btnCancelarDomicilio hides it again.
    ''' </summary>
    Private Sub BtnDomicilioF_Click(sender As Object, e As EventArgs) Handles BtnDomicilioF.Click
        gBoxDomicilio.Visible = True
    End Sub

    Private Sub btnCancelarDomicilio_Click(sender As Object, e As EventArgs) Handles btnCancelarDomicilio.Click
        gBoxDomicilio.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the address fields to the client row for TxtCliente through SQL parameters, inside
    ''' the form's Transa transaction. Any error jumps to Merr and shows a generic message, and
    ''' success shows nothing. The postal code is uppercased but not trimmed.
    ''' </summary>
    Private Sub btnActualizarDomicilioCliente_Click(sender As Object, e As EventArgs) Handles btnActualizarDomicilioCliente.Click
        On Error GoTo Merr
        Dim sSqlB As String = ""

        sSqlB = sSqlB & " Update clientes "
        sSqlB = sSqlB & " set direccion =@direccion,colonia=@colonia,entrecalles=@entrecalles,ciudad =@ciudad,edo=@edo,pais=@pais,cpostal =@cpostal"
        sSqlB = sSqlB & " where id_cliente =@id_cliente"
        Dim cmdDomicilio As New SqlClient.SqlCommand(sSqlB, Conexiones.Glb_cnnServer, Transa)
        cmdDomicilio.Parameters.AddWithValue("@direccion", txtDirCli.Text.Trim)
        cmdDomicilio.Parameters.AddWithValue("@colonia", txtColoniaCli.Text.Trim)
        cmdDomicilio.Parameters.AddWithValue("@entrecalles", txtEntreCallesCli.Text.Trim)
        cmdDomicilio.Parameters.AddWithValue("@ciudad", txtCiudadCli.Text.Trim)
        cmdDomicilio.Parameters.AddWithValue("@edo", CmbEstadocli.Text.Trim)
        cmdDomicilio.Parameters.AddWithValue("@pais", CboPaisCli.Text.Trim)
        cmdDomicilio.Parameters.AddWithValue("@cpostal", txtCPCli.Text.ToUpper)
        cmdDomicilio.Parameters.AddWithValue("@id_cliente", TxtCliente.Text.Trim)
        cmdDomicilio.ExecuteNonQuery()
        Exit Sub
Merr:
        MsgBox("Error al intentar actualizar domicilio fiscal en Clientes  ", MsgBoxStyle.Critical, "Error en Actualizacion ")
    End Sub

    ''' <summary>
    ''' Works only while iAccion is 1 or 2. It opens the account picker for the current client as a
    ''' modal dialog, then reads Glb_CliCtaBancaria into the account box after the dialog closes.
    ''' </summary>
    Private Sub btnCtaBancaria_Click(sender As Object, e As EventArgs) Handles btnCtaBancaria.Click
        If iAccion = 1 Or iAccion = 2 Then

            FrmSelCliCtasBancarias.txtId_Cliente.Text = TxtCliente.Text.Trim
            FrmSelCliCtasBancarias.ShowDialog()
            txtCtaBancaria.Text = Glb_CliCtaBancaria
        End If
    End Sub

End Class
