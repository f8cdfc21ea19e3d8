' Lists clients with an open balance whose consultation day matches the weekday chosen in DtpDe,
' shows their peso and dollar balances, and keeps a log of collection calls to them in
' ClientesLlamadas. RellenaGrid runs the query built by EstableceSql and fills Grid. A grid click
' copies the row's call ID, client ID, name and call date into form fields and the dFechaAlta
' fields, which the action buttons and ConsultaLlamada then read. Each action button loads the
' record from the grid row or through TraerDatosCliente and swaps which buttons are enabled.
' cmdAceptar then inserts, updates or deactivates the call, resets the form and refills the grid.
' The steps share global state: the Glb_ connection, company and user values, and the Supervisor
' flag that frmSupervisor sets.
Imports System.Data.SqlClient


'*******************************
'*                             *
'* Alta, Baja y Consulta de    *
'* Catalago de Deudas de       *
'* Clientes                    *
'*                             *
'*******************************
'
''' <summary>
''' This form keeps collection call notes in ClientesLlamadas. AccionClientes is not declared here.
''' In this form 0 means idle, 1 new, 2 edit, 3 view and 4 void. cmdAceptar and cmdCancela act on
''' it.
''' </summary>
Public Class frmbitacoraCobranza
    ' Submenu de Clientes

    Dim CodCliente As String
    Dim Contacto As Integer
    Dim AccionContactos As Integer
    ''' <summary>
    ''' Gate for SStab_Selecting. ResetTABS sets it to 1 just before a programmatic SelectTab, and
    ''' the handler sets it back to 0, so only that one tab change gets through.
    ''' </summary>
    Dim iSelectTab As Integer
    ''' <summary>
    ''' Day, month and year of the selected call's fechaAlta, or of DtpDe when the row has no call.
    ''' Grid_Click and Grid_CellClick fill them, and ConsultaLlamada uses them to look for a call on
    ''' that same day.
    ''' </summary>
    Dim dFechaAltaDia As Integer
    Dim dFechaAltaMes As Integer
    Dim dFechaAltaAnio As Integer

    Private Sub FormateaGrid()
    End Sub

    ''' <summary>
    ''' Sets up the idle state when the form opens: optional permission check, no pending action,
    ''' and the first query type selected.
    ''' </summary>
    Private Sub frmAbcClientes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only the INCLUYENTE profile has its buttons passed to NetFunciones.EvaluarAcciones. Other
        ' profiles keep the designer's enabled state.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

        ' Starting idle makes cmdCancela close without a message and makes ResetTABS take its idle
        ' branch.
        AccionClientes = NetEnum.AccionFormulario.Ninguno

        FormateaGrid()
        ' Setting SelectedIndex to 0 on an empty combo throws, so the assignment only runs when
        ' there are items.
        If CboTipoConsulta.Items.Count > 0 Then
            CboTipoConsulta.SelectedIndex = 0
        End If
    End Sub

    Private Sub frmAbcClientes_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Errors from these assignments are ignored, so a resize never raises an error dialog.
        On Error Resume Next
        ' The tab control fills the height left below the action frame, less a 40-pixel margin,
        ' and the grid fills the tab less the query frame and 30 more pixels.
        Me.SStab.Height = Me.Height - frameAcciones.Height - 40
        Me.Grid.Height = Me.SStab.Height - FrameConsultas.Height - 30
    End Sub

    ''' <summary>
    ''' In the idle state the record actions (new, edit, view, delete, refresh, report) are on and
    ''' the confirm options are off. DesActivaAcciones with ActivaOpciones gives the reverse state
    ''' used while an action is pending.
    ''' </summary>
    Private Sub ActivaAcciones()
        cmdNuevo.Enabled = True
        cmdModificar.Enabled = True
        cmdConsultar.Enabled = True
        cmdEliminar.Enabled = True
        cmdRefrescar.Enabled = True
        CmdReporte.Enabled = True
    End Sub

    Private Sub ActivaOpciones()
        cmdAceptar.Enabled = True
        cmdCancela.Enabled = True
        cmdSalir.Enabled = True
    End Sub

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

    ''' <summary>
    ''' Clears the call's client, answer, comment and six balance boxes. txtIdLlamada,
    ''' CmbClasificacion and DtpPago keep their values, so callers that need a new selection read it
    ''' again from the grid.
    ''' </summary>
    Private Sub Reset()
        AccionContactos = 0
        Contacto = 0
        TxtIdCliente.Clear()
        TxtContesto.Clear()
        TxtNombreCliente.Clear()
        txtComentarios.Clear()
        txtSaldoctoM.Clear()
        txtSaldoVenceM.Clear()
        txtSaldoNoVenM.Clear()
        txtSaldoctoD.Clear()
        txtSaldoVenceD.Clear()
        txtSaldoNoVenD.Clear()
    End Sub

    ''' <summary>
    ''' FrmDatos is both enabled and shown here, and both disabled and hidden in DesActivaControles.
    ''' View and delete therefore set Visible back to True afterwards to show the data read-only.
    ''' </summary>
    Private Sub ActivaControles()
        FrmDatos.Enabled = True
        txtComentarios.Enabled = True
        TxtContesto.Enabled = True
        CmbClasificacion.Enabled = True
        DtpPago.Enabled = True
        FrmDatos.Visible = True
    End Sub

    Private Sub DesActivaControles()
        FrmDatos.Enabled = False
        txtComentarios.Enabled = False
        TxtContesto.Enabled = False
        CmbClasificacion.Enabled = False
        DtpPago.Enabled = False
        FrmDatos.Visible = False
    End Sub

    Public Sub ActivaAccionesCreditos()
    End Sub

    Public Sub DesactivaAccionesCreditos()
    End Sub

    ''' <summary>
    ''' Options 1 and 2 enable the data controls and 3 disables them. Any other value leaves them as
    ''' they are.
    ''' </summary>
    Private Sub Activar(ByVal Opcion As Integer)
        Select Case Opcion
            Case 1
                ActivaControles()
            Case 2
                ActivaControles()
            Case 3 ' Eliminar
                DesActivaControles()
        End Select
    End Sub


    ''' <summary>
    ''' Loads the call whose ID is in txtIdLlamada, together with its client's live balances, into
    ''' the edit fields. It returns True only when a row was read and any supervisor check passed.
    ''' The row is chosen by txtIdLlamada, not by the argument.
    ''' </summary>
    Public Function TraerDatosCliente(ByVal Cliente As String) As Boolean
        On Error GoTo L0
        Dim FilasAfetadas As Integer
        Dim dr As SqlDataReader
        Dim sql As String = ""

        ' With no call ID the function exits before running any query, and the Boolean result
        ' stays at its default of False.
        If Len(Trim(txtIdLlamada.Text)) <= 0 Then Exit Function


        sql = " Select "

        sql = sql & " L.ID, "
        sql = sql & " C.id_cliente, "
        sql = sql & " C.nombre,             "
        ' Calls join on C.id_cli, while balances and filters use C.id_cliente. These six
        ' subqueries are repeated in EstableceSql and must be kept in step. Documents with
        ' fechavence before GETDATE() go to the saldoVencido pair, those after go to saldoNoVen,
        ' and one exactly at GETDATE() goes to neither.
        sql = sql & " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente and d.saldodocto > 0 and d.c_moneda = 'MXN') as saldoMXN,  "
        sql = sql & " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente and d.saldodocto > 0 and d.c_moneda = 'USD') as saldoDLL,  "
        sql = sql & " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente And d.saldodocto > 0 And d.fechavence < GETDATE() and d.c_moneda = 'MXN') as saldoVencidoMXN,  "
        sql = sql & " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente And d.saldodocto > 0 And d.fechavence < GETDATE() and d.c_moneda = 'USD') as saldoVencidoDLL,  "
        sql = sql & " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente And d.saldodocto > 0 And d.fechavence > GETDATE() and d.c_moneda = 'MXN') as saldoNoVenMXN,  "
        sql = sql & " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente And d.saldodocto > 0 And d.fechavence > GETDATE() and d.c_moneda = 'USD') as saldoNoVenDLL,"
        sql = sql & " COALESCE(L.atendio,'') as Atendio, "
        sql = sql & " COALESCE(L.clasificacion,'') as Estado, "
        sql = sql & " COALESCE(L.observaciones,'') as Obs, COALESCE(L.fechaAlta,'') as Alta, "
        sql = sql & " COALESCE(L.fechaSolucion,'') as Solucion, "
        sql = sql & " COALESCE(L.usuario,'') as Usuario "
        sql = sql & " from clientes C "
        sql = sql & " LEFT JOIN ClientesLlamadas L ON C.id_empresa=L.id_empresa and C.id_cli = L.id_cliente "
        sql = sql & " Where C.Id_Empresa=@Id_Empresa"
        ' Filtering on L.ID in WHERE drops clients that have no matching call, so the LEFT JOIN
        ' returns either the one call or nothing. Calls of any estatus can be loaded here,
        ' including deactivated ones.
        sql = sql & " And L.ID = @ID"


        Dim cmd As New SqlCommand(sql, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa & "")
        cmd.Parameters.AddWithValue("@ID", Trim(txtIdLlamada.Text))
        dr = cmd.ExecuteReader()
        ' The result stays False unless a row passes the check below. An empty reader or a denied
        ' authorization therefore both report failure to the caller.
        TraerDatosCliente = False
        FilasAfetadas = 0
        If Not dr.HasRows Then Exit Function
        While dr.Read
            FilasAfetadas = FilasAfetadas + 1
            TxtIdCliente.Text = Trim(dr("id_cliente"))
            ' The ID is written back from the database row, so the box holds the stored form of
            ' the ID rather than the typed text.
            txtIdLlamada.Text = dr("ID")
            TxtNombreCliente.Text = Trim(dr("nombre"))
            txtSaldoctoM.Text = Trim(dr("saldoMXN"))
            txtSaldoctoD.Text = Trim(dr("saldoDLL"))
            txtSaldoVenceM.Text = Trim(dr("saldoVencidoMXN"))
            txtSaldoVenceD.Text = Trim(dr("saldoVencidoDLL"))
            txtSaldoNoVenM.Text = Trim(dr("saldoNoVenMXN"))
            txtSaldoNoVenD.Text = Trim(dr("saldoNoVenDLL"))
            TxtContesto.Text = Trim(dr("Atendio"))
            CmbClasificacion.Text = Trim(dr("Estado"))
            txtComentarios.Text = Trim(dr("Obs"))
            ' The solution date from the row is assigned to the picker, which converts the text
            ' back to a date.
            DtpPago.Value = Trim(dr("Solucion"))
            ' Both dates are formatted as year/month/day text, so comparing the strings follows
            ' date order (month 9 is written as 09 and sorts before 10). A call registered on any
            ' earlier day needs supervisor authorization before it can be opened.
            If Format(dr("Alta"), "yyyy/MM/dd") < Format(Date.Now, "yyyy/MM/dd") Then
                frmSupervisor.txtPermisoAutorizacion.Text = "SERVICIO_SIN_CHECKLIST"
                frmSupervisor.ShowDialog()
                ' The flag is set back to NO right away so that the next protected action has to
                ' ask for authorization again.
                If Supervisor = "SI" Then
                    Supervisor = "NO"
                Else
                    MsgBox("dia anterior", MsgBoxStyle.OkOnly, "Error (TraerDatosCliente)")
                    dr.Close()
                    Exit Function
                End If
            End If
            ' Set inside the loop, after the date check, so the result becomes True only when a
            ' row got past the authorization step.
            TraerDatosCliente = True
        End While
        dr.Close()
        dr = Nothing

        ' The title shows how many rows were read, for example one call gives " (1) ".
        Me.Text = My.Application.Info.ProductName + " (" & FilasAfetadas & ") " & "Llamada cliente Encontrada "
        Exit Function
' Any runtime error in the query or the field loading lands here. The reader is closed, the result
' stays False and the error text is shown.
L0:
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (TraerDatosCliente)")
    End Function

    ''' <summary>
    ''' Builds the grid query. It returns one row per client with open documents, plus that client's
    ''' active calls. Clients with no active call still appear once, with an empty call ID and
    ''' default text in the call columns.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim sql As String

        sql = ""

        sql = sql & " select "
        sql = sql & " L.ID, "
        sql = sql & " C.id_cliente, "
        sql = sql & " C.nombre,             "
        sql = sql & " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente and d.saldodocto > 0 and d.c_moneda = 'MXN') as saldoMXN,  "
        sql = sql & " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente and d.saldodocto > 0 and d.c_moneda = 'USD') as saldoDLL,  "
        sql = sql & " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente And d.saldodocto > 0 And d.fechavence < GETDATE() and d.c_moneda = 'MXN') as saldoVencidoMXN,  "
        sql = sql & " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente And d.saldodocto > 0 And d.fechavence < GETDATE() and d.c_moneda = 'USD') as saldoVencidoDLL,  "
        sql = sql & " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente And d.saldodocto > 0 And d.fechavence > GETDATE() and d.c_moneda = 'MXN') as saldoNoVenMXN,  "
        sql = sql & " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente And d.saldodocto > 0 And d.fechavence > GETDATE() and d.c_moneda = 'USD') as saldoNoVenDLL,"
        sql = sql & " COALESCE(L.atendio,'') as Atendio, "
        sql = sql & " COALESCE(L.clasificacion,'') as Estado, "
        ' Day, month and year of fechaAlta are returned as separate columns, with fixed defaults
        ' when there is no call. They go into the grid's fa columns, from which Grid_Click fills
        ' the dFechaAlta fields.
        sql = sql & " COALESCE(L.observaciones,'') as Obs, COALESCE(L.fechaAlta,'01/01/1900') as Alta,COALESCE(day(L.fechaAlta),'01') as faDia,COALESCE(month(L.fechaAlta),'01') as faMes,COALESCE(year(L.fechaAlta),'1990') as faAnio, "
        sql = sql & " COALESCE(L.fechaSolucion,'') as Solucion, "
        sql = sql & " COALESCE(L.usuario,'') as Usuario "
        sql = sql & " from clientes C "
        ' Because estatus = 1 sits in the join condition and not in WHERE, deactivated calls are
        ' hidden but their client still shows up with empty call columns.
        sql = sql & " LEFT JOIN ClientesLlamadas L ON C.id_empresa=L.id_empresa and C.id_cli=L.id_cliente and (L.estatus = 1 ) "
        sql = sql & " Where C.id_empresa =@Id_Empresa"
        ' Matches clients on the full day name that WeekdayName gives for DtpDe. With Sunday as
        ' the first day in both calls, a Wednesday gives Weekday 4, which maps back to Wednesday's
        ' name, so diaconsulta has to hold names in that same form.
        sql = sql & " and diaconsulta = '" & WeekdayName(Weekday(DtpDe.Value.Date, FirstDayOfWeek.Sunday), False, FirstDayOfWeek.Sunday) & "'"
        If Trim(TxtClienteConsulta.Text) <> "" Then
            ' The matching @Id_Cliente parameter is added in RellenaGrid whether or not this
            ' clause is present, so the parameter names here and there must agree.
            sql = sql & " And C.id_cliente =@Id_Cliente "
        End If

        If Trim(TxtFiltroNombre.Text) <> "" Then
            ' The name filter is a parameterised substring match, so typed text is matched
            ' anywhere in the client name.
            sql = sql & " And (c.Nombre Like '%' + @Nombre + '%')"
        End If

        ' Only clients with at least one document whose saldodocto is not zero are listed. A
        ' client with only negative documents is listed, but its balance columns read 0, because
        ' the subqueries add up positive saldodocto only.
        sql = sql & " And C.id_cliente  in ( "
        sql = sql & " Select distinct(Id_Cliente) From CLI_EdoCta  D where D.id_empresa=@Id_Empresa and saldodocto <>0 "
        sql = sql & " "
        sql = sql & " ) "
        sql = sql & " Order By C.id_cliente Asc "
        EstableceSql = sql
    End Function

    ''' <summary>
    ''' Runs EstableceSql, rebuilds the grid and appends an empty yellow row. A progress bar counts
    ''' rows while they load, and any database error is shown in a message box.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo L0
        Dim dr As SqlDataReader
        Dim FilasAfetadas As Integer

        Dim sql As String = EstableceSql()
        Dim cmd As New SqlCommand(sql, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa & "")
        ' All three parameters are always added. Empty filter text is passed as an empty string,
        ' and EstableceSql then leaves that clause out.
        cmd.Parameters.AddWithValue("@Id_Cliente", Trim(TxtClienteConsulta.Text))
        cmd.Parameters.AddWithValue("@Nombre", Trim(TxtFiltroNombre.Text))
        dr = cmd.ExecuteReader
        ' borramos el grid.
        FilasAfetadas = 0
        Me.Cursor = Cursors.WaitCursor
        ' The grid is cleared only after ExecuteReader has succeeded, so a query failure leaves
        ' the earlier rows on screen.
        Grid.Rows.Clear()

        Barra.Value = 0

        If dr.HasRows Then
            While dr.Read
                ' The reader gives no total row count in advance, so Maximum is raised to Value +
                ' 1 on each row before Value moves up. For three rows the bar goes 0→1, 1→2, 2→3
                ' and ends full.
                Barra.Value = FilasAfetadas
                Grid.Rows.Add(Trim(dr("id_cliente")),
                              dr("ID"),
                              Trim(dr("nombre")),
                              Trim(dr("saldoMXN")),
                              Trim(dr("saldoDLL")),
                              Trim(dr("saldoVencidoMXN")),
                              Trim(dr("saldoVencidoDLL")),
                              Trim(dr("saldoNoVenMXN")),
                              Trim(dr("saldoNoVenDLL")),
                              Trim(dr("Atendio")),
                              Trim(dr("Estado")),
                              Trim(dr("Obs")),
                              Trim(dr("Alta")),
                              Trim(dr("Solucion")),
                              Trim(dr("Usuario")),
                              Trim(dr("faDia")),
                              Trim(dr("faMes")),
                              Trim(dr("faAnio")))
                ' The column values are added in the designer's column order. Click handlers read
                ' column 0 as the client ID, column 1 as the call ID and column 2 as the name, and
                ' read the fa columns by name.
                FilasAfetadas = FilasAfetadas + 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            End While
        End If
        Barra.Value = Barra.Maximum

        Me.Cursor = Cursors.Default

        ' This empty row gives an empty call ID when clicked, so the click handlers take the date
        ' from DtpDe, and cmdNuevo asks the user to pick a record.
        Grid.Rows.Add("", "", "", "", "", "", "", "", "", "", "", "", "") 'Agrega Fila en Blanco
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow 'Pinta de Amarillo la Fila en Blanco
        Me.Text = My.Application.Info.ProductName + " (" & CStr(FilasAfetadas) & ") " & "Clientes Encontrados "
        dr.Close()
        dr = Nothing
        Exit Sub
