' Sets up the re-invoicing form's grids, data tables and default field values, and switches which
' buttons and fields the user can touch. The load handler fills the combos, builds the in-memory
' tables once and applies the grid formatting. Reset returns the entry fields and detail tables to
' their defaults and relies on the catalog combos that the load handler has already filled. The
' Activa and DesActiva pairs toggle the action toolbar, the accept and cancel buttons, and the
' entry frame, and the AccionPedidoVenta flag picks which entry fields open. The refresh button
' reloads the query grid through RellenaGrid.
Partial Public Class frmReFacturacion
    Inherits System.Windows.Forms.Form

    Private Sub FormateaGrid()


        '***formatea el grid
        'Alineacion de encabezados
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


        ' The five catalog key columns of the item grid get a light cyan background to set them
        ' apart from the other item data.
        GridArti.Columns("Colc_ClaveUnidad").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_ClaveProdServ").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Impuesto").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_TipoFactor").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Tasa").DefaultCellStyle.BackColor = Color.LightCyan

        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

    End Sub

    ''' <summary>
    ''' Must run only once per form instance, because adding a column name that already exists to a
    ''' DataTable throws a DuplicateNameException. The load handler makes the single call.
    ''' </summary>
    Public Sub CrearDtDetalleArticulos()

        ' The detail table gets 29 columns: quantities and the available amount as Decimal, prices
        ' and amounts as Double, flags and ids as Int32, and c_Tasa as Decimal.
        dtDetallePedidoVta.Columns.Add("Movimiento", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("Division", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("Depto", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("Familia", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("Inventariable", Type.GetType("System.Int32"))
        dtDetallePedidoVta.Columns.Add("SobrePedido", Type.GetType("System.Int32"))
        dtDetallePedidoVta.Columns.Add("Porc_Sobre_Pedido", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("CodigoArticulo", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("cantidad", Type.GetType("System.Decimal"))
        dtDetallePedidoVta.Columns.Add("Disponible", Type.GetType("System.Decimal"))
        dtDetallePedidoVta.Columns.Add("unidadvta", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("preciovta", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("iva", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("impiva", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("importe", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("porcdscto", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("dscto", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("subtotal", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("id_precio", Type.GetType("System.Int32"))
        dtDetallePedidoVta.Columns.Add("preciolista", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("id_empleado", Type.GetType("System.Int32"))
        dtDetallePedidoVta.Columns.Add("PedidoTaller", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("costo", Type.GetType("System.Double"))
        dtDetallePedidoVta.Columns.Add("c_ClaveUnidad", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("c_ClaveProdServ", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("c_Impuesto", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("c_TipoFactor", Type.GetType("System.String"))
        dtDetallePedidoVta.Columns.Add("c_Tasa", Type.GetType("System.Decimal"))


        ' The temporary detail table repeats the same names, types and order, so any code that
        ' moves rows between the two tables depends on these two lists staying in step.
        dtDetallePedidoVtaTempo.Columns.Add("Movimiento", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("Division", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("Depto", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("Familia", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("Inventariable", Type.GetType("System.Int32"))
        dtDetallePedidoVtaTempo.Columns.Add("SobrePedido", Type.GetType("System.Int32"))
        dtDetallePedidoVtaTempo.Columns.Add("Porc_Sobre_Pedido", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("CodigoArticulo", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("cantidad", Type.GetType("System.Decimal"))
        dtDetallePedidoVtaTempo.Columns.Add("Disponible", Type.GetType("System.Decimal"))
        dtDetallePedidoVtaTempo.Columns.Add("unidadvta", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("preciovta", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("iva", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("impiva", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("importe", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("porcdscto", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("dscto", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("subtotal", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("id_precio", Type.GetType("System.Int32"))
        dtDetallePedidoVtaTempo.Columns.Add("preciolista", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("id_empleado", Type.GetType("System.Int32"))
        dtDetallePedidoVtaTempo.Columns.Add("PedidoTaller", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("costo", Type.GetType("System.Double"))
        dtDetallePedidoVtaTempo.Columns.Add("c_ClaveUnidad", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("c_ClaveProdServ", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("c_Impuesto", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("c_TipoFactor", Type.GetType("System.String"))
        dtDetallePedidoVtaTempo.Columns.Add("c_Tasa", Type.GetType("System.Decimal"))


        ' Holds the related-CFDI links as three string columns: the document key, the related
        ' document key and the related UUID.
        dtRelCfdi.Columns.Add("Cve_Documento", Type.GetType("System.String"))
        dtRelCfdi.Columns.Add("Cve_Documento_Rel", Type.GetType("System.String"))
        dtRelCfdi.Columns.Add("UUID_Rel", Type.GetType("System.String"))

    End Sub

    ''' <summary>
    ''' Clears the entry fields back to a blank sale. It only clears rows, so the table schemas
    ''' built by CrearDtDetalleArticulos are kept.
    ''' </summary>
    Private Sub Reset()

        DpFecha.Value = Date.Today
        iCambiaCliente = 0
        TxtNombreCliente.Text = ""
        TxtConcepto.Text = ""
        TxtCliente.Text = ""
        TxtRfcCliente.Text = ""
        txtEstatusCliente.Text = ""

        ' The integer is converted to the text "0", so the credit term starts at zero.
        txtPlazo.Text = 0

        CmbTipoVenta.SelectedIndex = 0 '** El primero es de contado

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

        txtSerieFactura.Text = ""
        txtFolioFactura.Text = ""
        txtUUIDFact.Text = ""

        txtCtaBancaria.Text = ""

        ' The exchange rate defaults to 1 and the credit figures to 0, shown in currency format
        ' with two decimals for the current culture.
        txtTipoCambio.Text = FormatCurrency(1, 2)
        txtFolio.Text = ""
        txtSerie.Text = ""

        TxtLimiteCreditoCliente.Text = FormatCurrency(0, 2)
        TxtSaldoCliente.Text = FormatCurrency(0, 2)
        txtSaldoDisponible.Text = FormatCurrency(0, 2)

        TxtCliente.Focus()

        gBoxDomicilio.Visible = False
        ' These module flags are reset alongside the fields. iOpcEx1 goes back to 1 and the others
        ' go back to 0.
        iOpGpoCredito = 0
        iPrecioxCliente = 0
        iPlazo = 0
        iOpcEx1 = 1

        dtDatosCredido.Rows.Clear()
        dtDetallePedidoVta.Rows.Clear()
        dtDetallePedidoVtaTempo.Rows.Clear()

        ' These defaults are set by value, so they take effect only when the catalog combos
        ' already hold these codes, which the load handler provides.
        CboMoneda.SelectedValue = "MXN"
        CboMetodoPago.SelectedValue = "PPD"
        CboFormaPago.SelectedValue = "99"
        cboUsoCfdi.SelectedValue = "P01"

    End Sub

    ''' <summary>
    ''' When the profile is "INCLUYENTE", the permission evaluation runs at the start and again as
    ''' the last step. Case and surrounding spaces are ignored in the check.
    ''' </summary>
    Private Sub frmReFacturacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

        btnMostrar(cmdRefrescar)

        FormateaGrid()

        ' iOpcCbos is 0 while the branch and salesperson combos are filled and set to 1
        ' afterwards, so only the later catalog fills happen with it at 1.
        iOpcCbos = 0

        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        pubRellenarCboSucursales(cboSucursal, False, Glb_TipoSucursales_Clientes)

        pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")
        ' The selection is applied only when the fill produced items, so an empty list is left
        ' unselected. The same guard is used for both branch combos below.
        If CboVendedorConsulta.Items.Count > 0 Then
            CboVendedorConsulta.SelectedValue = 0
        End If

        CboEstatusConsulta.SelectedIndex = 0

        CboTipoCreditoConsulta.SelectedIndex = 0

        If CboSucursalConsulta.Items.Count > 0 Then
            CboSucursalConsulta.SelectedIndex = 0
        End If

        If cboSucursal.Items.Count > 0 Then
            cboSucursal.SelectedIndex = 0
        End If

        iOpcCbos = 1

        ' The table schemas are built here, before any code can add detail or relation rows.
        CrearDtDetalleArticulos()

        CboTipoServicio.SelectedIndex = 0 '**Pone mercancia con la que se va a buscar


        pubRellenarCboCatalogos(CboMetodoPago, "METODOPAGO", False)
        pubRellenarCboCatalogos(CboFormaPago, "FORMAPAGO", False)

        pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        pubRellenarCboCatalogos(cboMonedaConsulta, "MONEDA", True)
        pubRellenarCboCatalogos(cboUsoCfdi, "USO_CFDI_PMORAL", False)

        pubRellenarCboCatalogos(CboPaisCli, "PAIS", False)

        pubRellenarCboCatalogos(cboTipoRelacionCFDI, "TIPO_RELACION_CFDI_REFACT", False)


        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

    End Sub

    ''' <summary>
    ''' Any error while resizing is skipped and the remaining lines still run. SSTab is sized first
    ''' because both grids derive their height from it. For example, a 700 form with a 100 action
    ''' frame gives a 560 tab. A 120 query frame then leaves a 400 query grid, and a 200 sale frame
    ''' leaves a 330 item grid.
    ''' </summary>
    Private Sub frmPedidosVentas_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        On Error Resume Next

        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
        GridArti.Height = SSTab.Height - FrameVenta.Height - 30

    End Sub

    ''' <summary>
    ''' Enables the seven toolbar actions. DesActivaAcciones disables the same seven buttons.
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
    ''' Enables only the confirm and cancel buttons. DesActivaOpciones turns both off again.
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
    ''' FrameVenta is always enabled. Which inner fields open depends on AccionPedidoVenta, and any
    ''' other value leaves the inner controls as they were.
    ''' </summary>
    Private Sub ActivaControles()

        FrameVenta.Enabled = True

        ' With a value of 1, the header data is opened: branch, currency, exchange rate, client,
        ' source invoice and relation type. Nothing is disabled in this branch, so fields enabled
        ' earlier stay enabled.
        If AccionPedidoVenta = 1 Then

            cboSucursal.Enabled = True
            CboMoneda.Enabled = True
            txtTipoCambio.Enabled = True

            TxtCliente.Enabled = True
            BtnBuscarCliente.Enabled = True
            btnSelFactura.Enabled = True
            cboTipoRelacionCFDI.Enabled = True
            CmbTipoVenta.Enabled = True

            CboFormaPago.Enabled = True
            CboMetodoPago.Enabled = True
            cboUsoCfdi.Enabled = True


        ElseIf AccionPedidoVenta = 2 Then

            DpFecha.Enabled = True
            txtPlazo.Enabled = True
            TxtConcepto.Enabled = True

            CboFormaPago.Enabled = True
            CboMetodoPago.Enabled = True
            cboUsoCfdi.Enabled = True
            CmbTipoVenta.Enabled = True
            btnCtaBancaria.Enabled = True
            txtObservaciones.Enabled = True

            '**Desactiva Controles
            TxtCliente.Enabled = False
            BtnBuscarCliente.Enabled = False
            btnSelFactura.Enabled = False
            cboTipoRelacionCFDI.Enabled = False
            CmbTipoVenta.Enabled = True
            txtOC.Enabled = True
            cboSucursal.Enabled = False
            CboMoneda.Enabled = False
            txtTipoCambio.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Disabling the frame blocks all of its child controls while leaving their own Enabled flags
    ''' untouched. A later ActivaControles call therefore only needs to adjust the fields it names.
    ''' </summary>
    Private Sub DesActivaControles()

        FrameVenta.Enabled = False

    End Sub

    ''' <summary>
    ''' Reloads the query grid by calling RellenaGrid.
    ''' </summary>
    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click

        RellenaGrid()

    End Sub

End Class
