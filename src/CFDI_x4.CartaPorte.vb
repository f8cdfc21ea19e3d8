' Builds the XML for two complement sections of the document this partial class assembles: a
' partial-construction-service node and a CartaPorte transport node. The public Agrega methods
' fill class-level objects and lists one step at a time. Each parent call copies the pending child
' lists into arrays and then clears them, so children must be added before their parent. To get a
' node, an object is serialized with XmlSerializer to a temporary file, the file is loaded into an
' XmlDocument and deleted, and the prefix declaration is stripped from the root element. Separate
' routines append the complement's namespace and schema pair to the schemaLocation attribute of a
' saved file.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Linq
Imports System.Xml.Linq
Imports System.Web

Partial Public Class CFDI_x4

#Region "Servicios Parciales de Construcción"

    ''' <summary>
    ''' Returns Nothing when no permit number was set. Otherwise it returns an XmlElement array
    ''' holding the service node, followed by the legends node when mTieneLeyenda is set. The return
    ''' type is Object so that both outcomes fit one return type.
    ''' </summary>
    Private Function AgregaNodoServicioParcial() As Object
        Dim Retorno As Object
        Dim ServiciosParciales As New XmlDocument
        Try
            With cServicioParcial
            End With
            ' An empty NumPerLicoAut is taken to mean no partial-service data was supplied, so
            ' serialization and the temporary file are skipped entirely.
            If cServicioParcial.NumPerLicoAut = "" Then
                Retorno = Nothing
                GoTo Salir
            End If
            ' SerializarServicioParcial returns the path of a temporary file it wrote. The file
            ' must be loaded before it is deleted on the next line.
            Dim strCartaPorte As String = SerializarServicioParcial(cServicioParcial)
            ServiciosParciales.Load(strCartaPorte)
            If File.Exists(strCartaPorte) Then File.Delete(strCartaPorte)
        Catch ex As Exception
            Throw
        End Try
        ' The element keeps its namespace through its prefixed name. Only the explicit xmlns
        ' attribute is removed, so the declaration is not carried along as an attribute wherever
        ' this element is placed. The tag name depends on the prefix registered in
        ' SerializarServicioParcial.
        ServiciosParciales.GetElementsByTagName("servicioparcial:parcialesconstruccion")(0).Attributes.RemoveNamedItem("xmlns:servicioparcial")

        Dim LstComercial As New List(Of XmlElement)
        ' The service node goes first, and the optional legends node comes after it.
        LstComercial.Add(ServiciosParciales.DocumentElement)
        If mTieneLeyenda Then LstComercial.Add(DevuelveNodoLeyendas)
        Retorno = LstComercial.ToArray
Salir:
        Return Retorno
    End Function

    ''' <summary>
    ''' Same serialization path as AgregaNodoServicioParcial, but it returns only the single service
    ''' element. It has no empty-permit check, so it serializes whatever cServicioParcial holds.
    ''' </summary>
    Private Function DevuelveNodoServiciosParciales() As XmlElement
        Dim ServiciosParciales As New XmlDocument
        Try
            Dim strCartaPorte As String = SerializarServicioParcial(cServicioParcial)
            ServiciosParciales.Load(strCartaPorte)
            If File.Exists(strCartaPorte) Then File.Delete(strCartaPorte)
        Catch ex As Exception
            Throw
        End Try
        ServiciosParciales.GetElementsByTagName("servicioparcial:parcialesconstruccion")(0).Attributes.RemoveNamedItem("xmlns:servicioparcial")

        Return ServiciosParciales.DocumentElement
    End Function

    ''' <summary>
    ''' Public entry for the partial-service data. Omitted optional address parts become empty
    ''' strings.
    ''' </summary>
    Public Sub AgregaServicioParcial(Version As String, NumPerLicoAut As String, Calle As String, Municipio As String, Estado As String, CodigoPostal As String,
            Optional ByVal NoExterior As String = "", Optional ByVal NoInterior As String = "", Optional ByVal Colonia As String = "", Optional ByVal Localidad As String = "", Optional ByVal Referencia As String = "")

        ' Must run before the With block, because Inmueble is assigned the cDomicilioInmueble
        ' object that this call fills.
        AgregaDomicilioInmueble(Calle, Municipio, Estado, CodigoPostal, NoExterior, NoInterior, Colonia, Localidad, Referencia)

        With cServicioParcial
            .Version = Version
            .NumPerLicoAut = NumPerLicoAut
            .Inmueble = cDomicilioInmueble
        End With
    End Sub

    ''' <summary>
    ''' Overwrites every field of the shared cDomicilioInmueble, so a later call with fewer
    ''' arguments blanks out earlier values instead of keeping them.
    ''' </summary>
    Private Sub AgregaDomicilioInmueble(Calle As String, Municipio As String, Estado As String, CodigoPostal As String,
            Optional ByVal NoExterior As String = "", Optional ByVal NoInterior As String = "", Optional ByVal Colonia As String = "", Optional ByVal Localidad As String = "", Optional ByVal Referencia As String = "")

        With cDomicilioInmueble
            .Calle = Calle
            .Municipio = Municipio
            .Estado = Estado
            .CodigoPostal = CodigoPostal
            .NoExterior = NoExterior
            .NoInterior = NoInterior
            .Colonia = Colonia
            .Localidad = Localidad
            .Referencia = Referencia
        End With
    End Sub

    ''' <summary>
    ''' Writes the object as UTF-8 XML to a fresh temporary path and returns that path. The caller
    ''' owns the file and must delete it.
    ''' </summary>
    Private Function SerializarServicioParcial(ServicioParcial As parcialesconstruccion) As String
        Dim val As String = Environment.CurrentDirectory
        Dim SourcePath As String = Path.GetTempFileName
        ' GetTempFileName creates an empty file. It is removed here, and the writer then creates
        ' the file again at the same path.
        If File.Exists(SourcePath) Then File.Delete(SourcePath)
        Dim writer As System.Xml.XmlTextWriter = New System.Xml.XmlTextWriter(SourcePath, System.Text.Encoding.UTF8)
        Dim ns As XmlSerializerNamespaces = New XmlSerializerNamespaces()
        ns.Add("servicioparcial", "http://www.sat.gob.mx/servicioparcialconstruccion")

        Dim nodo As XmlSerializer = New XmlSerializer(GetType(parcialesconstruccion))
        Try
            nodo.Serialize(writer, ServicioParcial, ns)
        Finally
            writer.Close()
        End Try
        writer = Nothing
        ns = Nothing
        Return SourcePath
    End Function

    ''' <summary>
    ''' Loads the saved file and finds the first root attribute whose local name is schemaLocation,
    ''' whatever its prefix. It appends a space and the namespace/location pair, then saves over the
    ''' same file. For example, "A B" becomes "A B &lt;ns&gt; &lt;xsd&gt;".
    ''' </summary>
    Private Sub AgregaSchemaLocationServicioParcial(ByVal cfdi As String)
        Dim xDoc As XDocument = XDocument.Load(cfdi)

        Dim xAttributes = xDoc.Root.Attributes()
        Dim xAttribute = xAttributes.FirstOrDefault(Function(x) x.Name.LocalName.Equals("schemaLocation"))
        Dim Version As String = "http://www.sat.gob.mx/servicioparcialconstruccion http://www.sat.gob.mx/sitio_internet/cfd/servicioparcialconstruccion/servicioparcialconstruccion.xsd"
        xAttribute.SetValue($"{xAttribute.Value} {Version}")
        xDoc.Save(cfdi)
    End Sub

