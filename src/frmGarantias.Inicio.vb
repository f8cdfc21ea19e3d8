' Supports the screen for workshop warranty documents (Facturas rows with TipoDocto
' 'GTIA_TALLER'). It lays out the grids, builds the in-memory detail tables, and returns the
' header and article fields to their defaults. It also switches buttons and editable controls by
' the current action, and builds the SQL that fills the consultation grid from the filter
' controls. The load handler sets the required order: it formats the grids, fills the combos while
' iOpcCbos is 0, raises the flag to 1, then creates the DataTable columns once. Reset,
' ActivaControles and EstableceSql all read the form-level tables and flags that this load
' prepares.
Imports System.Data.SqlClient
Imports eNetComunClases
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmGarantias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets column alignment by designer column name: identifiers, dates, counts and status are
    ''' centred, and money columns are right-aligned. Every name used here must match a column
    ''' defined on Grid or GridArti.
    ''' </summary>
    Private Sub FormateaGrid()
        Grid.Columns("ColVenta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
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

        ' Tints the SAT/CFDI tax key columns of the article grid so they stand out from the priced
        ' columns.
        GridArti.Columns("Colc_ClaveUnidad").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_ClaveProdServ").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Impuesto").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_TipoFactor").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Tasa").DefaultCellStyle.BackColor = Color.LightCyan

        ' The font is applied to Grid only; GridArti keeps its designer font.
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25F, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Adds the same 29 columns, with the same names and types, to dtDetallePedidoVta and
    ''' dtDetallePedidoVtaTempo, so a column added to one must also be added to the other.
    ''' DataTable.Columns.Add throws on a duplicate name, so this must run only once; the load
    ''' handler is where it is called.
    ''' </summary>
    Public Sub CrearDtDetalleArticulos()
        dtDetallePedidoVta.Columns.Add("Movimiento", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("Division", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("Depto", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("Familia", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("Inventariable", GetType(System.Int32))
        dtDetallePedidoVta.Columns.Add("SobrePedido", GetType(System.Int32))
        dtDetallePedidoVta.Columns.Add("Porc_Sobre_Pedido", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("CodigoArticulo", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("Descripcion", GetType(System.String))
        ' cantidad and Disponible are Decimal, while the price and amount columns are Double, so
        ' arithmetic mixing them needs conversion.
        dtDetallePedidoVta.Columns.Add("cantidad", GetType(System.Decimal))
        dtDetallePedidoVta.Columns.Add("Disponible", GetType(System.Decimal))
        dtDetallePedidoVta.Columns.Add("unidadvta", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("preciovta", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("iva", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("impiva", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("importe", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("porcdscto", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("dscto", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("subtotal", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("id_precio", GetType(System.Int32))
        dtDetallePedidoVta.Columns.Add("preciolista", GetType(System.Double))
        dtDetallePedidoVta.Columns.Add("id_empleado", GetType(System.Int32))
        dtDetallePedidoVta.Columns.Add("PedidoTaller", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("costo", GetType(System.Double)) 'Costo del producto
        dtDetallePedidoVta.Columns.Add("c_ClaveUnidad", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("c_ClaveProdServ", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("c_Impuesto", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("c_TipoFactor", GetType(System.String))
        dtDetallePedidoVta.Columns.Add("c_Tasa", GetType(System.Decimal))

        dtDetallePedidoVtaTempo.Columns.Add("Movimiento", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("Division", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("Depto", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("Familia", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("Inventariable", GetType(System.Int32))
        dtDetallePedidoVtaTempo.Columns.Add("SobrePedido", GetType(System.Int32))
        dtDetallePedidoVtaTempo.Columns.Add("Porc_Sobre_Pedido", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("CodigoArticulo", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("Descripcion", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("cantidad", GetType(System.Decimal))
        dtDetallePedidoVtaTempo.Columns.Add("Disponible", GetType(System.Decimal))
        dtDetallePedidoVtaTempo.Columns.Add("unidadvta", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("preciovta", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("iva", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("impiva", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("importe", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("porcdscto", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("dscto", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("subtotal", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("id_precio", GetType(System.Int32))
        dtDetallePedidoVtaTempo.Columns.Add("preciolista", GetType(System.Double))
        dtDetallePedidoVtaTempo.Columns.Add("id_empleado", GetType(System.Int32))
        dtDetallePedidoVtaTempo.Columns.Add("PedidoTaller", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("costo", GetType(System.Double)) 'Costo del producto
        dtDetallePedidoVtaTempo.Columns.Add("c_ClaveUnidad", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("c_ClaveProdServ", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("c_Impuesto", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("c_TipoFactor", GetType(System.String))
        dtDetallePedidoVtaTempo.Columns.Add("c_Tasa", GetType(System.Decimal))

        ' Each dtRelCfdi row links a document key to a related document key and that document's
        ' fiscal UUID.
        dtRelCfdi.Columns.Add("Cve_Documento", GetType(System.String))
        dtRelCfdi.Columns.Add("Cve_Documento_Rel", GetType(System.String))
        dtRelCfdi.Columns.Add("UUID_Rel", GetType(System.String))

    End Sub

    ''' <summary>
    ''' Puts the header back to new-document defaults: today's date, empty customer data, a zero
    ''' plazo, exchange rate 1 with MXN, and default payment and usage keys. It then clears the rows
    ''' of the credit and detail tables but keeps their columns.
    ''' </summary>
    Private Sub Reset()

        DpFecha.Value = Date.Today
        iCambiaCliente = 0
        TxtNombreCliente.Text = ""
        TxtConcepto.Text = ""
        TxtCliente.Text = ""
        TxtRfcCliente.Text = ""
        txtEstatusCliente.Text = ""
        ' The Integer 0 is converted to the text "0" by assignment to Text.
        txtPlazo.Text = 0
        CmbTipoVenta.SelectedIndex = 0
        TxtSubTotal.Text = FormatCurrency(0, 2)
        TxtImpIva.Text = FormatCurrency(0, 2)
        TxtImporte.Text = FormatCurrency(0, 2)
        TxtDescuento.Text = FormatCurrency(0, 2)
        txtObservaciones.Text = ""
        txtOC.Text = ""
        txtDirCli.Text = ""
        txtEntreCallesCli.Text = ""
        txtColoniaCli.Text = ""
        txtNumDirCli.Text = ""
        txtCPCli.Text = ""
        txtCiudadCli.Text = ""
        CmbEstadocli.Text = ""
        CboPaisCli.Text = ""
        txtCtaBancaria.Text = ""
        txtTipoCambio.Text = FormatCurrency(1, 2)
        txtFolio.Text = ""
        txtSerie.Text = ""
        TxtLimiteCreditoCliente.Text = FormatCurrency(0, 2)
        TxtSaldoCliente.Text = FormatCurrency(0, 2)
        txtSaldoDisponible.Text = FormatCurrency(0, 2)

        ' Focus goes to the customer code box, so data entry starts with the customer.
        TxtCliente.Focus()
        gBoxDomicilio.Visible = False
        iOpGpoCredito = 0
        iPrecioxCliente = 0
        iPlazo = 0
        iOpcEx1 = 1
        ' Rows.Clear keeps the column schema built by CrearDtDetalleArticulos, so the tables stay
        ' ready for new rows.
        dtDatosCredido.Rows.Clear()
        dtDetallePedidoVta.Rows.Clear()
        dtDetallePedidoVtaTempo.Rows.Clear()
        ' These SelectedValue assignments only match once the load handler has filled the catalog
        ' combos with their key values.
        CboMoneda.SelectedValue = "MXN"
        CboMetodoPago.SelectedValue = "PUE"
        CboFormaPago.SelectedValue = "99"
        cboUsoCfdi.SelectedValue = "P01"
        ' resetArticulo runs last and sets TxtSubTotal, TxtImpIva, TxtImporte and TxtDescuento to
        ' empty text, so these four boxes end blank rather than showing the formatted zero set
        ' above.
        resetArticulo()

    End Sub

    ''' <summary>
    ''' Clears the article capture area for the next line. It unbinds the sales-unit combo, hides
    ''' the employee selector, clears the authorization status and the over-order check, and resets
    ''' the quantity to 1.
    ''' </summary>
    Public Sub resetArticulo()
        TxtCodigoArticulo.Text = ""
        txtCantidad.Text = 1
        TxtNombreArticulo.Text = ""
        CboUnidadVta.DataSource = Nothing
        TxtExistencia.Text = ""
        TxtPrecio.Text = ""
        TxtSubTotal.Text = ""
        CboTipoFactorArt.Text = ""
        TxtImpIva.Text = ""
        txtPorcDescuento.Text = ""
        TxtDescuento.Text = ""
        TxtImporte.Text = ""
        cboEmpleado.Visible = False
        lblEmpleado.Visible = False
        sEstatusAutorizacion = 0
        chkSobrePedido.Checked = False
        ' This second assignment wins, so the discount percentage ends as "0", not empty.
        txtPorcDescuento.Text = 0
        txtCveProdServ.Text = ""
    End Sub

    ''' <summary>
    ''' Loads the screen in this order: permission check, grid formatting, combos that depend on
    ''' iOpcCbos, creation of the detail table schemas, then the machinery and fiscal catalog
    ''' combos.
    ''' </summary>
    Private Sub frmSGE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Runs EvaluarAcciones for the "INCLUYENTE" profile both here and at the end of the
        ' handler, so the button states it sets are applied again after all combos are filled.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

        btnMostrar(cmdRefrescar)
        FormateaGrid()

        ' iOpcCbos stays 0 while the branch and vendor combos are filled and given their first
        ' selection, and is set to 1 before the later combos are loaded.
        iOpcCbos = 0
        pubRellenarCboSucursales(Me.CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        pubRellenarCboSucursales(Me.cboSucursal, False, Glb_TipoSucursales_Clientes)
        pubRellenarCboVendedores(Me.CboVendedorConsulta, True, "", "")
        CargaEmpleadosTaller(Me.cboEmpleado, False, "Mecanico")
        pubRellenarCboTipoFleteImportacion(Me.CboTipoFletePedido)

        If cboEmpleado.Items.Count > 0 Then cboEmpleado.SelectedIndex = 0
        ' Picks the vendor entry whose value is 0, but only if the fill produced any items.
        If Me.CboVendedorConsulta.Items.Count > 0 Then Me.CboVendedorConsulta.SelectedValue = 0
        Me.CboEstatusConsulta.SelectedIndex = 0
        Me.CboTipoCreditoConsulta.SelectedIndex = 0
        If Me.CboSucursalConsulta.Items.Count > 0 Then Me.CboSucursalConsulta.SelectedIndex = 0

        If Me.cboSucursal.Items.Count > 0 Then Me.cboSucursal.SelectedIndex = 0

        iOpcCbos = 1
        ' This is the single call that builds the detail table columns; Reset and the grids depend
        ' on those columns existing.
        CrearDtDetalleArticulos()

        CargaMarcasMaquinaria(CboMarca, False)
        CboTipoServicio.SelectedIndex = 0
        CargaTiposMaquinaria(Me.CboTipoMaquinaria, False)
        ' Models are loaded for the currently selected machine type and brand, so this call must
        ' follow the two combo loads above it.
        CargaModelosMaquinaria(Me.CboModelo, CboTipoMaquinaria.SelectedValue, CboMarca.SelectedValue, False)
        Conexiones.CargaServiciosMttoTaller(Me.cboServicio, False)

        pubRellenarCboCatalogos(Me.CboMetodoPago, "METODOPAGO", False)
        pubRellenarCboCatalogos(Me.CboFormaPago, "FORMAPAGO", False)
        pubRellenarCboCatalogos(Me.CboMoneda, "MONEDA", False)
        pubRellenarCboCatalogos(Me.cboMonedaConsulta, "MONEDA", True)
        pubRellenarCboCatalogos(Me.CboImpuestoArt, "IMPUESTOS_TRASLADOS", False)
        pubRellenarCboCatalogos(Me.CboTipoFactorArt, "TIPOFACTOR", False)
        pubRellenarCboCatalogos(Me.CboTasaImpArt, "TASA_IVA", False)
        ' The CFDI usage combo is filled from the "USO_CFDI_PMORAL" catalog; Reset later selects
        ' "P01" from it.
        pubRellenarCboCatalogos(Me.cboUsoCfdi, "USO_CFDI_PMORAL", False)
        pubRellenarCboCatalogos(Me.CboPaisCli, "PAIS", False)
        pubRellenarCboCatalogos(Me.cboTipoRelacionCFDI, "TIPO_RELACION_CFDI_FACT", False)

        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

    End Sub

    ''' <summary>
    ''' Stacks the tab control and grids to the new form height. For example, with a form height of
    ''' 700 and an action frame of 60, SSTab becomes 600; Grid then gets SSTab's height minus the
    ''' consultation frame and 40.
    ''' </summary>
    Private Sub frmPedidosVentas_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' On Error Resume Next ignores any error raised while resizing, and the remaining size
        ' lines still run.
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
        GridArti.Height = SSTab.Height - FrameVenta.Height - tabDetalle.Height - 30
    End Sub

    ''' <summary>
    ''' Enables the same seven toolbar buttons that DesActivaAcciones disables.
    ''' </summary>
    Private Sub ActivaAcciones()
        cmdNuevo.Enabled = True
        cmdModificar.Enabled = True
        cmdConsultar.Enabled = True
        cmdEliminar.Enabled = True
        cmdRefrescar.Enabled = True

        CmdReporte.Enabled = True
        BtnExportarAExcel.Enabled = True
    End Sub

    ''' <summary>
    ''' Accept and Cancel are switched as a pair, separately from the toolbar buttons.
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
        BtnExportarAExcel.Enabled = False
    End Sub

    Private Sub DesActivaOpciones()
        CmdAceptar.Enabled = False
        CmdCancela.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens the document frame for editing according to AccionPedidoVenta. Value 1 (new) allows
    ''' choosing branch, currency and exchange rate but keeps the detail tabs closed. Value 2
    ''' (modify) opens the header fields and tabs and locks the branch. Any other value only enables
    ''' FrameVenta.
    ''' </summary>
    Private Sub ActivaControles()
        FrameVenta.Enabled = True

        If AccionPedidoVenta = 1 Then   'Nuevo

            ' For a new document the detail and spare-parts tabs stay disabled.
            tabDetalle.Enabled = False
            tabRefacciones.Enabled = False
            cboSucursal.Enabled = True
            CboMoneda.Enabled = True
            txtTipoCambio.Enabled = True

        ElseIf AccionPedidoVenta = 2 Then   'Modificar

            DpFecha.Enabled = True
            txtPlazo.Enabled = True
            TxtConcepto.Enabled = True
            CboFormaPago.Enabled = True
            CboMetodoPago.Enabled = True
            cboUsoCfdi.Enabled = True
            btnCtaBancaria.Enabled = True
            txtObservaciones.Enabled = True
            txtOC.Enabled = True
            cboSucursal.Enabled = False

            ' Once detail rows exist, currency and exchange rate are locked, so the captured lines
            ' keep the currency they were priced in. The customer is also locked when
            ' iCambiaCliente is 1.
            If dtDetallePedidoVta.Rows.Count > 0 Then
                CboMoneda.Enabled = False
                txtTipoCambio.Enabled = False

                If iCambiaCliente = 1 Then
                    TxtCliente.Enabled = False
                    BtnBuscarCliente.Enabled = False

                Else
                    TxtCliente.Enabled = True
                    BtnBuscarCliente.Enabled = True
                End If

            Else
                TxtCliente.Enabled = True
                BtnBuscarCliente.Enabled = True
                CboMoneda.Enabled = True
                txtTipoCambio.Enabled = True
            End If

            tabDetalle.Enabled = True
            tabRefacciones.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Disabling only the frame disables its children as a group while keeping each child's own
    ''' Enabled value, so ActivaControles decides which of them become editable next time.
    ''' </summary>
    Private Sub DesActivaControles()
        FrameVenta.Enabled = False

    End Sub

    ''' <summary>
    ''' Refreshing reloads the consultation grid through RellenaGrid.
    ''' </summary>
    Private Sub CmdRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click

        RellenaGrid()

    End Sub

    ''' <summary>
    ''' Builds the consultation SQL in two layers. cad is the inner query limited to the current
    ''' company and to 'GTIA_TALLER' documents. temp wraps it as derived table X and adds Poliza and
    ''' CPoliza from FacturasDet. The filters are appended after "From (" + cad, so they land inside
    ''' the inner WHERE. This is why each filter starts with " And" and can use the aliases Vta and
    ''' ser.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim sSql As String
        Dim cad As String
        Dim temp As String

        cad = ""
        temp = ""

        ' cfdi_uuid and the cancellation acknowledgment come from CLI_EdoCta, keyed by Movimiento
        ' concatenated with Id_Cliente; for example, movement 'F100' and customer 'C7' look up
        ' 'F100C7'. Coalesce turns a missing entry into an empty string.
        cad = cad & " Select Coalesce(Vta.TempAccion,'') as Accion,Coalesce(Vta.TempAutorizado,'') as Autorizado,id_Sucursal,Vta.Folio, Vta.Fecha, " & _
                    " Vta.Id_Cliente,C.NOMBRE as NombreCliente,C.rfc, " & _
                    " Vta.Movimiento, coalesce(Ser.TipoServicio,'')as TipoServicio," & _
                    "coalesce(Vta.MovimientoTaller,'') as MovimientoTaller," & _
                    " Coalesce(Ser.Caso,0) as Caso, " & _
                    " Vta.Cotizacion ,                 " & _
                    " Vta.Concepto,                 " & _
                    " Vta.Renglones,                " & _
                    " Vta.Cantidad,                   " & _
                    " Vta.SubTotal,                 " & _
                    " Vta.impuestoart,                   " & _
                    " Vta.Descuentoart,                " & _
                    " Vta.neto,                  " & _
                    " Vta.TipoDocto,                " & _
                    " Vta.TipoCredito,              " & _
                    " Vta.Estatus,              " & _
                    " Vta.Moneda,              " & _
                    " Vta.tcambio,              " & _
                    " Vta.fum,                  " & _
                    " coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ),'') as cfdi_uuid," & _
                    " coalesce((select cfdi_canc_acuse from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ),'') as cfdi_canc_acuse," & _
                    " Vta.id_usuario,Vta.AutorizoCliente " & _
                    " From Facturas Vta   " & _
                    " inner join  Clientes C on C.id_cliente=Vta.id_cliente " & _
                    " Left Join   RecepcionMaquinaria Ser on Ser.Movimiento =Vta.MovimientoTaller "

        cad = cad & " Where Vta.Id_Empresa ='" & Glb_Id_Empresa.Trim & "' AND Vta.TipoDocto = 'GTIA_TALLER'"

        ' These scalar subqueries must return at most one distinct Poliza or CPoliza per movement.
        ' SQL Server raises an error when a subquery used as a value returns more than one row.
        temp = " select *, " & _
            " coalesce((Select distinct(Poliza) From FacturasDet Where Movimiento=X.Movimiento ),'') as Poliza," & _
            " coalesce((Select distinct(CPoliza) From FacturasDet Where Movimiento=X.Movimiento ),'') as CPoliza " & _
        " From (" & cad

        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
            temp = temp & " And Vta.Estatus       = '" & Trim(CboEstatusConsulta.Text).Replace("'", "''") & "'"
        End If

        If Trim(CboTipoCreditoConsulta.Text) <> "TODOS" And Trim(CboTipoCreditoConsulta.Text) <> "TODAS" And Trim(CboTipoCreditoConsulta.Text) <> "" Then
            temp = temp & " And Vta.TipoCredito   = '" & Trim(CboTipoCreditoConsulta.Text).Replace("'", "''") & "'"
        End If

        If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
            temp = temp & " And Vta.id_vendedor     = '" & CboVendedorConsulta.SelectedValue.ToString.Trim.Replace("'", "''") & "'"
        End If

        If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
            ' The skip test reads the currency combo's text, but the filter compares c_Moneda to
            ' its SelectedValue key.
            temp = temp & " And Vta.c_Moneda     = '" & Convert.ToString(cboMonedaConsulta.SelectedValue).Replace("'", "''") & "'"
        End If

        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            temp = temp & " And Vta.id_cliente     = '" & Me.TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
        End If

        If txtServicio.Text.Trim.Length > 0 Then
            ' The service filter is a partial LIKE match on the Cotizacion column.
            temp = temp & " And Vta.cotizacion  like '%" & txtServicio.Text.Trim.Replace("'", "''") & "%'"
        End If

        ' A SelectedValue of 0 means all branches. Otherwise Id_sucursal is compared to the
        ' combo's displayed text.
        If CboSucursalConsulta.SelectedValue <> 0 Then
            temp = temp & " And Vta.Id_sucursal   = '" & Me.CboSucursalConsulta.Text.Trim.Replace("'", "''") & "'"
        End If

        ' The date range covers whole days, from 00:00:00 on the start date to 23:59:59 on the end
        ' date, written as yyyy/MM/dd text.
        temp = temp & " And vta.Fecha >= '" & Format(Me.DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
        temp = temp & " And vta.Fecha <= '" & Format(Me.DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"

        ' ser comes from a LEFT JOIN, so with this filter, documents without a machinery reception
        ' row drop out: their TipoServicio is NULL and never equals the chosen text.
        If Len(Trim(Me.CboTipoServicio.Text)) > 0 And Trim(Me.CboTipoServicio.Text) <> "TODOS" Then
            temp = temp & " and ser.TipoServicio='" & Me.CboTipoServicio.Text.Replace("'", "''") & "'  "
        End If

        ' Closes the derived table X and sorts by document type, then ascending date, branch,
        ' status and customer.
        temp = temp & " ) X Order By X.TipoDocto,X.Fecha Asc,X.ID_SUCURSAL,X.ESTATUS,  X.id_Cliente Asc "

        sSql = temp
        Return sSql

    End Function

End Class
