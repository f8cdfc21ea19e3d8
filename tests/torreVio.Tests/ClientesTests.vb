''' <summary>Clientes y catálogos: their forms are reached from the main window's menu and run
''' their jobs against the stand-in host.</summary>
<Collection("Ventanas")>
Public Class ClientesTests
    Implements IDisposable

    ''' <summary>
    ''' The main window every test drives. The profile test closes it and reads a new one into this
    ''' field, so Dispose closes whichever window that test left open.
    ''' </summary>
    Private Principal As torreVio.MdiPrincipal

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test. It replaces the
    ''' canned answers, opens the main window, and then empties the log, so each test's log starts
    ''' after the program's start-up queries.
    ''' </summary>
    Public Sub New()
        ' Starts with no canned answers, so an answer that an earlier test registered cannot reach
        ' this test.
        Servidor.OlvidarRespuestas()
        'The fillers of the forms' combos read a key and a text column, as the server gives them.
        Servidor.Responder("Sucursales", Tabla({"Id", "Id_Sucursal"}, {1, "MTY"}, {2, "GDL"}))
        ' Company "1" is the key that later queries carry as @Id_Empresa='1'.
        Servidor.Responder("Gob_empresas", Tabla({"Id_Empresa", "Empresa"}, {"1", "TORRE VIO SA DE CV"}))
        Servidor.Responder("c_Pais", Tabla({"Clave", "Descripcion"}, {"MEX", "MEX"}))
        Servidor.Responder("VtasListasPrecios", Tabla({"Id", "Descripcion"}, {1, "LISTA 1"}))
        Servidor.Responder("XmlTablas", Tabla({"Valor", "Descripcion"}, {"01", "EFECTIVO"}))
        Servidor.Responder("c_Moneda", Tabla({"Clave", "Descripcion"}, {"MXN", "MXN"}))
        ' Payment methods, payment forms and uses each get two rows. The new-customer test expects
        ' PUE, 99 and G03 to come from these combos.
        Servidor.Responder("c_MetodoPago", Tabla({"Clave", "Descripcion"}, {"PPD", "PPD - Pago en parcialidades o diferido"}, {"PUE", "PUE - Pago en una sola exhibición"}))
        Servidor.Responder("c_FormaPago", Tabla({"Clave", "Descripcion"}, {"03", "03 - Transferencia electrónica"}, {"99", "99 - Por definir"}))
        Servidor.Responder("c_UsoCFDI", Tabla({"Clave", "Descripcion"}, {"G01", "G01 - Adquisición de mercancías"}, {"G03", "G03 - Gastos en general"}))
        Servidor.Responder("c_RegimenFiscal", Tabla({"Clave", "Descripcion"}, {"601", "601 - General de Ley Personas Morales"}))
        ' Answered here only so the postal-code catalogue's combos can fill. The deleting test
        ' registers a full CPostales row of its own.
        Servidor.Responder("CPostales", Tabla({"Id", "TipoAsenta"}, {"COLONIA", "COLONIA"}))
        ' My.Forms returns the default instance. Once Close has disposed it, the next read of
        ' MdiPrincipal creates a fresh window, and the profile test relies on that.
        Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Principal.Show()
        ' Cleared after Show so that the start-up's own queries never count in a test's Single or
        ' Empty assertions.
        Servidor.LimpiarRegistro()
    End Sub

    ''' <summary>Each test leaves the program as a fresh start finds it: the main window closed and
    ''' no pooled connection left, so the next opening logs in again.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' MdiChildren returns an array, so closing a child inside the loop does not upset the
        ' iteration.
        For Each Hija In Principal.MdiChildren
            Hija.Close()
        Next
        ' Disposes the default instance, so the next test's constructor starts from a new main
        ' window rather than this one.
        Principal.Close()
        Servidor.OlvidarRespuestas()
        ' Empties ADO.NET's connection pools, so the next start opens a new physical connection
        ' instead of reusing a pooled one.
        SqlClient.SqlConnection.ClearAllPools()
    End Sub

    ''' <summary>Opens a menu entry and gives the child form it shows; no message box may come up.</summary>
    Private Function Abrir(Menu As ToolStripMenuItem, Texto As String) As Form
        ' Any message box raised while the entry opens lands in the collected messages. Asserting
        ' that they are empty turns an error box at load into a test failure.
        Using A As New Avisos(DialogResult.OK)
            ' Finds the entry by its visible text under the given top menu and clicks it the way a
            ' user would.
            Opcion(Menu, Texto).PerformClick()
            ' Lets the messages queued by the opening (load, layout, focus) run before the new
            ' form is inspected.
            Application.DoEvents()
            Assert.Empty(A.Mensajes)
        End Using
        ' The form just opened is taken as the last MDI child. If the entry opened no child, Last
        ' throws on the empty array.
        Return Principal.MdiChildren.Last()
    End Function

    Private Shared Sub Clic(Forma As Control, Boton As String)
        ' Looks the button up by its Name and raises its Click, so the form's own handler does the
        ' work.
        Ctl(Of Button)(Forma, Boton).PerformClick()
    End Sub

    ''' <summary>
    ''' Returns a column's cells as text, one per row. Convert.ToString gives "" for Nothing and
    ''' DBNull, which is why the blank closing row appears as "" in the expected lists.
    ''' </summary>
    Private Shared Function Celdas(Grid As DataGridView, Columna As String) As List(Of String)
        Return Grid.Rows.Cast(Of DataGridViewRow)().Select(Function(R) Convert.ToString(R.Cells(Columna).Value)).ToList()
    End Function

    ''' <summary>Every entry of the area opens its form against the host, with no error box.</summary>
    <Fact>
    Public Sub CadaOpcionDelAreaAbreSuForma()
        ' Each case pairs a top menu and the entry text with the exact form type that the entry
        ' must open.
        Dim Casos As New List(Of Tuple(Of ToolStripMenuItem, String, Type)) From {
            Tuple.Create(Principal.MnuClientes, "Catálogo de clientes", GetType(torreVio.frmAbcClientes)),
            Tuple.Create(Principal.MnuClientes, "Clientes indirectos", GetType(torreVio.frmAbcClientesIndirectos)),
            Tuple.Create(Principal.MnuClientes, "Análisis de cliente", GetType(torreVio.frmAnalisisCliente)),
            Tuple.Create(Principal.MnuClientes, "Historial de documentos y movimientos por cliente", GetType(torreVio.frmHistorialCliente)),
            Tuple.Create(Principal.MnuClientes, "Autorización de movimientos de clientes", GetType(torreVio.FrmAutorizacionesCli)),
            Tuple.Create(Principal.MnuClientes, "Clientes suspendidos", GetType(torreVio.frmClientesSuspendidos)),
            Tuple.Create(Principal.MnuClientes, "Relación vendedor - clientes", GetType(torreVio.FrmRelacionVendedor_Clientes)),
            Tuple.Create(Principal.MnuClientes, "Medición de cobertura de contactos", GetType(torreVio.frmMedicionCobertura)),
            Tuple.Create(Principal.MnuClientes, "Descarga de XML del SAT", GetType(torreVio.FrmXMLDescargas)),
            Tuple.Create(Principal.MnuCatalogos, "Parámetros del sistema", GetType(torreVio.frmParametrosSistema)),
            Tuple.Create(Principal.MnuCatalogos, "Catálogo de parámetros generales", GetType(torreVio.frmAbcTablas)),
            Tuple.Create(Principal.MnuCatalogos, "Catálogo de códigos postales", GetType(torreVio.frmAbc_CPostales))}
        ' The entries run one after another in a single test. The Finally closes every child, so
        ' each entry opens its form from scratch.
        For Each Caso In Casos
            Try
                Dim Forma = Abrir(Caso.Item1, Caso.Item2)
                ' Compares with Is on the exact type, so a different form under the same entry
                ' fails. The entry text is the assertion message.
                Assert.True(Forma IsNot Nothing AndAlso Forma.GetType() Is Caso.Item3 AndAlso Forma.Visible, Caso.Item2)
            Catch ex As Exception
                ' Rethrows with the entry's text and keeps the real failure as the inner
                ' exception, so the report names the menu entry that broke.
                Throw New Exception(Caso.Item2, ex)
            Finally
                For Each Hija In Principal.MdiChildren
                    Hija.Close()
                Next
            End Try
        Next
    End Sub

    ''' <summary>The general parameters list only the chosen table, and a new parameter is saved
    ''' under the session's user.</summary>
    <Fact>
    Public Sub LosParametrosGeneralesSeListanPorTablaYSeDanDeAlta()
        ' The host answers two values of table MONEDA. The test then checks that the query itself
        ' asks for the chosen table.
        Servidor.Responder("XmlTablas", Tabla({"Tabla", "Valor", "Descripcion", "Id_Usuario"},
                                              {"MONEDA", "MXN", "PESO MEXICANO", "ADMIN"}, {"MONEDA", "USD", "DOLAR", "ADMIN"}))
        ' Fills both table combos. CmbTablaConsulta takes "MONEDA" as its SelectedValue below, and
        ' the query proves it.
        Servidor.Responder("CargaTablasParametros", Tabla({"Tabla", "Descripcion"}, {"MONEDA", "MONEDA"}, {"PLAZOS", "PLAZOS"}))
        Dim Forma = Abrir(Principal.MnuCatalogos, "Catálogo de parámetros generales")
        Ctl(Of ComboBox)(Forma, "CmbTablaConsulta").SelectedValue = "MONEDA"
        Clic(Forma, "CmdRefrescar")
        ' Exactly one list query is expected, filtered by @Tabla, with 'MONEDA' as its only
        ' parameter at the end of the logged line.
        Assert.Single(Lineas("SQL Select Tabla,"), Function(L) L.Contains("And Tabla = @Tabla") AndAlso L.EndsWith("| @Tabla='MONEDA'"))
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        ' Two parameters, then "" for the blank row that closes the grid.
        Assert.Equal({"MXN", "USD", ""}, Celdas(Grid, "ColValor"))

        ' Clears the log so the only insert found afterwards is the one made by Aceptar.
        Servidor.LimpiarRegistro()
        ' Nuevo carries the table being consulted into CmbTabla, so the new value is filed under
        ' MONEDA without choosing it again.
        Clic(Forma, "cmdNuevo")
        Assert.Equal("MONEDA", Ctl(Of ComboBox)(Forma, "CmbTabla").Text)
        Ctl(Of TextBox)(Forma, "TxtValor").Text = "EUR"
        Ctl(Of TextBox)(Forma, "TxtDescripcion").Text = "EURO"
        ' Aceptar's confirmation names the new key. It is answered OK and collected for the
        ' assertion.
        Using A As New Avisos(DialogResult.OK)
            Clic(Forma, "CmdAceptar")
            Assert.Equal({"El Parametro Con Clave : EUR Se Registro Correctamente"}, A.Mensajes)
        End Using
        ' Assert.Single both checks that exactly one insert was sent and returns its logged text.
        Dim Alta = Assert.Single(Lineas("SQL Insert into XmlTablas"))
        ' The user saved with the parameter is the session's, ADMIN; no box on the form supplies
        ' it.
        Assert.EndsWith("| @Tabla='MONEDA', @Valor='EUR', @Descripcion='EURO', @IdUsuario='ADMIN'", Alta)
    End Sub

    ''' <summary>A parameter is deleted only after frmSupervisor hands back "SI": with the dialog
    ''' cancelled nothing is deleted.</summary>
    <Fact>
    Public Sub UnParametroNoSeEliminaSinAutorizacionDelSupervisor()
        ' A single row, so the grid holds row 0 with the parameter and row 1 as the blank row.
        Servidor.Responder("XmlTablas", Tabla({"Tabla", "Valor", "Descripcion", "Id_Usuario"}, {"MONEDA", "MXN", "PESO MEXICANO", "ADMIN"}))
        Dim Forma = Abrir(Principal.MnuCatalogos, "Catálogo de parámetros generales")
        Clic(Forma, "CmdRefrescar")
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        ' Row 0 becomes current, so the delete acts on a real parameter and not on the blank row.
        Grid.CurrentCell = Grid.Rows(0).Cells("ColValor")
        ' Eliminar alone shows no dialog. The supervisor is asked only when Aceptar is clicked
        ' below.
        Clic(Forma, "cmdEliminar")
        Servidor.LimpiarRegistro()
        Dim Dialogo As Form = Nothing
        ' The second argument gets each form shown modally inside the scope. Here it keeps the
        ' supervisor dialog and presses its Cancelar, and message boxes are answered Yes.
        Using A As New Avisos(DialogResult.Yes, Sub(F)
                                                   Dialogo = F
                                                   Clic(F, "cmdCancelar")
                                               End Sub)
            Clic(Forma, "CmdAceptar")
            ' The trailing space is part of the program's message, so the comparison is exact.
            Assert.Equal({"No Tienes Permiso de Realizar Esta Operacion (Eliminar Parametros de Tablas) "}, A.Mensajes)
        End Using
        Assert.IsType(Of torreVio.frmSupervisor)(Dialogo)
        ' Cancelling leaves the shared Supervisor flag at "NO", which is the value the form tests
        ' before it deletes.
        Assert.Equal("NO", torreVio.NetVariables.Supervisor)
        ' No delete statement reached the host, since the permission was refused.
        Assert.Empty(Lineas("SQL Delete XmlTablas"))
    End Sub

    ''' <summary>The blank row that closes the parameters' list is no parameter: Modificar and
    ''' Eliminar on it are refused with a message.</summary>
    <Fact>
    Public Sub ElRenglonEnBlancoDeLosParametrosNoSeModificaNiSeElimina()
        ' One parameter plus the blank closing row, which the test selects below.
        Servidor.Responder("XmlTablas", Tabla({"Tabla", "Valor", "Descripcion", "Id_Usuario"}, {"MONEDA", "MXN", "PESO MEXICANO", "ADMIN"}))
        Dim Forma = Abrir(Principal.MnuCatalogos, "Catálogo de parámetros generales")
        Clic(Forma, "CmdRefrescar")
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        ' Row 1 is the blank row that ends the list, not a parameter.
        Grid.CurrentCell = Grid.Rows(1).Cells("ColValor")
        Using A As New Avisos(DialogResult.OK)
            Clic(Forma, "cmdModificar")
            Clic(Forma, "cmdEliminar")
            ' Each button shows the message once, so Modificar and Eliminar refuse the blank row
            ' independently.
            Assert.Equal({"Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", "Selecciona Una Celda Valida e Intenta de Nuevo La Funcion"}, A.Mensajes)
        End Using
    End Sub

    ''' <summary>The postal codes are listed by country, state and city; deleting one asks
    ''' frmSupervisor, which checks the supervisor's user and password and then his permission
    ''' against the host and hands back "SI": the code is then deleted by its id.</summary>
    <Fact>
    Public Sub UnCodigoPostalSeEliminaConLaAutorizacionDelSupervisor()
        ' One postal code with id 41. The delete must later send exactly this id.
        Servidor.Responder("CPostales", Tabla({"id", "d_codigo", "d_pais", "d_estado", "d_mnpio", "d_tipo_asenta", "d_asenta", "id_usuario", "fum"},
                                              {41, "64000", "MEX", "NUEVO LEON", "MONTERREY", "COLONIA", "CENTRO", "ADMIN", New Date(2024, 1, 2)}))
        Dim Forma = Abrir(Principal.MnuCatalogos, "Catálogo de códigos postales")
        ' State and city are set by their text, as if typed into the combos.
        Ctl(Of ComboBox)(Forma, "CboEstadoC").Text = "NUEVO LEON"
        Ctl(Of ComboBox)(Forma, "CboCiudadC").Text = "MONTERREY"
        Clic(Forma, "cmdRefrescar")
        ' MEX comes from the c_Pais answer registered in the constructor. The empty postal code
        ' and filter are still sent, as ''.
        Assert.EndsWith("| @pais='MEX', @estado='NUEVO LEON', @mnpio='MONTERREY', @cp='', @filtro=''", Assert.Single(Lineas("SQL select id,d_codigo")))
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        ' The grid shows the settlement of the single row returned.
        Assert.Equal({"CENTRO"}, Celdas(Grid, "ColAsenta"))
        Grid.CurrentCell = Grid.Rows(0).Cells("ColCodigo")
        ' An @iError output of 0 is what the delete procedure returns when the host accepts.
        Servidor.ResponderSalida("GRAL_SP_EliminaCPostales", "@iError", 0)
        Servidor.LimpiarRegistro()
        ' The handler plays the supervisor: it makes both the credential check and the permission
        ' check find a row, types the credentials, and accepts.
        Using A As New Avisos(DialogResult.OK, Sub(F)
                                                  'The session's user has no permission; the supervisor has.
                                                  Servidor.Responder("Usuarios", Tabla({"n"}, {1}))
                                                  Servidor.Responder("XmlParametros", Tabla({"n"}, {1}))
                                                  Ctl(Of TextBox)(F, "txtUsuario").Text = "SUPER"
                                                  Ctl(Of TextBox)(F, "txtPassword").Text = "clave"
                                                  Clic(F, "cmdAceptar")
                                              End Sub)
            Clic(Forma, "cmdEliminar")
            Assert.Equal({"El Registro Ha Sido Dado De baja Correctamente"}, A.Mensajes)
        End Using
        Dim Registro = Servidor.Registro()
        ' The session user's permission is checked first, against parameter ELIMINA_CPOSTAL.
        Assert.Contains(Registro, Function(L) L.Contains("From XmlParametros") AndAlso L.EndsWith("@Id_Usuario='ADMIN', @Parametro='ELIMINA_CPOSTAL'"))
        ' Then the supervisor's user and password are checked together.
        Assert.Contains(Registro, Function(L) L.Contains("From Usuarios") AndAlso L.EndsWith("@Usuario='SUPER', @Password='clave'"))
        ' Then the supervisor's own permission for the same parameter.
        Assert.Contains(Registro, Function(L) L.Contains("From XmlParametros") AndAlso L.EndsWith("@Id_Usuario='SUPER', @Parametro='ELIMINA_CPOSTAL'"))
        ' After both checks pass, the shared flag reads "SI", which lets the delete run.
        Assert.Equal("SI", torreVio.NetVariables.Supervisor)
        ' The delete goes by company, the row's id 41, and the session user as the one who
        ' deletes.
        Assert.Single(Lineas("RPC GRAL_SP_EliminaCPostales"), Function(L) L.StartsWith("RPC GRAL_SP_EliminaCPostales @Id_Empresa='1', @Id=41, @Usuario='ADMIN'"))
    End Sub

    ''' <summary>An INCLUYENTE user with a profile row for the postal codes opens their catalogue,
    ''' which has no Modificar or Consultar: its Nuevo and Eliminar follow the row.</summary>
    <Fact>
    Public Sub ElCatalogoDeCodigosPostalesSigueElPerfilDelUsuario()
        ' Closing disposes the default window. The next read makes a new one, whose start reads
        ' the profile answered below.
        Principal.Close() ' the start reads the user's profile
        ' The session user is given an INCLUYENTE profile.
        Servidor.Responder("NombresUsuarioWeb", Tabla({"nombre", "TipoPerfil"}, {"CAPTURISTA", "INCLUYENTE"}))
        ' The flags come as text: "1" allows inserting and "0" refuses deleting for
        ' frmAbc_CPostales.
        Servidor.Responder("Accesos_Perfil", Tabla({"Forma", "InsertarDatos", "ActualizarDatos", "EliminarDatos", "LeerDatos"},
                                                   {"frmAbc_CPostales", "1", "1", "0", "1"}))
        Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Principal.Show()
        Dim Forma = Abrir(Principal.MnuCatalogos, "Catálogo de códigos postales")
        ' Checks both the type and that the form is still undisposed, so a form that closed itself
        ' while opening fails here.
        Assert.True(TypeOf Forma Is torreVio.frmAbc_CPostales AndAlso Not Forma.IsDisposed, "la forma no abrió")
        ' Nuevo follows InsertarDatos = "1".
        Assert.True(Ctl(Of Button)(Forma, "cmdNuevo").Enabled)
        ' Eliminar follows EliminarDatos = "0".
        Assert.False(Ctl(Of Button)(Forma, "cmdEliminar").Enabled)
    End Sub

    ''' <summary>The system parameters of the session's user are listed at opening and saved one by
    ''' one in a single transaction.</summary>
    <Fact>
    Public Sub LosParametrosDelSistemaSeGuardanEnUnaTransaccion()
        ' Two parameters of the session user, ADMIN.
        Servidor.Responder("XmlParametros", Tabla({"Parametro", "Valor", "Descripcion", "id_usuario"},
                                                  {"DIAS_CREDITO", "30", "Plazo", "ADMIN"}, {"SERIE", "A", "Serie", "ADMIN"}))
        ' An @iError of 0 makes each save of a parameter succeed.
        Servidor.ResponderSalida("ActualizaParametrosUsuario", "@iError", 0)
        Dim Forma = Abrir(Principal.MnuCatalogos, "Parámetros del sistema")
        ' The parameters are read once at opening, filtered by the session user.
        Assert.Single(Lineas("SQL Select Parametro,"), Function(L) L.EndsWith("| @IdUsuario='ADMIN'"))
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        ' Both values, then the blank closing row.
        Assert.Equal({"30", "A", ""}, Celdas(Grid, "ColValor"))
        ' Edition is switched on before a cell is changed, as a user would do.
        Clic(Forma, "BtnActivarEdicion")
        ' DIAS_CREDITO changes from 30 to 45, and SERIE stays A.
        Grid.Rows(0).Cells("ColValor").Value = "45"
        Servidor.LimpiarRegistro()
        ' Yes answers the confirmation. The success notice is the last message.
        Using A As New Avisos(DialogResult.Yes)
            Clic(Forma, "BtnGuardar")
            Assert.Equal("Los Cambios en la Configuracion de Parametros Se Actualizaron Correctamente", A.Mensajes.Last())
        End Using
        Dim Registro = Servidor.Registro()
        ' The transaction brackets the whole log, from its first line to its last.
        Assert.Equal("BEGIN TRANSACTION", Registro.First())
        Assert.Equal("COMMIT TRANSACTION", Registro.Last())
        Dim Guardados = Lineas("RPC ActualizaParametrosUsuario")
        ' Both rows are sent, the unchanged SERIE too. The blank row is not.
        Assert.Equal(2, Guardados.Count)
        ' Sent in grid order, with the edited value 45.
        Assert.StartsWith("RPC ActualizaParametrosUsuario @Id_Empresa='1', @Usuario='ADMIN', @Parametro='DIAS_CREDITO', @Valor='45'", Guardados(0))
        Assert.StartsWith("RPC ActualizaParametrosUsuario @Id_Empresa='1', @Usuario='ADMIN', @Parametro='SERIE', @Valor='A'", Guardados(1))
    End Sub

    ''' <summary>When the host refuses one parameter, the whole save is rolled back.</summary>
    <Fact>
    Public Sub UnParametroRechazadoCancelaTodaLaTransaccion()
        ' One parameter, so a single save is attempted.
        Servidor.Responder("XmlParametros", Tabla({"Parametro", "Valor", "Descripcion", "id_usuario"}, {"SERIE", "A", "Serie", "ADMIN"}))
        ' The procedure reports @iError 1 together with its own message.
        Servidor.ResponderSalida("ActualizaParametrosUsuario", "@iError", 1)
        Servidor.ResponderSalida("ActualizaParametrosUsuario", "@msg", "Parametro bloqueado")
        Dim Forma = Abrir(Principal.MnuCatalogos, "Parámetros del sistema")
        Clic(Forma, "BtnActivarEdicion")
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.Yes)
            Clic(Forma, "BtnGuardar")
            ' Skip(1) drops the confirmation that was answered Yes. Next come the host's message
            ' and then the cancel notice.
            Assert.Equal({"Parametro bloqueado", "Error Al Actualizar Parametros, Transaccion Cancelada Por Completo"}, A.Mensajes.Skip(1))
        End Using
        ' Nothing stays saved: the log ends with the rollback.
        Assert.Equal("ROLLBACK TRANSACTION", Servidor.Registro().Last())
    End Sub

    ''' <summary>The suspended customers are searched by name, number or RFC, whatever status the
    ''' combo shows, and their last status change reason is shown; the status cell opens the
    ''' customer's history of status changes, each value under its header.</summary>
    <Fact>
    Public Sub LosClientesSuspendidosSeBuscanPorFiltro()
        ' Count queries on Clientes get a single row with Registros = 1.
        Servidor.Responder("Clientes", Tabla({"Registros"}, {1}))
        ' One suspended customer, with its last reason.
        Servidor.Responder("CliCambioEstatus", Tabla({"Id_Cliente", "nombre", "Rfc", "Telefono", "Estatus", "Razon", "Email"},
                                                     {"120", "ACME SA", "ACM990101XYZ", "8180000000", "SUSPENDIDO", "ADEUDO VENCIDO", "pagos@acme.mx"}))
        ' The count for status NORMAL gets 0 rows, so the status shown in the combo has no
        ' customers.
        Servidor.Responder("@Estatus='NORMAL'", Tabla({"Registros"}, {0}))
        Dim Forma = Abrir(Principal.MnuClientes, "Clientes suspendidos")
        Ctl(Of TextBox)(Forma, "txtFiltro").Text = "ACME"
        'The status chosen has no customers; the suspended ones are still listed and counted.
        Ctl(Of ComboBox)(Forma, "cmbEstatus").SelectedItem = "NORMAL"
        ' Even with an empty status chosen, no message comes up.
        Using A As New Avisos(DialogResult.OK)
            Clic(Forma, "cmdRefrescar")
            Assert.Empty(A.Mensajes)
        End Using
        ' Exactly one list query runs.
        Dim Lista = Assert.Single(Lineas("SQL Select C.Id_Cliente"))
        ' The list stays fixed to SUSPENDIDO, whatever the combo shows.
        Assert.Contains("And Estatus = 'SUSPENDIDO'", Lista)
        ' The text filter goes as a parameter.
        Assert.EndsWith("| @Filtro='ACME'", Lista)
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        Assert.Equal({"120"}, Celdas(Grid, "ColId_Cliente"))
        ' Cell 6 holds the reason of the last status change.
        Assert.Equal("ADEUDO VENCIDO", Grid.Rows(0).Cells(6).Value)
        ' Suspended rows are tinted LightPink.
        Assert.Equal(Drawing.Color.LightPink, Grid.Rows(0).DefaultCellStyle.BackColor)
        ' The title counts the rows listed, 1.
        Assert.Equal("1 Clientes Encontradas", Forma.Text)

        ' The history of status changes for the customer, one row.
        Servidor.Responder("CliCambioEstatus", Tabla({"id", "Id_Empresa", "Id_Cliente", "EstatusAnt", "Estatus", "Razon", "Fum", "Id_Usuario"},
                                                     {7, "1", "120", "NORMAL", "SUSPENDIDO", "ADEUDO VENCIDO", #3/5/2024 10:30:00 AM#, "ADMIN"}))
        Dim Historial As New List(Of String)
        ' The handler pairs each column's header with row 0's value, then closes the history.
        Using A As New Avisos(DialogResult.OK, Luego(Sub(F)
                                                         Dim Cambios = Ctl(Of DataGridView)(F, "Grid")
                                                         Historial.AddRange(Cambios.Columns.Cast(Of DataGridViewColumn)().Select(Function(C) C.HeaderText.Trim() & "=" & Convert.ToString(Cambios.Rows(0).Cells(C.Index).Value)))
                                                         F.Close()
                                                     End Sub))
            ' Making the status cell current is what opens the history, so no click is needed.
            Grid.CurrentCell = Grid.Rows(0).Cells("ColEstatus")
            Assert.Empty(A.Mensajes)
        End Using
        SinFallos()
        ' The expected Fum goes through CStr, so it follows the current culture just as the grid's
        ' text does.
        Assert.Equal({"Id=7", "Fecha=", "Estatus Anterior=NORMAL", "Estatus=SUSPENDIDO", "Razon=ADEUDO VENCIDO", "Fum=" & CStr(#3/5/2024 10:30:00 AM#), "Id_Usuario=ADMIN"}, Historial)
        ' The history is read by company and customer.
        Assert.EndsWith("| @Id_Empresa='1', @Id_Cliente='120'", LineasQueContienen("from CliCambioEstatus  Where").Single())
    End Sub

    ''' <summary>frmSelCliente, opened from the customer history, looks the customers up by the
    ''' filter and hands the chosen one back; the history then reads that customer.</summary>
    <Fact>
    Public Sub ElHistorialTomaElClienteQueDevuelveLaBusqueda()
        ' One customer that the selector will list.
        Servidor.Responder("Clientes", Tabla({"Id_Cliente", "Nombre", "Rfc", "Telefono", "Estatus", "ExisteOtraSuc", "ExisteEnSuc"},
                                             {"120", "ACME SA", "ACM990101XYZ", "", "NORMAL", 0, 1}))
        ' The credit limit is 50000 and the balance 12500.
        Servidor.Responder("CLI_SP_TraerDatosxCliente", Tabla({"NombreCliente", "RfcCliente", "PlazoCliente", "LimiteCreditoCliente", "SaldoActual"},
                                                              {"ACME SA", "ACM990101XYZ", "30", "50000", "12500"}))
        Dim Forma = Abrir(Principal.MnuClientes, "Historial de documentos y movimientos por cliente")
        Servidor.LimpiarRegistro()
        ' Captured inside the handler, because the selector is closed by the time the Using ends.
        Dim Titulo As String = Nothing
        Using A As New Avisos(DialogResult.OK, Sub(F)
                                                  Ctl(Of TextBox)(F, "txtFiltro").Text = "ACME"
                                                  ' Lists the customers inside the selector using the
                                                  ' filter "ACME".
                                                  Clic(F, "cmdRefrescar")
                                                  Dim Grid = Ctl(Of DataGridView)(F, "Grid")
                                                  Titulo = F.Text
                                                  Grid.CurrentCell = Grid.Rows(0).Cells(0)
                                                  ' OnCellDoubleClick is protected. Invoking it raises
                                                  ' CellDoubleClick on row 0, as a real double click
                                                  ' would, and that picks the customer.
                                                  GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Grid, {New DataGridViewCellEventArgs(0, 0)})
                                              End Sub)
            ' Opens the selector. The handler above runs while it is shown.
            Clic(Forma, "BtnBuscarCliente")
        End Using
        ' The title counts the one customer found.
        Assert.Equal("1 Clientes Encontradas", Titulo)
        Dim Busqueda = Assert.Single(Lineas("SQL Select Id_Cliente,Nombre"))
        ' The filter matches either the name or the RFC through LIKE, and the type is fixed by a
        ' parameter.
        Assert.Contains("AND TIPO=@Tipo And ( Nombre Like '%' + @Filtro + '%' Or RFC Like '%' + @Filtro + '%')", Busqueda)
        ' The branch goes as empty and the type as CLIENTE.
        Assert.EndsWith("| @Id_Empresa='1', @Id_Sucursal='', @Tipo='CLIENTE', @Filtro='ACME'", Busqueda)
        ' The choice travels back through the shared Glb_IdCliente.
        Assert.Equal("120", torreVio.NetVariables.Glb_IdCliente)
        Assert.Equal("120", Ctl(Of TextBox)(Forma, "TxtCliente").Text)
        ' This overload of Assert.Single checks that exactly one logged line equals this text.
        Assert.Single(Lineas("RPC CLI_SP_TraerDatosxCliente"), "RPC CLI_SP_TraerDatosxCliente @Id_Empresa='1', @Id_Cliente='120'")
        Assert.Equal("ACME SA", Ctl(Of TextBox)(Forma, "TxtNombreCliente").Text)
        'Available credit: the limit less the current balance.
        Assert.Equal(FormatCurrency(37500, 4), Ctl(Of TextBox)(Forma, "TxtCreditoDisponible").Text)
    End Sub

    ''' <summary>Análisis de cliente: the customer picked in frmSelCliente is read again by Consultar,
    ''' which asks the three analysis procedures with the filters as parameters and shows the payment
    ''' days against the term, the portfolio and the monthly sales; in the reports module, where the
    ''' margins are shown, the radios switch the margin columns.</summary>
    <Fact>
    Public Sub ElAnalisisDeClienteMuestraSusDiasDePagoSuCarteraYSuMargen()
        ' Module setting under which the margin columns checked at the end are shown.
        torreVio.NetVariables.Glb_Modulo = "ENETREPORTESADMON" ' the session of that module; the next main window reads the setting again
        ' The id keeps its leading zeros as text all the way to the procedures.
        Servidor.Responder("Clientes", Tabla({"Id_Cliente", "Nombre", "Rfc", "Telefono", "Estatus", "ExisteOtraSuc", "ExisteEnSuc"}, {"000012", "ACME SA", "ACM990101XYZ", "", "NORMAL", 0, 1}))
        Servidor.Responder("CLI_SP_TraerDatosxCliente", Tabla({"NombreCliente", "PlazoCliente"}, {"ACME SA", "30"}))
        ' Two invoices paid in 35 and 45 days against a term of 30.
        Servidor.Responder("CLI_SPR_AnalisisCliente_DiasPago", Tabla({"id_cliente", "Cliente", "Sucursal", "TipoDocto", "Folio", "AMF", "FechaFactura", "AMP", "FechaPagoFinal", "DiasPago", "Importe"},
            {"000012", "ACME SA", "MTY", "FACTURA", "1001", "2025-01", #1/10/2025#, "2025-02", #2/14/2025#, 35.0, 1000.0},
            {"000012", "ACME SA", "MTY", "FACTURA", "1002", "2025-02", #2/3/2025#, "2025-03", #3/20/2025#, 45.0, 500.0}))
        ' Two open documents: 1500 overdue by 10 days, and 700 not overdue.
        Servidor.Responder("CLI_SPR_AnalisisCliente_Cartera", Tabla({"id_cliente", "Cliente", "id_sucursal", "numero", "fecha", "fechavence", "Plazo", "DiasVencidos", "DiasCartera", "total"},
            {"000012", "ACME SA", "MTY", "1003", "01/03/2025", "31/03/2025", 30, 10, 40, 1500.0}, {"000012", "ACME SA", "MTY", "1004", "20/03/2025", "19/04/2025", 30, 0, 21, 700.0}))
        ' Five fixed columns followed by M1 to M56, 61 columns in all.
        Dim Columnas = {"Sucursal", "Codigo", "Producto", "Presentacion", "Factor"}.Concat(Enumerable.Range(1, 56).Select(Function(i) "M" & i)).ToArray()
        ' Two tables: the detail row and a TOTAL row, with every month at 0.25.
        Servidor.Responder("CLI_SPR_AnalisisCliente_Ventas", Tabla(Columnas, New Object() {"MTY", "A1", "ACEITE", "CUBETA 19 L", 19.0}.Concat(Enumerable.Repeat(CObj(0.25), 56)).ToArray()),
                                                             Tabla(Columnas, New Object() {"TOTAL", "", "", "", 0.0}.Concat(Enumerable.Repeat(CObj(0.25), 56)).ToArray()))
        Dim Forma = CType(Abrir(Principal.MnuClientes, "Análisis de cliente"), torreVio.frmAnalisisCliente)
        ' Inside the selector: list, then double-click row 0 to pick the customer.
        Using A As New Avisos(DialogResult.OK, Sub(F)
                                                  Clic(F, "cmdRefrescar")
                                                  Dim Grid = Ctl(Of DataGridView)(F, "Grid")
                                                  Grid.CurrentCell = Grid.Rows(0).Cells(0)
                                                  GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Grid, {New DataGridViewCellEventArgs(0, 0)})
                                              End Sub)
            Clic(Forma, "BtnBuscaClienteConsulta")
        End Using
        Assert.Equal("ACME SA", Forma.TxtNombreCliente.Text)
        ' Index 1 picks branch MTY, which the filters below carry.
        Forma.cmbSucursales.SelectedIndex = 1
        ' Index 1 picks company 1.
        Forma.cmbEmpresas.SelectedIndex = 1
        ' The end date, which becomes @FechaFin at 23:59:59.
        Forma.dtFechaFin.Value = #3/31/2025#
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Clic(Forma, "BtnConsultar")
            Assert.Empty(A.Mensajes)
        End Using
        ' FechaIni is today less 13 months at midnight, in yyyyMMdd. It is computed from Now, so
        ' the expected text matches whenever the test runs.
        Dim Filtros = " @Id_Empresa='1', @Id_Sucursal='MTY', @Id_Cliente='000012', @FechaIni='" & DateAdd("m", -13, Now.Date).ToString("yyyyMMdd") & " 00:00:00', @FechaFin='20250331 23:59:59'"
        ' Exactly four calls in this order: the customer is read again, then the three analysis
        ' procedures with the same filters.
        Assert.Equal({"RPC CLI_SP_TraerDatosxCliente @Id_Empresa='1', @Id_Cliente='000012'", "RPC CLI_SPR_AnalisisCliente_DiasPago" & Filtros,
                      "RPC CLI_SPR_AnalisisCliente_Cartera" & Filtros, "RPC CLI_SPR_AnalisisCliente_Ventas" & Filtros}, Servidor.Registro())
        Assert.Equal({"1001", "1002"}, Celdas(Forma.dgvDiasPago, "ColdpFolioFactura"))
        ' The average of 35 and 45 is 40.00, the term is 30, and 40 − 30 gives 10.00 over the
        ' term.
        Assert.Equal({"40.00", "30", "10.00"}, {Forma.lblpromedio.Text, Forma.lblPlazo.Text, Forma.lblPlazoMayor.Text})
        ' The per-branch row: MTY, 80 (35 + 45), and the 40.00 average.
        Assert.Equal({"MTY", "80", "40.00"}, Forma.dgvPromedio.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(C) CStr(C.Value)))
        Assert.Equal({"1003", "1004"}, Celdas(Forma.dgvCartera, "ColCarFolio"))
        ' Only the document with 10 overdue days counts, 1500. The 700 with 0 overdue days is left
        ' out.
        Assert.Equal(FormatCurrency(1500), Forma.lblSaldoVencido.Text)
        ' The 0.25 from the host is shown as 25.00%.
        Assert.Equal("25.00%", Forma.dgvVentasCliente.Rows(0).Cells("ColvcMargen1").FormattedValue)
        ' By default the first margin set is visible and the other hidden.
        Assert.Equal({True, False}, {Forma.ColvcMargen1.Visible, Forma.ColvcMargenC1.Visible})
        ' The radio swaps the margin sets, in both the detail grid and the totals grid.
        Forma.rbMargenC.Checked = True
        Assert.Equal({False, True, True}, {Forma.ColvcMargen1.Visible, Forma.ColvcMargenC1.Visible, Forma.dgvVentasClienteT.Columns(33).Visible})
    End Sub

    ''' <summary>A customer the host does not know: leaving its id reads it and shows no name, and
    ''' Consultar refuses it without asking for the analysis.</summary>
    <Fact>
    Public Sub ElAnalisisRechazaUnClienteQueNoExiste()
        Dim Forma = CType(Abrir(Principal.MnuClientes, "Análisis de cliente"), torreVio.frmAnalisisCliente)
        ' Focusing the box first, so that moving focus away below counts as leaving it.
        Forma.Txtid_cliente.Focus()
        Forma.Txtid_cliente.Text = "999999"
        ' Leaving the box triggers the lookup of the typed id.
        Forma.dtFechaFin.Focus() ' the user leaves the id box
        ' The host has no such customer, so no name is shown.
        Assert.Equal("", Forma.TxtNombreCliente.Text)
        Using A As New Avisos(DialogResult.OK)
            Clic(Forma, "BtnConsultar")
            ' The trailing space is part of the message.
            Assert.Equal({"Debes Especificar el Cliente "}, A.Mensajes)
        End Using
        ' Two reads: one on leaving the box and one on Consultar.
        Assert.Equal(2, Lineas("RPC CLI_SP_TraerDatosxCliente @Id_Empresa='1', @Id_Cliente='999999'").Count)
        ' None of the analysis procedures was called.
        Assert.Empty(LineasQueContienen("AnalisisCliente"))
    End Sub

    ''' <summary>The requests of authorisation of the session's user, as the host keeps them in
    ''' CliHistorialAutorizaciones; the form opens on the pending ones.</summary>
    Private Function AbrirAutorizaciones() As Form
        ' Names for the user combos, including the session user ADMIN.
        Servidor.Responder("CargaNombreUsuario", Tabla({"Id", "Nombre"}, {"ADMIN", "ADMINISTRADOR"}, {"JPEREZ", "JUAN PEREZ"}))
        ' Request 7 is pending, for an invoice. Request 8 is authorised SI, for a quote.
        Servidor.Responder("CliHistorialAutorizaciones", Tabla({"Id_Autorizacion", "Tabla", "Movimiento", "Comentarios", "FechaSolicitud", "Solicita", "FECHAAUTO", "Autoriza", "Autorizado", "TipoAutorizacion", "EstatusAutorizacion", "Id_Usuario", "Fum"},
                                                               {7, "FACTURAS", "FAC000123", "CREDITO EXCEDIDO", "2024-03-01", "JUAN PEREZ", "", "ADMINISTRADOR", "PENDIENTE", "CREDITO", "1", "JPEREZ", "2024-03-01"},
                                                               {8, "FACTURAS", "COT000045", "PRECIO ESPECIAL", "2024-03-02", "JUAN PEREZ", "2024-03-02", "ADMINISTRADOR", "SI", "COTIZACION", "1", "JPEREZ", "2024-03-02"}))
        Return Abrir(Principal.MnuClientes, "Autorización de movimientos de clientes")
    End Function

    ''' <summary>The requests are listed for the responsible user (the session's, fixed) and the
    ''' chosen status; authorising one sends its id, movement and answer to the host's procedure
    ''' and lists them again.</summary>
    <Fact>
    Public Sub UnaSolicitudSeListaYSeAutoriza()
        Dim Forma = AbrirAutorizaciones()
        ' The responsible user is the session's, selected by key.
        Assert.Equal("ADMIN", Ctl(Of ComboBox)(Forma, "CmbResponsables").SelectedValue)
        ' The responsible combo is locked.
        Assert.False(Ctl(Of ComboBox)(Forma, "CmbResponsables").Enabled)
        Clic(Forma, "CmdRefrescar")
        Dim Lista = Assert.Single(Lineas("SQL select  CA.Id_Autorizacion"))
        ' Lists the pending requests of the responsible user.
        Assert.Contains("AND CA.Id_Autoriza = @Id_Autoriza AND  CA.Autorizado ='PENDIENTE'", Lista)
        Assert.DoesNotContain("@Id_Solicita order", Lista)
        Assert.Contains("| @Id_Empresa='1', @Id_Solicita='TODOS', @Id_Autoriza='ADMIN'", Lista)
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        Assert.Equal({"FAC000123", "COT000045"}, Celdas(Grid, "Movimiento"))
        ' Pending is LightYellow.
        Assert.Equal(Drawing.Color.LightYellow, Grid.Rows(0).DefaultCellStyle.BackColor)
        ' Authorised is LightGreen.
        Assert.Equal(Drawing.Color.LightGreen, Grid.Rows(1).DefaultCellStyle.BackColor)
        ' Note the trailing space in the title.
        Assert.Equal("torreVio (2) Registros Encontrados ", Forma.Text)

        ' Row 0 is request 7.
        Grid.CurrentCell = Grid.Rows(0).Cells("Movimiento")
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Clic(Forma, "BtnAutorizar")
            Assert.Empty(A.Mensajes)
        End Using
        ' The id, the movement and the answer 'Si' go to the procedure with the session user.
        Assert.Equal({"RPC SP_AutorizaCliHistorialAutorizaciones @Id_Empresa='1', @Param0='7', @Param1='FAC000123', @Param2='Si', @Usuario='ADMIN'"},
                     Lineas("RPC SP_AutorizaCliHistorialAutorizaciones"))
        ' After authorising, the list is read once again.
        Assert.Single(Lineas("SQL select  CA.Id_Autorizacion"))
    End Sub

    ''' <summary>Refusing a request marks it NO with status 0 and the time, by company and id, in
    ''' one transaction; the user is told and the list is read again.</summary>
    <Fact>
    Public Sub UnaSolicitudSeRechazaEnUnaTransaccion()
        Dim Forma = AbrirAutorizaciones()
        Clic(Forma, "CmdRefrescar")
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        ' Row 1 is request 8.
        Grid.CurrentCell = Grid.Rows(1).Cells("Movimiento")
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Clic(Forma, "BtnRechazar")
            Assert.Equal({"El estatus de la solicitud de autorizacion se realizo satisfactoriamente "}, A.Mensajes)
        End Using
        Dim Registro = Servidor.Registro()
        ' Every update line must have this shape; there may be more than one.
        Dim Cambios = Lineas("SQL Update CliHistorialAutorizaciones set EstatusAutorizacion = 0, autorizado = 'NO'")
        Assert.NotEmpty(Cambios)
        ' The time goes as text in yyyy/MM/dd HH:mm:ss, and the id is 8.
        Assert.All(Cambios, Sub(L) Assert.Matches("Where Id_Empresa = @Id_Empresa and  Id_Autorizacion = @Id_Autorizacion \| @FechaAutorizacion='\d{4}/\d\d/\d\d \d\d:\d\d:\d\d', @Id_Empresa='1', @Id_Autorizacion=8$", L))
        ' The updates come after the transaction begins.
        Assert.True(Registro.IndexOf("BEGIN TRANSACTION") < Registro.IndexOf(Cambios(0)))
        ' And before it commits.
        Assert.True(Registro.IndexOf("COMMIT TRANSACTION") > Registro.LastIndexOf(Cambios.Last()))
        Assert.DoesNotContain("ROLLBACK TRANSACTION", Registro)
        ' The list is read again after the refusal.
        Assert.Single(Lineas("SQL select  CA.Id_Autorizacion"))
    End Sub

    ''' <summary>frmSelVistafactura, opened from a request's ID button, reads the invoice of the
    ''' request's movement (header with the customer's name, and its lines) from the host and shows
    ''' it with its total.</summary>
    <Fact>
    Public Sub LaSolicitudMuestraSuFacturaEnElVisor()
        ' The invoice header, including the customer's name column.
        Servidor.Responder("Facturas", Tabla({"TipoDocto", "Estatus", "Fecha", "Id_Cliente", "Concepto", "Nombre"},
                                             {"FACTURA", "PENDIENTE", New Date(2024, 3, 1), "0120", "VENTA A CREDITO", "ACME SA"}))
        ' Two lines, 50 each, so the total is 100.
        Servidor.Responder("FacturasDet", Tabla({"Articulo", "Nombre", "Cantidad", "Precio", "PorcDescuento", "Importe"},
                                                {"A-100", "TORNILLO", 10D, 5D, 0D, 50D}, {"A-200", "TUERCA", 4D, 12.5D, 0D, 50D}))
        Dim Forma = AbrirAutorizaciones()
        Clic(Forma, "CmdRefrescar")
        Servidor.LimpiarRegistro()
        Dim Visto As New Dictionary(Of String, String)
        Dim Articulos As List(Of String) = Nothing
        ' The handler checks the viewer's type, reads its boxes and grid, and then leaves.
        Using A As New Avisos(DialogResult.OK, Sub(F)
                                                  Assert.IsType(Of torreVio.frmSelVistafactura)(F)
                                                  For Each Caja In {"TxtRecibeMov", "txtTipoDocto", "txtFecha", "txtCliente", "txtConcepto", "txtTotal"}
                                                      Visto(Caja) = Ctl(Of TextBox)(F, Caja).Text
                                                  Next
                                                  Articulos = Celdas(Ctl(Of DataGridView)(F, "Grid"), "ColArticulo")
                                                  Clic(F, "cmdSalir")
                                              End Sub)
            ' Clicks the id cell of row 0, request 7 with FAC000123.
            ClicContenido(Ctl(Of DataGridView)(Forma, "Grid"), "ColId_Autorizacion", 0)
            Assert.Empty(A.Mensajes)
        End Using
        Dim Encabezado = Assert.Single(Lineas("SQL Select F.TipoDocto"))
        ' For an invoice, the name comes from Clientes.
        Assert.Contains("(Select Nombre From Clientes C Where C.Id_Cliente = F.Id_Cliente)", Encabezado)
        ' The header is read by the movement.
        Assert.EndsWith("Where F.Movimiento = @Movimiento | @Movimiento='FAC000123'", Encabezado)
        ' The lines are read by the same movement.
        Assert.EndsWith("| @Movimiento='FAC000123'", Assert.Single(Lineas("SQL Select D.Articulo")))
        Assert.Equal("FAC000123", Visto("TxtRecibeMov"))
        Assert.Equal("FACTURA", Visto("txtTipoDocto"))
        Assert.Equal("01/03/2024", Visto("txtFecha"))
        ' The customer id and name joined by " - ".
        Assert.Equal("0120 - ACME SA", Visto("txtCliente"))
        Assert.Equal("VENTA A CREDITO", Visto("txtConcepto"))
        Assert.Equal({"A-100", "A-200"}, Articulos)
        ' 50 + 50 = 100, shown with FormatNumber and 2 decimals.
        Assert.Equal(FormatNumber(100, 2), Visto("txtTotal"))
    End Sub

    ''' <summary>A quote's request opens the viewer with the prospect's name (Prospectos); the flag
    ''' ends with the viewer, so the next invoice shows its customer's name again.</summary>
    <Fact>
    Public Sub ElVisorTomaElProspectoSoloParaUnaCotizacion()
        Dim Forma = AbrirAutorizaciones()
        Clic(Forma, "CmdRefrescar")
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        Servidor.LimpiarRegistro()
        ' Each viewer is closed at once.
        Using A As New Avisos(DialogResult.OK, Sub(F) Clic(F, "cmdSalir"))
            ' Row 1 first: the quote, COT000045.
            ClicContenido(Grid, "ColId_Autorizacion", 1)
            ' Then row 0: the invoice.
            ClicContenido(Grid, "ColId_Autorizacion", 0)
            Assert.Empty(A.Mensajes)
        End Using
        Dim Encabezados = Lineas("SQL Select F.TipoDocto")
        Assert.Equal(2, Encabezados.Count)
        ' The quote takes its name from Prospectos.
        Assert.Contains("(Select Nombre From Prospectos P Where P.Id_Prospecto = F.Id_Cliente)", Encabezados(0))
        Assert.EndsWith("| @Movimiento='COT000045'", Encabezados(0))
        ' The next invoice takes Clientes again, so the flag did not outlive its viewer.
        Assert.Contains("(Select Nombre From Clientes C Where C.Id_Cliente = F.Id_Cliente)", Encabezados(1))
        Assert.EndsWith("| @Movimiento='FAC000123'", Encabezados(1))
    End Sub

    ''' <summary>The sellers' customers are listed at opening with no filter (branch TODAS goes as
    ''' empty), then by seller, branch and customer.</summary>
    <Fact>
    Public Sub LosClientesDeUnVendedorSeListanPorSucursal()
        ' Two customers of one branch.
        Servidor.Responder("SP_TraerClientesxVendedor", Tabla({"Id_Sucursal", "Id_Cliente", "Nombre"}, {"MTY", "0120", "ACME SA"}, {"MTY", "0131", "BETA SA"}))
        Dim Forma = Abrir(Principal.MnuClientes, "Relación vendedor - clientes")
        ' At opening every filter goes empty, and branch TODAS is sent as ''.
        Assert.Equal({"RPC vtas.SP_TraerClientesxVendedor @Id_Empresa='1', @Id_Vendedor='', @Sucursal='', @Cliente=''"}, Lineas("RPC vtas.SP_TraerClientesxVendedor"))
        Ctl(Of TextBox)(Forma, "txtId_Vendedor").Text = "15"
        Ctl(Of ComboBox)(Forma, "CboSucursalConsulta").Text = "MTY"
        Ctl(Of TextBox)(Forma, "txtCliente").Text = "0120"
        Servidor.LimpiarRegistro()
        Clic(Forma, "cmdRefrescar")
        ' Seller, branch and customer all go as parameters.
        Assert.Equal({"RPC vtas.SP_TraerClientesxVendedor @Id_Empresa='1', @Id_Vendedor='15', @Sucursal='MTY', @Cliente='0120'"}, Lineas("RPC vtas.SP_TraerClientesxVendedor"))
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        Assert.Equal({"ACME SA", "BETA SA"}, Celdas(Grid, "ColCliente"))
        ' The selection checkbox starts unchecked on each row.
        Assert.Equal({"False", "False"}, Celdas(Grid, "ColSel"))
        ' The title counts 2.
        Assert.Equal("torreVio (2) Registros Encontrados ", Forma.Text)
    End Sub

    ''' <summary>The portfolio of the host by branch: each client counts once, "not applicable" before
    ''' "lost" before "with contact"; Hoy and Ayer are the contacts' movements.</summary>
    Private Sub ResponderCartera()
        Dim Filas As New List(Of Object())
        ' Fields are branch, contact, sales, lost, not applicable. MTY: 2 with contact, 1 without,
        ' 1 not applicable, 1 lost and not applicable (counted not applicable). GDL: 3 without, 2
        ' lost, 3 with no sales.
        For Each F In {"MTY,1,1,0,0", "MTY,1,1,0,0", "MTY,0,1,0,0", "MTY,0,1,0,1", "MTY,0,1,1,1",
                       "GDL,0,1,0,0", "GDL,0,1,0,0", "GDL,0,1,0,0", "GDL,0,1,1,0", "GDL,0,1,1,0", "GDL,0,0,0,0", "GDL,0,0,0,0", "GDL,0,0,0,0"}
            Dim V = F.Split(","c)
            ' V(1) fills Correo, Telefono and TieneContacto. Only the first row gets a last
            ' purchase date. Filas.Count before Add numbers the ids C0, C1 and so on.
            Filas.Add({V(0), "C" & Filas.Count, "CLIENTE " & Filas.Count, CInt(V(1)), CInt(V(1)), CInt(V(1)), CInt(V(2)), CInt(V(3)), CInt(V(4)), If(Filas.Count = 0, CObj(New Date(2024, 2, 1)), Nothing)})
        Next
        Servidor.Responder("CLI_SP_Cobertura_Detalle", Tabla({"Sucursal", "id_cliente", "Nombre", "Correo", "Telefono", "TieneContacto", "VentaPeriodo", "Perdido", "NoAplica", "UltimaCompra"}, Filas.ToArray()))
        ' Only MTY has movements, Hoy 3.
        Servidor.Responder("CLI_SP_Cobertura_Movimiento", Tabla({"Sucursal", "Hoy", "Ayer"}, {"MTY", 3, 1}))
        Servidor.Responder("CLI_SP_Cobertura_Departamentos", Tabla({"depto", "Contactos", "Clientes"}, {"COMPRAS", 4, 2}))
    End Sub

    ''' <summary>The coverage is measured at opening for the current year over the clients with sales:
    ''' per branch the clients with contact, lost or not applicable over the branch's total; a new
    ''' period reads the portfolio again.</summary>
    <Fact>
    Public Sub LaCoberturaSeMidePorSucursal()
        ResponderCartera()
        Dim Forma = Abrir(Principal.MnuClientes, "Medición de cobertura de contactos")
        ' The group sent is the session's, trimmed.
        Dim Grupo = torreVio.NetVariables.Glb_GrupoUsuario.Trim()
        ' Periodo 0 at opening.
        Assert.Equal({"RPC CLI_SP_Cobertura_Detalle @Grupo='" & Grupo & "', @Periodo=0"}, Lineas("RPC CLI_SP_Cobertura_Detalle"))
        Dim Resumen = Ctl(Of DataGridView)(Forma, "gridResumen")
        Assert.Equal({"MTY", "GDL"}, Celdas(Resumen, "colRSuc"))
        ' Five clients with sales in each branch.
        Assert.Equal({"5", "5"}, Celdas(Resumen, "colRTotal"))
        ' MTY: 2 contact + 2 not applicable = 4 of 5, 80%. GDL: 2 lost of 5, 40%.
        Assert.Equal({"80%", "40%"}, Celdas(Resumen, "colRPctCon"))
        ' Without contact: MTY 1, GDL 3.
        Assert.Equal({"1", "3"}, Celdas(Resumen, "colRSin"))
        ' GDL has no movement row, so it shows 0.
        Assert.Equal({"3", "0"}, Celdas(Resumen, "colRMovHoy"))
        ' 10 clients with sales: 2 with contact, 4 without, 2 lost, 2 not applicable, each over
        ' 10.
        Assert.Equal("TOTAL CARTERA: 10      Con contacto: 2 (20%)      Sin contacto: 4 (40%)      Perdidos: 2 (20%)      No aplica: 2 (20%)", Ctl(Of Label)(Forma, "lblTotales").Text)
        ' 2 + 2 + 2 = 6 of 10, 60%.
        Assert.Equal("Cobertura global: 60% de la cartera con ventas tiene contacto, está marcada como perdido o como no aplica.", Ctl(Of Label)(Forma, "lblGeneral").Text)
        ' 8 equals the 10 with sales less the 2 not applicable.
        Assert.Equal("8 clientes", Ctl(Of Label)(Forma, "lblConteo").Text)

        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            ' Index 1 sends Periodo 1.
            Ctl(Of ComboBox)(Forma, "cboPeriodo").SelectedIndex = 1
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Equal({"RPC CLI_SP_Cobertura_Detalle @Grupo='" & Grupo & "', @Periodo=1"}, Lineas("RPC CLI_SP_Cobertura_Detalle"))
        ' Movements are asked again for the new period, with the sales filter on.
        Assert.Single(Lineas("RPC CLI_SP_Cobertura_Movimiento"), Function(L) L.EndsWith("@Periodo=1, @SoloVentas=1"))
    End Sub

    ''' <summary>Without the sales filter the clients with no sales count too, from the portfolio
    ''' already read: only the movements and departments are asked again; the largest branch comes
    ''' first and a coverage under 30% is shown in red.</summary>
    <Fact>
    Public Sub SinFiltroDeVentasCuentaTodaLaCartera()
        ResponderCartera()
        Dim Forma = Abrir(Principal.MnuClientes, "Medición de cobertura de contactos")
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Ctl(Of CheckBox)(Forma, "chkSoloVentas").Checked = False
            Assert.Empty(A.Mensajes)
        End Using
        ' The portfolio is not read again. The counts come from the rows already held.
        Assert.Empty(Lineas("RPC CLI_SP_Cobertura_Detalle"))
        Assert.Single(Lineas("RPC CLI_SP_Cobertura_Movimiento"), Function(L) L.EndsWith("@Periodo=0, @SoloVentas=0"))
        Assert.Single(Lineas("RPC CLI_SP_Cobertura_Departamentos"), Function(L) L.EndsWith("@Periodo=0, @SoloVentas=0"))
        Dim Resumen = Ctl(Of DataGridView)(Forma, "gridResumen")
        ' GDL now has 8 clients, so it goes first.
        Assert.Equal({"GDL", "MTY"}, Celdas(Resumen, "colRSuc"))
        Assert.Equal({"8", "5"}, Celdas(Resumen, "colRTotal"))
        ' GDL: 2 lost of 8 gives 25%. MTY stays at 80%.
        Assert.Equal({"25%", "80%"}, Celdas(Resumen, "colRPctCon"))
        ' Under 30% the percentage is red.
        Assert.Equal(Drawing.Color.FromArgb(200, 60, 60), Resumen.Rows(0).Cells("colRPctCon").Style.ForeColor)
        ' 80% is green.
        Assert.Equal(Drawing.Color.FromArgb(33, 136, 56), Resumen.Rows(1).Cells("colRPctCon").Style.ForeColor)
        Assert.StartsWith("Cobertura global: ", Ctl(Of Label)(Forma, "lblGeneral").Text)
        ' Without the filter the sentence drops "con ventas".
        Assert.DoesNotContain("con ventas", Ctl(Of Label)(Forma, "lblGeneral").Text)
        ' 13 clients less the 2 not applicable gives 11.
        Assert.Equal("11 clientes", Ctl(Of Label)(Forma, "lblConteo").Text)
    End Sub

    ''' <summary>Opens the customer catalogue. The host answers XmlTablas (the terms by their days,
    ''' segments and channels) and the list, which names CLI_Rel_Suc_Ven_Cli first, with customer
    ''' 000120.</summary>
    Private Function AbrirCatalogoDeClientes() As torreVio.frmAbcClientes
        ' One answer serves the terms, the segments and the channels.
        Servidor.Responder("XmlTablas", Tabla({"Valor", "Descripcion"}, {"0", "0"}, {"MAYOREO", "MAYOREO"}, {"OBRA", "OBRA"}))
        ' The list query's first table is CLI_Rel_Suc_Ven_Cli, so this answer is the one it gets.
        Servidor.Responder("CLI_Rel_Suc_Ven_Cli", Tabla({"Sucursal", "Id_Cliente", "Nombre", "Tipo", "Rfc", "Estatus", "Vendedor", "Fecha_Alta", "RegimenFiscal", "Direccion", "EntreCalles",
            "Colonia", "Ciudad", "Edo", "Pais", "CPostal", "LimiteCredito", "Plazo", "Fum", "Id_Usuario"}, {"MTY", "000120", "FERRETERA DEL NORTE SA", "CLIENTE", "FNO990101AB1", "NORMAL",
            "V01", #3/1/2024#, "", "AV. JUAREZ", "", "CENTRO", "MONTERREY", "NUEVO LEON", "MEX", "64000", 50000D, 30, #3/1/2024#, "ADMIN"}))
        Return CType(Abrir(Principal.MnuClientes, "Catálogo de clientes"), torreVio.frmAbcClientes)
    End Function

    ''' <summary>Types a new customer and copies its fiscal address as the branch's delivery one.</summary>
    Private Shared Sub CapturarClienteNuevo(Forma As Form)
        ' Nuevo's messages, if any, are answered OK and not checked.
        Using New Avisos(DialogResult.OK)
            Clic(Forma, "cmdNuevo")
        End Using
        For Each Campo In {"txtNombre=FERRETERA DEL NORTE SA", "TxtRfc=FNO990101AB1", "txtDireccion=AV. JUAREZ", "CmbColonia=CENTRO", "txtCodigoPostal=64000",
                           "CmbCiudad=MONTERREY", "CmbEstado=NUEVO LEON", "txtNumExterior=120", "cmb_Segmento=MAYOREO", "cmb_Canal=OBRA", "cmbsucursal=GDL"}
            ' Each field is "control name=text".
            Ctl(Of Control)(Forma, Campo.Split("="c)(0)).Text = Campo.Split("="c)(1)
        Next
        ' The use is chosen by its key, G03.
        Ctl(Of ComboBox)(Forma, "cboUsoCFDI").SelectedValue = "G03"
        ' Leaving the postal code looks its settlements up by the country.
        Servidor.Responder("GRAL_SP_Cbo_CPostal_Info", Tabla({"Colonia", "Estado", "Ciudad"}, {"CENTRO", "NUEVO LEON", "MONTERREY"}))
        ' Leaving the postal-code box triggers the lookup answered above.
        Salir(Ctl(Of TextBox)(Forma, "txtCodigoPostal"))
        ' Copies the fiscal address into the branch's delivery fields, which is why the S
        ' parameters below repeat the fiscal ones.
        Clic(Forma, "btnCopiarDirFiscal")
    End Sub

    ''' <summary>A new customer reaches the host through CLI_SP_InsertaCliente with the values typed;
    ''' the key the host gives is shown and the list is read again.</summary>
    <Fact>
    Public Sub UnClienteNuevoSeGuardaConLosDatosCapturados()
        Dim Forma = AbrirCatalogoDeClientes()
        CapturarClienteNuevo(Forma)
        ' The lookup goes by country and postal code.
        Assert.Equal({"RPC GRAL_SP_Cbo_CPostal_Info @Pais='MEX', @CodigoPostal='64000'"}, Lineas("RPC GRAL_SP_Cbo_CPostal_Info"))
        ' The host hands back the new key through an output parameter.
        Servidor.ResponderSalida("CLI_SP_InsertaCliente", "@Id_Cliente", "000120")
        Servidor.ResponderSalida("CLI_SP_InsertaCliente", "@iError", 0)
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Clic(Forma, "cmdAceptar")
            ' The double spaces are part of the message.
            Assert.Equal({"El Cliente  000120   Ha Sido Dado De Alta Correctamente"}, A.Mensajes)
        End Using
        Dim Alta = Assert.Single(Lineas("RPC CLI_SP_InsertaCliente"))
        ' The list's key '1' and term '0' come from the combos. No box was typed for them.
        Assert.StartsWith("RPC CLI_SP_InsertaCliente @Id_Empresa='1', @Nombre='FERRETERA DEL NORTE SA', @Rfc='FNO990101AB1', @NumRegIdTrib='', @c_Pais='MEX', @Estado='NUEVO LEON', " &
                          "@Ciudad='MONTERREY', @Colonia='CENTRO', @Direccion='AV. JUAREZ', @EntreCalles='', @CodigoPostal='64000', @NoExterior='120', @NoInterior='', @ListaPrecio='1', @Plazo='0', ", Alta)
        ' PUE and 99 were not typed. @Id_Cliente goes empty as OUTPUT, and the S fields copy the
        ' fiscal address.
        Assert.Contains("@c_MetodoPago='PUE', @c_FormaPago='99', @NumCtaPago='', @Id_Cliente='' OUTPUT, @c_UsoCFDI='G03', @Id_Sucursal='GDL', @DireccionS='AV. JUAREZ', @c_PaisS='MEX', " &
                        "@ColoniaS='CENTRO', @CodigoPostalS='64000', @CiudadS='MONTERREY', @EstadoS='NUEVO LEON', @CodigoPostalS2='64000', @NoExteriorS='120', @NoInteriorS='', " &
                        "@c_RegimenFiscal='601', @Segmento='MAYOREO', @Canal='OBRA', @Usuario='ADMIN'", Alta)
        ' After the save, the list is read again.
        Assert.Single(Lineas("SQL Select"), Function(L) L.Contains("From Clientes  C"))
        ' The list shows the key the host gave.
        Assert.Equal({"000120"}, Celdas(Ctl(Of DataGridView)(Forma, "Grid"), "ColIdCliente"))
    End Sub

    ''' <summary>When the host refuses the new customer, the form says so and keeps what was typed in
    ''' the new customer's mode, without reading the list again.</summary>
    <Fact>
    Public Sub UnClienteRechazadoPorElHostSeConservaEnCaptura()
        Dim Forma = AbrirCatalogoDeClientes()
        CapturarClienteNuevo(Forma)
        ' The host refuses the insert.
        Servidor.ResponderSalida("CLI_SP_InsertaCliente", "@iError", 1)
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Clic(Forma, "cmdAceptar")
            Assert.Equal({"El Cliente no pudo registrarse Correctamente, verifique informacion e intente nuevamente "}, A.Mensajes)
        End Using
        Assert.Single(Lineas("RPC CLI_SP_InsertaCliente"))
        ' The list is not read again.
        Assert.Empty(Lineas("SQL Select"))
        ' What was typed stays on the form.
        Assert.Equal("FERRETERA DEL NORTE SA", Ctl(Of TextBox)(Forma, "txtNombre").Text)
        ' Aceptar stays enabled, so the customer can be saved again.
        Assert.True(Ctl(Of Button)(Forma, "cmdAceptar").Enabled)
    End Sub

    ''' <summary>Lists the catalogue and clicks a cell of customer 000120's row.</summary>
    Private Shared Function ClicEnCelda(Forma As Form, Columna As String) As DataGridView
        ' The list is read first, so row 0 is customer 000120.
        Clic(Forma, "cmdRefrescar")
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        ClicContenido(Grid, Columna, 0)
        Return Grid
    End Function

    ''' <summary>Runs steps on a dialog once its ShowDialog has taken over, so that the message boxes
    ''' they show are answered like any other.</summary>
    Private Shared Sub Despues(Dialogo As Form, Pasos As Action)
        ' BeginInvoke queues the steps on the dialog's message loop. They run once ShowDialog is
        ' pumping, and their message boxes are answered like any other.
        Dialogo.BeginInvoke(New MethodInvoker(Sub() Pasos()))
    End Sub

    Private Shared Function Sucursales(Vendedor As String, Nombre As String) As DataTable
        ' One branch, MTY, with the given seller.
        Return Tabla({"Id_Sucursal", "Id_Vendedor", "Vendedor", "Direccion", "EntreCalles", "Colonia", "CPostal", "Ciudad", "Edo", "Pais", "c_Pais", "NoExterior", "NoInterior"},
                     {"MTY", Vendedor, Nombre, "AV. JUAREZ", "", "CENTRO", "64000", "MONTERREY", "NUEVO LEON", "MEX", "MEX", "120", ""})
    End Function

    ''' <summary>Opens the listed customer to change or consult it: the host gives its row (its query
    ''' names the price lists first) and its branches.</summary>
    Private Shared Sub AbrirCliente(Forma As Form, Boton As String)
        ' The customer query names VtasListasPrecios first, so this row answers it.
        Servidor.Responder("VtasListasPrecios", Tabla(
            {"Id_Cliente", "Estatus", "Nombre", "Direccion", "EntreCalles", "Colonia", "Ciudad", "Edo", "CPostal", "Rfc", "iva_Frontera", "plazo", "limitecredito", "id_precio", "NombrePrecio",
             "ctactb1", "ctactb2", "diarevision", "diapago", "DiaConsulta", "c_MetodoPago", "c_FormaPago", "NumCtaPago", "c_Pais", "NoExterior", "NoInterior", "NumRegIdTrib", "c_UsoCfdi",
             "hr_revision_ini", "hr_revision_fin", "hr_pago_ini", "hr_pago_fin", "c_RegimenFiscal", "Segmento", "Canal"},
            {"000120", "NORMAL", "FERRETERA DEL NORTE SA", "AV. JUAREZ", "", "CENTRO", "MONTERREY", "NUEVO LEON", "64000", "FNO990101AB1", 0, 30, 50000D, 1, "LISTA 1",
             "", "", "LUNES", "VIERNES", "MARTES", "PPD", "03", "", "MEX", "120", "", "", "G03", "09:00", "13:00", "10:00", "14:00", "601", "MAYOREO", "OBRA"}))
        ' The customer's branches, served by the given seller.
        Servidor.Responder("CLI_SP_Rel_Suc_Ven_Cli", Sucursales("V01", "ANA TORRES"))
        Clic(Forma, "cmdRefrescar")
        Using A As New Avisos(DialogResult.OK)
            ' Modificar or Consultar loads the listed customer. No message box may appear.
            Clic(Forma, Boton)
            Assert.Empty(A.Mensajes)
        End Using
    End Sub

    ''' <summary>frmContactos, opened from a customer's Contactos cell, lists that customer's contacts
    ''' of the company with the customer locked; a contact added there is stored for him.</summary>
    <Fact>
    Public Sub LosContactosSeAbrenDelClienteDelRenglon()
        Dim Forma = AbrirCatalogoDeClientes()
        ' One stored contact of the company, id 7.
        Servidor.Responder("CLI_Contactos", Tabla({"Id", "Id_Empresa", "Nombre", "Puesto", "Departamento", "Email", "Telefono"},
                                                  {7, "1", "LAURA PEREZ", "GERENTE", "COMPRAS", "laura@fno.mx", "8181818181"}))
        Dim Dialogo As Form = Nothing, Titulo = "", Bloqueado = True
        Dim Responder = Sub(F As Form)
                            Dialogo = F : Titulo = F.Text
                            ' True when the customer id box is disabled, that is, locked to the
                            ' row's customer.
                            Bloqueado = Not Ctl(Of TextBox)(F, "txtIdClienteConsulta").Enabled
                            ' A row with no id is new, so it is inserted. Row 7 already exists and
                            ' is updated.
                            Ctl(Of DataGridView)(F, "Grid").Rows.Add(Nothing, "1", "JUAN LOPEZ", "AUXILIAR", "CREDITO", "juan@fno.mx", "")
                            ' Save and close run after ShowDialog takes over, so the save notice
                            ' is answered.
                            Despues(F, Sub()
                                           Clic(F, "cmdGuardar")
                                           Clic(F, "cmdSalir")
                                       End Sub)
                        End Sub
        Using A As New Avisos(DialogResult.OK, Responder)
            ClicEnCelda(Forma, "colContactos")
            ' A single save notice.
            Assert.Equal({"Contactos guardados"}, A.Mensajes)
        End Using
        Assert.IsType(Of torreVio.frmContactos)(Dialogo)
        ' The title counts the 1 contact read.
        Assert.Equal("Contactos de FERRETERA DEL NORTE SA (1)", Titulo)
        Assert.True(Bloqueado)
        Dim Lectura = Lineas("SQL Select Id, Id_Empresa")(0)
        ' Only CLIENTE contacts of this customer and company are read.
        Assert.Contains("Where Tipo = 'CLIENTE' And Id_Cliente = @Id_Cliente  And Id_Empresa = @Id_Empresa", Lectura)
        Assert.EndsWith("| @Id_Cliente='000120', @Id_Empresa='1'", Lectura)
        ' The new contact is stored under the row's customer and the session user.
        Assert.EndsWith("| @Id_Empresa='1', @Id_Cliente='000120', @Nombre='JUAN LOPEZ', @Puesto='AUXILIAR', @Depto='CREDITO', @Email='juan@fno.mx', @Telefono='', @Id_Usuario='ADMIN'",
                        Assert.Single(Lineas("SQL Insert Into CLI_Contactos")))
        ' The existing contact is updated by its id.
        Assert.Contains("Where Id = @Id | @Id=7, @Nombre='LAURA PEREZ'", Assert.Single(Lineas("SQL Update CLI_Contactos")))
    End Sub

    ''' <summary>FrmCambiaEstatusCliente, opened from a customer's status cell, takes the row's customer
    ''' and status; it refuses the status the customer already has and records the new one with
    ''' its reason.</summary>
    <Fact>
    Public Sub ElEstatusSeCambiaDesdeElRenglonDelCliente()
        Dim Forma = AbrirCatalogoDeClientes()
        Dim Dialogo As Form = Nothing, Actual = "", Cliente = ""
        Dim Responder = Sub(F As Form)
                            Dialogo = F
                            ' The current status comes from the row.
                            Actual = Ctl(Of Label)(F, "lblEstatusActual").Text
                            Cliente = Ctl(Of TextBox)(F, "TxtClienteConsulta").Text
                            Dim Estatus = Ctl(Of ComboBox)(F, "cboEstatus")
                            Ctl(Of TextBox)(F, "txtRazon").Text = "ADEUDO VENCIDO"
                            ' NORMAL first, which is the status the customer already has.
                            Estatus.SelectedItem = "NORMAL"
                            Despues(F, Sub()
                                           ' Refused, because NORMAL is already current.
                                           Clic(F, "cmdAceptar")
                                           Estatus.SelectedItem = "SUSPENDIDO"
                                           ' SUSPENDIDO is accepted.
                                           Clic(F, "cmdAceptar")
                                       End Sub)
                        End Sub
        Using A As New Avisos(DialogResult.OK, Responder)
            ClicEnCelda(Forma, "ColEstatus")
            ' The refusal first, then the change.
            Assert.Equal({"El cliente ya tiene el estatus NORMAL", "Estatus cambiado a SUSPENDIDO"}, A.Mensajes)
        End Using
        Assert.IsType(Of torreVio.FrmCambiaEstatusCliente)(Dialogo)
        Assert.Equal({"NORMAL", "000120"}, {Actual, Cliente})
        Dim Cambio = Assert.Single(Lineas("SQL Update Clientes Set Estatus"))
        ' A single statement both updates the customer and writes the history.
        Assert.Contains("Insert Into CliCambioEstatus", Cambio)
        ' The old and the new status are recorded with the reason and the user.
        Assert.EndsWith("| @Id_Empresa='1', @Id_Cliente='000120', @EstatusAnt='NORMAL', @Estatus='SUSPENDIDO', @Razon='ADEUDO VENCIDO', @Id_Usuario='ADMIN'", Cambio)
    End Sub

    ''' <summary>While a customer is changed, FrmSelCliCtasBancarias looks up his bank accounts by the
    ''' filter and hands the one picked back to the form, which saves it with the customer through
    ''' CLI_SP_ModificaCliente.</summary>
    <Fact>
    Public Sub LaCuentaBancariaElegidaSeGuardaConElCliente()
        Dim Forma = AbrirCatalogoDeClientes()
        AbrirCliente(Forma, "cmdModificar")
        ' Two accounts. The host gives both for any filter, so row 1 is the second one.
        Servidor.Responder("Cli_CtasBancarias", Tabla({"NombreBanco", "NoCtaBancaria", "Fum"}, {"BANORTE", "0123456789", #1/5/2024#}, {"BBVA", "9876543210", #2/9/2024#}))
        Servidor.LimpiarRegistro()
        Dim Dialogo As Form = Nothing
        Dim Responder = Sub(F As Form)
                            Dialogo = F
                            Ctl(Of TextBox)(F, "txtFiltro").Text = "BB"
                            Clic(F, "cmdRefrescar")
                            Dim Lista = Ctl(Of DataGridView)(F, "Grid")
                            ' Row 1 is picked.
                            Lista.CurrentCell = Lista.Rows(1).Cells(0)
                            Clic(F, "cmdAceptar")
                        End Sub
        Using A As New Avisos(DialogResult.OK, Responder)
            Clic(Forma, "btnCtaBancaria")
            Assert.Empty(A.Mensajes)
        End Using
        Assert.IsType(Of torreVio.FrmSelCliCtasBancarias)(Dialogo)
        Dim Busquedas = Lineas("SQL Select B.Nombre As NombreBanco")
        ' The first search runs at opening, with an empty filter.
        Assert.EndsWith("| @IdEmpresa='1', @IdCliente='000120', @Filtro=''", Busquedas(0))
        ' The filter matches either the bank name or the account number.
        Assert.Contains("And (B.Nombre Like '%' + @Filtro + '%' Or C1.NoCtaBancaria Like '%' + @Filtro + '%')", Busquedas(1))
        Assert.EndsWith("| @IdEmpresa='1', @IdCliente='000120', @Filtro='BB'", Busquedas(1))
        ' The chosen account number reaches the customer form.
        Assert.Equal("9876543210", Ctl(Of TextBox)(Forma, "txtCtaBancaria").Text)

        Servidor.ResponderSalida("CLI_SP_ModificaCliente", "@iError", 0)
        ' Yes answers the save confirmation.
        Using A As New Avisos(DialogResult.Yes)
            Clic(Forma, "cmdAceptar")
            Assert.Equal({"Desea guardar los cambios del cliente : 000120 FERRETERA DEL NORTE SA ?", "El Cliente 000120  se ha modificado satisfactoriamente"}, A.Mensajes)
        End Using
        ' The chosen account goes as @NumCtaPago. PPD and 03 come from the customer's row.
        Assert.Contains("@c_MetodoPago='PPD', @c_FormaPago='03', @NumCtaPago='9876543210', @Id_Cliente='000120', @c_UsoCFDI='G03'", Assert.Single(Lineas("RPC CLI_SP_ModificaCliente")))
    End Sub

    ''' <summary>A seller is assigned from the customer's branch only after frmSupervisor grants
    ''' ASIGNA_VENDEDOR; FrmSelAsignaVendedor looks the sellers up by the filter and stores the one
    ''' picked for that branch, and the form reads the branches again.</summary>
    <Fact>
    Public Sub ElVendedorSeAsignaALaSucursalDelCliente()
        Dim Forma = AbrirCatalogoDeClientes()
        AbrirCliente(Forma, "cmdModificar")
        Dim Grid = Ctl(Of DataGridView)(Forma, "dgvClienteSucursal")
        Servidor.LimpiarRegistro()
        Dim Dialogos As New List(Of Form)
        ' Two dialogs open in turn; this handler tells them apart by type.
        Dim Responder = Sub(F As Form)
                            Dialogos.Add(F)
                            If TypeOf F Is torreVio.frmSupervisor Then
                                ' Both checks find a row, so the supervisor is granted.
                                Servidor.Responder("Usuarios", Tabla({"n"}, {1}))
                                Servidor.Responder("XmlParametros", Tabla({"n"}, {1}))
                                Ctl(Of TextBox)(F, "txtUsuario").Text = "SUPER"
                                Ctl(Of TextBox)(F, "txtPassword").Text = "clave"
                                Clic(F, "cmdAceptar")
                                ' The supervisor dialog needs nothing more.
                                Return
                            End If
                            ' One seller found by the filter.
                            Servidor.Responder("Vendedores", Tabla({"Id_Vendedor", "Nombre", "Email"}, {"V07", "CARLOS RUIZ", "cruiz@torre.mx"}))
                            ' The branches reread after the assignment show the new seller.
                            Servidor.Responder("CLI_SP_Rel_Suc_Ven_Cli", Sucursales("V07", "CARLOS RUIZ"))
                            Ctl(Of TextBox)(F, "txtFiltro").Text = "RUIZ"
                            Clic(F, "cmdRefrescar")
                            ' Accepting is queued until the selector's ShowDialog is running.
                            Despues(F, Sub() Clic(F, "cmdAceptar"))
                        End Sub
        Using A As New Avisos(DialogResult.Yes, Responder)
            ' Clicking the seller cell of row 0 starts the flow.
            ClicContenido(Grid, "Col_NomVendedor", 0)
            ' Yes answers the assignment confirmation.
            Assert.Equal({"Asignar a CARLOS RUIZ al cliente FERRETERA DEL NORTE SA ?"}, A.Mensajes)
        End Using
        Assert.IsType(Of torreVio.frmSupervisor)(Dialogos(0))
        Assert.IsType(Of torreVio.FrmSelAsignaVendedor)(Dialogos(1))
        ' The permission checked is ASIGNA_VENDEDOR, and it is checked for the supervisor.
        Assert.Contains(Servidor.Registro(), Function(L) L.Contains("From XmlParametros") AndAlso L.EndsWith("@Id_Usuario='SUPER', @Parametro='ASIGNA_VENDEDOR'"))
        ' The last search carries the filter.
        Assert.EndsWith("| @Id_Empresa='1', @Filtro='RUIZ'", Lineas("SQL Select Id_Vendedor, Nombre").Last())
        ' Stored by branch MTY, customer and new seller, and inserted or updated as the row
        ' exists.
        Assert.EndsWith("| @Id_Sucursal='MTY', @Id_Empresa='1', @Id_Cliente='000120', @Id_Vendedor='V07'", Assert.Single(Lineas("SQL If Exists (Select 1 From CLI_Rel_Suc_Ven_Cli")))
        ' The branches are read again once.
        Assert.Single(Lineas("RPC CLI_SP_Rel_Suc_Ven_Cli"))
        ' The grid now shows the new seller.
        Assert.Equal({"CARLOS RUIZ"}, Celdas(Grid, "Col_NomVendedor"))
    End Sub

    ''' <summary>A branch added to a customer whose fiscal colonia is blank keeps the delivery
    ''' address typed for it.</summary>
    <Fact>
    Public Sub LaSucursalAgregadaGuardaElDomicilioDeEntregaCapturado()
        Dim Forma = AbrirCatalogoDeClientes()
        AbrirCliente(Forma, "cmdModificar")
        ' The fiscal colonia is blanked.
        Ctl(Of Control)(Forma, "CmbColonia").Text = ""
        ' The delivery address for a new branch, GDL.
        For Each Campo In {"cmbsucursal=GDL", "txtDireccionS=AV. VALLARTA", "CmbColoniaS=AMERICANA", "txtCodigoPostalS=44160", "CmbCiudadS=GUADALAJARA",
                           "CmbEstadoS=JALISCO", "CmbPaisS=MEX", "txtNumExteriorS=300"}
            Ctl(Of Control)(Forma, Campo.Split("="c)(0)).Text = Campo.Split("="c)(1)
        Next
        ' The host accepts the branch.
        Servidor.ResponderSalida("CLI_SP_Agregar_Info_Rel_Cliente_Sucursal", "@iError", 0)
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Clic(Forma, "btnAgregarSucursal")
            Assert.Equal({"La informacion de Relacion Sucursal Cliente ,  se ha actualizado satisfactoriamente"}, A.Mensajes)
        End Using
        ' The delivery fields typed are sent, not the fiscal ones.
        Assert.Contains("@Sucursal='GDL', @Direccion='AV. VALLARTA', @EntreCalles='', @Colonia='AMERICANA', @CodigoPostal='44160', @Ciudad='GUADALAJARA', @Estado='JALISCO'",
                        Assert.Single(Lineas("RPC CLI_SP_Agregar_Info_Rel_Cliente_Sucursal")))
    End Sub

    ''' <summary>FrmConfSLACli, opened from a consulted customer, lists the company's service times;
    ''' hours that are not a number refuse the whole save, and a valid change is stored.</summary>
    <Fact>
    Public Sub LosTiemposDeServicioSeConsultanYGuardan()
        Dim Forma = AbrirCatalogoDeClientes()
        AbrirCliente(Forma, "cmdConsultar")
        ' Two service times: 24 and 48 hours.
        Servidor.Responder("CLI_ConfSLA", Tabla({"TipoDocto", "Descripcion", "HorasSLA"}, {"FACTURA", "Entrega de factura", 24}, {"NOTA", "Nota de credito", 48}))
        Servidor.LimpiarRegistro()
        Dim Dialogo As Form = Nothing, Leidos As List(Of String) = Nothing
        Dim Responder = Sub(F As Form)
                            Dialogo = F
                            Dim Lista = Ctl(Of DataGridView)(F, "Grid")
                            ' The document types are read at opening.
                            Leidos = Celdas(Lista, "ColTipoDocto")
                            ' Text that is not a number.
                            Lista.Rows(1).Cells("ColHoras").Value = "dos dias"
                            Despues(F, Sub()
                                           ' The first save is refused as a whole.
                                           Clic(F, "cmdGuardar")
                                           ' A valid number, 36.
                                           Lista.Rows(1).Cells("ColHoras").Value = "36"
                                           Clic(F, "cmdGuardar")
                                           Clic(F, "cmdSalir")
                                       End Sub)
                        End Sub
        Using A As New Avisos(DialogResult.OK, Responder)
            Clic(Forma, "btn_sla")
            ' The refusal names the row's type. Then the save notice.
            Assert.Equal({"Las horas de NOTA deben ser numericas", "Configuracion guardada"}, A.Mensajes)
        End Using
        Assert.IsType(Of torreVio.FrmConfSLACli)(Dialogo)
        ' The first two rows.
        Assert.Equal({"FACTURA", "NOTA"}, Leidos.Take(2))
        ' Read by company.
        Assert.EndsWith("| @Id_Empresa='1'", Lineas("SQL Select TipoDocto")(0))
        Dim Guardados = Lineas("SQL If Exists (Select 1 From CLI_ConfSLA")
        ' Only the second save stored anything: two rows. The refused save wrote none.
        Assert.Equal(2, Guardados.Count)
        Assert.EndsWith("| @Id_Empresa='1', @Tipo='FACTURA', @Descripcion='Entrega de factura', @Horas=24, @Id_Usuario='ADMIN'", Guardados(0))
        ' NOTA keeps its description and stores 36.
        Assert.EndsWith("| @Id_Empresa='1', @Tipo='NOTA', @Descripcion='Nota de credito', @Horas=36, @Id_Usuario='ADMIN'", Guardados(1))
    End Sub

    ''' <summary>Clientes indirectos, Refrescar: lists only the company's INDIRECTO customers, by status,
    ''' name or RFC and the number of rows asked; each found is a row (a suspended one in red), the
    ''' blank row closes the list and the title counts them.</summary>
    <Fact>
    Public Sub LosClientesIndirectosSeListanPorFiltro()
        Servidor.Responder("Clientes", Tabla({"Id_Cliente", "Nombre", "Tipo", "RFC", "Estatus", "NombreVendedor1", "NombreVendedor2", "NombreVendedor3", "Dir", "limitecredito", "Plazo", "Fum", "id_Usuario"},
                                             {"000450", "ABARROTES LUPITA", "INDIRECTO", "LUAB800101XY1", "SUSPENDIDO", "ANA TORRES", "", "", "AV. JUAREZ 120 CENTRO C.P. 64000", 15000D, 15, New Date(2024, 5, 2), "ADMIN"}))
        Dim Forma = Abrir(Principal.MnuClientes, "Clientes indirectos")
        Ctl(Of ComboBox)(Forma, "CboEstatusConsulta").SelectedItem = "SUSPENDIDO"
        ' The row count typed, 200.
        Ctl(Of ComboBox)(Forma, "cboNRegistros").Text = "200"
        Ctl(Of TextBox)(Forma, "TxtFiltroNombre").Text = "LUPITA"
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Clic(Forma, "cmdRefrescar")
            Assert.Empty(A.Mensajes)
        End Using
        ' The values are inlined in the SQL text, not sent as parameters.
        Dim Lista = Assert.Single(Servidor.Registro(), Function(L) L.Contains("C.Tipo='INDIRECTO'"))
        ' The count becomes Top 200.
        Assert.Contains("Select   Top 200  C.id_Cliente", Lista)
        ' Customer 999999 and Eliminado are excluded, and only INDIRECTO customers are listed.
        Assert.Contains("Where  C.id_empresa='1' and  Id_Cliente <> '999999' And Estatus <>'Eliminado' And C.Tipo='INDIRECTO'  And Estatus ='SUSPENDIDO'", Lista)
        ' The name filter matches the name or the RFC.
        Assert.Contains("And (Nombre Like '%LUPITA%' Or Rfc Like '%LUPITA%')", Lista)
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        ' The customer, then the blank closing row.
        Assert.Equal({"000450", ""}, Celdas(Grid, "ColIdCliente"))
        ' First seller and term 15.
        Assert.Equal({"ANA TORRES", "15"}, {Grid.Rows(0).Cells("ColAgente1").Value, Grid.Rows(0).Cells("colPlazo").Value.ToString})
        ' A suspended row is red.
        Assert.Equal(Drawing.Color.Red, Grid.Rows(0).DefaultCellStyle.BackColor)
        ' The blank row is yellow.
        Assert.Equal(Drawing.Color.Yellow, Grid.Rows(1).DefaultCellStyle.BackColor)
        ' The title counts 1.
        Assert.Equal("torreVio (1) Clientes Encontrados ", Forma.Text)
    End Sub

    ''' <summary>Clientes indirectos, Nuevo + Aceptar: a customer without name is refused; one without RFC
    ''' is told and saved with the generic RFC, as INDIRECTO under the next number that the host gives,
    ''' with the sellers V00 and the ledger accounts of the company's template; the list is read again.</summary>
    <Fact>
    Public Sub UnClienteIndirectoNuevoSeRegistraConElSiguienteNumero()
        Servidor.Responder("Clientes", Tabla({"Id_Cliente", "Nombre", "Tipo", "RFC", "Estatus", "NombreVendedor1", "NombreVendedor2", "NombreVendedor3", "Dir", "limitecredito", "Plazo", "Fum", "id_Usuario"},
                                             {"000451", "ABARROTES LUPITA", "INDIRECTO", "XAXX010101000", "NORMAL", "", "", "", "AV. JUAREZ 120", 0D, 0, Date.Today, "ADMIN"}))
        Dim Forma = Abrir(Principal.MnuClientes, "Clientes indirectos")
        Clic(Forma, "cmdNuevo")
        Using A As New Avisos(DialogResult.OK)
            ' With the name empty, the save is refused.
            Clic(Forma, "cmdAceptar")
            Assert.Equal({"El Campo Nombre es obligatorio  "}, A.Mensajes)
        End Using
        ' The name is kept as typed, in mixed case.
        Ctl(Of TextBox)(Forma, "txtNombre").Text = "Abarrotes Lupita"
        Ctl(Of TextBox)(Forma, "txtDireccion").Text = "AV. JUAREZ 120"
        Ctl(Of TextBox)(Forma, "txtColonia").Text = "CENTRO"
        Ctl(Of TextBox)(Forma, "txtCodigoPostal").Text = "64000"
        Ctl(Of TextBox)(Forma, "txtCiudad").Text = "MONTERREY"
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Clic(Forma, "cmdAceptar")
            ' The missing RFC is only reported; the customer is then saved.
            Assert.Equal({"El Campo Rfc es obligatorio  ", "El Cliente : Abarrotes Lupita se registro correctamente"}, A.Mensajes)
        End Using
        ' Collapses whitespace so the multi-line SQL matches on one line.
        Dim Alta = Text.RegularExpressions.Regex.Replace(Assert.Single(Servidor.Registro(), Function(L) L.Contains("Insert into Clientes")), "\s+", " ")
        ' Key 000451, and 451 without its zeros.
        Assert.Contains("Values ('1', '000451', '451', 'INDIRECTO', 'NORMAL', 'Abarrotes Lupita', '', 'AV. JUAREZ 120', '', 'CENTRO', 'MONTERREY', 'BAJA CALIFORNIA', ", Alta)
        ' The generic RFC stands in for the missing one.
        Assert.Contains("'MEX', '64000', 'XAXX010101000', ", Alta)
        ' Sellers V00, and accounts taken from the template with @id_cli replaced by 451.
        Assert.Contains("'V00', 'V00', 'V00', (select replace(cuenta,'@id_cli','451') From AfContable A Where A.id_empresa='1' and A.Afcontable = 'CLIENTES' And A.Tipo = 'CLICTA1'),", Alta)
        ' The session user ends the values.
        Assert.EndsWith("'ADMIN')", Alta)
        ' The list is read again.
        Assert.Equal({"000451", ""}, Celdas(Ctl(Of DataGridView)(Forma, "Grid"), "ColIdCliente"))
    End Sub

    ''' <summary>Customer 000012's history with its payment TESO0045 of 2000, whose application lists
    ''' the invoices given (DiasVence, SaldoDocto, Total, Fecha, FechaVence, Cve_documento, ...).</summary>
    Private Function HistorialConPagoPorAplicar(ParamArray Facturas As Object()()) As Form
        ' The customer exists.
        Servidor.ResponderSalida("ExisteCliente", "@iExiste", 1)
        ' The statement query, matched by its text with two spaces: payment TESO0045 of 2000.
        Servidor.Responder("From  CLI_EdoCta Cta ", Tabla({"id_sucursal", "Estatus", "TipoDoc", "Serie", "numero", "Fecha", "Cve_Documento", "Cargo", "abono", "SaldoDocto", "Concepto",
            "Referencia", "importe", "iva", "total", "moneda", "tcambio", "CveDocto", "SerieFiscal", "Vence", "DiasVence", "NumAplicaciones", "TipoServicio", "MovimientoTaller", "Caso"},
            {"MTY", "ACTUALIZAD", "PAGO", "TESO", 45, #12/13/2026#, "TESO0045", 0D, 2000D, 0D, "PAGO", "", 2000D, 0D, 2000D, "MXN", 1D, "M", "", #12/13/2026#, 0, 0, "", "", ""}))
        Servidor.Responder("XmlParametros", Tabla({"n"}, {1}))
        ' The payment's balance is −2000, a credit.
        Servidor.Responder("From CLI_EdoCta Cta  Inner Join Clientes C", Tabla({"Nombre", "Concepto", "SaldoDocto"}, {"ACME SA", "PAGO", -2000D}))
        ' The invoices listed for the application.
        Servidor.Responder("CLI_SP_Listar_Facturas_AplicarPago", Tabla({"DiasVence", "SaldoDocto", "Total", "Fecha", "FechaVence", "Cve_documento", "Concepto", "UUID", "TipoDocto", "Folio", "CveDocto", "Entregado", "Fum", "Id_Usuario"}, Facturas))
        Dim Forma = Abrir(Principal.MnuClientes, "Historial de documentos y movimientos por cliente")
        ' The customer is typed directly.
        Ctl(Of TextBox)(Forma, "TxtCliente").Text = "000012"
        Return Forma
    End Function

    ''' <summary>The customer's history by period: the year and the month picked narrow the statement
    ''' to that month.</summary>
    <Fact>
    Public Sub ElHistorialPorPeriodoTomaElMesElegido()
        Dim Forma = HistorialConPagoPorAplicar()
        ' Option 3 chooses the period.
        Ctl(Of RadioButton)(Forma, "rbtnOpt3").Checked = True
        Ctl(Of ComboBox)(Forma, "CmbEjercicio").SelectedItem = "2020"
        ' MARZO becomes month 3.
        Ctl(Of ComboBox)(Forma, "CmbMes").SelectedItem = "MARZO"
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Clic(Forma, "cmdRefrescar")
            Assert.Empty(A.Mensajes)
        End Using
        ' The period narrows the statement to the year and the month.
        Assert.Contains(" And year(Cta.Fecha) = 2020 And month(Cta.Fecha) = 3 ", Assert.Single(LineasQueContienen("From  CLI_EdoCta Cta ")))
    End Sub

    ''' <summary>Aplicar on a payment of the customer's history opens frmCliAplicacion, whose rows each
    ''' keep their own overdue days (12 for the overdue invoice, none for the one not yet due after it)
    ''' and send them so to Sp_AplicarTeso.</summary>
    <Fact>
    Public Sub LaAplicacionDeUnPagoDaACadaFacturaSusDiasVencidos()
        ' FAC1 is overdue by 12 days. FAC2 has −5, not yet due.
        Dim Forma = HistorialConPagoPorAplicar(
            {12, 1500D, 1500D, #11/20/2026#, #12/3/2026#, "FAC1", "VENTA", "", "FACTURA", 1, "D", "SI", #11/20/2026#, "ADMIN"},
            {-5, 1160D, 1160D, #11/20/2026#, #12/20/2026#, "FAC2", "VENTA", "", "FACTURA", 2, "D", "SI", #11/20/2026#, "ADMIN"})
        ' The application is accepted as shown.
        Using A As New Avisos(DialogResult.OK, Luego(Sub(F) Pulsar(F, "CmdAceptar")))
            Clic(Forma, "cmdRefrescar")
            Clic(Forma, "btnAplicar")
            SinFallos()
            Assert.Equal({"La aplicacion de saldos a sido aplicada satisfactoriamente "}, A.Mensajes)
        End Using
        Dim Envio = LineasQueContienen("RPC Sp_AplicarTeso").Single()
        ' FAC1 keeps its 12 days.
        Assert.Contains("'2026-12-03 00:00:00.000', 12, 'FAC1'", Envio)
        ' FAC2's −5 is sent as 0.
        Assert.Contains("'2026-12-20 00:00:00.000', 0, 'FAC2'", Envio)
    End Sub

    ''' <summary>An amount typed above an invoice's balance applies only that balance: the invoice
    ''' is paid off, not left negative, and Sp_AplicarTeso gets the balance as the amount.</summary>
    <Fact>
    Public Sub UnImporteMayorAlSaldoDeLaFacturaSoloAplicaSuSaldo()
        Dim Forma = HistorialConPagoPorAplicar(
            {12, 1500D, 1500D, #11/20/2026#, #12/3/2026#, "FAC1", "VENTA", "", "FACTURA", 1, "D", "SI", #11/20/2026#, "ADMIN"})
        Using A As New Avisos(DialogResult.OK, Luego(Sub(F)
                                                         ClicContenido(Ctl(Of DataGridView)(F, "Grid"), "ColPorAplicar", 0)
                                                         ' 1800, above the balance.
                                                         Ctl(Of TextBox)(F, "txtSaldoAplicar").Text = "1800"
                                                         Pulsar(F, "cmdApicaC")
                                                         Pulsar(F, "CmdAceptar")
                                                     End Sub))
            Clic(Forma, "cmdRefrescar")
            Clic(Forma, "btnAplicar")
            SinFallos()
            Assert.Equal({"La aplicacion de saldos a sido aplicada satisfactoriamente "}, A.Mensajes)
        End Using
        Dim Envio = LineasQueContienen("RPC Sp_AplicarTeso").Single()
        ' Only the balance 1500 is applied, and 0 is left.
        Assert.Contains("'FAC1', 1500, 0, 1500,", Envio)
    End Sub
End Class
