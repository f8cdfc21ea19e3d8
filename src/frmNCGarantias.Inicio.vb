' Manages the warranty credit-note window: it builds the detail table and grid formatting, fills
' the filter combos on load, and enables or disables buttons and capture fields as groups. It also
' sizes the tabs and grids to the form, and produces the consultation SQL from the current filter
' controls. On load, FormateaGrid runs before the combos are filled, and CrearDtDetalleArticulos
' runs before ResetTABS. Reset later clears the rows of dtDetalleNCRGarantias but keeps its
' columns. AccionNCRGarantias is shared form state that decides which tab ResetTABS shows.
Partial Public Class frmNCGarantias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up every column by its designer name, so renaming a grid column without updating this
    ''' list leaves the lookup returning Nothing and the style assignment throwing.
    ''' </summary>
    Private Sub FormateaGrid()

        ' Code and date columns are centered while money columns from ColSubtotal to ColImpIva are
        ' right-aligned so their figures line up.
        Grid.Columns("ColNCRGarantia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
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

        ' The five catalog-key columns of the article grid share a light cyan background that sets
        ' them apart from the other columns.
        GridArti.Columns("Colc_ClaveUnidad").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_ClaveProdServ").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Impuesto").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_TipoFactor").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Tasa").DefaultCellStyle.BackColor = Color.LightCyan

        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

    End Sub
    ''' <summary>
    ''' Defines the schema of the detail table and must run only once per table instance, because
    ''' adding a column name that already exists throws.
    ''' </summary>
    Public Sub CrearDtDetalleArticulos()

        dtDetalleNCRGarantias.Columns.Add("MovimientoFact", GetType(String))
        dtDetalleNCRGarantias.Columns.Add("MovimientoGarantia", GetType(String))
        dtDetalleNCRGarantias.Columns.Add("articulo", GetType(String))
        dtDetalleNCRGarantias.Columns.Add("renglon", GetType(Integer))
        dtDetalleNCRGarantias.Columns.Add("Descripcion", GetType(String))

        ' Quantities and c_Tasa are Decimal while prices, taxes, discounts and amounts are Double,
        ' so any arithmetic that mixes the two groups needs an explicit conversion.
        dtDetalleNCRGarantias.Columns.Add("CantFact", GetType(Decimal))
        dtDetalleNCRGarantias.Columns.Add("Cantidad", GetType(Decimal))

        dtDetalleNCRGarantias.Columns.Add("unidadvta", GetType(String))
        dtDetalleNCRGarantias.Columns.Add("preciovta", GetType(Double))

        dtDetalleNCRGarantias.Columns.Add("iva", GetType(Double))
        dtDetalleNCRGarantias.Columns.Add("impuestofact", GetType(Double))
        dtDetalleNCRGarantias.Columns.Add("impuesto", GetType(Double))

        dtDetalleNCRGarantias.Columns.Add("Porcdscto", GetType(Double))
        dtDetalleNCRGarantias.Columns.Add("dsctofact", GetType(Double))
        dtDetalleNCRGarantias.Columns.Add("dscto", GetType(Double))

        dtDetalleNCRGarantias.Columns.Add("importeFact", GetType(Double))
        dtDetalleNCRGarantias.Columns.Add("ImporteGarantia", GetType(Double))

        dtDetalleNCRGarantias.Columns.Add("subtotalFact", GetType(Double))
        dtDetalleNCRGarantias.Columns.Add("subtotal", GetType(Double))

        dtDetalleNCRGarantias.Columns.Add("c_ClaveUnidad", GetType(String))
        dtDetalleNCRGarantias.Columns.Add("c_ClaveProdServ", GetType(String))
        dtDetalleNCRGarantias.Columns.Add("c_Impuesto", GetType(String))
        dtDetalleNCRGarantias.Columns.Add("c_TipoFactor", GetType(String))
        dtDetalleNCRGarantias.Columns.Add("c_Tasa", GetType(Decimal))

    End Sub

    ''' <summary>
    ''' Returns the capture tab to an empty state for both the source invoice fields and the new
    ''' note fields, then leaves focus on the client box so entry starts there.
    ''' </summary>
    Private Sub Reset()


        TxtNombreCliente.Text = ""
        TxtConceptoFactura.Text = ""
        TxtCliente.Text = ""


        TxtRfcCliente.Text = ""
        txtEstatusCliente.Text = ""
        'limpiar datagredview de articulos y reiniciar valores
        dtDetalleNCRGarantias.Rows.Clear()
        txtFolioFactura.Text = ""
        txtSerieFactura.Text = ""
        TxtConceptoFactura.Text = ""

        ' Integer zero is assigned to Text and converted to the string "0" by implicit conversion.
        TxtTotArticulosFact.Text = 0
        TxtTotRenglonesFact.Text = 0
        TxtTotSubTotalFact.Text = 0
        TxtTotImpIvaFact.Text = 0
        txtTotDescuentosFact.Text = 0
        txtTotImporteFact.Text = 0
        dpFechaFactura.Text = "01/01/1999"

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
    ''' The combos are filled before their SelectedValue or SelectedIndex is set, and each index is
    ''' set only when the combo has items, so an empty list does not throw.
    ''' </summary>
    Private Sub frmNCGarantias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The profile check is case- and space-insensitive because of UCase and Trim.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

        VOficina.btnMostrar(cmdRefrescar)


        FormateaGrid()
        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")
        If CboVendedorConsulta.Items.Count > 0 Then CboVendedorConsulta.SelectedValue = 0

        ' Cause options come from an in-memory table rather than the database: id 0 displays
        ' REEMBOLSABLE and id 1 displays NO REEMBOLSABLE, and 0 is preselected.
        Dim dtCausa As DataTable = New DataTable("Temp")
        dtCausa.Columns.Add("Id", GetType(Integer))
        dtCausa.Columns.Add("Causa", GetType(String))
        dtCausa.Rows.Add(New Object() {0, "REEMBOLSABLE"})
        dtCausa.Rows.Add(New Object() {1, "NO REEMBOLSABLE"})
        Me.cboCausa.DataSource = dtCausa
        ' A column's Caption defaults to its name, so the display member resolves to Causa and the
        ' value member to Id.
        Me.cboCausa.DisplayMember = dtCausa.Columns(1).Caption.ToString()
        Me.cboCausa.ValueMember = dtCausa.Columns(0).Caption.ToString().Trim()
        cboCausa.SelectedValue = 0


        CboEstatusConsulta.SelectedIndex = 0
        CboTipoCreditoConsulta.SelectedIndex = 0
        If CboSucursalConsulta.Items.Count > 0 Then CboSucursalConsulta.SelectedIndex = 0
        cboMonedaConsulta.SelectedIndex = 0
        ' The detail schema is created here, once per form load, which keeps
        ' CrearDtDetalleArticulos from seeing existing columns.
        CrearDtDetalleArticulos()
        ResetTABS()

        iSelectTab = 0
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then NetFunciones.EvaluarAcciones(Me.Name, Me.cmdNuevo, Me.cmdModificar, Me.cmdConsultar, Me.cmdEliminar)

    End Sub

    ''' <summary>
    ''' Picks the starting tab from AccionNCRGarantias. Any of the four warranty actions opens the
    ''' capture tab, the client-consult value opens the consult tab, and any other value leaves the
    ''' current tab; Exit Sub stops after the first match.
    ''' </summary>
    Public Sub ResetTABS()

        If AccionNCRGarantias = evTipoAccionNCRGarantias.ConsultaNCRGarantias Or AccionNCRGarantias = evTipoAccionNCRGarantias.NuevaNCRGarantias Or AccionNCRGarantias = evTipoAccionNCRGarantias.NCRGarantias_Mod Or AccionNCRGarantias = evTipoAccionNCRGarantias.NCRGarantias_Eli Then
            'tab de captura
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)
            Exit Sub
        End If

        If AccionNCRGarantias = evTipoAccionClientes.ConClientes_con Then
            'tab de consulta
            iSelectTab = 1
            SSTab.SelectTab(TabConsulta)
            Exit Sub
        End If

    End Sub
    Private Sub frmNCGarantias_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Any error in a resize step moves on to the next statement, so one failed height
        ' assignment does not stop the rest.
        On Error Resume Next

        ' Heights cascade from the form. For example, a 700-pixel form with a 100-pixel action
        ' frame gives the tab 560; a 120-pixel consult frame then leaves Grid 400, and GridArti
        ' gets 500.
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
        GridArti.Height = SSTab.Height - 60

    End Sub

    ''' <summary>
    ''' Enables the seven toolbar buttons; DesActivaAcciones disables the same seven, so the two are
    ''' meant to be used as a pair.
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
    ''' Accept and cancel are toggled together, apart from the toolbar buttons.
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
    ''' Only the client, date and concept inputs are toggled; the invoice fields are not touched
    ''' here.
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

    Private Sub CmdRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click

        RellenaGrid()
    End Sub


    ''' <summary>
    ''' Returns the consult query as a string built from fixed text plus clauses appended for each
    ''' active filter; quotes in combo text are doubled before they are embedded.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim SqlCad As String
        Dim Sqlcad2 As String

        Sqlcad2 = ""


        Sqlcad2 = Sqlcad2 & " Select Coalesce(Vta.TempAccion,'') as Accion,Coalesce(Vta.TempAutorizado,'') as Autorizado, Vta.TipoGarantia, Vta.id_Sucursal,"
        Sqlcad2 = Sqlcad2 & " Movimiento,   pedido_mov,  cotizacion,               "
        Sqlcad2 = Sqlcad2 & " Folio,                    "

        Sqlcad2 = Sqlcad2 & " Vta.Fecha,                "

        ' Each policy subquery must yield at most one distinct value per movement, because it is
        ' used as a scalar column; Coalesce turns no match into an empty string.
        Sqlcad2 = Sqlcad2 & " coalesce((Select distinct(Poliza) From FacturasDet Where Movimiento=Vta.Movimiento ),'')  as Poliza, "
        Sqlcad2 = Sqlcad2 & " coalesce((Select distinct(CPoliza) From FacturasDet Where Movimiento=Vta.Movimiento ),'')  as CPoliza, "

        Sqlcad2 = Sqlcad2 & " Vta.Id_Cliente,              "
        Sqlcad2 = Sqlcad2 & " C.NOMBRE as NombreCliente,C.RFC,"
        Sqlcad2 = Sqlcad2 & " Concepto,                 "
        Sqlcad2 = Sqlcad2 & " Renglones,                "
        Sqlcad2 = Sqlcad2 & " Cantidad,                   "
        Sqlcad2 = Sqlcad2 & " SubTotal,                 "
        Sqlcad2 = Sqlcad2 & " impuestoart,                   "
        Sqlcad2 = Sqlcad2 & " Descuentoart,                "
        Sqlcad2 = Sqlcad2 & " neto,    Moneda,TCambio,     "
        Sqlcad2 = Sqlcad2 & " COALESCE((SELECT tipo +' '+ subtipo  FROM CLI_TipoDoctos T WHERE T.CveTipoDocto=Vta.CveTipoDocto),'') TipoDocto,"
        Sqlcad2 = Sqlcad2 & " TipoCredito,              "
        Sqlcad2 = Sqlcad2 & " Vta.Estatus,              "

        ' Stamp and cancellation data are matched by a document key formed from the movement
        ' concatenated with the client id.
        Sqlcad2 = Sqlcad2 & " Coalesce((select coalesce(cfdi_uuid,'')  from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ),'') as cfdi_uuid,"
        Sqlcad2 = Sqlcad2 & " Coalesce((select coalesce(cfdi_canc_acuse,'')  from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ),'') as cfdi_canc_acuse,"

        Sqlcad2 = Sqlcad2 & " Vta.fum,                  "
        Sqlcad2 = Sqlcad2 & " Vta.id_usuario,            "
        Sqlcad2 = Sqlcad2 & " coalesce(vta.Refacturacion,0) causa "

        ' Joins invoices to clients by id and keeps only documents of type GARANTIA that belong to
        ' the current company.
        Sqlcad2 = Sqlcad2 & " From Facturas Vta, Clientes C     "
        Sqlcad2 = Sqlcad2 & " Where Vta.Id_Cliente = C.Id_Cliente     AND Vta.TipoDocto='GARANTIA'    "
        Sqlcad2 = Sqlcad2 & " And Vta.Id_Empresa ='" & Glb_Id_Empresa.Trim & "' "

        ' A selected value of 0 skips the branch filter; otherwise the combo's displayed text is
        ' compared with the branch id.
        If CboSucursalConsulta.SelectedValue <> 0 Then
            Sqlcad2 = Sqlcad2 & " And Vta.Id_sucursal   = '" & CboSucursalConsulta.Text.Trim.Replace("'", "''") & "'"
        End If

        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then  'Estatus
            Sqlcad2 = Sqlcad2 & " And Vta.Estatus       = '" & Trim(CboEstatusConsulta.Text).Replace("'", "''") & "'"
        End If

        If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then  'VENDEDOR
            Sqlcad2 = Sqlcad2 & " And Vta.id_vendedor     = '" & CboVendedorConsulta.SelectedValue.ToString.Trim.Replace("'", "''") & "'"
        End If

        If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
            Sqlcad2 = Sqlcad2 & " And Vta.MONEDA     = '" & cboMonedaConsulta.Text.Trim.Replace("'", "''") & "'"
        End If

        ' The pending-stamp box takes precedence over the no-acknowledgement box, and either one
        ' replaces the date range, so those searches cover every date.
        If chkDevPendTimbrar.Checked Then
            Sqlcad2 = Sqlcad2 & " AND (select coalesce(cfdi_uuid,'')  from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ) =''"
            Sqlcad2 = Sqlcad2 & " AND Vta.Estatus='ACTUALIZAD'"
        ElseIf chk_Dev_SinAcuse.Checked Then
            Sqlcad2 = Sqlcad2 & " AND (select coalesce(cfdi_canc_acuse,'')  from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ) =''"
            Sqlcad2 = Sqlcad2 & " AND Vta.Estatus='CANCELADO'"
        Else
            ' Dates are written as yyyy/MM/dd with the times of day appended, so the range covers
            ' whole days from the start date to the end date.
            Sqlcad2 = Sqlcad2 & " And Vta.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00.000'"
            Sqlcad2 = Sqlcad2 & " And Vta.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59.000'"
        End If

        ' A type filter is added only when exactly one of the two boxes is checked; with both or
        ' neither checked, RE and NR rows both appear.
        If chkRE.Checked And chkNR.Checked = False Then
            Sqlcad2 = Sqlcad2 & " And Vta.TipoGarantia ='RE'"
        End If

        If chkNR.Checked And chkRE.Checked = False Then
            Sqlcad2 = Sqlcad2 & " And Vta.TipoGarantia ='NR'"
        End If

        ' Rows are ordered by date and then by client id.
        Sqlcad2 = Sqlcad2 & " Order By Fecha Asc , Vta.id_Cliente Asc "

        SqlCad = Sqlcad2

        Return SqlCad

    End Function

End Class
