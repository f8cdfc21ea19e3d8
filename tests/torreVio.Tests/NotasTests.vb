''' <summary>Notas de crédito y cargo, devoluciones, anticipos y garantías: their forms are reached
''' from the main window's menu, with the controls their code fills.</summary>
<Collection("Ventanas")>
Public Class NotasTests

    Private Shared Function Opcion(Menu As ToolStripMenuItem, Texto As String) As ToolStripItem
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
            Tuple.Create(Principal.MnuNotas, "Nota de Crédito", GetType(torreVio.frmNotaCredito)),
            Tuple.Create(Principal.MnuNotas, "Nota de Crédito Clientes Indirectos", GetType(torreVio.frmNotaCredito_Indirecta)),
            Tuple.Create(Principal.MnuNotas, "Nota de Cargo", GetType(torreVio.frmNotaCargo)),
            Tuple.Create(Principal.MnuNotas, "Nota de Crédito Devolución en Efectivo", GetType(torreVio.frmNotaCredDevEfec)),
            Tuple.Create(Principal.MnuNotas, "NC Cheque Devuelto", GetType(torreVio.frmNC_ChequeDevuelto)),
            Tuple.Create(Principal.MnuNotas, "Nota de Credito por Garantias", GetType(torreVio.frmNCGarantias)),
            Tuple.Create(Principal.MnuNotas, "Devoluciones", GetType(torreVio.frmDevoluciones)),
            Tuple.Create(Principal.MnuNotas, "Anticipos", GetType(torreVio.frmAnticipos)),
            Tuple.Create(Principal.MnuNotas, "Garantías", GetType(torreVio.frmGarantias)),
            Tuple.Create(Principal.MnuReportes, "Auditoría / Análisis InterCia", GetType(torreVio.frmAuditoriaInterCia)),
            Tuple.Create(Principal.MnuReportes, "Consulta de Saldos de Clientes", GetType(torreVio.frmFlujoFacturasInterCia))}
        For Each Caso In Casos
            Try
                Using New Avisos(DialogResult.OK)
                    Opcion(Caso.Item1, Caso.Item2).PerformClick()
                End Using
                Assert.Contains(Principal.MdiChildren, Function(F) F.GetType() Is Caso.Item3)
            Finally
                For Each Hija In Principal.MdiChildren
                    Hija.Close()
                Next
            End Try
        Next
    End Sub

    ''' <summary>The consultation grid of the credit note takes the 28 values that each listed
    ''' document adds by position: the action, who authorized, the branch, the document, the
    ''' invoice it credits, ... the RFC, the cancellation reason and the UUID that replaces it.</summary>
    <Fact>
    Public Sub LaConsultaDeNotasDeCreditoTieneLasColumnasQueLlenaLaLista()
        Using Forma As New torreVio.frmNotaCredito
            Dim Grid = CType(Forma.Controls.Find("Grid", True)(0), DataGridView)
            Assert.Equal(28, Grid.Columns.Count)
            Assert.Equal("ColAccion", Grid.Columns(0).Name)
            Assert.Equal("Col_CveFactura", Grid.Columns(4).Name)
            Assert.Equal("ColRFC", Grid.Columns(25).Name)
            Assert.Equal("ColUUID_RelCANC", Grid.Columns(27).Name)
        End Using
    End Sub

    ''' <summary>The indirect customers' note lists 27 values a row, the last the CFDI version.</summary>
    <Fact>
    Public Sub LaConsultaDeClientesIndirectosTerminaConLaVersionDelCfdi()
        Using Forma As New torreVio.frmNotaCredito_Indirecta
            Dim Grid = CType(Forma.Controls.Find("Grid", True)(0), DataGridView)
            Assert.Equal(27, Grid.Columns.Count)
            Assert.Equal("Col_Factura", Grid.Columns(4).Name)
            Assert.Equal("ColVerCFDI", Grid.Columns(26).Name)
        End Using
    End Sub

    ''' <summary>The per-article detail of a credit note lives on its own tab: a bar with the
    ''' breakdown check and its buttons above the detail grid.</summary>
    <Fact>
    Public Sub ElDetallePorArticuloTieneSuBarraSobreLaRejilla()
        Using Forma As New torreVio.frmNotaCredito
            Dim Tab = CType(Forma.Controls.Find("SSTab", True)(0), TabControl)
            Assert.Contains(Tab.TabPages.Cast(Of TabPage), Function(P) P.Name = "TabDetalleArt")
            Dim Barra = Forma.Controls.Find("PanelBarraDetNC", True)(0)
            Dim Rejilla = Forma.Controls.Find("GridDetNC", True)(0)
            Assert.Same(Barra.Parent, Rejilla.Parent)
            Assert.Equal("FrameDetNC", Barra.Parent.Name)
            Assert.NotEmpty(Barra.Controls.Find("chkDesglosarArticulos", False))
            Assert.NotEmpty(Barra.Controls.Find("cmdTraerArtFactura", False))
        End Using
    End Sub
End Class
