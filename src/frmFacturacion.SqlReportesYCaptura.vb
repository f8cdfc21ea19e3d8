Imports System.Data
Imports System.Data.SqlClient
Imports System.Linq
Imports System.Windows.Forms.DataVisualization.Charting
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Xml.XPath
Imports System.Math
Imports eFacturaElectronicaWeb
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports ThoughtWorks.QRCode.Codec.Util
Imports PuppeteerSharp

Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Microsoft.Extensions.Logging

Imports System.Web

Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form


    Public Function SqlReportes(ByVal iOpt As Integer, ByVal sCveDocumento As String) As String
        Dim sSql As String = ""
        If iOpt = 1 Or iOpt = 2 Then


            ' This opening parenthesis is closed at the final Order By by ") X". Every path
            ' between must leave one complete SELECT, or two joined by UNION ALL, so that the
            ' outer query can sort them.
            sSql += " select * from ("
            sSql += " Select id_Sucursal,     "

            sSql += " Movimiento,                    "
            sSql += " Folio,                    "
            sSql += " Vta.Fecha,                "
            sSql += " Vta.Id_Cliente,              "
            sSql += " C.NOMBRE as NombreCliente,"
            sSql += " Cotizacion ,                 "
            sSql += " Concepto,                 "
            sSql += " Renglones, "
            sSql += " Cantidad, "
            sSql += " SubTotal, "
            sSql += " impuestoart as impuesto, "
            sSql += " Descuentoart as descuento, "
            sSql += " neto as importe , "
            sSql += " TipoDocto,                "
            sSql += " TipoCredito,              "
            sSql += " Vta.Estatus,              "
            sSql += " Vta.Moneda,              "
            sSql += " Vta.tcambio,              "
            sSql += " Vta.fum,                  "
            ' Each subquery matches cve_documento against movimiento joined to id_cliente. For
            ' example, "F100" and "C7" match "F100C7". Coalesce turns a NULL column into '', but a
            ' document with no CLI_EdoCta row at all still yields NULL.
            sSql += " (select coalesce(cfdi_uuid,'')  from CLI_EdoCta d where d.id_empresa='" + Glb_Id_Empresa.Trim + "' and d.cve_documento = Vta.movimiento + Vta.id_cliente ) as cfdi_uuid,"
            sSql += " (select coalesce(cfdi_canc_acuse,'')  from CLI_EdoCta d where d.id_empresa='" + Glb_Id_Empresa.Trim + "' and d.cve_documento = Vta.movimiento + Vta.id_cliente ) as cfdi_canc_acuse,"
            sSql += " Vta.id_usuario,Vta.AutorizoCliente "
            sSql += " From Facturas Vta "
            ' The company filter is placed in the join condition and again in the next line. Both
            ' use the trimmed Glb_Id_Empresa.
            sSql += " Inner join Clientes C on Vta.id_empresa='" + Glb_Id_Empresa.Trim + "' "
            sSql += " and Vta.Id_Cliente = C.Id_Cliente         "
            sSql += " And Vta.Id_Empresa ='" & Glb_Id_Empresa.Trim & "' "

            If Trim(Me.CboEstatusConsulta.Text) <> "TODOS" And Trim(Me.CboEstatusConsulta.Text) <> "TODAS" And Trim(Me.CboEstatusConsulta.Text) <> "" Then
                sSql += " And Vta.Estatus       = '" & Trim(Me.CboEstatusConsulta.Text) & "'"
            End If

            If Trim(Me.CboTipoCreditoConsulta.Text) <> "TODOS" And Trim(Me.CboTipoCreditoConsulta.Text) <> "TODAS" And Trim(Me.CboTipoCreditoConsulta.Text) <> "" Then
                sSql += " And TipoCredito   = '" & Trim(Me.CboTipoCreditoConsulta.Text) & "'"
            End If

            If Trim(Me.cboTipoDoctoConsulta.Text) <> "TODOS" And Trim(Me.cboTipoDoctoConsulta.Text) <> "TODAS" And Trim(Me.cboTipoDoctoConsulta.Text) <> "" Then
                sSql += " And Vta.TipoDocto     = '" & Trim(Me.cboTipoDoctoConsulta.Text) & "'"
            Else
                sSql += "  AND Vta.TipoDocto = 'FACTURA'"
            End If

            If Me.CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
                sSql += " And Vta.id_vendedor     = '" & CboVendedorConsulta.SelectedValue.ToString.Trim & "'"
            End If

            If Me.cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And Me.cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And Me.cboMonedaConsulta.Text.Trim <> "" Then
                sSql += " And Vta.MONEDA     = '" & Me.cboMonedaConsulta.Text.Trim & "'"
            End If


            ' TextoSql doubles single quotes here, so a client "O'N" becomes 'O''N' inside the
            ' literal.
            If Me.TxtClienteConsulta.Text.Trim.Length > 0 Then
                sSql += " And Vta.id_cliente     = '" & TextoSql(Me.TxtClienteConsulta.Text.Trim) & "'"
            End If

            ' A SelectedValue of 0 means all branches. For any other value, the combo's display
            ' text, not its value, is compared to Id_sucursal.
            If Me.CboSucursalConsulta.SelectedValue <> 0 Then
                sSql += " And Vta.Id_sucursal   = '" & CboSucursalConsulta.Text.Trim & "'"
            End If


            ' There are three mutually exclusive modes: invoices not yet stamped (blank UUID,
            ' status ACTUALIZAD), cancelled invoices with no acknowledgment, and the normal mode.
            ' Only the normal mode applies the date range and adds the quotation half of the
            ' union. The other two ignore the dates.
            If chkFactPendTimbrar.Checked Then
                sSql += " AND (select coalesce(cfdi_uuid,'')  from CLI_EdoCta d where d.id_empresa='" + Glb_Id_Empresa.Trim + "' and d.cve_documento = Vta.movimiento + Vta.id_cliente ) =''"
                sSql += " AND Vta.Estatus='ACTUALIZAD'"
            Else
                If chk_Fact_SinAcuse.Checked Then
                    sSql += " AND (select coalesce(cfdi_canc_acuse,'')  from CLI_EdoCta d where d.id_empresa='" + Glb_Id_Empresa.Trim + "' and d.cve_documento = Vta.movimiento + Vta.id_cliente ) =''"
                    sSql += " AND Vta.Estatus='CANCELADO'"
                Else 'Normal
                    ' The start date gets 00:00:00 and the end date gets 23:59:59, so both end
                    ' days are covered in full.
                    sSql += " And vta.Fecha >= '" + Format(Me.DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"

                    sSql += " And vta.Fecha <= '" + Format(Me.DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"
                    sSql += " And vta.TipoDocto <> 'COTIZACION'"

                    ' UNION ALL pairs columns by position. The second SELECT lists the same 24
                    ' columns in the same order, and the result takes its names from the first
                    ' SELECT. Quotations always get blank cfdi_uuid and cfdi_canc_acuse.
                    sSql += " union all "

                    sSql += " Select id_Sucursal, Movimiento, Folio, Vta.Fecha,  Vta.Id_Cliente,C.NOMBRE as NombreCliente, "
                    sSql += " Cotizacion ,   Concepto,   Renglones,  Cantidad,SubTotal,   impuestoart,Descuentoart,  "
                    sSql += " neto, TipoDocto,TipoCredito,Vta.Estatus,Vta.Moneda,Vta.tcambio,Vta.fum,    "
                    sSql += " '' AS cfdi_uuid,'' AS cfdi_canc_acuse,"
                    sSql += " Vta.id_usuario, Vta.AutorizoCliente"
                    sSql += " From Facturas Vta, Clientes C "
                    ' This half lists only quotations that are still open. The status, credit-type
                    ' and date filters are not applied to it.
                    sSql += " Where Vta.Id_Cliente = C.Id_Cliente AND Vta.TipoDocto = 'COTIZACION' AND "
                    sSql += " VTA.ESTATUS NOT IN ('FACTURADO','CANCELADO','PROCESADO') "

                    sSql += " And Vta.Id_Empresa ='" & Glb_Id_Empresa.Trim & "' "

                    If Me.CboSucursalConsulta.SelectedValue <> 0 Then
                        sSql += " And Vta.Id_sucursal   = '" & CboSucursalConsulta.Text.Trim & "'"
                    End If

                    If Me.CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
                        sSql += " And Vta.id_vendedor     = '" & CboVendedorConsulta.SelectedValue.ToString.Trim & "'"
                    End If

                    If Me.cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And Me.cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And Me.cboMonedaConsulta.Text.Trim <> "" Then
                        sSql += " And Vta.MONEDA     = '" & Me.cboMonedaConsulta.Text.Trim & "'"
                    End If

                    If Me.TxtClienteConsulta.Text.Trim.Length > 0 Then
                        sSql += " And Vta.id_cliente     = '" & TextoSql(Me.TxtClienteConsulta.Text.Trim) & "'"
                    End If

                    ' This half is already fixed to COTIZACION, and the first half excludes
                    ' COTIZACION. Picking FACTURA therefore returns invoices from the first half
                    ' only. Picking COTIZACION returns only open quotations from this half.
                    If Trim(Me.cboTipoDoctoConsulta.Text) <> "TODOS" And Trim(Me.cboTipoDoctoConsulta.Text) <> "TODAS" And Trim(Me.cboTipoDoctoConsulta.Text) <> "" Then
                        sSql += " And TipoDocto     = '" & Trim(Me.cboTipoDoctoConsulta.Text) & "'"
                    End If
                End If
            End If

            ' The sort uses the derived table's columns, so it applies across both halves of the
            ' union.
            sSql += " ) X Order By X.TipoDocto,X.Fecha Asc,X.ID_SUCURSAL,X.ESTATUS,  X.id_Cliente Asc "

        ElseIf iOpt = 3 Or iOpt = 4 Then

            ' Here the three tables are joined in the WHERE clause: ventas to clientes by Cliente,
            ' and ventas to detail by Cve_Documento. A document with N lines produces N rows.
            sSql += " Select            "
            sSql += " Vta.Cve_Documento,"
            sSql += " Vta.Folio,        "
            sSql += " Vta.Fecha,        "
            sSql += " Vta.FechaVence,   "
            sSql += " Vta.Cliente,      "
            sSql += " C.Nombre,         "
            sSql += " Vta.NomFac,       "
            sSql += " Vta.CalleFac,     "
            sSql += " Vta.ColoniaFac,   "
            sSql += " Vta.NumeroFac,    "
            sSql += " Vta.MunicipioFac, "
            sSql += " Vta.EstadoFac,    "
            sSql += " Vta.PaisFac,      "
            sSql += " Vta.CPostalFac,   "
            sSql += " Vta.rfc,          "
            sSql += " Vta.NumCtaPago,   "
            sSql += " Vta.MetodoDePago, "
            sSql += " Vta.FormaDePago,  "
            sSql += " Vta.Regimen,      "
            sSql += " C.TieneCredito,   "
            sSql += " Vta.Referencia,   "
            sSql += " Vta.Concepto,     "
            sSql += " Vta.Plazo,        "
            sSql += " Vta.Renglones,    "
            sSql += " Det.Articulo,     "
            sSql += " Det.Descripcion,  "
            sSql += " Det.UnidadVta,    "
            sSql += " Det.Pedida,       "
            sSql += " Det.Precio,       "
            sSql += " Det.Iva,          "
            sSql += " Det.PorcDescuento,"
            sSql += " Det.Subtotal,     "
            sSql += " Det.ImpIva,       "
            sSql += " Det.Descuento,    "
            sSql += " Det.Importe,      "
            sSql += " Vta.TipoDocto,    "
            sSql += " Vta.TipoCredito,  "
            sSql += " Vta.TipoPago,     "
            sSql += " Vta.Estatus,      "
            sSql += " Vta.Fum,          "
            sSql += " Vta.id_Usuario    "
            sSql += " From XmlVentas Vta, XmlClientes C , XmlVentasDet Det  "
            sSql += " Where Vta.Cliente = C.Cliente                         "
            sSql += " And Det.Cve_Documento = Vta.Cve_Documento             "

            If Trim(Me.CboEstatusConsulta.Text) <> "TODOS" And Trim(Me.CboEstatusConsulta.Text) <> "TODAS" And Trim(Me.CboEstatusConsulta.Text) <> "" Then
                sSql += " And Vta.Estatus       = '" & Trim(Me.CboEstatusConsulta.Text) & "'"
            End If

            If Trim(Me.CboTipoCreditoConsulta.Text) <> "TODOS" And Trim(Me.CboTipoCreditoConsulta.Text) <> "TODAS" And Trim(Me.CboTipoCreditoConsulta.Text) <> "" Then
                sSql += " And TipoCredito   = '" & Trim(Me.CboTipoCreditoConsulta.Text) & "'"
            End If

            If Trim(Me.cboTipoDoctoConsulta.Text) <> "TODOS" And Trim(Me.cboTipoDoctoConsulta.Text) <> "TODAS" And Trim(Me.cboTipoDoctoConsulta.Text) <> "" Then
                sSql += " And TipoDocto     = '" & Trim(Me.cboTipoDoctoConsulta.Text) & "'"
            End If

            ' Unlike the first query, this seller filter compares id_Usuario with the combo's
            ' displayed text. It also accepts TODAS and blank as no filter.
            If Trim(Me.CboVendedorConsulta.Text) <> "TODOS" And Trim(Me.CboVendedorConsulta.Text) <> "TODAS" And Trim(Me.CboVendedorConsulta.Text) <> "" Then
                sSql += " And Vta.id_Usuario     = '" & Trim(Me.CboVendedorConsulta.Text) & "'"
            End If


            ' The start date has no time part, so it compares as midnight. The end date gets
            ' 23:59:59.
            sSql += " And Vta.Fecha >= '" & Format(Me.DpFechaIni.Value, "yyyy/MM/dd") & "'     "
            sSql += " And Vta.Fecha <= '" & Format(Me.DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"
            sSql += " Order By Fecha Asc, Cve_Documento Asc, Cliente Asc                    "
        End If
        Return sSql
    End Function

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a '...' literal. Nothing returns "".
    ''' </summary>
    Private Shared Function TextoSql(ByVal sValor As String) As String
        If sValor Is Nothing Then Return ""
        Return sValor.Replace("'", "''")
    End Function

    Private Sub CmdReporteDetallado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Copies the article code, the branch text and the name into the default frmArticulosFincados
    ''' instance before ShowDialog. ShowDialog blocks until that form closes.
    ''' </summary>
    Private Sub txtDisponible_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisponible.DoubleClick
        frmArticulosFincados.TxtArticulo.Text = TxtCodigoArticulo.Text
        frmArticulosFincados.txt_Id_Sucursal.Text = cboSucursal.Text
        frmArticulosFincados.txtNombreArticulo.Text = TxtNombreArticulo.Text
        frmArticulosFincados.ShowDialog()
    End Sub
    ''' <summary>
    ''' The iOpcCbos guard skips the changes raised while frmFacturacion_Load fills the combos. The
    ''' combo's SelectedValue, not its text, goes into txt_PorcSobrePedido.
    ''' </summary>
    Private Sub CboTipoFletePedido_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTipoFletePedido.SelectedIndexChanged
        If CboTipoFletePedido.Items.Count > 0 And iOpcCbos = 1 Then
            txt_PorcSobrePedido.Text = CboTipoFletePedido.SelectedValue.ToString
        End If

    End Sub
    ''' <summary>
    ''' Checking the box enables the freight combo and copies its SelectedValue, or 0 when the combo
    ''' is empty. Unchecking disables the combo and sets 0. resetArticulo unchecks the box, which
    ''' raises this handler when the state changes.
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
    ''' <summary>
    ''' Reset hides this group again, so the address panel never stays open across invoices.
    ''' </summary>
    Private Sub BtnDomicilioF_Click(sender As Object, e As EventArgs) Handles BtnDomicilioF.Click
        gBoxDomicilio.Visible = True
    End Sub
    Private Sub btnCancelarDomicilio_Click(sender As Object, e As EventArgs) Handles btnCancelarDomicilio.Click
        gBoxDomicilio.Visible = False
    End Sub
    ''' <summary>
    ''' Writes the address boxes to the Clientes row for the current company and TxtCliente, using
    ''' parameters. It runs on Glb_cnnServer inside Transa. Any error jumps to L0, which only shows
    ''' a message. The postal code is upper-cased, while the other fields are trimmed.
    ''' </summary>
    Private Sub btnActualizarDomicilioCliente_Click(sender As Object, e As EventArgs) Handles btnActualizarDomicilioCliente.Click
        On Error GoTo L0
        Dim sSql As String = ""
        sSql += " Update clientes "
        sSql += " set direccion =@direccion,colonia=@colonia,entrecalles=@entrecalles,ciudad =@ciudad,edo=@edo,c_pais=@c_pais,pais=@pais,cpostal =@cpostal"
        sSql += " where id_empresa =@id_empresa"
        sSql += " and id_cliente =@id_cliente"

        Dim Com As New SqlCommand(sSql, Glb_cnnServer, Transa)
        Com.Parameters.AddWithValue("@direccion", txtDirCli.Text.Trim)
        Com.Parameters.AddWithValue("@colonia", txtColoniaCli.Text.Trim)
        Com.Parameters.AddWithValue("@entrecalles", txtEntreCallesCli.Text.Trim)
        Com.Parameters.AddWithValue("@ciudad", txtCiudadCli.Text.Trim)
        Com.Parameters.AddWithValue("@edo", txtEdoCli.Text.Trim)
        Com.Parameters.AddWithValue("@c_pais", txtcPaisCli.Text.Trim)
        Com.Parameters.AddWithValue("@pais", txtPaisCli.Text.Trim)
        Com.Parameters.AddWithValue("@cpostal", Me.txtCPCli.Text.ToUpper)
        Com.Parameters.AddWithValue("@id_empresa", Glb_Id_Empresa)
        Com.Parameters.AddWithValue("@id_cliente", Me.TxtCliente.Text.Trim)
        Com.ExecuteNonQuery()
        Exit Sub
L0:
        MsgBox("Error al intentar actualizar domicilio fiscal en Clientes  ", MsgBoxStyle.Critical, "Error en Actualizacion ")
    End Sub
    ''' <summary>
    ''' Works only in new or modify mode. The account shown afterwards is read from
    ''' Glb_CliCtaBancaria once the dialog closes.
    ''' </summary>
    Private Sub btnCtaBancaria_Click(sender As Object, e As EventArgs) Handles btnCtaBancaria.Click
        If AccionPedidoVenta = eTipoAccionVta.NuevaVenta Or AccionPedidoVenta = eTipoAccionVta.ModificaVenta Then
            FrmSelCliCtasBancarias.txtId_Cliente.Text = Me.TxtCliente.Text.Trim
            FrmSelCliCtasBancarias.ShowDialog()
            txtCtaBancaria.Text = Glb_CliCtaBancaria
        End If
    End Sub
    ''' <summary>
    ''' Needs a client. Relation type "04" allows a single related document. The selector receives
    ''' the client, branch, currency, type 'I' (with its quotes), FACTURA and the relation type. Its
    ''' choice comes back in Glb_sUUIDRel, Glb_SaldoDoctoRel and Glb_sCveDocumentoFacturaRel.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If Len(Trim(TxtCliente.Text)) <= 0 Then
            MsgBox("Debes Especificar el Cliente ", MsgBoxStyle.Exclamation, "Cliente no valido")
            Exit Sub
        End If
        If cboTipoRelacionCFDI.SelectedValue = "04" Then
            If listCfdiRelacionados.Items.Count > 0 Then
                MsgBox("Para este tipo de Relacion Fiscal, solo es posible relacionar un documento, revise su informacion", MsgBoxStyle.Exclamation, "Atencion")
                Exit Sub
            End If
        End If

        Dim SaldoDoctoRel As Double = 0
        Dim frmRelCfdi As New frmSelCFDiaRelacionar
        frmRelCfdi.txtId_Cliente.Text = TxtCliente.Text
        frmRelCfdi.cboSucursal.Text = cboSucursal.Text
        frmRelCfdi.txtId_Cliente.Text = TxtCliente.Text
        frmRelCfdi.txtMonedaDefault.Text = CboMoneda.SelectedValue
        frmRelCfdi.txtSucursalDefault.Text = cboSucursal.SelectedValue
        frmRelCfdi.txt_c_TipoComprobante.Text = "'I'"
        frmRelCfdi.txtTipoDoctoDefault.Text = "FACTURA"
        frmRelCfdi.txt_c_TipoRelacion.Text = cboTipoRelacionCFDI.SelectedValue
        frmRelCfdi.txtUUID.Text = ""
        frmRelCfdi.ShowDialog()
        ' A blank UUID means nothing was chosen. The balance is stored negated: a balance of 500
        ' becomes -500 in Saldo_Docto and in txtSaldoAnt. btnaplicar negates it back.
        If Len(Trim(Glb_sUUIDRel)) > 0 Then
            SaldoDoctoRel = Glb_SaldoDoctoRel
            SaldoDoctoRel *= -1

            Dim newRow_Relacion As DataRow
            Dim newRow_Aplicaciones As DataRow
            newRow_Relacion = dtRelCfdi.NewRow
            newRow_Aplicaciones = dtAplicaciones.NewRow
            ' dtAplicaciones gets the related key, the negated balance and an applied amount of 0.
            ' Its columns are String, so the numbers are held as text. dtRelCfdi gets the current
            ' movement, the related key and the UUID. The two tables are kept parallel by
            ' position.
            newRow_Aplicaciones.Item(0) = Glb_sCveDocumentoFacturaRel
            newRow_Aplicaciones.Item(1) = SaldoDoctoRel
            newRow_Aplicaciones.Item(2) = 0

            newRow_Relacion.Item(0) = txtMovimiento.Text
            newRow_Relacion.Item(1) = Glb_sCveDocumentoFacturaRel
            newRow_Relacion.Item(2) = Glb_sUUIDRel

            ' A row equal in all three fields to an existing one is not added to either table.
            ' That keeps both tables the same length.
            Dim AddValor As Boolean = True
            For Each row As DataRow In dtRelCfdi.Rows
                If row.ItemArray(0) = newRow_Relacion.ItemArray(0) And _
                     row.ItemArray(1) = newRow_Relacion.ItemArray(1) And _
                     row.ItemArray(2) = newRow_Relacion.ItemArray(2) Then
                    AddValor = False
                    Exit For
                End If
            Next
            If AddValor = True Then
                dtRelCfdi.Rows.Add(newRow_Relacion)
                dtAplicaciones.Rows.Add(newRow_Aplicaciones)

                txtSaldoAnt.Text = SaldoDoctoRel
                txtMontoAplicado.Text = "0"

                ' Rebinding and selecting the last index shows the new entry. The list displays
                ' the related key and carries the UUID as its value.
                listCfdiRelacionados.DataSource = dtRelCfdi
                listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
                listCfdiRelacionados.ValueMember = "UUID_Rel"
                listCfdiRelacionados.SelectedIndex = listCfdiRelacionados.Items.Count - 1
            End If

        End If

    End Sub
    ''' <summary>
    ''' Removes the same index from both tables, which relies on their rows staying in matching
    ''' order. It then refreshes the balance boxes through listCfdiRelacionados_Click.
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
            listCfdiRelacionados_Click(sender, e)
        Else
            txtSaldoAnt.Text = 0
            txtMontoAplicado.Text = 0

        End If
    End Sub
    ''' <summary>
    ''' Runs only after load. The checkbox is first seeded from GLB_IvaFrontera, where nonzero means
    ''' checked, and ValidaIvaFrontera then settles it.
    ''' </summary>
    Private Sub cboSucursal_LostFocus(sender As Object, e As EventArgs) Handles cboSucursal.LostFocus
        If iOpcCbos = 1 Then
            chk_UsaIvaFrontera.Checked = (If(GLB_IvaFrontera = 0, False, True))
            ValidaIvaFrontera()
        End If
    End Sub
    ''' <summary>
    ''' After Conexiones.EsFrontera runs for the company and branch text, the checkbox stays visible
    ''' and checked only if it was already checked and Glb_Sucursal_Frontera is True. In every other
    ''' case it is hidden and cleared.
    ''' </summary>
    Sub ValidaIvaFrontera()
        Conexiones.EsFrontera(Glb_Id_Empresa, cboSucursal.Text)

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
    ''' Column 1 of the selected row is Cve_Documento_Rel. It is matched against column 0 of
    ''' dtAplicaciones to show that entry's balance and applied amount. With no match, the boxes
    ''' keep their previous text.
    ''' </summary>
    Private Sub listCfdiRelacionados_Click(sender As Object, e As EventArgs) Handles listCfdiRelacionados.Click
        If listCfdiRelacionados.Items.Count > 0 Then
            Dim sCveDocto As String = CType(listCfdiRelacionados.SelectedItem.row(1).ToString, String)
            For Each rows As DataRow In dtAplicaciones.Rows

                If rows.ItemArray(0) = sCveDocto Then
                    txtSaldoAnt.Text = CType(rows.ItemArray(1), String)
                    txtMontoAplicado.Text = CType(rows.ItemArray(2), String)
                    Exit For
                End If
            Next
        Else
            txtSaldoAnt.Text = 0
            txtMontoAplicado.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' Rejects a blank amount, an amount above the balance, and an amount of zero or less. The
    ''' balance is stored negative, so with "-500" shown, 500 is accepted and 600 is rejected.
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
            Dim sCveDocto As String = CType(listCfdiRelacionados.SelectedItem.row(1).ToString, String)
            For Each rows As DataRow In dtAplicaciones.Rows
                If rows.ItemArray(0) = sCveDocto Then
                    ' Stores the amount as text in the Aplicacon column of the matching row. Only
                    ' the first matching row is updated.
                    rows.Item(2) = txtMontoAplicado.Text
                    MsgBox("La Aplicación Se realizó correctamente.", MsgBoxStyle.Information, "Error Monto Aplicado")
                    Exit For
                End If

            Next
        Else
            MsgBox("No existe nada por aplicar.", MsgBoxStyle.Information, "Error Monto Aplicado")
        End If
    End Sub
    ''' <summary>
    ''' VTS_SP_TraerTicketDscto loads the ticket into globals. The article code is set and its
    ''' LostFocus handler runs first. The ticket price is written after that, so it replaces any
    ''' price the handler set. Quantity, discount and the locks follow, then the totals are
    ''' recalculated. A blank ticket unlocks the three fields.
    ''' </summary>
    Private Sub txtTicketDscto_Leave(sender As Object, e As EventArgs) Handles txtTicketDscto.Leave
        If Len(Trim(Me.txtTicketDscto.Text)) > 0 Then
            VTS_SP_TraerTicketDscto(Glb_Id_Empresa, Glb_IdCliente, txtTicketDscto.Text)
            TxtCodigoArticulo.Text = Glb_Articulo
            TxtCodigoArticulo_LostFocus(sender, e)
            '=====Precio Ticket
            TxtPrecio.Text = FormatNumber(Glb_Precio, 2)
            txtCantidad.Text = Glb_Cant_Articulo
            txtCantidad_LostFocus(sender, e)
            txtPorcDescuento.Text = Glb_Dscto
            TxtCodigoArticulo.Enabled = False
            TxtPrecio.Enabled = False
            txtCantidad.Enabled = False
            CalcularTotalArticulo()
        Else
            Me.TxtCodigoArticulo.Enabled = True
            Me.TxtPrecio.Enabled = True
            Me.txtCantidad.Enabled = True

        End If
    End Sub
    Private Sub TabConsulta_Click(sender As Object, e As EventArgs) Handles TabConsulta.Click

    End Sub
    Private Sub GridArti_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridArti.CellContentClick

    End Sub
    ''' <summary>
    ''' A blank discount becomes 0 before CalcularTotalArticulo runs, so the calculation never reads
    ''' an empty box.
    ''' </summary>
    Private Sub txtPorcDescuento_LostFocus(sender As Object, e As EventArgs) Handles txtPorcDescuento.LostFocus
        If Len(Trim(txtPorcDescuento.Text)) <= 0 Then
            txtPorcDescuento.Text = 0
        End If
        CalcularTotalArticulo()
    End Sub
    ''' <summary>
    ''' Every key press is passed, with the box, to VOficina.Key_NumerosyDecimal.
    ''' </summary>
    Private Sub txtPrecioLista_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrecioLista.KeyPress
        VOficina.Key_NumerosyDecimal(txtPrecioLista, e)
    End Sub
End Class
