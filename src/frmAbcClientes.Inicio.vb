' Sets up and manages the customer maintenance form: on load it resets the form's action state,
' fills the combo boxes from catalogue and lookup sources, applies default values and
' profile-based button permissions, then lays out the tab and grid. Two pairs of helpers switch
' the form between browsing (Nuevo, Modificar, Consultar, Eliminar, report and refresh) and
' editing (Aceptar, Cancela, Salir) by enabling one button group and disabling the other. A
' separate routine loads the branch and salesperson rows for one customer from a data reader into
' dgvClienteSucursal.
Partial Public Class frmAbcClientes
    Inherits System.Windows.Forms.Form

    Private WithEvents btn_sla As Button

    Private Sub FormateaGrid()
        ' If any named column is missing, Grid.Columns throws, the later formatting steps are
        ' skipped, and the message box names this routine.
        On Error GoTo ManejaError
        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("colPlazo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColCredito").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25F, FontStyle.Regular)
        Exit Sub
ManejaError:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( FormateaGrid )")
    End Sub

    ''' <summary>
    ''' Both frames are hidden together. The grid height, which depends on FrameConsultas.Visible,
    ''' only changes the next time frmAbcClientes_SizeChanged runs.
    ''' </summary>
    Public Sub OcultarAcciones()
        frameAcciones.Visible = False
        FrameConsultas.Visible = False
    End Sub

    Public Sub MuestraAcciones()
        frameAcciones.Visible = True
        FrameConsultas.Visible = True
    End Sub

    Private Sub RellenaGrid_Rel_Cli_Suc(sId_Cliente As String)
        Dim Dr As SqlClient.SqlDataReader

        On Error GoTo ManejaError

        ' The reader is fetched before the cursor changes. If this call fails, Dr is still
        ' Nothing, which is why the handler checks it before closing.
        Dr = CLI_SP_Rel_Suc_Ven_Cli(sId_Cliente)

        Me.Cursor = Cursors.WaitCursor
        ' The grid is cleared first, so a customer with no rows leaves it empty rather than
        ' showing the previous customer's rows.
        Me.dgvClienteSucursal.Rows.Clear()
        If Dr.HasRows Then
            Do While Dr.Read
                ' The values are passed by position, so they must follow the column order of
                ' dgvClienteSucursal.
                Me.dgvClienteSucursal.Rows.Add(Trim(Dr.Item("Id_Sucursal")), Trim(Dr.Item("Id_vendedor")), Trim(Dr.Item("Vendedor")), Trim(Dr.Item("Direccion")), Trim(Dr.Item("entrecalles")), Trim(Dr.Item("colonia")), Trim(Dr.Item("cpostal")), Trim(Dr.Item("ciudad")), Trim(Dr.Item("edo")), Trim(Dr.Item("pais")), Trim(Dr.Item("c_pais")), Trim(Dr.Item("NoExterior")), Trim(Dr.Item("NoInterior")))
            Loop
        End If
        Dr.Close()
        Dr = Nothing

        Me.Cursor = Cursors.Default
        Exit Sub
ManejaError:
        Me.Cursor = Cursors.Default
        ' Closes the reader on failure so it is not left open.
        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid_Rel_Cli_Suc )")
    End Sub

    Private Sub frmAbcClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NetVariables.AccionClientes = NetEnum.AccionFormulario.Ninguno

        Call VOficina.btnMostrar(cmdRefrescar)
        Call FormateaGrid()

        Call Conexiones.pubRellenarCboPlazos(Me.TxtPlazo, "")
        Call CatalogosSAT.pubRellenarCboCatalogos(Me.CmbPais, "PAIS", False)
        Call CatalogosSAT.pubRellenarCboCatalogos(Me.CmbPaisS, "PAIS", False)
        Call Conexiones.pubRellenarCbos(Me.CboLista, "VtasListasPrecios", "Id", "Descripcion", False, True)

        Call CatalogosSAT.pubRellenarCboCatalogos(Me.CboMetodoPago, "METODOPAGO", False)
        Call CatalogosSAT.pubRellenarCboCatalogos(Me.cboFormaPago, "FORMAPAGO", False)
        Call CatalogosSAT.pubRellenarCboCatalogos(Me.cboUsoCFDI, "USO_CFDI_PMORAL", False)
        Call CatalogosSAT.pubRellenarCboCatalogos(Me.Cbo_RegimenFiscal, "REGIMEN_FISCAL", False)

        If CboEstatusConsulta.Items.Count > 0 Then
            CboEstatusConsulta.SelectedIndex = 0
        End If

        ' Only the INCLUYENTE profile has its buttons decided by EvaluarAcciones here. For any
        ' other profile the buttons keep their designer state on load.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            Call EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

        Call Conexiones.pubRellenarCboSucursales(Me.CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        Call Conexiones.pubRellenarCboSucursales(Me.cmbsucursal, False, Glb_TipoSucursales_Clientes)

        ' These defaults are set after the combos are filled, so the values can match loaded
        ' items.
        Me.CboMetodoPago.SelectedValue = "PUE"
        Me.cboFormaPago.SelectedValue = "99"
        txtLimite.Text = FormatCurrency("0", 2)
        TxtPlazo.Text = "0"

        TraerSegCan()
        ' The size handler has no Handles clause, so it is called directly here for the initial
        ' layout.
        frmAbcClientes_SizeChanged(sender, e)
    End Sub

    Private Sub frmAbcClientes_SizeChanged(sender As Object, e As EventArgs)
        ' Errors are ignored, for example setting SelectedIndex = 0 when CboEstatusConsulta has no
        ' items.
        On Error Resume Next
        ' For example, with Height 600 and frameAcciones 80, SStab gets 480. The grid then gets
        ' 350 when a 100-high FrameConsultas is visible, or 470 when it is hidden.
        SStab.Height = Me.Height - frameAcciones.Height - 40
        If FrameConsultas.Visible = True Then
            Grid.Height = SStab.Height - FrameConsultas.Height - 30
        Else
            Grid.Height = SStab.Height - 10
        End If
        CboEstatusConsulta.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Refresh and report are always re-enabled. Only the four action buttons depend on the
    ''' profile.
    ''' </summary>
    Private Sub ActivaAcciones()
        cmdRefrescar.Enabled = True
        CmdReporte.Enabled = True

        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            Call EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        Else
            cmdNuevo.Enabled = True
            cmdModificar.Enabled = True
            cmdConsultar.Enabled = True
            cmdEliminar.Enabled = True
        End If
    End Sub

    Private Sub ActivaOpciones()
        cmdAceptar.Enabled = True
        cmdCancela.Enabled = True
        cmdSalir.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears every browse action, including refresh and report, so ActivaAcciones must run to
    ''' restore them.
    ''' </summary>
    Private Sub DesActivaAcciones()
        cmdNuevo.Enabled = False
        cmdModificar.Enabled = False
        cmdConsultar.Enabled = False
        cmdEliminar.Enabled = False
        CmdReporte.Enabled = False

        cmdRefrescar.Enabled = False
    End Sub

    Private Sub DesActivaOpciones()
        cmdAceptar.Enabled = False
        cmdCancela.Enabled = False
        cmdSalir.Enabled = False
    End Sub

End Class
