''' <summary>The start: the program opens its main window, and its menu opens the forms.</summary>
<Collection("Ventanas")>
Public Class InicioTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every one; clearing the log
    ''' last leaves Servidor.Registro holding only what the test itself makes the program send, such
    ''' as the LOGIN line checked below.
    ''' </summary>
    Public Sub New()
        'The start is taken anew: the window and the pooled connection that earlier tests left go.
        torreVio.My.MyProject.Forms.MdiPrincipal.Close()
        torreVio.Conexiones.Glb_cnnServer.Close()
        ' Close only hands the connection back to its pool; clearing all pools as well makes the
        ' next open connect to the host again rather than reuse it.
        Data.SqlClient.SqlConnection.ClearAllPools()
        Servidor.OlvidarRespuestas()
        Servidor.LimpiarRegistro()
    End Sub

    ''' <summary>
    ''' The children close first, then the main window; the answers are forgotten, but the log is
    ''' left for the next constructor to clear.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        For Each Hija In Principal.MdiChildren
            Hija.Close()
        Next
        Principal.Close()
        Servidor.OlvidarRespuestas()
    End Sub

    <Fact>
    Public Sub ElInicioAbreMdiPrincipalYSuMenuAbreUnaForma()
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        ' Showing the main window runs the start, whose login the log must then hold.
        Principal.Show()
        Assert.True(Principal.IsMdiContainer)
        Assert.Contains(Servidor.Registro(), Function(L) L.StartsWith("LOGIN torreVio"))
        ' The first Catalogos entry, whichever form it opens: the test asks only that exactly one
        ' visible child window results.
        Dim Opcion = Principal.MnuCatalogos.DropDownItems(0)
        Opcion.PerformClick()
        Assert.Equal(1, Principal.MdiChildren.Length)
        Assert.True(Principal.MdiChildren(0).Visible)
    End Sub

    ''' <summary>IniciarVariablesGlobales reads the company of the settings from Gob_empresas and
    ''' the user from NombresUsuarioWeb, and the main window shows them.</summary>
    <Fact>
    Public Sub ElInicioLeeLaEmpresaYElUsuarioDelAnfitrion()
        Dim Empresa As New DataTable
        For Each Columna In {"Empresa", "rfc", "Cve_Empresa", "Domicilio"}
            Empresa.Columns.Add(Columna)
        Next
        ' The name ends in a space, yet GLb_NombreEmpresa and LblEmpresa are expected without it,
        ' so the start must trim it.
        Empresa.Rows.Add("TORRE VIO SA DE CV ", "TVI010101AAA", "TV", "AV. UNO 1")
        Servidor.Responder("Gob_empresas", Empresa)
        Dim Usuario As New DataTable
        For Each Columna In {"nombre", "email", "grupo", "TipoPerfil", "id_empleado"}
            Usuario.Columns.Add(Columna)
        Next
        Usuario.Rows.Add("ADMINISTRADOR", "admin@torrevio.mx", "SISTEMAS", "EXCLUYENTE", "77")
        Servidor.Responder("NombresUsuarioWeb", Usuario)

        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Principal.Show()

        Dim Registro = Servidor.Registro()
        ' Each read is matched by the start of its statement and the end of its parameter list, so
        ' the ids must go as parameters.
        Assert.Contains(Registro, Function(L) L.StartsWith("SQL Select * From Gob_empresas Where id_empresa = @id_empresa") AndAlso L.EndsWith("| @id_empresa='1'"))
        Assert.Contains(Registro, Function(L) L.StartsWith("SQL Select * From NombresUsuarioWeb Where id = @id") AndAlso L.EndsWith("| @id='ADMIN'"))
        Assert.Equal("TORRE VIO SA DE CV", torreVio.NetVariables.GLb_NombreEmpresa)
        Assert.Equal("TVI010101AAA", torreVio.NetVariables.Glb_Rfc_Empresa)
        Assert.Equal("ADMINISTRADOR", torreVio.NetVariables.Glb_NombreUsuario)
        Assert.Equal("EXCLUYENTE", torreVio.NetVariables.Glb_TipoPerfil)
        Assert.Equal("77", torreVio.NetVariables.Glb_Id_Empleado_Logueado)
        Assert.Equal("TORRE VIO SA DE CV", Principal.Controls.Find("LblEmpresa", True).Single().Text)
    End Sub

    ''' <summary>The start reads the user's profile accesses: an INCLUYENTE user opens Contratos de
    ''' Servicios Taller with Nuevo as the profile says, disabled where inserting is denied.</summary>
    <Fact>
    Public Sub ElPerfilDelUsuarioHabilitaONoElBotonNuevo()
        Servidor.Responder("NombresUsuarioWeb", Tabla({"nombre", "TipoPerfil"}, {"CAPTURISTA", "INCLUYENTE"}))
        ' Insertar is denied ('0'), then allowed ('1'). Each pass answers Accesos_Perfil anew,
        ' shows the main window so the start reads the profile again, and closes it, so Nuevo must
        ' be disabled and then enabled.
        For Each Permiso In {"0", "1"}
            Servidor.Responder("Accesos_Perfil", Tabla({"Forma", "InsertarDatos", "ActualizarDatos", "EliminarDatos", "LeerDatos"},
                                                       {"FrmServiciosContrato", Permiso, "1", "1", "1"}))
            Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
            Principal.Show()
            Opcion(Principal.MnuFacturacion, "Contratos de Servicios Taller").PerformClick()
            Dim Forma = Principal.MdiChildren.OfType(Of torreVio.FrmServiciosContrato).Single()
            Assert.Equal(Permiso = "1", Ctl(Of Button)(Forma, "CmdNuevo").Enabled)
            Principal.Close()
        Next
        ' The log is not cleared between passes, so this holds if either start sent the profile
        ' query for 'ADMIN'.
        Assert.Contains(Servidor.Registro(), Function(L) L.StartsWith("SQL Select Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos From Accesos_Perfil Where Id_Usuario = @Id_Usuario") AndAlso L.EndsWith("| @Id_Usuario='ADMIN'"))
    End Sub
End Class
