' This is a payment-registration form. On load it warns when today's day of the month is past
' DIAS_VENTANA_CIERRE and closes if the user declines; otherwise it formats the grids, builds the
' columns of two side tables, and fills the combo boxes from catalog and connection helpers. Reset
' returns the capture fields to starting values with status "CAPTURA". The Activa/DesActiva pairs
' switch between the main action buttons and the Aceptar/Cancela options, and enable fields by the
' mode held in AccionMovimientoCob. The resize handler stacks the tab, grids and frames inside the
' form height.
Imports System.Windows.Forms
Partial Public Class frmRegistroCobranzaGerente
    Inherits System.Windows.Forms.Form

    Public WithEvents Label76 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Private WithEvents cmdEnviarEmailContactos As Button

    ''' <summary>
    ''' Columns are looked up by name, so every name used here must exist in the grid's column
    ''' definitions; if a name is missing, the lookup returns Nothing and the alignment assignment
    ''' throws.
    ''' </summary>
    Private Sub FormateaGrid()

        Grid.Columns("ColTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColEstatus").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColMovimiento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColId_Cliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColId_Cuenta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColTC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

        GridPoliza.Columns("colRenglon").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridPoliza.Columns("colDebe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridPoliza.Columns("colHaber").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridPoliza.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

        GridAplicaciones.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)


    End Sub

    ''' <summary>
    ''' Columns.Add rejects a name that already exists, so this must run only once per table pair,
    ''' as Load does. Every column, including Saldo_Docto, holds text.
    ''' </summary>
    Public Sub CrearDtRel()

        dtRelCfdi.Columns.Add("Cve_Documento", GetType(System.String))
        dtRelCfdi.Columns.Add("Cve_Documento_Rel", GetType(System.String))
        dtRelCfdi.Columns.Add("UUID_Rel", GetType(System.String))
        dtAplicaciones.Columns.Add("Cve_Documento", GetType(System.String))
        dtAplicaciones.Columns.Add("Saldo_Docto", GetType(System.String))
        dtAplicaciones.Columns.Add("Aplicacon", GetType(System.String))

    End Sub


    ''' <summary>
    ''' Returns the capture area to a blank new-entry state: fields are cleared, combos are reset,
    ''' and both detail grids are emptied.
    ''' </summary>
    Private Sub Reset()

        DpFecha.Value = Date.Today
        TxtNombreCliente.Text = ""
        TxtConcepto.Text = ""
        TxtCliente.Text = ""
        TxtRfcCliente.Text = ""
        txtEstatusCliente.Text = ""
        CboCuentas.SelectedIndex = -1
        ' Sucursal and forma de pago are reset only when their combos have items, which avoids an
        ' out-of-range index on an empty list.
        If cboSucursal.Items.Count > 0 Then cboSucursal.SelectedIndex = 0
        If CboFormaPago.Items.Count > 0 Then CboFormaPago.SelectedIndex = 0
        listCfdiRelacionados.DataSource = Nothing

        CboBancos.SelectedIndex = 0
        txtRfcBanco.Text = ""
        CboMoneda.SelectedIndex = 0

        ' The numeric literals become the text "0" and "1", so amounts start at zero and the
        ' exchange rate starts at 1.
        TxtImporteAplicado.Text = 0
        TxtImporteXaplicar.Text = 0
        TxtTotalDepositoPesos.Text = 0
        txtTipoCambio.Text = 1
        CboMoneda.SelectedIndex = 0
        txtEstatus.Text = "CAPTURA"
        lblPoliza.Text = ""
        GridPoliza.Rows.Clear()
        GridAplicaciones.Rows.Clear()

    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub frmRegistroCobranza_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "Pagos Gerente (Cierre - Bypass de periodo)"

        ' The comparison is strictly greater than, so the last allowed day passes silently. For
        ' example, with a value of 5, day 5 opens directly and day 6 shows the prompt.
        If Date.Today.Day > DIAS_VENTANA_CIERRE Then
            If MsgBox("Esta pantalla registra PAGOS TARDIOS del cierre y normalmente se usa en los primeros " & DIAS_VENTANA_CIERRE & " DIAS del mes." & vbCrLf & "Hoy es dia " & Date.Today.Day & ". ¿Continuar de todos modos?",
                      vbYesNo Or vbQuestion, "Pagos Gerente - Cierre") = vbNo Then
                ' The close is queued to run after the Load handler returns. Return skips all of
                ' the grid and combo setup below.
                BeginInvoke(New MethodInvoker(Sub() Me.Close()))
                Return
            End If
        End If

        ' Button permissions are evaluated only for the "INCLUYENTE" profile, after trimming and
        ' upper-casing. The same call repeats at the end of Load, after the combos are filled.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)

        VOficina.btnMostrar(cmdRefrescar)


        FormateaGrid()
        CrearDtRel()

        ' The query status filter starts on "CAPTURA", the same status that Reset gives new
        ' captures.
        CboEstatusConsulta.Text = "CAPTURA"
        ' One helper fills both the capture and query account combos. Only the Boolean argument
        ' differs, and the same pattern is used for the moneda and sucursal query combos.
        VOficina.pubRellenarCboCtaBancos(CboCuentas, Glb_Usuario, False, "", "")
        VOficina.pubRellenarCboCtaBancos(CboCuentasConsultas, Glb_Usuario, True, "", "")

        Conexiones.CargarBancos(CboBancos)
        CatalogosSAT.pubRellenarCboCatalogos(cboUsoCfdi, "USO_CFDI_PAGO", False)
        CatalogosSAT.pubRellenarCboCatalogos(CboFormaPago, "FORMAPAGO", False)
        CatalogosSAT.pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        CatalogosSAT.pubRellenarCboCatalogos(cboMonedaConsulta, "MONEDA", True)
        Conexiones.pubRellenarCboSucursales(cboSucursal, False, Glb_TipoSucursales_Clientes)
        Conexiones.pubRellenarCboSucursales(CboSucursalesConsultas, True, Glb_TipoSucursales_Clientes)
        cboMonedaConsulta.SelectedIndex = 0
        Dim arr(6) As String
        ' The declared seven-slot array is replaced by the helper's result. Only elements 0 to 2
        ' are read, so that result needs at least three entries.
        arr = CatalogosSAT.pubTraerArticuloActividad()
        Me.txtCveProdServ.Text = arr(0)
        Me.txtDescripcionServicio.Text = arr(1)
        Me.CboUnidadVta.Text = arr(2)
        CatalogosSAT.pubRellenarCboCatalogos(cboTipoRelacionCFDI, "TIPO_RELACION_CFDI_PAGO", False)

        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
    End Sub

    Private Sub frmRegistroCobranza_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Any assignment below that raises an error is skipped, and the remaining ones still run.
        On Error Resume Next

        ' Example: with a form height of 600 and FrameAcciones at 80, SSTab gets 480. With
        ' FrameConsultas at 100, Grid then gets 340. GridPoliza is fixed at 135, and
        ' GridAplicaciones takes whatever remains of FrameArticulos.
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
        FrameArticulos.Height = SSTab.Height - FrameEncabezados.Height - 40
        GridPoliza.Height = 135
        GridAplicaciones.Height = FrameArticulos.Height - GridPoliza.Height

    End Sub

    ''' <summary>
    ''' Enables the list-level actions. DesActivaAcciones is its exact counterpart, and the Opciones
    ''' pair toggles Aceptar/Cancela separately.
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
    ''' Only modes 1, 2 and 10 change anything; any other value enables just the header frame.
    ''' </summary>
    Private Sub ActivaControles()

        FrameEncabezados.Enabled = True

        If AccionMovimientoCob = 1 Then 'Si es Nuevo Movimiento
            ' In a new movement the detail frame stays disabled, while sucursal and customer
            ' search are open for the header.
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
        ElseIf AccionMovimientoCob = 2 Then 'Si es Modificacion de uno Existente 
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
            ' When editing an existing movement, the sucursal is locked.
            cboSucursal.Enabled = False

            ' Once GridAplicaciones has rows, the customer, currency and exchange rate are locked.
            ' With no rows they stay editable.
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


        ElseIf AccionMovimientoCob = 10 Then 'Si es Modificacion  para cancelar 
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
    ''' Only the header frame and the two apply buttons are affected. FrameArticulos and the
    ''' individual control states set by ActivaControles are left as they were.
    ''' </summary>
    Private Sub DesActivaControles()

        FrameEncabezados.Enabled = False
        btnAplicar.Visible = False
        btnDesaplicar.Visible = False

    End Sub

End Class
