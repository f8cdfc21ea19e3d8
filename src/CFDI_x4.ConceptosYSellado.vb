' Builds a CFDI 4.0 comprobante from concepts and taxes gathered across calls, serializes it to a
' file, and seals it with a private key and certificate. AgregaConcepto, AgregaImpuestoRetenido
' and AgregaImpuestoTraslado append to class-level lists and rebuild the arrays the serializer
' reads. Per-product taxes waiting in cImpuestosDelProducto are attached by the next
' AgregaConcepto call and then reset. CreaFacturaXML serializes the result of CreaXML, patches
' schema locations for complements, and hands the reloaded document to SellarXML, which adds the
' certificate, builds the cadena original with an XSLT, signs it and checks the signature against
' the certificate. ValidaXML checks a document against the base XSD plus the schemas of the
' complements whose data is present, collecting messages in TotErrores.
Imports System.IO
Imports System.Xml
Imports System.Text
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.Security.Cryptography
Imports System.Xml.XPath
Imports System.StringComparer
Imports System.Runtime.InteropServices

Partial Public Class CFDI_x4

    ''' <summary>
    ''' Amounts arrive as strings and are converted implicitly, so a non-numeric Descuento makes
    ''' CDbl throw. The concept takes whatever taxes were loaded into cImpuestosDelProducto before
    ''' this call, so a concept's taxes must be added before the concept itself.
    ''' </summary>
    Public Sub AgregaConcepto(ByVal ClaveProdServ As String, ByVal Cantidad As String,
                                      ByVal ClaveUnidad As String, ByVal Unidad As String,
                                      ByVal Descripcion As String, ByVal ValorUnitario As String,
                                      ByVal Importe As String, ByVal ObjetoImp As String,
                                      Optional ByVal NoIdentificacion As String = "",
                                      Optional ByVal Descuento As String = "0",
                                      Optional ByVal b_infAduanera As Boolean = False,
                                      Optional ByVal ia_NumeroPedimento() As String = Nothing,
                                      Optional ByVal CuentaPredialNumero As String = "",
                                      Optional ByVal RfcACuentaTerceros As String = "",
                                      Optional ByVal NombreACuentaTerceros As String = "",
                                      Optional ByVal RegimenFiscalACuentaTerceros As String = "",
                                      Optional ByVal DomicilioFiscalACuentaTerceros As String = "",
                                      Optional ByVal ComplementoConcepto As ComprobanteConceptoComplementoConcepto = Nothing)
        Dim ACuentaTerceros As New ComprobanteConceptoACuentaTerceros
        Dim CuentaPredialLista As New List(Of ComprobanteConceptoCuentaPredial)
        Dim objComprobanteConceptoInformacionAduanera As New List(Of ComprobanteConceptoInformacionAduanera)

        ' When b_infAduanera is True, ia_NumeroPedimento must not be Nothing, because For Each
        ' over Nothing throws. Each entry becomes its own InformacionAduanera node, so duplicate
        ' numbers give duplicate nodes.
        If b_infAduanera Then
            For Each Key As String In ia_NumeroPedimento
                Dim infAduanera As New ComprobanteConceptoInformacionAduanera
                infAduanera.NumeroPedimento = Key
                objComprobanteConceptoInformacionAduanera.Add(infAduanera)
            Next
        End If

        ' At most one cuenta predial per concept is built here; a blank number leaves the array
        ' empty.
        If CuentaPredialNumero <> "" Then CuentaPredialLista.Add(New ComprobanteConceptoCuentaPredial With {.Numero = CuentaPredialNumero})

        ' The third-party node exists only when an RFC is given; a name, regimen or domicilio
        ' passed without an RFC is discarded.
        If RfcACuentaTerceros <> "" Then
            ACuentaTerceros.RfcACuentaTerceros = RfcACuentaTerceros
            ACuentaTerceros.NombreACuentaTerceros = NombreACuentaTerceros
            ACuentaTerceros.RegimenFiscalACuentaTerceros = RegimenFiscalACuentaTerceros
            ACuentaTerceros.DomicilioFiscalACuentaTerceros = DomicilioFiscalACuentaTerceros
        Else
            ACuentaTerceros = Nothing
        End If

        ' With Moneda "XXX", ValorUnitario and Importe are rounded to 0 decimals before
        ' conversion, so "12.6" becomes 13. DescuentoSpecified is True only for a discount above
        ' 0, so the default "0" omits the attribute. Impuestos is left out when the product has
        ' neither retenciones nor traslados.
        Conceptos.Add(New ComprobanteConcepto With {
            .ClaveProdServ = ClaveProdServ,
            .NoIdentificacion = NoIdentificacion,
            .Cantidad = Cantidad,
            .ClaveUnidad = ClaveUnidad,
            .Unidad = Unidad,
            .Descripcion = Descripcion,
                       .ValorUnitario = CType(IIf(cComprobante.Moneda = "XXX", FormatNumber(ValorUnitario, 0), ValorUnitario), Decimal),
            .Importe = CType(IIf(cComprobante.Moneda = "XXX", FormatNumber(Importe, 0), Importe), Decimal),
            .Descuento = Descuento,
                      .DescuentoSpecified = IIf(CDbl(Descuento) > 0, True, False),
                      .InformacionAduanera = objComprobanteConceptoInformacionAduanera.ToArray(),
                            .CuentaPredial = CuentaPredialLista.ToArray(),
                       .ACuentaTerceros = ACuentaTerceros,
                       .ComplementoConcepto = ComplementoConcepto,
                       .ObjetoImp = ObjetoImp,
                       .Impuestos = IIf(cImpuestosDelProducto.Retenciones Is Nothing And cImpuestosDelProducto.Traslados Is Nothing, Nothing, cImpuestosDelProducto)
                       })
        ' The array is rebuilt from the list on every call, so cConceptos always holds every
        ' concept added so far.
        cConceptos = Conceptos.ToArray
        ' Resetting the per-product taxes here keeps the next concept from inheriting this
        ' concept's traslados and retenciones.
        cImpuestosDelProducto = New ComprobanteConceptoImpuestos
        TrasladosDelProducto.Clear()
        RetencionesDelProducto.Clear()
    End Sub

    ''' <summary>
    ''' The total is recomputed from the whole list on every call, not incremented. For example,
    ''' retenciones of 10.5 and 4.25 give TotalImpuestosRetenidos 14.75 with the default 2 decimals.
    ''' The attribute is flagged for output only when that total is above 0.
    ''' </summary>
    Public Sub AgregaImpuestoRetenido(ByVal Impuesto As String,
                                  ByVal Importe As String,
                                  Optional DecimalesTotalImpuestosRetenidos As Integer = 2)
        Retenciones.Add(New ComprobanteImpuestosRetencion With {
               .Impuesto = Impuesto,
               .Importe = Importe
               })
        With cImpuestos
            .Retenciones = Retenciones.ToArray
            .TotalImpuestosRetenidos = FormatNumber(Retenciones.Sum(Function(n) n.Importe), DecimalesTotalImpuestosRetenidos)
            .TotalImpuestosRetenidosSpecified = IIf(.TotalImpuestosRetenidos > 0, True, False)
        End With
    End Sub
    ''' <summary>
    ''' For TipoFactor "Exento", Importe is forced to 0 and both Importe and TasaOCuota are marked
    ''' unspecified so the serializer omits them. TasaOCuota still goes through FormatNumber, so it
    ''' must be numeric even for Exento; "0.16" becomes 0.160000.
    ''' </summary>
    Public Sub AgregaImpuestoTraslado(ByVal Impuesto As String,
                                      ByVal [Base] As String,
                                      ByVal Importe As String,
                                      ByVal TasaOCuota As String,
                                      ByVal TipoFactor As String,
                                      Optional DecimalesTotalImpuestosTrasladados As Integer = 2)
        Dim Cumple As Boolean = False
        Traslados.Add(New ComprobanteImpuestosTraslado With {
                      .Impuesto = Impuesto,
                      .Base = [Base],
                      .Importe = If(TipoFactor = "Exento", "0", Importe),
                      .ImporteSpecified = IIf(TipoFactor = "Exento", False, True),
                  .TasaOCuotaSpecified = IIf(TipoFactor = "Exento", False, True),
                      .TipoFactor = TipoFactor,
                      .TasaOCuota = FormatNumber(TasaOCuota, 6)
                      })
        ' Both Traslados and TotalImpuestosTrasladados are rebuilt from the full list on each
        ' call.
        With cImpuestos
            .Traslados = Traslados.ToArray
            .TotalImpuestosTrasladados = FormatNumber(Traslados.Sum(Function(n) n.Importe), DecimalesTotalImpuestosTrasladados)
            ' The total is emitted only if at least one traslado is Tasa or Cuota; a list made
            ' only of Exento entries sums to 0 and leaves the total out.
            For Each Ele In Traslados
                If Ele.TipoFactor = "Tasa" Or Ele.TipoFactor = "Cuota" Then
                    Cumple = True
                End If
            Next
            .TotalImpuestosTrasladadosSpecified = Cumple
        End With
    End Sub

    ''' <summary>
    ''' Returns True only when sealing succeeds; the sealed document then overwrites the file. On
    ''' failure, the message is placed in Errores and the file keeps the unsealed XML written during
    ''' serialization.
    ''' </summary>
    Public Function CreaFacturaXML(ByVal RutaXml As String,
                                   ByVal KeyFile As String, ByVal Pass As String,
                                   ByVal CerFile As String,
                                                   ByRef Errores As String,
                                                   ByRef CadenaOriginal As String,
                                                   ByRef NoCertificado As String,
                                                   Optional ByVal RutaUbicacionXSLT As String = "") As Boolean
        Dim Resultado As Boolean = False
        Dim myXML As Comprobante
        Dim fileXml As String

        myXML = CreaXML()
        ' Path.Combine with a single argument returns it unchanged, so RutaXml is used as given.
        fileXml = Path.Combine(RutaXml)

        ' An existing file at the target path is deleted before the new one is written.
        If File.Exists(fileXml) Then
            File.Delete(fileXml)
        End If

        Dim ArchivoTemp As New XmlTextWriter(fileXml, System.Text.Encoding.UTF8)
        Dim nameSpaces As New XmlSerializerNamespaces
        ' Registering prefixes makes the serializer write cfdi: and xsi: instead of generated
        ' prefixes. Complement prefixes are added only when their data is present.
        nameSpaces.Add("cfdi", "http://www.sat.gob.mx/cfd/4")
        nameSpaces.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
        If mTieneLeyenda Then
            nameSpaces.Add("leyendasFisc", "http://www.sat.gob.mx/leyendasFiscales")
        End If
        If Not cPagos Is Nothing Then
            nameSpaces.Add("pago20", "http://www.sat.gob.mx/Pagos20")
        End If
        If Not cCartaPorte Is Nothing Then
            nameSpaces.Add("cartaporte20", "http://www.sat.gob.mx/CartaPorte20")
        End If
        Dim Serializer As New XmlSerializer(GetType(Comprobante))

        ' Finally closes the writer even when serialization throws, and the exception still
        ' propagates. Closing is what flushes the file, so the schema-location helpers and
        ' XDocument.Load below read complete XML.
        Try
            Serializer.Serialize(ArchivoTemp, myXML, nameSpaces)
        Finally
            ArchivoTemp.Close()
        End Try
        ' These helpers work on the file on disk, so they must run after the writer is closed and
        ' before the document is reloaded.
        If mTieneLeyenda Then
            AgregaSchemaLocationLeyendasFiscales(fileXml)
        End If

        If Not cPagos Is Nothing Then
            AgregaSchemaLocationComplementoPago(fileXml)
        End If

        If Not cCartaPorte Is Nothing Then
            AgregaSchemaLocationCartaPorte(fileXml)
        End If

        ' The document is reloaded from disk so that sealing sees the final text, including the
        ' added schema locations.
        Dim Xdoc As XDocument = XDocument.Load(fileXml)

        Errores = SellarXML(KeyFile, Pass, CerFile, Xdoc, NoCertificado)

        ' An empty Errores is the success signal from SellarXML, which also stores the cadena
        ' original in NetVariables.XmlCadenaOriginal.
        If Errores = String.Empty Then
            CadenaOriginal = NetVariables.XmlCadenaOriginal
            Resultado = True
            Xdoc.Save(fileXml)
        End If

        Return Resultado
    End Function

    ''' <summary>
    ''' Attributes are walked from last to first, saving PreviousAttribute before any removal,
    ''' because a removed attribute no longer links to its siblings. Sello is kept even when empty.
    ''' </summary>
    Private Function RemoveAllemptys(el As XElement, Optional includeChildNodes As Boolean = False) As XElement
        'Step 1: Loop down the attribute navigation.
        '        This should be quicker than using DESCENDANTS()
        Dim att = el.LastAttribute
        Do While att IsNot Nothing
            Dim prv = att.PreviousAttribute
            'Step 2 : Remove when value is empty.
            '        Be careful: This also removes attributes with this problem
            '                    that you want to keep!
            If att.Value = "" AndAlso att.Name <> "Sello" Then att.Remove
            att = prv
        Loop
        'Step 3: Optional: loop down the children
        If includeChildNodes Then
            ' Descendants already yields every nested level, so each recursive call uses the
            ' default False and only cleans that element's own attributes.
            For Each ch As XElement In el.Descendants
                RemoveAllemptys(ch)
            Next
        End If

        Return el
    End Function

    ''' <summary>
    ''' Errores is written only when validation fails. The base schema comes from
    ''' NetVariables.GlbRUTA_ARCHIVOS_SAT, while complement schemas come from RutaXSD or, when that
    ''' is blank, the application base directory. TotErrores is appended to but not cleared in this
    ''' method, so any text already in it also makes the result False.
    ''' </summary>
    Public Function ValidaXML(ByVal xml As XDocument,
                              ByRef Errores As String,
                              Optional ByVal xsdNameSpace As String = "",
                              Optional ByVal RutaXSD As String = "") As Boolean

        Dim ArchivosXSD As String = String.Empty
        Dim Resultado As Boolean = True
        Dim settings As XmlReaderSettings = New XmlReaderSettings()
        Dim MiArchivoXSDLocal As String
        Dim MiArchivoXSDIEDU As String
        Dim MiArchivoXSDTerceros As String
        Dim MiArchivoXSDParcial As String
        Dim MiArchivoXSDDonat As String
        Dim MiArchivoXSDNotariosPublicos As String
        Dim MiArchivoXSDDivisas As String
        Dim MiArchivoXSDIneCSD As String
        Dim MiArchivoXSDLeyendasFiscales As String
        Dim MiArchivoXSDNomina12 As String
        Dim MiArchivoXSDPagos As String
        Dim MiArchivoXSDComercioExterior As String
        Dim MiArchivoXSDVehiculoUsado As String
        Dim MiArchivoXSDDetallista As String
        Dim MiArchivoXSDCartaPorte As String

        If String.IsNullOrEmpty(xsdNameSpace) Then
            xsdNameSpace = "http://www.sat.gob.mx/cfd/4"
        End If

        Dim dirAppXSD As String = AppDomain.CurrentDomain.BaseDirectory
        If RutaXSD <> "" Then dirAppXSD = RutaXSD


        Dim dirAppXSD2 As String
        dirAppXSD2 = Path.Combine(NetVariables.GlbRUTA_ARCHIVOS_SAT, "XSD40", "cfdv40.xsd")


        ArchivosXSD = dirAppXSD2
        ' The base schema is registered under xsdNameSpace, which defaults to the CFDI 4.0
        ' namespace when none is passed.
        settings.Schemas.Add(xsdNameSpace, ArchivosXSD)


        settings.DtdProcessing = DtdProcessing.Ignore

        ' Each complement follows the same pattern. Its path variable is set only when that
        ' complement's data exists, and it otherwise stays Nothing, so the IsNullOrEmpty test
        ' skips registering its schema.
        If ImpuestosLocalesTrasladosList.Count <> 0 Or
            ImpuestosLocalesRetencionesList.Count <> 0 Then MiArchivoXSDLocal = Path.Combine(dirAppXSD, "XSD40", "implocal.xsd")
        If Not String.IsNullOrEmpty(MiArchivoXSDLocal) Then settings.Schemas.Add("http://www.sat.gob.mx/implocal", MiArchivoXSDLocal)

        If mTieneEscuela Then MiArchivoXSDIEDU = Path.Combine(dirAppXSD, "XSD40", "iedu.xsd")
        If Not String.IsNullOrEmpty(MiArchivoXSDIEDU) Then settings.Schemas.Add("http://www.sat.gob.mx/iedu", MiArchivoXSDIEDU)


        If mTienePorTerceros Then MiArchivoXSDTerceros = Path.Combine(dirAppXSD, "XSD40", "terceros11.xsd")
        If Not String.IsNullOrEmpty(MiArchivoXSDTerceros) Then settings.Schemas.Add("http://www.sat.gob.mx/terceros", MiArchivoXSDTerceros)

        If cServicioParcial.NumPerLicoAut <> "" Then MiArchivoXSDParcial = Path.Combine(dirAppXSD, "XSD40", "servicioparcialconstruccion.xsd")
        If Not String.IsNullOrEmpty(MiArchivoXSDParcial) Then settings.Schemas.Add("http://www.sat.gob.mx/servicioparcialconstruccion", MiArchivoXSDParcial)

        If cDonatarias.noAutorizacion <> "" Then MiArchivoXSDDonat = Path.Combine(dirAppXSD, "XSD40", "donat11.xsd")
        If Not String.IsNullOrEmpty(MiArchivoXSDDonat) Then settings.Schemas.Add("http://www.sat.gob.mx/donat", MiArchivoXSDDonat)

        ' For notarios, the trigger is a non-zero NumNotaria rather than a null check.
        If cDatosNotario.NumNotaria <> 0 Then MiArchivoXSDNotariosPublicos = Path.Combine(dirAppXSD, "XSD40", "notariospublicos.xsd")
        If Not String.IsNullOrEmpty(MiArchivoXSDNotariosPublicos) Then settings.Schemas.Add("http://www.sat.gob.mx/notariospublicos", MiArchivoXSDNotariosPublicos)

        If Not cDivisas Is Nothing Then MiArchivoXSDDivisas = Path.Combine(dirAppXSD, "XSD40", "Divisas.xsd")
        If Not String.IsNullOrEmpty(MiArchivoXSDDivisas) Then settings.Schemas.Add("http://www.sat.gob.mx/divisas", MiArchivoXSDDivisas)

        If mTieneINE Then MiArchivoXSDIneCSD = Path.Combine(dirAppXSD, "XSD40", "ine11.xsd")
        If Not String.IsNullOrEmpty(MiArchivoXSDIneCSD) Then settings.Schemas.Add("http://www.sat.gob.mx/ine", MiArchivoXSDIneCSD)

        If mTieneLeyenda Then MiArchivoXSDLeyendasFiscales = Path.Combine(dirAppXSD, "XSD40", "leyendasFisc.xsd")
        If Not String.IsNullOrEmpty(MiArchivoXSDLeyendasFiscales) Then settings.Schemas.Add("http://www.sat.gob.mx/leyendasFiscales", MiArchivoXSDLeyendasFiscales)

        Dim EsNomina As Boolean = False
        ' The nomina schema is added only when NodoNominas exists and holds at least one entry.
        If Not NodoNominas Is Nothing Then
            If NodoNominas.Count > 0 Then EsNomina = True
        End If
        If EsNomina Then MiArchivoXSDNomina12 = Path.Combine(dirAppXSD, "XSD40", "nomina12.xsd")
        If Not String.IsNullOrEmpty(MiArchivoXSDNomina12) Then settings.Schemas.Add("http://www.sat.gob.mx/nomina12", MiArchivoXSDNomina12)

        If Not cPagos Is Nothing Then MiArchivoXSDPagos = Path.Combine(dirAppXSD, "XSD40", "Pagos20.xsd")
        If Not String.IsNullOrEmpty(MiArchivoXSDPagos) Then settings.Schemas.Add("http://www.sat.gob.mx/Pagos20", MiArchivoXSDPagos)

        If mTieneComercioExterior Then MiArchivoXSDComercioExterior = Path.Combine(dirAppXSD, "XSD40", "ComercioExterior11.xsd")
        If Not String.IsNullOrEmpty(MiArchivoXSDComercioExterior) Then settings.Schemas.Add("http://www.sat.gob.mx/ComercioExterior11", MiArchivoXSDComercioExterior)

        If Not cVehiculoUsado Is Nothing Then
            MiArchivoXSDVehiculoUsado = Path.Combine(dirAppXSD, "XSD40", "vehiculousado.xsd")
        End If
        If Not String.IsNullOrEmpty(MiArchivoXSDVehiculoUsado) Then settings.Schemas.Add("http://www.sat.gob.mx/vehiculousado", MiArchivoXSDVehiculoUsado)

        If mTieneDetallista Then MiArchivoXSDDetallista = Path.Combine(dirAppXSD, "XSD40", "detallista.xsd")
        If Not String.IsNullOrEmpty(MiArchivoXSDDetallista) Then settings.Schemas.Add("http://www.sat.gob.mx/detallista", MiArchivoXSDDetallista)

        If Not cCartaPorte Is Nothing Then MiArchivoXSDCartaPorte = Path.Combine(dirAppXSD, "XSD40", "cartaporte20.xsd")
        If Not String.IsNullOrEmpty(MiArchivoXSDCartaPorte) Then settings.Schemas.Add("http://www.sat.gob.mx/CartaPorte20", MiArchivoXSDCartaPorte)

        settings.ValidationType = ValidationType.Schema
        ' With ReportValidationWarnings, warnings also reach the handler and are counted as
        ' errors.
        settings.ValidationFlags = System.Xml.Schema.XmlSchemaValidationFlags.ReportValidationWarnings
        AddHandler settings.ValidationEventHandler, New ValidationEventHandler(AddressOf settings_ValidationEventHandler)

        ' The document is saved to a temp file so it can be read back through an XmlReader built
        ' with these validation settings.
        Dim ArchivoTemp As String = Path.GetTempFileName()
        xml.Save(ArchivoTemp)

        ' The empty loop reads every node; validation happens as a side effect of reading, and
        ' each problem is reported through the handler.
        Using reader As XmlReader = XmlReader.Create(ArchivoTemp, settings)
            'Process xml fragments
            Do While (reader.Read())
            Loop
        End Using
        If TotErrores.ToString <> "" Then
            Resultado = False
            Errores = TotErrores.ToString
        End If
        If File.Exists(ArchivoTemp) Then
            File.Delete(ArchivoTemp)
        End If


        Return Resultado
    End Function

    ''' <summary>
    ''' Each message is appended on its own line, so Errores lists every problem found and not only
    ''' the first.
    ''' </summary>
    Private Sub settings_ValidationEventHandler(sender As Object, e As System.Xml.Schema.ValidationEventArgs)
        TotErrores.Append(e.Message + vbNewLine)
    End Sub

    ''' <summary>
    ''' Empty attributes are stripped from the caller's document in place before the transform, so
    ''' the passed XDocument is changed. On a load or transform error, both temp files are deleted
    ''' and the exception is rethrown.
    ''' </summary>
    Public Function GetCadenaOriginal(ByVal XMLstring As XDocument,
                                      ByVal fileXSLT As String) As String
        Dim cadenaoriginal As String
        Dim root As XElement = XMLstring.Root
        RemoveAllemptys(root, True)
        Dim tempXml As String = Path.GetTempFileName()
        Dim tempcadorig As String = Path.GetTempFileName()

        root.Save(tempXml)

        Dim xslt As New Xsl.XslCompiledTransform
        Dim mvarXsltSetting As New Xsl.XsltSettings
        mvarXsltSetting.EnableScript = True
        Try
            ' Script is enabled and an XmlUrlResolver is passed, so the stylesheet can resolve its
            ' included files and run embedded script.
            xslt.Load(fileXSLT, mvarXsltSetting, New XmlUrlResolver())
            xslt.Transform(tempXml, tempcadorig)
        Catch
            File.Delete(tempcadorig)
            File.Delete(tempXml)
            Throw
        End Try

        ' The cadena original is the transform's text output, read back whole from the second temp
        ' file.
        Dim readercadorig As New StreamReader(tempcadorig)
        cadenaoriginal = readercadorig.ReadToEnd()
        readercadorig.Close()
        File.Delete(tempcadorig)
        File.Delete(tempXml)

        fileXSLT = Nothing
        tempcadorig = Nothing
        tempXml = Nothing

        readercadorig.Dispose()

        Return cadenaoriginal
    End Function

    Public Function GetCadenaOriginalNomina(ByVal XMLstring As XDocument) As String
        ' Unlike the sealing path, this stylesheet is taken from the application base directory.
        Dim fileXSLT As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "XSLT40", "nomina11.xslt")
        Return GetCadenaOriginal(XMLstring, fileXSLT)
    End Function

    Public Function DevuelveXMLKeyBase64(ByVal KeyFile As String,
                                         ByVal Pass As String) As String
        Return JavaScience.opensslkey.DevuelveDecodeDERKey(KeyFile, Pass)
    End Function

    Public Function DevuelveLlavePrivadaBaseXML(ByVal KeyFile As String, ByVal Pass As String) As String
        Return JavaScience.opensslkey.DevuelveXMLDeLlavePrivada(KeyFile, Pass)
    End Function

    ''' <summary>
    ''' Returns an empty string when the encrypted key opens with the password, otherwise one fixed
    ''' message. A wrong password and an unreadable file are not told apart.
    ''' </summary>
    Public Function ValidaKey(ByVal KeyFile As String, ByVal Pass As String) As String
        Dim key = New CHILKATCERTIFICATELib.privateKey
        Dim ErrorValida As String
        ErrorValida = ""
        If key.LoadPkcs8EncryptedFile(KeyFile, Pass) = 0 Then
            ValidaKey = "Error verifique el password y el archivo key"
        Else
            ValidaKey = ErrorValida
        End If
    End Function

    ''' <summary>
    ''' An empty result means the certificate loaded and is not expired. The expiry check runs even
    ''' after a failed load, and an expiry message replaces any load error. -1 is the Visual Basic
    ''' value for True.
    ''' </summary>
    Public Function ValidaCer(ByVal cerfile As String) As String
        Dim strReturnValue As String
        strReturnValue = ""
        Dim cert = New CHILKATCERTIFICATELib.ChilkatCert
        If cert.LoadFromFile(cerfile) = 0 Then
            strReturnValue = cert.LastErrorText
        End If

        'esta expirado
        If cert.Expired = -1 Then
            strReturnValue = "El Certificado ya está Caducado: " & cert.ValidTo
        End If
        cert = Nothing
        Return strReturnValue
    End Function
    ''' <summary>
    ''' If the file fails to load or any exception occurs, the return value is never assigned, so
    ''' the caller gets the default Date value.
    ''' </summary>
    Public Function CaducaCer(ByVal cerfile As String) As Date
        Try
            Dim cert = New CHILKATCERTIFICATELib.ChilkatCert
            If cert.LoadFromFile(cerfile) = 0 Then
                Exit Try
            Else
                CaducaCer = cert.ValidTo
                cert = Nothing
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Parses the library's XML error log and empties every path and Username node under
    ''' LoadPkcs8EncryptedFile. RemoveAll clears their content but leaves the elements in place. If
    ''' the log is not valid XML, "Error Formateado " plus the parser message is returned instead.
    ''' </summary>
    Private Function RegresaErrorFormateado(ByVal cadena As String) As String
        Dim xmlD As New XmlDocument
        Try
            Dim errores As XmlNodeList
            Dim nodo As XmlNode

            RegresaErrorFormateado = ""
            xmlD.LoadXml(cadena)
            errores = xmlD.SelectNodes("/ChilkatLog/LoadPkcs8EncryptedFile/path")
            For Each nodo In errores
                If nodo IsNot Nothing Then
                    nodo.RemoveAll()
                End If
            Next
            errores = xmlD.SelectNodes("/ChilkatLog/LoadPkcs8EncryptedFile/Username")
            For Each nodo In errores
                If nodo IsNot Nothing Then
                    nodo.RemoveAll()
                End If
            Next

            Dim c As String = xmlD.OuterXml.ToString
            xmlD = Nothing
            Return c
        Catch ex As Exception
            Return "Error Formateado " + ex.Message.ToString
        End Try
    End Function

    ''' <summary>
    ''' Same trimming as RegresaErrorFormateado, but for the certificate-load log, which also holds
    ''' local file path and working-directory nodes under createFromFile/loadFileX.
    ''' </summary>
    Private Function RegresaErrorFormateadoCERT(ByVal cadena As String) As String
        Dim xmlD As New XmlDocument
        Try
            Dim errores As XmlNodeList
            Dim nodo As XmlNode

            RegresaErrorFormateadoCERT = ""
            xmlD.LoadXml(cadena)
            errores = xmlD.SelectNodes("/ChilkatLog/LoadFromFile/path")
            For Each nodo In errores
                If nodo IsNot Nothing Then
                    nodo.RemoveAll()
                End If
            Next
            errores = xmlD.SelectNodes("/ChilkatLog/LoadFromFile/Username")
            For Each nodo In errores
                If nodo IsNot Nothing Then
                    nodo.RemoveAll()
                End If
            Next
            errores = xmlD.SelectNodes("/ChilkatLog/LoadFromFile/createFromFile/loadFileX/localFilePath")
            For Each nodo In errores
                If nodo IsNot Nothing Then
                    nodo.RemoveAll()
                End If
            Next
            errores = xmlD.SelectNodes("/ChilkatLog/LoadFromFile/createFromFile/loadFileX/currentWorkingDirectory")
            For Each nodo In errores
                If nodo IsNot Nothing Then
                    nodo.RemoveAll()
                End If
            Next
            errores = xmlD.SelectNodes("/ChilkatLog/LoadFromFile/createFromFile/loadFileX/localWindowsFilePath")
            For Each nodo In errores
                If nodo IsNot Nothing Then
                    nodo.RemoveAll()
                End If
            Next

            Dim c As String = xmlD.OuterXml.ToString
            xmlD = Nothing
            Return c
        Catch ex As Exception
            Return "Error Formateado " + ex.Message.ToString
        End Try
    End Function

    ''' <summary>
    ''' Returns an empty string on success and modifies XMLstring in place. The certificate is added
    ''' first because the cadena original is computed from the document that already holds it.
    ''' Signing comes next, then Sello is written, and finally the signature is checked against the
    ''' certificate's public key.
    ''' </summary>
    Public Function SellarXML(ByVal KeyFile As String, ByVal Pass As String, ByVal CerFile As String, ByRef XMLstring As XDocument, ByRef Ncer As String) As String
        Dim Errores As String
        Errores = String.Empty

        Errores = AgregaCertificado(CerFile, XMLstring, Ncer)
        If Errores = String.Empty Then
            Dim fileXSLT As String = AppDomain.CurrentDomain.BaseDirectory
            ' This assignment replaces the base-directory value, so the stylesheet always comes
            ' from NetVariables.GlbRUTA_ARCHIVOS_SAT.
            fileXSLT = Path.Combine(NetVariables.GlbRUTA_ARCHIVOS_SAT, "XSLT40", "cadenaoriginal_4_0.xslt")
            Dim CadenaOriginal As String = GetCadenaOriginal(XMLstring, fileXSLT)
            NetVariables.XmlCadenaOriginal = CadenaOriginal
            Dim AlgorithmCertificado As String = "md-5"
            ' Any clock year from 2011 on selects SHA-256, and the same algorithm name is used for
            ' both signing and verification.
            If DateTime.Now.Year >= 2011 Then AlgorithmCertificado = "SHA-256"

            Dim key = New CHILKATCERTIFICATELib.privateKey
            ' A failed key load returns the library log with local paths and user name emptied.
            If key.LoadPkcs8EncryptedFile(KeyFile, Pass) = 0 Then
                Errores = RegresaErrorFormateado(key.LastErrorXml)
            Else
                Dim xml As String = key.GetXml()

                Dim rsa = New CHILKATRSALib.ChilkatRsa

                Dim chilkatKey As String = "YOUR_CHILKAT_UNLOCK_CODE"
                Dim ok As Long
                ' The RSA component must be unlocked before use. Here and in the next two failure
                ' branches, the library's error text is both shown in a message box and returned.
                ok = rsa.UnlockComponent(chilkatKey)
                If (ok = 0) Then
                    MsgBox(rsa.LastErrorText)
                    Errores = rsa.LastErrorText
                Else
                    ok = rsa.ImportPrivateKey(xml)
                    If ok = 0 Then
                        MsgBox(rsa.LastErrorText)
                        Errores = rsa.LastErrorText
                    Else
                        ' UTF-8 makes the cadena original hash as UTF-8 bytes, and base64 makes
                        ' the signature text ready for the Sello attribute. The verifier below
                        ' uses the same three settings, which it needs to check this signature.
                        rsa.Charset = "utf-8"

                        rsa.EncodingMode = "base64"
                        rsa.LittleEndian = 0
                        Dim cer = New CHILKATCERTIFICATELib.ChilkatCert
                        If cer.LoadFromFile(CerFile) = 0 Then
                            MsgBox(cer.LastErrorText)
                            Errores = cer.LastErrorText
                        Else
                            Dim SelladoXML As String
                            SelladoXML = rsa.SignStringENC(CadenaOriginal, AlgorithmCertificado)
                            XMLstring.Root.SetAttributeValue("Sello", SelladoXML)

                            Dim root As XElement = XMLstring.Root
                            ' Empty attributes are stripped after Sello is set; Sello itself is
                            ' exempt from removal.
                            RemoveAllemptys(XMLstring.Root, True)

                            Dim publicKey As CHILKATCERTIFICATELib.publicKey
                            publicKey = cer.ExportPublicKey()

                            Dim rsaCert = New CHILKATRSALib.ChilkatRsa

                            ok = rsaCert.ImportPublicKey(publicKey.GetXml())
                            If (ok) Then
                                rsaCert.Charset = "utf-8"
                                rsaCert.EncodingMode = "base64"
                                rsaCert.LittleEndian = 0
                                ' A non-zero result means the signature made with the private key
                                ' checks out under the certificate's public key. Otherwise the key
                                ' and certificate are not a pair, and that is reported.
                                If rsaCert.VerifyStringENC(CadenaOriginal, AlgorithmCertificado, SelladoXML) <> 0 Then
                                    KeyFile = Nothing
                                    CerFile = Nothing
                                    Pass = Nothing
                                    key = Nothing
                                    rsa = Nothing
                                    rsaCert = Nothing
                                    publicKey = Nothing
                                    AlgorithmCertificado = Nothing
                                Else
                                    Errores = "Error el certificado no corresponde a la llave privada"
                                End If
                            End If

                        End If
                    End If
                End If
            End If
        End If
        SellarXML = Errores
    End Function
End Class
