''' <summary>The start: the program opens its main window, and its menu opens the forms.</summary>
<Collection("Ventanas")>
Public Class InicioTests

    <Fact>
    Public Sub ElInicioAbreMdiPrincipalYSuMenuAbreUnaForma()
        'The start is taken anew: the window and the pooled connection that earlier tests left go.
        torreVio.My.MyProject.Forms.MdiPrincipal.Close()
        torreVio.Conexiones.Glb_cnnServer.Close()
        Data.SqlClient.SqlConnection.ClearAllPools()
        Servidor.LimpiarRegistro()
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Principal.Show()
        Try
            Assert.True(Principal.IsMdiContainer)
            Assert.Contains(Servidor.Registro(), Function(L) L.StartsWith("LOGIN torreVio"))
            Dim Opcion = Principal.MnuCatalogos.DropDownItems(0)
            Opcion.PerformClick()
            Assert.Equal(1, Principal.MdiChildren.Length)
            Assert.True(Principal.MdiChildren(0).Visible)
        Finally
            For Each Hija In Principal.MdiChildren
                Hija.Close()
            Next
        End Try
    End Sub
End Class
