' Sets up and drives the returns form. On load it formats both grids, fills the query and SAT
' catalog combos, builds the in-memory detail table and picks the starting tab from
' AccionDevoluciones. Small helpers switch the command buttons, the accept/cancel pair and the
' capture fields on or off, and Reset blanks or zeroes every capture and total field. The refresh
' button reloads the query grid through RellenaGrid, and EstableceSql turns the current filter
' controls into the query text. CrearDtDetalleArticulos must run once before dtDetalleDevolucion
' is used; Reset later empties its rows but keeps its columns.
Imports CrystalDecisions.CrystalReports.Engine



Imports ThoughtWorks.QRCode.Codec
Imports System.Math

Partial Public Class frmDevoluciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Centers the identifier, date and status columns and right-aligns the money columns of the
    ''' query grid. The strings must match the designer's column names, or the lookup yields no
    ''' column and the style assignment fails.
    ''' </summary>
    Private Sub FormateaGrid()
        Grid.Columns("ColDevo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFact").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColRenglones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColSubtotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColDescuento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColPedida").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImpIva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColEstatus").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Shades the CFDI catalog columns of the article grid so they stand out from the other
        ' columns.
        GridArti.Columns("Colc_ClaveUnidad").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_ClaveProdServ").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Impuesto").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_TipoFactor").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Tasa").DefaultCellStyle.BackColor = Color.LightCyan
        ' The font change reaches only the query grid; GridArti keeps its own font.
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub
    ''' <summary>
    ''' Defines the schema of dtDetalleDevolucion. It runs once from Load, because adding the same
    ''' column names a second time makes DataTable raise a duplicate-name error. Quantities and
    ''' c_Tasa are Decimal while prices, taxes, discounts and amounts are Double, so arithmetic that
    ''' mixes them needs explicit conversion.
    ''' </summary>
    Public Sub CrearDtDetalleArticulos()
        dtDetalleDevolucion.Columns.Add("MovimientoFact", GetType(String))
        dtDetalleDevolucion.Columns.Add("MovimientoDevo", GetType(String))
        dtDetalleDevolucion.Columns.Add("articulo", GetType(String))
        dtDetalleDevolucion.Columns.Add("renglon", GetType(Integer))
        dtDetalleDevolucion.Columns.Add("Descripcion", GetType(String))
        dtDetalleDevolucion.Columns.Add("CantFact", GetType(Decimal))
        dtDetalleDevolucion.Columns.Add("Cantidad", GetType(Decimal))
        dtDetalleDevolucion.Columns.Add("unidadvta", GetType(String))
        dtDetalleDevolucion.Columns.Add("preciovta", GetType(Double))
        dtDetalleDevolucion.Columns.Add("iva", GetType(Double))
        dtDetalleDevolucion.Columns.Add("impuestofact", GetType(Double))
        dtDetalleDevolucion.Columns.Add("impuesto", GetType(Double))
        dtDetalleDevolucion.Columns.Add("Porcdscto", GetType(Double))
        dtDetalleDevolucion.Columns.Add("dsctofact", GetType(Double))
        dtDetalleDevolucion.Columns.Add("dscto", GetType(Double))
        dtDetalleDevolucion.Columns.Add("importeFact", GetType(Double))
        dtDetalleDevolucion.Columns.Add("ImporteDevo", GetType(Double))
        dtDetalleDevolucion.Columns.Add("subtotalFact", GetType(Double))
        dtDetalleDevolucion.Columns.Add("subtotal", GetType(Double))
        'Campos CFDI 3.3
        dtDetalleDevolucion.Columns.Add("c_ClaveUnidad", GetType(String))
        dtDetalleDevolucion.Columns.Add("c_ClaveProdServ", GetType(String))
        dtDetalleDevolucion.Columns.Add("c_Impuesto", GetType(String))
        dtDetalleDevolucion.Columns.Add("c_TipoFactor", GetType(String))
        dtDetalleDevolucion.Columns.Add("c_Tasa", GetType(Decimal))

    End Sub
    ''' <summary>
    ''' Returns the capture side to an empty state. Invoice and return text fields become blank,
    ''' totals become zero, and the date becomes today. Focus ends on the client box, so entry
    ''' starts there.
    ''' </summary>
    Private Sub Reset()

        TxtNombreCliente.Text = ""
        TxtConceptoFactura.Text = ""

        TxtCliente.Text = ""
        TxtRfcCliente.Text = ""
        txtEstatusCliente.Text = ""

        ' Rows.Clear drops the detail lines but keeps the columns, so CrearDtDetalleArticulos does
        ' not have to run again.
        dtDetalleDevolucion.Rows.Clear()

        txtFolioFactura.Text = ""
        txtSerieFactura.Text = ""
        TxtConceptoFactura.Text = ""
        ' The numeric 0 is converted implicitly to the text "0" when it is assigned to the Text
        ' property.
        TxtTotArticulosFact.Text = 0
        TxtTotRenglonesFact.Text = 0
        TxtTotSubTotalFact.Text = 0
        TxtTotImpIvaFact.Text = 0
        txtTotDescuentosFact.Text = 0
        txtTotImporteFact.Text = 0

        txtFolio.Text = ""
        txtSerie.Text = ""
        TxtConcepto.Text = ""
        TxtTotArticulos.Text = 0
        TxtTotRenglones.Text = 0
        TxtTotSubTotal.Text = 0
        TxtTotImpIva.Text = 0
        txtTotDescuentos.Text = 0
        txtTotImporte.Text = 0

        DpFecha.Value = Date.Today

        TxtCliente.Focus()
    End Sub
    ''' <summary>
    ''' Load order matters here. The grids are formatted and the combos filled before the detail
    ''' table and the tab choice are set. Only a trimmed, case-insensitive "INCLUYENTE" profile
    ''' passes the form name and the four main buttons to NetFunciones.EvaluarAcciones.
    ''' </summary>
    Private Sub frmDevoluciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If
        VOficina.btnMostrar(cmdRefrescar)

        FormateaGrid()
        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")
        If CboVendedorConsulta.Items.Count > 0 Then
            ' Once vendors are loaded, this selects the entry whose value is 0. The first entry of
            ' the status and credit-type combos is selected next.
            CboVendedorConsulta.SelectedValue = 0
        End If
        CboEstatusConsulta.SelectedIndex = 0
        CboTipoCreditoConsulta.SelectedIndex = 0

        'Carga Detalle Articulos
        CrearDtDetalleArticulos()

        'Carga catálogos SAT
        pubRellenarCboCatalogos(cboTipoRelacionCFDI, "TIPO_RELACION_CFDI_DEVO", False)
        pubRellenarCboCatalogos(cboMonedaConsulta, "MONEDA", True)

        ' ResetTABS sets iSelectTab to 1 when it switches tabs, and the next line puts it back to
        ' 0.
        ResetTABS()
        iSelectTab = 0

        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

    End Sub


    ''' <summary>
    ''' Action codes 1 to 4 open the capture tab. Otherwise the query tab opens only when
    ''' AccionDevoluciones is 0, and any other value leaves the current tab as it is.
    ''' </summary>
    Public Sub ResetTABS()
        If AccionDevoluciones = 1 Or AccionDevoluciones = 2 Or AccionDevoluciones = 3 Or AccionDevoluciones = 4 Then
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)
        ElseIf AccionDevoluciones = 0 Then
            iSelectTab = 1
            SSTab.SelectTab(TabConsulta)
        End If

    End Sub
    ''' <summary>
    ''' Stacks the tab control and the grids into the form's height. For example, a 600-high form
    ''' with an 80-high action frame gives SSTab 480, then Grid 480−120−40=320 when the query frame
    ''' is 120, and GridArti 420. On Error Resume Next skips any assignment that fails and continues
    ''' with the next line.
    ''' </summary>
    Private Sub frmPedidosVentas_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
        GridArti.Height = SSTab.Height - 60
    End Sub

    ''' <summary>
    ''' Enables all seven toolbar commands at once, including refresh, report and Excel export.
    ''' DesActivaAcciones disables the same set.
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
    ''' Accept and cancel are enabled as a pair. Together with DesActivaOpciones they form the
    ''' switch between browsing and confirming an edit.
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
    ''' Only the client, date and concept fields are toggled; the other capture controls keep their
    ''' state.
    ''' </summary>
    Private Sub ActivaControles()
        TxtCliente.Enabled = True
        DpFecha.Enabled = True
        TxtConcepto.Enabled = True
    End Sub

    Private Sub DesActivaControles()
        TxtCliente.Enabled = False
        DpFecha.Enabled = False
        TxtConcepto.Enabled = False
    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub
    ''' <summary>
    ''' Builds the query text for return documents: Facturas rows whose TipoDocto is DEVOLUCION,
    ''' joined to Clientes and limited to Glb_Id_Empresa. Coalesced scalar subqueries pull the
    ''' policy numbers, the CFDI UUID, the cancellation acknowledgment and the cancellation key and
    ''' reason. Any filter left at its "all" value adds no clause.
    ''' </summary>
    Private Function EstableceSql() As String

        Dim Sql As String = ""

        Sql = Sql & " Select Coalesce(Vta.TempAccion,'') as Accion,Coalesce(Vta.TempAutorizado,'') as Autorizado,id_Sucursal,     "
        Sql = Sql & " Movimiento,   pedido_mov,  cotizacion,               "
        Sql = Sql & " Folio,                    "
        Sql = Sql & " Vta.Fecha,                "
        ' Coalesce makes a return with no FacturasDet rows show an empty Poliza instead of NULL.
        Sql = Sql & " coalesce((Select distinct(Poliza) From FacturasDet d Where d.id_empresa =Vta.id_empresa and d.Movimiento=Vta.Movimiento ),'')  as Poliza, "
        Sql = Sql & " coalesce((Select distinct(CPoliza) From FacturasDet d Where d.id_empresa =Vta.id_empresa and d.Movimiento=Vta.Movimiento ),'')  as CPoliza, "
        Sql = Sql & " Vta.Id_Cliente,              "
        Sql = Sql & " C.NOMBRE as NombreCliente,C.RFC,"
        Sql = Sql & " Concepto,                 "
        Sql = Sql & " Renglones,                "
        Sql = Sql & " Cantidad,                   "
        Sql = Sql & " SubTotal,                 "
        Sql = Sql & " impuestoart,                   "
        Sql = Sql & " Descuentoart,                "
        Sql = Sql & " neto,    Moneda,TCambio,     "
        Sql = Sql & " TipoDocto,                "
        Sql = Sql & " TipoCredito,              "
        Sql = Sql & " Vta.Estatus,              "

        ' CLI_EdoCta keys a document as movimiento followed by id_cliente. For example, movimiento
        ' "D0001" and client "C10" match cve_documento "D0001C10".
        Sql = Sql & " coalesce((select cfdi_uuid from CLI_EdoCta d Where d.id_empresa =Vta.id_empresa and d.cve_documento = Vta.movimiento + Vta.id_cliente ),'')  as cfdi_uuid,"
        Sql = Sql & " coalesce((select cfdi_canc_acuse  from CLI_EdoCta d Where d.id_empresa =Vta.id_empresa and d.cve_documento = Vta.movimiento + Vta.id_cliente ),'') as cfdi_canc_acuse,"
        Sql = Sql & " Vta.fum,                  "
        Sql = Sql & " Vta.id_usuario,            "
        Sql = Sql & " coalesce(vta.Refacturacion,0) causa, "

        Sql = Sql & " coalesce((select c_ClaveCancelacion  from CLI_EdoCta d where d.id_empresa='" & Glb_Id_Empresa.Trim & "' and d.cve_documento = vta.movimiento + vta.id_cliente ),'') as c_ClaveCancelacion,"
        Sql = Sql & " coalesce((select RazonCancelacion  from CLI_EdoCta d where d.id_empresa='" & Glb_Id_Empresa.Trim & "' and d.cve_documento = vta.movimiento + vta.id_cliente ),'') as RazonCancelacion,"
        ' UUID_RelCANC comes from a CLI_CFDI_Relacionados row with relation type '04' whose
        ' related document key equals this return's key.
        Sql = Sql & " Coalesce((select uuid  from CLI_CFDI_Relacionados where c_TipoRelacion ='04' and Cve_Documento_Rel = vta.movimiento + vta.id_cliente),'') as UUID_RelCANC "

        Sql = Sql & " From Facturas Vta      "
        Sql = Sql & " Inner join Clientes C on  Vta.Id_Cliente=C.Id_Cliente "
        Sql = Sql & " Where Vta.Id_Empresa ='" & Glb_Id_Empresa.Trim & "' "
        Sql = Sql & " and Vta.Id_Cliente = C.Id_Cliente     AND Vta.TipoDocto='DEVOLUCION'    "
        ' A branch value other than 0 adds a filter. The comparison uses the combo's display text,
        ' and single quotes are doubled so the SQL literal stays intact.
        If CboSucursalConsulta.SelectedValue <> 0 Then
            Sql = Sql & " And Vta.Id_sucursal   = '" & CboSucursalConsulta.Text.Trim.Replace("'", "''") & "'"
        End If

        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
            Sql = Sql & " And Vta.Estatus       = '" & Trim(CboEstatusConsulta.Text).Replace("'", "''") & "'"
        End If

        If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
            Sql = Sql & " And Vta.id_vendedor     = '" & CboVendedorConsulta.SelectedValue.ToString.Trim.Replace("'", "''") & "'"
        End If


        If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
            Sql = Sql & " And Vta.c_MONEDA     = '" & cboMonedaConsulta.SelectedValue & "'"
        End If

        ' The two checkboxes replace the date range. Pending-to-stamp (ACTUALIZAD with an empty
        ' UUID) wins over no-acknowledgment (CANCELADO with an empty acuse) when both are checked.
        If chkDevPendTimbrar.Checked = True Then
            Sql = Sql & " AND (select coalesce(cfdi_uuid,'')  from CLI_EdoCta d Where d.id_empresa =Vta.id_empresa and d.cve_documento = Vta.movimiento + Vta.id_cliente ) =''"
            Sql = Sql & " AND Vta.Estatus='ACTUALIZAD'"
        ElseIf chk_Dev_SinAcuse.Checked = True Then
            Sql = Sql & " AND (select coalesce(cfdi_canc_acuse,'')  from CLI_EdoCta d Where d.id_empresa =Vta.id_empresa and d.cve_documento = Vta.movimiento + Vta.id_cliente ) =''"
            Sql = Sql & " AND Vta.Estatus='CANCELADO'"
        Else
            ' The range covers whole days, from 00:00:00 of the start date through 23:59:59 of the
            ' end date, with dates written as yyyy/MM/dd.
            Sql = Sql & " And Vta.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00.000'"
            Sql = Sql & " And Vta.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59.000'"
        End If

        ' The Refacturacion filter applies only when exactly one of the two boxes is checked.
        ' Checking both or neither shows both kinds.
        If chkPorDevolucion.Checked = True And chkDevolucionRefact.Checked = False Then
            Sql = Sql & " And Vta.Refacturacion =0"
        End If

        If chkDevolucionRefact.Checked = True And chkPorDevolucion.Checked = False Then
            Sql = Sql & " And Vta.Refacturacion =1"
        End If

        ' A non-blank client box restricts the result to that exact client id.
        If Len(Trim(TxtClienteConsulta.Text)) > 0 Then
            Sql = Sql & " And C.Id_Cliente ='" & TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
        End If

        ' Results come back oldest first, and rows with the same date are ordered by client.
        Sql = Sql & " Order By Fecha Asc , Vta.id_Cliente Asc "
        Return Sql
    End Function

End Class
