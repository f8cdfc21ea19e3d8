' Runs a sales-order form. It formats the two grids, builds the in-memory tables for line items
' and related CFDI entries, clears the header and item fields, switches buttons and editable
' controls on and off by the current action, and composes the SQL behind the query grid. On load,
' the combos are filled and given a first selection while iOpcCbos is 0, and the flag is set to 1
' afterwards. Only then are the detail tables created, and Reset clears their rows, so their
' columns must already exist. ActivaControles reads AccionPedidoVenta and the row count of
' dtDetallePedidoVta to decide which header fields stay editable.
Imports System.Data.SqlClient

Partial Public Class frmSGE
    Inherits System.Windows.Forms.Form

#Region "Rutinas"
    ''' <summary>
    ''' Centres the identifier, date, status and count columns and right-aligns the money columns of
    ''' Grid. It tints the five c_ key columns of GridArti. Every name used here must exist in the
    ''' grid's Columns, or the line that uses it fails at run time. The Arial font is applied to
    ''' Grid only, not to GridArti.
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

        GridArti.Columns("Colc_ClaveUnidad").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_ClaveProdServ").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Impuesto").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_TipoFactor").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Tasa").DefaultCellStyle.BackColor = Color.LightCyan

        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, System.Drawing.FontStyle.Regular)
    End Sub
    ''' <summary>
    ''' Adds the same column list, with the same names and types, to dtDetallePedidoVta and
    ''' dtDetallePedidoVtaTempo, then adds the three columns of dtRelCfdi. DataTable.Columns.Add
    ''' throws DuplicateNameException when a name is already present, so this can run only once for
    ''' each table; frmSGE_Load calls it a single time.
    ''' </summary>
    Sub CrearDtDetalleArticulos()
        dtDetallePedidoVta.Columns.Add("Movimiento", GetType(String))
        dtDetallePedidoVta.Columns.Add("Division", GetType(String))
        dtDetallePedidoVta.Columns.Add("Depto", GetType(String))
        dtDetallePedidoVta.Columns.Add("Familia", GetType(String))
        dtDetallePedidoVta.Columns.Add("Inventariable", GetType(Integer))
        dtDetallePedidoVta.Columns.Add("SobrePedido", GetType(Integer))
        dtDetallePedidoVta.Columns.Add("Porc_Sobre_Pedido", GetType(Double))
        dtDetallePedidoVta.Columns.Add("CodigoArticulo", GetType(String))
        dtDetallePedidoVta.Columns.Add("Descripcion", GetType(String))
        ' Quantities and c_Tasa are Decimal, while prices, taxes, discounts and cost are Double.
        ' Values read back from a row must be converted to the matching type.
        dtDetallePedidoVta.Columns.Add("cantidad", GetType(Decimal))
        dtDetallePedidoVta.Columns.Add("Disponible", GetType(Decimal))
        dtDetallePedidoVta.Columns.Add("unidadvta", GetType(String))
        dtDetallePedidoVta.Columns.Add("preciovta", GetType(Double))
        dtDetallePedidoVta.Columns.Add("iva", GetType(Double))
        dtDetallePedidoVta.Columns.Add("impiva", GetType(Double))
        dtDetallePedidoVta.Columns.Add("importe", GetType(Double))
        dtDetallePedidoVta.Columns.Add("porcdscto", GetType(Double))
        dtDetallePedidoVta.Columns.Add("dscto", GetType(Double))
        dtDetallePedidoVta.Columns.Add("subtotal", GetType(Double))
        dtDetallePedidoVta.Columns.Add("id_precio", GetType(Integer))
        dtDetallePedidoVta.Columns.Add("preciolista", GetType(Double))
        dtDetallePedidoVta.Columns.Add("id_empleado", GetType(Integer))
        dtDetallePedidoVta.Columns.Add("PedidoTaller", GetType(String))
        dtDetallePedidoVta.Columns.Add("costo", GetType(Double))
        dtDetallePedidoVta.Columns.Add("c_ClaveUnidad", GetType(String))
        dtDetallePedidoVta.Columns.Add("c_ClaveProdServ", GetType(String))
        dtDetallePedidoVta.Columns.Add("c_Impuesto", GetType(String))
        dtDetallePedidoVta.Columns.Add("c_TipoFactor", GetType(String))
        dtDetallePedidoVta.Columns.Add("c_Tasa", GetType(Decimal))

        ' Column for column, this list mirrors the one above. A column added to one of the two
        ' item tables should also be added to the other to keep them the same shape.
        dtDetallePedidoVtaTempo.Columns.Add("Movimiento", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("Division", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("Depto", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("Familia", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("Inventariable", GetType(Integer))
        dtDetallePedidoVtaTempo.Columns.Add("SobrePedido", GetType(Integer))
        dtDetallePedidoVtaTempo.Columns.Add("Porc_Sobre_Pedido", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("CodigoArticulo", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("Descripcion", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("cantidad", GetType(Decimal))
        dtDetallePedidoVtaTempo.Columns.Add("Disponible", GetType(Decimal))
        dtDetallePedidoVtaTempo.Columns.Add("unidadvta", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("preciovta", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("iva", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("impiva", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("importe", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("porcdscto", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("dscto", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("subtotal", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("id_precio", GetType(Integer))
        dtDetallePedidoVtaTempo.Columns.Add("preciolista", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("id_empleado", GetType(Integer))
        dtDetallePedidoVtaTempo.Columns.Add("PedidoTaller", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("costo", GetType(Double))
        dtDetallePedidoVtaTempo.Columns.Add("c_ClaveUnidad", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("c_ClaveProdServ", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("c_Impuesto", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("c_TipoFactor", GetType(String))
        dtDetallePedidoVtaTempo.Columns.Add("c_Tasa", GetType(Decimal))

        ' Each row links a document key to a related document key and that document's UUID.
        dtRelCfdi.Columns.Add("Cve_Documento", GetType(String))
        dtRelCfdi.Columns.Add("Cve_Documento_Rel", GetType(String))
        dtRelCfdi.Columns.Add("UUID_Rel", GetType(String))

    End Sub
    ''' <summary>
    ''' Returns the form to an empty order. It clears the customer, header, address, credit and
    ''' folio fields, sets the exchange rate to 1, clears the rows of all three credit and item
    ''' tables while keeping their columns, and restores the default catalogue selections. It then
    ''' calls resetArticulo last. That call blanks TxtSubTotal, TxtImpIva, TxtImporte and
    ''' TxtDescuento again, so after Reset those four boxes are empty rather than showing a
    ''' formatted zero.
    ''' </summary>
    Private Sub Reset()
        DpFecha.Value = Date.Today

        ' Reset sets this back to 0, so ActivaControles in mode 2 unlocks the customer fields
        ' again.
        iCambiaCliente = 0

        TxtNombreCliente.Text = ""
        TxtConcepto.Text = ""
        TxtCliente.Text = ""
        TxtRfcCliente.Text = ""
        txtEstatusCliente.Text = ""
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

        ' Focus is requested before the address group is hidden and the tables are cleared. It
        ' only takes effect if TxtCliente is visible and enabled at this point.
        TxtCliente.Focus()

        gBoxDomicilio.Visible = False

        iOpGpoCredito = 0

        iPrecioxCliente = 0
        iPlazo = 0
        iOpcEx1 = 1

        ' Clearing rows leaves each table's schema intact. These tables must already be created,
        ' since frmSGE_Load builds the item tables before anything can reset the form.
        dtDatosCredido.Rows.Clear()
        dtDetallePedidoVta.Rows.Clear()
        dtDetallePedidoVtaTempo.Rows.Clear()


        ' These default keys are looked up in combos filled from catalogues in frmSGE_Load, so
        ' Reset depends on that fill having happened first.
        CboMoneda.SelectedValue = "MXN"
        CboMetodoPago.SelectedValue = "PUE"
        CboFormaPago.SelectedValue = "99"
        cboUsoCfdi.SelectedValue = "P01"


        resetArticulo()
    End Sub
    ''' <summary>
    ''' Clears the item entry area. It drops the unit combo's data source, hides the employee
    ''' selector and its label, and unchecks the over-order box. txtPorcDescuento is blanked at one
    ''' step and set to 0 at the end, so its final text is "0".
    ''' </summary>
    Sub resetArticulo()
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
        txtPorcDescuento.Text = 0
        txtCveProdServ.Text = ""
    End Sub
