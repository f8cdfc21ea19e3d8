' Sets up and drives the entry form for a credit-note document with CFDI fields. On load it fills
' the branch, seller and SAT catalog combos, loads a default service article into the concept
' fields and formats the result grid. Reset returns the entry fields to their defaults, and the
' Activa/DesActiva helpers switch between the toolbar buttons and the Aceptar/Cancelar pair.
' ActivaControles unlocks different fields depending on AccionPedidoVenta. The flags iOpcCbos and
' iOpcEx1 are set to 0 before the combos are filled and back to 1 once loading is done.
Imports Newtonsoft.Json
Imports System.Linq
Imports System.Drawing
Imports Font = System.Drawing.Font

Partial Public Class frmNC_ChequeDevuelto
    Inherits System.Windows.Forms.Form

    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label61 As System.Windows.Forms.Label
    Public WithEvents Label76 As System.Windows.Forms.Label
    Private WithEvents BtnDomicilioF As System.Windows.Forms.Button
    Private WithEvents btnSelFactura As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Private WithEvents BtnBuscarCliente As System.Windows.Forms.Button
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents lblTipoDocto As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label

    ''' <summary>
    ''' Looks up each column by name, so the grid must already hold columns with these names. The
    ''' string indexer returns Nothing for an unknown name, and reading DefaultCellStyle on it would
    ''' then throw.
    ''' </summary>
    Private Sub FormateaGrid()
        ' Alinear las celdas de las columnas
        Grid.Columns("ColCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColSubtotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSaldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImpIva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColEstatus").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Fuente de las celdas
        Dim nuevaFuente2 As New Font("Arial", 8.25, FontStyle.Regular)
        ' The font is set on the grid-wide default style, so it reaches every cell, while the
        ' per-column styles above change only alignment.
        Grid.DefaultCellStyle.Font = nuevaFuente2

    End Sub

    ''' <summary>
    ''' Returns the entry fields, the credit flags and the working tables to their starting state so
    ''' a fresh document can be captured.
    ''' </summary>
    Private Sub Reset()

        DpFecha.Value = System.DateTime.Today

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

        ' FormatCurrency(1) gives a culture-formatted string, for example "$1.00", so any code
        ' that reads the exchange rate back must accept the currency symbol.
        txtTipoCambio.Text = FormatCurrency(1)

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
        iOpcEx1 = 1

        ' Rows.Clear drops only the data, so the column schema of these tables stays in place for
        ' reuse.
        dtDatosCredido.Rows.Clear()
        dtDetallePedidoVta.Rows.Clear()
        dtDetallePedidoVtaTempo.Rows.Clear()

        ' Puts the default SAT catalog keys back on currency, payment method, payment form and
        ' CFDI use.
        CboMoneda.SelectedValue = "MXN"
        CboMetodoPago.SelectedValue = "PUE"
        CboFormaPago.SelectedValue = "99"
        cboUsoCfdi.SelectedValue = "P01"
    End Sub

    ''' <summary>
    ''' Permissions are evaluated both before and after the combos and catalogs load, and only for
    ''' the INCLUYENTE profile.
    ''' </summary>
    Private Sub frmNC_ChequeDevuelto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Trimming and upper-casing make the match ignore case and surrounding blanks, so "
        ' incluyente " also matches.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

        Call VOficina.btnMostrar(cmdRefrescar)

        ' These columns are added every time Load runs. That is once per form instance.
        dtRelCfdi.Columns.Add("Cve_Documento", GetType(String))
        dtRelCfdi.Columns.Add("Cve_Documento_Rel", GetType(String))
        dtRelCfdi.Columns.Add("UUID_Rel", GetType(String))


        FormateaGrid()

        ' Both flags stay at 0 while the branch and seller combos are filled and their first items
        ' selected. iOpcCbos goes back to 1 after the selections, and iOpcEx1 after the default
        ' article is loaded.
        iOpcCbos = 0
        iOpcEx1 = 0
        Call pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        Call pubRellenarCboSucursales(cboSucursal, False, Glb_TipoSucursales_Clientes)
        Call pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")
        ' Guarded by a count check, so an empty seller list leaves no selection.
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

        CboTipoServicio.SelectedIndex = 0


        'Catalogos del SAT
        Call pubRellenarCboCatalogos(CboMetodoPago, "METODOPAGO_NOTACARGO", False)
        Call pubRellenarCboCatalogos(CboFormaPago, "FORMAPAGO", False)
        Call pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        Call pubRellenarCboCatalogos(cboMonedaConsulta, "MONEDA", True)
        Call pubRellenarCboCatalogos(cboUsoCfdi, "USO_CFDI_NOTACARGO", False)
        Call pubRellenarCboCatalogos(CboPaisCli, "PAIS", False)
        Call pubRellenarCboCatalogos(cboTipoRelacionCFDI, "TIPO_RELACION_CFDI_NOTACARGO", False)
        Call pubRellenarCboCatalogos(CboImpuestoArt, "IMPUESTOS_TRASLADOS", False)
        Call pubRellenarCboCatalogos(CboTipoFactorArt, "TIPOFACTOR", False)
        Call pubRellenarCboCatalogos(CboTasaImpArt, "TASA_IVA", False)


        ' The returned array replaces the declared one. Elements 0 to 5 are read, so a shorter
        ' result would raise an index error.
        Dim strArreglo(6) As String
        strArreglo = pubTraerArticuloActividad()
        txtCveProdServ.Text = strArreglo(0)
        txtDescripcionServicio.Text = strArreglo(1)
        CboUnidadVta.Text = strArreglo(2)
        CboImpuestoArt.SelectedValue = strArreglo(3)
        CboTipoFactorArt.SelectedValue = strArreglo(4)
        CboTasaImpArt.Text = strArreglo(5)

        iOpcEx1 = 1

        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

    End Sub


    ''' <summary>
    ''' Any error in the two assignments is skipped. For example, with form height 600 and
    ''' FrameAcciones 80, SSTab becomes 480; with FrameConsultas 100, Grid becomes 340.
    ''' </summary>
    Private Sub frmNC_ChequeDevuelto_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40

    End Sub

    ''' <summary>
    ''' Enables the browse toolbar. Used together with DesActivaOpciones so that only one of the two
    ''' button groups is active at a time.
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
    ''' Enables the Aceptar/Cancelar pair used while a document is being edited.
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
    ''' With AccionPedidoVenta 1, the customer, invoice, relation type, branch, currency and amount
    ''' fields open. With 2, those header fields stay locked and only date, concept, payment, CFDI
    ''' use, observations and amounts open. Any other value only hides gbReferencia and enables
    ''' FrameVenta.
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
            ' The VAT amount is disabled in both modes, so it can't be typed directly.
            TxtImpIva.Enabled = False
            txtTotal.Enabled = True

        ElseIf AccionPedidoVenta = 2 Then
            DpFecha.Enabled = True
            TxtConcepto.Enabled = True
            CboFormaPago.Enabled = True
            CboMetodoPago.Enabled = True
            cboUsoCfdi.Enabled = True
            txtObservaciones.Enabled = True
            'Referencia para obtener el CFDI de relacion
            TxtCliente.Enabled = False
            BtnBuscarCliente.Enabled = False
            btnSelFactura.Enabled = False
            cboTipoRelacionCFDI.Enabled = False
            ' GroupBox1 is disabled only in mode 2. Mode 1 doesn't touch its state.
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
    ''' Disabling the container disables all its child controls, whatever their own Enabled values
    ''' are.
    ''' </summary>
    Private Sub DesActivaControles()
        FrameVenta.Enabled = False
    End Sub


    ''' <summary>
    ''' Refresh simply reloads the grid through RellenaGrid, using the current filter combos.
    ''' </summary>
    Private Sub CmdRefrescar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRefrescar.Click
        Call RellenaGrid()
    End Sub

End Class
