''' <summary>
''' Facturación: its forms are joined to the start under MnuFacturacion. The forms' own jobs wait on
''' the hub (NetVariables, Conexiones, CatalogosSAT, VOficina) and on CfdiTimbrar before their code
''' pieces come into the build; until then these tests check that each entry opens its form, whose
''' designer (written or completed here) builds every control it places.
''' </summary>
<Collection("Ventanas")>
Public Class FacturacionTests

    <Fact>
    Public Sub CadaOpcionDeFacturacionAbreSuForma()
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Principal.Show()
        Try
            Dim Titulos = {"Facturación", "Facturación Inter Compañías", "Facturación Clientes Indirectos", "Refacturación", "Facturas con artículos en tránsito"}
            For Each Titulo In Titulos
                Dim Opcion = Principal.MnuFacturacion.DropDownItems.Cast(Of ToolStripItem)().Single(Function(O) O.Text = Titulo)
                Opcion.PerformClick()
                Dim Forma = Principal.ActiveMdiChild
                Assert.NotNull(Forma)
                Assert.True(Forma.Visible, Titulo)
                Forma.Close()
            Next
        Finally
            For Each Hija In Principal.MdiChildren
                Hija.Close()
            Next
            ' The main window is closed too, so the next test that opens it starts it anew.
            Principal.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LosDisenosColocanCadaControlQueDeclaran()
        ' The designers written for frmFact_Cli_Indirectos and frmReFacturacion follow frmFacturacion's
        ' layout: every control they create sits in a container of the form, and the controls only
        ' they have (the replaced invoice of Refacturación) are there too.
        Using Forma As New torreVio.frmReFacturacion
            Dim Nombres = Todos(Forma).Select(Function(C) C.Name).ToList()
            For Each Nombre In {"GroupBox1", "txtUUIDFact", "btnSelFactura", "Grid", "GridArti", "FrameAcciones", "gBoxDomicilio", "CmbEstadocli"}
                Assert.Contains(Nombre, Nombres)
            Next
        End Using
        Using Forma As New torreVio.frmFact_Cli_Indirectos
            Dim Nombres = Todos(Forma).Select(Function(C) C.Name).ToList()
            For Each Nombre In {"tabRefacciones", "txtRet", "TxtCodigoArticulo", "cmdEnviarEmailVendedor", "CboPaisCli", "lblTipoDocto"}
                Assert.Contains(Nombre, Nombres)
            Next
        End Using
    End Sub

    Private Shared Function Todos(Padre As Control) As IEnumerable(Of Control)
        Dim Lista As New List(Of Control)
        For Each C As Control In Padre.Controls
            Lista.Add(C)
            Lista.AddRange(Todos(C))
        Next
        Return Lista
    End Function
End Class