#End Region

#Region "Carta Porte"

    ''' <summary>
    ''' When Glb_CartaPorte_Jkr holds non-blank text, that text is parsed as XML and its root is
    ''' returned as is. Otherwise cCartaPorte is serialized through a temporary file.
    ''' </summary>
    Private Function DevuelveNodoCartaPorte() As XmlElement
        Dim CartaPorte20 As New XmlDocument
        Try
            If Len(Trim(Glb_CartaPorte_Jkr)) > 0 Then
                CartaPorte20.LoadXml(Glb_CartaPorte_Jkr)
            Else
                Dim strCartaPorte As String = SerializarCartaPorte(cCartaPorte)
                CartaPorte20.Load(strCartaPorte)
                If File.Exists(strCartaPorte) Then File.Delete(strCartaPorte)
            End If
        Catch ex As Exception
            Throw
        End Try
        ' Only the serialized path gets its prefix declaration stripped. Text supplied through
        ' Glb_CartaPorte_Jkr is left untouched, because its prefixes are not produced by the ns
        ' registration in SerializarCartaPorte.
        If Len(Trim(Glb_CartaPorte_Jkr)) = 0 Then CartaPorte20.GetElementsByTagName("cartaporte20:CartaPorte")(0).Attributes.RemoveNamedItem("xmlns:cartaporte20")

        Return CartaPorte20.DocumentElement
    End Function

    ''' <summary>
    ''' Serializes an XmlDocument with the same prefix registration and temporary-file pattern, and
    ''' returns the path for the caller to load and delete.
    ''' </summary>
    Private Function SerializarCartaPorteStr(ByVal Carta As XmlDocument) As String
        Dim val As String = Environment.CurrentDirectory
        Dim SourcePath As String = Path.GetTempFileName
        If File.Exists(SourcePath) Then File.Delete(SourcePath)
        Dim writer As System.Xml.XmlTextWriter = New System.Xml.XmlTextWriter(SourcePath, System.Text.Encoding.UTF8)
        Dim ns As XmlSerializerNamespaces = New XmlSerializerNamespaces()
        ns.Add("cartaporte20", "http://www.sat.gob.mx/CartaPorte20")

        Dim nodo As XmlSerializer = New XmlSerializer(GetType(XmlDocument))
        Try
            nodo.Serialize(writer, Carta, ns)
        Finally
            writer.Close()
        End Try
        writer = Nothing
        ns = Nothing
        Return SourcePath
    End Function

    ''' <summary>
    ''' Serializes a CartaPorte object to a temporary UTF-8 file and returns its path.
    ''' DevuelveNodoCartaPorte loads the file, deletes it and strips the declaration from the root.
    ''' </summary>
    Private Function SerializarCartaPorte(ByVal Carta As CartaPorte) As String
        Dim val As String = Environment.CurrentDirectory
        Dim SourcePath As String = Path.GetTempFileName
        If File.Exists(SourcePath) Then File.Delete(SourcePath)
        Dim writer As System.Xml.XmlTextWriter = New System.Xml.XmlTextWriter(SourcePath, System.Text.Encoding.UTF8)
        Dim ns As XmlSerializerNamespaces = New XmlSerializerNamespaces()
        ns.Add("cartaporte20", "http://www.sat.gob.mx/CartaPorte20")

        Dim nodo As XmlSerializer = New XmlSerializer(GetType(CartaPorte))
        Try
            nodo.Serialize(writer, Carta, ns)
        Finally
            writer.Close()
        End Try
        writer = Nothing
        ns = Nothing
        Return SourcePath
    End Function

    ''' <summary>
    ''' Same append-and-save logic as AgregaSchemaLocationServicioParcial, using the CartaPorte
    ''' namespace and schema pair.
    ''' </summary>
    Private Sub AgregaSchemaLocationCartaPorte(ByVal cfdi As String)

        Dim xDoc As XDocument = XDocument.Load(cfdi)

        Dim xAttributes = xDoc.Root.Attributes()
        Dim xAttribute = xAttributes.FirstOrDefault(Function(x) x.Name.LocalName.Equals("schemaLocation"))
        Dim Version As String = "http://www.sat.gob.mx/CartaPorte20 http://www.sat.gob.mx/sitio_internet/cfd/CartaPorte/CartaPorte20.xsd"
        xAttribute.SetValue($"{xAttribute.Value} {Version}")
        xDoc.Save(cfdi)
    End Sub
    ''' <summary>
    ''' Stores a new domicile in UbicacionDomicilio20. The next AgregaCartaPorteUbicacion20 call
    ''' attaches it and then resets it, so call this first for each location that needs an address.
    ''' </summary>
    Public Sub AgregaCartaPorteUbicacionDomicilio20(ByVal Calle As String, ByVal NumeroExterior As String, ByVal NumeroInterior As String, ByVal Colonia As String, ByVal Localidad As String,
             ByVal Referencia As String, ByVal Municipio As String, ByVal Estado As String,
            ByVal Pais As String, ByVal CodigoPostal As String)

        UbicacionDomicilio20 = New CartaPorteUbicacionDomicilio
        With UbicacionDomicilio20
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
    ''' Builds one location, attaches the pending domicile and appends the location to
    ''' UbicacionesCartaPorte20. If no domicile was added since the last location, Domicilio is
    ''' Nothing.
    ''' </summary>
    Public Sub AgregaCartaPorteUbicacion20(ByVal TipoUbicacion As String, ByVal IDUbicacion As String, ByVal RFCRemitenteDestinatario As String, ByVal NombreRemitenteDestinatario As String, ByVal NumRegIdTrib As String, ByVal ResidenciaFiscal As String, ByVal NumEstacion As String,
            ByVal NombreEstacion As String, ByVal NavegacionTrafico As String, ByVal FechaHoraSalidaLlegada As DateTime, ByVal TipoEstacion As String, ByVal DistanciaRecorrida As Double)

        Ubicacion20 = New CartaPorteUbicacion
        With Ubicacion20
            .Domicilio = UbicacionDomicilio20
            .TipoUbicacion = TipoUbicacion
            .IDUbicacion = IDUbicacion
            .RFCRemitenteDestinatario = RFCRemitenteDestinatario
            .NombreRemitenteDestinatario = NombreRemitenteDestinatario
            .NumRegIdTrib = NumRegIdTrib
            ' Each Specified flag controls whether XmlSerializer writes the optional attribute.
            ' Flags are set only for non-empty input, so empty strings are left out of the XML.
            If ResidenciaFiscal <> "" Then
                .ResidenciaFiscal = ResidenciaFiscal
                .ResidenciaFiscalSpecified = True
            End If
            If NumEstacion <> "" Then
                .NumEstacion = NumEstacion
                .NumEstacionSpecified = True
            End If
            .NombreEstacion = NombreEstacion
            If NavegacionTrafico <> "" Then .NavegacionTrafico = NavegacionTrafico
            ' IIf evaluates to True only for non-empty text, so an empty NavegacionTrafico leaves
            ' the attribute out.
            .NavegacionTraficoSpecified = IIf(NavegacionTrafico = "", False, True)
            .FechaHoraSalidaLlegada = FechaHoraSalidaLlegada
            .TipoEstacion = TipoEstacion
            ' The value is always assigned but is written only when non-empty.
            If TipoEstacion <> "" Then .TipoEstacionSpecified = True
            .DistanciaRecorrida = DistanciaRecorrida
            ' The Double converts to Boolean, so any nonzero distance is emitted. For example,
            ' 12.5 sets the flag, while 0 leaves the attribute out.
            If DistanciaRecorrida Then .DistanciaRecorridaSpecified = True
            UbicacionesCartaPorte20.Add(Ubicacion20)
        End With
        ' Resetting both fields keeps the next location from reusing this domicile.
        UbicacionDomicilio20 = Nothing
        Ubicacion20 = Nothing
    End Sub

    ''' <summary>
    ''' Adds a quantity row that the next AgregaCartaPorteMercancia20 call copies into its goods
    ''' item. FormatNumber rounds to six decimals, for example 2.5 becomes "2.500000". Digit
    ''' grouping follows the regional settings.
    ''' </summary>
    Public Sub AgregaCartaPorteMercanciaCantidadTransporta20(ByVal Cantidad As Double,
            ByVal IDOrigen As String, ByVal IDDestino As String, ByVal CvesTransporte As String)
        Dim Mercancia As New CartaPorteMercanciasMercanciaCantidadTransporta
        With Mercancia
            .Cantidad = FormatNumber(Cantidad, 6)
            .IDOrigen = IDOrigen
            .IDDestino = IDDestino
            .CvesTransporte = CvesTransporte
            ' The key is flagged only when non-empty, so an empty CvesTransporte is not emitted.
            .CvesTransporteSpecified = IIf(CvesTransporte = "", False, True)
        End With
        MercanciaCantidadTransporta20.Add(Mercancia)
    End Sub

    ''' <summary>
    ''' Accumulates identification guides until the next AgregaCartaPorteMercancia20 call copies and
    ''' clears the list.
    ''' </summary>
    Public Sub AgregaCartaPorteMercanciaGuiasIdentificacion20(ByVal NumeroGuiaIdentificacion As String, ByVal DescripGuiaIdentificacion As String, ByVal PesoGuiaIdentificacion As Double)
        Dim Mercancia As New CartaPorteMercanciasMercanciaGuiasIdentificacion
        With Mercancia
            .NumeroGuiaIdentificacion = NumeroGuiaIdentificacion
            .DescripGuiaIdentificacion = DescripGuiaIdentificacion
            .PesoGuiaIdentificacion = PesoGuiaIdentificacion
        End With
        MercanciaGuiasIdentificacion20.Add(Mercancia)
    End Sub

    ''' <summary>
    ''' Accumulates customs document numbers for the next goods item, which copies and clears the
    ''' list.
    ''' </summary>
    Public Sub AgregaCartaPorteMercanciaPedimentos20(ByVal Pedimento As String)
        Dim MercPedi As New CartaPorteMercanciasMercanciaPedimentos
        With MercPedi
            .Pedimento = Pedimento
        End With
        MercanciaPedimentos20.Add(MercPedi)
    End Sub

    ''' <summary>
    ''' Replaces the pending detail object. AgregaCartaPorteMercancia20 does not reset it, so the
    ''' same detail stays attached to later goods items until this is called again. A NumPiezas of 0
    ''' leaves the piece count out.
    ''' </summary>
    Public Sub AgregaCartaPorteMercanciaDetalle20(ByVal UnidadPesoMerc As String, ByVal PesoBruto As Double, ByVal PesoNeto As Double, ByVal PesoTara As Double, ByVal NumPiezas As Integer)
        MercanciaDetalle20 = New CartaPorteMercanciasMercanciaDetalleMercancia
        With MercanciaDetalle20
            .UnidadPesoMerc = UnidadPesoMerc
            .PesoBruto = PesoBruto
            .PesoNeto = PesoNeto
            .PesoTara = PesoTara
            .NumPiezas = NumPiezas
            .NumPiezasSpecified = IIf(NumPiezas = 0, False, True)
        End With
    End Sub

    ''' <summary>
    ''' Assembles one goods item from its arguments plus the pending detail, quantity, customs and
    ''' guide lists, then appends it to MercanciaLista20. Call the child Agrega methods for this
    ''' item before this one.
    ''' </summary>
    Public Sub AgregaCartaPorteMercancia20(ByVal BienesTransp As String, ByVal ClaveSTCC As String, ByVal Descripcion As String, ByVal Cantidad As Double, ByVal ClaveUnidad As String, ByVal Unidad As String, ByVal Dimensiones As String,
            ByVal MaterialPeligroso As String, ByVal CveMaterialPeligroso As String, ByVal Embalaje As String, ByVal DescripEmbalaje As String, ByVal PesoEnKg As Double, ByVal ValorMercancia As String,
            ByVal ValorMercanciaSpecified As Boolean, ByVal Moneda As String, ByVal FraccionArancelaria As String, ByVal UUIDComercioExt As String)
        Dim Mercancia As New CartaPorteMercanciasMercancia
        With Mercancia
            .BienesTransp = BienesTransp
            .ClaveSTCC = ClaveSTCC
            .Descripcion = Descripcion
            .Cantidad = Cantidad
            .ClaveUnidad = ClaveUnidad
            .Unidad = Unidad
            .Dimensiones = Dimensiones
            If MaterialPeligroso <> "" Then
                .MaterialPeligroso = MaterialPeligroso
                .MaterialPeligrosoSpecified = True
            End If
            If CveMaterialPeligroso <> "" Then
                .CveMaterialPeligroso = CveMaterialPeligroso
                .CveMaterialPeligrosoSpecified = True
            End If
            If Embalaje <> "" Then
                .Embalaje = Embalaje
                .EmbalajeSpecified = True
            End If
            .DescripEmbalaje = DescripEmbalaje
            ' Rounds the weight to three decimals, for example 1500.4567 becomes "1,500.457" when
            ' the regional settings group digits with commas.
            .PesoEnKg = FormatNumber(PesoEnKg, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            .ValorMercancia = ValorMercancia
            ' Unlike the other optional values, the caller sets this flag directly, so a value can
            ' be supplied but still left out of the XML.
            .ValorMercanciaSpecified = ValorMercanciaSpecified
            If Moneda <> "" Then
                .Moneda = Moneda
                .MonedaSpecified = True
            End If
            If FraccionArancelaria <> "" Then
                .FraccionArancelaria = FraccionArancelaria
                .FraccionArancelariaSpecified = True
            End If
            .UUIDComercioExt = UUIDComercioExt
            .DetalleMercancia = MercanciaDetalle20
            ' ToArray copies the list contents, so clearing the lists afterwards does not empty
            ' this item's arrays.
            .CantidadTransporta = MercanciaCantidadTransporta20.ToArray
            .Pedimentos = MercanciaPedimentos20.ToArray
            .GuiasIdentificacion = MercanciaGuiasIdentificacion20.ToArray
        End With
        MercanciaLista20.Add(Mercancia)

        ' Clearing the lists makes the next goods item start with no quantities, guides or customs
        ' documents.
        MercanciaCantidadTransporta20.Clear()
        MercanciaGuiasIdentificacion20.Clear()
        MercanciaPedimentos20.Clear()
    End Sub

    ''' <summary>
    ''' Mutates the existing IdentificacionVehicular20 object instead of creating a new one, so that
    ''' object must already exist. The same object is later linked by
    ''' AgregaCartaPorteMercanciasAutotransporte20.
    ''' </summary>
    Public Sub AgregaCartaPorteMercanciasAutotransporteIdentificacionVehicular20(ByVal ConfigVehicular As String, ByVal PlacaVM As String, ByVal AnioModeloVM As Integer)
        With IdentificacionVehicular20
            .ConfigVehicular = ConfigVehicular
            .AnioModeloVM = AnioModeloVM
            .PlacaVM = PlacaVM
        End With
    End Sub

    ''' <summary>
    ''' Collects trailers until AgregaCartaPorteMercanciasAutotransporte20 copies and clears the
    ''' list.
    ''' </summary>
    Public Sub AgregaCartaPorteMercanciasAutotransporteRemolque20(ByVal SubTipoRem As String, ByVal Placa As String)
        Dim oRemolque As New CartaPorteMercanciasAutotransporteRemolque
        With oRemolque
            .SubTipoRem = SubTipoRem
            .Placa = Placa
        End With
        Remolques20.Add(oRemolque)
    End Sub

    ''' <summary>
    ''' Fills the existing Seguros20 object in place. PrimaSeguro is emitted only when non-empty.
    ''' </summary>
    Public Sub AgregaCartaPorteMercanciasAutotransporteSeguros20(ByVal AseguraRespCivil As String, ByVal PolizaRespCivil As String, ByVal AseguraMedAmbiente As String, ByVal PolizaMedAmbiente As String,
            ByVal AseguraCarga As String, ByVal PolizaCarga As String, ByVal PrimaSeguro As String)

        With Seguros20
            .AseguraRespCivil = AseguraRespCivil
            .PolizaRespCivil = PolizaRespCivil
            .AseguraMedAmbiente = AseguraMedAmbiente
            .PolizaMedAmbiente = PolizaMedAmbiente
            .AseguraCarga = AseguraCarga
            .PolizaCarga = PolizaCarga
            If PrimaSeguro <> "" Then
                .PrimaSeguro = PrimaSeguro
                .PrimaSeguroSpecified = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds the road-transport node from the trailers, vehicle identification and insurance
    ''' gathered earlier, so those calls must come first. Count converts to Boolean, so Remolques is
    ''' set only when at least one trailer exists.
    ''' </summary>
    Public Sub AgregaCartaPorteMercanciasAutotransporte20(ByVal PermSCT As String, ByVal NumPermisoSCT As String)

        Autotransporte20 = New CartaPorteMercanciasAutotransporte
        With Autotransporte20
            If Not Remolques20 Is Nothing Then
                If Remolques20.Count Then .Remolques = Remolques20.ToArray
            End If
            .IdentificacionVehicular = IdentificacionVehicular20
            .Seguros = Seguros20
            .PermSCT = PermSCT
            .NumPermisoSCT = NumPermisoSCT
        End With
        ' Clearing the list lets a later road-transport node start without these trailers.
        Remolques20.Clear()
    End Sub

    ''' <summary>
    ''' Collects containers until AgregaCartaPorteMercanciasTransporteMaritimo20 copies and clears
    ''' the list.
    ''' </summary>
    Public Sub AgregaCartaPorteMercanciasTransporteMaritimoContenedor20(ByVal MatriculaContenedor As String, ByVal TipoContenedor As String, ByVal NumPrecinto As String)
        Dim oContenedorLista As New CartaPorteMercanciasTransporteMaritimoContenedor
        With oContenedorLista
            .MatriculaContenedor = MatriculaContenedor
            .TipoContenedor = TipoContenedor
            .NumPrecinto = NumPrecinto
        End With
        ContenedorLista20.Add(oContenedorLista)
    End Sub

    ''' <summary>
    ''' Builds the maritime-transport node and attaches the containers gathered so far. Add
    ''' containers before calling this.
    ''' </summary>
    Public Sub AgregaCartaPorteMercanciasTransporteMaritimo20(ByVal PermSCT As String, ByVal NumPermisoSCT As String, ByVal NombreAseg As String, ByVal NumPolizaSeguro As String, ByVal TipoEmbarcacion As String, ByVal Matricula As String, ByVal NumeroOMI As String, ByVal AnioEmbarcacion As Integer, ByVal NombreEmbarc As String, ByVal NacionalidadEmbarc As String, ByVal UnidadesDeArqBruto As Double, ByVal TipoCarga As String, ByVal NumCertITC As String, ByVal Eslora As Double, ByVal Manga As Double, ByVal Calado As Double, ByVal LineaNaviera As String, ByVal NombreAgenteNaviero As String, ByVal NumAutorizacionNaviero As String, ByVal NumViaje As String, ByVal NumConocEmbarc As String)

        TransporteMaritimo20 = New CartaPorteMercanciasTransporteMaritimo

        With TransporteMaritimo20
            If PermSCT <> "" Then
                .PermSCT = PermSCT
                .PermSCTSpecified = True
            End If
            .NumPermisoSCT = NumPermisoSCT
            .NombreAseg = NombreAseg
            .NumPolizaSeguro = NumPolizaSeguro
            .TipoEmbarcacion = TipoEmbarcacion
            .Matricula = Matricula
            .NumeroOMI = NumeroOMI
            ' A year of 0 is treated as not supplied, and the attribute is left out.
            If AnioEmbarcacion <> 0 Then
                .AnioEmbarcacion = AnioEmbarcacion
                .AnioEmbarcacionSpecified = True
            End If
            .NombreEmbarc = NombreEmbarc
            .NacionalidadEmbarc = NacionalidadEmbarc
            ' Rounds to three decimals, for example 1234.5678 becomes "1,234.568" with comma
            ' grouping.
            .UnidadesDeArqBruto = FormatNumber(UnidadesDeArqBruto, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            .TipoCarga = TipoCarga
            .NumCertITC = NumCertITC
            ' Length, beam and draft are emitted only when positive, each rounded to two decimals.
            ' For example, 120.456 becomes "120.46".
            If Eslora > 0 Then
                .Eslora = FormatNumber(Eslora, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                .EsloraSpecified = True
            End If
            If Manga > 0 Then
                .Manga = FormatNumber(Manga, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                .MangaSpecified = True
            End If
            If Calado > 0 Then
                .Calado = FormatNumber(Calado, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                .CaladoSpecified = True
            End If
            .LineaNaviera = LineaNaviera
            .NombreAgenteNaviero = NombreAgenteNaviero
            .NumAutorizacionNaviero = NumAutorizacionNaviero
            .NumViaje = NumViaje
            .NumConocEmbarc = NumConocEmbarc

            .Contenedor = ContenedorLista20.ToArray()
        End With
        ' The array was already copied, so clearing the list does not affect this node.
        ContenedorLista20.Clear()
    End Sub

    ''' <summary>
    ''' Builds the air-transport node straight from its arguments. Unlike the other transport modes,
    ''' it uses no pending lists.
    ''' </summary>
    Public Sub AgregaCartaPorteMercanciasTransporteAereo20(ByVal PermSCT As String, ByVal NumPermisoSCT As String, ByVal MatriculaAeronave As String, ByVal NombreAseg As String, ByVal NumPolizaSeguro As String, ByVal NumeroGuia As String, ByVal LugarContrato As String, ByVal CodigoTransportista As String, ByVal RFCEmbarcador As String, ByVal NumRegIdTribEmbarc As String, ByVal ResidenciaFiscalEmbarc As String, ByVal NombreEmbarcador As String)

        TransporteAereo20 = New CartaPorteMercanciasTransporteAereo

        With TransporteAereo20
            .PermSCT = PermSCT
            .NumPermisoSCT = NumPermisoSCT
            .MatriculaAeronave = MatriculaAeronave
            .NombreAseg = NombreAseg
            .NumPolizaSeguro = NumPolizaSeguro
            .NumeroGuia = NumeroGuia
            .LugarContrato = LugarContrato
            .CodigoTransportista = CodigoTransportista
            .RFCEmbarcador = RFCEmbarcador
            .NumRegIdTribEmbarc = NumRegIdTribEmbarc
            ' The shipper's fiscal residence is flagged only when non-empty, so an empty value is
            ' left out.
            If ResidenciaFiscalEmbarc <> "" Then
                .ResidenciaFiscalEmbarc = ResidenciaFiscalEmbarc
                .ResidenciaFiscalEmbarcSpecified = True
            End If
            .NombreEmbarcador = NombreEmbarcador
        End With
    End Sub

    ''' <summary>
    ''' Collects right-of-way entries until AgregaCartaPorteMercanciasTransporteFerroviario20 copies
    ''' and clears them. The mileage is rounded to two decimals.
    ''' </summary>
    Public Sub AgregaCartaPorteMercanciasTransporteFerroviarioDerechosDePaso20(ByVal KilometrajePagado As Double, ByVal TipoDerechoDePaso As String)
        Dim oDerechos As New CartaPorteMercanciasTransporteFerroviarioDerechosDePaso
        With oDerechos
            .KilometrajePagado = FormatNumber(KilometrajePagado, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            .TipoDerechoDePaso = TipoDerechoDePaso
        End With
        DerechosPaso20.Add(oDerechos)
    End Sub

    ''' <summary>
    ''' Collects containers for the next railcar. Both weights are rounded to three decimals, for
    ''' example 10.2 becomes "10.200".
    ''' </summary>
    Public Sub AgregaCartaPorteMercanciasTransporteFerroviarioCarroContenedor20(ByVal TipoContenedor As String, ByVal PesoContenedorVacio As Double, ByVal PesoNetoMercancia As Double)
        Dim oContenedorCarro As New CartaPorteMercanciasTransporteFerroviarioCarroContenedor
        With oContenedorCarro
            .PesoContenedorVacio = FormatNumber(PesoContenedorVacio, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            .TipoContenedor = TipoContenedor
            .PesoNetoMercancia = FormatNumber(PesoNetoMercancia, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        End With
        ContenedorCarroLista20.Add(oContenedorCarro)
    End Sub

    ''' <summary>
    ''' Builds one railcar from the containers gathered since the previous car, then clears that
    ''' list. The order is containers, then car, repeated per car, then
    ''' AgregaCartaPorteMercanciasTransporteFerroviario20.
    ''' </summary>
    Public Sub AgregaCartaPorteMercanciasTransporteFerroviarioCarro20(ByVal TipoCarro As String, ByVal MatriculaCarro As String, ByVal GuiaCarro As String, ByVal ToneladasNetasCarro As Double)
        Dim oCarro As New CartaPorteMercanciasTransporteFerroviarioCarro
        With oCarro
            .Contenedor = ContenedorCarroLista20.ToArray
            .TipoCarro = TipoCarro
            .MatriculaCarro = MatriculaCarro
            .GuiaCarro = GuiaCarro
            .ToneladasNetasCarro = FormatNumber(ToneladasNetasCarro, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        End With
        CarroLista20.Add(oCarro)
        ContenedorCarroLista20.Clear()
    End Sub

    ''' <summary>
    ''' Builds the rail-transport node from all pending railcars and right-of-way entries, then
    ''' clears both lists. Carro is always assigned, even when it is empty, while DerechosDePaso is
    ''' set only when at least one entry exists.
    ''' </summary>
    Public Sub AgregaCartaPorteMercanciasTransporteFerroviario20(ByVal TipoDeServicio As String, ByVal TipoDeTrafico As String, ByVal NombreAseg As String, ByVal NumPolizaSeguro As String)

        TransporteFerroviario20 = New CartaPorteMercanciasTransporteFerroviario

        With TransporteFerroviario20
            .Carro = CarroLista20.ToArray()
            If DerechosPaso20.Count > 0 Then .DerechosDePaso = DerechosPaso20.ToArray()
            .TipoDeServicio = TipoDeServicio
            .TipoDeTrafico = TipoDeTrafico
            .NombreAseg = NombreAseg
            .NumPolizaSeguro = NumPolizaSeguro
        End With
        CarroLista20.Clear()
        DerechosPaso20.Clear()
    End Sub
#End Region

End Class
