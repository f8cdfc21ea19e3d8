Imports torreVio.NetFunciones

Partial Public Class SolicitudDeGastos
    Inherits System.Windows.Forms.Form

    Private WithEvents btnReembolso As System.Windows.Forms.Button
    Private WithEvents btnProrroga As System.Windows.Forms.Button

#Region "Metodos Generales ABC"
    ''' <summary>
    ''' Activa las Acciones del Formuario
    ''' </summary>
    Private Sub ActivaAcciones()
        CmdNuevo.Enabled = True
        CmdModificar.Enabled = True
        CmdConsultar.Enabled = True
        CmdEliminar.Enabled = True
        CmdActualizar.Enabled = True
        CmdRefrescar.Enabled = True
        CmdReporte.Enabled = True
    End Sub
    ''' <summary>
    ''' Desactiva las Acciones del Formuario
    ''' </summary>
    Private Sub DesActivaAcciones()
        CmdNuevo.Enabled = False
        CmdModificar.Enabled = False
        CmdConsultar.Enabled = False
        CmdActualizar.Enabled = False
        CmdEliminar.Enabled = False
        CmdReporte.Enabled = False
    End Sub
    ''' <summary>
    ''' Activa las Opciones del Formuario
    ''' </summary>
    Private Sub ActivaOpciones()
        CmdAceptar.Enabled = True
        CmdCancela.Enabled = True
    End Sub
    ''' <summary>
    ''' Desactiva las Opciones del Formuario
    ''' </summary>
    Private Sub DesActivaOpciones()
        CmdAceptar.Enabled = False
        CmdCancela.Enabled = False
    End Sub

    ''' <summary>
    ''' Trae el Nombre del Usuario que Inicio Session
    ''' </summary>
    ''' <remarks>
    '''     Agregar un Empleado
    ''' </remarks>
    Private Sub cargaEmpleadoGasto(ByRef combo As ComboBox)
        ' The old source is dropped before the new table is bound, so a repeated call replaces
        ' the list instead of adding to it.
        combo.DataSource = Nothing
        Dim tabla As New DataTable
        tabla.Columns.Add("Nombre", GetType(String))
        tabla.Columns.Add("valor", GetType(Integer))
        ' The combo gets exactly one row, the logged-in user's name and employee id, so
        ' without the permission the requester filter cannot be changed.
        tabla.Rows.Add(NetVariables.Glb_NombreUsuario, NetVariables.Glb_Id_Empleado_Logueado)
        combo.DataSource = tabla
        combo.DisplayMember = "Nombre"
        combo.ValueMember = "valor"

    End Sub