#End Region
    ''' <summary>
    ''' Prepares the form. When the profile is INCLUYENTE, permissions are evaluated before anything
    ''' else and again after all combos are filled. In between come grid formatting, the branch,
    ''' seller, employee and freight combos, the item tables, the machinery lists and the billing
    ''' catalogues.
    ''' </summary>
    Private Sub frmSGE_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

        VOficina.btnMostrar(cmdRefrescar)

        FormateaGrid()

        ' iOpcCbos stays 0 while the branch, seller and employee combos are filled and given their
        ' first selection. It becomes 1 only after that, so other code of the class can tell the
        ' two phases apart.
        iOpcCbos = 0
        pubRellenarCboSucursales(CboSucursalConsulta, 1, Glb_TipoSucursales_Clientes)
        pubRellenarCboSucursales(cboSucursal, 0, Glb_TipoSucursales_Clientes)
        pubRellenarCboVendedores(CboVendedorConsulta, 1, "", "")

        CargaEmpleadosTaller(cboEmpleado, 0, "Mecanico")

        pubRellenarCboTipoFleteImportacion(CboTipoFletePedido)


        ' SelectedIndex = 0 on an empty combo throws ArgumentOutOfRangeException, hence the count
        ' checks around each first selection.
        If cboEmpleado.Items.Count > 0 Then
            cboEmpleado.SelectedIndex = 0
        End If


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

        ' Created here once. The Columns.Add calls inside would throw if this ran a second time.
        CrearDtDetalleArticulos()

        CargaMarcasMaquinaria(CboMarca, 0)
        CboTipoServicio.SelectedIndex = 0

        CargaTiposMaquinaria(CboTipoMaquinaria, 0)
        ' Models are loaded for the type and brand currently selected, so both of those lists must
        ' be filled first.
        CargaModelosMaquinaria(CboModelo, CboTipoMaquinaria.SelectedValue, CboMarca.SelectedValue, 0)

        CargaServiciosMttoTaller(cboServicio, 0)


        pubRellenarCboCatalogos(CboMetodoPago, "METODOPAGO", False)
        pubRellenarCboCatalogos(CboFormaPago, "FORMAPAGO", False)
        pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        ' The query-side currency combo is filled with a True flag, unlike the editing combo
        ' CboMoneda.
        pubRellenarCboCatalogos(cboMonedaConsulta, "MONEDA", True)

        pubRellenarCboCatalogos(CboImpuestoArt, "IMPUESTOS_TRASLADOS", False)
        pubRellenarCboCatalogos(CboTipoFactorArt, "TIPOFACTOR", False)
        pubRellenarCboCatalogos(CboTasaImpArt, "TASA_IVA", False)
        pubRellenarCboCatalogos(cboUsoCfdi, "USO_CFDI_PMORAL", False)
        pubRellenarCboCatalogos(CboPaisCli, "PAIS", False)

        pubRellenarCboCatalogos(cboTipoRelacionCFDI, "TIPO_RELACION_CFDI_FACT", False)


        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

    End Sub

    ''' <summary>
    ''' Resizes the tab control and both grids to follow the form. On Error Resume Next ignores any
    ''' failure, and the later lines still run. For example, a form height of 700 with FrameAcciones
    ''' at 60 gives SSTab 600. With FrameConsultas at 100, Grid becomes 460. With FrameVenta at 200
    ''' and tabDetalle at 150, GridArti becomes 600-200-150-30 = 220.
    ''' </summary>
    Private Sub frmPedidosVentas_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40

        GridArti.Height = SSTab.Height - FrameVenta.Height - tabDetalle.Height - 30

    End Sub

    ''' <summary>
    ''' Turns on the seven toolbar buttons that DesActivaAcciones turns off. The two methods touch
    ''' the same set of controls.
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
    ''' CmdAceptar and CmdCancela are switched as a pair here and in DesActivaOpciones.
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
    ''' Enables the order frame, then unlocks fields by AccionPedidoVenta. Mode 1 keeps the detail
    ''' tabs locked and leaves branch, currency and exchange rate editable. Mode 2 opens the header
    ''' and billing fields, locks the branch and opens both detail tabs. Any other value only
    ''' enables the frame.
    ''' </summary>
    Private Sub ActivaControles()

        FrameVenta.Enabled = True
        If AccionPedidoVenta = 1 Then

            tabDetalle.Enabled = False
            tabRefacciones.Enabled = False


            cboSucursal.Enabled = True


            CboMoneda.Enabled = True
            txtTipoCambio.Enabled = True

        ElseIf AccionPedidoVenta = 2 Then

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


            ' Currency and exchange rate are locked as soon as dtDetallePedidoVta holds rows. The
            ' customer fields are locked only when iCambiaCliente is also 1. With no rows, the
            ' customer, currency and exchange rate fields are all unlocked.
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
    ''' Disabling the frame disables every child control without changing each one's own Enabled
    ''' flag. ActivaControles re-enables the frame and resets only the flags it names.
    ''' </summary>
    Private Sub DesActivaControles()
        FrameVenta.Enabled = False
    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

