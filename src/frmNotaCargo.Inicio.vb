' Holds the setup and state-switching code for the charge-note form. Load fills the search and
' entry combos from branch, seller and catalog lists, applies the default article data, and
' formats the grid. Reset clears one entry back to its defaults. The Activa/DesActiva pairs switch
' the form between browsing, with the action buttons on, and editing, with Aceptar/Cancela and
' FrameVenta on. ActivaControles reads AccionPedidoVenta, so that value must be set before it is
' called.
Imports VB = Microsoft.VisualBasic
Partial Public Class frmNotaCargo
    Inherits System.Windows.Forms.Form

    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label72 As System.Windows.Forms.Label
    Public WithEvents Label71 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label42 As System.Windows.Forms.Label

    ''' <summary>
    ''' Sets alignment by column name, so each of these names must exist in Grid or the lookup fails
    ''' when the form loads.
    ''' </summary>
    Private Sub FormateaGrid()

        Grid.Columns("ColCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColSubtotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSaldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImpIva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColEstatus").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

    End Sub
    ''' <summary>
    ''' Clears the entry fields and sets the exchange rate to 1. It empties the three detail tables
    ''' and resets the combos to fixed codes, which must be present in the catalogs loaded at
    ''' startup for the selection to take.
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
        ' FormatCurrency uses the current culture, so the box holds a formatted string such as
        ' "$1.00", not a bare number.
        txtTipoCambio.Text = FormatCurrency(1, 2)
        txtFolio.Text = ""
        txtSerie.Text = ""
        txtImporte.Text = ""
        TxtImpIva.Text = ""
        txtTotal.Text = ""

        TxtCliente.Focus()
        gBoxDomicilio.Visible = False
        iOpGpoCredito = 0
        iPrecioxCliente = 0
        iPlazo = 0
        ' iOpcEx1 ends at 1 here, the same value Load leaves it at once the combos are filled.
        iOpcEx1 = 1

        dtDatosCredido.Rows.Clear()
        dtDetallePedidoVta.Rows.Clear()
        dtDetallePedidoVtaTempo.Rows.Clear()
        CboMoneda.SelectedValue = "MXN"
        CboMetodoPago.SelectedValue = "PUE"
        CboFormaPago.SelectedValue = "99"
        cboUsoCfdi.SelectedValue = "P01"

    End Sub

    ''' <summary>
    ''' The flags iOpcCbos and iOpcEx1 are held at 0 while the combos are being filled and set to 1
    ''' afterwards, so the fill order matters.
    ''' </summary>
    Private Sub frmNotaCargo_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ''PERFILES
        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then
            Call NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If
        btnMostrar(cmdRefrescar)
        FormateaGrid()
        iOpcCbos = 0
        iOpcEx1 = 0
        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        pubRellenarCboSucursales(cboSucursal, False, Glb_TipoSucursales_Clientes)
        pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")
        ' Only selects the "0" value when the list has items; an empty list would leave nothing to
        ' select.
        If CboVendedorConsulta.Items.Count > 0 Then
            CboVendedorConsulta.SelectedValue = 0
        End If

        CboEstatusConsulta.SelectedIndex = 0
        CboTipoCreditoConsulta.SelectedIndex = 0
        ' SelectedIndex = 0 on an empty combo throws, hence the count checks on the branch lists.
        If CboSucursalConsulta.Items.Count > 0 Then
            CboSucursalConsulta.SelectedIndex = 0
        End If
        If cboSucursal.Items.Count > 0 Then
            cboSucursal.SelectedIndex = 0
        End If

        iOpcCbos = 1
        CboTipoServicio.SelectedIndex = 0
        pubRellenarCboCatalogos(CboMetodoPago, "METODOPAGO_NOTACARGO", False)
        pubRellenarCboCatalogos(CboFormaPago, "FORMAPAGO_NOTACARGO", False)
        pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        pubRellenarCboCatalogos(cboMonedaConsulta, "MONEDA", True)
        pubRellenarCboCatalogos(cboUsoCfdi, "USO_CFDI_NOTACARGO", False)
        pubRellenarCboCatalogos(CboPaisCli, "PAIS", False)
        pubRellenarCboCatalogos(cboTipoRelacionCFDI, "TIPO_RELACION_CFDI_NOTACARGO", False)
        pubRellenarCboCatalogos(CboImpuestoArt, "IMPUESTOS_TRASLADOS", False)
        pubRellenarCboCatalogos(CboTipoFactorArt, "TIPOFACTOR", False)
        pubRellenarCboCatalogos(CboTasaImpArt, "TASA_IVA", False)

        Dim strDatosArt(6) As String
        ' Only indices 0 to 5 are read, so the returned array needs at least six entries.
        strDatosArt = pubTraerArticuloActividad()
        txtCveProdServ.Text = strDatosArt(0)
        txtDescripcionServicio.Text = strDatosArt(1)
        CboUnidadVta.Text = strDatosArt(2)
        CboImpuestoArt.SelectedValue = strDatosArt(3)
        CboTipoFactorArt.SelectedValue = strDatosArt(4)
        CboTasaImpArt.Text = strDatosArt(5)

        iOpcEx1 = 1

        ''PERFILES
        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then
            Call NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

    End Sub
    Private Sub frmNotaCARGO_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Any sizing error is ignored, so a window too small for a valid height just keeps the old
        ' layout.
        On Error Resume Next

        ' Example: a form 600 high with FrameAcciones at 80 gives SSTab 480. With FrameConsultas
        ' at 100, the grid gets 340.
        SSTab.Height = (Me.Height - FrameAcciones.Height) - 40
        Grid.Height = (SSTab.Height - FrameConsultas.Height) - 40

    End Sub
    ''' <summary>
    ''' ActivaAcciones and DesActivaOpciones are meant to run together for browsing, and the reverse
    ''' pair for editing, so only one set of buttons works at a time.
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
    ''' Any AccionPedidoVenta other than 1 or 2 enables FrameVenta but changes none of the
    ''' individual controls.
    ''' </summary>
    Private Sub ActivaControles()
        gbReferencia.Visible = False

        FrameVenta.Enabled = True

        ' In new mode, the date, concept, payment and observation controls are left as they were.
        ' Their state then depends on an earlier modify session.
        If AccionPedidoVenta = 1 Then 'Nueva Nota de cargo
            cboSucursal.Enabled = True
            CboMoneda.Enabled = True
            txtTipoCambio.Enabled = True
            TxtCliente.Enabled = True
            BtnBuscarCliente.Enabled = True
            btnSelFactura.Enabled = True
            cboTipoRelacionCFDI.Enabled = True
            txtImporte.Enabled = True
            ' The VAT amount box stays disabled in both modes, while the amount and total remain
            ' editable.
            TxtImpIva.Enabled = False
            txtTotal.Enabled = True

        ElseIf AccionPedidoVenta = 2 Then 'Modifica Nota de cargo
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
            GroupBox1.Enabled = False
            cboSucursal.Enabled = False
            CboMoneda.Enabled = False
            txtTipoCambio.Enabled = False
            txtImporte.Enabled = True
            TxtImpIva.Enabled = False
            txtTotal.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Disabling only the frame keeps each child's own Enabled flag, so re-enabling the frame
    ''' restores whatever ActivaControles last set.
    ''' </summary>
    Private Sub DesActivaControles()

        FrameVenta.Enabled = False

    End Sub
    ''' <summary>
    ''' Reloads the grid from the current search filters.
    ''' </summary>
    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        Call RellenaGrid()
    End Sub
End Class
