''' <summary>Remisiones, pedidos SGE y precios: their forms are reached from the main window's menu.</summary>
<Collection("Ventanas")>
Public Class RemisionesTests

    Private Shared Function Opcion(Principal As torreVio.MdiPrincipal, Menu As ToolStripMenuItem, Texto As String) As ToolStripItem
        For Each Item As ToolStripItem In Menu.DropDownItems
            If Item.Text = Texto Then Return Item
        Next
        Throw New Xunit.Sdk.XunitException("No hay opción " & Texto)
    End Function

    <Fact>
    Public Sub CadaOpcionDelAreaAbreSuForma()
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Principal.Show()
        Dim Casos As New List(Of Tuple(Of ToolStripMenuItem, String, Type)) From {
            Tuple.Create(Principal.MnuFacturacion, "Remisiones", GetType(torreVio.frmRemisiones)),
            Tuple.Create(Principal.MnuFacturacion, "Remisiones InterCompañías", GetType(torreVio.frmRemisionesInterCias)),
            Tuple.Create(Principal.MnuFacturacion, "Pedidos SGE", GetType(torreVio.frmSGE)),
            Tuple.Create(Principal.MnuFacturacion, "Facturación - Demo Margen y Autorización", GetType(torreVio.frmFacturacionMargenDemo)),
            Tuple.Create(Principal.MnuFacturacion, "Contratos de Servicios Taller", GetType(torreVio.FrmServiciosContrato)),
            Tuple.Create(Principal.MnuCatalogos, "Precios de Venta", GetType(torreVio.frmPreciosArticulos)),
            Tuple.Create(Principal.MnuCatalogos, "Modificar Lista de Precios", GetType(torreVio.frmModificarListaPrecio)),
            Tuple.Create(Principal.MnuCatalogos, "Autorización de Precios Especiales", GetType(torreVio.frmAutorizaPrecioCliente)),
            Tuple.Create(Principal.MnuCatalogos, "Autorización de Precios de Ventas", GetType(torreVio.frmAutorizaPreciosVtas))}
        For Each Caso In Casos
            Try
                Using New Avisos(DialogResult.OK)
                    Opcion(Principal, Caso.Item1, Caso.Item2).PerformClick()
                End Using
                Assert.Contains(Principal.MdiChildren, Function(F) F.GetType() Is Caso.Item3)
            Finally
                For Each Hija In Principal.MdiChildren
                    Hija.Close()
                Next
            End Try
        Next
    End Sub

    ''' <summary>The SGE consultation grid takes the 27 values of each row that RellenaGrid adds:
    ''' the action, who authorized, then the document's fields.</summary>
    <Fact>
    Public Sub LaConsultaDePedidosSGETieneLasColumnasQueLlenaRellenaGrid()
        Using Forma As New torreVio.frmSGE
            Dim Grid = CType(Forma.Controls.Find("Grid", True)(0), DataGridView)
            Assert.Equal(27, Grid.Columns.Count)
            Assert.Equal("ColAccion", Grid.Columns(0).Name)
            Assert.Equal("ColAutorizoCliente", Grid.Columns(1).Name)
            Assert.Equal("ColRFC", Grid.Columns(26).Name)
        End Using
    End Sub
End Class
