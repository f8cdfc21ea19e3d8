' Builds and shows the sales reports for this form and handles several smaller events: the fiscal
' address panel, bank account pick and the related CFDI list. Rpts asks SqlReportes for the query
' text of the chosen option, reads the rows with a SqlDataReader into a DataTable, then loads a
' Crystal Reports file named from the option and Glb_Prefijo_Reporte and shows it in a new
' FrmReporte. SqlReportes reads the filter controls (status, credit type, seller, currency,
' client, branch, dates) and passes text values through SqlTexto. The address update runs with
' parameters on Glb_cnnServer inside the shared transaction Transa. Related CFDI entries live in
' dtRelCfdi, which is bound to listCfdiRelacionados.
Imports System.Data.SqlClient

Partial Public Class frmSGE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' iOpt picks both the query shape in SqlReportes and the .rpt file. sValor becomes the viewer
    ''' window title and, for options 2 and 4, the report's Filtro formula. The query text is built
    ''' first, from the current state of the filter controls.
    ''' </summary>
    Public Sub Rpts(ByVal iOpt As Integer, ByVal sCve_Documento As String)
        Dim StrSql As String
        StrSql = SqlReportes(iOpt, sCve_Documento)
        Dim DtsRep As New DataTable
        Dim sValor As String
        Dim cnn As SqlConnection

        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim dRow As DataRow


        ' Options 1 and 3 swap in the typed RptRepVentasDataTable, whose named columns the copy
        ' loop below writes into. Each file name is the option's base name plus
        ' Glb_Prefijo_Reporte, with the .rpt extension.
        Select Case iOpt
            Case 1 'Reporte Resumido 
                DtsRep = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientes_" & Glb_Prefijo_Reporte & ".rpt"

                sValor = "Reporte RESUMIDO del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""

            Case 2 'Reporte Resumido por Vendedor
                NombreReporteCrystal = "rptRepDoctosClientesVend_" & Glb_Prefijo_Reporte & ".rpt"

                sValor = "Reporte RESUMIDO por VENDEDOR del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""

            Case 3 'Reporte Detallado
                DtsRep = New dsClientes.RptRepVentasDataTable

                NombreReporteCrystal = "rptRepDoctosClientesDet_" & Glb_Prefijo_Reporte & ".rpt"

                sValor = "Reporte DETALLADO del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""

            Case 4 'Reporte Detallado por Vendedor
                NombreReporteCrystal = "rptRepDoctosClientesDetVend_" & Glb_Prefijo_Reporte & ".rpt"

                sValor = "Reporte DETALLADO por VENDEDOR del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""

        End Select


        ' ExecuteReader needs the connection returned by Glb_cnnServer to be open already, because
        ' it is not opened here.
        cnn = Glb_cnnServer()

        cmd = New SqlCommand(StrSql, cnn)
        dr = cmd.ExecuteReader()
        DtsRep.Rows.Clear()
        If dr.HasRows Then
            While dr.Read
                dRow = DtsRep.NewRow()
                ' Options 1 and 3 copy reader columns into table columns under other names:
                ' id_Cliente goes to Cliente, NombreCliente to Nombre, cotizacion to Referencia,
                ' Id_Sucursal to Sucursal, Cantidad to Pedida and impuesto to ImpIva. The reader
                ' must return every one of these names, or Item throws.
                If iOpt = 1 Or iOpt = 3 Then
                    dRow.Item("movimiento") = Trim(dr.Item("movimiento"))
                    dRow.Item("Folio") = Trim(dr.Item("Folio"))
                    ' The date is stored as text in yyyy/MM/dd form, so the report sees a string
                    ' and not a DateTime.
                    dRow.Item("Fecha") = Format(dr.Item("Fecha"), "yyyy/MM/dd")
                    dRow.Item("Cliente") = Trim(dr.Item("id_Cliente"))
                    dRow.Item("Nombre") = Trim(dr.Item("NombreCliente"))
                    dRow.Item("Referencia") = Trim(dr.Item("cotizacion"))
                    dRow.Item("Concepto") = Trim(dr.Item("Concepto"))

                    dRow.Item("TipoDocto") = Trim(dr.Item("TipoDocto"))
                    dRow.Item("TipoCredito") = Trim(dr.Item("TipoCredito"))
                    dRow.Item("Sucursal") = Trim(dr.Item("Id_Sucursal"))
                    dRow.Item("Estatus") = Trim(dr.Item("Estatus"))
                    dRow.Item("Id_Usuario") = Trim(dr.Item("Id_Usuario"))
                    ' FormatNumber stores amounts as text with two decimals in the current
                    ' culture. For example, 1234.5 becomes 1,234.50 under en-US settings.
                    dRow.Item("Pedida") = FormatNumber(dr.Item("Cantidad"), 2)
                    dRow.Item("SubTotal") = FormatNumber(dr.Item("SubTotal"), 2)
                    dRow.Item("Descuento") = FormatNumber(dr.Item("Descuento"), 2)
                    dRow.Item("ImpIva") = FormatNumber(dr.Item("impuesto"), 2)
                    dRow.Item("Importe") = FormatNumber(dr.Item("Importe"), 2)

                    ' Moneda is copied as it is, without Trim, unlike the other text columns.
                    dRow.Item("Moneda") = dr.Item("Moneda")
                    dRow.Item("TC") = FormatNumber(dr.Item("TCambio"), 2)


                Else
                    ' Options 2 and 4 keep the reader's column names and also copy TipoPago and
                    ' the line-item fields Articulo, Descripcion, UnidadVta and Pedida.
                    dRow.Item("Movimiento") = Trim(dr.Item("Movimiento"))

                    dRow.Item("Folio") = Trim(dr.Item("Folio"))
                    dRow.Item("Fecha") = Format(dr.Item("Fecha"), "yyyy/MM/dd")
                    dRow.Item("Cliente") = Trim(dr.Item("Cliente"))
                    dRow.Item("Nombre") = Trim(dr.Item("Nombre"))

                    dRow.Item("TipoDocto") = Trim(dr.Item("TipoDocto"))
                    dRow.Item("TipoCredito") = Trim(dr.Item("TipoCredito"))
                    dRow.Item("TipoPago") = Trim(dr.Item("TipoPago"))
                    dRow.Item("Estatus") = Trim(dr.Item("Estatus"))
                    dRow.Item("Id_Usuario") = Trim(dr.Item("Id_Usuario"))
                    dRow.Item("Articulo") = Trim(dr.Item("Articulo"))
                    dRow.Item("Descripcion") = Trim(dr.Item("Descripcion"))
                    dRow.Item("UnidadVta") = Trim(dr.Item("UnidadVta"))
                    dRow.Item("Pedida") = FormatNumber(dr.Item("Pedida"), 2)
                    dRow.Item("SubTotal") = FormatNumber(dr.Item("SubTotal"), 2)
                    dRow.Item("Descuento") = FormatNumber(dr.Item("Descuento"), 2)
                    dRow.Item("ImpIva") = FormatNumber(dr.Item("ImpIva"), 2)
                    dRow.Item("Importe") = FormatNumber(dr.Item("Importe"), 2)

                End If

                DtsRep.Rows.Add(dRow)
            End While
        End If
        ' The reader is closed before the report is built. A SqlConnection allows only one open
        ' reader by default, so any later command on the same connection needs this.
        dr.Close()
        dr = Nothing

        Dim frmRpt As New FrmReporte

        ' Reporte is a shared report object that is not declared in this method. The file is
        ' looked up under GlbRutaAccesoReportes.
        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, NombreReporteCrystal))

        ' Each formula text is wrapped in single quotes, so Crystal evaluates it as a string
        ' literal showing the company, address, message and user name.
        Reporte.DataDefinition.FormulaFields("Empresa").Text = "'" & Trim(Glb_Id_Empresa) & "'"
        Reporte.DataDefinition.FormulaFields("DetallesEmpresa").Text = "'" & Trim(Glb_DomicilioEmpresa) & "'"
        Reporte.DataDefinition.FormulaFields("MensajeEmpresa").Text = "'" & Trim(Glb_MensajeEmpresa) & "'"
        Reporte.DataDefinition.FormulaFields("NombreUsuario").Text = "'" & Trim(Glb_NombreUsuario) & "'"

        ' Only the by-seller layouts receive the filter description as a formula.
        If iOpt = 2 Or iOpt = 4 Then
            Reporte.DataDefinition.FormulaFields("Filtro").Text = "'" & Trim(sValor) & "'"
        End If


        ' The report's data source is the filled table, so its column names must match the fields
        ' the .rpt file expects.
        Reporte.SetDataSource(DtsRep)

        ' The viewer opens maximized and non-modal, so Rpts returns while the report stays open.
        frmRpt.Text = Trim(sValor)
        frmRpt.Visor.ReportSource = Reporte
        frmRpt.WindowState = FormWindowState.Maximized
        frmRpt.Show()

        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Doubles each apostrophe so the value stays inside a T-SQL string literal. For example,
    ''' O'Brien becomes O''Brien, and Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlTexto(ByVal sValor As String) As String
        If sValor Is Nothing Then Return ""
        Return sValor.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns an empty string for any iOpt outside 1 to 4. Options 1 and 2 read Facturas joined to
    ''' Clientes, one row per document. Options 3 and 4 read XmlVentas, XmlClientes and
    ''' XmlVentasDet, one row per detail line.
    ''' </summary>
    Public Function SqlReportes(ByVal iOpt As Integer, ByVal sCveDocumento As String) As String
        Dim StrSql As String = ""

        If iOpt = 1 Or iOpt = 2 Then 'Resumido
            ' The select is wrapped as derived table X so the outer ORDER BY can use the inner
            ' column names.
            StrSql = StrSql & " select * from ("
            StrSql = StrSql & " Select id_Sucursal,     "
            StrSql = StrSql & " Movimiento,                    "
            StrSql = StrSql & " Folio,                    "
            StrSql = StrSql & " Vta.Fecha,                "
            StrSql = StrSql & " Vta.Id_Cliente,              "
            StrSql = StrSql & " C.NOMBRE as NombreCliente,"
            StrSql = StrSql & " Cotizacion ,                 "
            StrSql = StrSql & " Concepto,                 "
            StrSql = StrSql & " Renglones, "
            StrSql = StrSql & " Cantidad, "
            StrSql = StrSql & " SubTotal, "
            StrSql = StrSql & " impuestoart as impuesto, "
            StrSql = StrSql & " Descuentoart as descuento, "
            StrSql = StrSql & " neto as importe , "
            StrSql = StrSql & " TipoDocto,                "
            StrSql = StrSql & " TipoCredito,              "
            StrSql = StrSql & " Vta.Estatus,              "
            StrSql = StrSql & " Vta.Moneda,              "
            StrSql = StrSql & " Vta.tcambio,              "
            StrSql = StrSql & " Vta.fum,                  "
            ' Each scalar subquery looks up CLI_EdoCta by movimiento concatenated with id_cliente.
            ' COALESCE only acts when a row exists, so no match yields NULL. SQL Server raises an
            ' error if more than one row matches.
            StrSql = StrSql & " (select coalesce(cfdi_uuid,'')  from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ) as cfdi_uuid,"
            StrSql = StrSql & " (select coalesce(cfdi_canc_acuse,'')  from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ) as cfdi_canc_acuse,"
            StrSql = StrSql & " Vta.id_usuario,Vta.AutorizoCliente "
            StrSql = StrSql & " From Facturas Vta, Clientes C     "
            StrSql = StrSql & " Where Vta.Id_Cliente = C.Id_Cliente         "
            ' The company filter is always applied. The status, credit type, seller, currency,
            ' client and branch filters that follow are each optional.
            StrSql = StrSql & " And Vta.Id_Empresa ='" & SqlTexto(Glb_Id_Empresa.Trim) & "' "


            If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
                StrSql = StrSql & " And Vta.Estatus       = '" & SqlTexto(Trim(CboEstatusConsulta.Text)) & "'"
            End If
            If Trim(CboTipoCreditoConsulta.Text) <> "TODOS" And Trim(CboTipoCreditoConsulta.Text) <> "TODAS" And Trim(CboTipoCreditoConsulta.Text) <> "" Then
                StrSql = StrSql & " And TipoCredito   = '" & SqlTexto(Trim(CboTipoCreditoConsulta.Text)) & "'"
            End If

            ' The summary query only covers documents of type SG_EXTENDIDA.
            StrSql = StrSql & "  AND Vta.TipoDocto = 'SG_EXTENDIDA'"
            If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
                StrSql = StrSql & " And Vta.id_vendedor     = '" & SqlTexto(CboVendedorConsulta.SelectedValue.ToString.Trim) & "'"

            End If
            If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
                StrSql = StrSql & " And Vta.MONEDA     = '" & SqlTexto(cboMonedaConsulta.Text.Trim) & "'"
            End If
            If TxtClienteConsulta.Text.Trim.Length > 0 Then
                StrSql = StrSql & " And Vta.id_cliente     = '" & SqlTexto(TxtClienteConsulta.Text.Trim) & "'"
            End If
            ' A branch SelectedValue of 0 skips the filter. Otherwise the combo's display text,
            ' not its value, is compared with Id_sucursal.
            If CboSucursalConsulta.SelectedValue <> 0 Then
                StrSql = StrSql & " And Vta.Id_sucursal   = '" & SqlTexto(CboSucursalConsulta.Text.Trim) & "'"
            End If
            ' The bounds span whole days, from 00:00:00 on the start date to 23:59:59 on the end
            ' date. SQL Server converts the strings to compare them with Fecha.
            StrSql = StrSql & " And vta.Fecha >= '" & Format(Me.DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
            StrSql = StrSql & " And vta.Fecha <= '" & Format(Me.DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"
            StrSql = StrSql & " ) X Order By X.TipoDocto,X.Fecha Asc,X.ID_SUCURSAL,X.ESTATUS,  X.id_Cliente Asc "

        ElseIf iOpt = 3 Or iOpt = 4 Then    'Detallado

            StrSql = StrSql & " Select            "

            StrSql = StrSql & " Vta.Cve_Documento,"
            StrSql = StrSql & " Vta.Folio,        "

            StrSql = StrSql & " Vta.Fecha,        "
            StrSql = StrSql & " Vta.FechaVence,   "
            StrSql = StrSql & " Vta.Cliente,      "
            StrSql = StrSql & " C.Nombre,         "

            StrSql = StrSql & " Vta.NomFac,       "
            StrSql = StrSql & " Vta.CalleFac,     "
            StrSql = StrSql & " Vta.ColoniaFac,   "
            StrSql = StrSql & " Vta.NumeroFac,    "
            StrSql = StrSql & " Vta.MunicipioFac, "
            StrSql = StrSql & " Vta.EstadoFac,    "
            StrSql = StrSql & " Vta.PaisFac,      "
            StrSql = StrSql & " Vta.CPostalFac,   "
            StrSql = StrSql & " Vta.rfc,          "
            StrSql = StrSql & " Vta.NumCtaPago,   "

            StrSql = StrSql & " Vta.MetodoDePago, "
            StrSql = StrSql & " Vta.FormaDePago,  "
            StrSql = StrSql & " Vta.Regimen,      "
            StrSql = StrSql & " C.TieneCredito,   "

            StrSql = StrSql & " Vta.Referencia,   "
            StrSql = StrSql & " Vta.Concepto,     "
            StrSql = StrSql & " Vta.Plazo,        "
            StrSql = StrSql & " Vta.Renglones,    "

            StrSql = StrSql & " Det.Articulo,     "
            StrSql = StrSql & " Det.Descripcion,  "
            StrSql = StrSql & " Det.UnidadVta,    "
            StrSql = StrSql & " Det.Pedida,       "
            StrSql = StrSql & " Det.Precio,       "
            StrSql = StrSql & " Det.Iva,          "
            StrSql = StrSql & " Det.PorcDescuento,"
            StrSql = StrSql & " Det.Subtotal,     "
            StrSql = StrSql & " Det.ImpIva,       "
            StrSql = StrSql & " Det.Descuento,    "
            StrSql = StrSql & " Det.Importe,      "
            StrSql = StrSql & " Vta.TipoDocto,    "
            StrSql = StrSql & " Vta.TipoCredito,  "
            StrSql = StrSql & " Vta.TipoPago,     "
            StrSql = StrSql & " Vta.Estatus,      "
            StrSql = StrSql & " Vta.Fum,          "
            StrSql = StrSql & " Vta.id_Usuario    "
            StrSql = StrSql & " From XmlVentas Vta, XmlClientes C , XmlVentasDet Det  "
            StrSql = StrSql & " Where Vta.Cliente = C.Cliente                         "
            StrSql = StrSql & " And Det.Cve_Documento = Vta.Cve_Documento             "


            ' The status and credit type rules are the same as in the summary query.
            If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
                StrSql = StrSql & " And Vta.Estatus       = '" & SqlTexto(Trim(CboEstatusConsulta.Text)) & "'"
            End If
            If Trim(CboTipoCreditoConsulta.Text) <> "TODOS" And Trim(CboTipoCreditoConsulta.Text) <> "TODAS" And Trim(CboTipoCreditoConsulta.Text) <> "" Then
                StrSql = StrSql & " And TipoCredito   = '" & SqlTexto(Trim(CboTipoCreditoConsulta.Text)) & "'"
            End If

            If Trim(CboVendedorConsulta.Text) <> "TODOS" And Trim(CboVendedorConsulta.Text) <> "TODAS" And Trim(CboVendedorConsulta.Text) <> "" Then
                StrSql = StrSql & " And Vta.id_Usuario     = '" & SqlTexto(Trim(CboVendedorConsulta.Text)) & "'"
            End If
            ' These bounds carry no time part, unlike the summary query's bounds.
            StrSql = StrSql & " And Vta.Fecha >= '" & Format(Me.DpFechaIni.Value, "yyyy/MM/dd") & "'     "
            StrSql = StrSql & " And Vta.Fecha <= '" & Format(Me.DpFechaFin.Value, "yyyy/MM/dd") & "'     "

            ' The order keeps each document's detail lines together, sorted by date and then by
            ' document key.
            StrSql = StrSql & " Order By Fecha Asc, Cve_Documento Asc, Cliente Asc                    "
        End If
        SqlReportes = StrSql
    End Function

    Private Sub CmdReporteDetallado_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Passes the current article code, branch and article name into frmArticulosFincados, then
    ''' shows it modally.
    ''' </summary>
    Private Sub txtDisponible_DoubleClick(sender As Object, e As EventArgs) Handles txtDisponible.DoubleClick
        frmArticulosFincados.TxtArticulo.Text = TxtCodigoArticulo.Text
        frmArticulosFincados.txt_Id_Sucursal.Text = cboSucursal.Text
        frmArticulosFincados.txtNombreArticulo.Text = TxtNombreArticulo.Text
        frmArticulosFincados.ShowDialog()
    End Sub

    Private Sub CboTipoFletePedido_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTipoFletePedido.SelectedIndexChanged

        ' The selected value is copied only when the list has items and iOpcCbos equals 1.
        ' Otherwise txt_PorcSobrePedido keeps its text.
        If CboTipoFletePedido.Items.Count > 0 And iOpcCbos = 1 Then
            txt_PorcSobrePedido.Text = CboTipoFletePedido.SelectedValue.ToString()
        End If

    End Sub

    ''' <summary>
    ''' Checking the box enables the freight combo and takes its selected value. Unchecking it, or
    ''' an empty list, sets the text to 0.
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

    Private Sub TxtCodigoArticulo_TextChanged(sender As Object, e As EventArgs) Handles TxtCodigoArticulo.TextChanged

    End Sub

    ''' <summary>
    ''' The address panel is only shown here. Nothing is loaded into its fields by this handler.
    ''' </summary>
    Private Sub BtnDomicilioF_Click(sender As Object, e As EventArgs) Handles BtnDomicilioF.Click
        gBoxDomicilio.Visible = True

    End Sub

    Private Sub btnCancelarDomicilio_Click(sender As Object, e As EventArgs) Handles btnCancelarDomicilio.Click
        gBoxDomicilio.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the address fields to the clientes row matching TxtCliente, using parameters, so the
    ''' values are never built into the SQL text.
    ''' </summary>
    Private Sub btnActualizarDomicilioCliente_Click(sender As Object, e As EventArgs) Handles btnActualizarDomicilioCliente.Click
        On Error GoTo L0
        Dim sSql As String

        sSql = ""
        sSql = sSql & " Update clientes "
        sSql = sSql & " set direccion =@direccion,colonia=@colonia,entrecalles=@entrecalles,ciudad =@ciudad,edo=@edo,pais=@pais,cpostal =@cpostal"
        sSql = sSql & " where id_cliente =@id_cliente"
        Dim cmdDomicilio As SqlCommand
        ' The command joins Transa on the shared connection. The update becomes permanent only
        ' when that transaction is committed elsewhere.
        cmdDomicilio = New SqlCommand(sSql, Glb_cnnServer, Transa)
        cmdDomicilio.Parameters.AddWithValue("@direccion", txtDirCli.Text.Trim)
        cmdDomicilio.Parameters.AddWithValue("@colonia", txtColoniaCli.Text.Trim)
        cmdDomicilio.Parameters.AddWithValue("@entrecalles", txtEntreCallesCli.Text.Trim)
        cmdDomicilio.Parameters.AddWithValue("@ciudad", txtCiudadCli.Text.Trim)
        cmdDomicilio.Parameters.AddWithValue("@edo", CmbEstadocli.Text.Trim)
        cmdDomicilio.Parameters.AddWithValue("@pais", CboPaisCli.Text.Trim)
        ' The postal code is uppercased but not trimmed, unlike the other fields.
        cmdDomicilio.Parameters.AddWithValue("@cpostal", txtCPCli.Text.ToUpper)
        cmdDomicilio.Parameters.AddWithValue("@id_cliente", TxtCliente.Text.Trim)
        cmdDomicilio.ExecuteNonQuery()
        Exit Sub
' Any error in building or running the update lands here and shows a message. No rollback is done
' here.
L0:
        MsgBox("Error al intentar actualizar domicilio fiscal en Clientes  ", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error en Actualizacion ")

    End Sub

    Private Sub btnCtaBancaria_Click(sender As Object, e As EventArgs) Handles btnCtaBancaria.Click
        ' The account can only be picked when AccionPedidoVenta is 1 or 2.
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
            ' The selection form leaves its choice in Glb_CliCtaBancaria, which is read only after
            ' the modal dialog closes.
            FrmSelCliCtasBancarias.txtId_Cliente.Text = TxtCliente.Text.Trim
            FrmSelCliCtasBancarias.ShowDialog()
            txtCtaBancaria.Text = Glb_CliCtaBancaria
        End If
    End Sub

    ''' <summary>
    ''' A client must be set first. The selector is then opened with the client, branch, currency
    ''' and a FACTURA default type.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If Len(Trim(TxtCliente.Text)) <= 0 Then
            MsgBox("Debes Especificar el Cliente ", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Cliente no valido")
            Exit Sub
        End If

        Dim drC As DataRow

        frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
        frmSelCFDiaRelacionar.cboSucursal.Text = cboSucursal.Text
        frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text

        frmSelCFDiaRelacionar.txtMonedaDefault.Text = CboMoneda.SelectedValue
        frmSelCFDiaRelacionar.txtSucursalDefault.Text = cboSucursal.SelectedValue
        frmSelCFDiaRelacionar.txtTipoDoctoDefault.Text = "FACTURA"
        frmSelCFDiaRelacionar.ShowDialog()

        ' A blank Glb_sUUIDRel after the dialog means nothing was picked, so no row is added.
        If Len(Trim(Glb_sUUIDRel)) > 0 Then

            drC = dtRelCfdi.NewRow

            ' Columns are set by position: the current movement, then the related document key,
            ' then its UUID.
            drC.Item(0) = txtMovimiento.Text
            drC.Item(1) = Glb_sCveDocumentoFacturaRel
            drC.Item(2) = Glb_sUUIDRel

            dtRelCfdi.Rows.Add(drC)
            ' Rebinding shows Cve_Documento_Rel as the text and uses UUID_Rel as the value. These
            ' names must be columns of dtRelCfdi.
            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
            listCfdiRelacionados.ValueMember = "UUID_Rel"
        End If

    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        If listCfdiRelacionados.Items.Count > 0 Then
            ' Removal uses the list's selected index as the table row index, which works because
            ' the list is bound to dtRelCfdi in row order.
            dtRelCfdi.Rows.RemoveAt(listCfdiRelacionados.SelectedIndex)
            listCfdiRelacionados.DataSource = dtRelCfdi
        End If
    End Sub

    Private Sub TxtPrecio_TextChanged(sender As Object, e As EventArgs) Handles TxtPrecio.TextChanged

    End Sub

    Private Sub imgQR_Click(sender As Object, e As EventArgs) Handles imgQR.Click


    End Sub
End Class
