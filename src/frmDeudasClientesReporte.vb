' Lists the collection calls recorded for customers and lets the user add, edit, view or
' soft-delete one call at a time. RellenaGrid runs the query that EstableceSql builds from the
' filter controls, fills Grid and then appends a yellow trailing row. The action buttons copy the
' current row's call ID and customer ID into text boxes, and TraerDatosCliente reads those boxes
' to reload the call with live balances. cmdAceptar_Click then writes to the database according to
' AccionClientes, a variable declared outside this class; both it and cmdCancela_Click put that
' variable back to Ninguno. Tabs change only through ResetTABS, which arms iSelectTab so that
' SStab_Selecting lets exactly that one switch through.
Imports System.Data.SqlClient
Public Class frmDeudasClientesReporte
    ''' <summary>
    ''' Read by the Modificar, Consultar and Eliminar handlers for TraerDatosCliente and for their
    ''' not-found messages; no method in this class assigns it.
    ''' </summary>
    Dim CodCliente As String
    ''' <summary>
    ''' Reset sets this field and AccionContactos back to zero; no other method in this class
    ''' touches either one.
    ''' </summary>
    Dim Contacto As Integer
    Dim AccionContactos As Integer
    ''' <summary>
    ''' Gate for SStab_Selecting. A value of 1 lets the next tab change through, and the handler
    ''' then sets it back to 0, so any later change is cancelled until ResetTABS arms it again.
    ''' </summary>
    Dim iSelectTab As Integer

    Private Sub FormateaGrid()

    End Sub

    ''' <summary>
    ''' For an INCLUYENTE profile, the form name and the four record buttons are passed to
    ''' NetFunciones.EvaluarAcciones before anything else is set up.
    ''' </summary>
    Private Sub frmAbcClientes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If
        ' These defaults pick the first payment-status entry and the second status entry, and
        ' EstableceSql reads both combos as filters on the first refresh.
        CmbEstatusPago.SelectedIndex = 0
        CboEstatus.SelectedIndex = 1
        AccionClientes = NetEnum.AccionFormulario.Ninguno
        FormateaGrid()

    End Sub
    ''' <summary>
    ''' On Error Resume Next skips a failing height assignment without a message. The tab control is
    ''' kept 40 pixels shorter than the space left below the action frame, and the grid is kept 30
    ''' pixels shorter than the space left below the query frame.
    ''' </summary>
    Private Sub frmAbcClientes_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        On Error Resume Next
        SStab.Height = Me.Height - frameAcciones.Height - 40
        Grid.Height = SStab.Height - FrameConsultas.Height - 30
    End Sub

    ''' <summary>
    ''' The action handlers enable this set of list-level buttons together with DesActivaOpciones,
    ''' or the opposite pair, so that only one group of buttons is live at a time.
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
    ''' Clears the call fields and zeroes the two contact counters. It leaves txtIdLlamada,
    ''' CmbClasificacion and DtpPago alone, so those keep their last values until something
    ''' overwrites them.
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
    ''' Shows the edit frame and enables its editable fields. DesActivaControles hides and disables
    ''' exactly the same set of controls.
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
    ''' Maps action codes 1 and 2 to editable controls and code 3 to read-only ones. Any other code
    ''' leaves the controls as they are.
    ''' </summary>
    Private Sub Activar(ByVal Opcion As Integer)

        Select Case Opcion

            Case 1 'Nuevo
                ActivaControles()

            Case 2 'Modificar
                ActivaControles()

            Case 3 'Consultar
                DesActivaControles()

        End Select
    End Sub

    ''' <summary>
    ''' Selects the call by company and by the ID in txtIdLlamada, and fills the edit fields from
    ''' that row. The balances are summed live from CLI_EdoCta, not taken from the snapshots stored
    ''' on the call. Returns True once a row has been copied.
    ''' </summary>
    Function TraerDatosCliente(ByVal Cliente As String) As Boolean

        ' Any runtime error, such as a failed connection or a value that cannot convert, jumps to
        ' L0. The function then returns whatever its result held at that moment.
        On Error GoTo L0
        Dim MyConsulta As String = " Select "
        MyConsulta += " L.ID, "
        MyConsulta += " C.id_cliente, "
        MyConsulta += " C.nombre,             "
        ' Each subquery sums only the positive saldodocto values for this customer and company,
        ' split by currency. COALESCE turns an empty set into 0 rather than NULL, so Trim below
        ' never meets DBNull.
        MyConsulta += " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente and d.saldodocto > 0 and d.c_moneda = 'MXN') as saldoMXN,  "
        MyConsulta += " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente and d.saldodocto > 0 and d.c_moneda = 'USD') as saldoDLL,  "
        ' The split uses fechavence < GETDATE() here and > GETDATE() for the NoVen sums. A
        ' document whose fechavence equals GETDATE() falls into neither sum.
        MyConsulta += " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente And d.saldodocto > 0 And d.fechavence < GETDATE() and d.c_moneda = 'MXN') as saldoVencidoMXN,  "
        MyConsulta += " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente And d.saldodocto > 0 And d.fechavence < GETDATE() and d.c_moneda = 'USD') as saldoVencidoDLL,  "
        MyConsulta += " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente And d.saldodocto > 0 And d.fechavence > GETDATE() and d.c_moneda = 'MXN') as saldoNoVenMXN,  "
        MyConsulta += " (select COALESCE(SUM(saldodocto),0) from CLI_EdoCta d where d.id_empresa=C.id_empresa and d.id_cliente = C.Id_cliente And d.saldodocto > 0 And d.fechavence > GETDATE() and d.c_moneda = 'USD') as saldoNoVenDLL,"
        MyConsulta += " COALESCE(L.atendio,'') as Atendio, "
        MyConsulta += " COALESCE(L.clasificacion,'') as Estado, "
        MyConsulta += " COALESCE(L.observaciones,'') as Obs, COALESCE(L.fechaAlta,'') as Alta, "
        MyConsulta += " COALESCE(L.fechaSolucion,'') as Solucion, "
        MyConsulta += " COALESCE(L.usuario,'') as Usuario "
        MyConsulta += " from clientes C "
        ' Because the WHERE clause also filters on L.ID, a customer without a matching call row is
        ' dropped. This join therefore returns the same rows an inner join would.
        MyConsulta += " LEFT JOIN ClientesLlamadas L ON C.id_empresa=L.id_empresa and C.id_cli = L.id_cliente "
        MyConsulta += " Where C.Id_Empresa=@Id_Empresa"
        MyConsulta += " And L.ID = @ID"


        Dim CMD As New SqlCommand(MyConsulta, Glb_cnnServer())
        ' The two-argument If sends an empty string when the global company ID is Nothing.
        CMD.Parameters.AddWithValue("@Id_Empresa", If(Glb_Id_Empresa, ""))
        CMD.Parameters.AddWithValue("@ID", Trim(txtIdLlamada.Text))
        Dim DRR As SqlDataReader = CMD.ExecuteReader
        TraerDatosCliente = False
        Dim icount As Integer = 0
        ' When nothing matches, the function returns False here and skips the title update below.
        If Not DRR.HasRows Then Return False
        ' Every row writes to the same controls, so if several rows came back the last one wins.
        ' icount counts the rows read, for the form title.
        While DRR.Read()
            icount += 1
            TxtIdCliente.Text = Trim(DRR("id_cliente"))
            txtIdLlamada.Text = DRR("ID")
            TxtNombreCliente.Text = Trim(DRR("nombre"))
            txtSaldoctoM.Text = Trim(DRR("saldoMXN"))
            txtSaldoctoD.Text = Trim(DRR("saldoDLL"))
            txtSaldoVenceM.Text = Trim(DRR("saldoVencidoMXN"))
            txtSaldoVenceD.Text = Trim(DRR("saldoVencidoDLL"))
            txtSaldoNoVenM.Text = Trim(DRR("saldoNoVenMXN"))
            txtSaldoNoVenD.Text = Trim(DRR("saldoNoVenDLL"))
            TxtContesto.Text = Trim(DRR("Atendio"))
            CmbClasificacion.Text = Trim(DRR("Estado"))
            txtComentarios.Text = Trim(DRR("Obs"))
            ' The trimmed Solucion text is converted implicitly to a Date. Text that cannot be
            ' parsed raises an error, which is handled at L0.
            DtpPago.Value = Trim(DRR("Solucion"))
            TraerDatosCliente = True
        End While
        DRR.Close()
        DRR = Nothing
        ' With one call found, for example, the title shows the product name followed by "(1)".
        Me.Text = My.Application.Info.ProductName & " (" & icount & ")" & " Llamada cliente Encontrada "
        Exit Function
' Shows the error text with the method name in the caption. The result is still False unless a
' previous row had been copied completely.
L0:
        DRR = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (TraerDatosCliente)")
    End Function
    ''' <summary>
    ''' Builds the list query. It reads the balance snapshots stored on each call row, and its inner
    ''' join drops customers that have no calls. A condition is appended only for a filled-in
    ''' filter, while RellenaGrid always supplies all four parameters; SQL Server ignores a
    ''' parameter the text does not reference.
    ''' </summary>
    Private Function EstableceSql() As String
        EstableceSql = ""
        Dim MyConsulta As String = ""
        MyConsulta += " select "
        MyConsulta += " L.ID, "
        MyConsulta += " C.id_cliente, "
        MyConsulta += " C.nombre, "
        MyConsulta += " COALESCE(L.saldoDoctoM,'') as saldoDoctoM, "
        MyConsulta += " COALESCE(L.saldoDoctoD,'') as saldoDoctoD, "
        MyConsulta += " COALESCE(L.saldoVencidoM,'') as saldoVencidoM, "
        MyConsulta += " COALESCE(L.saldoVencidoD,'') as saldoVencidoD, "
        MyConsulta += " COALESCE(L.saldoNormalM, '') as saldoNormalM, "
        MyConsulta += " COALESCE(L.saldoNormalD,'') as saldoNormalD, "
        MyConsulta += " COALESCE(L.atendio,'') as Atendio, "
        MyConsulta += " COALESCE(L.clasificacion,'') as Estado, "
        MyConsulta += " COALESCE(L.observaciones,'') as Obs, "
        MyConsulta += " COALESCE(L.fechaAlta,'') as Alta, "
        MyConsulta += " COALESCE(L.fechaSolucion,'') as Solucion, "
        MyConsulta += " COALESCE(L.usuario,'') as Usuario "
        MyConsulta += " from clientes C "
        MyConsulta += " INNER JOIN ClientesLlamadas L ON C.id_empresa=L.id_empresa and  C.id_cli=L.id_cliente  "
        MyConsulta += " Where C.id_empresa =@Id_Empresa"


        ' ACTIVO keeps rows with estatus 1 and ELIMINADO keeps rows with estatus 0. Any other
        ' status text adds no condition, so both kinds appear.
        If Trim(CboEstatus.Text) = "ACTIVO" Then
            MyConsulta += " and L.estatus = 1 "
        ElseIf Trim(CboEstatus.Text) = "ELIMINADO" Then
            MyConsulta += " and L.estatus = 0 "
        End If

        If Trim(CmbEstatusPago.Text) <> "TODOS" Then
            MyConsulta += " And L.clasificacion =@Clasificacion "
        End If
        ' Both ends of the BETWEEN are the same weekday name, so the test is an equality on
        ' diaconsulta. A Monday date gives Weekday 2, and WeekdayName(2) with Sunday first returns
        ' Monday's full name in the current culture.
        MyConsulta += " and diaconsulta between " & "'" & WeekdayName(Weekday(DtpDe.Value.Date), False, FirstDayOfWeek.Sunday) & "' and '" & WeekdayName(Weekday(DtpDe.Value.Date), False, FirstDayOfWeek.Sunday) & "' "

        If Trim(TxtClienteConsulta.Text) <> "" Then
            MyConsulta += " And C.id_cliente =@Cliente "
        End If

        If Trim(TxtFiltroNombre.Text) <> "" Then
            ' The name filter is a contains match, because the % wildcards are joined around the
            ' parameter inside SQL.
            MyConsulta += " And (c.Nombre Like '%' + @Nombre + '%')"
        End If
        MyConsulta += " Order By C.id_cliente Asc "

        EstableceSql = MyConsulta
    End Function
    ''' <summary>
    ''' Refills Grid from EstableceSql's query. It counts the promise-to-pay rows and the dispute
    ''' rows for BtnContador, and keeps the progress bar and the title in step with the number of
    ''' rows read.
    ''' </summary>
    Private Sub RellenaGrid()

        On Error GoTo L0

        Dim MyConsulta As String = EstableceSql()
        Dim CMD As New SqlCommand(MyConsulta, Glb_cnnServer())
        CMD.Parameters.AddWithValue("@Id_Empresa", If(Glb_Id_Empresa, ""))
        CMD.Parameters.AddWithValue("@Clasificacion", Trim(CmbEstatusPago.Text))
        CMD.Parameters.AddWithValue("@Cliente", Trim(TxtClienteConsulta.Text))
        CMD.Parameters.AddWithValue("@Nombre", Trim(TxtFiltroNombre.Text))
        Dim DRR As SqlDataReader = CMD.ExecuteReader
        Dim iTotal As Integer = 0
        Dim CountPagos As Integer = 0
        Dim CountDev As Integer = 0
        ' The wait cursor is set back to normal both on success and at L0.
        Me.Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()
        Barra.Value = 0
        If DRR.HasRows Then
            While DRR.Read()
                ' Value is set to the running count before the row is added. Maximum is then
                ' raised to Value + 1 before Value is increased, so Value never goes above
                ' Maximum. For the first row: Value 0, Maximum 1, then Value 1.
                Barra.Value = iTotal
                ' Values are placed by position, so the nth value lands in the nth designer
                ' column, whatever the column names are. The query gives the classification as
                ' Estado; the Clasificacion column gets no value of its own.
                Grid.Rows.Add(
                         Trim(DRR("id_cliente")),
                         DRR("ID"),
                         Trim(DRR("nombre")),
                         Trim(DRR("saldoDoctoM")),
                        Trim(DRR("saldoDoctoD")),
                         Trim(DRR("saldoVencidoM")),
                         Trim(DRR("saldoVencidoD")),
                         Trim(DRR("saldoNormalM")),
                        Trim(DRR("saldoNormalD")),
                         Trim(DRR("Estado")),
                         Trim(DRR("Atendio")),
                         Nothing,
                         Trim(DRR("Obs")),
                         Trim(DRR("Alta")),
                         Trim(DRR("Solucion")),
                         Trim(DRR("Usuario"))
                         )

                ' Only the exact texts PROMESA PAGO and INCONFORMIDAD are counted; any other
                ' classification adds to iTotal alone.
                If Trim(DRR("Estado")) = "PROMESA PAGO" Then
                    CountPagos += 1
                ElseIf Trim(DRR("Estado")) = "INCONFORMIDAD" Then
                    CountDev += 1
                End If

                iTotal += 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            End While
        End If
        ' This fills the bar even when the query returned no rows.
        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        BtnContador.Text = " pagos = " & CountPagos & " inconformes = " & CountDev
        ' A blank row of 13 values is appended after the data rows, even when the query returned
        ' none, and the cells past the thirteenth stay empty. After any refresh, this trailing row
        ' means the "Rows.Count < 1" checks in the action handlers find at least one row.
        Grid.Rows.Add(
            "",
            "",
            "",
            "",
            "",
            "",
            "",
            "",
            "",
            "",
            "",
            "",
            "")
        ' The last index is the blank row just added, so only that row is highlighted.
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
        Me.Text = My.Application.Info.ProductName & " (" & iTotal & ")" & " Clientes Encontrados "
        DRR.Close()
        DRR = Nothing
        Exit Sub