#End Region


    Private Sub SolicitudDeGastos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Se ha agregado un valor de fechas por defecto para traer datos
        DpFechaIni.Value = New Date(Now().Year, Now.Month, 1)
        ' The period runs from day 1 to the month's last day, e.g. February 2024 gives 1 to 29
        ' and April gives 1 to 30.
        DpFechaFin.Value = New Date(Now().Year, Now.Month, Date.DaysInMonth(Now.Year, Now.Month))
        'envio del nombre del Formulario
        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then
            ' The profile check ignores case and outer spaces. For any other profile the New,
            ' Modify, Query and Delete buttons keep their design-time state.
            EvaluarAcciones(Me.Name, CmdNuevo, CmdModificar, CmdConsultar, CmdEliminar)
        End If

        pubRellenarCboSucursales(CboSucursalConsulta, True, NetVariables.Glb_TipoSucursales_Clientes)
        CboEstatusConsulta.Text = "TODOS"
        CmbTpoGastoConsulta.SelectedItem = "TODOS"

        'Sólo con el permiso correspondiente se desbloquea poder Solicitar Gastos por otro usario.
        If PermisosSolicitudGastos(NetVariables.Glb_Usuario, "SOLICITAR_GTS_PRA_OTROS") Then
            SolGtsOtros = True
            SetComboEmpleadoUnico(CmbSolicitanteConsulta, 0, "TODOS")
            btnBuscaSolicitante.Visible = True
        Else
            cargaEmpleadoGasto(CmbSolicitanteConsulta)
            SolGtsOtros = False
            btnBuscaSolicitante.Visible = False
        End If

        'Sólo se muestra el botón de verificar gastos si tiene el permiso
        If PermisosSolicitudGastos(NetVariables.Glb_Usuario, "VERIFICAR_GASTOS") Then
            BtnVerificarGasto.Visible = True
        Else
            BtnVerificarGasto.Visible = False
        End If

        ' This only stores the permission; no control is shown or hidden by it here.
        VerificarEnPlazo = PermisosSolicitudGastos(NetVariables.Glb_Usuario, "VERIFICAR_GTS_EN_PLAZO")

        'Sólo se muestra el botón de aprobar gastos si tiene el permiso
        If PermisosSolicitudGastos(NetVariables.Glb_Usuario, "AUTORIZAR_GASTOS") Then
            btnAprobar.Visible = True
        Else
            btnAprobar.Visible = False
        End If

        'Sólo se muestra el botón de autorizar gastos por finanzas si tiene el permiso
        If PermisosSolicitudGastos(NetVariables.Glb_Usuario, "AUTORIZAR_GASTOS_FINANZAS") Then
            btnAutorizaFinanzas.Visible = True
        Else
            btnAutorizaFinanzas.Visible = False
        End If
        'Sólo se muestra el botón de Registrar un Pago si tiene el permiso
        If PermisosSolicitudGastos(NetVariables.Glb_Usuario, "REGISTRAR_PAGO_GASTO") Then
            btnRegistraPago.Visible = True
            ' Only payers start with the pending-payment filter checked; for everyone else it
            ' keeps its design-time state.
            chkPendientePago.Checked = True
        Else
            btnRegistraPago.Visible = False
        End If

        If PermisosSolicitudGastos(NetVariables.Glb_Usuario, "AUTORIZAR_REEMBOLZO") Then
            btnReembolso.Visible = True
        Else
            btnReembolso.Visible = False
        End If

        'Acción temporal de regulariación de gastos
        cmdRegSinFiltro.Visible = False

        If PermisosSolicitudGastos(NetVariables.Glb_Usuario, "PRORROGA_COMPROBACION") Then
            btnProrroga.Visible = True
        Else
            btnProrroga.Visible = False
        End If

        'Si el botón de prórroga está visible y si el botón reembolso no está visible se alinea la prórroga a la posición del reembolso para no dejar hueco.
        If Not PermisosSolicitudGastos(NetVariables.Glb_Usuario, "AUTORIZAR_REEMBOLZO") Then
            ' This asks for the refund permission again instead of reading
            ' btnReembolso.Visible. The extension button takes the refund button's place
            ' whenever refund is denied, even if the extension button is hidden too.
            btnProrroga.Location = btnReembolso.Location
        End If


        '-------------------------------------------------------
        'COMENTARIOS
        '-------------------------------------------------------
        ttComentarios.ToolTipTitle = "Ejemplo de un comentario completo"
        ttComentarios.InitialDelay = 300    ' aparece a los 0.3s de hover
        ttComentarios.ReshowDelay = 100    ' reaparece rápido al mover el ratón
        ttComentarios.AutoPopDelay = 30000  ' seguirá mostrándose 30s antes de ocultarse

        ' The same example text is attached to the box and both labels, so hovering any of
        ' them shows it.
        ttComentarios.SetToolTip(txtComentarios, EJEMPLO_COMENTARIO)
        ttComentarios.SetToolTip(Label45, EJEMPLO_COMENTARIO)
        ttComentarios.SetToolTip(lblPalabrasComentario, EJEMPLO_COMENTARIO)

    End Sub
    Private Sub CmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNuevo.Click
        AccionSolicitudGasto = 1
        ' Actions are locked while editing so only Accept or Cancel ends the new request.
        ' Refresh is not touched by DesActivaAcciones and stays usable.
        DesActivaAcciones()
        ActivaOpciones()
        'cargamos codcboEmpresas
        pubRellenarCboEmpresas(CmbEmpresa, False)
        pubRellenarCboSucursales(CmbSucursal, False, NetVariables.Glb_TipoSucursales_Clientes)
        'cargamos combo de moneda pesos
        CmbMoneda.Text = "PESOS"
        'inicializamos estos controles activos dentro de cmdnuevoclick
        CmbEmpresa.Enabled = True
        CmbSucursal.Enabled = True
        CmbMoneda.Enabled = True
        ' The requester combo is enabled here whether or not the user may request for others.
        CmbSolicitaGasto.Enabled = True
        'accion nuevo
        iSelectTab = 1
        SSTab.SelectedTab = TabSolicitud

        'Se reactivan los controles que pueden haberse ocultado por un reembolso en un solicitante de PRA
        txtMonto.Enabled = True
        txtComentarios.Enabled = True
        TxtConcepto.Enabled = True
        CmbTpoGastoSol.Enabled = True
        ' The type is set before CargaComboGasto and before the account check below, which
        ' only loads accounts for SOLICITUD DE GASTOS.
        CmbTpoGastoSol.SelectedItem = "SOLICITUD DE GASTOS"
        CargaComboGasto()

        CmbClabeDestino.Enabled = True
        txtTitularDestino.Enabled = True

        ' The previous request's accounts, holder and bank are cleared. They are only refilled
        ' below for an expense request with a numeric requester.
        CmbClabeDestino.Items.Clear()
        CmbClabeDestino.Text = ""
        txtTitularDestino.Text = ""
        txtBancoDestino.Text = ""

        DpFechaSalida.Enabled = True
        DpFechaRetorno.Enabled = True

        ' Both travel dates start today, so a new request begins as a one-day trip until the
        ' user changes them.
        DpFechaSalida.Value = Date.Today
        DpFechaRetorno.Value = Date.Today

        'iniciamos la comprobación de palabras
        ActualizaContadorPalabras()
        ' Visibility is applied after the type and the account fields are reset, so it
        ' reflects the new request's state.
        AplicaVisibilidadClabe()

        Dim Id_Empleado As Integer
        ' AndAlso stops at the first false test, so ToString is never called on a missing
        ' selection. If the value is not an integer, no accounts are loaded and the account
        ' list stays empty.
        If UCase(Trim(CmbTpoGastoSol.Text)) = "SOLICITUD DE GASTOS" AndAlso CmbSolicitaGasto.SelectedValue IsNot Nothing _
           AndAlso Integer.TryParse(CmbSolicitaGasto.SelectedValue.ToString(), Id_Empleado) Then
            CargaCuentasDeposito(Id_Empleado)

        End If

    End Sub

End Class
