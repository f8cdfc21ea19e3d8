''' <summary>Remisiones, pedidos SGE y precios: their forms are reached from the main window's menu,
''' and their jobs run against the stand-in host.</summary>
<Collection("Ventanas")>
Public Class RemisionesTests
    Implements IDisposable

    ''' <summary>The combos that the area's forms fill on opening read two columns (value, text);
    ''' the stand-in host answers a table it was not handed with one, so they are handed in empty.</summary>
    Public Sub New()
        Servidor.LimpiarRegistro()
        For Each Catalogo In {"Sucursales:Id,Id_Sucursal", "Vendedores:Id_Vendedor,Nombre", "Nom_Empleados:Id_Empleado,Nombre",
                              "XmlTablas:Valor,Descripcion", "VtasListasPrecios:Id,Descripcion", "c_Moneda", "c_FormaPago", "c_MetodoPago",
                              "c_TipoFactor", "c_Impuesto", "c_TasaOCuota", "c_TipoRelacion", "c_UsoCFDI", "c_Pais", "c_RegimenFiscal"}
            Dim Partes = (Catalogo & ":Clave,Descripcion").Split(":"c)
            Servidor.Responder(Partes(0), RepartoTests.Tabla(Partes(1).Split(","c)))
        Next
    End Sub

    ''' <summary>Each test leaves the program as a fresh start finds it: the main window closed, no
    ''' pooled connection left and no answers handed to the host.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        torreVio.My.MyProject.Forms.MdiPrincipal.Close()
        SqlClient.SqlConnection.ClearAllPools()
        Servidor.OlvidarRespuestas()
    End Sub

    Private Shared Function Opcion(Menu As ToolStripMenuItem, Texto As String) As ToolStripItem
        For Each Item As ToolStripItem In Menu.DropDownItems
            If Item.Text = Texto Then Return Item
        Next
        Throw New Xunit.Sdk.XunitException("No hay opción " & Texto)
    End Function

    ''' <summary>Opens the form of a menu entry of the main window and hands it back.</summary>
    Private Shared Function Abrir(Of T As Form)(Catalogos As Boolean, Texto As String) As T
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Principal.Show()
        Using A As New Avisos(DialogResult.OK)
            Opcion(If(Catalogos, Principal.MnuCatalogos, Principal.MnuFacturacion), Texto).PerformClick()
            Assert.Empty(A.Mensajes)
        End Using
        Return Principal.MdiChildren.OfType(Of T)().Single()
    End Function

    Private Shared Sub Pulsar(Forma As Form, Boton As String)
        CType(Forma.Controls.Find(Boton, True)(0), Button).PerformClick()
    End Sub

    Private Shared Function Llamadas(Nombre As String) As List(Of String)
        Return Servidor.Registro().Where(Function(L) L.Contains(Nombre)).ToList()
    End Function

    <Fact>
    Public Sub CadaOpcionDelAreaAbreSuForma()
        Dim Casos As New List(Of Tuple(Of Boolean, String, Type)) From {
            Tuple.Create(False, "Remisiones", GetType(torreVio.frmRemisiones)),
            Tuple.Create(False, "Remisiones InterCompañías", GetType(torreVio.frmRemisionesInterCias)),
            Tuple.Create(False, "Pedidos SGE", GetType(torreVio.frmSGE)),
            Tuple.Create(False, "Facturación - Demo Margen y Autorización", GetType(torreVio.frmFacturacionMargenDemo)),
            Tuple.Create(False, "Contratos de Servicios Taller", GetType(torreVio.FrmServiciosContrato)),
            Tuple.Create(True, "Precios de Venta", GetType(torreVio.frmPreciosArticulos)),
            Tuple.Create(True, "Modificar Lista de Precios", GetType(torreVio.frmModificarListaPrecio)),
            Tuple.Create(True, "Autorización de Precios Especiales", GetType(torreVio.frmAutorizaPrecioCliente)),
            Tuple.Create(True, "Autorización de Precios de Ventas", GetType(torreVio.frmAutorizaPreciosVtas))}
        For Each Caso In Casos
            Dim Forma = Abrir(Of Form)(Caso.Item1, Caso.Item2)
            Assert.True(Forma.GetType() Is Caso.Item3 AndAlso Forma.Visible, Caso.Item2)
            Forma.Close()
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
