''' <summary>Rebates, gastos y reportes de ventas: their forms are reached from the main window's menu.</summary>
<Collection("Ventanas")>
Public Class RebatesTests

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
            Tuple.Create(Principal.MnuRebates, "Rebates", GetType(torreVio.frmAbcRebates)),
            Tuple.Create(Principal.MnuRebates, "Nuevo Rebate", GetType(torreVio.frmNewRebate)),
            Tuple.Create(Principal.MnuRebates, "Catalogo General de Departamentos Para Articulos", GetType(torreVio.frmRbtsConfigArticulos)),
            Tuple.Create(Principal.MnuRebates, "Pólizas de Rebates", GetType(torreVio.frmPolizasRebates)),
            Tuple.Create(Principal.MnuRebates, "Facturas - Rebates", GetType(torreVio.frmFacturasRebates)),
            Tuple.Create(Principal.MnuRebates, "Facturas Firmadas por Rebate", GetType(torreVio.frmFacturasFirmadasXRebate)),
            Tuple.Create(Principal.MnuGastos, "Solicitud de Gastos", GetType(torreVio.SolicitudDeGastos)),
            Tuple.Create(Principal.MnuGastos, "Aprobar Gasto", GetType(torreVio.frmAprSolGasto)),
            Tuple.Create(Principal.MnuReportes, "Comisiones", GetType(torreVio.frmComisiones)),
            Tuple.Create(Principal.MnuReportes, "Cobranza Diaria - Facturas Pendientes", GetType(torreVio.frmFactCobranzaDiaria)),
            Tuple.Create(Principal.MnuReportes, "Facturación Diaria Detalle", GetType(torreVio.frmFactDiariaDet)),
            Tuple.Create(Principal.MnuReportes, "Facturacion Diaria Detalle RENNOVIA", GetType(torreVio.frmFactDiariaDetRENNOVIA)),
            Tuple.Create(Principal.MnuReportes, "Facturas Pendientes", GetType(torreVio.frmFactPendientes)),
            Tuple.Create(Principal.MnuReportes, "Facturacion por Sucursales", GetType(torreVio.frmFactPorSucursal)),
            Tuple.Create(Principal.MnuReportes, "Remisiones Diaria Detalle", GetType(torreVio.FrmRemisionesDiariaDet)),
            Tuple.Create(Principal.MnuReportes, "Ventas por Sucursal", GetType(torreVio.frmVentasxSucursal_1)),
            Tuple.Create(Principal.MnuReportes, "Ventas por Sucursal (Litros)", GetType(torreVio.frmVentasxSucursalLts)),
            Tuple.Create(Principal.MnuReportes, "Evidencias de Facturas", GetType(torreVio.frmFacturasEvidencias))}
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
End Class
