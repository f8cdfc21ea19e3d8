Imports System.IO
Imports System.Xml.Linq

''' <summary>CFDI 4.0: the document that CFDI_x4 builds, its cadena original from the shipped XSLT,
''' the sealing that the Chilkat licence check refuses here, and frmMsgEstatusCFDI reporting a
''' UUID's status from the SAT stand-in.</summary>
<Collection("Ventanas")>
Public Class CfdiTests

    Private Shared ReadOnly NsCfdi As XNamespace = "http://www.sat.gob.mx/cfd/4"
    Private Const RfcEmisor As String = "EKU9003173C9"
    Private Const RfcReceptor As String = "XAXX010101000"

    ''' <summary>The PAC and SAT stand-in, started once in process; the settings point at it.</summary>
    Private Shared ReadOnly Pac As PacService.ServicioPac = IniciaPac()

    ''' <summary>A CFDI that the PAC stand-in holds as stamped: the host's data, handed to it in its file.</summary>
    Private Const UuidTimbrado As String = "6F1C2A3B-4D5E-4F60-8172-93A4B5C6D7E8"

    Private Shared Function IniciaPac() As PacService.ServicioPac
        Dim Archivo = Path.Combine(Carpeta(), "pac.xml")
        File.WriteAllText(Archivo, New XElement("PacService", New XAttribute("Saldo", 10),
            New XElement("Cfdi", New XAttribute("UUID", UuidTimbrado), New XAttribute("RfcEmisor", RfcEmisor),
                New XAttribute("RfcReceptor", RfcReceptor), New XAttribute("Total", "348"), New XAttribute("Serie", "A"),
                New XAttribute("Folio", "124"), New XAttribute("Sello", ""), New XAttribute("FechaTimbrado", "2026-12-14T10:00:00"),
                New XAttribute("Estado", "Vigente"), New XAttribute("FechaCancelacion", ""), New XAttribute("Motivo", ""),
                New XAttribute("UUIDRelacionado", ""), New XAttribute("Relacionados", ""),
                New XElement("XmlTimbrado", ""), New XElement("Timbre", ""), New XElement("Acuse", ""))).ToString())
        Dim S As New PacService.ServicioPac(0, Archivo) With {.Salida = TextWriter.Null}
        S.Iniciar()
        torreVio.My.MySettings.Default("UrlConsultaCFDI_SAT") = "http://localhost:" & S.Puerto & "/ConsultaCFDIService.svc"
        Return S
    End Function

    Private Shared Function Carpeta() As String
        Dim C = Path.Combine(Path.GetTempPath(), "torreVio.CfdiTests." & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(C)
        Return C
    End Function

    ''' <summary>An invoice of two lines with IVA 16 %, typed as a form's data would give it; the
    ''' date as the code gives it (FormatDateTime of now, to the second).</summary>
    Private Shared Function Factura() As torreVio.CFDI_x4
        Dim C As New torreVio.CFDI_x4
        C.Comprobante("A", "123", CDate(FormatDateTime(Date.Now, DateFormat.GeneralDate)), "01", 300, 348, "I", "PUE", "26015", "01", 0, "", 0, "MXN", "")
        C.AgregaEmisor(RfcEmisor, "ESCUELA KEMPER URGATE", "601", "")
        C.AgregaReceptor("G03", RfcReceptor, "PUBLICO EN GENERAL", "26015", "616", "", "")
        C.AgregaImpuestoTrasladoDelProducto("002", 100, 16, 0.16, "Tasa")
        C.AgregaConcepto("01010101", 1, "H87", "PZA", "Tornillo", 100, 100, "02", "ART-1", 0)
        C.AgregaImpuestoTrasladoDelProducto("002", 200, 32, 0.16, "Tasa")
        C.AgregaConcepto("01010101", 2, "H87", "PZA", "Tuerca", 100, 200, "02", "ART-2", 0)
        C.AgregaImpuestoTraslado("002", 300, 48, "0.160000", "Tasa", 2)
        C.AgregaLeyenda("CFF", "Articulo 29-A Fraccion IX", "Este CFDI ampara operaciones existentes, verdaderas o actos juridicos reales.")
        C.AgregaDatosLeyendaFiscal()
        Return C
    End Function

    Private Shared Function Xslt() As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SAT", "XSLT40", "cadenaoriginal_4_0.xslt")
    End Function

    ''' <summary>CFDI_x4 writes the document from the SAT classes; its cadena original comes from
    ''' the shipped XSLT; the sealing stops at Chilkat, whose licence check refuses, and its message
    ''' comes back while the file stays without a seal.</summary>
    <Fact>
    Public Sub ElComprobanteSeEscribeYSuCadenaSaleDelXsltPeroChilkatNiegaElSello()
        Dim Dir = Carpeta()
        Dim Csd = EscribeCsdDePrueba(Dir, "12345678a")
        Dim Ruta = Path.Combine(Dir, "F123.XML")
        Dim Errores As String = ""

        Dim Sellado = Factura().CreaFacturaXML(Ruta, Csd.Key, "12345678a", Csd.Cer, Errores, "", "", "")

        Assert.False(Sellado)
        Assert.Contains("Chilkat no está instalado", Errores)
        Dim Doc = XDocument.Load(Ruta)
        Assert.Equal(NsCfdi + "Comprobante", Doc.Root.Name)
        Assert.Equal("4.0", Doc.Root.Attribute("Version").Value)
        Assert.Equal("", If(Doc.Root.Attribute("Sello")?.Value, ""))
        Assert.Equal(RfcEmisor, Doc.Root.Element(NsCfdi + "Emisor").Attribute("Rfc").Value)
        Assert.Equal(2, Doc.Root.Element(NsCfdi + "Conceptos").Elements().Count())
        Assert.Equal("48.00", Doc.Root.Element(NsCfdi + "Impuestos").Attribute("TotalImpuestosTrasladados").Value)

        Dim Cadena = New torreVio.CFDI_x4().GetCadenaOriginal(Doc, Xslt())
        Assert.StartsWith("||4.0|A|123|", Cadena)
        Assert.Contains("|" & RfcEmisor & "|ESCUELA KEMPER URGATE|601|" & RfcReceptor & "|", Cadena)
        Assert.Contains("|01010101|ART-2|2|H87|PZA|Tuerca|100|200|02|200|002|Tasa|0.160000|32|", Cadena)
        Assert.EndsWith("||", Cadena.Trim())
    End Sub

    ''' <summary>frmMsgEstatusCFDI reports Vigente for a UUID that the stand-in holds as stamped, and
    ''' stores that status; an unknown UUID is reported as not found and stores nothing.</summary>
    <Fact>
    Public Sub ElEstatusDeUnUuidTimbradoSeConsultaYElDeUnoDesconocidoNo()
        Dim Uuid = UuidTimbrado
        Assert.NotNull(Pac)

        ' The program's start opens its database connection, where the form stores the status.
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Anfitrion.Servidor.LimpiarRegistro()
        Principal.Show()
        Using Forma As New torreVio.FrmMsgEstatusCFDI
            Forma.txtMovimiento.Text = "F124C1" : Forma.txtUUID.Text = Uuid
            Forma.txtRFC_E.Text = RfcEmisor : Forma.txtRFC_R.Text = RfcReceptor : Forma.txtTotal.Text = "348"
            Forma.Show()
            Assert.Equal("Vigente", Forma.txtEstado.Text)
            Assert.Equal("Cancelable sin aceptación", Forma.txtEsCancelable.Text)
            Assert.StartsWith("S - Comprobante obtenido", Forma.lblMsgWSDL.Text)
        End Using
        Dim Guardado = Anfitrion.Servidor.Registro().Single(Function(L) L.Contains("Update CLI_EdoCta"))
        Assert.Contains("@sat_Estado='Vigente'", Guardado)
        Assert.Contains("@Cve_Documento='F124C1'", Guardado)

        Anfitrion.Servidor.LimpiarRegistro()
        Using Forma As New torreVio.FrmMsgEstatusCFDI
            Forma.txtMovimiento.Text = "F999C1" : Forma.txtUUID.Text = Guid.NewGuid().ToString().ToUpperInvariant()
            Forma.txtRFC_E.Text = RfcEmisor : Forma.txtRFC_R.Text = RfcReceptor : Forma.txtTotal.Text = "348"
            Forma.Show()
            Assert.Equal("--------------", Forma.txtEstado.Text)
            Assert.Equal("No se pudo recuperar la informacion ... ", Forma.lblMsgWSDL.Text)
        End Using
        Assert.DoesNotContain(Anfitrion.Servidor.Registro(), Function(L) L.Contains("Update CLI_EdoCta"))
        Principal.Close()
    End Sub

    Private Shared Function Tabla(Columnas As String, ParamArray Filas()() As Object) As DataTable
        Dim T As New DataTable
        For Each C In Columnas.Split(","c)
            T.Columns.Add(C.Trim(), GetType(Object))
        Next
        For Each F In Filas
            T.Rows.Add(F)
        Next
        Return T
    End Function

    ''' <summary>GeneraXML_Factura_v40 makes the invoice of a sale from its row of the account
    ''' statement (key: sale and client) and its FacturasDet lines; CFDI_x4 writes it and the
    ''' sealing is refused by Chilkat, whose message is shown. A header whose subtotal the lines do
    ''' not add up to is refused before any XML is written.</summary>
    <Fact>
    Public Sub LaFacturaDeUnaVentaSeArmaDeSuCuentaYSusArticulosYChilkatNiegaElSello()
        Dim Dir = Carpeta()
        Dim Csd = EscribeCsdDePrueba(Path.Combine(Dir, "SAT", torreVio.NetVariables.Glb_Id_Empresa.ToString().Trim()), "12345678a")
        torreVio.NetVariables.Glb_URL_COMPROBANTES = Path.Combine(Dir, "CFDI")
        torreVio.NetVariables.GlbRUTA_ARCHIVOS_SAT = Path.Combine(Dir, "SAT")
        torreVio.NetVariables.Glb_Archivo_cer = Path.GetFileName(Csd.Cer)
        torreVio.NetVariables.Glb_Archivo_key = Path.GetFileName(Csd.Key)
        torreVio.NetVariables.Glb_pass_Key = "12345678a"
        Dim Encabezado = "Cve_Documento,c_TipoDeComprobante,folio,fecha,c_FormaPago,c_MetodoPago,subtotal,total,c_LugarDeExpedicion,c_RegimenFiscal,SerieFiscal,tcambio,c_Moneda,RFC_E,Nombre_E,RFC_R,Nombre_R,c_RegimenFiscal_R,c_UsoCFDI,c_CPostal_R,anio,mes,dia"
        Dim Lineas = Tabla("articulo,concepto,unidadvta,cantidad,precioventa,importe,descuento,impuesto,impretencion,c_ClaveUnidad,c_ClaveProdServ,c_Impuesto,c_TipoFactor,c_Tasa,c_ImpuestoR,c_TipoFactorR,c_TasaR",
            New Object() {"ART-1", "Tornillo", "PZA", 1D, 100D, 100D, 0D, 16D, 0D, "H87", "31161500", "002", "Tasa", 0.16D, "X", "X", 0D},
            New Object() {"ART-2", "Tuerca", "PZA", 2D, 100D, 200D, 0D, 32D, 0D, "H87", "31161700", "002", "Tasa", 0.16D, "X", "X", 0D})
        Try
            Anfitrion.Servidor.Responder("FacturasDet", Lineas)
            Anfitrion.Servidor.Responder("CLI_EdoCta", Tabla(Encabezado,
                New Object() {"V100C7", "I", "100", Date.Today, "03", "PUE", 300D, 348D, "26015", "601", "A", 1D, "MXN", RfcEmisor, "ESCUELA KEMPER URGATE", RfcReceptor, "PUBLICO EN GENERAL", "616", "G03", "26015", 2026, 12, 14}))
            Anfitrion.Servidor.LimpiarRegistro()
            Using A As New Avisos(DialogResult.OK)
                Assert.False(torreVio.CfdiTimbrar.GeneraXML_Factura_v40("V100", "C7", False))
                Assert.StartsWith("Se encontraron los siguientes Errores:", A.Mensajes.Single())
                Assert.Contains("Chilkat no está instalado", A.Mensajes.Single())
            End Using
            Dim Registro = Anfitrion.Servidor.Registro()
            Assert.Contains(Registro, Function(L) L.Contains("From CLI_EdoCta") AndAlso L.Contains("@Cve_Documento='V100C7'"))
            Assert.Contains(Registro, Function(L) L.Contains("from FacturasDet") AndAlso L.Contains("@Movimiento='V100'"))
            Dim Doc = XDocument.Load(Path.Combine(Dir, "CFDI", "V4", torreVio.NetVariables.Glb_Id_Empresa, "2026", "12", "14", "V100C7.XML"))
            Assert.Equal("A", Doc.Root.Attribute("Serie").Value)
            Assert.Equal("348.00", Doc.Root.Attribute("Total").Value)
            Assert.Equal(RfcReceptor, Doc.Root.Element(NsCfdi + "Receptor").Attribute("Rfc").Value)
            Assert.Equal({"31161500", "31161700"}, Doc.Root.Element(NsCfdi + "Conceptos").Elements().Select(Function(C) C.Attribute("ClaveProdServ").Value))
            Assert.Equal("48.00", Doc.Root.Element(NsCfdi + "Impuestos").Attribute("TotalImpuestosTrasladados").Value)

            Anfitrion.Servidor.Responder("CLI_EdoCta", Tabla(Encabezado,
                New Object() {"V101C7", "I", "101", Date.Today, "03", "PUE", 250D, 290D, "26015", "601", "A", 1D, "MXN", RfcEmisor, "ESCUELA KEMPER URGATE", RfcReceptor, "PUBLICO EN GENERAL", "616", "G03", "26015", 2026, 12, 14}))
            Using A As New Avisos(DialogResult.OK)
                Assert.False(torreVio.CfdiTimbrar.GeneraXML_Factura_v40("V101", "C7", False))
                Assert.Contains("El detalle por articulo suma 300.00 y el documento tiene subtotal 250.00", A.Mensajes.Single())
            End Using
            Assert.Empty(Directory.GetFiles(Path.Combine(Dir, "CFDI"), "V101C7.XML", SearchOption.AllDirectories))
        Finally
            Anfitrion.Servidor.Responder("FacturasDet")
            Anfitrion.Servidor.Responder("CLI_EdoCta")
        End Try
    End Sub

End Class
