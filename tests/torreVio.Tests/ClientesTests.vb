''' <summary>Clientes y catálogos: their forms are reached from the main window's menu.</summary>
<Collection("Ventanas")>
Public Class ClientesTests
    Implements IDisposable

    ''' <summary>Each test leaves the program as a fresh start finds it: the main window closed and
    ''' no pooled connection left, so the next opening logs in again.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        torreVio.My.MyProject.Forms.MdiPrincipal.Close()
        SqlClient.SqlConnection.ClearAllPools()
    End Sub

    Private Shared Function Opcion(Menu As ToolStripMenuItem, Texto As String) As ToolStripItem
        For Each Item As ToolStripItem In Menu.DropDownItems
            If Item.Text = Texto Then Return Item
        Next
        Throw New Xunit.Sdk.XunitException("No hay opción " & Texto)
    End Function

    Private Shared Sub CerrarHijas(Principal As torreVio.MdiPrincipal)
        For Each Hija In Principal.MdiChildren
            Hija.Close()
        Next
    End Sub

    ''' <summary>frmAnalisisCliente is left out: its designer makes a DataVisualization Chart, which
    ''' Mono does not implement.</summary>
    <Fact>
    Public Sub CadaOpcionDelAreaAbreSuForma()
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Principal.Show()
        Dim Casos As New List(Of Tuple(Of ToolStripMenuItem, String, Type)) From {
            Tuple.Create(Principal.MnuClientes, "Catálogo de clientes", GetType(torreVio.frmAbcClientes)),
            Tuple.Create(Principal.MnuClientes, "Clientes indirectos", GetType(torreVio.frmAbcClientesIndirectos)),
            Tuple.Create(Principal.MnuClientes, "Historial de documentos y movimientos por cliente", GetType(torreVio.frmHistorialCliente)),
            Tuple.Create(Principal.MnuClientes, "Autorización de movimientos de clientes", GetType(torreVio.FrmAutorizacionesCli)),
            Tuple.Create(Principal.MnuClientes, "Clientes suspendidos", GetType(torreVio.frmClientesSuspendidos)),
            Tuple.Create(Principal.MnuClientes, "Relación vendedor - clientes", GetType(torreVio.FrmRelacionVendedor_Clientes)),
            Tuple.Create(Principal.MnuClientes, "Medición de cobertura de contactos", GetType(torreVio.frmMedicionCobertura)),
            Tuple.Create(Principal.MnuClientes, "Descarga de XML del SAT", GetType(torreVio.FrmXMLDescargas)),
            Tuple.Create(Principal.MnuCatalogos, "Catálogo de parámetros generales", GetType(torreVio.frmAbcTablas)),
            Tuple.Create(Principal.MnuCatalogos, "Catálogo de códigos postales", GetType(torreVio.frmAbc_CPostales))}
        For Each Caso In Casos
            Try
                Using New Avisos(DialogResult.OK)
                    Opcion(Caso.Item1, Caso.Item2).PerformClick()
                End Using
                Assert.Contains(Principal.MdiChildren, Function(F) F.GetType() Is Caso.Item3 AndAlso F.Visible)
            Finally
                CerrarHijas(Principal)
            End Try
        Next
    End Sub
End Class