#Region "Instrucciones"

    ''' <summary>
    ''' Builds the query for the grid. The base select reads VTA_ANTICIPADA invoices of the current
    ''' company, joined to customers and, optionally, to machinery receptions. An outer select wraps
    ''' it and adds the policy columns. Every filter is appended after "From (" and before the
    ''' closing ") X" added at the end, so the filters extend the inner Where. They must therefore
    ''' use the aliases Vta and Ser, not X.
    ''' </summary>
    Private Function EstableceSql() As String

        Dim sSqlGrid2 As String
        Dim Sql As String

        Sql = ""
        sSqlGrid2 = ""

        ' The left join keeps sales with no workshop reception, which get TipoServicio '' and Caso
        ' 0 from the coalesce calls. The UUID and cancellation subqueries match CLI_EdoCta on
        ' Movimiento concatenated with Id_Cliente and return '' when nothing matches.
        Sql = Sql + " Select Coalesce(Vta.TempAccion,'') as Accion,Coalesce(Vta.TempAutorizado,'') as Autorizado,id_Sucursal,Vta.Folio, Vta.Fecha, " & _
                    " Vta.Id_Cliente,C.NOMBRE as NombreCliente,C.rfc, " & _
                    " Vta.Movimiento, coalesce(Ser.TipoServicio,'')as TipoServicio,coalesce(Vta.MovimientoTaller,'') as MovimientoTaller," & _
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

        Sql = Sql + " Where Vta.Id_Empresa ='" + Glb_Id_Empresa.Trim + "' AND Vta.TipoDocto = 'VTA_ANTICIPADA'"

        ' Each scalar subquery expects at most one distinct Poliza or CPoliza per Movimiento. A
        ' movement with no detail rows yields ''.
        sSqlGrid2 = " select *, " & _
                    " coalesce((Select distinct(Poliza) From FacturasDet Where Movimiento=X.Movimiento ),'') as Poliza," & _
                    " coalesce((Select distinct(CPoliza) From FacturasDet Where Movimiento=X.Movimiento ),'') as CPoliza " & _
                    " From (" + Sql

        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
            sSqlGrid2 = sSqlGrid2 + " And Vta.Estatus       = '" + Trim(CboEstatusConsulta.Text).Replace("'", "''") + "'"
        End If

        If Trim(CboTipoCreditoConsulta.Text) <> "TODOS" And Trim(CboTipoCreditoConsulta.Text) <> "TODAS" And Trim(CboTipoCreditoConsulta.Text) <> "" Then
            sSqlGrid2 = sSqlGrid2 + " And Vta.TipoCredito   = '" + Trim(CboTipoCreditoConsulta.Text).Replace("'", "''") + "'"
        End If

        If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
            sSqlGrid2 = sSqlGrid2 + " And Vta.id_vendedor     = '" & CboVendedorConsulta.SelectedValue.ToString.Trim.Replace("'", "''") & "'"
        End If

        ' Filters on Vta.c_Moneda, while the select returns Vta.Moneda. Convert.ToString turns a
        ' Nothing SelectedValue into an empty string.
        If cboMonedaConsulta.Text.Trim.ToUpper() <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper() <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
            sSqlGrid2 = sSqlGrid2 + " And Vta.c_Moneda     = '" & Convert.ToString(cboMonedaConsulta.SelectedValue).Replace("'", "''") & "'"
        End If

        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            sSqlGrid2 = sSqlGrid2 + " And Vta.id_cliente     = '" & TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
        End If


        ' Partial match: the trimmed text may appear anywhere inside Cotizacion.
        If txtServicio.Text.Trim.Length > 0 Then
            sSqlGrid2 = sSqlGrid2 + " And Vta.cotizacion  like '%" + txtServicio.Text.Trim.Replace("'", "''") + "%'"
        End If

        ' A selected value of 0 means no branch filter. Otherwise, the combo's display text, not
        ' its value, is compared with Id_Sucursal.
        If CboSucursalConsulta.SelectedValue <> 0 Then
            sSqlGrid2 = sSqlGrid2 + " And Vta.Id_sucursal   = '" + CboSucursalConsulta.Text.Trim.Replace("'", "''") + "'"
        End If

        ' Both bounds cover whole days, so equal start and end dates select from 00:00:00 through
        ' 23:59:59 of that day.
        sSqlGrid2 = sSqlGrid2 + " And vta.Fecha >= '" + Format(DpFechaIni.Value, "yyyy/MM/dd") + " 00:00:00'"
        sSqlGrid2 = sSqlGrid2 + " And vta.Fecha <= '" + Format(DpFechaFin.Value, "yyyy/MM/dd") + " 23:59:59'"

        ' Ser is visible here only because this condition still falls inside the parentheses. The
        ' test trims the text, but the compared value is used untrimmed.
        If Len(Trim(CboTipoServicio.Text)) > 0 And Trim(CboTipoServicio.Text) <> "TODOS" Then
            sSqlGrid2 = sSqlGrid2 + " and ser.TipoServicio='" + CboTipoServicio.Text.Replace("'", "''") + "'  "
        End If

        ' Closes the derived table as X and sorts by document type, date, branch, status and
        ' customer.
        sSqlGrid2 = sSqlGrid2 + " ) X Order By X.TipoDocto,X.Fecha Asc,X.ID_SUCURSAL,X.ESTATUS,  X.id_Cliente Asc "

        ' The result is returned by assigning to the function name.
        EstableceSql = sSqlGrid2

    End Function

#End Region
End Class
