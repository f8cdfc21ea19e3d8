''' <summary>
''' The program's main window: an MDI container whose menu opens each form of the program as a
''' child, grouped by area. Dialogs that other forms open are not menu entries.
''' </summary>
Public Class MdiPrincipal

    Private Sub MdiPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The menu is built before the session starts, so its entries exist even when
        ' IniciarVariablesGlobales throws; the exception's message then takes the status label in
        ' place of the user.
        AgregarOpciones()
        Try
            NetVariables.IniciarVariablesGlobales()
            ' Reached only when the whole start succeeded, with Glb_Usuario set from
            ' My.Settings.Usuario.
            LblEstado.Text = NetVariables.Glb_Usuario
        Catch ex As Exception
            LblEstado.Text = ex.Message
        End Try
        ' Set outside the Try, so after a failed start it shows whatever company name was read,
        ' which stays "" if DatosEmpresa never ran.
        LblEmpresa.Text = NetVariables.GLb_NombreEmpresa
    End Sub

    ''' <summary>Shows a form as a child of this window.</summary>
    Public Sub AbrirForma(Forma As Form)
        If Forma Is Nothing Then Exit Sub ' its record was not picked
        ' Making it an MDI child before Show places the window inside this frame; BringToFront
        ' raises it above children already open.
        Forma.MdiParent = Me
        Forma.Show()
        Forma.BringToFront()
    End Sub

    Private Sub Agregar(Menu As ToolStripMenuItem, Texto As String, Crear As Func(Of Form))
        Dim Opcion As New ToolStripMenuItem(Texto)
        ' The lambda calls Crear on each click, so every click builds a fresh form; an entry whose
        ' factory runs a picker shows that picker each time and may hand back Nothing.
        AddHandler Opcion.Click, Sub() AbrirForma(Crear())
        ' Entries appear under their menu in the order Agregar is called.
        Menu.DropDownItems.Add(Opcion)
    End Sub

    ''' <summary>One entry for each form of the program, under its area.</summary>
    Private Sub AgregarOpciones()
        ' Calls to one menu are spread over the groups below, so MnuCatalogos lists these
        ' parameters first, then the price entries, then the catalogue entries; moving a call
        ' moves its entry.
        Agregar(MnuCatalogos, "Parámetros del sistema", Function() New frmParametrosSistema)
        ' Remisiones, pedidos SGE y precios
        Agregar(MnuFacturacion, "Remisiones", Function() New frmRemisiones)
        Agregar(MnuFacturacion, "Remisiones InterCompañías", Function() New frmRemisionesInterCias)
        Agregar(MnuFacturacion, "Pedidos SGE", Function() New frmSGE)
        Agregar(MnuFacturacion, "Facturación - Demo Margen y Autorización", Function() New frmFacturacionMargenDemo)
        Agregar(MnuFacturacion, "Contratos de Servicios Taller", Function() New FrmServiciosContrato)
        Agregar(MnuCatalogos, "Precios de Venta", Function() New frmPreciosArticulos)
        ' AddressOf turns the function into the Func(Of Form) factory: the client picker runs at
        ' each click and AbrirForma opens the price-list form only when a client was picked.
        Agregar(MnuCatalogos, "Modificar Lista de Precios", AddressOf ListaDePreciosDelCliente)
        Agregar(MnuCatalogos, "Autorización de Precios Especiales", Function() New frmAutorizaPrecioCliente)
        Agregar(MnuCatalogos, "Autorización de Precios de Ventas", Function() New frmAutorizaPreciosVtas)
        ' Facturación
        Agregar(MnuFacturacion, "Facturación", Function() New frmFacturacion)
        Agregar(MnuFacturacion, "Facturación Inter Compañías", Function() New frmFacturacionInterCias)
        Agregar(MnuFacturacion, "Facturación Clientes Indirectos", Function() New frmFact_Cli_Indirectos)
        Agregar(MnuFacturacion, "Refacturación", Function() New frmReFacturacion)
        Agregar(MnuFacturacion, "Facturas con artículos en tránsito", Function() New FrmFacturasConArticulosTransito)
        ' Notas: notas de crédito y cargo, devoluciones, anticipos, garantías; estatus CFDI en Reportes
        Agregar(MnuNotas, "Nota de Crédito", Function() New frmNotaCredito)
        Agregar(MnuNotas, "Nota de Crédito Clientes Indirectos", Function() New frmNotaCredito_Indirecta)
        Agregar(MnuNotas, "Nota de Cargo", Function() New frmNotaCargo)
        Agregar(MnuNotas, "Nota de Crédito Devolución en Efectivo", Function() New frmNotaCredDevEfec)
        Agregar(MnuNotas, "NC Cheque Devuelto", Function() New frmNC_ChequeDevuelto)
        Agregar(MnuNotas, "Nota de Credito por Garantias", Function() New frmNCGarantias)
        Agregar(MnuNotas, "Devoluciones", Function() New frmDevoluciones)
        Agregar(MnuNotas, "Anticipos", Function() New frmAnticipos)
        Agregar(MnuNotas, "Garantías", Function() New frmGarantias)
        Agregar(MnuReportes, "Auditoría / Análisis InterCia", Function() New frmAuditoriaInterCia)
        Agregar(MnuReportes, "Flujo de Facturas InterCia", Function() New frmFlujoFacturasInterCia)
        ' Clientes y catálogos
        Agregar(MnuClientes, "Catálogo de clientes", Function() New frmAbcClientes)
        Agregar(MnuClientes, "Clientes indirectos", Function() New frmAbcClientesIndirectos)
        Agregar(MnuClientes, "Análisis de cliente", Function() New frmAnalisisCliente)
        Agregar(MnuClientes, "Historial de documentos y movimientos por cliente", Function() New frmHistorialCliente)
        Agregar(MnuClientes, "Autorización de movimientos de clientes", Function() New FrmAutorizacionesCli)
        Agregar(MnuClientes, "Clientes suspendidos", Function() New frmClientesSuspendidos)
        Agregar(MnuClientes, "Relación vendedor - clientes", Function() New FrmRelacionVendedor_Clientes)
        Agregar(MnuClientes, "Medición de cobertura de contactos", Function() New frmMedicionCobertura)
        Agregar(MnuClientes, "Descarga de XML del SAT", Function() New FrmXMLDescargas)
        Agregar(MnuCatalogos, "Catálogo de parámetros generales", Function() New frmAbcTablas)
        Agregar(MnuCatalogos, "Catálogo de códigos postales", Function() New frmAbc_CPostales)
        ' Rebates, gastos y reportes de ventas
        Agregar(MnuRebates, "Rebates", Function() New frmAbcRebates)
        ' The initializer runs at each click, so both dates are the day the entry is clicked, not
        ' the day the menu was built.
        Agregar(MnuRebates, "Nuevo Rebate", Function() New frmNewRebate With {.FechaInicio = Today, .FechaFin = Today})
        Agregar(MnuRebates, "Catalogo General de Departamentos Para Articulos", Function() New frmRbtsConfigArticulos)
        Agregar(MnuRebates, "Pólizas de Rebates", Function() New frmPolizasRebates)
        Agregar(MnuRebates, "Facturas - Rebates", Function() New frmFacturasRebates)
        Agregar(MnuRebates, "Facturas Firmadas por Rebate", Function() New frmFacturasFirmadasXRebate)
        Agregar(MnuGastos, "Solicitud de Gastos", Function() New SolicitudDeGastos)
        ' The request picker runs on each click; anything but OK opens nothing.
        Agregar(MnuGastos, "Aprobar Gasto", AddressOf AprobacionDeLaSolicitud)
        Agregar(MnuReportes, "Comisiones", Function() New frmComisiones)
        Agregar(MnuReportes, "Cobranza Diaria - Facturas Pendientes", Function() New frmFactCobranzaDiaria)
        Agregar(MnuReportes, "Facturación Diaria Detalle", Function() New frmFactDiariaDet)
        Agregar(MnuReportes, "Facturacion Diaria Detalle RENNOVIA", Function() New frmFactDiariaDetRENNOVIA)
        Agregar(MnuReportes, "Facturas Pendientes", Function() New frmFactPendientes)
        Agregar(MnuReportes, "Facturacion por Sucursales", Function() New frmFactPorSucursal)
        Agregar(MnuReportes, "Remisiones Diaria Detalle", Function() New FrmRemisionesDiariaDet)
        Agregar(MnuReportes, "Ventas por Sucursal", Function() New frmVentasxSucursal_1)
        Agregar(MnuReportes, "Ventas por Sucursal (Litros)", Function() New frmVentasxSucursalLts)
        Agregar(MnuReportes, "Evidencias de Facturas", Function() New frmFacturasEvidencias)
        ' Cobranza (receivables)
        Agregar(MnuCobranza, "Registro de Cobranza a Clientes", Function() New frmRegistroCobranza)
        Agregar(MnuCobranza, "Registro de Cobranza a Clientes (Gerente)", Function() New frmRegistroCobranzaGerente)
        Agregar(MnuCobranza, "Registro de Compensación", Function() New frmRegistroCompensasion)
        Agregar(MnuCobranza, "Estado de Cuenta General de Cliente", Function() New frmEdoCuentaCliente)
        Agregar(MnuCobranza, "Consulta de Saldos de Clientes", Function() New frmSaldosClientes)
        Agregar(MnuCobranza, "Reporte de Deudas de Clientes", Function() New frmDeudasClientesReporte)
        Agregar(MnuCobranza, "Bitácora de Cobranza", Function() New frmbitacoraCobranza)
        Agregar(MnuCobranza, "Consulta Historial Cartera", Function() New frmHistorialCartera)
        ' The seller picker runs first; the portfolio form opens only with both the seller's id
        ' and name set.
        Agregar(MnuCobranza, "Reasignación Cartera", AddressOf CarteraParaElVendedor)
        Agregar(MnuCobranza, "Reprogramación de Pago de Facturas", Function() New frmReprogramacionPagos)
        Agregar(MnuCobranza, "Proyección de Cobranza", Function() New frmProyeccionCob)
        Agregar(MnuCobranza, "Cobranza vs Proyección", Function() New frmCobranzavsProyeccion)
        Agregar(MnuCobranza, "Cumplimiento Cobranza", Function() New frmCobranzaEficienciaSemanal)
        Agregar(MnuCobranza, "Análisis de Cobranza", Function() New frmAnalisisCobranza)
        Agregar(MnuCobranza, "Objetivos por Vencer por Sucursal", Function() New frmObjPorVencer)
        Agregar(MnuCobranza, "Objetivos Reprogramados por Sucursal", Function() New frmObjReprogramados)
        Agregar(MnuCobranza, "Objetivos Totales por Sucursal", Function() New frmObjTotales)
        Agregar(MnuCobranza, "Tablero de Objetivos de Cobranza", Function() New frmDashObjetivosCobranza)
        Agregar(MnuCobranza, "Facturas Cobro", Function() New frmFactCobro)
        Agregar(MnuCobranza, "Facturas de Cobranza y Aplicaciones", Function() New FrmFacturasCobranzaAplicaciones)
        Agregar(MnuCobranza, "Facturas con Saldo", Function() New frmSelFacturasconSaldo)
        Agregar(MnuCobranza, "Cancelación de Saldos Menores", Function() New frmCancelacionSaldosMenores)
        Agregar(MnuCobranza, "Conciliación Bancaria Manual (Libros y Bancos)", Function() New frmConciliacionManual)
        Agregar(MnuCobranza, "Movimientos Conciliados", Function() New frmMovConciliados)
        ' Carta porte y registro de reparto
        Agregar(MnuCartaPorte, "Cartas Porte", Function() New FrmAbcCartaPorte)
        Agregar(MnuReparto, "Facturas de reparto", Function() New frmFacturasReparto)
    End Sub

    ' Three forms act on one record that their opener fills before Load: their entries pick it
    ' first, and open nothing when none was picked.

    ''' <summary>The customer picked, with the company and the name of the list the customer has now.</summary>
    Private Function ListaDePreciosDelCliente() As Form
        ' Cleared before the picker so that only a client found while it is open counts; a picker
        ' closed without a choice leaves 0.
        Glb_iExisteCliente = 0
        Using Lista As New frmSelCliente
            ' Modal: the code below runs only after the picker closes, and Using disposes it then.
            Lista.ShowDialog()
        End Using
        ' Nothing tells AbrirForma to open no form.
        If Glb_iExisteCliente = 0 Then Return Nothing
        ' The company test sits in the join, not the Where, so a client without a list, or whose
        ' list the company lacks, still gives a row, and Coalesce turns the missing description
        ' into "".
        Dim Cmd As New SqlClient.SqlCommand("Select Coalesce(RTrim(P.Descripcion), '') From Clientes C Left Join VtasListasPrecios P On P.Id_Empresa = @Empresa And P.Id = C.Id_Precio Where C.Id_Cliente = @Cliente", Glb_cnnServer())
        ' Glb_IdCliente holds the client the picker left; the company parameter binds inside the
        ' join.
        Cmd.Parameters.AddWithValue("@Empresa", Glb_Id_Empresa)
        Cmd.Parameters.AddWithValue("@Cliente", Glb_IdCliente)
        ' The fields are filled before returning because AbrirForma calls Show next, so the form's
        ' Load already sees them.
        Dim Forma As New frmModificarListaPrecio
        Forma.txtid_empresa.Text = Glb_Id_Empresa
        Forma.txtidClienteLista.Text = Glb_IdCliente
        Forma.txtNombreClienteLista.Text = Glb_NombreCliente
        ' ExecuteScalar returns Nothing when no row of Clientes matches, and "" & Nothing gives
        ' "", so the current list shows blank in that case too.
        Forma.txtLpActual.Text = "" & Cmd.ExecuteScalar()
        Return Forma
    End Function

    ''' <summary>The request picked from the requests' list, with its requester, amount and kind.</summary>
    Private Function AprobacionDeLaSolicitud() As Form
        Using Lista As New FrmSelSolicitudOrigen
            ' Returning inside Using still disposes the picker.
            If Lista.ShowDialog() <> DialogResult.OK Then Return Nothing
            ' The approval form is built only after OK, and filled from the picker's selection
            ' properties.
            Dim Forma As New frmAprSolGasto
            Forma.txtAprSolicitud.Text = Lista.SolicitudSel
            Forma.txtAprSolicita.Text = Lista.SolicitanteSel
            ' The amount and kind come from the picker's current row, read before the Using block
            ' disposes the picker.
            Forma.txtAprMonto.Text = Lista.Grid.CurrentRow.Cells("ColMonto").Value
            ' UCase upper-cases the kind, so "viaticos" becomes "VIATICOS".
            Forma.lblTpoGastoAprobado.Text = UCase(Lista.Grid.CurrentRow.Cells("ColTpoGasto").Value)
            Return Forma
        End Using
    End Function

    ''' <summary>The seller picked, who receives the customers moved.</summary>
    Private Function CarteraParaElVendedor() As Form
        ' Cleared so that a picker closed without a choice leaves an empty id.
        sId_VendedorSel = ""
        Using Lista As New frmSelVendedor
            Lista.ShowDialog()
        End Using
        ' Nothing opens when either the id or the name is empty.
        If sId_VendedorSel.Length = 0 Or sNombre_VendedorSel.Length = 0 Then Return Nothing
        ' The object initializer sets the seller before Show, so the form's Load can use
        ' idvendedorBase and vendedorNombre.
        Return New FrmAsignaCartera With {.idvendedorBase = sId_VendedorSel, .vendedorNombre = sNombre_VendedorSel}
    End Function
End Class
