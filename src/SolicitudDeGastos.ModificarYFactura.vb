' Handles the grid actions of the expense-request form: loading a selected request back into the
' capture tab for editing, opening accounting policies, requesting a reimbursement, and rendering
' a stored CFDI invoice XML as a printable HTML page. Most handlers read the selected row through
' Grid.CurrentCell, or dgvVerificacion.CurrentCell for invoices, by column name, so they depend on
' those column names existing. The invoice path parses the XML, pulls attributes with
' ObtenerAtributoXml, escapes each value with HtmlEnc, joins everything into one page string and
' passes the written temp file to NetFunciones.AbrirConAplicacion. A word counter on the comments
' box updates a colored label, and the edit path also refreshes it after loading a row.
Imports System.Data.SqlClient
Imports System.Web
Imports System.IO
Imports System.Text
Imports PuppeteerSharp
Imports PuppeteerSharp.Media

Partial Public Class SolicitudDeGastos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the selected Grid row into the capture tab controls and switches the form to edit
    ''' mode. Every value comes from a grid cell rather than from a new database read, except the
    ''' travel dates, which CargaFechasViaje loads.
    ''' </summary>
    Private Sub CmdModificar_Click(sender As Object, e As EventArgs) Handles CmdModificar.Click
        Dim id_solicitud As String = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_id").Value.ToString)
        Dim vEstatusExpGen As String
        vEstatusExpGen = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_ESTATUS").Value.ToString)

        ' Both conditions must hold: the capture tab must not already be showing, and the trimmed
        ' row status must be exactly CAPTURA. If either fails, the same status message appears, so
        ' a user who is already on the capture tab also sees it.
        If SSTab.SelectedTab IsNot TabSolicitud And vEstatusExpGen = "CAPTURA" Then
            Label12.Text = " Modificar Solicitud de Gastos"
            iSelectTab = 1
            SSTab.SelectedTab = TabSolicitud
            ' The combos are refilled before the lookups below so that FindStringExact searches
            ' the current lists. A name that is not found returns -1, which clears the selection
            ' instead of keeping an old one.
            pubRellenarCboEmpresas(CmbEmpresa, False)
            pubRellenarCboSucursales(CmbSucursal, False, Glb_TipoSucursales_Clientes)
            Dim sEmpresa As String
            Dim sSucursal As String
            sEmpresa = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Empresa").Value.ToString))
            sSucursal = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Sucursal").Value.ToString))

            CmbEmpresa.SelectedIndex = CmbEmpresa.FindStringExact(sEmpresa)
            CmbSucursal.SelectedIndex = CmbSucursal.FindStringExact(sSucursal)

            CmbTpoGastoSol.Text = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_TpoGasto").Value.ToString))

            ' Val turns a non-numeric or empty id into 0 before CInt, so a blank Col_IdSolicitante
            ' passes 0 to SetComboEmpleadoUnico.
            SetComboEmpleadoUnico(
                CmbSolicitaGasto,
                CInt(Val(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_IdSolicitante").Value.ToString))),
                UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Solicitante").Value.ToString))
            )

            CmbMoneda.Text = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Moneda").Value.ToString))
            DpFecha.Text = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Fecha").Value.ToString))
            txtMonto.Text = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Monto").Value.ToString))
            TxtConcepto.Text = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Concepto").Value.ToString))

            AplicaVisibilidadClabe()

            ' cargandoCuentas is True only while the destination account, holder and bank are
            ' filled from the row. The bank is derived from the CLABE text, so the combo text has
            ' to be set first. Both account fields are disabled afterwards.
            cargandoCuentas = True
            CmbClabeDestino.Items.Clear()
            CmbClabeDestino.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_ClabeDestino").Value.ToString)
            txtTitularDestino.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_TitularDestino").Value.ToString)
            txtBancoDestino.Text = BancoDesdeClabe(CmbClabeDestino.Text)
            cargandoCuentas = False
            CmbClabeDestino.Enabled = False
            txtTitularDestino.Enabled = False
            ' Travel dates are not in the grid; they are read from the Gastos table for this
            ' request id.
            CargaFechasViaje(id_solicitud)

            ' Recomputes the word-count label for whatever text txtComentarios currently holds.
            ActualizaContadorPalabras()

            ' AccionSolicitud(False) runs before txtMonto is re-enabled, so the amount box ends up
            ' editable and focused whatever that call set. AccionSolicitudGasto is set to 4 before
            ' DesActivaAcciones and ActivaOpciones run.
            AccionSolicitud(False)
            txtMonto.Enabled = True
            txtMonto.Focus()
            AccionSolicitudGasto = 4
            DesActivaAcciones()
            ActivaOpciones()
        Else
            MessageBox.Show("Por el momento solo puede modificar solicitudes en estatus de captura.", "INFO", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
    Private Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        Comprobar_Gasto()
    End Sub
    ''' <summary>
    ''' Only the four policy columns react. An empty policy cell just restores the default cursor.
    ''' Otherwise the policy number and the global company id are passed to frmVerCtbPoliza in
    ''' CONSULTA mode.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        Dim vColumnName As String, rPoliza As String
        If Grid.Columns(e.ColumnIndex).Name.Trim = "Col_Poliza_PSG" Or Grid.Columns(e.ColumnIndex).Name.Trim = "Col_Poliza_CPSG" Or Grid.Columns(e.ColumnIndex).Name.Trim = "Col_Poliza_CMG" Or Grid.Columns(e.ColumnIndex).Name.Trim = "Col_Poliza_CCMG" Then
            vColumnName = Grid.Columns(e.ColumnIndex).Name.Trim
            rPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(vColumnName).Value.ToString)
            If Trim(rPoliza) = "" Then
                Cursor = Cursors.Default
            Else
                frmVerCtbPoliza.CmbEmpresa.Text = [Glb_Id_Empresa]
                frmVerCtbPoliza.TxtPoliza.Text = rPoliza
                frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                ' ShowDialog blocks until the user closes the policy window; Close and the
                ' clearing of the reference run only after that.
                frmVerCtbPoliza.ShowDialog()
                frmVerCtbPoliza.Close()
                frmVerCtbPoliza = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds an HTML rendering of the CFDI stored in the selected verification row, writes it to
    ''' the temp folder and opens it. The PDF comes from the page's own print button, not from this
    ''' code. Any failure, including malformed XML or a file write error, reaches the Catch and is
    ''' shown as a message.
    ''' </summary>
    Private Sub btnVerFacturaPDF_Click(sender As Object, e As EventArgs) Handles btnVerFacturaPDF.Click
        Try
            If dgvVerificacion.Rows.Count = 0 OrElse dgvVerificacion.CurrentCell Is Nothing Then
                MsgBox("Seleccione un registro de comprobación para ver la factura.", vbInformation, "Información")
                Exit Sub
            End If

            Dim rowIdx As Integer = dgvVerificacion.CurrentCell.RowIndex

            ' Col_EsXML_VRF must be exactly 1 for the row to count as holding invoice XML.
            ' Otherwise Col_XML_VRF is treated as a plain reference number and only a message is
            ' shown.
            If Trim(dgvVerificacion.Rows(rowIdx).Cells("Col_EsXML_VRF").Value.ToString) <> "1" Then
                Dim refGasto As String = Trim(dgvVerificacion.Rows(rowIdx).Cells("Col_XML_VRF").Value.ToString)
                If refGasto <> "" Then
                    MsgBox("Este registro fue comprobado con número de referencia: " & refGasto & vbCrLf & vbCrLf & "No es posible generar la vista PDF porque no contiene un XML de factura CFDI.", vbInformation, "Comprobación sin XML")
                Else
                    MsgBox("Este registro no cuenta con comprobación." & vbCrLf & "No es posible generar la vista PDF.", vbInformation, "Sin comprobación")
                End If
                Exit Sub
            End If

            Dim xmlFactura As String = Trim(dgvVerificacion.Rows(rowIdx).Cells("Col_XML_VRF").Value.ToString)

            If String.IsNullOrEmpty(xmlFactura) Then
                MsgBox("El registro está marcado como XML pero no contiene datos del comprobante." & vbCrLf & "No es posible generar la vista PDF.", vbExclamation, "XML vacío")
                Exit Sub
            End If

            ' A declaration is prepended to the stored fragment, so the stored text must not carry
            ' its own; a second declaration makes LoadXml throw, which the Catch reports. Setting
            ' XmlResolver to Nothing keeps the parser from fetching external DTDs or entities.
            Dim xmlContent As String = "<?xml version='1.0' encoding='UTF-8'?>" & xmlFactura
            Dim xml As New System.Xml.XmlDocument()
            xml.XmlResolver = Nothing
            xml.LoadXml(xmlContent)

            Dim xFolio As String = "", xSerie As String = "", xFecha As String = ""
            Dim xSubTotal As String = "0.00", xTotal As String = "0.00", xDescuento As String = "0.00"
            Dim xMoneda As String = "", xFormaPago As String = "", xMetodoPago As String = "", xLugarExpedicion As String = ""
            Dim xTipoComprobante As String = ""

            ' GetElementsByTagName matches the literal prefixed name, so a document that uses
            ' another prefix for the same namespace finds nothing and the defaults stay. When
            ' several elements match, the last one in document order wins.
            For Each c As System.Xml.XmlNode In xml.GetElementsByTagName("cfdi:Comprobante")
                xFolio = ObtenerAtributoXml(c, "Folio")
                xSerie = ObtenerAtributoXml(c, "Serie")
                xFecha = ObtenerAtributoXml(c, "Fecha")
                xSubTotal = ObtenerAtributoXml(c, "SubTotal", "0.00")
                xTotal = ObtenerAtributoXml(c, "Total", "0.00")
                xDescuento = ObtenerAtributoXml(c, "Descuento", "0.00")
                xMoneda = ObtenerAtributoXml(c, "Moneda")
                xFormaPago = ObtenerAtributoXml(c, "FormaPago")
                xMetodoPago = ObtenerAtributoXml(c, "MetodoPago")
                xLugarExpedicion = ObtenerAtributoXml(c, "LugarExpedicion")
                xTipoComprobante = ObtenerAtributoXml(c, "TipoDeComprobante")
            Next

            Dim emNombre As String = "", emRFC As String = "", emRegimen As String = ""
            For Each e_ As System.Xml.XmlNode In xml.GetElementsByTagName("cfdi:Emisor")
                emNombre = ObtenerAtributoXml(e_, "Nombre")
                emRFC = ObtenerAtributoXml(e_, "Rfc")
                emRegimen = ObtenerAtributoXml(e_, "RegimenFiscal")
            Next

            Dim rtNombre As String = "", rtRFC As String = "", rtUsoCFDI As String = ""
            For Each r_ As System.Xml.XmlNode In xml.GetElementsByTagName("cfdi:Receptor")
                rtNombre = ObtenerAtributoXml(r_, "Nombre")
                rtRFC = ObtenerAtributoXml(r_, "Rfc")
                rtUsoCFDI = ObtenerAtributoXml(r_, "UsoCFDI")
            Next

            Dim sbConceptos As String = ""
            ' Each cfdi:Concepto produces one table row, and each of its values is escaped because
            ' descriptions are free text from the issuer.
            For Each c As System.Xml.XmlNode In xml.GetElementsByTagName("cfdi:Concepto")
                Dim coClaveProdServ As String = ObtenerAtributoXml(c, "ClaveProdServ")
                Dim coCantidad As String = ObtenerAtributoXml(c, "Cantidad")
                Dim coClaveUnidad As String = ObtenerAtributoXml(c, "ClaveUnidad")
                Dim coDescripcion As String = ObtenerAtributoXml(c, "Descripcion")
                Dim coValorUnitario As String = ObtenerAtributoXml(c, "ValorUnitario")
                Dim coImporte As String = ObtenerAtributoXml(c, "Importe")
                sbConceptos &= "<tr>" & _
                    "<td>" & HtmlEnc(coClaveProdServ) & "</td>" & _
                    "<td style='text-align:center'>" & HtmlEnc(coCantidad) & "</td>" & _
                    "<td>" & HtmlEnc(coClaveUnidad) & "</td>" & _
                    "<td>" & HtmlEnc(coDescripcion) & "</td>" & _
                    "<td style='text-align:right'>$" & HtmlEnc(coValorUnitario) & "</td>" & _
                    "<td style='text-align:right'>$" & HtmlEnc(coImporte) & "</td>" & _
                    "</tr>"
            Next

            Dim sbImpuestos As String = ""
            Dim vTotalImpuestos As String = "0.00"
            ' The last cfdi:Impuestos in document order sets the total. A matching element that
            ' lacks TotalImpuestosTrasladados resets it to 0.00.
            For Each i_ As System.Xml.XmlNode In xml.GetElementsByTagName("cfdi:Impuestos")
                vTotalImpuestos = ObtenerAtributoXml(i_, "TotalImpuestosTrasladados", "0.00")
            Next
            ' Every cfdi:Traslado anywhere in the document becomes a row. Codes 001, 002 and 003
            ' are shown as ISR, IVA and IEPS, and any other code is shown as it is.
            For Each t As System.Xml.XmlNode In xml.GetElementsByTagName("cfdi:Traslado")
                Dim trImpuesto As String = ObtenerAtributoXml(t, "Impuesto")
                Dim trTipoFactor As String = ObtenerAtributoXml(t, "TipoFactor")
                Dim trTasaCuota As String = ObtenerAtributoXml(t, "TasaOCuota")
                Dim trImporte As String = ObtenerAtributoXml(t, "Importe")
                Dim trBase As String = ObtenerAtributoXml(t, "Base")
                Dim trDescripcion As String = ""
                Select Case trImpuesto
                    Case "001" : trDescripcion = "ISR"
                    Case "002" : trDescripcion = "IVA"
                    Case "003" : trDescripcion = "IEPS"
                    Case Else : trDescripcion = trImpuesto
                End Select
                sbImpuestos &= "<tr>" & _
                    "<td>" & HtmlEnc(trDescripcion) & "</td>" & _
                    "<td style='text-align:center'>" & HtmlEnc(trTipoFactor) & "</td>" & _
                    "<td style='text-align:center'>" & HtmlEnc(trTasaCuota) & "</td>" & _
                    "<td style='text-align:right'>$" & HtmlEnc(trBase) & "</td>" & _
                    "<td style='text-align:right'>$" & HtmlEnc(trImporte) & "</td>" & _
                    "</tr>"
            Next

            Dim tfdUUID As String = "", tfdFechaTimbrado As String = "", tfdNoCertificadoSAT As String = ""
            ' The stamp fields are filled only when a tfd:TimbreFiscalDigital element exists. The
            ' UUID section below is added only if the UUID is non-empty.
            For Each tfd As System.Xml.XmlNode In xml.GetElementsByTagName("tfd:TimbreFiscalDigital")
                tfdUUID = ObtenerAtributoXml(tfd, "UUID")
                tfdFechaTimbrado = ObtenerAtributoXml(tfd, "FechaTimbrado")
                tfdNoCertificadoSAT = ObtenerAtributoXml(tfd, "NoCertificadoSAT")
            Next

            ' The fixed part of the page comes first: header, issuer and receiver boxes, payment
            ' data and the concepts table. The taxes table, the discount line and the stamp
            ' section are appended afterwards, each only under its own condition.
            Dim html As String = "<!DOCTYPE html>" & vbCrLf & _
"<html lang='es'>" & vbCrLf & _
"<head>" & vbCrLf & _
"<meta charset='UTF-8'>" & vbCrLf & _
"<title>Factura " & HtmlEnc(xSerie) & HtmlEnc(xFolio) & "</title>" & vbCrLf & _
"<style>" & vbCrLf & _
"    @media print { body { margin: 0; } .no-print { display: none; } }" & vbCrLf & _
"    * { margin: 0; padding: 0; box-sizing: border-box; }" & vbCrLf & _
"    body { font-family: 'Segoe UI', Tahoma, Arial, sans-serif; background: #f0f0f0; padding: 20px; color: #333; }" & vbCrLf & _
"    .factura { max-width: 900px; margin: 0 auto; background: #fff; border: 1px solid #ccc; padding: 30px; box-shadow: 0 2px 10px rgba(0,0,0,0.1); }" & vbCrLf & _
"    .header { display: flex; justify-content: space-between; align-items: flex-start; border-bottom: 3px solid #007acc; padding-bottom: 15px; margin-bottom: 20px; }" & vbCrLf & _
"    .header-left h1 { color: #007acc; font-size: 22px; margin-bottom: 5px; }" & vbCrLf & _
"    .header-left p { font-size: 12px; color: #666; }" & vbCrLf & _
"    .header-right { text-align: right; background: #007acc; color: #fff; padding: 10px 20px; border-radius: 4px; }" & vbCrLf & _
"    .header-right h2 { font-size: 18px; margin-bottom: 5px; }" & vbCrLf & _
"    .header-right p { font-size: 12px; }" & vbCrLf & _
"    .section { margin-bottom: 15px; }" & vbCrLf & _
"    .section-title { background: #f5f5f5; padding: 8px 12px; font-weight: bold; font-size: 13px; color: #007acc; border-left: 3px solid #007acc; margin-bottom: 10px; }" & vbCrLf & _
"    .info-grid { display: grid; grid-template-columns: 1fr 1fr; gap: 10px; margin-bottom: 15px; }" & vbCrLf & _
"    .info-box { border: 1px solid #e0e0e0; padding: 10px; border-radius: 4px; }" & vbCrLf & _
"    .info-box h3 { font-size: 11px; color: #007acc; text-transform: uppercase; margin-bottom: 5px; }" & vbCrLf & _
"    .info-box p { font-size: 13px; margin-bottom: 2px; }" & vbCrLf & _
"    .info-box .label { color: #888; font-size: 11px; }" & vbCrLf & _
"    table { width: 100%; border-collapse: collapse; margin-bottom: 15px; font-size: 12px; }" & vbCrLf & _
"    table th { background: #007acc; color: #fff; padding: 8px 10px; text-align: left; font-size: 11px; text-transform: uppercase; }" & vbCrLf & _
"    table td { padding: 7px 10px; border-bottom: 1px solid #eee; }" & vbCrLf & _
"    table tr:hover { background: #f9f9f9; }" & vbCrLf & _
"    .totales { display: flex; justify-content: flex-end; }" & vbCrLf & _
"    .totales-box { width: 300px; }" & vbCrLf & _
"    .totales-row { display: flex; justify-content: space-between; padding: 5px 10px; font-size: 13px; }" & vbCrLf & _
"    .totales-row.total { background: #007acc; color: #fff; font-weight: bold; font-size: 15px; border-radius: 4px; margin-top: 5px; padding: 8px 10px; }" & vbCrLf & _
"    .uuid-section { background: #f9f9f9; border: 1px solid #e0e0e0; padding: 12px; border-radius: 4px; margin-top: 15px; font-size: 11px; }" & vbCrLf & _
"    .uuid-section .uuid { font-family: 'Courier New', monospace; font-size: 13px; color: #007acc; font-weight: bold; letter-spacing: 1px; }" & vbCrLf & _
"    .btn-print { display: block; margin: 20px auto 0; padding: 10px 30px; background: #007acc; color: #fff; border: none; border-radius: 4px; font-size: 14px; cursor: pointer; }" & vbCrLf & _
"    .btn-print:hover { background: #005f99; }" & vbCrLf & _
"    .datos-comprobante { display: grid; grid-template-columns: repeat(4, 1fr); gap: 5px; margin-top: 10px; }" & vbCrLf & _
"    .dato-item { font-size: 11px; }" & vbCrLf & _
"    .dato-item .label { color: #888; }" & vbCrLf & _
"    .dato-item .value { font-weight: bold; }" & vbCrLf & _
"</style>" & vbCrLf & _
"</head>" & vbCrLf & _
"<body>" & vbCrLf & _
"<div class='factura'>" & vbCrLf & _
"    <div class='header'>" & vbCrLf & _
"        <div class='header-left'>" & vbCrLf & _
"            <h1>" & HtmlEnc(emNombre) & "</h1>" & vbCrLf & _
"            <p><strong>RFC:</strong> " & HtmlEnc(emRFC) & "</p>" & vbCrLf & _
"            <p><strong>R&eacute;gimen Fiscal:</strong> " & HtmlEnc(emRegimen) & "</p>" & vbCrLf & _
"        </div>" & vbCrLf & _
"        <div class='header-right'>" & vbCrLf & _
"            <h2>FACTURA</h2>" & vbCrLf & _
"            <p><strong>Serie:</strong> " & HtmlEnc(xSerie) & " <strong>Folio:</strong> " & HtmlEnc(xFolio) & "</p>" & vbCrLf & _
"            <p><strong>Fecha:</strong> " & HtmlEnc(xFecha) & "</p>" & vbCrLf & _
"        </div>" & vbCrLf & _
"    </div>" & vbCrLf & vbCrLf & _
"    <div class='info-grid'>" & vbCrLf & _
"        <div class='info-box'>" & vbCrLf & _
"            <h3>Emisor</h3>" & vbCrLf & _
"            <p>" & HtmlEnc(emNombre) & "</p>" & vbCrLf & _
"            <p><span class='label'>RFC:</span> " & HtmlEnc(emRFC) & "</p>" & vbCrLf & _
"            <p><span class='label'>R&eacute;gimen:</span> " & HtmlEnc(emRegimen) & "</p>" & vbCrLf & _
"        </div>" & vbCrLf & _
"        <div class='info-box'>" & vbCrLf & _
"            <h3>Receptor</h3>" & vbCrLf & _
"            <p>" & HtmlEnc(rtNombre) & "</p>" & vbCrLf & _
"            <p><span class='label'>RFC:</span> " & HtmlEnc(rtRFC) & "</p>" & vbCrLf & _
"            <p><span class='label'>Uso CFDI:</span> " & HtmlEnc(rtUsoCFDI) & "</p>" & vbCrLf & _
"        </div>" & vbCrLf & _
"    </div>" & vbCrLf & vbCrLf & _
"    <div class='datos-comprobante'>" & vbCrLf & _
"        <div class='dato-item'><span class='label'>Moneda:</span> <span class='value'>" & HtmlEnc(xMoneda) & "</span></div>" & vbCrLf & _
"        <div class='dato-item'><span class='label'>Forma Pago:</span> <span class='value'>" & HtmlEnc(xFormaPago) & "</span></div>" & vbCrLf & _
"        <div class='dato-item'><span class='label'>M&eacute;todo Pago:</span> <span class='value'>" & HtmlEnc(xMetodoPago) & "</span></div>" & vbCrLf & _
"        <div class='dato-item'><span class='label'>Lugar Expedici&oacute;n:</span> <span class='value'>" & HtmlEnc(xLugarExpedicion) & "</span></div>" & vbCrLf & _
"    </div>" & vbCrLf & vbCrLf & _
"    <div class='section' style='margin-top:15px'>" & vbCrLf & _
"        <div class='section-title'>Conceptos</div>" & vbCrLf & _
"        <table>" & vbCrLf & _
"            <thead>" & vbCrLf & _
"                <tr>" & vbCrLf & _
"                    <th>Clave P/S</th>" & vbCrLf & _
"                    <th style='text-align:center'>Cantidad</th>" & vbCrLf & _
"                    <th>Unidad</th>" & vbCrLf & _
"                    <th>Descripci&oacute;n</th>" & vbCrLf & _
"                    <th style='text-align:right'>P. Unitario</th>" & vbCrLf & _
"                    <th style='text-align:right'>Importe</th>" & vbCrLf & _
"                </tr>" & vbCrLf & _
"            </thead>" & vbCrLf & _
"            <tbody>" & sbConceptos & "</tbody>" & vbCrLf & _
"        </table>" & vbCrLf & _
"    </div>"

            ' The taxes table is left out when no cfdi:Traslado was found, and only the total line
            ' remains in the totals box.
            If sbImpuestos <> "" Then
                html &= vbCrLf & "    <div class='section'>" & vbCrLf & _
"        <div class='section-title'>Impuestos Trasladados</div>" & vbCrLf & _
"        <table>" & vbCrLf & _
"            <thead>" & vbCrLf & _
"                <tr><th>Impuesto</th><th style='text-align:center'>Tipo Factor</th><th style='text-align:center'>Tasa/Cuota</th><th style='text-align:right'>Base</th><th style='text-align:right'>Importe</th></tr>" & vbCrLf & _
"            </thead>" & vbCrLf & _
"            <tbody>" & sbImpuestos & "</tbody>" & vbCrLf & _
"        </table>" & vbCrLf & _
"    </div>"
            End If

            html &= vbCrLf & "    <div class='totales'>" & vbCrLf & _
"        <div class='totales-box'>" & vbCrLf & _
"            <div class='totales-row'><span>Subtotal:</span><span>$" & HtmlEnc(xSubTotal) & "</span></div>"

            ' Val reads the leading number. 0.00 or an empty attribute gives 0 and hides the row,
            ' while 12.50 gives 12.5 and shows -$12.50.
            If CDec(Val(xDescuento)) > 0 Then
                html &= "<div class='totales-row'><span>Descuento:</span><span>-$" & HtmlEnc(xDescuento) & "</span></div>"
            End If

            html &= "<div class='totales-row'><span>Impuestos Trasladados:</span><span>$" & HtmlEnc(vTotalImpuestos) & "</span></div>" & vbCrLf & _
"            <div class='totales-row total'><span>TOTAL:</span><span>$" & HtmlEnc(xTotal) & "</span></div>" & vbCrLf & _
"        </div>" & vbCrLf & _
"    </div>"

            If tfdUUID <> "" Then
                html &= vbCrLf & "    <div class='uuid-section'>" & vbCrLf & _
"        <p><strong>Folio Fiscal (UUID):</strong> <span class='uuid'>" & HtmlEnc(tfdUUID) & "</span></p>" & vbCrLf & _
"        <p><strong>Fecha Timbrado:</strong> " & HtmlEnc(tfdFechaTimbrado) & "</p>" & vbCrLf & _
"        <p><strong>No. Certificado SAT:</strong> " & HtmlEnc(tfdNoCertificadoSAT) & "</p>" & vbCrLf & _
"    </div>"
            End If

            ' The no-print class hides this button in the print stylesheet, so the button does not
            ' appear in a saved PDF.
            html &= vbCrLf & "    <button class='btn-print no-print' onclick='window.print()'>Imprimir / Guardar PDF</button>" & vbCrLf & _
"</div>" & vbCrLf & _
"</body>" & vbCrLf & _
"</html>"

            Dim Ruta As String
            ' The file name joins serie, folio and a timestamp to the second. Two runs for the
            ' same invoice within one second produce the same name, and WriteAllText overwrites
            ' the earlier file. Serie and folio go in unescaped, so a character that is not
            ' allowed in file names makes the write fail, which the Catch reports.
            Ruta = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "Factura_" & xSerie & xFolio & "_" & DateTime.Now.ToString("yyyyMMddHHmmss") & ".html")
            System.IO.File.WriteAllText(Ruta, html, System.Text.Encoding.UTF8)

            ' The written file path is passed to NetFunciones.AbrirConAplicacion; the temp file is
            ' not deleted here.
            NetFunciones.AbrirConAplicacion(Ruta)

        Catch ex As Exception
            MsgBox("Error al generar la vista de factura: " & ex.Message, vbCritical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Requires a selected row with a non-empty id and a type other than REEMBOLSO, compared after
    ''' trimming and upper-casing. Only then does it call COMP_SP_Inserta_Reembolso with the current
    ''' user and employee.
    ''' </summary>
    Private Sub btnReembolso_Click(sender As Object, e As EventArgs) Handles btnReembolso.Click
        If Grid.Rows.Count = 0 OrElse Grid.CurrentCell Is Nothing Then
            MsgBox("Seleccione la solicitud a la que desea generar el reembolso.", vbInformation, "Reembolso")
            Exit Sub
        End If

        Dim rowIdx As Integer = Grid.CurrentCell.RowIndex
        Dim idSolicitud As String = Trim(Grid.Rows(rowIdx).Cells("Col_id").Value.ToString)

        If idSolicitud = "" Then
            MsgBox("Seleccione una solicitud válida.", vbInformation, "Reembolso")
            Exit Sub
        End If

        Dim tipoGasto As String = UCase(Trim(Grid.Rows(rowIdx).Cells("Col_TpoGasto").Value.ToString))
        If tipoGasto = "REEMBOLSO" Then
            MsgBox("El registro seleccionado ya es un reembolso.", vbInformation, "Reembolso")
            Exit Sub
        End If

        ' The wait cursor covers only the insert call; RellenaGrid runs after the cursor is
        ' restored.
        Cursor = Cursors.WaitCursor
        COMP_SP_Inserta_Reembolso(idSolicitud, [Glb_Usuario], [Glb_Id_Empleado])
        Cursor = Cursors.Default
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Counts whitespace-separated tokens that contain at least one letter or digit. For "Viaje a -
    ''' Monterrey 2 ..." the tokens are Viaje, a, -, Monterrey, 2 and ..., giving 4, because - and
    ''' ... have neither. Nothing returns 0, and only space, CR, LF and tab separate words.
    ''' </summary>
    Private Function ContarPalabras(texto As String) As Integer
        If texto Is Nothing Then Return 0
        Dim separadores As Char() = New Char() {" "c, ControlChars.Cr, ControlChars.Lf, ControlChars.Tab}
        Dim tokens As String() = texto.Split(separadores, StringSplitOptions.RemoveEmptyEntries)
        Dim n As Integer = 0
        For Each w As String In tokens
            ' Exit For leaves only the character loop, so a token counts once however many letters
            ' it has.
            For Each ch As Char In w
                If Char.IsLetterOrDigit(ch) Then
                    n += 1
                    Exit For
                End If
            Next
        Next
        Return n
    End Function

    ''' <summary>
    ''' At or above MIN_PALABRAS_COMENTARIO the label turns green and shows the count alone. Below
    ''' it, the label turns Firebrick and shows progress, for example 3 de followed by the minimum.
    ''' </summary>
    Private Sub ActualizaContadorPalabras()
        Dim n As Integer = ContarPalabras(txtComentarios.Text)
        If n >= MIN_PALABRAS_COMENTARIO Then
            lblPalabrasComentario.ForeColor = Color.Green
            lblPalabrasComentario.Text = CStr(n) & " palabras"
        Else
            lblPalabrasComentario.ForeColor = Color.Firebrick
            lblPalabrasComentario.Text = CStr(n) & " de " & CStr(MIN_PALABRAS_COMENTARIO) & " palabras"
        End If
    End Sub

    ''' <summary>
    ''' Recounts on every text change, so the label always matches the current text.
    ''' </summary>
    Private Sub txtComentarios_TextChanged(sender As Object, e As EventArgs) _
            Handles txtComentarios.TextChanged
        ActualizaContadorPalabras()
    End Sub

    ''' <summary>
    ''' ttComentarios is disposed together with the form. The Nothing check lets this run even when
    ''' the tooltip was never assigned.
    ''' </summary>
    Private Sub SolicitudDeGastos_Disposed(sender As Object, e As EventArgs) _
            Handles Me.Disposed
        If ttComentarios IsNot Nothing Then
            ttComentarios.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Reads only the first matching row. A NULL date leaves its picker unchanged, and any failure
    ''' is swallowed, so the pickers keep whatever they showed before. The Using blocks dispose the
    ''' command and the reader, not the connection returned by Glb_cnnServer.
    ''' </summary>
    Private Sub CargaFechasViaje(sol As String)
        Try
            Using cmd As New SqlCommand("SELECT fecha_salida, fecha_retorno FROM Gastos WHERE Solicitud = @s", Glb_cnnServer())
                cmd.Parameters.AddWithValue("@s", sol)
                Using rd As SqlDataReader = cmd.ExecuteReader()
                    If rd.Read() Then
                        If Not IsDBNull(rd("fecha_salida")) Then DpFechaSalida.Value = Convert.ToDateTime(rd("fecha_salida"))
                        If Not IsDBNull(rd("fecha_retorno")) Then DpFechaRetorno.Value = Convert.ToDateTime(rd("fecha_retorno"))
                    End If
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the default when the node is Nothing, has no attribute collection (as with
    ''' non-element nodes) or lacks the attribute. An attribute that is present but empty returns an
    ''' empty string, not the default, so SubTotal="" shows as $ with no amount.
    ''' </summary>
    Private Function ObtenerAtributoXml(ByVal nodo As System.Xml.XmlNode, ByVal nombre As String, Optional ByVal valorDefault As String = "") As String
        If nodo Is Nothing OrElse nodo.Attributes Is Nothing Then Return valorDefault
        Dim attr As System.Xml.XmlNode = nodo.Attributes.GetNamedItem(nombre)
        If attr Is Nothing Then Return valorDefault
        Return attr.InnerText
    End Function

    ''' <summary>
    ''' Every value taken from the CFDI passes through here before it enters the page, so markup
    ''' inside a description is shown as text rather than rendered.
    ''' </summary>
    Private Function HtmlEnc(text As String) As String
        If String.IsNullOrEmpty(text) Then Return ""
        ' The & is replaced first so the entities added after it are not escaped twice. For
        ' example, "A<B & C" becomes "A&lt;B &amp; C". Results are placed only as element text,
        ' never inside an attribute, and single quotes are left unchanged.
        Return text.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;")
    End Function

End Class
