' Sets up the credit-note form and builds the query that lists its documents. On Load the grids
' are formatted, the catalog combos are filled and default article data is loaded. Reset clears
' the capture fields and tables and restores default combo values. Paired routines turn button
' groups and input frames on or off, and ActivaControles opens different fields depending on
' AccionPedidoVenta. EstableceSql turns the consultation filters into one SQL statement.
Imports System.Data.SqlClient
Imports System.Environment
Imports System.Drawing.Printing
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Security.Cryptography
Imports Azure.Storage.Blobs
Imports Azure.Storage
Imports CrystalDecisions.Shared
Imports System.Math
Imports PuppeteerSharp
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Public Class frmNotaCredito
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Columns are looked up by name, so a name that does not exist in Grid throws. Text, date and
    ''' status columns are centered and money columns right-aligned, then one font is set for every
    ''' cell.
    ''' </summary>
    Private Sub FormateaGrid()

        Grid.Columns("ColCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.Columns("ColSubtotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        'ColSaldo
        Grid.Columns("ColSaldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        'ColTotal
        Grid.Columns("ColTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        'ColIVA
        Grid.Columns("ColImpIva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Column names must match the designer names (Mono's lookup by name is case-sensitive).
        Grid.Columns("ColEstatus").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

    End Sub
    ''' <summary>
    ''' Returns every capture field to an empty state: texts blanked, amounts zeroed, the three data
    ''' tables emptied and the detail cleared through NCD_LimpiaDetalle. Rows.Clear removes rows but
    ''' keeps the columns, so the tables can be refilled without rebuilding them.
    ''' </summary>
    Private Sub Reset()


        DpFecha.Value = Date.Today

        iCambiaCliente = 0

        TxtNombreCliente.Text = ""
        TxtConcepto.Text = ""
        TxtCliente.Text = ""
        TxtRfcCliente.Text = ""
        txtEstatusCliente.Text = ""
        txtObservaciones.Text = ""

        txtDirCli.Text = ""
        txtEntreCallesCli.Text = ""
        txtColoniaCli.Text = ""
        txtNumDirCli.Text = ""
        txtCPCli.Text = ""
        txtCiudadCli.Text = ""
        CmbEstadocli.Text = ""
        CboPaisCli.Text = ""

        txtSerieFactura.Text = ""
        txtFolioFactura.Text = ""
        txtUUIDFact.Text = ""
        txtCtaBancaria.Text = ""
        ' FormatCurrency uses the current culture, so in a culture with "$" and "." the exchange
        ' rate shows as "$1.00", while the amount boxes further down use FormatNumber and show
        ' "0.00" with no symbol.
        txtTipoCambio.Text = FormatCurrency(1, 2)
        txtFolio.Text = ""

        txtSerie.Text = ""
        TxtSaldoActual.Text = FormatCurrency(0, 2)
        TxtSaldoNormal.Text = FormatCurrency(0, 2)
        TxtSaldoPorAplicar.Text = FormatCurrency(0, 2)
        TxtSaldoVencido.Text = FormatCurrency(0, 2)
        ' Focus goes to the client key so capture starts there once the reset ends.
        TxtCliente.Focus()

        gBoxDomicilio.Visible = False
        iOpGpoCredito = 0
        iPrecioxCliente = 0
        iPlazo = 0
        iOpcEx1 = 1

        dtDatosCredido.Rows.Clear()
        dtDetallePedidoVta.Rows.Clear()
        dtDetallePedidoVtaTempo.Rows.Clear()


        txtImporte.Text = FormatNumber(0, 2)
        TxtImpIva.Text = FormatNumber(0, 2)
        txtRetencion.Text = FormatNumber(0, 2)
        txtTotal.Text = FormatNumber(0, 2)
        txtMovimiento.Text = ""

        ' Defaults are chosen by SelectedValue, so they take effect only if the catalogs loaded in
        ' Load contain these keys.
        CboMoneda.SelectedValue = "MXN"
        CboMetodoPago.SelectedValue = "PUE"
        CboFormaPago.SelectedValue = "99"
        cboUsoCfdi.SelectedValue = "G02"

        NCD_LimpiaDetalle()

    End Sub
    ''' <summary>
    ''' Runs on Shown, after Load has filled the controls, so the frame is sized to the content it
    ''' actually holds.
    ''' </summary>
    Private Sub frmNotaCredito_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        UiEstilo.AjustaAlturaAlContenido(FrameVenta, 12)

    End Sub
    ''' <summary>
    ''' Order matters here: grids are formatted first, then the combos are filled while iOpcCbos is
    ''' 0, then the flag is set back to 1 so change events react again.
    ''' </summary>
    Private Sub frmNotaCredito_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        btnMostrar(cmdRefrescar) '---Mostramos el botn de Refrescar
        FormateaGrid()

        NCD_InicializaGridDetalle()

        '--Poblar Combobox de sucursales
        iOpcCbos = 0 'Para que no se dispare el evento TextChanged al poblar el cbo

        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        pubRellenarCboSucursales(cboSucursal, False, Glb_TipoSucursales_Clientes)

        ' When the vendor list has entries, the one whose value is 0 is selected.
        pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")
        If CboVendedorConsulta.Items.Count > 0 Then
            CboVendedorConsulta.SelectedValue = 0
        End If


        CboEstatusConsulta.SelectedIndex = 0
        CboTipoCreditoConsulta.SelectedIndex = 0
        If CboSucursalConsulta.Items.Count > 0 Then CboSucursalConsulta.SelectedIndex = 0

        If cboSucursal.Items.Count > 0 Then cboSucursal.SelectedIndex = 0

        iOpcCbos = 1

        '--Cargamos combo con tipo de notas de venta
        CboTipoServicio.SelectedIndex = 0

        'Metodo de pago
        pubRellenarCboCatalogos(CboMetodoPago, "METODOPAGO_NOTACREDITO", False)

        'Forma de pago
        pubRellenarCboCatalogos(CboFormaPago, "FORMAPAGO", False)

        'Moneda
        pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)

        'Mondena Consulta con el nuevo metodo de catlogos SAT
        pubRellenarCboCatalogos(cboMonedaConsulta, "MONEDA", True)

        'USO DE CFDI
        pubRellenarCboCatalogos(cboUsoCfdi, "USO_CFDI_NOTACREDITO", False)

        'Pais
        pubRellenarCboCatalogos(CboPaisCli, "PAIS", False)

        'TIPO DE RELACION DE CFDI
        pubRellenarCboCatalogos(cboTipoRelacionCFDI, "TIPO_RELACION_CFDI_NOTACREDITO", False)

        'Impuesto

        pubRellenarCboCatalogos(CboImpuestoArt, "IMPUESTOS_TRASLADOS", False)
        'Factor Impuesto

        pubRellenarCboCatalogos(CboTipoFactorArt, "TIPOFACTOR", False)
        'Tasa de impuesto
        pubRellenarCboCatalogos(CboTasaImpArt, "TASA_IVA", False)

        'Impuesto Retencion
        pubRellenarCboCatalogos(CboImpuestoArtR, "IMPUESTOS_TRASLADOS", False)
        'Factor Impuesto Retencion
        pubRellenarCboCatalogos(CboTipoFactorArtR, "TIPOFACTOR", False)
        'Tasa de impuesto Retencion
        pubRellenarCboRetenciones(CboTasaImpArtR)

        ' The array returned by pubTraerArticuloActividad is read by position 0 to 5:
        ' product/service key, description, unit, tax, factor type and rate. Tax and factor are
        ' matched by combo value, while unit and rate are set as text.
        Dim datos(6) As String
        datos = pubTraerArticuloActividad()
        txtCveProdServ.Text = datos(0)
        txtDescripcionServicio.Text = datos(1)
        CboUnidadVta.Text = datos(2)
        CboImpuestoArt.SelectedValue = datos(3)
        CboTipoFactorArt.SelectedValue = datos(4)
        CboTasaImpArt.Text = datos(5)

        ' The same permission check as the first line of Load runs again, after every combo and
        ' default has been set.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
    End Sub
    ''' <summary>
    ''' Tab and grid heights follow the form height, less fixed frames and a 40-pixel margin. For
    ''' example, a form of 700 with a 100-pixel action frame gives a 560 tab, and with a 120-pixel
    ''' query frame a 400 grid.
    ''' </summary>
    Private Sub frmNotaCredito_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' If setting a height raises an error, it is skipped and the next line still runs.
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40

    End Sub
    ''' <summary>
    ''' Enables the action buttons as one group, including refresh, report and Excel export.
    ''' DesActivaAcciones turns off the same set.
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
    ''' <summary>
    ''' CmdAceptar and CmdCancela are toggled as a pair, separately from the action buttons.
    ''' </summary>
    Private Sub ActivaOpciones()
        CmdAceptar.Enabled = True
        CmdCancela.Enabled = True
    End Sub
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
    ''' The reference box is always hidden. Which fields open depends on AccionPedidoVenta: 1 opens
    ''' branch, currency, exchange rate, client search, invoice selection and relation type; 2 opens
    ''' date, concept, payment fields, CFDI use and observations, and locks client, invoice,
    ''' relation, address box, branch, currency and exchange rate. In both modes the amount is
    ''' editable and the tax field is not.
    ''' </summary>
    Private Sub ActivaControles()

        gbReferencia.Visible = False

        FrameVenta.Enabled = True

        If AccionPedidoVenta = 1 Then
            cboSucursal.Enabled = True
            CboMoneda.Enabled = True
            txtTipoCambio.Enabled = True
            TxtCliente.Enabled = True
            BtnBuscarCliente.Enabled = True
            btnSelFactura.Enabled = True
            cboTipoRelacionCFDI.Enabled = True
            txtImporte.Enabled = True
            TxtImpIva.Enabled = False

        ElseIf AccionPedidoVenta = 2 Then
            DpFecha.Enabled = True
            TxtConcepto.Enabled = True
            CboFormaPago.Enabled = True
            CboMetodoPago.Enabled = True
            cboUsoCfdi.Enabled = True
            txtObservaciones.Enabled = True

            TxtCliente.Enabled = False
            BtnBuscarCliente.Enabled = False
            btnSelFactura.Enabled = False
            cboTipoRelacionCFDI.Enabled = False
            '---NO SE MODIFICA EL GROUPBOX DEL DOMICILIO
            GroupBox1.Enabled = False

            cboSucursal.Enabled = False
            CboMoneda.Enabled = False
            txtTipoCambio.Enabled = False
            txtImporte.Enabled = True
            TxtImpIva.Enabled = False
        End If
        ' The detail frame is enabled only in modes 1 or 2. Its grid accepts edits only when that
        ' frame is enabled and chkDesglosarArticulos is checked. For example, in mode 2 with the
        ' box unchecked the frame is open but the grid stays read-only.
        FrameDetNC.Enabled = (AccionPedidoVenta = 1 Or AccionPedidoVenta = 2)
        GridDetNC.ReadOnly = Not FrameDetNC.Enabled OrElse Not chkDesglosarArticulos.Checked
    End Sub
    ''' <summary>
    ''' Locks the capture frames and makes the detail grid read-only, whatever the current mode is.
    ''' </summary>
    Private Sub DesActivaControles()

        FrameVenta.Enabled = False
        FrameDetNC.Enabled = False
        GridDetNC.ReadOnly = True

    End Sub
    ''' <summary>
    ''' Reloads the list through RellenaGrid using the current consultation filters.
    ''' </summary>
    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal. For example,
    ''' O'Brien becomes O''Brien. A Nothing value becomes an empty string through Convert.ToString.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function
    ''' <summary>
    ''' Builds a UNION ALL of two selects over CLI_EdoCta joined to Clientes. The first half returns
    ''' documents not in CAPTURA and applies the status and date filters. The second half returns
    ''' CAPTURA documents with no status combo or date filter. Both halves apply the vendor,
    ''' currency, client and branch filters and the two check boxes.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim Sql As String
        Dim Sq2 As String
        Dim ListaDocsFiltro As String
        Dim IdEmpresa As String = SqlTexto(Glb_Id_Empresa.Trim)

        ''Determinamos Filtros

        ListaDocsFiltro = ""
        ' Only one document type is listed at a time: chkNxA switches between NCRXANTICIPO and
        ' NCREDITO.
        If chkNxA.Checked = True Then
            ListaDocsFiltro = "NCRXANTICIPO"
        Else
            ListaDocsFiltro = "NCREDITO"
        End If


        Sq2 = " Select  * From "

        Sq2 = Sq2 & " ( Select  "
        Sq2 = Sq2 & " Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado,doc.id_Sucursal,cve_documento,coalesce(Doc.Referencia,'')Factura,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        Sq2 = Sq2 & " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.RFC,doc.id_vendedor,coalesce(doc.version_cfdi,'0') as version_cfdi ,"
        Sq2 = Sq2 & " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"
        Sq2 = Sq2 & " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        ' The cancellation key and reason come from subqueries on the same table, scoped by
        ' company. The related UUID comes from CLI_CFDI_Relacionados for relation type '04'.
        ' COALESCE turns a missing row into an empty string.
        Sq2 = Sq2 & " coalesce((select c_ClaveCancelacion  from CLI_EdoCta d where d.id_empresa='" & IdEmpresa & "' and d.cve_documento = doc.cve_documento ),'') as c_ClaveCancelacion,"
        Sq2 = Sq2 & " coalesce((select RazonCancelacion  from CLI_EdoCta d where d.id_empresa='" & IdEmpresa & "' and d.cve_documento = doc.cve_documento ),'') as RazonCancelacion,"
        Sq2 = Sq2 & " Coalesce((select uuid  from CLI_CFDI_Relacionados where c_TipoRelacion ='04' and Cve_Documento_Rel = doc.cve_documento ),'') as UUID_RelCANC,"
        Sq2 = Sq2 & " Doc.fum, Doc.id_usuario "


        Sq2 = Sq2 & " From CLI_EdoCta Doc   "
        Sq2 = Sq2 & " inner join  Clientes C on C.id_cliente=Doc.id_cliente  "



        Sq2 = Sq2 & " Where Doc.Id_Empresa ='" & IdEmpresa & "' AND Doc.CveTipoDocto = '" & ListaDocsFiltro & "'"

        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
            Sq2 = Sq2 & " And Doc.sEstatus       = '" & SqlTexto(Trim(CboEstatusConsulta.Text)) & "'"
        End If

        Sq2 = Sq2 & " And Doc.sEstatus       <> 'CAPTURA'"

        If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
            Sq2 = Sq2 & " And Doc.id_vendedor     = '" & SqlTexto(CboVendedorConsulta.SelectedValue.ToString.Trim) & "'"
        End If

        If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
            Sq2 = Sq2 & " And Doc.c_Moneda     = '" & SqlTexto(cboMonedaConsulta.SelectedValue) & "'"
        End If


        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            Sq2 = Sq2 & " And Doc.id_cliente     = '" & TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
        End If

        ' A SelectedValue other than 0 means a specific branch. The value compared with
        ' Id_sucursal is the combo's displayed text.
        If CboSucursalConsulta.SelectedValue <> 0 Then
            Sq2 = Sq2 & " And Doc.Id_sucursal   = '" & SqlTexto(CboSucursalConsulta.Text.Trim) & "'"
        End If

        ' Only one of these filters applies, in this order. Pending-stamp lists ACTUALIZAD
        ' documents with no UUID. Otherwise no-acuse lists CANCELADO documents with no
        ' cancellation acuse. Otherwise the date range covers whole days, from DpFechaIni at
        ' 00:00:00 to DpFechaFin at 23:59:59, in yyyy/MM/dd form.
        If chkFactPendTimbrar.Checked = True Then
            Sq2 = Sq2 & " AND  coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Doc.cve_documento ),'') =''"
            Sq2 = Sq2 & " AND Doc.sEstatus='ACTUALIZAD'"
        Else
            If chk_Fact_SinAcuse.Checked = True Then
                Sq2 = Sq2 & " AND coalesce((select cfdi_canc_acuse from CLI_EdoCta where cve_documento =  Doc.cve_documento ),'')  =''"
                Sq2 = Sq2 & " AND Doc.sEstatus='CANCELADO'"
            Else ''--Si no se activan otras Check's, entonces aplica filtro por fechas
                Sq2 = Sq2 & " And Doc.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
                Sq2 = Sq2 & " And Doc.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"
            End If
        End If

        ' The second half repeats the same column list so both selects line up for UNION ALL. It
        ' differs only in the status condition and in having no date range.
        Sq2 = Sq2 & " union all "
        Sq2 = Sq2 & " Select Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado,doc.id_Sucursal,cve_documento,coalesce(Doc.Referencia,'')Factura,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        Sq2 = Sq2 & " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.RFC,doc.id_vendedor,coalesce(doc.version_cfdi,'0') as version_cfdi ,"
        Sq2 = Sq2 & " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"
        Sq2 = Sq2 & " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        Sq2 = Sq2 & " coalesce((select c_ClaveCancelacion  from CLI_EdoCta d where d.id_empresa='" & IdEmpresa & "' and d.cve_documento = doc.cve_documento ),'') as c_ClaveCancelacion,"
        Sq2 = Sq2 & " coalesce((select RazonCancelacion  from CLI_EdoCta d where d.id_empresa='" & IdEmpresa & "' and d.cve_documento = doc.cve_documento ),'') as RazonCancelacion,"
        Sq2 = Sq2 & " Coalesce((select uuid  from CLI_CFDI_Relacionados where c_TipoRelacion ='04' and Cve_Documento_Rel = doc.cve_documento ),'') as UUID_RelCANC,"
        Sq2 = Sq2 & " Doc.fum, Doc.id_usuario "


        Sq2 = Sq2 & " From CLI_EdoCta Doc   "
        Sq2 = Sq2 & " inner join  Clientes C on C.id_cliente=Doc.id_cliente  "

        Sq2 = Sq2 & " Where Doc.Id_Empresa ='" & IdEmpresa & "' AND Doc.CveTipoDocto = '" & ListaDocsFiltro & "'"

        Sq2 = Sq2 & " And Doc.sEstatus       = 'CAPTURA'"

        If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
            Sq2 = Sq2 & " And Doc.id_vendedor     = '" & SqlTexto(CboVendedorConsulta.SelectedValue.ToString.Trim) & "'"
        End If

        If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
            Sq2 = Sq2 & " And Doc.c_Moneda     = '" & SqlTexto(cboMonedaConsulta.SelectedValue) & "'"
        End If

        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            Sq2 = Sq2 & " And Doc.id_cliente     = '" & TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
        End If

        If CboSucursalConsulta.SelectedValue <> 0 Then
            Sq2 = Sq2 & " And Doc.Id_sucursal   = '" & SqlTexto(CboSucursalConsulta.Text.Trim) & "'"
        End If

        ' These conditions require ACTUALIZAD or CANCELADO while this half requires CAPTURA. So
        ' with either box checked, the capture half returns no rows.
        If chkFactPendTimbrar.Checked = True Then
            Sq2 = Sq2 & " AND  coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Doc.Cve_Documento ),'') =''"
            Sq2 = Sq2 & " AND Doc.sEstatus='ACTUALIZAD'"
        Else
            If chk_Fact_SinAcuse.Checked = True Then
                Sq2 = Sq2 & " AND coalesce((select cfdi_canc_acuse from CLI_EdoCta where cve_documento = Doc.Cve_Documento ),'')  =''"
                Sq2 = Sq2 & " AND Doc.sEstatus='CANCELADO'"
            End If
        End If
        ' Wrapping the union in the derived table Xa lets one ORDER BY sort the combined rows: by
        ' type, date, branch, status, then client.
        Sq2 = Sq2 & ") Xa   Order By Xa.Tipo,Xa.Fecha Asc,Xa.ID_SUCURSAL,Xa.ESTATUS,  Xa.id_Cliente Asc "

        Sql = Sq2

        Return Sql

    End Function
End Class
