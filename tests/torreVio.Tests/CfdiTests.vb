Imports System.IO
Imports System.Security.Cryptography
Imports System.Xml.Linq

''' <summary>CFDI 4.0: the document that CFDI_x4 builds, its cadena original from the shipped XSLT,
''' the sealing that the Chilkat licence check refuses here, the stamp of the PAC stand-in reached
''' through the code's test mode, and frmMsgEstatusCFDI reporting a UUID's status.</summary>
<Collection("Ventanas")>
Public Class CfdiTests

    Private Shared ReadOnly NsCfdi As XNamespace = "http://www.sat.gob.mx/cfd/4"
    Private Shared ReadOnly NsTfd As XNamespace = "http://www.sat.gob.mx/TimbreFiscalDigital"
    Private Const RfcEmisor As String = "EKU9003173C9"
    Private Const RfcReceptor As String = "XAXX010101000"

    ''' <summary>The PAC and SAT stand-in, started once in process; the settings point at it.</summary>
    Private Shared ReadOnly Pac As PacService.ServicioPac = IniciaPac()

    Private Shared Function IniciaPac() As PacService.ServicioPac
        Dim S As New PacService.ServicioPac(0) With {.Salida = TextWriter.Null}
        S.Iniciar()
        torreVio.My.MySettings.Default("HostPruebasPAC") = "http://localhost:" & S.Puerto
        torreVio.My.MySettings.Default("UrlConsultaCFDI_SAT") = "http://localhost:" & S.Puerto & "/ConsultaCFDIService.svc"
        Return S
    End Function

    Private Shared Function Carpeta() As String
        Dim C = Path.Combine(Path.GetTempPath(), "torreVio.CfdiTests." & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(C)
        Return C
    End Function

    ''' <summary>An invoice of two lines with IVA 16 %, typed as a form's data would give it.</summary>
    Private Shared Function Factura() As torreVio.CFDI_x4
        Dim C As New torreVio.CFDI_x4
        C.Comprobante("A", "123", Date.Now, "01", 300, 348, "I", "PUE", "26015", "01", 0, "", 0, "MXN", "")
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
        Assert.Contains("|01010101|ART-2|2|H87|PZA|Tuerca|100.00|200.00|02|", Cadena)
        Assert.EndsWith("||", Cadena.Trim())
    End Sub

    ''' <summary>A document stamped by the stand-in through the code's test mode (TimbrarXmlv40 with
    ''' Pruebas, whose host the setting HostPruebasPAC gives) is reported Vigente by
    ''' frmMsgEstatusCFDI, which stores that status; an unknown UUID is reported as not found and
    ''' stores nothing.</summary>
    <Fact>
    Public Sub ElEstatusDeUnUuidTimbradoSeConsultaYElDeUnoDesconocidoNo()
        Dim Dir = Carpeta()
        Dim Csd = EscribeCsdDePrueba(Dir, "12345678a")
        Dim Ruta = Path.Combine(Dir, "F124.XML")
        Factura().CreaFacturaXML(Ruta, Csd.Key, "12345678a", Csd.Cer, "", "", "", "")
        ' Chilkat cannot seal here: the test seals the document itself with its test CSD, so the
        ' stand-in has a sealed document to stamp.
        Dim Doc = XDocument.Load(Ruta)
        Doc.Root.SetAttributeValue("NoCertificado", "30001000000500003416")
        Doc.Root.SetAttributeValue("Certificado", Convert.ToBase64String(File.ReadAllBytes(Csd.Cer)))
        Dim Cadena = New torreVio.CFDI_x4().GetCadenaOriginal(Doc, Xslt())
        Using Rsa As New RSACryptoServiceProvider()
            Rsa.FromXmlString(New torreVio.CFDI_x4().DevuelveLlavePrivadaBaseXML(Csd.Key, "12345678a"))
            Doc.Root.SetAttributeValue("Sello", Convert.ToBase64String(Rsa.SignData(System.Text.Encoding.UTF8.GetBytes(Cadena), "SHA256")))
        End Using
        Doc.Save(Ruta)

        Dim Timbre As String
        Using A As New Avisos(DialogResult.OK)
            Timbre = torreVio.CfdiTimbrar.TimbrarXmlv40(True, Ruta)
            Assert.StartsWith("Se Genero el Timbre Correctamente", A.Mensajes.Single())
        End Using
        Dim Uuid = XElement.Parse(Timbre).Attribute("UUID").Value
        Assert.Equal(Uuid, XDocument.Load(Ruta).Descendants(NsTfd + "TimbreFiscalDigital").Single().Attribute("UUID").Value)

        Anfitrion.Servidor.LimpiarRegistro()
        Using Forma As New torreVio.FrmMsgEstatusCFDI
            Forma.txtMovimiento.Text = "F124C1" : Forma.txtUUID.Text = Uuid
            Forma.txtRFC_E.Text = RfcEmisor : Forma.txtRFC_R.Text = RfcReceptor : Forma.txtTotal.Text = "348"
            Forma.Show()
            Assert.Equal("Vigente", Forma.txtEstado.Text)
            Assert.Equal("Cancelable sin aceptación", Forma.txtEsCancelable.Text)
            Assert.StartsWith("S - Comprobante obtenido", Forma.lblMsgWSDL.Text)
        End Using
        Dim Guardado = Anfitrion.Servidor.Registro().Single(Function(L) L.Contains("Update CLI_EdoCta"))
        Assert.Contains("@sat_Estado=Vigente", Guardado)
        Assert.Contains("@Cve_Documento=F124C1", Guardado)

        Anfitrion.Servidor.LimpiarRegistro()
        Using Forma As New torreVio.FrmMsgEstatusCFDI
            Forma.txtMovimiento.Text = "F999C1" : Forma.txtUUID.Text = Guid.NewGuid().ToString().ToUpperInvariant()
            Forma.txtRFC_E.Text = RfcEmisor : Forma.txtRFC_R.Text = RfcReceptor : Forma.txtTotal.Text = "348"
            Forma.Show()
            Assert.Equal("--------------", Forma.txtEstado.Text)
            Assert.Equal("No se pudo recuperar la informacion ... ", Forma.lblMsgWSDL.Text)
        End Using
        Assert.DoesNotContain(Anfitrion.Servidor.Registro(), Function(L) L.Contains("Update CLI_EdoCta"))
    End Sub

End Class