' On error the cursor and bar are restored and the message is shown. Rows already added to the
' grid stay.
L0:
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub

    ''' <summary>
    ''' Returns "yes", after warning the user, when the client in TxtIdCliente already has a call on
    ''' the date held in the dFechaAlta fields. Otherwise it returns Nothing, which does not compare
    ''' equal to "yes" in cmdNuevo.
    ''' </summary>
    Private Function ConsultaLlamada()

        Dim sql As String = ""
        Dim dr As SqlDataReader

        If Len(Trim(TxtIdCliente.Text)) > 0 Then
            sql = " SELECT COUNT(ID) FROM ClientesLlamadas where id_empresa=@Id_Empresa"
            ' The date parts are Integer fields, so concatenating them yields only digits. Calls
            ' of every estatus are counted, including deactivated ones.
            sql = sql & " and id_cliente = @Id_Cliente and year(FechaAlta)= " & dFechaAltaAnio & " and month(FechaAlta) = " & dFechaAltaMes & " and day(FechaAlta)= " & dFechaAltaDia
            Dim cmd As New SqlCommand(sql, Glb_cnnServer())
            cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa & "")
            cmd.Parameters.AddWithValue("@Id_Cliente", TxtIdCliente.Text)
            dr = cmd.ExecuteReader
            If dr.HasRows Then
                While dr.Read
                    ' COUNT always returns exactly one row, so this loop runs once and the test is
                    ' whether that count is above zero.
                    If dr(0) > 0 Then
                        MsgBox("Este cliente ya tiene una llamada de cobro en curso.", MsgBoxStyle.Critical, Me.Text)
                        ConsultaLlamada = "yes"
                        dr.Close()
                        Exit Function
                    End If
                End While
            End If
            dr.Close()
            dr = Nothing
        End If

    End Function

    ''' <summary>
    ''' Inserts a new active call for TxtIdCliente with the balances shown on screen, the answer,
    ''' classification, comments, the current time and the promised payment date. It returns False
    ''' and shows the error when the insert fails.
    ''' </summary>
    Private Function InsertaCliente() As Boolean
        On Error GoTo L0
        Dim sql As String
        Dim cmd As SqlCommand

        sql = ""
        sql = sql & " Insert into ClientesLlamadas ("
        sql = sql & " Id_empresa,    "
        sql = sql & " Id_Cliente,    "
        sql = sql & " saldoDoctoM,       "
        sql = sql & " saldoDoctoD,       "
        sql = sql & " saldoVencidoM,  "
        sql = sql & " saldoVencidoD,  "
        sql = sql & " saldoNormalM,   "
        sql = sql & " saldoNormalD,   "
        sql = sql & " atendio,        "
        sql = sql & " clasificacion,      "
        sql = sql & " observaciones,     "
        sql = sql & " fechaAlta,   "
        sql = sql & " fechaSolucion,       "
        sql = sql & " usuario,    "
        sql = sql & " estatus)    "
        sql = sql & " Values ("
        sql = sql & "@Id_Empresa,"
        sql = sql & "@Id_Cliente,"
        sql = sql & "@saldoDoctoM,"
        sql = sql & "@saldoDoctoD,"
        sql = sql & "@saldoVencidoM,"
        sql = sql & "@saldoVencidoD,"
        sql = sql & "@saldoNormalM,"
        sql = sql & "@saldoNormalD,"
        sql = sql & "@atendio,"
        sql = sql & "@clasificacion,"
        sql = sql & "@observaciones,"
        sql = sql & "@fechaAlta,"
        sql = sql & "@fechaSolucion,"
        sql = sql & "@usuario,"
        ' New calls are written with estatus 1 so the grid query, which joins only on estatus 1,
        ' picks them up.
        sql = sql & " 1 )"
        cmd = New SqlCommand(sql, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        cmd.Parameters.AddWithValue("@Id_Cliente", Trim(TxtIdCliente.Text))
        cmd.Parameters.AddWithValue("@saldoDoctoM", Trim(txtSaldoctoM.Text))
        cmd.Parameters.AddWithValue("@saldoDoctoD", Trim(txtSaldoctoD.Text))
        cmd.Parameters.AddWithValue("@saldoVencidoM", Trim(txtSaldoVenceM.Text))
        cmd.Parameters.AddWithValue("@saldoVencidoD", Trim(txtSaldoVenceD.Text))
        cmd.Parameters.AddWithValue("@saldoNormalM", Trim(txtSaldoNoVenM.Text))
        cmd.Parameters.AddWithValue("@saldoNormalD", Trim(txtSaldoNoVenD.Text))
        cmd.Parameters.AddWithValue("@atendio", Trim(TxtContesto.Text))
        cmd.Parameters.AddWithValue("@clasificacion", Trim(CmbClasificacion.Text))
        cmd.Parameters.AddWithValue("@observaciones", Trim(txtComentarios.Text))
        ' fechaAlta is the client machine's current time sent as text. In .NET format strings the
        ' slash is the culture's date separator, so the database has to accept that text as a
        ' date.
        cmd.Parameters.AddWithValue("@fechaAlta", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
        ' Only the date part of DtpPago is kept, so the time is always midnight. It is saved even
        ' when the picker is hidden because the classification is not PROMESA PAGO.
        cmd.Parameters.AddWithValue("@fechaSolucion", Format(DtpPago.Value.Date, "yyyy/MM/dd HH:mm:ss"))
        cmd.Parameters.AddWithValue("@usuario", Trim(Glb_Id_Usuario))
        cmd.ExecuteNonQuery()

        InsertaCliente = True
        Exit Function
L0:

        InsertaCliente = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( InsertaCliente )")
    End Function

    ''' <summary>
    ''' Rewrites every editable column of the call identified by txtIdLlamada and the company.
    ''' estatus and usuario are left unchanged. It returns False and shows the error on failure.
    ''' </summary>
    Private Function ModificaCliente() As Boolean
        On Error GoTo L0
        Dim sql As String
        Dim cmd As SqlCommand

        sql = " "
        sql = sql & " Update ClientesLlamadas Set "

        sql = sql & " Id_Cliente = @Id_Cliente,"
        sql = sql & " saldoDoctoM = @saldoDoctoM,"
        sql = sql & " saldoDoctoD = @saldoDoctoD,"
        sql = sql & " saldoVencidoM = @saldoVencidoM,"
        sql = sql & " saldoVencidoD = @saldoVencidoD,"
        sql = sql & " saldoNormalM = @saldoNormalM,"
        sql = sql & " saldoNormalD = @saldoNormalD,"
        sql = sql & " atendio = @atendio,"
        sql = sql & " clasificacion = @clasificacion,"
        sql = sql & " observaciones = @observaciones,"
        sql = sql & " fechaAlta = @fechaAlta,"
        sql = sql & " fechaSolucion = @fechaSolucion"
        sql = sql & " where id_empresa = @Id_Empresa"
        sql = sql & " and ID = @ID"


        cmd = New SqlCommand(sql, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Id_Cliente", Trim(TxtIdCliente.Text))
        cmd.Parameters.AddWithValue("@saldoDoctoM", Trim(txtSaldoctoM.Text))
        cmd.Parameters.AddWithValue("@saldoDoctoD", Trim(txtSaldoctoD.Text))
        cmd.Parameters.AddWithValue("@saldoVencidoM", Trim(txtSaldoVenceM.Text))
        cmd.Parameters.AddWithValue("@saldoVencidoD", Trim(txtSaldoVenceD.Text))
        cmd.Parameters.AddWithValue("@saldoNormalM", Trim(txtSaldoNoVenM.Text))
        cmd.Parameters.AddWithValue("@saldoNormalD", Trim(txtSaldoNoVenD.Text))
        cmd.Parameters.AddWithValue("@atendio", Trim(TxtContesto.Text))
        cmd.Parameters.AddWithValue("@clasificacion", Trim(CmbClasificacion.Text))
        cmd.Parameters.AddWithValue("@observaciones", Trim(txtComentarios.Text))
        ' fechaAlta is overwritten with the current time on every edit, so an edited call moves to
        ' today. That changes both ConsultaLlamada's same-day check and the earlier-day supervisor
        ' prompt in TraerDatosCliente.
        cmd.Parameters.AddWithValue("@fechaAlta", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
        cmd.Parameters.AddWithValue("@fechaSolucion", Format(DtpPago.Value.Date, "yyyy/MM/dd HH:mm:ss"))
        ' SqlClient matches parameters by name, so adding these two last, after the SET values,
        ' does not matter.
        cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        cmd.Parameters.AddWithValue("@ID", Trim(txtIdLlamada.Text))
        cmd.ExecuteNonQuery()

        ModificaCliente = True
        Exit Function
L0:

        ModificaCliente = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( ModificaCliente )")
    End Function

    ''' <summary>
    ''' Deactivates a call by setting estatus to 0 rather than deleting the row. The grid query then
    ''' no longer joins it, but TraerDatosCliente and ConsultaLlamada still see it.
    ''' </summary>
    Private Function EliminaCliente(ByVal Cliente As Integer) As Boolean
        On Error GoTo L0
        Dim sql As String
        Dim cmd As SqlCommand

        sql = ""
        sql = sql & " Update ClientesLlamadas Set "
        sql = sql & " estatus = 0 "
        sql = sql & " where id_empresa = @Id_Empresa"
        sql = sql & " and ID = '" & Cliente & "'"

        cmd = New SqlCommand(sql, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        cmd.ExecuteNonQuery()

        EliminaCliente = True
        Exit Function
L0:

        EliminaCliente = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( EliminaCliente )")
    End Function

    ''' <summary>
    ''' Counts the client's rows in Cli_Edocta and returns True only when there are none. Otherwise
    ''' it shows the count in a message and returns False.
    ''' </summary>
    Private Function SePuedeEliminar(ByVal Cliente As String) As Boolean
        Dim sql As String = ""
        SePuedeEliminar = False
        sql = ""
        sql = sql & " Select Count (*) As Registros  "
        sql = sql & " From Cli_Edocta"
        sql = sql & " where id_empresa = @Id_Empresa"
        sql = sql & " and Id_Cliente = @Id_Cliente"


        Dim cmd As New SqlCommand(sql, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        cmd.Parameters.AddWithValue("@Id_Cliente", Trim(Cliente))
        Dim RegistrosEncontrados As Long = cmd.ExecuteScalar()

        If RegistrosEncontrados >= 1 Then
            SePuedeEliminar = False
            MsgBox("No se puede eliminar el cliente, tiene " & RegistrosEncontrados & " en la tabla de 'clisaldos'.", MsgBoxStyle.Critical, Me.Text)
        Else
            SePuedeEliminar = True
        End If

    End Function

    ''' <summary>
    ''' Starts a new call for the client in the current grid row. It stops when ConsultaLlamada
    ''' finds a call on the selected date, or when no client is selected.
    ''' </summary>
    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        ' After any refresh the grid holds at least the blank yellow row, so this test passes
        ' whenever RellenaGrid has run.
        If Grid.RowCount > 0 Then
            If ConsultaLlamada() = "yes" Then
                AccionClientes = NetEnum.AccionFormulario.Ninguno
                Reset()
                ResetTABS()
                Exit Sub
            Else
                If Len(Trim(TxtIdCliente.Text)) <= 0 Then
                    MsgBox("Por favor seleccione un registro.", MsgBoxStyle.Critical, Me.Text)
                    Exit Sub
                Else
                    AccionClientes = 1
                    DesActivaAcciones()
                    ActivaOpciones()
                    ActivaControles()
                    Reset()
                    ResetTABS()
                    ' Reset has just cleared these boxes, so the client ID, name and six balances
                    ' are copied again from the current grid row, columns 0 and 2 to 8.
                    TxtIdCliente.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(0).Value.ToString

                    TxtNombreCliente.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(2).Value.ToString
                    txtSaldoctoM.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(3).Value.ToString
                    txtSaldoctoD.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(4).Value.ToString
                    txtSaldoVenceM.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(5).Value.ToString
                    txtSaldoVenceD.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(6).Value.ToString
                    txtSaldoNoVenM.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(7).Value.ToString
                    txtSaldoNoVenD.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(8).Value.ToString
                    ' Selecting index 0 raises CmbClasificacion_SelectedIndexChanged, which shows
                    ' the payment date only when that first item is PROMESA PAGO.
                    CmbClasificacion.SelectedIndex = 0
                    TxtContesto.Focus()
                    Me.Text = My.Application.Info.ProductName + " ( Registrar Nuevo Cliente )"

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Edits the call last picked in the grid. A row without a call ID is treated as a request to
    ''' start a new call instead.
    ''' </summary>
    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If Me.Grid.Rows.Count < 1 Then
            MsgBox("Por favor seleccione un registro.", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionClientes = 2

        ' Rows for clients without an active call have an empty call ID, so editing one hands
        ' control to cmdNuevo_Click, which sets its own AccionClientes value.
        If Len(Trim(txtIdLlamada.Text)) <= 0 Then
            cmdNuevo_Click(sender, e)
            Exit Sub
        End If
        ' Uses the call ID that the last grid click left in txtIdLlamada. This handler does not
        ' read the grid row again.
        If TraerDatosCliente(CodCliente) Then
            ActivaControles()
            ResetTABS()
            ActivaOpciones()
            DesActivaAcciones()
            Me.Text = My.Application.Info.ProductName + " ( Modificar Informacion del Cliente )"
            TxtContesto.Focus()
            cmdSalir.Enabled = False
        Else
            MsgBox("El Cliente : " & Trim(CodCliente) & " No Ha Sido Localizado, Refresca Los Datos", MsgBoxStyle.Critical, "Proveedor no Localizado")
        End If
    End Sub

    ''' <summary>
    ''' Loads the current row's call for read-only viewing. txtIdLlamada is refreshed from the row
    ''' first, because TraerDatosCliente reads it.
    ''' </summary>
    Private Sub cmdConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConsultar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Por favor seleccione un registro.", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionClientes = 3
        txtIdLlamada.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(1).Value.ToString
        TxtIdCliente.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(0).Value.ToString
        If TraerDatosCliente(CodCliente) Then
            ' DesActivaControles also hides FrmDatos, so FrmDatos.Visible is set back to True
            ' below to show the data disabled.
            DesActivaControles()
            ResetTABS()
            ActivaOpciones()
            DesActivaAcciones()
            Me.Text = My.Application.Info.ProductName + " ( Modificar Informacion del Cliente )"
            TxtContesto.Focus()
            cmdSalir.Enabled = False
            FrmDatos.Visible = True
        Else
            MsgBox("El registro : " & Trim(CodCliente) & " No Ha Sido Localizado, Refresca Los Datos", MsgBoxStyle.Critical, "Proveedor no Localizado")
        End If
    End Sub

    ' eliminacion de registro
    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click

        ' Prepares deactivation of the current row's call. The data is shown read-only, and the
        ' actual update waits for cmdAceptar.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionClientes = 4

        txtIdLlamada.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(1).Value.ToString
        TxtIdCliente.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(0).Value.ToString

        ' Val gives 0 for the empty call ID of a client without a call. TraerDatosCliente then
        ' finds nothing and the not-found message is shown.
        Dim Id As Integer = Val(Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(1).Value.ToString)
        If TraerDatosCliente(Id) Then
            DesActivaControles()
            ResetTABS()
            ActivaOpciones()
            DesActivaAcciones()
            FrmDatos.Visible = True

            Me.Text = My.Application.Info.ProductName + "(Eliminar Cliente)"
        Else
            MsgBox("El Cliente : " & Trim(CodCliente) & " No Ha Sido Localizado, Refresca Los Datos", MsgBoxStyle.Critical, "Proveedor no Localizado")
        End If
    End Sub

    ''' <summary>
    ''' Commits the pending action chosen by AccionClientes. In every case, including a failed save
    ''' or a No answer, it returns the form to idle and reloads the grid.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' Para garbar el registro del Cliente
        Select Case AccionClientes
            Case 1, 2
            Case Else
        End Select
        Select Case AccionClientes
            Case 1
                ' Before this insert, cmdNuevo has already checked that the client has no call on
                ' the selected date.
                If InsertaCliente() Then
                    MsgBox("La llamada al cliente: " & Trim(TxtNombreCliente.Text) & " se registro correctamente", MsgBoxStyle.Information, "Llamada registrado correctamente")
                End If
            Case 2
                If MsgBox("Desea guardar los cambios en el estatus de la llamada al cliente : " & Trim(TxtNombreCliente.Text) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = MsgBoxResult.Yes Then
                    ' FrmDatos is hidden only after a successful update. On failure the shared
                    ' reset below still runs.
                    If ModificaCliente() Then
                        MsgBox("El estatus de la llamada al cliente : " & Trim(TxtNombreCliente.Text) & " fue modificado Correctamente", MsgBoxStyle.Information, "Cliente modificado correctamente")
                        FrmDatos.Visible = False
                    End If
                End If
            Case 3
                FrmDatos.Visible = False
            Case 4
                If MsgBox("Deseas eliminar el registro ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = MsgBoxResult.Yes Then
                    ' Deactivation always asks for supervisor authorization, whatever the call's
                    ' date. The flag is reset to NO as soon as it is read.
                    frmSupervisor.txtPermisoAutorizacion.Text = "SERVICIO_SIN_CHECKLIST"
                    frmSupervisor.ShowDialog()
                    If Supervisor = "SI" Then
                        Supervisor = "NO"
                        ' The trimmed text ID is converted to the Integer parameter. Text that is
                        ' not numeric raises an error in the caller here, not inside
                        ' EliminaCliente.
                        If EliminaCliente(Trim(txtIdLlamada.Text)) Then
                            MsgBox("El Cliente Se Elimino Correctamente", MsgBoxStyle.Information, "Cliente Eliminado")
                            FrmDatos.Visible = False
                        End If
                    Else
                        MsgBox("No Tienes Permiso de Eliminar Cliente", MsgBoxStyle.Critical, "Permiso Denegado")
                    End If
                End If
            Case 5
        End Select
        ' This shared reset runs for every action, so after the grid is reloaded a deactivated
        ' call disappears and a new one shows up.
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        AccionClientes = NetEnum.AccionFormulario.Ninguno
        ResetTABS()
        RellenaGrid()
        cmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName + " Llamadas a Clientes"
    End Sub

    Private Sub cmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub cmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancela.Click
        Select Case AccionClientes
            ' Any pending action shows a cancellation notice. In the idle state the form resets
            ' without a message.
            Case 1, 2, 3, 4, 5, 6, 7
                MsgBox("Accion Cancelada", MsgBoxStyle.Exclamation, "Cancelar")
                FrmDatos.Visible = False
            Case Else
        End Select
        ' Nothing is written to the database here. Fields, buttons, tab and title go back to the
        ' idle state.
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        AccionClientes = NetEnum.AccionFormulario.Ninguno
        ResetTABS()
        cmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName + " Catalogo de Clientes "
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Selects the whole text on focus, so typing replaces the previous client ID.
    ''' </summary>
    Private Sub TxtClienteConsulta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtClienteConsulta.GotFocus
        Me.TxtClienteConsulta.SelectionStart = 0
        Me.TxtClienteConsulta.SelectionLength = Len(Me.TxtClienteConsulta.Text)
    End Sub

    ''' <summary>
    ''' When the box loses focus with an ID in it, the client lookup runs and the name is then read
    ''' from Glb_NombreCliente. Any error in the lookup is ignored and leaves the name box
    ''' unchanged.
    ''' </summary>
    Private Sub TxtClienteConsulta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If Me.TxtClienteConsulta.Text.Trim.Length > 0 Then
            CLI_SP_TraerDatosxCliente(Trim(TxtClienteConsulta.Text))
            txtNombreClienteConsulta.Text = Glb_NombreCliente
        End If
    End Sub

    Private Sub TxtFiltroNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFiltroNombre.GotFocus
        Me.TxtFiltroNombre.SelectionStart = 0
        Me.TxtFiltroNombre.SelectionLength = Len(Me.TxtFiltroNombre.Text)
    End Sub

    ''' <summary>
    ''' Moves to the tab at TabIndice for action values 1 to 4 and for idle. iSelectTab is set first
    ''' so SStab_Selecting allows the change. Any other value leaves the tab as it is.
    ''' </summary>
    Public Sub ResetTABS()
        If AccionClientes = 1 Or AccionClientes = 2 Or AccionClientes = 3 Or AccionClientes = 4 Then
            iSelectTab = 1
            SStab.SelectTab(TabIndice)

        ElseIf AccionClientes = NetEnum.AccionFormulario.Ninguno Then
            iSelectTab = 1
            SStab.SelectTab(TabIndice)
        End If
    End Sub

    ''' <summary>
    ''' Exports the rows currently in Grid, the yellow blank row included, after a yes/no
    ''' confirmation.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Copies the clicked row's call ID, client ID and name into the form, and sets the date that
    ''' ConsultaLlamada checks.
    ''' </summary>
    Private Sub Grid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellClick

        If Grid.Rows.Count >= 1 Then
            'traemos los datos del cliente para poder aceptar acciones patra modificar, eliminar y consultar

            txtIdLlamada.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(1).Value.ToString
            TxtIdCliente.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(0).Value.ToString


            TxtNombreCliente.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(2).Value.ToString

            ' Len gives 0 for an empty call ID, so rows without an active call, including the
            ' yellow row, take the date from DtpDe. Those rows' fa cells are not read.
            If Trim(Len(txtIdLlamada.Text)) <= 0 Then
                dFechaAltaDia = DtpDe.Value.Day
                dFechaAltaMes = DtpDe.Value.Month
                dFechaAltaAnio = DtpDe.Value.Year
            Else
                ' For a row with a call, the date comes from the faDia, faMes and faAnio query
                ' columns, so ConsultaLlamada checks that call's own registration day.
                dFechaAltaDia = CInt(Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells("ColfaDia").Value.ToString)
                dFechaAltaMes = CInt(Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells("ColfaMes").Value.ToString)
                dFechaAltaAnio = CInt(Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells("colfaAnio").Value.ToString)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Clicking any of the six balance cells opens the client's statement modally, with the
    ''' currency taken from the clicked column.
    ''' </summary>
    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        If Grid.Rows.Count >= 1 Then
            ' In Visual Basic And binds tighter than Or, so the row-count test applies only to the
            ' SaldoDLL comparison. The outer If already ensures there are rows.
            If Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "saldoVencidoMXN" Or Me.Grid.Columns(Me.Grid.CurrentCell.ColumnIndex).Name = "saldoVencidoDLL" _
            Or Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "saldoNoVenMXN" Or Me.Grid.Columns(Me.Grid.CurrentCell.ColumnIndex).Name = "saldoNoVenDLL" _
            Or Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "SaldoMXN" Or Me.Grid.Columns(Me.Grid.CurrentCell.ColumnIndex).Name = "SaldoDLL" And Grid.Rows.Count >= 1 Then

                ' The client ID is read by column name, and the flag box is set to 2 before the
                ' statement form is shown.
                frmEdoCuentaCliente.txtCliente.Text = CType(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Id_Cliente").Value, String)
                frmEdoCuentaCliente.txtbandera.Text = "2"
                If Me.Grid.Columns(Me.Grid.CurrentCell.ColumnIndex).Name = "saldoVencidoDLL" _
               Or Me.Grid.Columns(Me.Grid.CurrentCell.ColumnIndex).Name = "saldoNoVenDLL" Or Me.Grid.Columns(Me.Grid.CurrentCell.ColumnIndex).Name = "SaldoDLL" Then
                    frmEdoCuentaCliente.CboMoneda.Text = "DOLARES"
                ElseIf Me.Grid.Columns(Me.Grid.CurrentCell.ColumnIndex).Name = "saldoVencidoMXN" Or Me.Grid.Columns(Me.Grid.CurrentCell.ColumnIndex).Name = "saldoNoVenMXN" Or Me.Grid.Columns(Me.Grid.CurrentCell.ColumnIndex).Name = "SaldoMXN" Then
                    frmEdoCuentaCliente.CboMoneda.Text = "PESOS"
                End If

                frmEdoCuentaCliente.StartPosition = FormStartPosition.CenterScreen
                frmEdoCuentaCliente.MaximizeBox = False
                frmEdoCuentaCliente.MinimizeBox = False
                frmEdoCuentaCliente.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' After the modal client picker closes, its choice is read from Glb_IdCliente and
    ''' Glb_NombreCliente, and focus moves to the refresh button. Errors are ignored.
    ''' </summary>
    Private Sub BtnBuscaProv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscaProv.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        txtNombreClienteConsulta.Text = Glb_NombreCliente
        cmdRefrescar.Focus()

    End Sub

    ''' <summary>
    ''' Cancels every tab change except one that ResetTABS has just allowed, so the user cannot
    ''' switch tabs by clicking. Each allowed change uses up the permission.
    ''' </summary>
    Private Sub SStab_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles SStab.Selecting
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Opens FrmSelCliCtasBancarias only when iAccion is 2.
    ''' </summary>
    Private Sub btnCtaBancaria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If iAccion = 2 Then
            FrmSelCliCtasBancarias.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Does the same copying as Grid_CellClick, so selection also updates when the grid is clicked
    ''' outside a cell.
    ''' </summary>
    Private Sub Grid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grid.Click
        If Grid.Rows.Count >= 1 Then
            'traemos los datos del cliente para poder aceptar acciones patra modificar, eliminar y consultar

            txtIdLlamada.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(1).Value.ToString
            TxtIdCliente.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(0).Value.ToString


            TxtNombreCliente.Text = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells(2).Value.ToString

            If Trim(Len(txtIdLlamada.Text)) <= 0 Then
                dFechaAltaDia = DtpDe.Value.Day
                dFechaAltaMes = DtpDe.Value.Month
                dFechaAltaAnio = DtpDe.Value.Year
            Else
                dFechaAltaDia = CInt(Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells("ColfaDia").Value.ToString)
                dFechaAltaMes = CInt(Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells("ColfaMes").Value.ToString)
                dFechaAltaAnio = CInt(Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells("colfaAnio").Value.ToString)
            End If


        End If
    End Sub

    ''' <summary>
    ''' The payment date and its label are shown only when the classification text is exactly
    ''' PROMESA PAGO. For any other value, including an empty one, they are hidden.
    ''' </summary>
    Private Sub CmbClasificacion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbClasificacion.SelectedIndexChanged
        If CmbClasificacion.Text <> "PROMESA PAGO" Then
            Label18.Visible = False
            DtpPago.Visible = False
            Exit Sub
        End If
        Label18.Visible = True
        DtpPago.Visible = True
    End Sub

    Private Sub TxtClienteConsulta_TextChanged(sender As Object, e As EventArgs) Handles TxtClienteConsulta.TextChanged
    End Sub
End Class
