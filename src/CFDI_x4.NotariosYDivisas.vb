' Builds the complement sections of a CFDI document from a series of Agrega calls that fill shared
' fields of CFDI_x4. The sections are Carta Porte 2.0 transport data, notarios públicos, iedu,
' terceros, divisas and comercio exterior. Most Agrega methods either append to a list field and
' store a fresh array copy on the object being built, or empty a staging list once its items are
' consumed, so child items must be added before their parent. For notarios, iedu, terceros and
' divisas, the filled object is serialized with XmlSerializer to a temporary file under a fixed
' namespace prefix. That file is reloaded as an XmlDocument and deleted, and the root's xmlns
' declaration is removed before the element is returned. Separate AgregaSchemaLocation methods
' edit a saved CFDI file in place, appending the complement's namespace and XSD pair to the root's
' schemaLocation attribute.
Imports System.Xml
Imports System.Text

Partial Public Class CFDI_x4

    ''' <summary>
    ''' Copies the queued mercancía items and the four transport objects into Mercancias20, so items
    ''' and transport data must be set before this call. The item list is then cleared for the next
    ''' Carta Porte; Mercancias20 itself is reused, not recreated.
    ''' </summary>
    Public Sub AgregaCartaPorteMercancias20(PesoBrutoTotal As Double, UnidadPeso As String, PesoNetoTotal As Double, NumTotalMercancias As Integer, CargoPorTasacion As Double)
        With Mercancias20
            .Mercancia = MercanciaLista20.ToArray
            .Autotransporte = Autotransporte20
            .TransporteMaritimo = TransporteMaritimo20
            .TransporteAereo = TransporteAereo20
            .TransporteFerroviario = TransporteFerroviario20
            ' FormatNumber renders the weight with three decimal places before it is assigned,
            ' e.g. 12.34567 gives "12.346".
            .PesoBrutoTotal = FormatNumber(PesoBrutoTotal, 3)
            .UnidadPeso = UnidadPeso
            .PesoNetoTotal = FormatNumber(PesoNetoTotal, 3)
            ' The Specified flag tells XmlSerializer whether to write the optional attribute, so a
            ' net weight of 0 or less leaves PesoNetoTotal out of the XML.
            .PesoNetoTotalSpecified = IIf(PesoNetoTotal > 0, True, False)
            .NumTotalMercancias = NumTotalMercancias
            .CargoPorTasacion = CargoPorTasacion
            ' Same rule for CargoPorTasacion: only a positive charge is written.
            .CargoPorTasacionSpecified = IIf(CargoPorTasacion > 0, True, False)
        End With
        ' ToArray above made a separate copy, so clearing here does not empty Mercancia, and the
        ' next list starts empty.
        MercanciaLista20.Clear()
    End Sub

    ''' <summary>
    ''' Replaces the shared domicile that the next AgregaCartaPorteTiposFigura20 call attaches to
    ''' its figure; it sets the same field as AgregaCartaPorteTiposFiguraDomicilio20.
    ''' </summary>
    Public Sub AgregaCartaPorteTiposFiguraPartesTransporteDomicilio20(Calle As String, NumeroExterior As String, NumeroInterior As String, Colonia As String,
                                                                      Localidad As String, Referencia As String, Municipio As String, Estado As String,
                                                                      Pais As String, CodigoPostal As String)

        DomicilioFiguraTransporte20 = New CartaPorteTiposFiguraDomicilio
        With DomicilioFiguraTransporte20
            .Calle = Calle
            .NumeroExterior = NumeroExterior
            .NumeroInterior = NumeroInterior
            .Colonia = Colonia
            .Localidad = Localidad
            .Referencia = Referencia
            .Municipio = Municipio
            .Estado = Estado
            .Pais = Pais
            .CodigoPostal = CodigoPostal
        End With
    End Sub
    ''' <summary>
    ''' Same effect as the method above: a new CartaPorteTiposFiguraDomicilio stored in
    ''' DomicilioFiguraTransporte20. Nothing resets that field after use, so a figure added without
    ''' a new call here gets the previous domicile.
    ''' </summary>
    Public Sub AgregaCartaPorteTiposFiguraDomicilio20(Calle As String, NumeroExterior As String, NumeroInterior As String, Colonia As String,
                                                                      Localidad As String, Referencia As String, Municipio As String, Estado As String,
                                                                      Pais As String, CodigoPostal As String)

        DomicilioFiguraTransporte20 = New CartaPorteTiposFiguraDomicilio
        With DomicilioFiguraTransporte20
            .Calle = Calle
            .NumeroExterior = NumeroExterior
            .NumeroInterior = NumeroInterior
            .Colonia = Colonia
            .Localidad = Localidad
            .Referencia = Referencia
            .Municipio = Municipio
            .Estado = Estado
            .Pais = Pais
            .CodigoPostal = CodigoPostal
        End With
    End Sub

    ''' <summary>
    ''' Queues one transport part for the figure added next; AgregaCartaPorteTiposFigura20 takes the
    ''' queue and empties it.
    ''' </summary>
    Public Sub AgregaCartaPorteTiposFiguraPartesTransporte20(ParteTransporte As String)
        Dim cParteFigura As New CartaPorteTiposFiguraPartesTransporte
        With cParteFigura
            .ParteTransporte = ParteTransporte
        End With
        ParteFiguraTransporte20.Add(cParteFigura)
    End Sub

    ''' <summary>
    ''' Builds one transport figure from the parts queued so far and the current domicile, then
    ''' appends it to ListaTiposDeFiguraTransporte20. It clears the parts queue, so each figure's
    ''' parts must be added just before the figure itself.
    ''' </summary>
    Public Sub AgregaCartaPorteTiposFigura20(TipoFigura As String, RFCFigura As String, NumLicencia As String, NombreFigura As String, NumRegIdTribFigura As String, ResidenciaFiscalFigura As String)

        Dim cTipoFigura As New CartaPorteTiposFigura
        With cTipoFigura
            .TipoFigura = TipoFigura
            .RFCFigura = RFCFigura
            .NumLicencia = NumLicencia
            .NombreFigura = NombreFigura
            .NumRegIdTribFigura = NumRegIdTribFigura
            .ResidenciaFiscalFigura = ResidenciaFiscalFigura
            ' Only a non-empty residence sets the Specified flag; an empty string keeps the
            ' attribute out of the serialized XML.
            If ResidenciaFiscalFigura <> "" Then
                .ResidenciaFiscalFiguraSpecified = True
            End If
            .PartesTransporte = ParteFiguraTransporte20.ToArray
            .Domicilio = DomicilioFiguraTransporte20
        End With
        ListaTiposDeFiguraTransporte20.Add(cTipoFigura)
        ParteFiguraTransporte20.Clear()

    End Sub

    ''' <summary>
    ''' Assembles the CartaPorte object last. It reads the location list, Mercancias20 and the
    ''' figure list, so AgregaCartaPorteMercancias20 and every AgregaCartaPorteTiposFigura20 call
    ''' must already have run. The location and figure lists are copied, not cleared, so they keep
    ''' their items afterwards.
    ''' </summary>
    Public Sub CartaPorte20(TranspInternac As String, EntradaSalidaMerc As String, PaisOrigenDestino As String, ViaEntradaSalida As String, TotalDistRec As Double)

        cCartaPorte = New CartaPorte
        With cCartaPorte
            .Version = "2.0"
            ' Converts the unaccented answer: "Si" becomes "Sí", and any other value, such as
            ' "No", passes through unchanged.
            .TranspInternac = IIf(TranspInternac = "Si", "Sí", TranspInternac)
            ' An empty string means the optional attribute is left unset and its Specified flag
            ' stays False, so it is not written.
            If EntradaSalidaMerc <> "" Then
                .EntradaSalidaMerc = EntradaSalidaMerc
                .EntradaSalidaMercSpecified = True
            End If
            If PaisOrigenDestino <> "" Then
                .PaisOrigenDestino = PaisOrigenDestino
                .PaisOrigenDestinoSpecified = True
            End If
            If ViaEntradaSalida <> "" Then
                .ViaEntradaSalida = ViaEntradaSalida
                .ViaEntradaSalidaSpecified = True
            End If

            .TotalDistRec = TotalDistRec
            ' A distance of 0 is still stored but not emitted, because the Specified flag stays
            ' False.
            If TotalDistRec > 0 Then
                .TotalDistRecSpecified = True
            End If
            .Ubicaciones = UbicacionesCartaPorte20.ToArray
            .Mercancias = Mercancias20
            .FiguraTransporte = ListaTiposDeFiguraTransporte20.ToArray
        End With

    End Sub

    ''' <summary>
    ''' Opens the saved CFDI and finds the root attribute whose local name is schemaLocation,
    ''' whatever its prefix. It appends the notariospublicos namespace and XSD pair and saves over
    ''' the same file. Example: a value "ns1 xsd1" becomes "ns1 xsd1", a space, then the new pair.
    ''' </summary>
    Private Sub AgregaSchemaLocationNotariosPublicos(cfdi As String)
        Dim objXML As Xml.Linq.XDocument = Xml.Linq.XDocument.Load(cfdi)


        ' The root must already carry schemaLocation; otherwise FirstOrDefault returns Nothing and
        ' SetValue throws NullReferenceException. Calling this twice appends the pair twice.
        Dim schemaLocation As Xml.Linq.XAttribute = objXML.Root.Attributes().FirstOrDefault(Function(x) x.Name.LocalName.Equals("schemaLocation"))
        Dim ValorNuevoSL As String = "http://www.sat.gob.mx/notariospublicos http://www.sat.gob.mx/sitio_internet/cfd/notariospublicos/notariospublicos.xsd"
        schemaLocation.SetValue(schemaLocation.Value + " " + ValorNuevoSL)
        objXML.Save(cfdi)
    End Sub

    ''' <summary>
    ''' Completes cNotarios from the sections filled by AgregaNotario, AgregaDatosDeOperacion,
    ''' AgregaInmueble and the enajenante and adquiriente methods. It then serializes cNotarios and
    ''' returns an array holding its root element, followed by the leyendas node when mTieneLeyenda
    ''' is True.
    ''' </summary>
    Private Function AgregaNodoNotariosPublicos()
        Dim xmlDoc As New Xml.XmlDocument
        Try

            With cNotarios
                .Version = "1.0"
                .DatosNotario = cDatosNotario
                .DatosOperacion = cDatosOperacion
                .DescInmuebles = cDescInmuebles
                .DatosAdquiriente = cDatosAdquiriente
                .DatosEnajenante = cDatosEnajenante
            End With

            ' Any failure in this block is passed on to the caller with its original cause.
            Dim [cDec] As String = SerializarNotarios(cNotarios)
            ' XmlDocument.Load reads the whole file into memory and closes it, so the temporary
            ' file can be deleted right after.
            xmlDoc.Load([cDec])
            If IO.File.Exists([cDec]) Then
                IO.File.Delete([cDec])
            End If

        Catch ex As Exception
            Throw
        End Try

        ' Removes the xmlns:notariospublicos declaration the serializer placed on the root.
        ' GetElementsByTagName matches the qualified name, so this lookup depends on the prefix
        ' registered in SerializarNotarios, and indexing (0) throws if no such element exists.
        xmlDoc.GetElementsByTagName("notariospublicos:NotariosPublicos")(0).Attributes.RemoveNamedItem("xmlns:notariospublicos")


        Dim lnodes As New List(Of XmlElement)
        lnodes.Add(xmlDoc.DocumentElement)

        ' The leyendas element is added as the second array item, after the notarios root.
        If mTieneLeyenda = True Then
            lnodes.Add(DevuelveNodoLeyendas())
        End If
        Return lnodes.ToArray
    End Function

    ''' <summary>
    ''' Performs the same completion and serialization as AgregaNodoNotariosPublicos, but returns
    ''' only the notarios XmlElement, without any leyendas node.
    ''' </summary>
    Private Function DevuelveNodoNotarios() As XmlElement

        Dim xmlDoc As New XmlDocument
        Try

            With cNotarios
                .Version = "1.0"
                .DatosNotario = cDatosNotario
                .DatosOperacion = cDatosOperacion
                .DescInmuebles = cDescInmuebles
                .DatosAdquiriente = cDatosAdquiriente
                .DatosEnajenante = cDatosEnajenante
            End With

            Dim [cDec] As String = SerializarNotarios(cNotarios)
            xmlDoc.Load([cDec])
            If IO.File.Exists([cDec]) Then
                IO.File.Delete([cDec])
            End If

        Catch ex As Exception
            Throw
        End Try

        xmlDoc.GetElementsByTagName("notariospublicos:NotariosPublicos")(0).Attributes.RemoveNamedItem("xmlns:notariospublicos")

        Return xmlDoc.DocumentElement
    End Function

    ''' <summary>
    ''' Writes the NotariosPublicos object as UTF-8 XML to a new temporary file and returns its
    ''' path; the caller loads that file and is responsible for deleting it.
    ''' </summary>
    Private Function SerializarNotarios(notario As NotariosPublicos) As String

        Dim routeActual = System.Environment.CurrentDirectory
        ' GetTempFileName creates an empty file to reserve a unique name; it is deleted here so
        ' XmlTextWriter can create it afresh.
        Dim tempRouteFile As String = IO.Path.GetTempFileName
        If IO.File.Exists(tempRouteFile) Then IO.File.Delete(tempRouteFile)
        Dim writer As XmlTextWriter = New XmlTextWriter(tempRouteFile, Encoding.UTF8)
        Dim nameSpaces As New Xml.Serialization.XmlSerializerNamespaces
        '// "" - FORZA A NO MANDAR EL NAMESPACE STANDARD
        nameSpaces.Add("notariospublicos", "http://www.sat.gob.mx/notariospublicos")

        Dim xmlS As New Xml.Serialization.XmlSerializer(GetType(NotariosPublicos))
        Try
            xmlS.Serialize(writer, notario, nameSpaces)
        Catch
            writer.Close()
            If IO.File.Exists(tempRouteFile) Then IO.File.Delete(tempRouteFile)
            Throw
        End Try
        ' Closing flushes the XML to disk; callers load the file only after this method returns.
        writer.Close()
        writer = Nothing
        nameSpaces = Nothing
        Return tempRouteFile
    End Function

    ''' <summary>
    ''' Fills the notary section in place, so a repeated call overwrites the earlier values.
    ''' </summary>
    Public Sub AgregaNotario(NumNotaria As String, CURP As String, EntidadFederativa As String, Adscripcion As String)
        With cDatosNotario
            .NumNotaria = NumNotaria
            .CURP = CURP
            .EntidadFederativa = EntidadFederativa
            .Adscripcion = Adscripcion
        End With
    End Sub

    ''' <summary>
    ''' Amounts are stored exactly as given, with no FormatNumber rounding as applied to the Carta
    ''' Porte weights.
    ''' </summary>
    Public Sub AgregaDatosDeOperacion(NumInstrumentoNotarial As String, FechaInstNotarial As String, Subtotal As Double, IVA As Double, MontoOperacion As Double)
        With cDatosOperacion
            .NumInstrumentoNotarial = NumInstrumentoNotarial
            .FechaInstNotarial = FechaInstNotarial
            .Subtotal = Subtotal
            .IVA = IVA
            .MontoOperacion = MontoOperacion
        End With
    End Sub

    ''' <summary>
    ''' Each call appends one property and refreshes cDescInmuebles with an array of every property
    ''' added so far, so the published array is current after any call.
    ''' </summary>
    Public Sub AgregaInmueble(TipoInmueble As String, Calle As String, NoInterior As String, NoExterior As String, Colonia As String, Localidad As String, Referencia As String, Municipio As String, Estado As String, Pais As String, CodigoPostal As String)
        Dim N As New NotariosPublicosDescInmueble
        With N
            .TipoInmueble = TipoInmueble
            .Calle = Calle
            .NoInterior = NoInterior
            .NoExterior = NoExterior
            .Colonia = Colonia
            .Localidad = Localidad
            .Referencia = Referencia
            .Municipio = Municipio
            .Estado = Estado
            .Pais = Pais
            .CodigoPostal = CodigoPostal
        End With

        Inmuebles.Add(N)
        cDescInmuebles = Inmuebles.ToArray
    End Sub

    ''' <summary>
    ''' Adds one co-owner to EnajenanteHijo and republishes the full list on
    ''' Enajenante.DatosEnajenanteCopSC.
    ''' </summary>
    Public Sub AgregaDatosEnajenanteCopSC(RFC As String, CURP As String, Nombre As String, ApellidoPaterno As String, ApellidoMaterno As String, Porcentaje As String)
        EnajenanteHijo.Add(New NotariosPublicosDatosEnajenanteDatosEnajenantesCopSCDatosEnajenanteCopSC With {.RFC = RFC, .CURP = CURP, .Nombre = Nombre, .ApellidoPaterno = ApellidoPaterno, .ApellidoMaterno = ApellidoMaterno, .Porcentaje = Porcentaje})
        Enajenante.DatosEnajenanteCopSC = EnajenanteHijo.ToArray
    End Sub

    ''' <summary>
    ''' Sets the co-ownership value and attaches the Enajenante holder, filled by
    ''' AgregaDatosEnajenanteCopSC, as the section's Item.
    ''' </summary>
    Public Sub AgregaDatosEnajenanteVarios(CoproSocConyugalE As NotariosPublicosDatosEnajenanteCoproSocConyugalE)
        cDatosEnajenante.CoproSocConyugalE = CoproSocConyugalE
        cDatosEnajenante.Item = Enajenante
    End Sub


    ''' <summary>
    ''' Variant where the caller supplies the object for Item directly; Obj is stored as given,
    ''' untyped.
    ''' </summary>
    Public Sub AgregaDatosEnajenante(CoproSocConyugalE As NotariosPublicosDatosEnajenanteCoproSocConyugalE, Obj As Object)
        cDatosEnajenante.CoproSocConyugalE = CoproSocConyugalE
        cDatosEnajenante.Item = Obj
    End Sub

    ''' <summary>
    ''' Does the same for the acquiring side as AgregaDatosEnajenanteCopSC does for the transferring
    ''' side: appends one entry to AdquirienteHijo and republishes the list on Adquiriente.
    ''' </summary>
    Public Sub AgregaDatosAdquirientesCopSC(RFC As String, CURP As String, Nombre As String, ApellidoPaterno As String, ApellidoMaterno As String, Porcentaje As String)
        AdquirienteHijo.Add(New NotariosPublicosDatosAdquirienteDatosAdquirientesCopSCDatosAdquirienteCopSC With {.RFC = RFC, .CURP = CURP, .Nombre = Nombre, .ApellidoPaterno = ApellidoPaterno, .ApellidoMaterno = ApellidoMaterno, .Porcentaje = Porcentaje})
        Adquiriente.DatosAdquirienteCopSC = AdquirienteHijo.ToArray
    End Sub
    ''' <summary>
    ''' Attaches the Adquiriente holder, filled by AgregaDatosAdquirientesCopSC, as Item, together
    ''' with the co-ownership value.
    ''' </summary>
    Public Sub AgregaDatosAdquirienteVarios(CoproSocConyugalE As NotariosPublicosDatosAdquirienteCoproSocConyugalE)
        cDatosAdquiriente.CoproSocConyugalE = CoproSocConyugalE
        cDatosAdquiriente.Item = Adquiriente
    End Sub
    ''' <summary>
    ''' Stores the caller's object as Item, untyped, along with the co-ownership value.
    ''' </summary>
    Public Sub AgregaDatosAdquiriente(CoproSocConyugalE As NotariosPublicosDatosAdquirienteCoproSocConyugalE, Obj As Object)
        cDatosAdquiriente.CoproSocConyugalE = CoproSocConyugalE
        cDatosAdquiriente.Item = Obj
    End Sub


    ''' <summary>
    ''' Writes the instEducativas object with the iedu prefix to a temporary file and returns its
    ''' path. The Finally block closes the writer whether or not Serialize throws, and any exception
    ''' still propagates.
    ''' </summary>
    Private Function SerializarIEDU(Escuela As instEducativas) As String
        Dim routeActual = System.Environment.CurrentDirectory
        Dim tempRouteFile As String = IO.Path.GetTempFileName
        If IO.File.Exists(tempRouteFile) Then IO.File.Delete(tempRouteFile)
        Dim writer As XmlTextWriter = New XmlTextWriter(tempRouteFile, Encoding.UTF8)
        Dim nameSpaces As New Xml.Serialization.XmlSerializerNamespaces
        '// "" - FORZA A NO MANDAR EL NAMESPACE STANDARD
        nameSpaces.Add("iedu", "http://www.sat.gob.mx/iedu")

        Dim xmlS As New Xml.Serialization.XmlSerializer(GetType(instEducativas))
        Try
            xmlS.Serialize(writer, Escuela, nameSpaces)
        Finally
            writer.Close()
        End Try
        writer = Nothing
        nameSpaces = Nothing
        Return tempRouteFile
    End Function
    ''' <summary>
    ''' Sets mTieneEscuela before serializing, so the flag is already True if a later step throws.
    ''' Returns a one-element XmlElement array holding the iedu root, with its local xmlns:iedu
    ''' declaration removed.
    ''' </summary>
    Public Function DevuelveNodoIEDU(Escuela As instEducativas)

        Dim xmlDoc As New XmlDocument

        Try
            mTieneEscuela = True
            Dim [cDec] As String = SerializarIEDU(Escuela)
            xmlDoc.Load([cDec])
            If IO.File.Exists([cDec]) Then
                IO.File.Delete([cDec])
            End If

        Catch ex As Exception
            Throw
        End Try

        ' As with notarios, this qualified-name lookup depends on the iedu prefix registered in
        ' SerializarIEDU; indexing (0) throws if the element is absent.
        xmlDoc.GetElementsByTagName("iedu:instEducativas")(0).Attributes.RemoveNamedItem("xmlns:iedu")
        Dim lnodes As New List(Of XmlElement)
        lnodes.Add(xmlDoc.DocumentElement)

        Return lnodes.ToArray
    End Function

    ''' <summary>
    ''' Appends the iedu namespace and XSD pair to the root schemaLocation of the saved CFDI, with
    ''' the same precondition that the attribute already exists.
    ''' </summary>
    Private Sub AgregaSchemaLocationEscuela(cfdi As String)
        Dim objXML As Xml.Linq.XDocument = Xml.Linq.XDocument.Load(cfdi)


        Dim schemaLocation As Xml.Linq.XAttribute = objXML.Root.Attributes().FirstOrDefault(Function(x) x.Name.LocalName.Equals("schemaLocation"))
        Dim ValorNuevoSL As String = "http://www.sat.gob.mx/iedu http://www.sat.gob.mx/sitio_internet/cfd/iedu/iedu.xsd"
        schemaLocation.SetValue(schemaLocation.Value + " " + ValorNuevoSL)
        objXML.Save(cfdi)
    End Sub

    ''' <summary>
    ''' Appends the terceros 1.1 namespace and XSD pair in the same way, rewriting the file in
    ''' place.
    ''' </summary>
    Private Sub AgregaSchemaLocationTerceros11(cfdi As String)
        Dim objXML As Xml.Linq.XDocument = Xml.Linq.XDocument.Load(cfdi)


        Dim schemaLocation As Xml.Linq.XAttribute = objXML.Root.Attributes().FirstOrDefault(Function(x) x.Name.LocalName.Equals("schemaLocation"))
        Dim ValorNuevoSL As String = "http://www.sat.gob.mx/terceros http://www.sat.gob.mx/sitio_internet/cfd/terceros/terceros11.xsd"
        schemaLocation.SetValue(schemaLocation.Value + " " + ValorNuevoSL)
        objXML.Save(cfdi)
    End Sub

    ''' <summary>
    ''' Uses the same temporary-file serialization as SerializarIEDU, under the terceros prefix.
    ''' </summary>
    Private Function SerializarPorTerceros(PorTerceros As PorCuentadeTerceros) As String
        Dim routeActual = System.Environment.CurrentDirectory
        Dim tempRouteFile As String = IO.Path.GetTempFileName
        If IO.File.Exists(tempRouteFile) Then IO.File.Delete(tempRouteFile)
        Dim writer As XmlTextWriter = New XmlTextWriter(tempRouteFile, Encoding.UTF8)
        Dim nameSpaces As New Xml.Serialization.XmlSerializerNamespaces
        '// "" - FORZA A NO MANDAR EL NAMESPACE STANDARD
        nameSpaces.Add("terceros", "http://www.sat.gob.mx/terceros")

        Dim xmlS As New Xml.Serialization.XmlSerializer(GetType(PorCuentadeTerceros))
        Try
            xmlS.Serialize(writer, PorTerceros, nameSpaces)
        Finally
            writer.Close()
        End Try
        writer = Nothing
        nameSpaces = Nothing
        Return tempRouteFile
    End Function
    ''' <summary>
    ''' Sets mTienePorTerceros, serializes the object and returns a one-element array holding the
    ''' PorCuentadeTerceros root, with xmlns:terceros removed.
    ''' </summary>
    Public Function DevuelveNodoPorTerceros(PorTerceros As PorCuentadeTerceros)

        Dim xmlDoc As New XmlDocument

        Try
            mTienePorTerceros = True
            Dim [cDec] As String = SerializarPorTerceros(PorTerceros)
            xmlDoc.Load([cDec])
            If IO.File.Exists([cDec]) Then
                IO.File.Delete([cDec])
            End If

        Catch ex As Exception
            Throw
        End Try

        xmlDoc.GetElementsByTagName("terceros:PorCuentadeTerceros")(0).Attributes.RemoveNamedItem("xmlns:terceros")
        Dim lnodes As New List(Of XmlElement)
        lnodes.Add(xmlDoc.DocumentElement)

        Return lnodes.ToArray
    End Function

    ''' <summary>
    ''' Appends the divisas namespace and XSD pair to the saved CFDI's schemaLocation.
    ''' </summary>
    Private Sub AgregaSchemaLocationDivisas(cfdi As String)
        Dim objXML As Xml.Linq.XDocument = Xml.Linq.XDocument.Load(cfdi)


        Dim schemaLocation As Xml.Linq.XAttribute = objXML.Root.Attributes().FirstOrDefault(Function(x) x.Name.LocalName.Equals("schemaLocation"))
        Dim ValorNuevoSL As String = "http://www.sat.gob.mx/divisas http://www.sat.gob.mx/sitio_internet/cfd/divisas/divisas.xsd"
        schemaLocation.SetValue(schemaLocation.Value + " " + ValorNuevoSL)
        objXML.Save(cfdi)
    End Sub

    ''' <summary>
    ''' Each call creates a new Divisas object, discarding any earlier one, and sets version 1.0 and
    ''' the given operation type. AgregaNodoDivisas and DevuelveNodoDivisas serialize whatever
    ''' cDivisas holds, so this must run first.
    ''' </summary>
    Public Sub AgregaTipoOperacionDivisa(tipoOperacion As DivisasTipoOperacion)
        cDivisas = New Divisas
        With cDivisas
            .version = "1.0"
            .tipoOperacion = tipoOperacion
        End With
    End Sub

    ''' <summary>
    ''' Returns the Divisas root, with xmlns:divisas removed, followed by the leyendas node when
    ''' mTieneLeyenda is True.
    ''' </summary>
    Private Function AgregaNodoDivisas()
        Dim xmlDoc As New System.Xml.XmlDocument
        Try
            Dim [cDec] As String = SerializarDivisas(cDivisas)
            xmlDoc.Load([cDec])
            If IO.File.Exists([cDec]) Then
                IO.File.Delete([cDec])
            End If

        Catch ex As Exception
            Throw
        End Try

        xmlDoc.GetElementsByTagName("divisas:Divisas")(0).Attributes.RemoveNamedItem("xmlns:divisas")

        Dim lnodes As New List(Of XmlElement)

        lnodes.Add(xmlDoc.DocumentElement)
        If mTieneLeyenda = True Then
            lnodes.Add(DevuelveNodoLeyendas())
        End If

        Return lnodes.ToArray
    End Function

    ''' <summary>
    ''' Single-element counterpart of AgregaNodoDivisas, returned without leyendas.
    ''' </summary>
    Private Function DevuelveNodoDivisas() As XmlElement

        Dim xmlDoc As New System.Xml.XmlDocument
        Try
            Dim [cDec] As String = SerializarDivisas(cDivisas)
            xmlDoc.Load([cDec])
            If IO.File.Exists([cDec]) Then
                IO.File.Delete([cDec])
            End If

        Catch ex As Exception
            Throw
        End Try

        xmlDoc.GetElementsByTagName("divisas:Divisas")(0).Attributes.RemoveNamedItem("xmlns:divisas")

        Return xmlDoc.DocumentElement
    End Function

    Private Function SerializarDivisas(divisa As Divisas) As String

        Dim routeActual = System.Environment.CurrentDirectory
        Dim tempRouteFile As String = IO.Path.GetTempFileName
        If IO.File.Exists(tempRouteFile) Then IO.File.Delete(tempRouteFile)
        ' UTF8Encoding.UTF8 resolves to the shared Encoding.UTF8 instance, so this output uses the
        ' same encoding as the other serializers.
        Dim writer As XmlTextWriter = New XmlTextWriter(tempRouteFile, UTF8Encoding.UTF8)
        Dim nameSpaces As New Xml.Serialization.XmlSerializerNamespaces

        '// "" - FORZA A NO MANDAR EL NAMESPACE STANDARD
        nameSpaces.Add("divisas", "http://www.sat.gob.mx/divisas")
        Dim xmlS As New Xml.Serialization.XmlSerializer(GetType(Divisas))
        Try
            xmlS.Serialize(writer, divisa, nameSpaces)
        Finally
            writer.Close()
        End Try
        writer = Nothing
        nameSpaces = Nothing

        Return tempRouteFile
    End Function

    ''' <summary>
    ''' Appends the ComercioExterior11 namespace and XSD pair to the saved CFDI's schemaLocation.
    ''' </summary>
    Private Sub AgregaSchemaLocationComercioExterior(cfdi As String)
        Dim objXML As Xml.Linq.XDocument = Xml.Linq.XDocument.Load(cfdi)

        Dim schemaLocation As Xml.Linq.XAttribute = objXML.Root.Attributes().FirstOrDefault(Function(x) x.Name.LocalName.Equals("schemaLocation"))
        Dim ValorNuevoSL As String = "http://www.sat.gob.mx/ComercioExterior11 http://www.sat.gob.mx/sitio_internet/cfd/ComercioExterior11/ComercioExterior11.xsd"
        schemaLocation.SetValue(schemaLocation.Value + " " + ValorNuevoSL)
        objXML.Save(cfdi)
    End Sub

#Region "Complement Comercio Exterior"


    ''' <summary>
    ''' Overwrites the emitter's CURP and replaces its domicile with a new object on each call.
    ''' </summary>
    Public Sub AgregaEmisorComercioExterior(Curp As String, Calle As String, NumeroExterior As String, NumeroInterior As String, Colonia As String, Localidad As String, Referencia As String, Municipio As String, Estado As String, Pais As String, CodigoPostal As String)

        With cEmisorComercioExterior
            .Curp = Curp
            .Domicilio = New ComercioExteriorEmisorDomicilio With {.Calle = Calle, .NumeroExterior = NumeroExterior,
                .NumeroInterior = NumeroInterior, .Colonia = Colonia, .Localidad = Localidad,
                .Referencia = Referencia, .Municipio = Municipio, .Estado = Estado,
                .Pais = Pais, .CodigoPostal = CodigoPostal}
        End With
    End Sub
    ''' <summary>
    ''' Appends one owner and republishes all owners added so far as cPropietarioComercioExterior.
    ''' </summary>
    Public Sub AgregaPropietarioComercioExterior(NumRegIdTrib As String, ResidenciaFiscal As String)

        PropietarioCE.Add(New ComercioExteriorPropietario With {.NumRegIdTrib = NumRegIdTrib, .ResidenciaFiscal = ResidenciaFiscal})
        cPropietarioComercioExterior = PropietarioCE.ToArray
    End Sub
    ''' <summary>
    ''' Overwrites the receiver's tax ID and replaces its domicile; only the latest call takes
    ''' effect.
    ''' </summary>
    Public Sub AgregaReceptorComercioExterior(NumRegIdTrib As String, Calle As String, NumeroExterior As String, NumeroInterior As String, Colonia As String, Localidad As String, Referencia As String, Municipio As String, Estado As String, Pais As String, CodigoPostal As String)
        With cReceptorComercioExterior
            .NumRegIdTrib = NumRegIdTrib

            .Domicilio = New ComercioExteriorReceptorDomicilio With {.Calle = Calle, .NumeroExterior = NumeroExterior,
                .NumeroInterior = NumeroInterior, .Colonia = Colonia, .Localidad = Localidad,
                .Referencia = Referencia, .Municipio = Municipio, .Estado = Estado,
                .Pais = Pais, .CodigoPostal = CodigoPostal}

        End With

    End Sub

    ''' <summary>
    ''' Each call adds one recipient with exactly one address; the local list only wraps that
    ''' address into a one-item array. cDestinatarioComercioExterior is then refreshed with all
    ''' recipients so far.
    ''' </summary>
    Public Sub AgregaDestinatarioComercioExterior(NumRegIdTrib As String, Nombre As String, Calle As String, NumeroExterior As String, NumeroInterior As String, Colonia As String, Localidad As String, Referencia As String, Municipio As String, Estado As String, Pais As String, CodigoPostal As String)

        Dim lDireccion As New List(Of ComercioExteriorDestinatarioDomicilio)


        lDireccion.Add(New ComercioExteriorDestinatarioDomicilio With {.Calle = Calle, .NumeroExterior = NumeroExterior,
                .NumeroInterior = NumeroInterior, .Colonia = Colonia, .Localidad = Localidad,
                .Referencia = Referencia, .Municipio = Municipio, .Estado = Estado, .Pais = Pais, .CodigoPostal = CodigoPostal})


        DestinatarioCE.Add(New ComercioExteriorDestinatario With {.NumRegIdTrib = NumRegIdTrib, .Nombre = Nombre, .Domicilio = lDireccion.ToArray})

        cDestinatarioComercioExterior = DestinatarioCE.ToArray


    End Sub
    ''' <summary>
    ''' Queues specific descriptions for the next AgregaMercanciaComercioExteriorV2 call, which
    ''' consumes the queue and clears it.
    ''' </summary>
    Public Sub AgregaMercanciaDescripcionesComercioExterior(Marca As String, Modelo As String, SubModelo As String, NumeroSerie As String)

        CaracteristicasDeLaMercancia.Add(New ComercioExteriorMercanciaDescripcionesEspecificas With {.Marca = Marca, .Modelo = Modelo, .SubModelo = SubModelo, .NumeroSerie = NumeroSerie})

    End Sub

    ''' <summary>
    ''' Adds one customs item built from the queued descriptions and republishes every item as
    ''' cMercanciasComercioExterior.
    ''' </summary>
    Public Sub AgregaMercanciaComercioExteriorV2(NoIdentificacion As String, FraccionArancelaria As String, CantidadAduana As Double, UnidadAduana As String,
                                                 ValorUnitarioAduana As Double, ValorDolares As Double)

        With MercanciaCE
            .Add(New ComercioExteriorMercancia With {.NoIdentificacion = NoIdentificacion,
                                        .FraccionArancelaria = FraccionArancelaria,
                                        .CantidadAduana = FormatNumber(CantidadAduana, 3),
                                        .CantidadAduanaSpecified = IIf(CantidadAduana > 0, True, False),
                                        .UnidadAduana = UnidadAduana,
                                        .ValorDolares = FormatNumber(ValorDolares, 2),
                                        .ValorUnitarioAduana = FormatNumber(ValorUnitarioAduana, 2),
                                        .ValorUnitarioAduanaSpecified = True,
                                        .DescripcionesEspecificas = IIf(CaracteristicasDeLaMercancia.Count = 0, Nothing, CaracteristicasDeLaMercancia.ToArray)
                                        }
                     )
            ' The published array is refreshed after every item, so it stays complete without a
            ' final step.
            cMercanciasComercioExterior = MercanciaCE.ToArray
        End With
        ' Clearing after the copy keeps these descriptions from being attached to the next
        ' mercancía.
        CaracteristicasDeLaMercancia.Clear()

    End Sub
#End Region

End Class
