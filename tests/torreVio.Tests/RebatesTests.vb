''' <summary>Rebates, gastos y reportes de ventas: their forms are reached from the main window's menu
''' and run their jobs against the stand-in host.</summary>
<Collection("Ventanas")>
Public Class RebatesTests
    Implements IDisposable

    ''' <summary>Each test starts and leaves the program as a fresh start finds it.</summary>
    Public Sub New()
        Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        torreVio.My.MyProject.Forms.MdiPrincipal.Close()
        SqlClient.SqlConnection.ClearAllPools()
        Anfitrion.Servidor.OlvidarRespuestas()
    End Sub

    ''' <summary>The rows the forms' combo fillers read on Load (value, text).</summary>
    Private Shared Sub Catalogos()
        Dim Lista = Tabla({"Valor", "Descripcion"}, {"01", "UNO"})
        For Each T In {"Sucursales", "Vendedores", "XmlTablas", "c_Moneda", "CLI_TipoDoctos", "Nom_Empleados", "PagoSolcitudesGastosCajaChica"}
            Anfitrion.Servidor.Responder(T, Lista)
        Next
        'The signed-in user is an employee (the expense requests are made in his name)
        Anfitrion.Servidor.Responder("NombresUsuarioWeb", Tabla({"id", "nombre", "id_empleado"}, {"ADMIN", "ADMINISTRADOR", "7"}))
    End Sub

    ''' <summary>Opens a form from the menu and hands it back.</summary>
    Private Shared Function Abrir(Of T As Form)(Menu As Func(Of torreVio.MdiPrincipal, ToolStripMenuItem), Texto As String) As T
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Principal.Show()
        Using New Avisos(DialogResult.OK)
            Opcion(Menu(Principal), Texto).PerformClick()
        End Using
        Return Principal.MdiChildren.OfType(Of T)().Last()
    End Function

    Private Shared Sub Clic(Grid As DataGridView, Columna As String, Fila As Integer)
        Grid.CurrentCell = Grid.Rows(Fila).Cells(Columna)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Grid, {New DataGridViewCellEventArgs(Grid.Columns(Columna).Index, Fila)})
    End Sub

    <Fact>
    Public Sub CadaOpcionDelAreaAbreSuForma()
        Catalogos()
        'One rebate, with the columns that the rebate list, the pólizas list and the rebate combo read
        Anfitrion.Servidor.Responder("RbtRebates", Tabla({"id_empresa", "NumeroContrato", "NombreContrato", "TipoRebate", "fechainicio", "fechafin", "Estatus", "id_usuario", "NumArt", "Total", "importe", "iva", "nota", "poliza", "cpoliza", "polizaNCR", "NCR", "UUID", "NumFacturas"},
            {"1", "C-100", "ACEITES DEL NORTE", "VOLUMEN", #1/1/2026#, #1/1/2026#, "AUTORIZADO", "ADMIN", 3, 116D, 100D, 16D, "", "", "", "", "", "", 1}))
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
        Dim Fallas As New List(Of String)
        AddHandler Application.ThreadException, Sub(s, e) Fallas.Add(e.Exception.ToString())
        For Each Caso In Casos
            Try
                Using A As New Avisos(DialogResult.OK)
                    Opcion(Caso.Item1, Caso.Item2).PerformClick()
                    Assert.True(A.Mensajes.Count = 0 AndAlso Fallas.Count = 0, Caso.Item2 & ": " & String.Join(" | ", A.Mensajes.Concat(Fallas)))
                End Using
                Assert.Contains(Principal.MdiChildren, Function(F) F.GetType() Is Caso.Item3 AndAlso F.Visible)
            Finally
                For Each Hija In Principal.MdiChildren
                    Hija.Close()
                Next
            End Try
        Next
    End Sub

    ''' <summary>A list of rebates as rbt.RbtRebates answers it.</summary>
    Private Shared Function Rebates(ParamArray Filas As Object()()) As DataTable
        Return Tabla({"id_empresa", "NumeroContrato", "NombreContrato", "TipoRebate", "fechainicio", "fechafin", "Estatus", "id_usuario", "NumArt", "Total"}, Filas)
    End Function

    <Fact>
    Public Sub RebatesListaLosContratosDeLaEmpresaConSuEstatus()
        Anfitrion.Servidor.Responder("RbtRebates", Rebates(
            {"1", "C-100", "ACEITES DEL NORTE", "VOLUMEN", #1/1/2026#, #1/1/2026#, "AUTORIZADO", "ADMIN", 3, 1500D},
            {"1", "C-200", "GRASAS SA", "PRECIO", #1/1/2026#, #1/1/2026#, "CAPTURA", "ADMIN", 0, 0D}))
        Anfitrion.Servidor.LimpiarRegistro()
        Dim F = Abrir(Of torreVio.frmAbcRebates)(Function(P) P.MnuRebates, "Rebates")
        Dim Lista = Ctl(Of DataGridView)(F, "dgvRebates")
        Assert.Equal(2, Lista.Rows.Count)
        Assert.Equal("C-100", Lista.Rows(0).Cells("ColRNumContrato").Value)
        Assert.Equal("AUTORIZADO", Lista.Rows(0).Cells("ColEstatus").Value)
        Assert.Equal("3", Lista.Rows(0).Cells("ColRNumArt").Value)
        Assert.Contains(Anfitrion.Servidor.Registro(), Function(L) L.Contains("From rbt.RbtRebates R") AndAlso L.Contains("Where Id_Empresa ='1'") AndAlso Not L.Contains("and estatus"))

        'Only the chosen status is asked for
        Anfitrion.Servidor.LimpiarRegistro()
        Ctl(Of ComboBox)(F, "cmbEstatusConsulta").SelectedValue = 2
        Pulsar(F, "cmdRefrescar")
        Assert.Contains(Anfitrion.Servidor.Registro(), Function(L) L.Contains("and estatus ='AUTORIZADO'"))

        'A rebate still in capture shows no invoices
        Lista.CurrentCell = Lista.Rows(1).Cells(0)
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "btnFacturas")
            Assert.Contains(A.Mensajes, Function(M) M.Contains("no ha sido Autorizado"))
        End Using
    End Sub

    <Fact>
    Public Sub ElDetalleDelRebateSeExportaAExcel()
        Anfitrion.Servidor.Responder("RbtRebates", Rebates({"1", "C-300", "LUBRICANTES", "VOLUMEN", #1/1/2026#, #1/1/2026#, "AUTORIZADO", "ADMIN", 1, 116D}))
        Anfitrion.Servidor.Responder("RBT_VerDetalle",
            Tabla({"Importe", "Iva", "Total"}, {100D, 16D, 116D}),
            Tabla({"articulo", "descripcion", "dscto", "reclamo", "importe", "iva", "total"}, {"ACE-1", "ACEITE", "5", "20", "100.00", "16.00", "116.00"}),
            Tabla({"id_sucursal", "cliente", "factura", "folio", "fecha", "articulo_proveedor", "articulo_interno", "descripcion", "dscto", "dscto_interno", "facturado", "reclamado", "importe", "iva", "total"},
                               {"01", "CLIENTE UNO", "A123", "123", "01/01/2026", "P-1", "ACE-1", "ACEITE", "5", "4", "20", "20", "100.00", "16.00", "116.00"}))
        Dim F = Abrir(Of torreVio.frmAbcRebates)(Function(P) P.MnuRebates, "Rebates")
        Anfitrion.Servidor.LimpiarRegistro()
        Ctl(Of DataGridView)(F, "dgvRebates").CurrentCell = Ctl(Of DataGridView)(F, "dgvRebates").Rows(0).Cells(0)
        Pulsar(F, "btnDetalle")
        'An authorized rebate is charged anew before its detail is read
        Dim Registro = Anfitrion.Servidor.Registro()
        Assert.Contains(Registro, Function(L) L.StartsWith("RPC RBT_CalcularCobroRebate") AndAlso L.Contains("'C-300'"))
        Assert.Contains(Registro, Function(L) L = "RPC RBT_VerDetalle @Id_Empresa='1', @NumeroContrato='C-300'")
        Assert.Equal("$ 116.00", Ctl(Of Label)(F, "lblTotTotalRebate").Text)

        'Cancel in the save dialog ends the export, with no error
        Using A As New Avisos(DialogResult.Yes)
            Pulsar(F, "btnExportarExcel")
            Assert.Equal({"Deseas exportar la informacion mostrada en el Grid a Microsoft Excel"}, A.Mensajes)
        End Using
        Dim Archivo = IO.Path.Combine(IO.Path.GetTempPath(), "rebate_" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using A As New Avisos(DialogResult.Yes, Sub(D) ElegirArchivo(D, Archivo))
            Pulsar(F, "btnExportarExcel")
            Assert.DoesNotContain(A.Mensajes, Function(M) M.Contains("Exception"))
        End Using
        Using Libro As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(Archivo))
            Dim Detalle = Libro.Workbook.Worksheets("Detalle")
            Dim Resumen = Libro.Workbook.Worksheets("Resumen")
            Assert.Equal("Sucursal", Detalle.Cells(1, 1).Text)
            Assert.Equal("A123", Detalle.Cells(2, 3).Text)
            Assert.Equal("116.00", Detalle.Cells(2, 15).Text)
            Assert.Equal("Cantidad Reclamo", Resumen.Cells(1, 4).Text)
            Assert.Equal("ACE-1", Resumen.Cells(2, 1).Text)
            Assert.True(Detalle.Cells(1, 1).Style.Font.Bold)
        End Using
        IO.File.Delete(Archivo)
    End Sub

    <Fact>
    Public Sub LaEvidenciaSubidaAlBlobEntraAlPdfDelRebate()
        Using Blobs As New BlobsLocales()
            Dim Imagen = IO.Path.Combine(Blobs.Carpeta, "firmada.jpg")
            Using B As New Drawing.Bitmap(60, 40)
                B.Save(Imagen, Drawing.Imaging.ImageFormat.Jpeg)
            End Using

            'Evidencias: the signed invoice's image is uploaded and its path recorded
            Catalogos()
            Dim Lista = Tabla({"iTipoentrega", "AccionIMG", "sTextoCargaImagen", "EstatusEntrega", "Id_Sucursal", "Fecha", "Movimiento", "Serie", "Folio", "Repartidor", "Id_Cliente", "Cliente", "Vendedor", "total", "FacturaFirmada"},
                {1, "NO IMG", "SUBIR IMG", "ENTREGADA", "01", #1/1/2026#, "A123", "A", "123", "", "C1", "CLIENTE UNO", "VENDEDOR", 116D, ""})
            Anfitrion.Servidor.Responder("CLI_SP_Listar_Facturas_Evidencia", Lista)
            Dim Evidencias = Abrir(Of torreVio.frmFacturasEvidencias)(Function(P) P.MnuReportes, "Evidencias de Facturas")
            Using New Avisos(DialogResult.OK)
                Pulsar(Evidencias, "cmdRefrescar")
            End Using
            Dim Grid = Ctl(Of DataGridView)(Evidencias, "Grid")
            Assert.Equal("A123", Grid.Rows(0).Cells("ColMovimiento").Value)
            Lista.Rows(0)("AccionIMG") = "VER IMG" 'as the list reads once the path is recorded
            Lista.Rows(0)("FacturaFirmada") = "Factura/IMAGE/A123.jpg"
            Anfitrion.Servidor.LimpiarRegistro()
            Using New Avisos(DialogResult.OK, Sub(D) ElegirArchivo(D, Imagen))
                Clic(Grid, "ColSubirImg", 0)
                Esperar(Function() Anfitrion.Servidor.Registro().Any(Function(L) L.StartsWith("RPC CLI_SPR_Actualiza_Img_Facturas")))
            End Using
            Assert.Contains(Anfitrion.Servidor.Registro(), Function(L) L = "RPC CLI_SPR_Actualiza_Img_Facturas @Id_Empresa='1', @Movimiento='A123', @Ruta='Factura/IMAGE/A123.jpg', @Usuario='ADMIN'")
            'VER IMG hands the image read back from the blob to the desktop's viewer, and the list is usable again
            Using New Avisos(DialogResult.OK, Sub(D) Return)
                Clic(Grid, "ColVerIMG", 0)
                Assert.Equal(IO.File.ReadAllBytes(Imagen), IO.File.ReadAllBytes(Abierto(IO.Path.GetTempPath() & "*.jpg")))
                Esperar(Function() Ctl(Of Button)(Evidencias, "cmdRefrescar").Enabled AndAlso EsperaVisible() Is Nothing)
            End Using
            Evidencias.Close()

            'Rebates: the PDF of the period holds the image read back from the blob
            Dim F = FacturasDelRebate("C-400", 1, 1, {"A123", "123", #1/1/2026#, "01", "C1", "CLIENTE UNO", "202601", "Factura/IMAGE/A123.jpg", "VER IMG"})
            'The Facturas tab shows its invoices and its buttons
            Assert.True(Ctl(Of DataGridView)(F, "dgvFacturasFirmadas").Visible AndAlso Ctl(Of Button)(F, "btnPdf").Visible)
            Assert.Equal("202601", Ctl(Of ComboBox)(F, "cmbperiodofactura").Text)
            Assert.Equal("VER IMG", Ctl(Of DataGridView)(F, "dgvFacturasFirmadas").Rows(0).Cells("ColVerIMG").Value)
            Dim Pdf = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Rebates", "C-400", "C-400.pdf")
            If IO.File.Exists(Pdf) Then IO.File.Delete(Pdf)
            Anfitrion.Servidor.LimpiarRegistro()
            Using A As New Avisos(DialogResult.OK, Sub(D) Return) 'the wait dialog is closed by the form itself
                Pulsar(F, "btnPdf")
                Abierto(Pdf) 'the finished PDF is handed to the desktop's viewer
                Esperar(Function() A.Mensajes.Contains("Se Genero el archivo PDF para el Rebate C-400"))
                Assert.DoesNotContain(A.Mensajes, Function(M) M.StartsWith("El blob no se encontró"))
            End Using
            Assert.Contains(Anfitrion.Servidor.Registro(), Function(L) L.Contains("From rbt.RbtRebateReclamado R") AndAlso L.Contains("@NumeroContrato='C-400', @Periodo='202601'"))
            Dim Texto = Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(Pdf))
            Assert.StartsWith("%PDF", Texto)
            Assert.Contains("/Subtype /Image", Texto)
            'VER IMG of the rebate's invoice hands its image read back from the blob to the desktop's viewer
            Using New Avisos(DialogResult.OK, Sub(D) Return)
                Clic(Ctl(Of DataGridView)(F, "dgvFacturasFirmadas"), "ColVerIMG", 0)
                Assert.Equal(IO.File.ReadAllBytes(Imagen), IO.File.ReadAllBytes(Abierto(IO.Path.GetTempPath() & "*.jpg")))
                Esperar(Function() EsperaVisible() Is Nothing)
            End Using
        End Using
    End Sub

    ''' <summary>The rebate's PDF when the signed image of its only invoice is not in the blob
    ''' storage: no page is added, so no PDF is made; the user is told so and the wait dialog
    ''' closes.</summary>
    <Fact>
    Public Sub SinNingunaImagenEnElBlobNoHayPdfYLaEsperaSeCierra()
        Using New BlobsLocales()
            Catalogos()
            Dim F = FacturasDelRebate("C-600", 1, 1, {"A124", "124", #1/1/2026#, "01", "C1", "CLIENTE UNO", "202601", "Factura/IMAGE/A124.jpg", "VER IMG"})
            Using A As New Avisos(DialogResult.OK, Sub(D) Return)
                Pulsar(F, "btnPdf")
                Esperar(Function() A.Mensajes.Any(Function(M) M.StartsWith("No se pudo generar el archivo PDF para el Rebate C-600")) AndAlso EsperaVisible() Is Nothing)
                Assert.Contains("El blob no se encontró o hubo un error al obtenerlo.", A.Mensajes)
                Assert.DoesNotContain(A.Mensajes, Function(M) M.StartsWith("Se Genero"))
            End Using
        End Using
    End Sub

    ''' <summary>Before the PDF, every invoice of the period must have its signed image.</summary>
    <Fact>
    Public Sub SinTodasLasFirmasNoHayPdf()
        Catalogos()
        Dim F = FacturasDelRebate("C-500", 3, 1)
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "btnPdf")
            Assert.Equal({"Existen 2 Facturas sin imagen de comprobacion, Favor de verificar antes de continuar"}, A.Mensajes)
        End Using
        Assert.False(IO.Directory.Exists(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Rebates", "C-500")))
    End Sub

    ''' <summary>The log's rows go to logs.ABCLogs as the table-valued parameter @dtTdatos.</summary>
    <Fact>
    Public Sub ElLogLlegaAlHostComoTabla()
        Anfitrion.Servidor.LimpiarRegistro()
        torreVio.Conexiones.AbrirConexion()
        Using A As New Avisos(DialogResult.OK)
            Call New torreVio.regLogs().AgregarLog({"REBATES", "C-100", "AUTORIZA", "ADMIN", "2026-01-01"})
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Contains("RPC logs.ABCLogs @Operacion=1, @dtTdatos=[('REBATES', 'C-100', 'AUTORIZA', 'ADMIN', '2026-01-01')]", Anfitrion.Servidor.Registro())
        'The shared connection is still usable afterwards
        Assert.Equal(ConnectionState.Open, torreVio.Conexiones.Glb_cnnServer().State)
    End Sub

    ''' <summary>
    ''' A value of a result set that the host hands back: the host reads it while the form waits on
    ''' its query, and it notes then the message of the wait dialog on screen (Nothing if none).
    ''' </summary>
    Private Class Testigo
        Private ReadOnly Texto As String
        Public Visto As String
        Public Sub New(Texto As String)
            Me.Texto = Texto
        End Sub
        Public Overrides Function ToString() As String
            'A dialog started on a worker of the form's own may take a moment to come up
            Dim Limite = Now.AddSeconds(5)
            Do While EsperaVisible() Is Nothing AndAlso Now < Limite
                Threading.Thread.Sleep(20)
            Loop
            Dim F = EsperaVisible()
            If F IsNot Nothing Then Visto = F.Mensaje
            Return Texto
        End Function
    End Class

    Private Shared Function EsperaVisible() As torreVio.frm_modalCargando
        Return Application.OpenForms.OfType(Of torreVio.frm_modalCargando)().FirstOrDefault(Function(F) F.Visible)
    End Function

    ''' <summary>Daily invoicing detail: the wait dialog is up while the host answers the report and gone when the grid shows it.</summary>
    <Fact>
    Public Sub LaEsperaSeVeMientrasCorreLaConsultaYSeCierraAlTerminar()
        Anfitrion.Servidor.Responder("c_Moneda", Tabla({"Clave", "Descripcion"}, {"MXN", "MXN - PESO MEXICANO"}))
        Anfitrion.Servidor.Responder("XmlTablas", Tabla({"Valor", "Descripcion"}, {"01", "MAYOREO"}))
        Anfitrion.Servidor.Responder("Gob_Regiones", Tabla({"Id_Region", "Region"}, {"07", "NORTE"}))
        Anfitrion.Servidor.Responder("Gob_Zonas", Tabla({"Id_Zona", "Zona"}, {"03", "MONTERREY"}))
        Anfitrion.Servidor.Responder("Sucursales", Tabla({"Id_Sucursal"}, {"05"}))
        Dim Movimiento As New Testigo("A123")
        Anfitrion.Servidor.Responder("CLI_SP_RPT_VENTAS_DIARIAS_DET", Tabla(
            {"Movimiento", "Movimiento_ReFact", "OC", "Sucursal", "Fecha_Fact", "Fecha_ReFact", "año", "mes", "dia", "año_mes", "Id_Vendedor", "Vendedor", "Id_Cliente", "Cliente", "Division", "Depto", "Familia", "Articulo", "Descripcion", "Unidad_Vta", "TipoDocto", "Folio", "Cantidad", "Capacidad_Op", "Litros", "Precio", "iva", "Importe_Con_Iva", "Importe_Sin_Iva", "Importe_Costo", "Importe_Costo_Canc", "Estatus", "Fecha_Cancelacion", "Observaciones", "TipoReparto"},
            {Movimiento, "", "", "05", #1/2/2026#, #1/2/2026#, 2026, 1, 2, "202601", "V1", "VENDEDOR UNO", "C1", "CLIENTE UNO", "LUB", "ACE", "MOTOR", "ACE-1", "ACEITE", "LT", "FACTURA", 123, 4D, 1D, 4D, 25D, 0.16D, 116D, 100D, 60D, 0D, "ACTIVA", #1/2/2026#, "", "LOCAL"}))
        Dim F = Abrir(Of torreVio.frmFactDiariaDet)(Function(P) P.MnuReportes, "Facturación Diaria Detalle")
        Anfitrion.Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK, Sub(D) Return)
            Pulsar(F, "cmdRefrescar")
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Equal("Cargando, espere un momento ...", Movimiento.Visto)
        Esperar(Function() EsperaVisible() Is Nothing)
        Assert.Contains(Anfitrion.Servidor.Registro(), Function(L) L.StartsWith("RPC CLI_SP_RPT_VENTAS_DIARIAS_DET @Id_Empresa='1'") AndAlso L.Contains("@dtSucursales=[('05')]") AndAlso L.Contains("@Moneda='MXN'"))
        Dim Grid = Ctl(Of DataGridView)(F, "Grid")
        Assert.Equal("A123", Grid.Rows(0).Cells("ColMovimiento").Value)
        Assert.Equal("4.00", Grid.Rows(1).Cells("Col_deCantidad").Value)
        Assert.True(Ctl(Of Button)(F, "cmdRefrescar").Enabled)
        F.Close()
    End Sub

    ''' <summary>The rebate's XML download: the wait dialog is up while the host answers and closes when the files are written, also when the rebate has no XML.</summary>
    <Fact>
    Public Sub LaDescargaDeXmlCierraLaEsperaConOSinDocumentos()
        Catalogos()
        Dim F = FacturasDelRebate("C-600", 1, 0, {"A123", "123", #1/1/2026#, "01", "C1", "CLIENTE UNO", "202601", "", "NO IMG"})
        Dim Carpeta = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Rebates", "C-600")
        If IO.Directory.Exists(Carpeta) Then IO.Directory.Delete(Carpeta, True)
        Dim Xml As New Testigo("<cfdi:Comprobante Folio=""NC-9""/>")
        Anfitrion.Servidor.Responder("rbt_GetXMLRebate", Tabla({"Cve_Documento", "XML"}, {"NC-9", Xml}))
        Anfitrion.Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK, Sub(D) Return)
            Pulsar(F, "BtnXML")
            Assert.Equal(2, A.Mensajes.Count)
            Assert.StartsWith("Proceso finalizado!!.", A.Mensajes(1))
        End Using
        Assert.Equal("Cargando, espere un momento ...", Xml.Visto)
        Esperar(Function() EsperaVisible() Is Nothing)
        Assert.Contains("RPC rbt_GetXMLRebate @Id_Empresa='1', @NumeroContrato='C-600'", Anfitrion.Servidor.Registro())
        Assert.Equal("<cfdi:Comprobante Folio=""NC-9""/>", IO.File.ReadAllText(IO.Path.Combine(Carpeta, "NC-9.xml")))

        'A rebate without XML documents writes nothing and leaves no wait dialog behind
        Anfitrion.Servidor.Responder("rbt_GetXMLRebate", Tabla({"Cve_Documento", "XML"}))
        Using A As New Avisos(DialogResult.OK, Sub(D) Return)
            Pulsar(F, "BtnXML")
            Esperar(Function() EsperaVisible() Is Nothing)
        End Using
        F.Close()
    End Sub

    ''' <summary>Commissions' summary runs under the form's own wait dialog (frm_modalCargando on its BackgroundWorker), which closes once the grid has the host's rows.</summary>
    <Fact>
    Public Sub ElResumenDeComisionesCorreBajoLaEspera()
        Dim F = Abrir(Of torreVio.frmComisiones)(Function(P) P.MnuReportes, "Comisiones")
        GetType(Windows.Forms.Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Ctl(Of Label)(F, "lb_M2"), {EventArgs.Empty})
        Dim Regiones = Ctl(Of ListBox)(F, "lb_Region")
        Regiones.SetSelected(0, True)
        Regiones.SetSelected(2, True)
        Ctl(Of ComboBox)(F, "cmb_periodo_Princ").SelectedIndex = 2
        Ctl(Of ComboBox)(F, "cmb_Ejercicio_Princ").Text = "2025"
        Dim Vendedor As New Testigo("VENDEDOR UNO")
        Anfitrion.Servidor.Responder("CLI_SP_GeneraComisionResumen", Tabla({"Region", "Id_Vendedor", "Vendedor", "TotalFacturado"}, {"NORTE", "V1", Vendedor, 1500D}))
        Anfitrion.Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK, Sub(D) Return)
            Pulsar(F, "btn_recalcular")
            Esperar(Function() EsperaVisible() Is Nothing)
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Equal("Cargando, espere un momento ...", Vendedor.Visto)
        Assert.Contains(Anfitrion.Servidor.Registro(), Function(L) L.StartsWith("RPC com.CLI_SP_GeneraComisionResumen @Periodo=3, @Ejercicio=2025, @sRegion=5, @sIdVendedor=''"))
        Dim Resumen = Ctl(Of DataGridView)(F, "dgv_comision_resumen")
        Assert.Equal("VENDEDOR UNO", Resumen.Rows(0).Cells("Vendedor").Value)
        F.Close()
    End Sub

    ''' <summary>Commissions' detail at "Nivel Pago": Calcular on the detail tab lists the host's payments, formatted by position from column 14 on.</summary>
    <Fact>
    Public Sub ElDetalleDeComisionesPorPagoListaSusFilas()
        Dim F = Abrir(Of torreVio.frmComisiones)(Function(P) P.MnuReportes, "Comisiones")
        Dim Columnas = {"Region", "Id_Vendedor", "Vendedor", "Id_Sucursal", "Id_Cliente", "Cliente", "Factura", "FechaFactura", "Pago", "FechaPago", "DiasCobro", "RangoCartera", "FactorCartera", "FactorVolumen",
            "LitrosCliente", "LitrosRutaTurno", "LitrosComision", "TotalFacturado", "DescuentoProntoPago", "FacturadoNeto", "DescuentosAdicionales", "PorcComision", "EscalaMargen", "LitrosClienteCredito",
            "LitrosRutinas", "TotalLitros", "ComisionCliente", "PorcAlcance", "RebateObjetivos", "PorcEstimulo", "EstimuloTotal"}
        Anfitrion.Servidor.Responder("CLI_SP_GeneraComisionDetalle", Tabla(Columnas,
            {"NORTE", "V1", "VENDEDOR UNO", "MTY", "C1", "CLIENTE UNO", "FAC000101", #12/4/2026#, "TESO000101", #12/12/2026#, 8, "AL CORRIENTE", 1D, 1.2D, 38D, 0D, 38D, 3250D, 0D, 3250D, 0D, 1.2D, "B", 38D, 0D, 38D, 39D, 85.5D, 0D, 0.5D, 16.25D},
            {"NORTE", "V2", "VENDEDOR DOS", "MTY", "C2", "CLIENTE DOS", "FAC000102", #12/5/2026#, "ANT000101", #12/2/2026#, 0, "AL CORRIENTE", 1D, 0.8D, 0D, 0D, 0D, 4850D, 0D, 4850D, 0D, 0.8D, "B", 0D, 0D, 0D, 38.8D, 40D, 0D, 0D, 0D}))
        Using A As New Avisos(DialogResult.OK, Sub(D) Return)
            Pulsar(F, "btn_recalcular")
            Esperar(Function() EsperaVisible() Is Nothing)
            Assert.Empty(A.Mensajes)
        End Using
        Dim Detalle = Ctl(Of DataGridView)(F, "DGTest")
        Assert.Equal(2, Detalle.Rows.Count)
        Assert.Equal("FAC000102", Detalle.Rows(1).Cells("Factura").Value)
        Assert.Equal("$ #,##0.00", Detalle.Columns("EstimuloTotal").DefaultCellStyle.Format)
        F.Close()
    End Sub

    ''' <summary>A detail that the host refuses through @iError shows the host's message and lists
    ''' no rows.</summary>
    <Fact>
    Public Sub ElDetalleDeComisionesRechazadoMuestraElMensajeDelHost()
        Dim F = Abrir(Of torreVio.frmComisiones)(Function(P) P.MnuReportes, "Comisiones")
        Dim Columnas = {"Region", "Id_Vendedor", "Vendedor", "Id_Sucursal", "Id_Cliente", "Cliente", "Factura", "FechaFactura", "Pago", "FechaPago", "DiasCobro", "RangoCartera", "FactorCartera", "FactorVolumen",
            "LitrosCliente", "LitrosRutaTurno", "LitrosComision", "TotalFacturado", "DescuentoProntoPago", "FacturadoNeto", "DescuentosAdicionales", "PorcComision", "EscalaMargen", "LitrosClienteCredito",
            "LitrosRutinas", "TotalLitros", "ComisionCliente", "PorcAlcance", "RebateObjetivos", "PorcEstimulo", "EstimuloTotal"}
        Anfitrion.Servidor.Responder("CLI_SP_GeneraComisionDetalle", Tabla(Columnas,
            {"NORTE", "V1", "VENDEDOR UNO", "MTY", "C1", "CLIENTE UNO", "FAC000101", #12/4/2026#, "TESO000101", #12/12/2026#, 8, "AL CORRIENTE", 1D, 1.2D, 38D, 0D, 38D, 3250D, 0D, 3250D, 0D, 1.2D, "B", 38D, 0D, 38D, 39D, 85.5D, 0D, 0.5D, 16.25D}))
        Anfitrion.Servidor.ResponderSalida("CLI_SP_GeneraComisionDetalle", "@iError", 1)
        Anfitrion.Servidor.ResponderSalida("CLI_SP_GeneraComisionDetalle", "@msg", "El periodo no esta cerrado")
        Using A As New Avisos(DialogResult.OK, Sub(D) Return)
            Pulsar(F, "btn_recalcular")
            Esperar(Function() EsperaVisible() Is Nothing)
            Assert.Equal({"El periodo no esta cerrado"}, A.Mensajes)
        End Using
        Assert.Equal(0, Ctl(Of DataGridView)(F, "DGTest").Rows.Count)
        F.Close()
    End Sub

    ''' <summary>Commissions' seller search (frmSelVendedor) lists the company's sellers as it opens
    ''' (Mono enters its first cell before the row is filled), those of the current company only and
    ''' one with no mail too, and hands back the one double-clicked as the commissions' seller.</summary>
    <Fact>
    Public Sub ElVendedorElegidoEnSuBusquedaQuedaEnLasComisiones()
        Anfitrion.Servidor.Responder("Vendedores", Tabla({"id_vendedor", "Nombre", "Id_Empresa", "Email", "Estatus"},
            {"07", "JUAN LOPEZ", "1", Nothing, "OPERANDO"}, {"12", "MARIA GARZA", "1", "maria@torrevio.mx", "OPERANDO"}))
        Dim F = Abrir(Of torreVio.frmComisiones)(Function(P) P.MnuReportes, "Comisiones")
        Anfitrion.Servidor.LimpiarRegistro()
        Dim Listados = 0
        Using A As New Avisos(DialogResult.OK, Luego(Sub(D)
                                                         Dim Grid = CType(D, torreVio.frmSelVendedor).Grid
                                                         Listados = Grid.Rows.Count
                                                         DobleClic(Grid, "ColNombre", 1)
                                                     End Sub))
            Pulsar(F, "btn_vendedor")
            SinFallos()
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Equal(2, Listados)
        Assert.Contains(Anfitrion.Servidor.Registro(), Function(L) L.StartsWith("SQL Select id_vendedor,Nombre,Id_Empresa,Email,UPPER(Estatus) As  Estatus   From Vendedores"))
        Assert.Equal("12", Ctl(Of TextBox)(F, "txt_IdVend").Text)
        Assert.Equal("MARIA GARZA", Ctl(Of TextBox)(F, "txt_NomVend").Text)
        Assert.Contains(Anfitrion.Servidor.Registro(), Function(L) L.StartsWith("SQL Select id_vendedor") AndAlso L.Contains("Where Id_Empresa = @Id_Empresa  Order By Nombre Asc | @Id_Empresa='1'"))
        F.Close()
    End Sub

    ''' <summary>Commissions' seller exclusions (frmModal_VendedoresSCOM): the picker lists the host's exclusions and hands its list back as the table @sDT; a refusal of the host is shown and keeps the picker open, a save closes it.</summary>
    <Fact>
    Public Sub LasExclusionesDeVendedoresVuelvenAlHostComoTabla()
        Dim F = Abrir(Of torreVio.frmComisiones)(Function(P) P.MnuReportes, "Comisiones")
        Anfitrion.Servidor.Responder("Exc_Vendedores", Tabla({"Id_Vendedor", "Nombre"}, {"V1", "VENDEDOR UNO"}))
        Anfitrion.Servidor.ResponderSalida("CLI_SP_InsertaExclusiones", "@iError", 1)
        Anfitrion.Servidor.ResponderSalida("CLI_SP_InsertaExclusiones", "@msg", "El vendedor V1 no existe")
        Anfitrion.Servidor.LimpiarRegistro()
        Dim Abierto As Boolean
        Using A As New Avisos(DialogResult.OK, Sub(D) D.BeginInvoke(New MethodInvoker(
            Sub()
                Assert.Equal("V1", Ctl(Of DataGridView)(D, "dgv_grid").Rows(0).Cells(0).Value)
                Pulsar(D, "btn_aceptar")
                Abierto = D.Visible
                Anfitrion.Servidor.ResponderSalida("CLI_SP_InsertaExclusiones", "@iError", 0)
                Pulsar(D, "btn_aceptar")
            End Sub)))
            Pulsar(F, "btn_ExVendedores")
            Assert.Equal("El vendedor V1 no existe", A.Mensajes(0))
            Assert.Equal("Factores agregados con éxito.", A.Mensajes.Last())
        End Using
        Assert.True(Abierto)
        Assert.Contains(Anfitrion.Servidor.Registro(), Function(L) L.Contains("SELECT * FROM com.Exc_Vendedores"))
        Assert.Equal(2, Anfitrion.Servidor.Registro().Where(Function(L) L.StartsWith("RPC com.CLI_SP_InsertaExclusiones @sDT=[('V1', 'VENDEDOR UNO')], @sOpcion=3")).Count())
        F.Close()
    End Sub

    ''' <summary>Nuevo Rebate: the typed contract goes to RBT_ABC_Rebates (option 1); once saved the form closes.</summary>
    <Fact>
    Public Sub UnRebateNuevoSeGuardaConSuContratoYSusFechas()
        Dim F = Abrir(Of torreVio.frmNewRebate)(Function(P) P.MnuRebates, "Nuevo Rebate")
        Pulsar(F, "cmdModificar")
        CapturarContrato(F)
        PulsarSinAviso(F, "CmdAceptar")
        Dim Alta = Assert.Single(Servidor.Registro(), Function(L) L.StartsWith("RPC RBT_ABC"))
        Assert.StartsWith("RPC RBT_ABC_Rebates @Id_Empresa='1', @NumeroContrato='C-700', @NombreContrato='ACEITES DEL NORTE', @FechaInicio='2026-01-01 00:00:00.000', @FechaFin='2026-12-31 00:00:00.000', @Opcion=1, @TipoRebate='VOLUMEN'", Alta)
        Assert.True(F.insertoRegistro)
        Assert.True(F.IsDisposed)
    End Sub

    ''' <summary>A rebate the host refuses shows the host's message and stays open.</summary>
    <Fact>
    Public Sub UnRebateQueElHostRechazaNoSeCierra()
        Dim F = Abrir(Of torreVio.frmNewRebate)(Function(P) P.MnuRebates, "Nuevo Rebate")
        Pulsar(F, "cmdModificar")
        CapturarContrato(F)
        Servidor.ResponderSalida("RBT_ABC_Rebates", "@iError", 1)
        Servidor.ResponderSalida("RBT_ABC_Rebates", "@msg", "El contrato C-700 ya existe")
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "CmdAceptar")
            Assert.Equal({"El contrato C-700 ya existe"}, A.Mensajes)
        End Using
        Assert.False(F.insertoRegistro)
        Assert.True(F.Visible)
        F.Close()
    End Sub

    ''' <summary>Articles of rebates: the filter looks in article, supplier code and description, each value
    ''' under its own column; an added article, with the calculation basis chosen, goes to
    ''' RBT_SP_Inserta_Articulos_Rbts; Quitar deletes the chosen row's article from the rebate
    ''' articles and lists again; Salir closes the form.</summary>
    <Fact>
    Public Sub UnArticuloDeRebatesSeBuscaYSeAgrega()
        Servidor.Responder("Rbt_Articulos_Rebates", Tabla({"Articulo", "Descripcion", "CodigoProveedor", "Id_Usuario", "Fum"},
            {"ACE-1", "ACEITE MOTOR", "P-1", "ADMIN", #1/2/2026 10:30:00 AM#}))
        Dim F = Abrir(Of torreVio.frmRbtsConfigArticulos)(Function(P) P.MnuRebates, "Catalogo General de Departamentos Para Articulos")
        Ctl(Of TextBox)(F, "TxtFiltro").Text = "ace"
        Servidor.LimpiarRegistro()
        PulsarSinAviso(F, "CmdRefrescar")
        Dim Consulta = Assert.Single(Servidor.Registro())
        Assert.Contains("And (Articulo Like @Filtro or CodigoProveedor Like @Filtro or Descripcion Like @Filtro)", Consulta)
        Assert.EndsWith("| @Id_Empresa='1', @Filtro='%ace%'", Consulta)
        Dim Grid = Ctl(Of DataGridView)(F, "Grid")
        Assert.Equal("ACE-1", Grid.Rows(0).Cells("ColArticulo").Value)
        Assert.Equal("P-1", Grid.Rows(0).Cells("ColCodProv").Value)

        Ctl(Of TextBox)(F, "TxtArticuloDet").Text = "ACE-2"
        Ctl(Of TextBox)(F, "txtCodigoProveedor").Text = "P-2"
        Ctl(Of TextBox)(F, "txtNomArticuloDet").Text = "ACEITE CAJA"
        Dim CalculoPor = Ctl(Of ComboBox)(F, "CboCalculoPor")
        Assert.True(CalculoPor.Enabled)
        CalculoPor.SelectedIndex = 1
        Servidor.LimpiarRegistro()
        PulsarSinAviso(F, "BtnAgregar")
        Assert.StartsWith("RPC RBT_SP_Inserta_Articulos_Rbts @Id_Empresa='1', @Param0='1', @Param1='ACE-2', @Param2='P-2', @Param3='ACEITE CAJA', @Param4='Litros'", Assert.Single(Servidor.Registro()))
        Assert.Equal("", Ctl(Of TextBox)(F, "txtCodigoProveedor").Text)

        Grid.CurrentCell = Grid.Rows(0).Cells("ColDescripcion")
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "BtnQuitar")
            Assert.Equal({"El Registro del articulo para rebates se eliminó satisfactoriamente "}, A.Mensajes)
        End Using
        Assert.StartsWith("SQL Delete Rbt_Articulos_Rebates Where Id_Empresa=@Id_Empresa And Articulo=@Articulo |", Servidor.Registro()(0))
        Assert.EndsWith("| @Id_Empresa='1', @Articulo='ACE-1'", Servidor.Registro()(0))
        Assert.Contains("From Rbt_Articulos_Rebates", Servidor.Registro()(1))
        Pulsar(F, "CmdSalir")
        Assert.True(F.IsDisposed)
    End Sub

    ''' <summary>Pólizas de Rebates: the finished rebates still without their provision policy are
    ''' searched by contract; the provision policy of the chosen one is generated only once the user
    ''' confirms it (RBT_Genera_Nota_Provision, option 1), and the list is read again.</summary>
    <Fact>
    Public Sub LaPolizaDeProvisionSeGeneraParaElRebateConfirmado()
        Servidor.Responder("RbtRebates", Tabla({"id_empresa", "NumeroContrato", "NombreContrato", "TipoRebate", "fechainicio", "fechafin", "Estatus", "id_usuario", "NumArt", "importe", "iva", "total", "nota", "poliza", "cpoliza", "polizaNCR", "NCR", "UUID"},
            {"1", "C-100", "ACEITES DEL NORTE", "VOLUMEN", #1/1/2026#, #1/1/2026#, "FINALIZADO", "ADMIN", 3, 100D, 16D, 116D, "", "", "", "", "", ""}))
        Dim F = Abrir(Of torreVio.frmPolizasRebates)(Function(P) P.MnuRebates, "Pólizas de Rebates")
        Ctl(Of TextBox)(F, "txtNumContrato").Text = "C-1"
        Servidor.LimpiarRegistro()
        PulsarSinAviso(F, "cmdRefrescar")
        Dim Consulta = Assert.Single(Servidor.Registro())
        'By default only the rebates still without their provision policy are listed
        Assert.Contains("R.NombreContrato like '%' + @Contrato + '%' ) and (   estatus ='FINALIZADO' And len(Coalesce(R.poliza,'')) <=0 )", Consulta)
        Assert.EndsWith("| @IdEmpresa='1', @Contrato='C-1'", Consulta)
        Dim Lista = Ctl(Of DataGridView)(F, "dgvRebates")
        Assert.Equal("C-100", Lista.Rows(0).Cells("ColRNumContrato").Value)

        Lista.CurrentCell = Lista.Rows(0).Cells("ColRNumContrato")
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.No)
            Pulsar(F, "BtnGenerarNota")
            Assert.Equal({"Deseas Generar la Poliza de Provision para el Rebate con Numero de contrato C-100?"}, A.Mensajes)
        End Using
        Assert.Empty(Servidor.Registro())
        Using A As New Avisos(DialogResult.Yes)
            Pulsar(F, "BtnGenerarNota")
            Assert.Single(A.Mensajes)
        End Using
        Dim Registro = Servidor.Registro()
        Assert.Equal("RPC RBT_Genera_Nota_Provision @Id_Empresa='1', @NumeroContrato='C-100', @Opcion=1, @Usuario='ADMIN'", Registro(0))
        Assert.Contains("From rbt.RbtRebates R", Registro(1))
        F.Close()
    End Sub

    ''' <summary>Facturas - Rebates: the finished rebates with unsigned invoices of the branch are
    ''' listed; Facturas shows the chosen rebate's invoices of its first month in that branch, and
    ''' VER IMG opens a signed one's image.</summary>
    <Fact>
    Public Sub LasFacturasDelRebateSeListanPorPeriodoYSucursal()
        SucursalesYUnaFacturaSinFirmar()
        Servidor.Responder("RbtRebates", Tabla({"id_empresa", "NumeroContrato", "NombreContrato", "TipoRebate", "NumFacturas", "fechainicio", "fechafin", "Estatus", "id_usuario"},
            {"1", "C-100", "ACEITES DEL NORTE", "VOLUMEN", 2, #1/1/2026#, #3/3/2026#, "FINALIZADO", "ADMIN"}))
        Servidor.LimpiarRegistro()
        Dim F = Abrir(Of torreVio.frmFacturasRebates)(Function(P) P.MnuRebates, "Facturas - Rebates")
        Dim Lista = Ctl(Of DataGridView)(F, "dgvRebates")
        Assert.Equal("C-100", Lista.Rows(0).Cells("ColRNumContrato").Value)
        Assert.Contains(Servidor.Registro(), Function(L) L.Contains("and F.id_sucursal =@Sucursal  And R.FacturaFirmada Is null") AndAlso L.EndsWith("| @Empresa='1', @Sucursal='MTY', @Estatus='FINALIZADO'"))

        Lista.CurrentCell = Lista.Rows(0).Cells(0)
        Servidor.LimpiarRegistro()
        PulsarSinAviso(F, "btnFacturas")
        Dim Periodos = Ctl(Of ComboBox)(F, "cmbperiodofactura")
        Assert.Equal({"202601", "202602", "202603"}, Periodos.Items.Cast(Of String)())
        Dim Consulta = Servidor.Registro().Last()
        Assert.Contains("and R.NumeroContrato = @NumeroContrato and R.Periodo = @Periodo And F.id_sucursal =@Sucursal order by", Consulta)
        Assert.EndsWith("| @NumeroContrato='C-100', @Periodo='202601', @Sucursal='MTY'", Consulta)
        Assert.Equal("A123", Ctl(Of DataGridView)(F, "dgvFacturasFirmadas").Rows(0).Cells("ColFactura").Value)
        Assert.True(Ctl(Of DataGridView)(F, "dgvFacturasFirmadas").Visible AndAlso Ctl(Of Button)(F, "btnConsltarFacturas").Visible)
        UnaFacturaFirmada()
        PulsarSinAviso(F, "btnConsltarFacturas")
        VerImagen(F, "Factura.JPG")
        F.Close()
    End Sub

    ''' <summary>Facturas Firmadas por Rebate: choosing a rebate offers the months of its contract, and
    ''' the invoices are asked for that rebate, month and branch, only the unsigned ones when so chosen;
    ''' VER IMG opens a signed one's image.</summary>
    <Fact>
    Public Sub LasFacturasFirmadasSeConsultanPorRebateMesYSucursal()
        SucursalesYUnaFacturaSinFirmar()
        Servidor.Responder("RbtRebates", Tabla({"NumeroContrato", "NombreContrato", "fechainicio", "fechafin"},
            {"C-100", "C-100 ACEITES", #1/1/2026#, #3/3/2026#}, {"C-200", "C-200 GRASAS", #1/1/2026#, #3/3/2026#}))
        Dim F = Abrir(Of torreVio.frmFacturasFirmadasXRebate)(Function(P) P.MnuRebates, "Facturas Firmadas por Rebate")
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Ctl(Of ComboBox)(F, "cmbRebate").SelectedIndex = 1
            Assert.Empty(A.Mensajes)
        End Using
        Assert.EndsWith("| @rebate='C-200', @id_empresa='1'", Assert.Single(Servidor.Registro()))
        Dim Periodos = Ctl(Of ComboBox)(F, "cmbPeriodo")
        Assert.Equal({"202601", "202602", "202603"}, Periodos.Items.Cast(Of String)())
        Periodos.SelectedIndex = 1
        Ctl(Of ComboBox)(F, "cmbSucursales").Text = "MTY"
        Ctl(Of CheckBox)(F, "chkSinImagen").Checked = True
        Servidor.LimpiarRegistro()
        PulsarSinAviso(F, "btnConsultaRebateCobrado")
        Dim Consulta = Assert.Single(Servidor.Registro())
        Assert.Contains("where R.NumeroContrato= @rebate And R.Periodo = @periodo and F.id_sucursal =@sucursal and R.FacturaFirmada is null  order by", Consulta)
        Assert.EndsWith("| @rebate='C-200', @periodo='202602', @sucursal='MTY'", Consulta)
        Assert.Equal("A123", Ctl(Of DataGridView)(F, "dgvFacturasFirmadas").Rows(0).Cells("ColFactura").Value)
        UnaFacturaFirmada()
        Ctl(Of CheckBox)(F, "chkSinImagen").Checked = False
        PulsarSinAviso(F, "btnConsultaRebateCobrado")
        VerImagen(F, "Ticket.JPG")
        F.Close()
    End Sub

    ''' <summary>Facturas - Rebates: the PDF of the period passes over an invoice still without its
    ''' signed image instead of stopping on it.</summary>
    <Fact>
    Public Sub ElPdfDeFacturasDelRebatePasaPorLasQueNoTienenImagen()
        SucursalesYUnaFacturaSinFirmar()
        Servidor.Responder("RbtRebates", Tabla({"id_empresa", "NumeroContrato", "NombreContrato", "TipoRebate", "NumFacturas", "fechainicio", "fechafin", "Estatus", "id_usuario"},
            {"1", "C-100", "ACEITES DEL NORTE", "VOLUMEN", 1, #1/1/2026#, #1/31/2026#, "FINALIZADO", "ADMIN"}))
        Dim F = Abrir(Of torreVio.frmFacturasRebates)(Function(P) P.MnuRebates, "Facturas - Rebates")
        Ctl(Of DataGridView)(F, "dgvRebates").CurrentCell = Ctl(Of DataGridView)(F, "dgvRebates").Rows(0).Cells(0)
        PulsarSinAviso(F, "btnFacturas")
        Assert.Equal("NO IMG", Ctl(Of DataGridView)(F, "dgvFacturasFirmadas").Rows(0).Cells("ColVerIMG").Value)
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "btnPdf")
            Assert.Equal({"Se Genero el archivo PDF para el Rebate C-100"}, A.Mensajes)
        End Using
        F.Close()
    End Sub

    ''' <summary>Facturas Firmadas por Rebate: with no month chosen (the contract does not cover the
    ''' current one), uploading an invoice's image asks for the month instead of failing.</summary>
    <Fact>
    Public Sub SubirUnaImagenSinMesPideElMes()
        SucursalesYUnaFacturaSinFirmar()
        Servidor.Responder("RbtRebates", Tabla({"NumeroContrato", "NombreContrato", "fechainicio", "fechafin"},
            {"C-100", "C-100 ACEITES", #1/1/2025#, #3/3/2025#}))
        Dim F = Abrir(Of torreVio.frmFacturasFirmadasXRebate)(Function(P) P.MnuRebates, "Facturas Firmadas por Rebate")
        Assert.Equal("", Ctl(Of ComboBox)(F, "cmbPeriodo").Text)
        Dim Imagen = IO.Path.Combine(IO.Path.GetTempPath(), "firmada_" & Guid.NewGuid().ToString("N") & ".jpg")
        Using B As New Drawing.Bitmap(60, 40)
            B.Save(Imagen, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK, Sub(D) ElegirArchivo(D, Imagen))
            Clic(Ctl(Of DataGridView)(F, "dgvFacturasFirmadas"), "ColSubirImg", 0)
            Assert.Equal({"Seleccione un periodo"}, A.Mensajes)
        End Using
        Assert.DoesNotContain(Servidor.Registro(), Function(L) L.StartsWith("RPC RBT_Actualiza_Img_Facturas"))
        IO.File.Delete(Imagen)
        F.Close()
    End Sub

    ''' <summary>Opens Rebates from the menu on the contract and goes to its Facturas tab: the host
    ''' answers the period's invoices and signed ones (Facturas_Evidencias) and the given invoices
    ''' (Factura, folio, fecha, id_sucursal, id_cliente, nomfac, Periodo, IMG, AccionIMG).</summary>
    Private Shared Function FacturasDelRebate(Contrato As String, Totales As Integer, Firmadas As Integer, ParamArray Facturas As Object()()) As torreVio.frmAbcRebates
        Anfitrion.Servidor.Responder("RbtRebates", Rebates({"1", Contrato, "ACEITES", "VOLUMEN", #1/1/2026#, #1/1/2026#, "FINALIZADO", "ADMIN", 1, 116D}))
        Dim F = Abrir(Of torreVio.frmAbcRebates)(Function(P) P.MnuRebates, "Rebates")
        Anfitrion.Servidor.Responder("RbtRebateReclamado", Tabla({"Factura", "folio", "fecha", "id_sucursal", "id_cliente", "nomfac", "Periodo", "IMG", "AccionIMG"}, Facturas))
        Anfitrion.Servidor.Responder("Facturas_Evidencias", Tabla({"FacturasTotales", "FacturasFirmadas"}, {Totales, Firmadas}))
        Ctl(Of DataGridView)(F, "dgvRebates").CurrentCell = Ctl(Of DataGridView)(F, "dgvRebates").Rows(0).Cells(0)
        Using New Avisos(DialogResult.OK)
            Pulsar(F, "btnFacturas")
        End Using
        Return F
    End Function

    ''' <summary>Azurite, the local blob host, up on an empty folder of its own while in use, with the
    ''' program's blob setting pointed at it.</summary>
    Private NotInheritable Class BlobsLocales
        Implements IDisposable
        Public ReadOnly Carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "azurite_" & Guid.NewGuid().ToString("N"))
        Private ReadOnly Azurite As Process

        Public Sub New()
            IO.Directory.CreateDirectory(Carpeta)
            Azurite = Process.Start(New ProcessStartInfo("azurite-blob", "--location " & Carpeta & " --blobPort 10000 --skipApiVersionCheck --disableTelemetry") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Threading.Thread.Sleep(2000)
            torreVio.My.MySettings.Default("ConexionBlobs") = "UseDevelopmentStorage=true"
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Azurite.Kill()
            Azurite.WaitForExit()
        End Sub
    End Class

    ''' <summary>The branches and one unsigned invoice of a rebate (rbt.RbtRebateReclamado).</summary>
    Private Shared Sub SucursalesYUnaFacturaSinFirmar()
        Servidor.Responder("Sucursales", Tabla({"Id", "Id_Sucursal"}, {"1", "MTY"}, {"2", "GDL"}))
        Servidor.Responder("RbtRebateReclamado", Tabla({"Factura", "folio", "fecha", "id_sucursal", "id_cliente", "nomfac", "IMG", "AccionIMG", "Periodo"},
            {"A123", "123", #1/5/2026#, "MTY", "C1", "CLIENTE UNO", Nothing, "NO IMG", "202601"}))
    End Sub

    ''' <summary>The image of a signed invoice (rbt.RbtRebateReclamado's FacturaFirmada).</summary>
    Private Shared ReadOnly ImagenFirmada As Byte() = {255, 216, 255, 217}

    ''' <summary>One signed invoice of the rebate, with its image.</summary>
    Private Shared Sub UnaFacturaFirmada()
        Servidor.Responder("RbtRebateReclamado", Tabla({"Factura", "folio", "fecha", "id_sucursal", "id_cliente", "nomfac", "IMG", "AccionIMG", "Periodo"},
            {"A124", "124", #1/6/2026#, "MTY", "C1", "CLIENTE UNO", ImagenFirmada, "VER IMG", "202601"}))
    End Sub

    ''' <summary>VER IMG of the first invoice writes its image to that file of Documents and hands it to the desktop's viewer.</summary>
    Private Shared Sub VerImagen(F As Form, Archivo As String)
        Dim Ruta = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), Archivo)
        Using A As New Avisos(DialogResult.OK)
            Clic(Ctl(Of DataGridView)(F, "dgvFacturasFirmadas"), "ColVerIMG", 0)
            Abierto(Ruta)
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Equal(ImagenFirmada, IO.File.ReadAllBytes(Ruta))
    End Sub

    ''' <summary>Clicks a button where no message is expected.</summary>
    Private Shared Sub PulsarSinAviso(F As Form, Nombre As String)
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, Nombre)
            Assert.Empty(A.Mensajes)
        End Using
    End Sub

    ''' <summary>Types a new rebate's contract and dates.</summary>
    Private Shared Sub CapturarContrato(F As Form)
        Ctl(Of TextBox)(F, "txtNumContrato").Text = "C-700"
        Ctl(Of TextBox)(F, "txtNombreContrato").Text = "ACEITES DEL NORTE"
        Ctl(Of TextBox)(F, "txtTipoRebate").Text = "VOLUMEN"
        Ctl(Of DateTimePicker)(F, "dtFechaInicio").Value = #1/1/2026#
        Ctl(Of DateTimePicker)(F, "dtFechaFin").Value = #12/31/2026#
    End Sub
End Class