' Restores the cursor and fills the bar so an error does not leave the form looking busy, then
' reports the error.
L0:
        DRR = Nothing
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub
    ''' <summary>
    ''' Counts every call row this customer has in the company, whatever its estatus or
    ''' classification. A count above zero shows a warning and returns "yes". Otherwise the function
    ''' returns Nothing, which the caller's = "yes" test treats as not equal.
    ''' </summary>
    Private Function ConsultaLlamada() As Object
        Dim myConsulta As String = ""
        myConsulta += " SELECT COUNT(ID) FROM ClientesLlamadas where id_empresa = @Id_Empresa"
        myConsulta += " and id_cliente = @Id_Cliente"

        Dim CMD As New SqlCommand(myConsulta, Glb_cnnServer())
        CMD.Parameters.AddWithValue("@Id_Empresa", If(Glb_Id_Empresa, ""))
        CMD.Parameters.AddWithValue("@Id_Cliente", TxtIdCliente.Text)
        Dim DRR As SqlDataReader = CMD.ExecuteReader
        If DRR.HasRows Then
            While DRR.Read
                If DRR(0) > 0 Then
                    MsgBox("Este cliente ya tiene una llamada de cobro en curso.", MsgBoxStyle.Critical, Text)
                    ConsultaLlamada = "yes"
                    Exit Function
                End If
            End While
        End If
        DRR.Close()
        DRR = Nothing
    End Function
    ''' <summary>
    ''' Inserts a new call with estatus 1. The balances shown in the edit fields are stored as text
    ''' snapshots, fechaAlta is the current time and usuario is the global user ID.
    ''' </summary>
    Private Function InsertaCliente() As Boolean
        On Error GoTo L0
        Dim mySql As String = ""

        mySql += " Insert into ClientesLlamadas ("
        mySql += " id_empresa,    "
        mySql += " Id_Cliente,    "
        mySql += " saldoDoctoM,       "
        mySql += " saldoDoctoD,       "
        mySql += " saldoVencidoM,  "
        mySql += " saldoVencidoD,  "
        mySql += " saldoNormalM,   "
        mySql += " saldoNormalD,   "
        mySql += " atendio,        "
        mySql += " clasificacion,      "
        mySql += " observaciones,     "
        mySql += " fechaAlta,   "
        mySql += " fechaSolucion,       "
        mySql += " usuario,    "
        mySql += " estatus)    "
        mySql += " Values ("
        mySql += "@Id_Empresa,"
        mySql += "@Id_Cliente,"
        mySql += "@saldoDoctoM,"
        mySql += "@saldoDoctoD,"
        mySql += "@saldoVencidoM,"
        mySql += "@saldoVencidoD,"
        mySql += "@saldoNormalM,"
        mySql += "@saldoNormalD,"
        mySql += "@atendio,"
        mySql += "@clasificacion,"
        mySql += "@observaciones,"
        mySql += "@fechaAlta,"
        mySql += "@fechaSolucion,"
        mySql += "@usuario,"
        mySql += " 1 )"

        Dim CMD As New SqlCommand(mySql, Glb_cnnServer())
        CMD.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        CMD.Parameters.AddWithValue("@Id_Cliente", Trim(TxtIdCliente.Text))
        CMD.Parameters.AddWithValue("@saldoDoctoM", Trim(txtSaldoctoM.Text))
        CMD.Parameters.AddWithValue("@saldoDoctoD", Trim(txtSaldoctoD.Text))
        CMD.Parameters.AddWithValue("@saldoVencidoM", Trim(txtSaldoVenceM.Text))
        CMD.Parameters.AddWithValue("@saldoVencidoD", Trim(txtSaldoVenceD.Text))
        CMD.Parameters.AddWithValue("@saldoNormalM", Trim(txtSaldoNoVenM.Text))
        CMD.Parameters.AddWithValue("@saldoNormalD", Trim(txtSaldoNoVenD.Text))
        CMD.Parameters.AddWithValue("@atendio", Trim(TxtContesto.Text))
        CMD.Parameters.AddWithValue("@clasificacion", Trim(CmbClasificacion.Text))
        CMD.Parameters.AddWithValue("@observaciones", Trim(txtComentarios.Text))
        ' Dates are sent as formatted text in yyyy/MM/dd HH:mm:ss order, not as Date values.
        CMD.Parameters.AddWithValue("@fechaAlta", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
        ' .Date sets the time to midnight, for example "2024/05/10 00:00:00".
        CMD.Parameters.AddWithValue("@fechaSolucion", Format(DtpPago.Value.Date, "yyyy/MM/dd HH:mm:ss"))
        CMD.Parameters.AddWithValue("@usuario", Trim(Glb_Id_Usuario))
        CMD.ExecuteNonQuery()

        ' Return exits before L0, so the error message appears only after a failure.
        Return True
L0:
        InsertaCliente = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( InsertaCliente )")
    End Function

    ''' <summary>
    ''' Rewrites the call identified by txtIdLlamada, including its customer and balance snapshots.
    ''' fechaAlta is replaced with the current time on every save, while usuario and estatus are
    ''' left as they were.
    ''' </summary>
    Private Function ModificaCliente() As Boolean
        On Error GoTo L0
        Dim mySql As String = " "

        mySql += " Update ClientesLlamadas Set "
        mySql += " Id_Cliente = @Id_Cliente,"
        mySql += " saldoDoctoM = @saldoDoctoM,"
        mySql += " saldoDoctoD = @saldoDoctoD,"
        mySql += " saldoVencidoM = @saldoVencidoM,"
        mySql += " saldoVencidoD = @saldoVencidoD,"
        mySql += " saldoNormalM = @saldoNormalM,"
        mySql += " saldoNormalD = @saldoNormalD,"
        mySql += " atendio = @atendio,"
        mySql += " clasificacion = @clasificacion,"
        mySql += " observaciones = @observaciones,"
        mySql += " fechaAlta = @fechaAlta,"
        mySql += " fechaSolucion = @fechaSolucion"
        mySql += " where id_empresa = @Id_Empresa"
        mySql += " and ID = @ID"

        Dim CMD As New SqlCommand(mySql, Glb_cnnServer())
        CMD.Parameters.AddWithValue("@Id_Cliente", Trim(TxtIdCliente.Text))
        CMD.Parameters.AddWithValue("@saldoDoctoM", Trim(txtSaldoctoM.Text))
        CMD.Parameters.AddWithValue("@saldoDoctoD", Trim(txtSaldoctoD.Text))
        CMD.Parameters.AddWithValue("@saldoVencidoM", Trim(txtSaldoVenceM.Text))
        CMD.Parameters.AddWithValue("@saldoVencidoD", Trim(txtSaldoVenceD.Text))
        CMD.Parameters.AddWithValue("@saldoNormalM", Trim(txtSaldoNoVenM.Text))
        CMD.Parameters.AddWithValue("@saldoNormalD", Trim(txtSaldoNoVenD.Text))
        CMD.Parameters.AddWithValue("@atendio", Trim(TxtContesto.Text))
        CMD.Parameters.AddWithValue("@clasificacion", Trim(CmbClasificacion.Text))
        CMD.Parameters.AddWithValue("@observaciones", Trim(txtComentarios.Text))
        CMD.Parameters.AddWithValue("@fechaAlta", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
        CMD.Parameters.AddWithValue("@fechaSolucion", Format(DtpPago.Value.Date, "yyyy/MM/dd HH:mm:ss"))
        CMD.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        CMD.Parameters.AddWithValue("@ID", Trim(txtIdLlamada.Text))
        CMD.ExecuteNonQuery()
        Return True
L0:
        ModificaCliente = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( ModificaCliente )")
    End Function
    ''' <summary>
    ''' Soft-deletes a call by setting its estatus to 0. The row stays in the table and is listed
    ''' again whenever the status filter is not ACTIVO.
    ''' </summary>
    Private Function EliminaCliente(ByVal Cliente As Integer) As Boolean
        On Error GoTo L0


        Dim mySql As String = ""
        mySql += " Update ClientesLlamadas Set "
        mySql += " estatus = 0 "
        mySql += " where id_empresa = @Id_Empresa"
        mySql += " and ID = @ID"

        Dim CMD As New SqlCommand(mySql, Glb_cnnServer())
        CMD.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        ' The parameter matches the call's ID column, not the customer ID, despite the argument
        ' name.
        CMD.Parameters.AddWithValue("@ID", Cliente)
        CMD.ExecuteNonQuery()

        Return True
L0:
        EliminaCliente = False
        MsgBox(Err.Description, , "Error ( EliminaCliente )")
    End Function

    ''' <summary>
    ''' Returns True only when the customer has no Cli_edocta rows in this company. Otherwise it
    ''' shows the row count and returns False.
    ''' </summary>
    Private Function SePuedeEliminar(ByVal Cliente As String) As Boolean
        SePuedeEliminar = False

        Dim mySql As String = ""
        mySql += " Select Count (*) As Registros  "
        mySql += " From Cli_edocta Where id_empresa=@Id_Empresa and Id_Cliente = @Id_Cliente"

        Dim vResult As Long
        Dim CMD As New SqlCommand(mySql, Glb_cnnServer())
        CMD.Parameters.AddWithValue("@Id_Empresa", If(Glb_Id_Empresa, ""))
        CMD.Parameters.AddWithValue("@Id_Cliente", Trim(Cliente))
        ' ExecuteScalar gives back the COUNT value, which is widened to Long for the test below.
        vResult = CMD.ExecuteScalar

        If vResult >= 1 Then
            SePuedeEliminar = False
            MsgBox("No se puede eliminar el cliente, tiene " & vResult & " en la tabla de 'clisaldos'.", MsgBoxStyle.Critical, Me.Text)
        Else
            SePuedeEliminar = True
        End If

    End Function

    ''' <summary>
    ''' Starts a new call for the customer on the current grid row. ConsultaLlamada refuses when
    ''' that customer already has any call row. Otherwise the edit frame opens, prefilled with the
    ''' row's balance snapshots, and action code 1 is set for cmdAceptar_Click.
    ''' </summary>
    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        'Nuevo
        If Grid.RowCount > 0 Then

            ' In RellenaGrid's column order, cell 0 holds the customer ID and cell 2 the name;
            ' ConsultaLlamada reads the ID from TxtIdCliente.
            TxtIdCliente.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(0).Value.ToString
            TxtNombreCliente.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(2).Value.ToString
            If ConsultaLlamada() = "yes" Then
                AccionClientes = NetEnum.AccionFormulario.Ninguno
                Reset()
                Exit Sub
            End If
            If IsNothing(TxtIdCliente.Text) Then
                MsgBox("Por favor seleccione un registro.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            Else
                AccionClientes = 1
                DesActivaAcciones()
                ActivaOpciones()
                ActivaControles()
                ' Reset runs after the ID and name were copied and clears them. That is why the
                ' fields are copied from the grid again below.
                Reset()
                ResetTABS()

                TxtIdCliente.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(0).Value.ToString
                TxtNombreCliente.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(1).Value.ToString
                ' Cells 3 to 8 hold the stored balance snapshots in pairs, MXN then USD: document,
                ' overdue and not yet due.
                txtSaldoctoM.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(3).Value.ToString
                txtSaldoctoD.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(4).Value.ToString
                txtSaldoVenceM.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(5).Value.ToString
                txtSaldoVenceD.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(6).Value.ToString
                txtSaldoNoVenM.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(7).Value.ToString
                txtSaldoNoVenD.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(8).Value.ToString

                ' The first classification entry is preselected, so a new call is never saved with
                ' an empty classification.
                CmbClasificacion.SelectedIndex = 0
                TxtContesto.Focus()

                Me.Text = My.Application.Info.ProductName & " ( Registrar Nuevo Cliente )"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Action 2. Copies the current row's call ID (cell 1) and customer ID (cell 0) into the boxes
    ''' that TraerDatosCliente reads, and opens the editable frame only if the call is found.
    ''' </summary>
    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Por favor seleccione un registro.", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        Else
            AccionClientes = 2

            txtIdLlamada.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(1).Value.ToString
            TxtIdCliente.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(0).Value.ToString

            If TraerDatosCliente(CodCliente) Then
                ActivaControles()
                ResetTABS()
                ActivaOpciones()
                DesActivaAcciones()
                Me.Text = My.Application.Info.ProductName & " ( Modificar Informacion del Cliente )"
                TxtContesto.Focus()
                ' cmdSalir stays disabled until cmdAceptar_Click or cmdCancela_Click enables it
                ' again.
                cmdSalir.Enabled = False
            Else
                MsgBox("El Cliente : " + Trim(CodCliente) + " No Ha Sido Localizado, Refresca Los Datos", MsgBoxStyle.Critical, "Proveedor no Localizado")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Action 3 follows the same loading path as modify but shows the frame read-only.
    ''' </summary>
    Private Sub cmdConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConsultar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Por favor seleccione un registro.", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        Else
            AccionClientes = 3

            txtIdLlamada.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(1).Value.ToString
            TxtIdCliente.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(0).Value.ToString
            If TraerDatosCliente(CodCliente) Then
                DesActivaControles()
                ResetTABS()
                ActivaOpciones()
                DesActivaAcciones()
                Me.Text = My.Application.Info.ProductName & " ( Modificar Informacion del Cliente )"
                TxtContesto.Focus()
                cmdSalir.Enabled = False
                ' DesActivaControles hid FrmDatos above, so the frame is made visible again here
                ' for viewing.
                FrmDatos.Visible = True
            Else
                MsgBox("El registro : " + Trim(CodCliente) + " No Ha Sido Localizado, Refresca Los Datos", MsgBoxStyle.Critical, "Proveedor no Localizado")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Action 4 loads the call read-only so the user can check it. The delete itself happens in
    ''' cmdAceptar_Click, after a confirmation and supervisor approval.
    ''' </summary>
    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        Else
            AccionClientes = 4

            txtIdLlamada.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(1).Value.ToString
            TxtIdCliente.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(0).Value.ToString
            Dim IdLlamada As Integer = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(1).Value
            If TraerDatosCliente(IdLlamada) Then
                DesActivaControles()
                ResetTABS()
                ActivaOpciones()
                DesActivaAcciones()
                FrmDatos.Visible = True
                Me.Text = My.Application.Info.ProductName & "(Eliminar Cliente)"
            Else
                MsgBox("El Cliente : " + Trim(CodCliente) + " No Ha Sido Localizado, Refresca Los Datos", MsgBoxStyle.Critical, "Proveedor no Localizado")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Carries out the action stored in AccionClientes. Afterwards, in every case, it returns the
    ''' form to list mode and reloads the grid, so a declined confirmation or a failed save also
    ''' ends the edit session.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Select Case AccionClientes

            Case 1 'Insertar nuevo Cliente
                If InsertaCliente() = True Then
                    MsgBox("La llamada al cliente: " + Trim(TxtNombreCliente.Text) + " se registro correctamente", MsgBoxStyle.Information, "Llamada registrado correctamente")

                End If
            Case 2 'Modificar Cliente
                ' A No answer skips the update but still falls through to the reset below.
                If MsgBox("Desea guardar los cambios en el estatus de la llamada al cliente : " + Trim(TxtNombreCliente.Text) + " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then
                    If ModificaCliente() Then
                        MsgBox("El estatus de la llamada al cliente : " + Trim(TxtNombreCliente.Text) + " fue modificado Correctamente", MsgBoxStyle.Information, "Cliente modificado correctamente")
                        FrmDatos.Visible = False
                    End If
                End If

            Case 3 'Consultar Cliente
                FrmDatos.Visible = False
            Case 4 'Eliminiar Cliente
                If MsgBox("Deseas eliminar el registro ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then
                    ' frmSupervisor is given a permission key and shown modally. The delete goes
                    ' ahead only if the shared Supervisor value reads SI after the dialog closes,
                    ' and it is put back to NO at once so each delete needs its own approval.
                    frmSupervisor.txtPermisoAutorizacion.Text = "SERVICIO_SIN_CHECKLIST"
                    frmSupervisor.ShowDialog()
                    If Supervisor = "SI" Then
                        Supervisor = "NO"
                        ' The call ID text is passed to the Integer parameter and converted
                        ' implicitly.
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
        ' These steps run for every action code, including unknown ones. RellenaGrid runs last so
        ' the list reflects the change just saved.
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        AccionClientes = NetEnum.AccionFormulario.Ninguno
        ResetTABS()
        RellenaGrid()
        cmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName & " Llamadas a Clientes"
    End Sub

    Private Sub cmdRefrescar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub
    ''' <summary>
    ''' For action codes 1 to 7 the user is told the action was cancelled and the frame is hidden;
    ''' with no action set, the form is only reset. Unlike cmdAceptar_Click, this handler does not
    ''' reload the grid.
    ''' </summary>
    Private Sub cmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancela.Click
        Select Case AccionClientes
            Case 1, 2, 3, 4, 5, 6, 7
                MsgBox("Accion Cancelada", MsgBoxStyle.Exclamation, "Cancelar")
                FrmDatos.Visible = False
        End Select
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        AccionClientes = NetEnum.AccionFormulario.Ninguno
        ResetTABS()
        cmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName & " Catalogo de Clientes "
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Selects the whole text on entry, so typing replaces the previous filter value.
    ''' </summary>
    Private Sub TxtClienteConsulta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtClienteConsulta.GotFocus
        TxtClienteConsulta.SelectionStart = 0
        TxtClienteConsulta.SelectionLength = Len(TxtClienteConsulta.Text)
    End Sub

    ''' <summary>
    ''' Looks up the typed customer through CLI_SP_TraerDatosxCliente and reads the name back from
    ''' the shared Glb_NombreCliente. On Error Resume Next means a failed lookup still copies
    ''' whatever name that global holds.
    ''' </summary>
    Private Sub TxtClienteConsulta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length <= 0 Then Exit Sub

        CLI_SP_TraerDatosxCliente(Trim(TxtClienteConsulta.Text))
        txtNombreClienteConsulta.Text = Glb_NombreCliente

    End Sub

    Private Sub TxtFiltroNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFiltroNombre.GotFocus
        TxtFiltroNombre.SelectionStart = 0
        TxtFiltroNombre.SelectionLength = Len(TxtFiltroNombre.Text)
    End Sub

    ''' <summary>
    ''' Both branches arm iSelectTab and switch to TabIndice. The switch happens for actions 1 to 4
    ''' and for Ninguno, and not for any other AccionClientes value.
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
    ''' Asks for confirmation, then hands Grid to Exporta_a_Excel with a wait cursor showing while
    ''' it runs.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' A click on a balance cell opens frmEdoCuentaCliente for that row's customer. And binds
    ''' tighter than Or, so the row-count test applies only to the SaldoDLL name.
    ''' </summary>
    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

        If Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "saldoVencidoMXN" Or
           Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "saldoVencidoDLL" Or
           Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "saldoNoVenMXN" Or
           Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "saldoNoVenDLL" Or
           Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "SaldoMXN" Or
           Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "SaldoDLL" And Grid.Rows.Count >= 1 Then

            ' The customer is read from the cell named Id_Cliente, not by position.
            frmEdoCuentaCliente.txtCliente.Text = CStr(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Id_Cliente").Value)
            frmEdoCuentaCliente.txtbandera.Text = "2"
            ' DLL columns select DOLARES and MXN columns select PESOS. The outer test already
            ' limited the column to these six names, so one of the two branches always runs.
            If Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "saldoVencidoDLL" Or
               Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "saldoNoVenDLL" Or
               Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "SaldoDLL" Then
                frmEdoCuentaCliente.CboMoneda.Text = "DOLARES"
            ElseIf Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "saldoVencidoMXN" Or
                   Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "saldoNoVenMXN" Or
                   Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "SaldoMXN" Then
                frmEdoCuentaCliente.CboMoneda.Text = "PESOS"
            End If
            ' The statement window opens centred and modal, and this form waits until it closes.
            frmEdoCuentaCliente.StartPosition = FormStartPosition.CenterScreen
            frmEdoCuentaCliente.MaximizeBox = False
            frmEdoCuentaCliente.MinimizeBox = False
            frmEdoCuentaCliente.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' frmSelCliente returns its choice through Glb_IdCliente and Glb_NombreCliente, which are
    ''' copied into the filter boxes after the dialog closes. Focus then moves to the refresh
    ''' button.
    ''' </summary>
    Private Sub BtnBuscaProv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnBuscaProv.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        txtNombreClienteConsulta.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    ''' <summary>
    ''' Lets a tab change through only once after ResetTABS has armed iSelectTab, then clears the
    ''' gate. Every other change is cancelled, including a click on a tab by the user.
    ''' </summary>
    Private Sub SStab_Selecting(ByVal sender As Object, ByVal e As TabControlCancelEventArgs) Handles SStab.Selecting

        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If

    End Sub


    ''' <summary>
    ''' Opens FrmSelCliCtasBancarias modally, but only while iAccion equals 2.
    ''' </summary>
    Private Sub btnCtaBancaria_Click(sender As Object, e As EventArgs)
        If iAccion = 2 Then
            FrmSelCliCtasBancarias.ShowDialog()
        End If

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub FrmDatos_Enter(sender As Object, e As EventArgs)

    End Sub

    Private Sub TxtClienteConsulta_TextChanged(sender As Object, e As EventArgs) Handles TxtClienteConsulta.TextChanged

    End Sub
End Class
