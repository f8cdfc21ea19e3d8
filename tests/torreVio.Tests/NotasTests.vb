Imports System.Reflection

''' <summary>Notas de crédito y cargo, devoluciones, anticipos y garantías: their forms are reached
''' from the main window's menu, with the controls their code fills, and their jobs run against
''' the stand-in host.</summary>
<Collection("Ventanas")>
Public Class NotasTests
    Implements IDisposable

    ''' <summary>Errors that the forms' event handlers let escape (Load, clicks).</summary>
    Private ReadOnly Errores As New List(Of Exception)
    Private ReadOnly AlFallar As Threading.ThreadExceptionEventHandler = Sub(o, e) Errores.Add(e.Exception)

    ''' <summary>The catalogues that fill the combos on Load, one row each: a real server answers
    ''' with the columns of each query even when it has no rows, which the fillers rely on.</summary>
    Public Sub New()
        AddHandler Application.ThreadException, AlFallar
        Dim Filas As New Dictionary(Of String, String()) From {
            {"Sucursales", {"1", "MTY"}}, {"Vendedores", {"V01", "JUAN PEREZ"}}, {"XmlTablas", {"A", "A"}},
            {"c_MetodoPago", {"PUE", "PUE - Pago en una sola exhibición"}}, {"c_FormaPago", {"99", "99 - Por definir"}},
            {"c_Moneda", {"MXN", "MXN"}}, {"c_UsoCFDI", {"G02", "G02 - Devoluciones, descuentos o bonificaciones"}},
            {"c_Pais", {"MEX", "MEX"}}, {"c_TipoRelacion", {"01", "01 - Nota de crédito"}},
            {"c_Impuesto", {"002", "002 - IVA"}}, {"c_TipoFactor", {"Tasa", "Tasa - Tasa"}},
            {"Nom_Empleados", {"7", "PEDRO MECANICO"}},
            {"Gob_Regiones", {"N", "NORTE"}}, {"Bancos", {"1", "BANORTE"}}, {"CtaBancos", {"1", "0123456789"}}}
        For Each Par In Filas
            Dim T As New DataTable
            ' Named as the lists that read their rows by column name (segments, channels, regions) take them.
            Dim Columnas = If(Par.Key = "XmlTablas", {"Valor", "Descripcion"}, If(Par.Key = "Gob_Regiones", {"Id_Region", "Region"},
                           If(Par.Key = "Sucursales", {"Id", "Id_Sucursal"}, {"Clave", "Descripcion"})))
            T.Columns.Add(Columnas(0)) : T.Columns.Add(Columnas(1))
            T.Rows.Add(Par.Value(0), Par.Value(1))
            Servidor.Responder(Par.Key, T)
        Next
        ' The rates as the server gives them: the key a decimal, the percentage shown a float.
        Servidor.Responder("c_TasaOCuota", Tabla({"Clave", "Descripcion"}, {0.16D, 16.0}))
    End Sub

    ''' <summary>Each test leaves the program as a fresh start finds it.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.ThreadException, AlFallar
        For Each F In Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x Is torreVio.FrmReporte).ToList()
            F.Close()
        Next
        torreVio.My.MyProject.Forms.MdiPrincipal.Close()
        SqlClient.SqlConnection.ClearAllPools()
        Servidor.OlvidarRespuestas()
    End Sub

    ''' <summary>Opens a Notas entry from the main window's menu and gives back its form.</summary>
    Private Function Abrir(Of T As Form)(Texto As String) As T
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Principal.Show()
        Using New Avisos(DialogResult.OK)
            Opcion(Principal.MnuNotas, Texto).PerformClick()
            Application.DoEvents()
        End Using
        Assert.Empty(Errores)
        Return Principal.MdiChildren.OfType(Of T).Single()
    End Function

    ''' <summary>Clicks a button of the form, answering its message boxes; gives back their texts.</summary>
    Private Shared Function Clic(Forma As Form, Boton As String, Optional Respuesta As DialogResult = DialogResult.OK, Optional AlAbrirDialogo As Action(Of Form) = Nothing) As List(Of String)
        Using A As New Avisos(Respuesta, AlAbrirDialogo)
            Ctl(Of Button)(Forma, Boton).PerformClick()
            Application.DoEvents()
            Return A.Mensajes
        End Using
    End Function

    ''' <summary>The invoice picker of btnSelFactura: the user clicks its first row and then Aceptar.</summary>
    Private Shared Function ElegirLaPrimeraFactura(Forma As Form) As List(Of String)
        Return Clic(Forma, "btnSelFactura", AlAbrirDialogo:=Sub(D)
                                                                Dim Rejilla = Ctl(Of DataGridView)(D, "Grid")
                                                                Rejilla.CurrentCell = Rejilla.Rows(0).Cells(0)
                                                                GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Rejilla, {New DataGridViewCellEventArgs(0, 0)})
                                                                Ctl(Of Button)(D, "cmdAceptar").PerformClick()
                                                            End Sub)
    End Function

    ''' <summary>Rows of CLI_EdoCta for the credit notes' listing: key, status and total each.</summary>
    Private Shared Function Notas(ParamArray Filas()() As Object) As DataTable
        Dim T As New DataTable
        For Each C In {"Accion", "Autorizado", "id_sucursal", "cve_documento", "Factura", "Tipo", "Estatus", "Serie", "Folio", "Poliza", "PolizaCancelacion",
                       "Id_Cliente", "NombreCliente", "RFC", "Concepto", "Moneda", "Tcambio", "cfdi_uuid", "cfdi_canc_acuse", "c_ClaveCancelacion", "UUID_RelCANC", "id_Usuario"}
            T.Columns.Add(C)
        Next
        For Each C In {"importe", "iva", "total", "saldodocto"}
            T.Columns.Add(C, GetType(Decimal))
        Next
        T.Columns.Add("Fecha", GetType(Date)) : T.Columns.Add("Fum", GetType(Date))
        For Each F In Filas
            Dim Total = CDec(F(2))
            T.Rows.Add("", "", "MTY", F(0), "FAC0001", "NOTA CREDITO", F(1), "NC", "1", "", "", "C001", "ACME SA", "ACM990101XYZ", "DESCUENTO", "MXN", "1", "", "", "", "", "ADMIN",
                       Total / 1.16D, Total - Total / 1.16D, Total, Total, New Date(2025, 3, 1), New Date(2025, 3, 1))
        Next
        Return T
    End Function

    ''' <summary>The note's row with the columns of its CFDI's header (kind E, 500 plus 80 of IVA), which
    ''' the stamping reads from the same table.</summary>
    Private Shared Function ConSuCfdi(Nota As DataTable) As DataTable
        Dim Cfdi = Fila("c_TipoDeComprobante,c_FormaPago,c_MetodoPago,subtotal,c_LugarDeExpedicion,c_RegimenFiscal,SerieFiscal,c_Moneda,RFC_E,Nombre_E,RFC_R,Nombre_R," &
                        "c_RegimenFiscal_R,c_UsoCFDI,c_CPostal_R,anio,mes,dia,articulo,cantidad,unidadvta,c_ClaveUnidad,c_ClaveProdServ,ImporteArticulo,b_t_Impuesto," &
                        "impuesto,c_TipoFactor,c_Tasa,c_Impuesto,b_r_Impuesto,impretencion,c_TipoFactorR,c_TasaR,c_ImpuestoR,c_ObjImpuesto",
                        "E", "01", "PUE", 500D, "64000", "601", "NDE", "MXN", "EKU9003173C9", "ESCUELA KEMPER URGATE", "ACM990101XYZ", "ACME SA",
                        "601", "G02", "64000", 2025, 4, 1, "000000", 1, "ACTIVIDAD", "ACT", "84111506", 500D, "TRUE",
                        80D, "Tasa", 0.16D, "002", "FALSE", 0D, "X", 0D, "X", "01")
        For Each C As DataColumn In Cfdi.Columns
            Nota.Columns.Add(C.ColumnName, C.DataType)
            Nota.Rows(0)(C.ColumnName) = Cfdi.Rows(0)(C)
        Next
        Return Nota
    End Function

    ''' <summary>What the customer's lookup answers when the customer box is left.</summary>
    Private Shared Function Cliente() As DataTable
        Return Fila("NombreCliente,RfcCliente,CodigoPostalFCliente,c_PaisFCliente,c_FormaDePagoCliente,Id_VendedorCliente,Nom_VendedorCliente",
                    "ACME SA", "ACM990101XYZ", "64000", "MEX", "99", "V01", "JUAN PEREZ")
    End Function

    ''' <summary>What DameEstatusCLI_EdoCta answers for a document: its status first.</summary>
    Private Shared Function Estatus(Valor As String) As DataTable
        Dim T As New DataTable
        For Each C In {"sEstatus", "Cve_Proceso", "Estatus_CFDI", "Autorizado", "Accion"}
            T.Columns.Add(C)
        Next
        T.Rows.Add(Valor, "", "", "", "")
        Return T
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
            Tuple.Create(Principal.MnuReportes, "Flujo de Facturas InterCia", GetType(torreVio.frmFlujoFacturasInterCia))}
        For Each Caso In Casos
            Try
                Using A As New Avisos(DialogResult.OK)
                    Opcion(Caso.Item1, Caso.Item2).PerformClick()
                    Application.DoEvents()
                    Assert.True(A.Mensajes.Count = 0, Caso.Item2 & ": " & String.Join(" | ", A.Mensajes))
                End Using
                Assert.True(Errores.Count = 0, Caso.Item2 & ": " & String.Join(vbLf, Errores))
                Assert.Contains(Principal.MdiChildren, Function(F) F.GetType() Is Caso.Item3 AndAlso F.Visible)
            Finally
                For Each Hija In Principal.MdiChildren
                    Hija.Close()
                Next
            End Try
        Next
    End Sub

    ''' <summary>Refrescar lists the company's credit notes (NCREDITO) of the chosen seller and dates from
    ''' CLI_EdoCta, one grid row each, and the title counts them; with "NC por anticipo" checked
    ''' it lists NCRXANTICIPO instead. XML before the list is filled does nothing.</summary>
    <Fact>
    Public Sub RefrescarListaLasNotasDeCreditoDeLaEmpresa()
        Servidor.Responder("CLI_EdoCta", Notas({"NCR0001", "ACTUALIZAD", 1160D}))
        Dim Forma = Abrir(Of torreVio.frmNotaCredito)("Nota de Crédito")
        Assert.Empty(Clic(Forma, "BtnXML"))
        Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").SelectedValue = "V01"
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Dim Consulta = Servidor.Registro().Single(Function(L) L.StartsWith("SQL ") AndAlso L.Contains("CLI_EdoCta"))
        Assert.Contains("Doc.Id_Empresa ='1' AND Doc.CveTipoDocto = 'NCREDITO'", Consulta)
        Assert.Contains("Doc.id_vendedor     = 'V01'", Consulta)
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        Assert.Equal(1, Grid.Rows.Count)
        Assert.Equal("NCR0001", Grid.Rows(0).Cells("ColCve_Documento").Value)
        Assert.Equal("1,160.00", Grid.Rows(0).Cells("ColTotal").Value)
        Assert.Equal(Drawing.Color.LightYellow, Grid.Rows(0).DefaultCellStyle.BackColor)
        Assert.Contains("(1) Documentos Encontrados", Forma.Text)

        Ctl(Of CheckBox)(Forma, "chkNxA").Checked = True
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Assert.Contains(Servidor.Registro(), Function(L) L.Contains("Doc.CveTipoDocto = 'NCRXANTICIPO'") AndAlso Not L.Contains("'NCREDITO'"))
    End Sub

    ''' <summary>Each notes' list refreshes with the filters it opens with: all sellers (TODOS), so
    ''' its query reaches the host without a seller.</summary>
    <Fact>
    Public Sub CadaListaSeRefrescaConSusFiltrosDeInicio()
        For Each Caso In New Dictionary(Of String, String) From {
                {"Nota de Crédito", "Doc.CveTipoDocto = 'NCREDITO'"}, {"Nota de Crédito Clientes Indirectos", "Doc.TipoDoc = 'NCI'"},
                {"Nota de Cargo", "Doc.CveTipoDocto = 'NCARGO'"}, {"Nota de Crédito Devolución en Efectivo", "Doc.CveTipoDocto = 'NCR_DEVEFEC'"},
                {"Nota de Credito por Garantias", "Vta.TipoDocto='GARANTIA'"}, {"Devoluciones", "From Facturas Vta"}, {"Anticipos", "Doc.TipoDoc = 'ANTICIPO'"}}
            Dim Forma = Abrir(Of Form)(Caso.Key)
            Assert.Equal("TODOS", Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").Text)
            Servidor.LimpiarRegistro()
            Assert.Empty(Clic(Forma, "cmdRefrescar"))
            Assert.DoesNotContain("id_vendedor     =", Consulta(Caso.Value))
            Forma.Close()
        Next
    End Sub

    ''' <summary>Customer C001's lookup (TraeDatosCliente, read by position), with its credit term in days.</summary>
    Private Shared Sub ResponderDatosCliente(Plazo As Integer)
        Servidor.Responder("TraeDatosCliente", Fila("Nombre,Rfc,Estatus,Direccion,EntreCalles,Colonia,NoExterior,Ciudad,Estado,CPostal,Telefono,Id_Vendedor,Vendedor,SaldoActual,Plazo," &
                                                    "ListaPrecio,Email,DiasCredito,Id_ListaPrecio,LimiteCredito,SaldoNormal,SaldoVencido,SaldoPorAplicar,NumCtaPago,PlazoCliente,c_FormaPago,c_Pais",
                                                    "ACME SA", "ACM990101XYZ", "NORMAL", "AV. JUAREZ", "", "CENTRO", "100", "MONTERREY", "NUEVO LEON", "64000", "", "V01", "JUAN PEREZ", 0D, Plazo,
                                                    1, "", Plazo, 1, 50000D, 0D, 0D, 0D, "", CStr(Plazo), "99", "MEX"))
    End Sub

    ''' <summary>Garantías, Nuevo: the document of a customer from its lookup (TraeDatosCliente, read by
    ''' position) saved with Aceptar as COT0004, and the article LUB-100 (list price 1,450) typed.</summary>
    Private Function GarantiaConArticulo() As torreVio.frmGarantias
        ResponderDatosCliente(0)
        Servidor.Responder("TraeDatosArticuloVta", Fila("Nombre,Articulo,iva,UnidadVenta,Familia,Depto,Division,Existencia,PrecioLista,CantidadPedida,CostoPromedio,ivaFron,Inventariable," &
                                                        "PrecioAutorizado,TienePrecioAutorizado,CostoMin,CostoMax,c_ClaveProdServ,c_ClaveUnidad,Marca,EditaNombre",
                                                        "ACEITE MOTOR 15W40", "LUB-100", 16.0, "CUBETA", "LU-10-10", "10", "LU", 24D, 1450D, 0D, 1100D, 8.0, 0,
                                                        0D, 0, 1080D, 1120D, "15121501", "XBK", "CHEVRON", "0"))
        Servidor.ResponderSalida("CLI_SP_InsertaCotizacion", "@Movimiento", "COT0004")
        Dim Forma = NuevoDelCliente(Of torreVio.frmGarantias)("Garantías")
        Ctl(Of TextBox)(Forma, "TxtConcepto").Text = "Garantia de bomba"
        Assert.Contains(Clic(Forma, "CmdAceptar"), Function(M) M.StartsWith("La cotizacion COT0004"))
        TeclearYSalir(Forma, "TxtCodigoArticulo", "LUB-100")
        Return Forma
    End Function

    ''' <summary>Opens the form, starts a new document and types customer C001 in it; its data come
    ''' from its lookup when the customer box is left.</summary>
    Private Function NuevoDelCliente(Of T As Form)(Texto As String) As T
        Servidor.Responder("CLI_SP_TraerDatosxClientexSucursal", Cliente())
        Dim Forma = Abrir(Of T)(Texto)
        NuevoConCliente(Forma)
        Return Forma
    End Function

    Private Shared Sub NuevoConCliente(Forma As Form)
        Assert.Empty(Clic(Forma, "cmdNuevo"))
        TeclearYSalir(Forma, "TxtCliente", "C001")
    End Sub

    ''' <summary>Types the text into the named box and leaves it, as the user does: its LostFocus runs.</summary>
    Private Shared Sub TeclearYSalir(Forma As Form, Nombre As String, Texto As String)
        Dim Caja = Ctl(Of TextBox)(Forma, Nombre)
        Caja.Text = Texto
        Salir(Caja)
    End Sub

    ''' <summary>Captures a new note: the customer's data come from its lookup when the customer
    ''' box is left; the rest is typed.</summary>
    Private Function CapturarNota() As torreVio.frmNotaCredito
        Dim Forma = NuevoDelCliente(Of torreVio.frmNotaCredito)("Nota de Crédito")
        Ctl(Of TextBox)(Forma, "TxtConcepto").Text = "Descuento por volumen"
        Ctl(Of TextBox)(Forma, "txtMovimientoFactura").Text = "FAC0001"
        Ctl(Of TextBox)(Forma, "txtSerieFactura").Text = "A"
        Ctl(Of TextBox)(Forma, "txtFolioFactura").Text = "1"
        Ctl(Of TextBox)(Forma, "txtImporte").Text = "100.00"
        Ctl(Of TextBox)(Forma, "TxtImpIva").Text = "16.00"
        Ctl(Of TextBox)(Forma, "txtTotal").Text = "116.00"
        Assert.Equal("ACME SA", Ctl(Of TextBox)(Forma, "TxtNombreCliente").Text)
        ' The lookup sets the country on the fiscal address panel, which stays hidden.
        Assert.Equal("MEX", Ctl(Of ComboBox)(Forma, "CboPaisCli").Text)
        Servidor.LimpiarRegistro()
        Return Forma
    End Function

    ''' <summary>Aceptar sends the new note's header to CLI_SP_InsertaNCR_Captura in its order, with
    ''' the customer's country though its address was never opened, the 16 % rate and no withholding
    ''' rate, and shows the movement the procedure gives back; the form returns to browsing.</summary>
    <Fact>
    Public Sub AceptarDaDeAltaLaNotaPorSuProcedimiento()
        Servidor.ResponderSalida("CLI_SP_InsertaNCR_Captura", "@Movimiento", "NCR0002")
        Servidor.ResponderSalida("CLI_SP_InsertaNCR_Captura", "@Folio", "2")
        Servidor.ResponderSalida("CLI_SP_InsertaNCR_Captura", "@iError", 0)
        Dim Forma = CapturarNota()
        Dim Mensajes = Clic(Forma, "CmdAceptar")
        Assert.Contains(Mensajes, Function(M) M.StartsWith("El Movimiento NCR0002   Ha Sido Dado De Alta"))
        Dim Alta = Servidor.Registro().Single(Function(L) L.StartsWith("RPC CLI_SP_InsertaNCR_Captura"))
        For Each Dato In {"@Param0='1'", "@Param1='MTY'", "@Param2='C001'", "@Param3='DESCUENTO POR VOLUMEN'", "@Param4='V01'", "@Param6='MXN'",
                           "@Param8='100.00'", "@Param10='116.00'", "@Param11='G02'", "@Param12='PUE'", "@Param13='99'", "@Param15='84111506'",
                           "@Param19='0.160000'", "@Param22='0'", "@Param28='MEX'", "@Param29='64000'", "@Param31='FAC0001'", "@Retencion=0"}
            Assert.Contains(Dato, Alta)
        Next
        Assert.True(Ctl(Of Button)(Forma, "cmdNuevo").Enabled)
        Assert.Equal("", Ctl(Of TextBox)(Forma, "TxtConcepto").Text)
        ' The next note's customer lookup sets the country again.
        NuevoConCliente(Forma)
        Assert.Empty(Clic(Forma, "BtnDomicilioF"))
        Assert.Equal("MEX", Ctl(Of ComboBox)(Forma, "CboPaisCli").Text)
    End Sub

    Private ReadOnly FiltroDeAceite As Object() = {1, "ART-01", "FILTRO DE ACEITE", 2D, "PZA", 50D, 100D, 0D, 16D, 0D, "25174800", "H87", "002", "Tasa", 0.16D, "", "", 0D, "FAC0001"}

    ''' <summary>A note in capture against FAC0001, saved as NCR0002, whose invoice gives the lines
    ''' given; CLI_SP_GuardaNCR_Detalle takes its detail.</summary>
    Private Function NotaConRenglonesDeFactura(ParamArray Renglones As Object()()) As torreVio.frmNotaCredito
        Servidor.ResponderSalida("CLI_SP_InsertaNCR_Captura", "@Movimiento", "NCR0002")
        Servidor.ResponderSalida("CLI_SP_InsertaNCR_Captura", "@iError", 0)
        Servidor.Responder("CLI_SP_TraerRenglonesFacturaParaNCR", Tabla({"renglon", "articulo", "concepto", "cantidad", "unidadvta", "precioventa", "importe", "descuento", "iva",
            "impRetencion", "c_ClaveProdServ", "c_ClaveUnidad", "c_Impuesto", "c_TipoFactor", "c_Tasa", "c_ImpuestoR", "c_TipoFactorR", "c_TasaR", "cve_documento_fact"}, Renglones))
        Servidor.ResponderSalida("CLI_SP_GuardaNCR_Detalle", "@iError", 0)
        Return CapturarNota()
    End Function

    ''' <summary>A note's detail by article: while the note is captured its "Detalle por Artículo"
    ''' tab opens, the invoice's lines are brought in, and once Aceptar saves the note they go to
    ''' CLI_SP_GuardaNCR_Detalle under its movement; back on the list that tab stays shut.</summary>
    <Fact>
    Public Sub ElDetallePorArticuloDeLaFacturaSeGuardaConLaNota()
        Dim Forma = NotaConRenglonesDeFactura(FiltroDeAceite)
        Dim Pestanas = Ctl(Of TabControl)(Forma, "SSTab")
        Dim Detalle = Pestanas.TabPages("TabDetalleArt")
        Pestanas.SelectedTab = Detalle ' the user clicks the tab
        Assert.Same(Detalle, Pestanas.SelectedTab)
        Ctl(Of CheckBox)(Forma, "chkDesglosarArticulos").Checked = True
        Assert.StartsWith("Se trajeron 1 renglones de la factura.", Clic(Forma, "cmdTraerArtFactura").Single())
        Assert.Contains(Clic(Forma, "CmdAceptar"), Function(M) M.StartsWith("El Movimiento NCR0002   Ha Sido Dado De Alta"))
        Assert.Equal("RPC CLI_SP_TraerRenglonesFacturaParaNCR @Id_Empresa='1', @CVE_DOCUMENTO_FACT='FAC0001', @iError=NULL OUTPUT, @msg=NULL OUTPUT", Assert.Single(Lineas("RPC CLI_SP_TraerRenglonesFacturaParaNCR")))
        Assert.StartsWith("RPC CLI_SP_GuardaNCR_Detalle @Id_Empresa='1', @Cve_Documento='NCR0002', @Detalle=[(1, 'ART-01', 'FILTRO DE ACEITE', 2", Assert.Single(Lineas("RPC CLI_SP_GuardaNCR_Detalle")))
        Pestanas.SelectedTab = Detalle
        Assert.Equal("TabConsulta", Pestanas.SelectedTab.Name)
    End Sub

    ''' <summary>Quitar takes out the line the user chose, though the user sorted the detail by a
    ''' column first: the other line is the one saved with the note.</summary>
    <Fact>
    Public Sub QuitarUnRenglonDelDetalleOrdenadoQuitaElElegido()
        Dim Forma = NotaConRenglonesDeFactura(FiltroDeAceite, {2, "ART-02", "BANDA DE MOTOR", 1D, "PZA", 80D, 80D, 0D, 12.8D, 0D, "26101700", "H87", "002", "Tasa", 0.16D, "", "", 0D, "FAC0001"})
        Dim Pestanas = Ctl(Of TabControl)(Forma, "SSTab")
        Pestanas.SelectedTab = Pestanas.TabPages("TabDetalleArt")
        Ctl(Of CheckBox)(Forma, "chkDesglosarArticulos").Checked = True
        Clic(Forma, "cmdTraerArtFactura")
        Dim Rejilla = Ctl(Of DataGridView)(Forma, "GridDetNC")
        ' The user clicks the article's header twice: the lines are shown from ART-02 down.
        ClicEncabezado(Rejilla, "articulo")
        ClicEncabezado(Rejilla, "articulo")
        Assert.Equal("ART-02", Rejilla.Rows(0).Cells("articulo").Value)
        Rejilla.CurrentCell = Rejilla.Rows(0).Cells("articulo")
        Assert.Empty(Clic(Forma, "cmdQuitarRenglonNC"))
        Assert.Contains(Clic(Forma, "CmdAceptar"), Function(M) M.StartsWith("El Movimiento NCR0002   Ha Sido Dado De Alta"))
        Dim Guardado = Assert.Single(Lineas("RPC CLI_SP_GuardaNCR_Detalle"))
        Assert.Contains("@Detalle=[(1, 'ART-01', 'FILTRO DE ACEITE'", Guardado)
        Assert.DoesNotContain("ART-02", Guardado)
    End Sub

    ''' <summary>A withholding typed as text that is no number stops Aceptar with a message, and
    ''' the note never reaches the host.</summary>
    <Fact>
    Public Sub UnaRetencionQueNoEsNumeroNoSeGuarda()
        Dim Forma = CapturarNota()
        Forma.txtRetencion.Text = "diez" ' the box has no Name to be found by
        Assert.Equal({"El Campo Retencion debe ser numerico"}, Clic(Forma, "CmdAceptar"))
        Assert.DoesNotContain(Servidor.Registro(), Function(L) L.Contains("CLI_SP_InsertaNCR_Captura"))
    End Sub

    ''' <summary>When the procedure answers an error the capture stays on screen to be mended,
    ''' and a note without invoice or concept never reaches the host.</summary>
    <Fact>
    Public Sub UnaNotaRechazadaOIncompletaQuedaEnCaptura()
        Servidor.ResponderSalida("CLI_SP_InsertaNCR_Captura", "@iError", 1)
        Dim Forma = CapturarNota()
        Dim Mensajes = Clic(Forma, "CmdAceptar")
        Assert.Contains(Mensajes, Function(M) M.StartsWith("El Movimiento no pudo registrarse"))
        Assert.Equal("Descuento por volumen", Ctl(Of TextBox)(Forma, "TxtConcepto").Text)
        Assert.True(Ctl(Of Button)(Forma, "CmdAceptar").Enabled)

        Ctl(Of TextBox)(Forma, "txtFolioFactura").Text = ""
        Servidor.LimpiarRegistro()
        Assert.Equal({"Debe Seleccionar una Factura"}, Clic(Forma, "CmdAceptar"))
        Ctl(Of TextBox)(Forma, "TxtConcepto").Text = ""
        Assert.Equal({"El Campo Concepto es obligatorio"}, Clic(Forma, "CmdAceptar"))
        Assert.DoesNotContain(Servidor.Registro(), Function(L) L.Contains("CLI_SP_InsertaNCR_Captura"))
    End Sub

    ''' <summary>The CFDI rows of a stamped note as SP_ReporteCFDI_33_B gives them to print or mail it.</summary>
    Private Shared Function CfdiDeLaNota() As DataTable
        Dim Cfdi As New DataTable
        For Each C In {"version_cfdi", "uuid", "fechatimbrado", "sellocfd", "sellosat", "nocertificado", "nocertificadosat", "cadenasat", "nombreempresa",
                       "detalle1", "telefonoempresa", "detalle2", "rfcempresa", "lugarexpedicion", "regimenfiscal", "usocfdi", "metodopago", "formapago",
                       "noctapago", "moneda", "c_Moneda", "tcambio", "observaciones", "tipodocto", "seriefiscal", "folio", "id_cliente", "nombre",
                       "cli_RegimenFiscal", "rfc", "direccion", "entrecalles", "colonia", "ciudad", "edo", "pais", "cp", "concepto", "id_vendedor",
                       "nombrevendedor", "emailvendedor", "c_claveprodserv", "c_claveunidad", "articulo", "descripcion", "unidadvta", "cantidad",
                       "precioventa", "importe", "iva_art", "impuesto", "impuestoArt", "subtotal_doc", "impuesto_doc", "Cfdi_TipoRelacion",
                       "CFDI_Relacionados", "cbb"}
            Cfdi.Columns.Add(C)
        Next
        Cfdi.Columns.Add("fecha", GetType(Date)) : Cfdi.Columns.Add("total", GetType(Decimal))
        Dim Fila = Cfdi.NewRow()
        Fila("uuid") = "AAAAAAAA-1111-2222-3333-BBBBBBBBBBBB" : Fila("nombre") = "ACME SA" : Fila("c_Moneda") = "MXN"
        Fila("cbb") = "https://verificacfdi.facturaelectronica.sat.gob.mx/default.aspx?id=AAAAAAAA" : Fila("fecha") = New Date(2025, 3, 1) : Fila("total") = 1160D
        Cfdi.Rows.Add(Fila)
        Return Cfdi
    End Function

    ''' <summary>Reporte prints an updated note: its CFDI rows from SP_ReporteCFDI_33_B go to
    ''' CFDI33_B.rpt shown in FrmReporte, with the amount in words; a note not yet updated is not
    ''' printed.</summary>
    <Fact>
    Public Sub ReporteMuestraLaNotaActualizadaEnFrmReporte()
        Servidor.Responder("CLI_EdoCta", Notas({"NCR0001", "ACTUALIZAD", 1160D}))
        Servidor.Responder("DameEstatusCLI_EdoCta", Estatus("ACTUALIZAD"))
        Dim Cfdi = CfdiDeLaNota()
        Servidor.Responder("SP_ReporteCFDI_33_B", Cfdi)
        Dim Forma = Abrir(Of torreVio.frmNotaCredito)("Nota de Crédito")
        Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").SelectedValue = "V01"
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "CmdReporte"))
        Assert.Contains(Servidor.Registro(), Function(L) L.StartsWith("RPC SP_ReporteCFDI_33_B") AndAlso L.Contains("@Movimiento='NCR0001'"))
        Dim Visor = Application.OpenForms.OfType(Of torreVio.FrmReporte).Single()
        Dim Reporte = CType(Visor.Visor.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        Dim Texto = New IO.StreamReader(Reporte.ExportToStream(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat)).ReadToEnd()
        Assert.Contains("CFDI33_B", Texto)
        Assert.Contains("NCR0001", Texto)
        Assert.Contains("MIL CIENTO SESENTA PESOS", Texto.ToUpper)
        ' The QR image of the CFDI's verification text (cbb) goes on the printed note.
        Dim Qr = torreVio.Conexiones.imgToByteConverter(torreVio.Conexiones.GeneraQR(Cfdi.Rows(0)("cbb").ToString()))
        Assert.Contains("(" & Qr.Length & " bytes)", Texto)

        Servidor.Responder("DameEstatusCLI_EdoCta", Estatus("CAPTURA"))
        Assert.Equal({"La cotizacion no presenta un estatus Actualizado, imposible generar impresion"}, Clic(Forma, "CmdReporte"))
    End Sub

    ''' <summary>Eliminar cancels a note still in capture through CLI_SP_CancelaNotaCreditoCargo
    ''' with the reason typed; an empty reason cancels nothing.</summary>
    <Fact>
    Public Sub EliminarCancelaLaNotaEnCapturaConSuRazon()
        Servidor.Responder("CLI_EdoCta", Notas({"NCR0003", "CAPTURA", 580D}))
        Servidor.Responder("DameEstatusCLI_EdoCta", Estatus("CAPTURA"))
        Servidor.ResponderSalida("CLI_SP_CancelaNotaCreditoCargo", "@iError", 0)
        Dim Forma = Abrir(Of torreVio.frmNotaCredito)("Nota de Crédito")
        Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").SelectedValue = "V01"
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        For Each Razon In {"", "Error de captura"}
            Servidor.LimpiarRegistro()
            Dim Mensajes = Clic(Forma, "cmdEliminar", DialogResult.Yes, Sub(D)
                                                                   Todos(D).OfType(Of TextBox).First().Text = Razon
                                                                   D.DialogResult = DialogResult.OK
                                                               End Sub)
            Assert.Equal("Deseas Cancelar  el Documento : NCR0003 ?", Mensajes(0))
            If Razon = "" Then
                Assert.Equal("La operacion solicitada ha sido cancelada ", Mensajes(1))
                Assert.DoesNotContain(Servidor.Registro(), Function(L) L.Contains("CLI_SP_CancelaNotaCreditoCargo"))
            Else
                Assert.Equal("El movimiento NCR0003 se cancelo satisfactoriamente ", Mensajes(1))
                Assert.Contains(Servidor.Registro(), Function(L) L.StartsWith("RPC CLI_SP_CancelaNotaCreditoCargo @Id_Empresa='1', @Movimiento='NCR0003', @Razon='Error de captura'"))
            End If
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

    ''' <summary>Opens Nota de Cargo listing one charge note in capture, pending authorisation to be updated.</summary>
    Private Function NotaDeCargoPorAutorizar() As torreVio.frmNotaCargo
        Servidor.Responder("CLI_EdoCta", Notas({"NCA0001", "CAPTURA", 580D}))
        ' Status, type, authorisation and pending action of the note.
        Servidor.Responder("DameEstatusCLI_EdoCta", Fila("sEstatus,CveTipoDocto,Autorizado,Accion", "CAPTURA", "NCARGO", "PEND", "ACTUALIZAR"))
        Dim Usuarios = Fila("Id,Nombre", "ADMIN", "ADMINISTRADOR")
        Usuarios.Rows.Add("CTRL", "MARIA CONTROL")
        Servidor.Responder("NombresUsuarioWeb", Usuarios)
        Dim Forma = Abrir(Of torreVio.frmNotaCargo)("Nota de Cargo")
        Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").SelectedValue = "V01"
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Servidor.LimpiarRegistro()
        Return Forma
    End Function

    ''' <summary>Clicks the note's "Autorizado" cell, answering boxes and the dialog.</summary>
    Private Shared Function ClicAutorizado(Forma As torreVio.frmNotaCargo, Respuesta As DialogResult, AlAbrirDialogo As Action(Of Form)) As List(Of String)
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        Using A As New Avisos(Respuesta, AlAbrirDialogo)
            ClicContenido(Grid, "ColAutorizado", 0)
            Application.DoEvents()
            Return A.Mensajes
        End Using
    End Function

    ''' <summary>A note pending authorisation opens FrmCliSolicitaAutorizacion with its data;
    ''' the dialog lists the users, files the request in CliHistorialAutorizaciones for the one
    ''' chosen and hands back OK with the request's folio.</summary>
    <Fact>
    Public Sub LaSolicitudDeAutorizacionDeLaNotaDeCargoSeRegistraParaQuienSeElige()
        Dim Forma = NotaDeCargoPorAutorizar()
        Servidor.ResponderSalida("ExisteCliSolicitudAutorizacion", "@iExiste", 0)
        Servidor.Responder("CliHistorialAutorizaciones", Fila("Id", 57))
        Dim Dialogo As torreVio.FrmCliSolicitaAutorizacion = Nothing
        Dim Vistos As String() = Nothing
        Dim Mensajes = ClicAutorizado(Forma, DialogResult.OK, Sub(F)
                                                                  Dialogo = CType(F, torreVio.FrmCliSolicitaAutorizacion)
                                                                  Vistos = {Dialogo.txtTipoAutorizacion.Text, Dialogo.txtMovimiento.Text, Dialogo.TxtCliente.Text, Dialogo.txtTotal.Text, Dialogo.cmbCorreoPara.Items.Count.ToString}
                                                                  Dialogo.cmbCorreoPara.SelectedValue = "CTRL"
                                                                  Dialogo.txtMensaje.Text = "Cliente lo requiere hoy"
                                                                  F.BeginInvoke(Sub() Dialogo.cmdSend.PerformClick())
                                                              End Sub)
        Assert.Equal({"ACTUALIZAR", "NCA0001", "ACME SA", "580.00", "2"}, Vistos)
        Assert.Equal("La Solicitud de Autorizacion  se ha registrado Correctamente" & vbCrLf & "Folio: 57   Para: MARIA CONTROL", Assert.Single(Mensajes))
        Assert.Contains(Servidor.Registro(), Function(L) L.StartsWith("RPC ExisteCliSolicitudAutorizacion") AndAlso L.Contains("@Documento='NCA0001', @Tabla='CLI_EdoCta', @TipoAutorizacion='ACTUALIZAR'"))
        Assert.Contains(Servidor.Registro(), Function(L) L.StartsWith("SQL Select Id, Nombre From NombresUsuarioWeb"))
        Dim Alta = Servidor.Registro().Single(Function(L) L.Contains("Insert Into CliHistorialAutorizaciones"))
        For Each Dato In {"@Id_Empresa='1'", "@Tabla='CLI_EdoCta'", "@Movimiento='NCA0001'",
                          "@Comentarios='Cliente lo requiere hoy | NCARGO NCA0001 | Cliente C001 ACME SA | Suc. MTY | Total 580.00 | DESCUENTO'",
                          "@Id_Autoriza='CTRL'", "@Autoriza='MARIA CONTROL'", "@Depto='CONTROL'", "@Tipo='ACTUALIZAR'"}
            Assert.Contains(Dato, Alta)
        Next
        Assert.Equal(DialogResult.OK, Dialogo.DialogResult)
        Assert.Equal("57", Dialogo.txtId_Autorizacion.Text)
    End Sub

    ''' <summary>A request already pending is asked first (No opens no dialog); in the dialog a request
    ''' with no recipient is refused and Salir files nothing.</summary>
    <Fact>
    Public Sub UnaSolicitudRepetidaSePreguntaYSinDestinatarioNoSeRegistra()
        Dim Forma = NotaDeCargoPorAutorizar()
        Servidor.ResponderSalida("ExisteCliSolicitudAutorizacion", "@iExiste", 1)
        Dim Abierto = False
        Dim Mensajes = ClicAutorizado(Forma, DialogResult.No, Sub(F) Abierto = True)
        Assert.Equal({"Ya existe una Solicitud de Autorizacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? "}, Mensajes)
        Assert.False(Abierto)

        Dim Resultado As DialogResult
        Mensajes = ClicAutorizado(Forma, DialogResult.Yes, Sub(F)
                                                               Dim Dialogo = CType(F, torreVio.FrmCliSolicitaAutorizacion)
                                                               Dialogo.txtMensaje.Text = "Sin destinatario"
                                                               F.BeginInvoke(Sub()
                                                                                 Dialogo.cmdSend.PerformClick()
                                                                                 Dialogo.CmdSalir.PerformClick()
                                                                                 Resultado = Dialogo.DialogResult
                                                                             End Sub)
                                                           End Sub)
        Assert.Equal("Debes Seleccionar Correctamente a La Persona A Quien Se le Enviara La Solictud", Mensajes(1))
        Assert.Equal(DialogResult.Cancel, Resultado)
        Assert.DoesNotContain(Servidor.Registro(), Function(L) L.Contains("CliHistorialAutorizaciones"))
    End Sub

    ''' <summary>Nota de Cargo, Nuevo: customer from its lookup, concept and amounts typed.</summary>
    Private Function CapturarNotaDeCargo() As torreVio.frmNotaCargo
        Dim Forma = NuevoDelCliente(Of torreVio.frmNotaCargo)("Nota de Cargo")
        Assert.Equal("ACME SA", Ctl(Of TextBox)(Forma, "TxtNombreCliente").Text)
        Ctl(Of TextBox)(Forma, "TxtConcepto").Text = "Intereses moratorios"
        Ctl(Of TextBox)(Forma, "txtImporte").Text = "100.00"
        Ctl(Of TextBox)(Forma, "TxtImpIva").Text = "16.00"
        Ctl(Of TextBox)(Forma, "txtTotal").Text = "116.00"
        Servidor.LimpiarRegistro()
        Return Forma
    End Function

    ''' <summary>Nota de Cargo, Aceptar: the note goes to CLI_SP_InsertaNCA_Captura, the movement it
    ''' gives back is shown, the form returns to browsing with the list refreshed.</summary>
    <Fact>
    Public Sub AceptarDaDeAltaLaNotaDeCargoPorSuProcedimiento()
        Servidor.ResponderSalida("CLI_SP_InsertaNCA_Captura", "@Movimiento", "NCA0007")
        Servidor.ResponderSalida("CLI_SP_InsertaNCA_Captura", "@Folio", "7")
        Servidor.ResponderSalida("CLI_SP_InsertaNCA_Captura", "@iError", 0)
        Dim Forma = CapturarNotaDeCargo()
        Assert.Equal({"El Movimiento NCA0007   Ha Sido Dado De Alta Correctamente"}, Clic(Forma, "CmdAceptar"))
        Dim Alta = Servidor.Registro().Single(Function(L) L.StartsWith("RPC CLI_SP_InsertaNCA_Captura"))
        For Each Dato In {"@Param0='1'", "@Param1='MTY'", "@Param2='C001'", "@Param3='INTERESES MORATORIOS'", "@Param4='V01'", "@Param6='MXN'",
                          "@Param8='100.00'", "@Param9='16.00'", "@Param10='116.00'", "@Param12='PUE'", "@Param13='99'", "@Param15='84111506'",
                          "@Param28='MEX'", "@Param29='64000'"}
            Assert.Contains(Dato, Alta)
        Next
        Assert.Contains(Servidor.Registro(), Function(L) L.StartsWith("SQL") AndAlso L.Contains("Doc.CveTipoDocto = 'NCARGO'"))
        Assert.True(Ctl(Of Button)(Forma, "cmdNuevo").Enabled)
        Assert.False(Ctl(Of Button)(Forma, "CmdAceptar").Enabled)
        Assert.Equal("", Ctl(Of TextBox)(Forma, "TxtConcepto").Text)
    End Sub

    ''' <summary>Nota de Cargo: a note the procedure rejects stays on screen to be mended; one without
    ''' concept or customer never reaches the host.</summary>
    <Fact>
    Public Sub UnaNotaDeCargoRechazadaOIncompletaQuedaEnCaptura()
        Servidor.ResponderSalida("CLI_SP_InsertaNCA_Captura", "@iError", 1)
        Dim Forma = CapturarNotaDeCargo()
        Assert.Equal({"El Movimiento no pudo registrarse Correctamente, verifique informacion e intente nuevamente "}, Clic(Forma, "CmdAceptar"))
        Assert.Equal("Intereses moratorios", Ctl(Of TextBox)(Forma, "TxtConcepto").Text)
        Assert.True(Ctl(Of Button)(Forma, "CmdAceptar").Enabled)

        Servidor.LimpiarRegistro()
        Ctl(Of TextBox)(Forma, "TxtConcepto").Text = ""
        Assert.Equal({"El Campo Concepto es obligatorio"}, Clic(Forma, "CmdAceptar"))
        Ctl(Of TextBox)(Forma, "TxtCliente").Text = ""
        Assert.Equal({"No es posible registrar una cotizacion sin haber especificado el cliente, Verifica Codigo de Cliente Para Continuar"}, Clic(Forma, "CmdAceptar"))
        Assert.DoesNotContain(Servidor.Registro(), Function(L) L.Contains("CLI_SP_InsertaNCA_Captura"))
    End Sub

    ''' <summary>Nota de Cargo without IVA: the rate box cleared and left gives no IVA, and Aceptar
    ''' saves the note with the rate 0.</summary>
    <Fact>
    Public Sub LaNotaDeCargoConLaTasaEnBlancoSeGuardaSinIva()
        Servidor.ResponderSalida("CLI_SP_InsertaNCA_Captura", "@Movimiento", "NCA0008")
        Servidor.ResponderSalida("CLI_SP_InsertaNCA_Captura", "@iError", 0)
        Dim Forma = CapturarNotaDeCargo()
        Dim Tasa = Ctl(Of ComboBox)(Forma, "CboTasaImpArt")
        Tasa.Text = ""
        Salir(Tasa)
        Assert.Equal({"0.00", "100.00"}, {Ctl(Of TextBox)(Forma, "TxtImpIva").Text, Ctl(Of TextBox)(Forma, "txtTotal").Text})
        Assert.Equal({"El Movimiento NCA0008   Ha Sido Dado De Alta Correctamente"}, Clic(Forma, "CmdAceptar"))
        Dim Alta = Lineas("RPC CLI_SP_InsertaNCA_Captura").Single()
        For Each Dato In {"@Param8='100.00'", "@Param9='0.00'", "@Param10='100.00'", "@Param19='0'"}
            Assert.Contains(Dato, Alta)
        Next
    End Sub

    ''' <summary>A one-row answer: each column takes its value's type (text, amounts, dates).</summary>
    Private Shared Function Fila(Columnas As String, ParamArray Valores() As Object) As DataTable
        Dim T As New DataTable
        Dim Nombres = Columnas.Split(","c)
        For i = 0 To Nombres.Length - 1
            T.Columns.Add(Nombres(i).Trim, Valores(i).GetType())
        Next
        T.Rows.Add(Valores)
        Return T
    End Function

    ''' <summary>The SQL line that a listing sent, by a text it holds.</summary>
    Private Shared Function Consulta(Texto As String) As String
        Return Servidor.Registro().Single(Function(L) L.StartsWith("SQL ") AndAlso L.Contains(Texto))
    End Function

    ''' <summary>Devoluciones, Refrescar: lists the company's plain returns (Facturas of type DEVOLUCION,
    ''' "Por devolución" checked at start) of the chosen seller and dates, a row each, a re-invoicing one
    ''' in blue; with both kinds checked it lists either, with only "Por refacturación" those alone.</summary>
    <Fact>
    Public Sub RefrescarListaLasDevolucionesDeLaEmpresa()
        Servidor.Responder("FacturasDet", Fila("Accion,Autorizado,id_sucursal,Movimiento,Pedido_Mov,Estatus,cfdi_uuid,cfdi_canc_acuse,Fecha,Poliza,CPoliza,Id_Cliente,NombreCliente,Concepto,Renglones," &
                                               "cantidad,SubTotal,impuestoart,descuentoart,neto,Moneda,Tcambio,TipoDocto,TipoCredito,Fum,id_Usuario,RFC,c_ClaveCancelacion,UUID_RelCANC,Causa",
                                               "", "", "MTY", "DEV0001", "FAC0009", "CAPTURA", "", "", New Date(2025, 3, 1), "", "", "C001", "ACME SA", "DEVOLUCION DE MERCANCIA", "1",
                                               2D, 500D, 80D, 0D, 580D, "MXN", "1", "DEVOLUCION", "CREDITO", New Date(2025, 3, 1), "ADMIN", "ACM990101XYZ", "", "", 1))
        Dim Forma = Abrir(Of torreVio.frmDevoluciones)("Devoluciones")
        Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").SelectedValue = "V01"
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Dim Sql = Consulta("From Facturas Vta")
        Assert.Contains("Where Vta.Id_Empresa ='1'  and Vta.Id_Cliente = C.Id_Cliente     AND Vta.TipoDocto='DEVOLUCION'", Sql)
        Assert.Contains("And Vta.id_vendedor     = 'V01'", Sql)
        Assert.Contains("And Vta.Refacturacion =0", Sql)
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        Assert.Equal(1, Grid.Rows.Count)
        Assert.Equal({"DEV0001", "FAC0009", "580.00"}, {Grid.Rows(0).Cells("ColDevo").Value, Grid.Rows(0).Cells("ColFact").Value, Grid.Rows(0).Cells("ColImporte").Value})
        Assert.Equal(Drawing.Color.LightSteelBlue, Grid.Rows(0).DefaultCellStyle.BackColor)
        Assert.Contains("(1) Documentos Encontrados", Forma.Text)

        Ctl(Of CheckBox)(Forma, "chkDevolucionRefact").Checked = True
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Assert.DoesNotContain("Refacturacion =", Consulta("From Facturas Vta"))
        Ctl(Of CheckBox)(Forma, "chkPorDevolucion").Checked = False
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Assert.Contains("And Vta.Refacturacion =1", Consulta("From Facturas Vta"))
    End Sub

    ''' <summary>Devoluciones, Refrescar of a customer typed with spaces around it: its id goes trimmed.</summary>
    <Fact>
    Public Sub RefrescarDevolucionesDeUnClienteTecleadoConEspacios()
        Dim Forma = Abrir(Of torreVio.frmDevoluciones)("Devoluciones")
        Ctl(Of TextBox)(Forma, "TxtClienteConsulta").Text = " C001 "
        Servidor.LimpiarRegistro()
        Clic(Forma, "cmdRefrescar")
        Assert.Contains("And C.Id_Cliente ='C001'", Consulta("From Facturas Vta"))
    End Sub

    ''' <summary>Devoluciones, Nuevo: the invoice picked in frmSelCFDiaRelacionar gives its lines; the
    ''' quantity returned of a line sold with 10 % off takes that discount off its amount before its IVA,
    ''' in the totals and in the line that CLI_SP_InsertaDevolucionCaptura gets.</summary>
    <Fact>
    Public Sub LaDevolucionDeUnaLineaConDescuentoLlevaSuDescuento()
        Servidor.Responder("CLI_SP_TraerDatosxCliente", Cliente())
        Servidor.Responder("CLI_TipoDoctos", Fila("Tipo,Descripcion", "FACTURA", "FACTURA"))
        Servidor.Responder("From CLI_EdoCta D", Fila("Cve_documento,Fecha,FechaVence,DiasVencidos,Serie,SerieFiscal,Folio,Total,SaldoDocto,PorAplicar,CFDI_UUID,Concepto",
                                                     "FAC0011C001", New Date(2025, 3, 1), New Date(2025, 4, 1), -3, "FAC", "A", "11", 417.6D, 417.6D, 0D, "FFFFFFFF-0011", "VENTA"))
        Servidor.Responder("From  Facturas Fact", Fila("movimiento,Serie,Folio,Fecha,id_sucursal,ID_Cliente,NomFac,rfc,concepto,moneda,tcambio,Renglones,cantidad,Subtotal,impuestoart,Descuentoart,neto,Estatus",
                                                       "FAC0011", "FACT", "11", New Date(2025, 3, 1), "MTY", "C001", "ACME SA", "ACM990101XYZ", "VENTA", "MXN", 1D, 1, 4D, 400D, 57.6D, 40D, 417.6D, "ACTUALIZAD"))
        Servidor.Responder("WHERE f.movimiento = @MovimientoFact", Tabla(
            {"articulo", "renglon", "concepto", "CantFact", "cantidad", "unidadvta", "precioventa", "importe", "importefact", "iva", "impuesto", "impuestofact", "porcdscto", "dscto", "dsctofact",
             "subtotal", "subtotalfact", "c_ClaveUnidad", "c_ClaveProdServ", "c_Impuesto", "c_TipoFactor", "c_Tasa"},
            {"BOM-100", 1, "BOMBA", 4D, 4D, "PZA", 100D, 400D, 400D, 16D, 57.6D, 57.6D, 10D, 40D, 40D, 417.6D, 417.6D, "H87", "40151500", "002", "Tasa", 0.16D}))
        Servidor.ResponderSalida("CLI_SP_InsertaDevolucionCaptura", "@iError", 0)
        Servidor.ResponderSalida("CLI_SP_InsertaDevolucionCaptura", "@Movimiento", "DEV0009")
        Dim Forma = Abrir(Of torreVio.frmDevoluciones)("Devoluciones")
        NuevoConCliente(Forma)
        Assert.Empty(ElegirLaPrimeraFactura(Forma))
        Dim Articulos = Ctl(Of DataGridView)(Forma, "GridArti")
        Articulos.CurrentCell = Articulos.Rows(0).Cells("ColDevuelto")
        Articulos.BeginEdit(True)
        Articulos.EditingControl.Text = "2"
        Articulos.EndEdit()
        Assert.Equal({"200.00", "20.00", "28.80", "208.80"}, {"TxtTotSubTotal", "txtTotDescuentos", "TxtTotImpIva", "txtTotImporte"}.Select(Function(N) Ctl(Of TextBox)(Forma, N).Text))

        Ctl(Of TextBox)(Forma, "TxtConcepto").Text = "Devolucion de bomba"
        Servidor.LimpiarRegistro()
        Assert.Contains(Clic(Forma, "CmdAceptar"), Function(M) M.StartsWith("La Devolucion DEV0009"))
        Assert.Contains("'BOM-100', 1, 'BOMBA', 4, 2, 'PZA', 100, 16, 57.6, 28.8, 10, 40, 20, 400, 200, 417.6, 208.8, ", Assert.Single(Lineas("RPC CLI_SP_InsertaDevolucionCaptura")))
    End Sub

    ''' <summary>Anticipos, Refrescar: the company's advances of the dates plus those in capture, with
    ''' whether each can be cancelled; "pendientes de timbrar" drops the dates. XML before
    ''' the list is filled does nothing.</summary>
    <Fact>
    Public Sub RefrescarListaLosAnticiposDeLaEmpresa()
        Dim Anticipos = Notas({"ANT0001", "ACTUALIZAD", 2320D})
        Anticipos.Rows(0)("Tipo") = "ANTICIPO"
        For Each Par In {({"EstadoSAT", "Vigente"}), ({"StatusCanc", "NO CANCELABLE"}), ({"version_cfdi", "4.0"}), ({"MotivoCancelacion", ""})}
            Anticipos.Columns.Add(Par(0))
            Anticipos.Rows(0)(Par(0)) = Par(1)
        Next
        Servidor.Responder("CLI_CFDI_Relacionados", Anticipos)
        Dim Forma = Abrir(Of torreVio.frmAnticipos)("Anticipos")
        Assert.Empty(Clic(Forma, "BtnXML"))
        Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").SelectedValue = "V01"
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Dim Sql = Consulta("AND Doc.TipoDoc = 'ANTICIPO'")
        Assert.Contains("Where Doc.Id_Empresa ='1' AND Doc.TipoDoc = 'ANTICIPO' And Doc.sEstatus       <> 'CAPTURA' And Doc.id_vendedor     = 'V01'", Sql)
        Assert.Contains("And Doc.Fecha >= '", Sql)
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        Assert.Equal(1, Grid.Rows.Count)
        Assert.Equal({"ANT0001", "VIGENTE", "NO CANCELABLE", "2,320.00"}, {Grid.Rows(0).Cells("ColCve_Documento").Value, Grid.Rows(0).Cells("Col_SAT_Estado").Value, Grid.Rows(0).Cells("ColTipoCanc").Value, Grid.Rows(0).Cells("ColTotal").Value})
        Assert.Equal(Drawing.Color.DarkBlue, Grid.Rows(0).Cells("ColTipoDocto").Style.ForeColor)
        Assert.Contains("(1) Documentos Encontrados", Forma.Text)

        Ctl(Of CheckBox)(Forma, "chkFactPendTimbrar").Checked = True
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Sql = Consulta("AND Doc.TipoDoc = 'ANTICIPO'")
        Assert.Contains("AND Doc.Estatus='ACTUALIZAD'", Sql)
        Assert.DoesNotContain("Doc.Fecha >=", Sql)
    End Sub

    ''' <summary>Anticipos, Consultar on a listed advance: its CFDI use code and seller are shown as stored,
    ''' not the first rows of their lists, which are filled again for its customer; its customer's tax
    ''' regime is shown and filters the use codes, not that of a customer looked up before.</summary>
    <Fact>
    Public Sub ConsultarElAnticipoMuestraSuUsoCfdiYSuVendedor()
        Dim Lista = Notas({"ANT0001", "ACTUALIZAD", 2320D})
        For Each C In {"EstadoSAT", "StatusCanc", "version_cfdi", "MotivoCancelacion"}
            Lista.Columns.Add(C) : Lista.Rows(0)(C) = ""
        Next
        Servidor.Responder("AND Doc.TipoDoc = 'ANTICIPO'", Lista)
        Servidor.Responder("Doc.TIPODOC ='ANTICIPO'", Fila("Fecha,id_sucursal,cve_documento,Folio,Serie,Concepto,Id_Cliente,Rfc,NombreCliente,Id_CuentaBancos,RfcBancoOrigen,NoCtaPago,BancoOrigen," &
                                                           "Direccion,Ciudad,entrecalles,Colonia,edo,c_Pais,CPostal,c_MetodoPago,c_UsoCFDI,c_FormaPago,c_Moneda,importe,iva,Total,tcambio,id_vendedor," &
                                                           "saldoactual,saldoNormal,saldoVencido,saldoafavor,c_RegimenFiscal,RegimenFiscal",
                                                           New Date(2025, 3, 1), "MTY", "ANT0001", "1", "ANT", "ANTICIPO", "C001", "ACM990101XYZ", "ACME SA", 1, "", "", "1",
                                                           "AV. JUAREZ", "MONTERREY", "", "CENTRO", "NUEVO LEON", "MEX", "64000", "PUE", "G03", "99", "MXN", 2000D, 320D, 2320D, 1D, "V02",
                                                           0D, 0D, 0D, 0D, "601", "General de Ley Personas Morales"))
        Servidor.Responder("CLI_SP_TraerDatosxClientexSucursal", Fila("NombreCliente,c_RegimenFiscalCli,RegimenFiscalCli", "PUBLICO EN GENERAL", "616", "Sin obligaciones fiscales"))
        Servidor.Responder("c_UsoCFDI", Tabla({"Clave", "Descripcion"}, {"G02", "G02 - Devoluciones, descuentos o bonificaciones"}, {"G03", "G03 - Gastos en general"}))
        Servidor.Responder("Vendedores", Tabla({"Clave", "Descripcion"}, {"V01", "JUAN PEREZ"}, {"V02", "MARIA LOPEZ"}))
        Dim Forma = Abrir(Of torreVio.frmAnticipos)("Anticipos")
        Assert.Empty(Clic(Forma, "cmdNuevo"))
        TeclearYSalir(Forma, "TxtCliente", "C002")
        Assert.Empty(Clic(Forma, "CmdCancela"))
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdConsultar"))
        Assert.Equal({"G03", "V02"}, {Ctl(Of ComboBox)(Forma, "cboUsoCfdi").SelectedValue, Ctl(Of ComboBox)(Forma, "CboVendedor").SelectedValue})
        Assert.Equal({"601", "General de Ley Personas Morales"}, {Ctl(Of TextBox)(Forma, "txtc_RegimenFiscal").Text, Ctl(Of TextBox)(Forma, "txtRegimenFiscal").Text})
        Assert.EndsWith("@Regimen='601'", Consulta("From sat.c_UsoCFDI"))
    End Sub

    ''' <summary>Anticipos, Nuevo + Aceptar: the advance of a customer from its lookup, with its
    ''' country, goes to CLI_SP_InsertaANT_Captura, and the movement it gives back is shown.</summary>
    <Fact>
    Public Sub AceptarDaDeAltaElAnticipoPorSuProcedimiento()
        Servidor.ResponderSalida("CLI_SP_InsertaANT_Captura", "@Movimiento", "ANT0002")
        Servidor.ResponderSalida("CLI_SP_InsertaANT_Captura", "@iError", 0)
        Dim Forma = NuevoDelCliente(Of torreVio.frmAnticipos)("Anticipos")
        Ctl(Of TextBox)(Forma, "TxtConcepto").Text = "Anticipo de pedido"
        Ctl(Of TextBox)(Forma, "txtImporte").Text = "1000.00"
        Ctl(Of TextBox)(Forma, "TxtImpIva").Text = "160.00"
        Ctl(Of TextBox)(Forma, "txtTotal").Text = "1160.00"
        Servidor.LimpiarRegistro()
        Assert.Contains(Clic(Forma, "CmdAceptar"), Function(M) M.StartsWith("El Movimiento ANT0002"))
        Dim Alta = Assert.Single(Lineas("RPC CLI_SP_InsertaANT_Captura"))
        For Each Dato In {"@Param2='C001'", "@Param4='V01'", "@Param8='1000.00'", "@Param28='MEX'", "@Param29='64000'"}
            Assert.Contains(Dato, Alta)
        Next
    End Sub

    ''' <summary>Anticipos, Nuevo: the tax factor shown (Tasa) goes to CLI_SP_InsertaANT_Captura also
    ''' when the amount is first typed with the focus on the factor's box: typed keys pick no other row.</summary>
    <Fact>
    Public Sub NuevoAnticipoVaConElFactorTasa()
        Dim Forma = NuevoDelCliente(Of torreVio.frmAnticipos)("Anticipos")
        Ctl(Of TextBox)(Forma, "TxtConcepto").Text = "Anticipo de pedido"
        Dim Factor = Ctl(Of ComboBox)(Forma, "CboTipoFactorArt")
        For Each Tecla In "500" ' each key reaches the box as the character message (WM_CHAR) of a keystroke
            GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Factor, {Message.Create(Factor.Handle, &H102, New IntPtr(AscW(Tecla)), IntPtr.Zero)})
        Next
        Ctl(Of TextBox)(Forma, "txtImporte").Text = "500"
        Servidor.LimpiarRegistro()
        Clic(Forma, "CmdAceptar")
        Assert.Contains("@Param18='Tasa'", Assert.Single(Lineas("RPC CLI_SP_InsertaANT_Captura")))
    End Sub

    ''' <summary>Garantías, Refrescar: the workshop warranties (GTIA_TALLER) with their service from
    ''' RecepcionMaquinaria; a service type chosen narrows the list.</summary>
    <Fact>
    Public Sub RefrescarListaLasGarantiasDelTaller()
        Servidor.Responder("FacturasDet", Fila("Accion,Autorizado,id_sucursal,Folio,Fecha,Id_Cliente,NombreCliente,rfc,Movimiento,TipoServicio,MovimientoTaller,Caso,Cotizacion,Concepto,Renglones," &
                                               "Cantidad,SubTotal,impuestoart,Descuentoart,neto,TipoDocto,TipoCredito,Estatus,Moneda,tcambio,fum,cfdi_uuid,cfdi_canc_acuse,id_usuario,AutorizoCliente,Poliza,CPoliza",
                                               "", "", "MTY", "3", New Date(2025, 3, 1), "C001", "ACME SA", "ACM990101XYZ", "GTA0003", "GARANTIA", "RM0042", 7, "SRV-9", "CAMBIO DE BOMBA", "1",
                                               1D, 1000D, 160D, 0D, 1160D, "GTIA_TALLER", "CONTADO", "CAPTURA", "MXN", "1", New Date(2025, 3, 1), "", "", "ADMIN", "0", "", ""))
        Dim Forma = Abrir(Of torreVio.frmGarantias)("Garantías")
        Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").SelectedValue = "V01"
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Dim Sql = Consulta("AND Vta.TipoDocto = 'GTIA_TALLER'")
        Assert.Contains("Left Join   RecepcionMaquinaria Ser on Ser.Movimiento =Vta.MovimientoTaller  Where Vta.Id_Empresa ='1' AND Vta.TipoDocto = 'GTIA_TALLER'", Sql)
        Assert.Contains("And Vta.id_vendedor     = 'V01'", Sql)
        Assert.DoesNotContain("ser.TipoServicio=", Sql)
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        Assert.Equal(1, Grid.Rows.Count)
        Assert.Equal({"GTA0003", "GARANTIA", "RM0042", "1,160.00"}, {Grid.Rows(0).Cells("ColVenta").Value, Grid.Rows(0).Cells("ColTipoServicio").Value, Grid.Rows(0).Cells("ColServicio").Value, Grid.Rows(0).Cells("ColImporte").Value})
        Assert.Equal(Drawing.Color.LightGray, Grid.Rows(0).DefaultCellStyle.BackColor)
        Assert.Contains("(1) Documentos Encontrados", Forma.Text)

        Ctl(Of ComboBox)(Forma, "CboTipoServicio").SelectedItem = "GARANTIA"
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Assert.Contains("and ser.TipoServicio='GARANTIA'", Consulta("AND Vta.TipoDocto = 'GTIA_TALLER'"))
    End Sub

    ''' <summary>Garantías, Nuevo: Aceptar inserts the document of a customer from its lookup
    ''' (TraeDatosCliente, read by position); an article typed with its quantity and added with
    ''' Agregar goes with the next Aceptar to CLI_SP_ModificaDetalleCotizacion.</summary>
    <Fact>
    Public Sub LaGarantiaSeGuardaConElArticuloAgregado()
        Dim Forma = GarantiaConArticulo()
        TeclearYSalir(Forma, "txtCantidad", "2")
        Assert.Empty(Clic(Forma, "cmdAgregaaArt"))
        Servidor.LimpiarRegistro()
        Clic(Forma, "CmdAceptar", DialogResult.Yes)
        Dim Detalle = Assert.Single(Lineas("RPC CLI_SP_ModificaDetalleCotizacion"))
        Assert.Contains("'LUB-100', 'ACEITE MOTOR 15W40', 2, ", Detalle)
        Assert.Contains("'XBK', '15121501', '002', 'Tasa', 0.16", Detalle)
    End Sub

    ''' <summary>Garantías: while the article's price request is still pending, a price below list
    ''' is put back to the list price each time it is typed, not only the first.</summary>
    <Fact>
    Public Sub ConLaSolicitudDePrecioPendienteElPrecioBajoNoSeQueda()
        Servidor.Responder("VtasAutorizaPrecios", Fila("estatus", 0))
        Dim Forma = GarantiaConArticulo()
        For Each Vez In {1, 2}
            Using A As New Avisos(DialogResult.OK)
                TeclearYSalir(Forma, "TxtPrecio", "1000")
                Assert.Contains("La Solicitud de precio para este articulo  aun no ha sido autorizada", A.Mensajes)
            End Using
            Assert.Equal("1,450.00", Ctl(Of TextBox)(Forma, "TxtPrecio").Text)
        Next
        Using New Avisos(DialogResult.OK) 'the price box, left as the form closes, checks the request again
            Forma.Close()
        End Using
    End Sub

    ''' <summary>Garantías: a price below list, once the user asks for its authorization with a
    ''' concept, is stored as a request (whose insert gives back no rows), and the user is told it
    ''' was made.</summary>
    <Fact>
    Public Sub UnPrecioBajoListaSeSolicitaYSeAvisa()
        Servidor.Responder("VtasAutorizaPrecios", Tabla({"Estatus"}))
        Dim Forma = GarantiaConArticulo()
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.Yes, Contestar("PRECIO DE CAMPAÑA"))
            TeclearYSalir(Forma, "TxtPrecio", "1000")
            Assert.Equal({"El precio capturado esta por debajo del precio de lista, deseas solicitar una autorizacion de precio para esta cotizacion?",
                          "La Solicitud de precio ha sido realizada satisfactoriamente"}, A.Mensajes)
        End Using
        Assert.Contains("@concepto='PRECIO DE CAMPAÑA'", LineasQueContienen("Insert into  VtasAutorizaPrecios").Single())
        'The price box emptied and left gets the list price back
        TeclearYSalir(Forma, "TxtPrecio", "")
        Assert.Equal("1,450.00", Ctl(Of TextBox)(Forma, "TxtPrecio").Text)
        Using New Avisos(DialogResult.OK)
            Forma.Close()
        End Using
    End Sub

    ''' <summary>Garantías: a price below list, typed for an article whose request was approved, is
    ''' kept without asking for a new request.</summary>
    <Fact>
    Public Sub ConLaSolicitudDePrecioAutorizadaElPrecioBajoSeQueda()
        Servidor.Responder("VtasAutorizaPrecios", Fila("estatus", 1))
        Dim Forma = GarantiaConArticulo()
        Using A As New Avisos(DialogResult.No)
            TeclearYSalir(Forma, "TxtPrecio", "1000")
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Equal({"1000", "1,000.00"}, {Ctl(Of TextBox)(Forma, "TxtPrecio").Text, Ctl(Of TextBox)(Forma, "TxtImporte").Text})
        Using New Avisos(DialogResult.OK)
            Forma.Close()
        End Using
    End Sub

    ''' <summary>Garantías, Nuevo: a term typed above the customer's 30 days of credit goes back to 30,
    ''' and the document stays on credit, as that term says; the quantity left before any article is
    ''' typed gives no line total.</summary>
    <Fact>
    Public Sub UnPlazoMayorAlDelClienteVuelveASuPlazoACredito()
        ResponderDatosCliente(30)
        Dim Forma = NuevoDelCliente(Of torreVio.frmGarantias)("Garantías")
        Using A As New Avisos(DialogResult.OK)
            Ctl(Of TextBox)(Forma, "txtPlazo").Text = "45"
            Assert.Equal({"El plazo de 45 No puede ser mayor al establecido por el departamento de credito 30 dias."}, A.Mensajes)
        End Using
        Assert.Equal({"30", "CREDITO"}, {Ctl(Of TextBox)(Forma, "txtPlazo").Text, Ctl(Of ComboBox)(Forma, "CmbTipoVenta").Text})
        TeclearYSalir(Forma, "txtCantidad", "2")
        Assert.Equal("", Ctl(Of TextBox)(Forma, "TxtSubTotal").Text)
    End Sub

    ''' <summary>Nota de Credito por Garantias, Refrescar: the company's warranty documents (Facturas of
    ''' type GARANTIA) of the chosen seller and dates, a row each, coloured by kind; with one of "Garantia
    ''' Reembolsable" (RE) and "Garantia No Reembolsable" (NR) unchecked the list narrows to the other kind.
    ''' XML and Cancelar Timbre before the list is filled do nothing.</summary>
    <Fact>
    Public Sub RefrescarListaLasGarantiasDeLaEmpresa()
        Servidor.Responder("FacturasDet", Fila("Accion,Autorizado,TipoGarantia,id_sucursal,Movimiento,pedido_mov,Fecha,Poliza,CPoliza,Id_Cliente,NombreCliente,RFC,Concepto,Renglones," &
                                               "cantidad,SubTotal,impuestoart,descuentoart,neto,Moneda,Tcambio,TipoDocto,TipoCredito,Estatus,cfdi_uuid,cfdi_canc_acuse,Fum,id_Usuario",
                                               "", "", "RE", "MTY", "NCG0004", "FAC0011", New Date(2025, 3, 1), "", "", "C001", "ACME SA", "ACM990101XYZ", "GARANTIA DE BOMBA", "1",
                                               1D, 500D, 80D, 0D, 580D, "MXN", "1", "NOTA GARANTIA", "CREDITO", "CAPTURA", "", "", New Date(2025, 3, 1), "ADMIN"))
        Dim Forma = Abrir(Of torreVio.frmNCGarantias)("Nota de Credito por Garantias")
        Assert.Empty(Clic(Forma, "BtnXML"))
        Assert.Empty(Clic(Forma, "btnCancelaTimbre"))
        Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").SelectedValue = "V01"
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Dim Sql = Consulta("AND Vta.TipoDocto='GARANTIA'")
        Assert.Contains("And Vta.Id_Empresa ='1'", Sql)
        Assert.Contains("And Vta.id_vendedor     = 'V01'", Sql)
        Assert.DoesNotContain("Vta.TipoGarantia =", Sql)
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        Assert.Equal({"NCG0004", "FAC0011", "580.00"}, {Grid.Rows(0).Cells("ColNCRGarantia").Value, Grid.Rows(0).Cells("ColFact").Value, Grid.Rows(0).Cells("ColImporte").Value})
        Assert.Equal(Drawing.Color.MediumAquamarine, Grid.Rows(0).DefaultCellStyle.BackColor)
        Assert.Equal(Drawing.Color.LightGray, Grid.Rows(0).Cells("ColEstatus").Style.BackColor)
        Assert.Contains("(1) Documentos Encontrados", Forma.Text)

        Ctl(Of CheckBox)(Forma, "chkNR").Checked = False
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Assert.Contains("And Vta.TipoGarantia ='RE'", Consulta("AND Vta.TipoDocto='GARANTIA'"))

        Ctl(Of CheckBox)(Forma, "chkNR").Checked = True
        Ctl(Of CheckBox)(Forma, "chkRE").Checked = False
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Assert.Contains("And Vta.TipoGarantia ='NR'", Consulta("AND Vta.TipoDocto='GARANTIA'"))
    End Sub

    ''' <summary>Nota de Credito por Garantias, Nuevo: the invoice picked gives its lines; after the user
    ''' sorts them by description, the warranty quantity typed on a line recalculates that line only,
    ''' its 10 % off taken before its IVA, and CLI_SP_InsertaNCRGarantiaCaptura gets each article with
    ''' its own quantity and amount.</summary>
    <Fact>
    Public Sub LaGarantiaTomaLaCantidadDeLaLineaOrdenada()
        Servidor.Responder("vta.cotizacion <> vta.movimiento", Fila("Fecha,Fechavence,DiasVencidos,Movimiento,Serie,SerieFiscal,Folio,Total,concepto",
                                                                    New Date(2025, 3, 1), New Date(2025, 4, 1), 0, "FAC0011", "FACT", "A", "11", 2111.2D, "VENTA"))
        Servidor.Responder("From  Facturas Fact", Fila("movimiento,Serie,Folio,Fecha,id_sucursal,ID_Cliente,NomFac,rfc,concepto,moneda,tcambio,Renglones,cantidad,Subtotal,impuestoart,Descuentoart,neto,Estatus",
                                                       "FAC0011", "FACT", "11", New Date(2025, 3, 1), "MTY", "C001", "ACME SA", "ACM990101XYZ", "VENTA", "MXN", 1D, 2, 4D, 2000D, 291.2D, 180D, 2111.2D, "ACTUALIZAD"))
        Servidor.Responder("WHERE f.movimiento = @MovimientoFact", Tabla(
            {"articulo", "renglon", "concepto", "CantFact", "cantidad", "unidadvta", "precioventa", "importe", "importefact", "iva", "impuesto", "impuestofact", "porcdscto", "dscto", "dsctofact",
             "subtotal", "subtotalfact", "c_ClaveUnidad", "c_ClaveProdServ", "c_Impuesto", "c_TipoFactor", "c_Tasa"},
            {"ZAP-200", 1, "ZAPATA", 2D, 2D, "PZA", 100D, 200D, 200D, 16D, 32D, 32D, 0D, 0D, 0D, 232D, 232D, "H87", "25101501", "002", "Tasa", 0.16D},
            {"BOM-100", 2, "BOMBA", 2D, 2D, "PZA", 900D, 1800D, 1800D, 16D, 259.2D, 259.2D, 10D, 180D, 180D, 1879.2D, 1879.2D, "H87", "40151500", "002", "Tasa", 0.16D}))
        ResponderDatosCliente(0)
        Servidor.ResponderSalida("CLI_SP_InsertaNCRGarantiaCaptura", "@iError", 0)
        Servidor.ResponderSalida("CLI_SP_InsertaNCRGarantiaCaptura", "@Movimiento", "NCG0009")
        Dim Forma = Abrir(Of torreVio.frmNCGarantias)("Nota de Credito por Garantias")
        NuevoConCliente(Forma)
        Assert.Empty(ElegirLaPrimeraFactura(Forma))
        Dim Articulos = Ctl(Of DataGridView)(Forma, "GridArti")
        ClicEncabezado(Articulos, "Descripcion")
        Assert.Equal("BOMBA", Articulos.Rows(0).Cells("Descripcion").Value)
        Articulos.CurrentCell = Articulos.Rows(0).Cells("ColEnGarantia")
        Articulos.BeginEdit(True)
        Articulos.EditingControl.Text = "1"
        Articulos.EndEdit()
        Assert.Equal("1,171.60", Ctl(Of TextBox)(Forma, "txtTotImporte").Text)

        Ctl(Of TextBox)(Forma, "TxtConcepto").Text = "Garantia de bomba"
        Servidor.LimpiarRegistro()
        Assert.Contains(Clic(Forma, "CmdAceptar"), Function(M) M.StartsWith("La NCR por Garantia  NCG0009"))
        Dim Alta = Assert.Single(Lineas("RPC CLI_SP_InsertaNCRGarantiaCaptura"))
        Assert.Contains("'ZAP-200', 1, 'ZAPATA', 2.000000, 2.000000, 'PZA', 100, 16, 32, 32, 0, 0, 0, 200, 200, 232, 232, ", Alta)
        Assert.Contains("'BOM-100', 2, 'BOMBA', 2.000000, 1.000000, 'PZA', 900, 16, 259.2, 129.6, 10, 180, 90, 1800, 900, 1879.2, 939.6, ", Alta)
    End Sub

    ''' <summary>NC Cheque Devuelto, Refrescar: the notes NC_CHQ_DEV of the company, the filters sent as
    ''' parameters (company, seller, customer); the drafts' half of the list takes no dates.</summary>
    <Fact>
    Public Sub RefrescarListaLasNotasPorChequeDevuelto()
        Dim Filas = Notas({"NCH0002", "ACTUALIZAD", 2320D})
        Filas.Rows(0)("Tipo") = "NC_CHQ_DEV"
        Servidor.Responder("CLI_EdoCta", Filas)
        Dim Forma = Abrir(Of torreVio.frmNC_ChequeDevuelto)("NC Cheque Devuelto")
        Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").SelectedValue = "V01"
        Ctl(Of TextBox)(Forma, "TxtClienteConsulta").Text = "C001"
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Dim Sql = Consulta("Doc.CveTipoDocto = 'NC_CHQ_DEV'")
        Assert.Contains("And Doc.id_vendedor     = @Id_Vendedor And Doc.id_cliente     = @Id_Cliente And Doc.Fecha >= '", Sql)
        Assert.Contains("And Doc.sEstatus       = 'CAPTURA' And Doc.id_vendedor     = @Id_Vendedor And Doc.id_cliente     = @Id_Cliente)", Sql)
        Assert.Contains("| @Id_Empresa='1', ", Sql)
        Assert.Contains("@Id_Vendedor='V01'", Sql)
        Assert.Contains("@Id_Cliente='C001'", Sql)
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        Assert.Equal(1, Grid.Rows.Count)
        Assert.Equal({"NCH0002", "2,320.00"}, {Grid.Rows(0).Cells("ColCve_Documento").Value, Grid.Rows(0).Cells("ColTotal").Value})
        Assert.Equal(Drawing.Color.LightYellow, Grid.Rows(0).DefaultCellStyle.BackColor)
        Assert.Equal(Drawing.Color.DarkBlue, Grid.Rows(0).Cells("ColTipoDocto").Style.ForeColor)
    End Sub

    ''' <summary>NC Cheque Devuelto, Email Vendedor on a listed quotation: the seller's address that its
    ''' report rows give (SP_ReporteVentas) is the one confirmed, and the mail goes to it.</summary>
    <Fact>
    Public Sub ElEmailAlVendedorDelChequeDevueltoVaAlCorreoDeSuVendedor()
        torreVio.My.MyProject.Forms.MdiPrincipal.Close() ' the start reads the user's address
        Servidor.Responder("NombresUsuarioWeb", Tabla({"nombre", "email"}, {"ADMINISTRADOR", "admin@torrevio.local"}))
        Servidor.Responder("CLI_EdoCta", Notas({"NCH0002", "ACTUALIZAD", 2320D}))
        Servidor.Responder("DameEstatusCLI_EdoCta", Fila("sEstatus,CveTipoDocto", "ACTUALIZAD", "COTIZACION"))
        Dim Columnas = {"NombreEmpresa", "Detalle1", "Detalle2", "RFCEmpresa", "TelefonoEmpresa", "tipodocto", "folio", "fecha", "movimiento", "id_cliente",
            "direccion", "entrecalles", "colonia", "ciudad", "edo", "pais", "cp", "rfc", "moneda", "tcambio", "tipocredito", "PLAZO", "fechavence", "concepto",
            "ID_VENDEDOR", "NombreVendedor", "emailvendedor", "articulo", "Descripcion", "unidadvta", "cantidad", "precioventa", "importeart", "ivaart",
            "impuestoart", "descuentoart", "subtotalart", "subtotal", "impuesto", "total"}
        Servidor.Responder("SP_ReporteVentas", Tabla(Columnas, Columnas.Select(Function(C) CObj(If(C = "emailvendedor", "juan.perez@torrevio.local", "1"))).ToArray()))
        Dim Forma = Abrir(Of torreVio.frmNC_ChequeDevuelto)("NC Cheque Devuelto")
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Using Buzon As New BuzonSmtp(26)
            Dim Mensajes = Clic(Forma, "cmdEnviarEmailVendedor", DialogResult.Yes)
            Assert.Equal({"Se enviara el correo a los suiguientes destinatarios: juan.perez@torrevio.local;"}, Mensajes)
            Assert.Contains("juan.perez@torrevio.local", Buzon.Recibidos.Single().Para)
        End Using
        Assert.Contains(Servidor.Registro(), Function(L) L.StartsWith("RPC SP_ReporteVentas") AndAlso L.Contains("@Movimiento='NCH0002'"))
    End Sub

    ''' <summary>Nota de Crédito Devolución en Efectivo, Refrescar: the company's NCR_DEVEFEC notes of the
    ''' seller and dates, with the reason of cancellation and the UUID that replaces a cancelled one.</summary>
    <Fact>
    Public Sub RefrescarListaLasDevolucionesEnEfectivo()
        Dim Filas = Notas({"NDE0005", "CANCELADO", 348D})
        Filas.Rows(0)("c_ClaveCancelacion") = "01" : Filas.Rows(0)("UUID_RelCANC") = "CCCCCCCC-4444"
        Servidor.Responder("CLI_EdoCta", Filas)
        Dim Forma = Abrir(Of torreVio.frmNotaCredDevEfec)("Nota de Crédito Devolución en Efectivo")
        Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").SelectedValue = "V01"
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Dim Sql = Consulta("Doc.CveTipoDocto = 'NCR_DEVEFEC'")
        Assert.Contains("Where Doc.Id_Empresa ='1' AND Doc.CveTipoDocto = 'NCR_DEVEFEC' And Doc.sEstatus       <> 'CAPTURA' And Doc.id_vendedor     = 'V01'", Sql)
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        Assert.Equal(1, Grid.Rows.Count)
        Assert.Equal({"NDE0005", "348.00", "01", "CCCCCCCC-4444"},
                     {Grid.Rows(0).Cells("ColCve_Documento").Value, Grid.Rows(0).Cells("ColTotal").Value, Grid.Rows(0).Cells("ColcMotivoCANC").Value, Grid.Rows(0).Cells("ColUUID_RelCANC").Value})
        Assert.Equal(Drawing.Color.White, Grid.Rows(0).DefaultCellStyle.ForeColor)

        ' Either filter box lists its notes of any date, and checking one clears the other.
        Ctl(Of CheckBox)(Forma, "chkFactPendTimbrar").Checked = True
        Ctl(Of CheckBox)(Forma, "chk_Fact_SinAcuse").Checked = True
        Assert.False(Ctl(Of CheckBox)(Forma, "chkFactPendTimbrar").Checked)
        Assert.False(Ctl(Of DateTimePicker)(Forma, "DpFechaIni").Enabled)
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Sql = Consulta("Doc.CveTipoDocto = 'NCR_DEVEFEC'")
        Assert.Contains("AND Doc.sEstatus='CANCELADO'", Sql)
        Assert.DoesNotContain("Doc.Fecha >=", Sql)
    End Sub

    ''' <summary>Nota de Crédito Devolución en Efectivo, Nuevo: the customer from its lookup, the invoice
    ''' picked in frmSelCFDiaRelacionar, the subtotal typed gives IVA and total, the fiscal address is
    ''' shown, written on the customer and hidden; Aceptar saves the note by CLI_SP_InsertaNCR_DEVEFEC_Captura.
    ''' The tabs change only by the form's buttons.</summary>
    <Fact>
    Public Sub LaDevolucionEnEfectivoSeCapturaConSuFacturaYSuDomicilio()
        Servidor.Responder("CLI_SP_TraerDatosxClientexSucursal", Cliente())
        Servidor.Responder("CLI_TipoDoctos", Fila("Tipo,Descripcion", "FACTURA", "FACTURA"))
        ' The invoice as the picker lists it and as CargaFactura reads it.
        Servidor.Responder("CLI_EdoCta", Fila("Cve_documento,Fecha,FechaVence,DiasVencidos,Serie,SerieFiscal,Folio,Total,SaldoDocto,PorAplicar,CFDI_UUID,Concepto," &
                                              "NoCtaPago,c_FormaPago,c_Moneda,tcambio,id_sucursal,id_vendedor",
                                              "FAC0001", New Date(2025, 3, 1), New Date(2025, 4, 1), -3, "FAC", "A", "101", 580D, 580D, 0D, "FFFFFFFF-0000", "VENTA",
                                              "0123", "99", "MXN", "1", "MTY", "V01"))
        Servidor.ResponderSalida("CLI_SP_InsertaNCR_DEVEFEC_Captura", "@Movimiento", "NDE0007")
        Servidor.ResponderSalida("CLI_SP_InsertaNCR_DEVEFEC_Captura", "@iError", 0)
        Dim Forma = Abrir(Of torreVio.frmNotaCredDevEfec)("Nota de Crédito Devolución en Efectivo")
        Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").SelectedValue = "V01"
        Dim Pestanas = Ctl(Of TabControl)(Forma, "SSTab")
        Pestanas.SelectedIndex = 1
        Assert.Equal(0, Pestanas.SelectedIndex)
        Assert.Empty(Clic(Forma, "cmdNuevo"))
        Assert.Equal(1, Pestanas.SelectedIndex)
        TeclearYSalir(Forma, "TxtCliente", "C001")

        Assert.Empty(ElegirLaPrimeraFactura(Forma))
        Assert.Equal({"A", "101", "FFFFFFFF-0000", "0123"}, {"txtSerieFactura", "txtFolioFactura", "txtUUIDFact", "txtCtaBancaria"}.Select(Function(N) Ctl(Of TextBox)(Forma, N).Text))

        ' A subtotal typed at the IVA rate of 16, with no withholding picked.
        Dim Importe = Ctl(Of TextBox)(Forma, "txtImporte")
        Importe.Focus()
        Importe.Text = "500"
        Assert.Equal({"80.00", "580.00"}, {Ctl(Of TextBox)(Forma, "TxtImpIva").Text, Ctl(Of TextBox)(Forma, "txtTotal").Text})
        Ctl(Of TextBox)(Forma, "TxtConcepto").Text = "Devolucion en efectivo"

        Dim Domicilio = Ctl(Of GroupBox)(Forma, "gBoxDomicilio")
        Assert.Empty(Clic(Forma, "BtnDomicilioF"))
        Assert.True(Domicilio.Visible)
        Ctl(Of TextBox)(Forma, "txtDirCli").Text = "AV. NUEVA 5"
        Dim Pais = Ctl(Of ComboBox)(Forma, "CboPaisCli")
        Assert.StartsWith("MEX", Pais.Text)
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "btnActualizarDomicilioCliente"))
        Dim Cambio = Consulta("Update clientes")
        For Each Dato In {"@direccion='AV. NUEVA 5'", "@pais='" & Pais.Text & "'", "@cpostal='64000'", "@id_cliente='C001'"}
            Assert.Contains(Dato, Cambio)
        Next
        Assert.Empty(Clic(Forma, "btnCancelarDomicilio"))
        Assert.False(Domicilio.Visible)

        Servidor.Responder("CLI_EdoCta", Notas({"NDE0007", "CAPTURA", 580D}))
        Assert.Equal({"El Movimiento NDE0007   Ha Sido Dado De Alta Correctamente"}, Clic(Forma, "CmdAceptar"))
        Dim Alta = Lineas("RPC CLI_SP_InsertaNCR_DEVEFEC_Captura").Single()
        For Each Dato In {"@Param2='C001'", "@Param3='DEVOLUCION EN EFECTIVO'", "@Param4='V01'", "@Param8='500'", "@Param9='80.00'", "@Param10='580.00'",
                          "@Param14='0123'", "@Param23='AV. NUEVA 5'", "@Param28='MEX'", "@Param31='FAC0001'", "@Param32='01'", "@Retencion=0"}
            Assert.Contains(Dato, Alta)
        Next
        Assert.Equal(0, Pestanas.SelectedIndex)
        Assert.Equal("NDE0007", Ctl(Of DataGridView)(Forma, "Grid").Rows(0).Cells("ColCve_Documento").Value)
    End Sub

    ''' <summary>A cash-refund note whose withholding is typed as text that is no number: Aceptar
    ''' stops with a message, and the note never reaches the host.</summary>
    <Fact>
    Public Sub UnaDevolucionEnEfectivoConRetencionQueNoEsNumeroNoSeGuarda()
        Servidor.Responder("CLI_SP_TraerDatosxClientexSucursal", Cliente())
        Servidor.Responder("CLI_TipoDoctos", Fila("Tipo,Descripcion", "FACTURA", "FACTURA"))
        Servidor.Responder("CLI_EdoCta", Fila("Cve_documento,Fecha,FechaVence,DiasVencidos,Serie,SerieFiscal,Folio,Total,SaldoDocto,PorAplicar,CFDI_UUID,Concepto," &
                                              "NoCtaPago,c_FormaPago,c_Moneda,tcambio,id_sucursal,id_vendedor",
                                              "FAC0001", New Date(2025, 3, 1), New Date(2025, 4, 1), -3, "FAC", "A", "101", 580D, 580D, 0D, "FFFFFFFF-0000", "VENTA",
                                              "0123", "99", "MXN", "1", "MTY", "V01"))
        Dim Forma = Abrir(Of torreVio.frmNotaCredDevEfec)("Nota de Crédito Devolución en Efectivo")
        Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").SelectedValue = "V01"
        NuevoConCliente(Forma)
        Assert.Empty(ElegirLaPrimeraFactura(Forma))
        Dim Importe = Ctl(Of TextBox)(Forma, "txtImporte")
        Importe.Focus()
        Importe.Text = "500"
        Ctl(Of TextBox)(Forma, "TxtConcepto").Text = "Devolucion en efectivo"
        Forma.txtRetencion.Text = "diez" ' the box has no Name to be found by
        Servidor.LimpiarRegistro()
        Assert.Equal({"El Campo Retencion debe ser numerico"}, Clic(Forma, "CmdAceptar"))
        Assert.DoesNotContain(Servidor.Registro(), Function(L) L.Contains("CLI_SP_InsertaNCR_DEVEFEC_Captura"))
    End Sub

    ''' <summary>A stamped cash-refund note: XML saves its CFDI from SP_GetXML to the file chosen, and
    ''' Email a Contactos sends it, PDF and XML attached, to the contact picked through the local mail host.</summary>
    <Fact>
    Public Sub LaDevolucionEnEfectivoTimbradaSeGuardaEnXmlYSeEnviaALosContactos()
        torreVio.My.MyProject.Forms.MdiPrincipal.Close() ' the start reads the user's address
        Servidor.Responder("NombresUsuarioWeb", Tabla({"nombre", "email"}, {"ADMINISTRADOR", "admin@torrevio.local"}))
        Dim Filas = Notas({"NDE0005", "ACTUALIZAD", 580D})
        Filas.Rows(0)("cfdi_uuid") = "AAAAAAAA-1111-2222-3333-BBBBBBBBBBBB"
        Servidor.Responder("CLI_EdoCta", Filas)
        Dim Xml = "<cfdi:Comprobante xmlns:cfdi=""http://www.sat.gob.mx/cfd/4"" Total=""580.00""/>"
        Servidor.ResponderSalida("SP_GetXML", "@sXml", Xml)
        Servidor.ResponderSalida("SP_GetXML", "@iError", 0)
        Servidor.Responder("SP_ReporteCFDI_33_B", CfdiDeLaNota())
        Servidor.Responder("CLI_Contactos", Tabla({"Nombre", "Puesto", "Email"}, {"ANA PEREZ", "PAGOS", "pagos@acme.local"}))
        Dim Forma = Abrir(Of torreVio.frmNotaCredDevEfec)("Nota de Crédito Devolución en Efectivo")
        Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").SelectedValue = "V01"
        Assert.Empty(Clic(Forma, "cmdRefrescar"))

        Dim Archivo = IO.Path.Combine(IO.Path.GetTempPath(), "NDE0005." & Guid.NewGuid().ToString("N") & ".xml")
        Assert.Empty(Clic(Forma, "BtnXML", AlAbrirDialogo:=Sub(D) ElegirArchivo(D, Archivo)))
        Assert.Contains(Servidor.Registro(), Function(L) L.StartsWith("RPC SP_GetXML @sCve_Documento='NDE0005'"))
        Assert.Equal(Xml, IO.File.ReadAllText(Archivo))

        Using Buzon As New BuzonSmtp(26)
            Dim Mensajes = Clic(Forma, "cmdEnviarEmailContactos", DialogResult.Yes, Sub(D)
                                                                                      Dim Contactos = CType(D, torreVio.FrmSelContactos)
                                                                                      Contactos.Grid.Rows(0).Cells("ColSel").Value = True
                                                                                      Contactos.cmdAceptar.PerformClick()
                                                                                  End Sub)
            Assert.Equal({"Se enviara el correo a los suiguientes destinatarios: pagos@acme.local;"}, Mensajes)
            Dim Correo = Buzon.Recibidos.Single()
            Assert.Contains("pagos@acme.local", Correo.Para)
            Assert.Contains("From: admin@torrevio.local", Correo.Texto)
            Assert.Contains("PDF y XML de Nota CargoNDE0005.pdf", Correo.Texto)
            Assert.Contains("name=NDE0005.XML", Correo.Texto)
        End Using
    End Sub

    ''' <summary>Timbrar on a cash-refund note not yet stamped: GeneraXML_NCR_NCAv40 builds its CFDI of kind
    ''' E from its row of the account statement in the comprobantes folder (V4/empresa/año/mes/día), and
    ''' the sealing stops at Chilkat's licence check, whose message is shown.</summary>
    <Fact>
    Public Sub TimbrarLaDevolucionEnEfectivoArmaSuCfdiYChilkatNiegaElSello()
        Servidor.Responder("CLI_EdoCta", ConSuCfdi(Notas({"NDE0006", "ACTUALIZAD", 580D})))
        Dim Carpeta = IO.Path.Combine(IO.Path.GetTempPath(), "torreVio.NotasTests." & Guid.NewGuid().ToString("N"))
        Dim Forma = Abrir(Of torreVio.frmNotaCredDevEfec)("Nota de Crédito Devolución en Efectivo")
        torreVio.NetVariables.Glb_URL_COMPROBANTES = Carpeta
        Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").SelectedValue = "V01"
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Servidor.LimpiarRegistro()

        Dim Mensaje = Clic(Forma, "btnTimbrar").Single()
        Assert.StartsWith("Se encontraron los siguientes Errores:", Mensaje)
        Assert.Contains("Chilkat no está instalado", Mensaje)
        Assert.Contains(Servidor.Registro(), Function(L) L.Contains("From CLI_EdoCta F") AndAlso L.Contains("@Cve_Documento='NDE0006'"))
        Dim Doc = Xml.Linq.XDocument.Load(IO.Path.Combine(Carpeta, "V4", "1", "2025", "4", "1", "NDE0006.XML"))
        Dim Ns As Xml.Linq.XNamespace = "http://www.sat.gob.mx/cfd/4"
        Assert.Equal({"E", "580.00", "ACM990101XYZ"}, {Doc.Root.Attribute("TipoDeComprobante").Value, Doc.Root.Attribute("Total").Value, Doc.Root.Element(Ns + "Receptor").Attribute("Rfc").Value})
        Assert.Equal("80.00", Doc.Root.Element(Ns + "Impuestos").Attribute("TotalImpuestosTrasladados").Value)

        ' A related CFDI without its UUID is reported, and no CFDI is made without it.
        Servidor.Responder("Cli_CFDI_Relacionados", Fila("UUID_Rel,c_TipoRelacion,Num", "X", "01", 1))
        Mensaje = Clic(Forma, "btnTimbrar").Single()
        Assert.Contains("* CFDI Relacionado X sin UUID *", Mensaje)
        Assert.Empty(Errores)
    End Sub

    ''' <summary>Cancelar Timbre on a cash-refund note cancelled in the system: its stamp is cancelled, with
    ''' the reason the listing gives, at the PAC that HostCancelacionPAC names (the stand-in holding the
    ''' note as stamped), and the receipt is stored with the host (CLI_SP_SetInfo_FiscalBD).</summary>
    <Fact>
    Public Sub CancelarTimbreCancelaEnElPacElTimbreDeLaDevolucionCancelada()
        Const Uuid As String = "6F1C2A3B-4D5E-4F60-8172-93A4B5C6D7E8"
        Dim Pac As New PacService.ServicioPac() With {.Salida = IO.TextWriter.Null}
        Pac.Comprobantes.Agrega(New PacService.CfdiTimbrado With {.UUID = Uuid, .RfcEmisor = "EKU9003173C9", .RfcReceptor = "ACM990101XYZ", .Total = 348D})
        Pac.Iniciar()
        Dim Anterior = torreVio.My.MySettings.Default("HostCancelacionPAC")
        torreVio.My.MySettings.Default("HostCancelacionPAC") = "http://localhost:" & Pac.Puerto
        Try
            Dim Filas = Notas({"NDE0005", "CANCELADO", 348D})
            Filas.Rows(0)("cfdi_uuid") = Uuid : Filas.Rows(0)("c_ClaveCancelacion") = "02"
            Servidor.Responder("CLI_EdoCta", Filas)
            Servidor.Responder("DameEstatusCLI_EdoCta", Estatus("CANCELADO"))
            Servidor.ResponderSalida("CLI_SP_SetInfo_FiscalBD", "@iError", 0)
            Dim Forma = Abrir(Of torreVio.frmNotaCredDevEfec)("Nota de Crédito Devolución en Efectivo")
            ' The company's test CSD, its RFC (the PAC user), the PAC password and folders, as the start reads them.
            Dim Dir = IO.Path.Combine(IO.Path.GetTempPath(), "torreVio.NotasTests." & Guid.NewGuid().ToString("N"))
            Dim Csd = EscribeCsdDePrueba(IO.Path.Combine(Dir, "SAT", "1"), "12345678a")
            torreVio.NetVariables.GlbRUTA_ARCHIVOS_SAT = IO.Path.Combine(Dir, "SAT") : torreVio.NetVariables.Glb_URL_COMPROBANTES = IO.Path.Combine(Dir, "CFDI")
            torreVio.NetVariables.Glb_Archivo_cer = IO.Path.GetFileName(Csd.Cer) : torreVio.NetVariables.Glb_Archivo_key = IO.Path.GetFileName(Csd.Key)
            torreVio.NetVariables.Glb_pass_Key = "12345678a" : torreVio.NetVariables.Glb_Rfc_Empresa = "EKU9003173C9" : torreVio.NetVariables.Glb_pwd_PAC = "PWD"
            Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").SelectedValue = "V01"
            Assert.Empty(Clic(Forma, "cmdRefrescar"))
            Servidor.LimpiarRegistro()

            Assert.Equal({"Folio Fiscal cancelado Satisfactoriamente"}, Clic(Forma, "btnCancelaTimbre"))
            Dim Cancelado = Pac.Comprobantes.Busca(Uuid)
            Assert.Equal({"Cancelado", "02"}, {Cancelado.Estado, Cancelado.Motivo})
            Assert.Contains("@iOpc=2", LineasQueContienen("CLI_SP_SetInfo_FiscalBD").Single())
        Finally
            torreVio.My.MySettings.Default("HostCancelacionPAC") = Anterior
            Pac.Detener()
        End Try
    End Sub

    ''' <summary>Nota de Crédito Clientes Indirectos, Refrescar: the company's NCI notes of the seller, with
    ''' the invoice each credits and its CFDI version; "NC por anticipo" lists NCRXANTICIPO instead.</summary>
    <Fact>
    Public Sub RefrescarListaLasNotasDeClientesIndirectos()
        Dim Filas = Notas({"NCI0006", "ACTUALIZAD", 116D})
        Filas.Columns.Add("version_cfdi") : Filas.Rows(0)("version_cfdi") = "4.0"
        Servidor.Responder("CLI_EdoCta", Filas)
        Dim Forma = Abrir(Of torreVio.frmNotaCredito_Indirecta)("Nota de Crédito Clientes Indirectos")
        Ctl(Of ComboBox)(Forma, "CboVendedorConsulta").SelectedValue = "V01"
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Dim Sql = Consulta("Doc.TipoDoc = 'NCI'")
        Assert.Contains("Where Doc.Id_Empresa ='1' AND Doc.TipoDoc = 'NCI' And Doc.sEstatus       <> 'CAPTURA' And Doc.id_vendedor     = 'V01'", Sql)
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        Assert.Equal(1, Grid.Rows.Count)
        Assert.Equal({"NCI0006", "FAC0001", "116.00", "4.0"},
                     {Grid.Rows(0).Cells("ColCve_Documento").Value, Grid.Rows(0).Cells("Col_Factura").Value, Grid.Rows(0).Cells("ColTotal").Value, Grid.Rows(0).Cells("ColVerCFDI").Value})
        Assert.Contains("(1) Documentos Encontrados", Forma.Text)

        Ctl(Of CheckBox)(Forma, "chkNxA").Checked = True
        Servidor.LimpiarRegistro()
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Assert.DoesNotContain("'NCI'", Consulta("Doc.TipoDoc = 'NCRXANTICIPO'"))
    End Sub

    ''' <summary>Nota de Crédito Clientes Indirectos, Timbrar on a listed note not yet stamped: its CFDI is
    ''' built from its row of the account statement (GeneraXML_NCR_NCAv40), up to Chilkat's refusal.</summary>
    <Fact>
    Public Sub TimbrarLaNotaDeClienteIndirectoArmaSuCfdi()
        Dim Filas = ConSuCfdi(Notas({"NCI0007", "ACTUALIZAD", 580D}))
        Filas.Columns.Add("version_cfdi") : Filas.Rows(0)("version_cfdi") = "4.0"
        Servidor.Responder("CLI_EdoCta", Filas)
        Dim Forma = Abrir(Of torreVio.frmNotaCredito_Indirecta)("Nota de Crédito Clientes Indirectos")
        torreVio.NetVariables.Glb_URL_COMPROBANTES = IO.Path.Combine(IO.Path.GetTempPath(), "torreVio.NotasTests." & Guid.NewGuid().ToString("N"))
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Servidor.LimpiarRegistro()
        Assert.Contains("Chilkat no está instalado", Assert.Single(Clic(Forma, "btnTimbrar")))
        Assert.Contains(Servidor.Registro(), Function(L) L.Contains("From CLI_EdoCta F") AndAlso L.Contains("@Cve_Documento='NCI0007'"))
    End Sub

    ''' <summary>Nota de Cargo, Modificar: the note in capture opens with its rate (as the query types
    ''' it, a decimal), a new amount typed gives its 16 % IVA, and CLI_SP_ModificaNCA_Captura gets the
    ''' amounts and the rate.</summary>
    <Fact>
    Public Sub ModificarLaNotaDeCargoConservaSuIva()
        Dim Forma = NotaDeCargoPorAutorizar()
        Servidor.Responder("Doc.CveTipoDocto ='NCARGO'", Fila("Fecha,id_sucursal,cve_documento,Folio,Serie,Concepto,Id_Cliente,Rfc,NombreCliente,Direccion,Ciudad,entrecalles,Colonia,edo," &
                                                            "c_Pais,CPostal,c_MetodoPago,c_UsoCFDI,c_FormaPago,c_Moneda,importe,iva,Total,tcambio,c_tipoFactor,c_Tasa,c_Impuesto," &
                                                            "id_vendedor,version_cfdi,saldoactual,saldoNormal,saldoVencido,saldoafavor",
                                                            New Date(2025, 3, 1), "MTY", "NCA0001", 1, "NCA", "INTERESES MORATORIOS", "C001", "ACM990101XYZ", "ACME SA", "AV. UNO 1", "MONTERREY", "", "CENTRO", "NUEVO LEON",
                                                            "MEX", "64000", "PUE", "G02", "99", "MXN", 500D, 80D, 580D, 1D, "Tasa", 0.16D, "002",
                                                            "V01", "4.0", 0D, 0D, 0D, 0D))
        Servidor.ResponderSalida("CLI_SP_ModificaNCA_Captura", "@iError", 0)
        Assert.Empty(Clic(Forma, "cmdModificar"))
        Assert.Equal("16", Ctl(Of ComboBox)(Forma, "CboTasaImpArt").Text)
        Dim Importe = Ctl(Of TextBox)(Forma, "txtImporte")
        Importe.Focus()
        Importe.Text = "1200"
        Assert.Equal({"192.00", "1,392.00"}, {Ctl(Of TextBox)(Forma, "TxtImpIva").Text, Ctl(Of TextBox)(Forma, "txtTotal").Text})
        Assert.Contains("El Documento  NCA0001  se ha modificado satisfactoriamente", Clic(Forma, "CmdAceptar", DialogResult.Yes))
        Dim Cambio = Lineas("RPC CLI_SP_ModificaNCA_Captura").Single()
        For Each Dato In {"@Param2='1200'", "@Param3='192.00'", "@Param4='1,392.00'", "@Param9='0.160000'", "@Param18='MEX'", "@Param21='NCA0001'"}
            Assert.Contains(Dato, Cambio)
        Next
    End Sub

    ''' <summary>Cancelar of an updated charge note asks for its cancellation in FrmCliSolicitaCancelacion:
    ''' the request is filed for the supervisor picked and mailed to him, with no other box.</summary>
    <Fact>
    Public Sub LaSolicitudDeCancelacionDeLaNotaDeCargoSeEnviaPorCorreo()
        Servidor.Responder("CLI_EdoCta", Notas({"NCA0001", "ACTUALIZAD", 580D}))
        Servidor.Responder("DameEstatusCLI_EdoCta", Fila("sEstatus,CveTipoDocto,Autorizado,Accion", "ACTUALIZAD", "NCARGO", "SI", ""))
        Servidor.ResponderSalida("ExisteCliSolicitudAutorizacion", "@iExiste", 0)
        Servidor.Responder("CargaUsuarios", Fila("Valor,Descripcion", "ADMIN", "ADMINISTRADOR"))
        Servidor.Responder("CargaSupervisoresconPermiso", Fila("Valor,Descripcion", "CTRL", "MARIA CONTROL"))
        Servidor.Responder("c_MotivosCancelacion", Fila("Clave,Descripcion", "02", "02 - Comprobante emitido con errores sin relación"))
        Servidor.Responder("CLI_SPR_Cbo_RazonCancelacionDoctoVtas", Fila("Valor,Descripcion", "3", "ERROR EN DATOS DEL CLIENTE"))
        Servidor.ResponderSalida("CLI_SP_InsertaCliHistorialAutorizaciones", "@Id_Autorizacion", 58)
        Servidor.ResponderSalida("TraerCorreo", "@Correo", "control@localhost")
        Dim Forma = Abrir(Of torreVio.frmNotaCargo)("Nota de Cargo")
        Assert.Empty(Clic(Forma, "cmdRefrescar"))
        Using Buzon As New BuzonSmtp(26)
            Dim Mensajes = Clic(Forma, "cmdEliminar", DialogResult.OK, Luego(Sub(F)
                                                                                 Dim Dialogo = CType(F, torreVio.FrmCliSolicitaCancelacion)
                                                                                 Dialogo.txtMensaje.Text = "RFC equivocado"
                                                                                 Pulsar(Dialogo, "cmdSend")
                                                                             End Sub))
            Esperar(Function() Buzon.Recibidos.Count > 0)
            SinFallos()
            Assert.Equal({"La Solicitud de Autorizacion  se ha registrado Correctamente", "El Mail Se Envio Correctamente a : MARIA CONTROL", "Autorizacion Enviada Correctamente"}, Mensajes)
            Assert.Contains("control@localhost", Assert.Single(Buzon.Recibidos).Para)
        End Using
        Assert.Contains(Servidor.Registro(), Function(L) L.StartsWith("RPC CLI_SP_InsertaCliHistorialAutorizaciones") AndAlso L.Contains("@Movimiento='NCA0001'") AndAlso L.Contains("@Mensaje='RFC equivocado'") AndAlso L.Contains("@Id_Autoriza='CTRL'"))
    End Sub
End Class
