' Sets up and drives the screen state of a payment-registration form. On Load it formats the three
' grids, adds columns to two shared DataTables and fills the header combos from bank-account,
' bank, SAT catalog and branch sources. Reset returns the header fields and detail grids to a
' blank CAPTURA state, and the SizeChanged handler stretches the tab, query grid and detail frame
' to the window height. Paired Activa/DesActiva routines toggle the toolbar actions, the
' Aceptar/Cancela options and the header controls. ActivaControles reads AccionMovimientoCob, so
' that field must hold the current mode before it is called.
Partial Public Class frmRegistroCobranza
    Inherits System.Windows.Forms.Form

    Public WithEvents Label76 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Private WithEvents cmdEnviarEmailContactos As Button

    ' Formatea encabezados de grid externo
    Private Sub FormateaGrid()
        ' Grid General
        Grid.Columns("ColTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColEstatus").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColMovimiento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColId_Cliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColId_Cuenta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColTC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Amount-like columns are right aligned and code, status and date columns are centered;
        ' the font applies to every cell of the grid.
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

        ' Grid Poliza
        GridPoliza.Columns("colRenglon").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridPoliza.Columns("colDebe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridPoliza.Columns("colHaber").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridPoliza.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

        ' Grid Aplicaciones
        GridAplicaciones.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' DataColumnCollection.Add raises an error on a duplicate column name, so this must run only
    ''' once per form instance, as Load does. Every column is typed String, including the balance
    ''' and applied-amount ones.
    ''' </summary>
    Sub CrearDtRel()
        dtRelCfdi.Columns.Add("Cve_Documento", GetType(String))
        dtRelCfdi.Columns.Add("Cve_Documento_Rel", GetType(String))
        dtRelCfdi.Columns.Add("UUID_Rel", GetType(String))

        dtAplicaciones.Columns.Add("Cve_Documento", GetType(String))
        dtAplicaciones.Columns.Add("Saldo_Docto", GetType(String))
        dtAplicaciones.Columns.Add("Aplicacon", GetType(String))
    End Sub

    ''' <summary>
    ''' Brings the header back to a new-capture state: today's date, empty client fields, no bank
    ''' account, zero amounts, exchange rate 1 and status CAPTURA.
    ''' </summary>
    Private Sub Reset()
        ' Separador Encabezados
        DpFecha.Value = Date.Today
        TxtNombreCliente.Text = ""
        TxtConcepto.Text = ""
        TxtCliente.Text = ""
        TxtRfcCliente.Text = ""
        txtEstatusCliente.Text = ""
        CboCuentas.SelectedIndex = -1

        ' Branch and payment-form selection is guarded because setting index 0 on an empty
        ' ComboBox raises an error; the bank and currency combos below are not guarded and rely on
        ' Load having filled them.
        If cboSucursal.Items.Count > 0 Then
            cboSucursal.SelectedIndex = 0
        End If
        If CboFormaPago.Items.Count > 0 Then
            CboFormaPago.SelectedIndex = 0
        End If
        listCfdiRelacionados.DataSource = Nothing

        CboBancos.SelectedIndex = 0
        txtRfcBanco.Text = ""
        CboMoneda.SelectedIndex = 0
        ' Numbers assigned to Text become strings, so these show "0" and the exchange rate below
        ' shows "1" rather than "1.0".
        TxtImporteAplicado.Text = 0
        TxtImporteXaplicar.Text = 0
        TxtTotalDepositoPesos.Text = 0

        txtTipoCambio.Text = 1.0
        CboMoneda.SelectedIndex = 0
        txtEstatus.Text = "CAPTURA"
        lblPoliza.Text = ""

        ' Separador Aplicaciones
        GridPoliza.Rows.Clear()
        GridAplicaciones.Rows.Clear()
    End Sub

    Private Sub frmRegistroCobranza_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' For the INCLUYENTE profile, EvaluarAcciones receives the form name and the four main
        ' buttons; the same check runs again at the end of Load.
        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then _
        NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)

        VOficina.btnMostrar(cmdRefrescar)
        ' Dar formato al grid externo
        FormateaGrid()

        ' Gives dtRelCfdi and dtAplicaciones their columns before any code adds rows to them.
        CrearDtRel()

        CboEstatusConsulta.Text = "CAPTURA"
        ' Capture and query combos are filled by the same routine and differ only in the boolean
        ' flag passed; the currency and branch pairs below follow the same pattern.
        VOficina.pubRellenarCboCtaBancos(CboCuentas, NetVariables.Glb_Usuario, False, "", "")
        VOficina.pubRellenarCboCtaBancos(CboCuentasConsultas, NetVariables.Glb_Usuario, True, "", "")
        Conexiones.CargarBancos(CboBancos)
        CatalogosSAT.pubRellenarCboCatalogos(cboUsoCfdi, "USO_CFDI_PAGO", False)
        CatalogosSAT.pubRellenarCboCatalogos(CboFormaPago, "FORMAPAGO", False)
        CatalogosSAT.pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        CatalogosSAT.pubRellenarCboCatalogos(cboMonedaConsulta, "MONEDA", True)
        Conexiones.pubRellenarCboSucursales(cboSucursal, False, NetVariables.Glb_TipoSucursales_Clientes)
        Conexiones.pubRellenarCboSucursales(CboSucursalesConsultas, True, NetVariables.Glb_TipoSucursales_Clientes)
        cboMonedaConsulta.SelectedIndex = 0
        ' The seven-element array declared here is replaced by the one returned from
        ' pubTraerArticuloActividad; only its first three items are used.
        Dim arrayActividad(6) As String
        arrayActividad = CatalogosSAT.pubTraerArticuloActividad()

        txtCveProdServ.Text = arrayActividad(0)
        txtDescripcionServicio.Text = arrayActividad(1)
        CboUnidadVta.Text = arrayActividad(2)

        CatalogosSAT.pubRellenarCboCatalogos(cboTipoRelacionCFDI, "TIPO_RELACION_CFDI_PAGO", False)


        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If
    End Sub

    ''' <summary>
    ''' Error trapping lets the remaining resizes run even if one assignment fails. Example: a form
    ''' 700 high with FrameAcciones 60 gives SSTab 600, and with FrameConsultas 100 the grid gets
    ''' 460.
    ''' </summary>
    Private Sub frmRegistroCobranza_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Rutina para que se acomoden los objetos
        ' en tiempo de ejecución
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40


        FrameArticulos.Height = SSTab.Height - FrameEncabezados.Height - 40
        ' The policy grid keeps a fixed height of 135 and the applications grid takes what is left
        ' of the detail frame.
        GridPoliza.Height = 135
        GridAplicaciones.Height = FrameArticulos.Height - GridPoliza.Height
    End Sub

    ''' <summary>
    ''' ActivaAcciones and DesActivaAcciones switch the same seven toolbar buttons, and the Opciones
    ''' pair does the same for Aceptar and Cancela.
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
    ''' Mode 1 enables the client search and document-type selectors but keeps the detail frame
    ''' locked. Mode 2 also opens date, concept, bank and account fields, shows the apply buttons
    ''' and unlocks the detail frame. Mode 10 enables the same fields as mode 2 but keeps client,
    ''' currency and exchange rate locked and hides the apply buttons. Any other value only enables
    ''' the header frame.
    ''' </summary>
    Private Sub ActivaControles()
        FrameEncabezados.Enabled = True
        ' Nuevo
        If AccionMovimientoCob = 1 Then
            FrameArticulos.Enabled = False
            cboSucursal.Enabled = True
            BtnBuscarCliente.Enabled = True
            btnAdd.Enabled = True
            btnDel.Enabled = True
            cboTipoRelacionCFDI.Enabled = True
            cboUsoCfdi.Enabled = True
            CboFormaPago.Enabled = True
            CboMoneda.Enabled = True
            txtTipoCambio.Enabled = True
            CboUnidadVta.Enabled = True

            ' Modificación
        ElseIf AccionMovimientoCob = 2 Then
            DpFecha.Enabled = True
            btnAdd.Enabled = True
            btnDel.Enabled = True
            cboTipoRelacionCFDI.Enabled = True
            cboUsoCfdi.Enabled = True
            CboFormaPago.Enabled = True
            CboMoneda.Enabled = True
            txtTipoCambio.Enabled = True
            CboUnidadVta.Enabled = True
            TxtConcepto.Enabled = True
            tabE.Enabled = True
            CboBancos.Enabled = True
            CboCuentas.Enabled = True
            txtRfcBanco.Enabled = True
            cboSucursal.Enabled = False
            ' Client, currency and exchange rate stay editable only while the applications grid is
            ' empty; this overrides the currency and exchange-rate enabling set a few lines above.
            If GridAplicaciones.Rows.Count > 0 Then
                TxtCliente.Enabled = False
                BtnBuscarCliente.Enabled = False
                CboMoneda.Enabled = False
                txtTipoCambio.Enabled = False
            Else
                TxtCliente.Enabled = True
                BtnBuscarCliente.Enabled = True
                CboMoneda.Enabled = True
                txtTipoCambio.Enabled = True
            End If
            btnAplicar.Visible = True
            btnDesaplicar.Visible = True
            FrameArticulos.Enabled = True
        ElseIf AccionMovimientoCob = 10 Then
            DpFecha.Enabled = True
            btnAdd.Enabled = True
            btnDel.Enabled = True
            cboTipoRelacionCFDI.Enabled = True
            cboUsoCfdi.Enabled = True
            CboFormaPago.Enabled = True
            CboMoneda.Enabled = True
            txtTipoCambio.Enabled = True
            CboUnidadVta.Enabled = True
            TxtConcepto.Enabled = True
            tabE.Enabled = True
            CboBancos.Enabled = True
            CboCuentas.Enabled = True
            txtRfcBanco.Enabled = True
            cboSucursal.Enabled = False
            TxtCliente.Enabled = False
            BtnBuscarCliente.Enabled = False
            CboMoneda.Enabled = False
            txtTipoCambio.Enabled = False
            btnAplicar.Visible = False
            btnDesaplicar.Visible = False
            FrameArticulos.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only the header frame and the apply buttons are touched; the individual Enabled flags set by
    ''' ActivaControles keep their values.
    ''' </summary>
    Private Sub DesActivaControles()
        FrameEncabezados.Enabled = False
        btnAplicar.Visible = False
        btnDesaplicar.Visible = False
    End Sub

    ' Botón para rellenar grid de consultas ***************
    Private Sub CmdRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

End Class
