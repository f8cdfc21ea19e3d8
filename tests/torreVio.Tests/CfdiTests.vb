Imports System.IO
Imports System.Text
Imports System.Xml.Linq
Imports Org.BouncyCastle.Security

''' <summary>CFDI 4.0: the document that CFDI_x4 builds, its cadena original from the shipped XSLT,
''' the sealing that the Chilkat licence check refuses here, and behind it the stamping, saving,
''' cancelling and status of a sealed invoice at the PAC and SAT stand-in.</summary>
<Collection("Ventanas")>
Public Class CfdiTests

    Private Shared ReadOnly NsCfdi As XNamespace = "http://www.sat.gob.mx/cfd/4"
    Private Const RfcEmisor As String = "EKU9003173C9"
    Private Const RfcReceptor As String = "XAXX010101000"

    ''' <summary>The PAC and SAT stand-in, started once in process; the settings point at it.</summary>
    Private Shared ReadOnly Pac As PacService.ServicioPac = IniciaPac()

    Private Shared Function IniciaPac() As PacService.ServicioPac
        Dim S As New PacService.ServicioPac(0) With {.Salida = TextWriter.Null}
        S.Iniciar()
        Dim Host = "http://localhost:" & S.Puerto
        torreVio.My.MySettings.Default("UrlConsultaCFDI_SAT") = Host & "/ConsultaCFDIService.svc"
        torreVio.My.MySettings.Default("HostTimbradoPAC") = Host
        torreVio.My.MySettings.Default("HostCancelacionPAC") = Host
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

    ''' <summary>The row of the sale (V100, V101...) of client C7 that CLI_EdoCta gives.</summary>
    Private Shared Function Cuenta(Venta As String, Subtotal As Decimal, Total As Decimal) As DataTable
        Return Tabla("Cve_Documento,c_TipoDeComprobante,folio,fecha,c_FormaPago,c_MetodoPago,subtotal,total,c_LugarDeExpedicion,c_RegimenFiscal,SerieFiscal,tcambio,c_Moneda,RFC_E,Nombre_E,RFC_R,Nombre_R,c_RegimenFiscal_R,c_UsoCFDI,c_CPostal_R,anio,mes,dia",
            New Object() {Venta & "C7", "I", Venta.Substring(1), Date.Today, "03", "PUE", Subtotal, Total, "26015", "601", "A", 1D, "MXN", RfcEmisor, "ESCUELA KEMPER URGATE", RfcReceptor, "PUBLICO EN GENERAL", "616", "G03", "26015", 2026, 12, 14})
    End Function

    ''' <summary>The company's test CSD in Dir/SAT/<empresa> and its comprobantes in Dir/CFDI, as
    ''' the settings give them, and the host's sale V100 of client C7: its account row and two
    ''' FacturasDet lines with IVA 16 %.</summary>
    Private Shared Function Venta(Dir As String) As (Cer As String, Key As String)
        Anfitrion.Servidor.Responder("FacturasDet", Tabla("articulo,concepto,unidadvta,cantidad,precioventa,importe,descuento,impuesto,impretencion,c_ClaveUnidad,c_ClaveProdServ,c_Impuesto,c_TipoFactor,c_Tasa,c_ImpuestoR,c_TipoFactorR,c_TasaR",
            New Object() {"ART-1", "Tornillo", "PZA", 1D, 100D, 100D, 0D, 16D, 0D, "H87", "31161500", "002", "Tasa", 0.16D, "X", "X", 0D},
            New Object() {"ART-2", "Tuerca", "PZA", 2D, 100D, 200D, 0D, 32D, 0D, "H87", "31161700", "002", "Tasa", 0.16D, "X", "X", 0D}))
        Anfitrion.Servidor.Responder("CLI_EdoCta", Cuenta("V100", 300D, 348D))
        torreVio.My.MyProject.Forms.MdiPrincipal.Show() ' the program's start opens the database connection
        Dim Csd = EscribeCsdDePrueba(Path.Combine(Dir, "SAT", torreVio.NetVariables.Glb_Id_Empresa.ToString().Trim()), "12345678a")
        torreVio.NetVariables.Glb_URL_COMPROBANTES = Path.Combine(Dir, "CFDI")
        torreVio.NetVariables.GlbRUTA_ARCHIVOS_SAT = Path.Combine(Dir, "SAT")
        torreVio.NetVariables.Glb_Archivo_cer = Path.GetFileName(Csd.Cer)
        torreVio.NetVariables.Glb_Archivo_key = Path.GetFileName(Csd.Key)
        torreVio.NetVariables.Glb_pass_Key = "12345678a"
        Return Csd
    End Function

    ''' <summary>GeneraXML_Factura_v40 makes the invoice of a sale from its row of the account
    ''' statement (key: sale and client) and its FacturasDet lines; CFDI_x4 writes it and the
    ''' sealing is refused by Chilkat, whose message is shown. A header whose subtotal the lines do
    ''' not add up to is refused before any XML is written.</summary>
    <Fact>
    Public Sub LaFacturaDeUnaVentaSeArmaDeSuCuentaYSusArticulosYChilkatNiegaElSello()
        Dim Dir = Carpeta()
        Try
            Venta(Dir)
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

            Anfitrion.Servidor.Responder("CLI_EdoCta", Cuenta("V101", 250D, 290D))
            Using A As New Avisos(DialogResult.OK)
                Assert.False(torreVio.CfdiTimbrar.GeneraXML_Factura_v40("V101", "C7", False))
                Assert.Contains("El detalle por articulo suma 300.00 y el documento tiene subtotal 250.00", A.Mensajes.Single())
            End Using
            Assert.Empty(Directory.GetFiles(Path.Combine(Dir, "CFDI"), "V101C7.XML", SearchOption.AllDirectories))
        Finally
            Anfitrion.Servidor.Responder("FacturasDet")
            Anfitrion.Servidor.Responder("CLI_EdoCta")
            torreVio.My.MyProject.Forms.MdiPrincipal.Close()
        End Try
    End Sub

    ''' <summary>Seals the CFDI at Ruta with the test CSD where the licensed Chilkat component would
    ''' (CFDI_x4.SellarXML): its certificate's number and text, and as Sello the SHA-256 RSA
    ''' signature of the cadena original that the program makes of it; returns the seal.</summary>
    Private Shared Function Sella(Ruta As String, Csd As (Cer As String, Key As String)) As String
        Dim Doc = XDocument.Load(Ruta)
        Doc.Root.SetAttributeValue("NoCertificado", "30001000000500003416")
        Doc.Root.SetAttributeValue("Certificado", Convert.ToBase64String(File.ReadAllBytes(Csd.Cer)))
        Dim Cadena = Encoding.UTF8.GetBytes(New torreVio.CFDI_x4().GetCadenaOriginal(Doc, Xslt()))
        Dim Firma = SignerUtilities.GetSigner("SHA256WITHRSA")
        Firma.Init(True, PrivateKeyFactory.DecryptKey("12345678a".ToCharArray(), File.ReadAllBytes(Csd.Key)))
        Firma.BlockUpdate(Cadena, 0, Cadena.Length)
        Dim Sello = Convert.ToBase64String(Firma.GenerateSignature())
        Doc.Root.SetAttributeValue("Sello", Sello)
        Doc.Save(Ruta)
        Return Sello
    End Function

    ''' <summary>frmMsgEstatusCFDI of the invoice V100C7, filled as the invoices' Cancelar Timbre
    ''' fills it from the chosen row (motive 02), and shown.</summary>
    Private Shared Function Estatus(Uuid As String) As torreVio.FrmMsgEstatusCFDI
        Dim Forma As New torreVio.FrmMsgEstatusCFDI
        Forma.txtMovimiento.Text = "V100C7" : Forma.txtUUID.Text = Uuid : Forma.txtTipoCFDI.Text = "I"
        Forma.txtRFC_E.Text = RfcEmisor : Forma.txtRFC_R.Text = RfcReceptor : Forma.txtTotal.Text = "348"
        Forma.txtsys_EsCancelable.Text = "CANCELABLE" : Forma.txtsys_CveMotivoCanc.Text = "02"
        Forma.Show()
        Return Forma
    End Function

    ''' <summary>Behind the licence check: the invoice that GeneraXML_Factura_v40 builds for a sale,
    ''' sealed with the test CSD where Chilkat would, is stamped by TimbrarXmlv40(False, ...) at the
    ''' PAC that HostTimbradoPAC names and comes back with its TimbreFiscalDigital; the invoice's
    ''' save step (GuardarInfoCFDI) stores its UUID with the host; frmMsgEstatusCFDI reports it
    ''' Vigente, and its Cancelar cancels it through CancelacionFiscalV4(False, ...) at
    ''' HostCancelacionPAC, which stores the receipt and the status; the form then reports Cancelado.</summary>
    <Fact>
    Public Sub LaFacturaSelladaSeTimbraSeGuardaSeCancelaYSeReportaCancelada()
        Dim Dir = Carpeta()
        Try
            Dim Csd = Venta(Dir)
            ' The company's RFC (its PAC user) and the PAC password, as the start reads them.
            torreVio.NetVariables.Glb_Rfc_Empresa = RfcEmisor : torreVio.NetVariables.Glb_pwd_PAC = "PWD"
            Using A As New Avisos(DialogResult.OK)
                Assert.False(torreVio.CfdiTimbrar.GeneraXML_Factura_v40("V100", "C7", False))
            End Using
            Dim Ruta = Path.Combine(Dir, "CFDI", "V4", torreVio.NetVariables.Glb_Id_Empresa, "2026", "12", "14", "V100C7.XML")
            Dim Sello = Sella(Ruta, Csd)

            Dim Timbre As String
            Using A As New Avisos(DialogResult.OK)
                Timbre = torreVio.CfdiTimbrar.TimbrarXmlv40(False, Ruta)
                Assert.StartsWith("Se Genero el Timbre Correctamente", A.Mensajes.Single())
            End Using
            Dim Tfd = XDocument.Load(Ruta).Root.Element(NsCfdi + "Complemento").Elements().Single(Function(E) E.Name.LocalName = "TimbreFiscalDigital")
            Dim Uuid = Tfd.Attribute("UUID").Value
            Assert.Equal(Sello, Tfd.Attribute("SelloCFD").Value)
            Assert.Equal(Uuid, XElement.Parse(Timbre).Attribute("UUID").Value)

            Anfitrion.Servidor.ResponderSalida("CLI_SP_SetInfo_FiscalBD", "@iError", 0)
            Anfitrion.Servidor.LimpiarRegistro()
            Assert.True(torreVio.CfdiTimbrar.GuardarInfoCFDI(Ruta, "V100C7", 1, "", "", "", 0))
            Assert.Contains("@sUUID='" & Uuid & "'", LineasQueContienen("CLI_SP_SetInfo_FiscalBD").Single())

            ' What the invoices' Cancelar Timbre takes from the chosen row for the cancellation.
            torreVio.NetVariables.Glb_Rfc_R_Cfdi = RfcReceptor : torreVio.NetVariables.Glb_Total_Cfdi = 348
            torreVio.NetVariables.Glb_cMotivoCANC_CFDI = "02" : torreVio.NetVariables.Glb_UUID_Rel_CFDI = ""
            Using Forma = Estatus(Uuid)
                Assert.Equal("Vigente", Forma.txtEstado.Text)
                Anfitrion.Servidor.LimpiarRegistro()
                Using A As New Avisos(DialogResult.OK)
                    Pulsar(Forma, "cmdSend")
                    Assert.Equal({"Folio Fiscal cancelado Satisfactoriamente"}, A.Mensajes)
                End Using
            End Using
            Assert.Contains("@sat_Estado='Cancelado'", LineasQueContienen("Update CLI_EdoCta").Single())
            Assert.Contains("@iOpc=2", LineasQueContienen("CLI_SP_SetInfo_FiscalBD").Single())
            Using Forma = Estatus(Uuid)
                Assert.Equal("Cancelado", Forma.txtEstado.Text)
            End Using
        Finally
            Anfitrion.Servidor.Responder("FacturasDet")
            Anfitrion.Servidor.Responder("CLI_EdoCta")
            torreVio.My.MyProject.Forms.MdiPrincipal.Close()
        End Try
    End Sub

End Class
