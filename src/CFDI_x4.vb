' Builds a CFDI 4.0 Comprobante object and exposes the builder through COM. Callers first set the
' header with Comprobante, then add the issuer, the receiver, related UUIDs and per-concept taxes;
' each call stores its data in the class fields. CreaXML then copies that state into the single
' cComprobante instance and returns it. CreaXML also attaches complement elements only for the
' parts whose fields or flags show they were filled. Related CFDIs follow a fixed order: add the
' UUIDs with AgregaCFDIRelacionado, then close the group with CFDIRelacionados.
<Microsoft.VisualBasic.ComClass("c6063a4e-56b0-40d4-992e-b5dd1f763abe", "04cc3ec1-3819-420a-b179-e7753da2d878", "3d01bdcd-f762-4ea3-abff-8b71c490d867")>
Partial Public Class CFDI_x4

#Region "COM GUIDs"
   ''' <summary>
   ''' The three constants repeat the GUIDs passed to the ComClass attribute and must stay equal to
   ''' them, so the class, interface and events identities agree.
   ''' </summary>
   Public Const ClassId As String = "c6063a4e-56b0-40d4-992e-b5dd1f763abe"
   Public Const InterfaceId As String = "04cc3ec1-3819-420a-b179-e7753da2d878"
   Public Const EventsId As String = "3d01bdcd-f762-4ea3-abff-8b71c490d867"
#End Region

#Region "INICIALIZAR VARIABLES"
   ''' <summary>
   ''' The one Comprobante that Comprobante fills and CreaXML completes and returns, so state set by
   ''' earlier calls persists into every later CreaXML.
   ''' </summary>
   Private cComprobante As New Comprobante()
   ''' <summary>
   ''' Stays Nothing until InformacionGlobal is called, and CreaXML attaches it only when it is set.
   ''' </summary>
   Private cInformacionGlobal As ComprobanteInformacionGlobal
   Private cEmisor As New ComprobanteEmisor()
   ''' <summary>
   ''' Rebuilt as an array from _CFDIRelacionados each time CFDIRelacionados runs; CreaXML copies it
   ''' only when it is not Nothing.
   ''' </summary>
   Private cCFDIRelacionados() As ComprobanteCfdiRelacionados
   Private cCFDIRelacionado() As ComprobanteCfdiRelacionadosCfdiRelacionado
   Private cReceptor As New ComprobanteReceptor()
   Private cConceptos() As ComprobanteConcepto
   ''' <summary>
   ''' Shared per-concept tax holder; its Traslados and Retenciones arrays are replaced on every
   ''' AgregaImpuesto...DelProducto call.
   ''' </summary>
   Private cImpuestosDelProducto As New ComprobanteConceptoImpuestos
   ''' <summary>
   ''' Replaced by a fresh instance in Comprobante; CreaXML omits it when both Retenciones and
   ''' Traslados are Nothing.
   ''' </summary>
   Private cImpuestos As New ComprobanteImpuestos()
   Private cComplemento As New ComprobanteComplemento
   Private cSchemma As String
   Private Tasa As Double
   Private cImpLoc As New ImpuestosLocales
   Private cDonatarias As New Donatarias
   Private cServicioParcial As New parcialesconstruccion
   Private cDomicilioInmueble As New parcialesconstruccionInmueble
   Private cNotarios As New NotariosPublicos
   Private cDescInmuebles() As NotariosPublicosDescInmueble
   Private cDatosNotario As New NotariosPublicosDatosNotario
   Private cDatosOperacion As New NotariosPublicosDatosOperacion
   Private cDatosEnajenante As New NotariosPublicosDatosEnajenante
   Private cDatosAdquiriente As New NotariosPublicosDatosAdquiriente
   ''' <summary>
   ''' CreaXML adds the Divisas element only when this is not Nothing.
   ''' </summary>
   Private cDivisas As Divisas
#End Region

#Region "CONFIGURACION GLOBAL"

  ''' <summary>
  ''' Each read builds a new Hashtable with the single key CFDv40, whose value is the namespace and
  ''' its XSD location separated by a space, as xsi:schemaLocation expects.
  ''' </summary>
  Public ReadOnly Property Schemma As Hashtable
     Get
        Schemma = New Hashtable
        Schemma.Add("CFDv40", "http://www.sat.gob.mx/cfd/4 http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd")
     End Get
  End Property
#End Region


#Region "METODOS"
     ''' <summary>
     ''' Copies the accumulated parts into cComprobante, then builds the Complemento from the
     ''' complements whose triggers are set. It returns the same instance each time, so a second
     ''' call mutates and returns the first result.
     ''' </summary>
     Private Function CreaXML() As Comprobante
        With cComprobante
           ' When no group was created, the current CfdiRelacionados value is left unchanged
           ' rather than cleared.
           If cCFDIRelacionados IsNot Nothing Then
              .CfdiRelacionados = cCFDIRelacionados
           End If
           .Emisor = cEmisor
           .Receptor = cReceptor
           .Conceptos = cConceptos
           ' The global-information node is assigned only when InformacionGlobal has created it.
           If cInformacionGlobal Is Nothing Then
           Else
              .InformacionGlobal = cInformacionGlobal
           End If
           ' With no retentions and no transfers, Impuestos becomes Nothing and the node is not
           ' written. If either array exists, the whole cImpuestos object is used.
           .Impuestos = IIf((cImpuestos.Retenciones Is Nothing) And (cImpuestos.Traslados Is Nothing), Nothing, cImpuestos)

        ' Collects one XmlElement per active complement; the order of the Add calls below is the
        ' order of the elements inside Complemento.
        Dim ArrNodoComplemento As New List(Of System.Xml.XmlElement)

        ' In VB a Nothing string compares equal to "", so Nothing and empty both skip this node.
        If Not cServicioParcial.NumPerLicoAut = "" Then
           ArrNodoComplemento.Add(DevuelveNodoServiciosParciales)
        End If
        If Not cDonatarias.noAutorizacion = "" Then
           ArrNodoComplemento.Add(DevuelveNodoDonatarias())
        End If
        ' Compared with Nothing, the default of NumNotaria's type, so the notary node is added
        ' only when the number was set to something else.
        If Not cDatosNotario.NumNotaria = Nothing Then
           ArrNodoComplemento.Add(DevuelveNodoNotarios())
        End If
        If Not cDivisas Is Nothing Then
           ArrNodoComplemento.Add(DevuelveNodoDivisas())
        End If
        ' Adds one Nomina element per list entry, so an empty list adds none.
        If Not NodoNominas Is Nothing Then
           For Each ValorNomina As Nomina In NodoNominas
              ArrNodoComplemento.Add(DevuelveNodoNominas(ValorNomina))
           Next
        End If
           If mTieneINE Then
              ArrNodoComplemento.Add(DevuelveNodoINE())
           End If
           ' Either list having entries is enough; both are read because Or does not
           ' short-circuit.
           If ImpuestosLocalesTrasladosList.Count <> 0 Or ImpuestosLocalesRetencionesList.Count <> 0 Then
              ArrNodoComplemento.Add(DevuelveNodoImpuestosLocales)
           End If

           ' The payments, vehicle and carta porte complements are added only when their objects
           ' exist. Comercio exterior, leyendas and detallista are added only when their flags are
           ' true.
           If Not cPagos Is Nothing Then
              ArrNodoComplemento.Add(DevuelveNodopagos)
        End If
        If mTieneComercioExterior Then
           ArrNodoComplemento.Add(DevuelveNodoComercioExterior)
        End If
        If Not cVehiculoUsado Is Nothing Then
           ArrNodoComplemento.Add(DevuelveNodoVehiculoUsado)
        End If
        If mTieneLeyenda Then
           ArrNodoComplemento.Add(DevuelveNodoLeyendas)
        End If
        If mTieneDetallista = True Then
           ArrNodoComplemento.Add(DevuelveNodoDETALLISTA)
        End If

        If Not cCartaPorte Is Nothing Then
           ArrNodoComplemento.Add(DevuelveNodoCartaPorte)
        End If

        'Agregar el complemento al comprobante
        .Complemento = New ComprobanteComplemento With {
           .Any = ArrNodoComplemento.ToArray()
        }
        End With
        ' Complemento has already been replaced with a new object, even when the element array is
        ' empty.
        Return cComprobante
     End Function

     ''' <summary>
     ''' Sets the header fields. Amounts are rounded to 0 decimals for Moneda XXX and to 2
     ''' otherwise, e.g. SubTotal 100.456 gives 100.46, or 100 with XXX.
     ''' </summary>
     Public Sub Comprobante(serie As String, folio As String, fecha As Date, FormaPago As String, SubTotal As Double, Total As Double, tipoDeComprobante As String, MetodoPago As String, LugarDeExpedicion As String, Optional Exportacion As String = "01", Optional TipoDeCambio As Double = 0.00, Optional condicionesDePago As String = "", Optional descuento As Double = 0.00, Optional Moneda As String = "MXN", Optional Confirmacion As String = "")
        ' Discards any comprobante-level taxes held in the previous instance, so this must run
        ' before those taxes are recorded.
        cImpuestos = New ComprobanteImpuestos
        With cComprobante
           .Version = "4.0"
           .SchemaLocation = Schemma("CFDv40")
           .Serie = serie
           .Folio = folio
           .Fecha = fecha
           ' Sello, NoCertificado and Certificado start empty here.
           .Sello = ""
           ' With an empty FormaPago, the Specified flag is false, so XmlSerializer leaves the
           ' attribute out.
           .FormaPagoSpecified = IIf(FormaPago = "", False, True)
           .FormaPago = FormaPago
           .NoCertificado = ""
           .Certificado = ""
           .CondicionesDePago = condicionesDePago
           .SubTotal = IIf(Moneda = "XXX", FormatNumber(SubTotal, 0), FormatNumber(SubTotal, 2)) 'SubTotal
           ' A zero or negative descuento leaves Descuento unset and unspecified.
           If descuento > 0 Then
              .DescuentoSpecified = True
              .Descuento = FormatNumber(descuento, 2)
           End If
           .Moneda = Moneda 'Moneda
           ' Reads the Moneda assigned on the previous line, so the order matters. MXN gives 1;
           ' otherwise the rate keeps 6 decimals, e.g. 17.1234567 becomes 17.123457.
           .TipoCambio = IIf(cComprobante.Moneda = "MXN", FormatNumber(1, 0), FormatNumber(TipoDeCambio, 6))
           ' Specified depends only on TipoDeCambio > 0, so MXN with the default 0 keeps
           ' TipoCambio unwritten even though it holds 1.
           If TipoDeCambio > 0 Then .TipoCambioSpecified = True 'TipoCambio
           .Total = IIf(Moneda = "XXX", FormatNumber(Total, 0), FormatNumber(Total, 2)) 'Total
           .TipoDeComprobante = tipoDeComprobante
           .Exportacion = Exportacion
           .MetodoPagoSpecified = IIf(MetodoPago = "", False, True)
           .MetodoPago = MetodoPago
           .LugarExpedicion = LugarDeExpedicion
           .Confirmacion = Confirmacion
        End With
     End Sub
     ''' <summary>
     ''' Each call replaces any earlier global information. CShort throws OverflowException for a
     ''' year outside the Short range.
     ''' </summary>
     Public Sub InformacionGlobal(Periodicidad As String, Meses As String, Anio As Integer)
        cInformacionGlobal = New ComprobanteInformacionGlobal
        cInformacionGlobal.Periodicidad = Periodicidad
        cInformacionGlobal.Meses = Meses
        cInformacionGlobal.Año = CShort(Anio)
     End Sub
     Dim _CFDIRelacionado As New List(Of ComprobanteCfdiRelacionadosCfdiRelacionado)
     Dim _CFDIRelacionados As New List(Of ComprobanteCfdiRelacionados)
     ''' <summary>
     ''' Appends a pending UUID without checking for duplicates and refreshes cCFDIRelacionado from
     ''' the whole pending list.
     ''' </summary>
     Public Sub AgregaCFDIRelacionado(UUID As String)
        _CFDIRelacionado.Add(
           New ComprobanteCfdiRelacionadosCfdiRelacionado With {
              .UUID = UUID
           }
        )
        cCFDIRelacionado = _CFDIRelacionado.ToArray()
     End Sub
     ''' <summary>
     ''' Wraps every pending UUID in one group with this TipoRelacion, then clears the pending list
     ''' so the next group starts empty. With no pending UUIDs, the group gets an empty array.
     ''' </summary>
     Public Sub CFDIRelacionados(TipoRelacion As String)
        _CFDIRelacionados.Add(
           New ComprobanteCfdiRelacionados With {
              .TipoRelacion = TipoRelacion,
              .CfdiRelacionado = _CFDIRelacionado.ToArray()
           }
        )
        cCFDIRelacionados = _CFDIRelacionados.ToArray()
        ' Clearing is safe for the stored group because ToArray already copied the UUIDs into a
        ' new array.
        _CFDIRelacionado.Clear()
     End Sub
     ''' <summary>
     ''' Overwrites all four issuer fields; FacAtrAdquirente is assigned even when left at its empty
     ''' default.
     ''' </summary>
     Public Sub AgregaEmisor(RFC As String, Nombre As String, RegimenFiscal As String, Optional FacAtrAdquirente As String = "")
        cEmisor.Rfc = RFC
        cEmisor.Nombre = Nombre
        cEmisor.RegimenFiscal = RegimenFiscal
        cEmisor.FacAtrAdquirente = FacAtrAdquirente
     End Sub

  ''' <summary>
  ''' ResidenciaFiscal is written only when non-empty, but NumRegIdTrib is assigned even when empty.
  ''' </summary>
  Public Sub AgregaReceptor(UsoCFDI As String, RFC As String, Nombre As String, DomicilioFiscalReceptor As String, RegimenFiscalReceptor As String, Optional NumRegIdTrib As String = "", Optional ResidenciaFiscal As String = "")
     With cReceptor
        .Rfc = RFC
        .Nombre = Nombre
        .DomicilioFiscalReceptor = DomicilioFiscalReceptor
        .RegimenFiscalReceptor = RegimenFiscalReceptor
        If Not ResidenciaFiscal = "" Then
           .ResidenciaFiscal = ResidenciaFiscal
           .ResidenciaFiscalSpecified = True
        End If

        .NumRegIdTrib = NumRegIdTrib
        .UsoCFDI = UsoCFDI
     End With
  End Sub
  Dim TrasladosDelProducto As New List(Of ComprobanteConceptoImpuestosTraslado)
  Dim RetencionesDelProducto As New List(Of ComprobanteConceptoImpuestosRetencion)
  Public Sub AgregaImpuestoTrasladoDelProducto(Impuesto As String, Base As String, Importe As String, TasaOCuota As Double, TipoFactor As String)
     ' Exento marks Importe and TasaOCuota as not specified, so they are not written, and Importe
     ' is not parsed. CDec still parses Base, so an empty or non-numeric Base throws
     ' InvalidCastException even for Exento. TasaOCuota is kept to six decimals, e.g. 0.16 becomes 0.160000.
     TrasladosDelProducto.Add(New ComprobanteConceptoImpuestosTraslado With {.Impuesto = Impuesto, .ImporteSpecified = IIf(TipoFactor = "Exento", False, True), .Importe = If(TipoFactor = "Exento", 0D, CDec(Importe)), .Base = CDec(Base), .TipoFactor = TipoFactor, .TasaOCuotaSpecified = IIf(TipoFactor = "Exento", False, True), .TasaOCuota = FormatNumber(TasaOCuota, 6)})
     ' The Traslados array is rebuilt from every traslado added so far, not just the new one.
     cImpuestosDelProducto.Traslados = TrasladosDelProducto.ToArray()
  End Sub
  ''' <summary>
  ''' Unlike traslados, there is no Exento case: CDec parses both Importe and Base, so an empty or
  ''' non-numeric value throws InvalidCastException. TasaOCuota is kept to six decimals.
  ''' </summary>
  Public Sub AgregaImpuestoRetenidoDelProducto(Impuesto As String, Base As String, Importe As String, TasaOCuota As Double, TipoFactor As String)
     RetencionesDelProducto.Add(New ComprobanteConceptoImpuestosRetencion() With {.Impuesto = Impuesto, .Importe = CDec(Importe), .TipoFactor = TipoFactor, .TasaOCuota = FormatNumber(TasaOCuota, 6), .Base = CDec(Base)})
     cImpuestosDelProducto.Retenciones = RetencionesDelProducto.ToArray()
  End Sub

#End Region
   Dim Conceptos As New List(Of ComprobanteConcepto)
   Dim Traslados As New List(Of ComprobanteImpuestosTraslado)
   Dim Retenciones As New List(Of ComprobanteImpuestosRetencion)
   ''' <summary>
   ''' Shared StringBuilder for error text.
   ''' </summary>
   Dim TotErrores As New System.Text.StringBuilder


   'Variables Complemento Nomina
   Dim cEmisorNomina As New NominaEmisor
   Dim cReceptorNomina As New NominaReceptor
   Dim cNominaEmisorEntidadSNCF As New NominaEmisorEntidadSNCF
   Dim cPercepcionesNomina As New NominaPercepciones
   Dim Percepcion As New List(Of NominaPercepcionesPercepcion)
   Dim cDeduccionesNomina As New NominaDeducciones
   Dim OtrosPagos As New List(Of NominaOtroPago)
   Dim deduccion As New List(Of NominaDeduccionesDeduccion)
   Dim Incapacidades As New List(Of NominaIncapacidad)
   ''' <summary>
   ''' CreaXML reads this list and emits one Nomina element per entry.
   ''' </summary>
   Dim NodoNominas As New List(Of Nomina)
   Dim PagosTotal As New PagosTotales
   Dim PagosImpuestosDR As New PagosPagoDoctoRelacionadoImpuestosDR
   Dim PagosImpuestosDRTrasladoDR As New List(Of PagosPagoDoctoRelacionadoImpuestosDRTrasladoDR)
   Dim PagosImpuestosDRRetencionDR As New List(Of PagosPagoDoctoRelacionadoImpuestosDRRetencionDR)
   Dim PagosImpuestosDoctoRelacionado As New List(Of PagosPagoDoctoRelacionado)
   Dim PagosImpuestosP As New PagosPagoImpuestosP
   Dim PagosImpuestosTrasladosP As New List(Of PagosPagoImpuestosPTrasladoP)
   Dim PagosImpuestosRetencionesP As New List(Of PagosPagoImpuestosPRetencionP)
   Dim Pagos As New List(Of PagosPago)
   Dim _CadPago As String
   Dim _SelloPago As String
   Dim _comprobantecomplemento As New ComprobanteComplemento
   ''' <summary>
   ''' CreaXML adds the ImpuestosLocales complement when either of these two lists has at least one
   ''' entry.
   ''' </summary>
   Dim ImpuestosLocalesRetencionesList As New List(Of ImpuestosLocalesRetencionesLocales)
   Dim ImpuestosLocalesTrasladosList As New List(Of ImpuestosLocalesTrasladosLocales)
   'CARTAPORTE VARIABLES
   Dim UbicacionDomicilio20 As CartaPorteUbicacionDomicilio
   Dim Ubicacion20 As CartaPorteUbicacion
   ''' <summary>
   ''' Lists and nodes that hold carta porte locations, goods and transport data for the CartaPorte
   ''' complement.
   ''' </summary>
   Dim UbicacionesCartaPorte20 As New List(Of CartaPorteUbicacion)
   Dim MercanciaCantidadTransporta20 As New List(Of CartaPorteMercanciasMercanciaCantidadTransporta)
   Dim MercanciaGuiasIdentificacion20 As New List(Of CartaPorteMercanciasMercanciaGuiasIdentificacion)
   Dim MercanciaPedimentos20 As New List(Of CartaPorteMercanciasMercanciaPedimentos)
   Dim MercanciaDetalle20 As CartaPorteMercanciasMercanciaDetalleMercancia
   Dim MercanciaLista20 As New List(Of CartaPorteMercanciasMercancia)
   Dim IdentificacionVehicular20 As New CartaPorteMercanciasAutotransporteIdentificacionVehicular
   Dim Remolques20 As New List(Of CartaPorteMercanciasAutotransporteRemolque)
   Dim Seguros20 As New CartaPorteMercanciasAutotransporteSeguros
   Dim Autotransporte20 As CartaPorteMercanciasAutotransporte
   Dim ContenedorLista20 As New List(Of CartaPorteMercanciasTransporteMaritimoContenedor)
   Dim TransporteMaritimo20 As CartaPorteMercanciasTransporteMaritimo
   Dim TransporteAereo20 As CartaPorteMercanciasTransporteAereo
   Dim DerechosPaso20 As New List(Of CartaPorteMercanciasTransporteFerroviarioDerechosDePaso)
   Dim ContenedorCarroLista20 As New List(Of CartaPorteMercanciasTransporteFerroviarioCarroContenedor)
   Dim CarroLista20 As New List(Of CartaPorteMercanciasTransporteFerroviarioCarro)
   Dim TransporteFerroviario20 As CartaPorteMercanciasTransporteFerroviario
   Dim Mercancias20 As New CartaPorteMercancias
   'CARTAPORTE FIGURA TRANSPORTE
   Dim DomicilioFiguraTransporte20 As CartaPorteTiposFiguraDomicilio
   Dim ParteFiguraTransporte20 As New List(Of CartaPorteTiposFiguraPartesTransporte)
   Dim ListaTiposDeFiguraTransporte20 As New List(Of CartaPorteTiposFigura)
   'INECOM20
   Dim ContabilidadINE As New List(Of INEEntidadContabilidad)
   ''' <summary>
   ''' Stays False by default; the INE element is added only once this becomes True.
   ''' </summary>
   Dim mTieneINE As Boolean = False
   Dim EntidadINE As New List(Of INEEntidad)
   Dim cINE As INE
   Dim cEntidadINE() As INEEntidad
   Dim cContabilidadINE() As INEEntidadContabilidad

   'LeyendasFiscalesV1
   Dim Leyenda As New List(Of LeyendasFiscalesLeyenda)

   'NOTARIOS PUBLICOS
   Dim Inmuebles As New List(Of NotariosPublicosDescInmueble)
   Dim Enajenante As New NotariosPublicosDatosEnajenanteDatosEnajenantesCopSC
   Dim EnajenanteHijo As New List(Of NotariosPublicosDatosEnajenanteDatosEnajenantesCopSCDatosEnajenanteCopSC)
   Dim AdquirienteHijo As New List(Of NotariosPublicosDatosAdquirienteDatosAdquirientesCopSCDatosAdquirienteCopSC)
   Dim Adquiriente As New NotariosPublicosDatosAdquirienteDatosAdquirientesCopSC

   'COMERCIO EXTERIOR
   Dim PropietarioCE As New List(Of ComercioExteriorPropietario)
   Dim DestinatarioCE As New List(Of ComercioExteriorDestinatario)
   Dim CaracteristicasDeLaMercancia As New List(Of ComercioExteriorMercanciaDescripcionesEspecificas)
   Dim MercanciaCE As New List(Of ComercioExteriorMercancia)

   ''' <summary>
   ''' Of these flags, CreaXML reads mTieneLeyenda and mTieneComercioExterior to decide whether to
   ''' add their elements.
   ''' </summary>
   Dim mTieneLeyenda As Boolean = False
   Dim mTieneVentaVehiculo As Boolean = False
   Dim mTieneEscuela As Boolean = False
   Dim mTieneComercioExterior As Boolean = False
   Dim mTienePorTerceros As Boolean = False

   Dim cNomina As Nomina
   ''' <summary>
   ''' Stays Nothing until set; the Pagos element is added only once it is assigned.
   ''' </summary>
   Dim cPagos As Pagos
   ''' <summary>
   ''' The used-vehicle element is added only when this is not Nothing.
   ''' </summary>
   Dim cVehiculoUsado As VehiculoUsado
   Dim cComercioExterior As ComercioExterior
   Dim cEmisorComercioExterior As New ComercioExteriorEmisor
   Dim cPropietarioComercioExterior() As ComercioExteriorPropietario
   Dim cReceptorComercioExterior As New ComercioExteriorReceptor
   Dim cDestinatarioComercioExterior() As ComercioExteriorDestinatario
   Dim cMercanciasComercioExterior() As ComercioExteriorMercancia
   Dim cLeyendaFiscal As LeyendasFiscales
   Dim cLeyendas() As LeyendasFiscalesLeyenda

   Dim VehiculoUsadoInformacionAduanera As New List(Of t_InformacionAduanera)
   'Para Función Utilidades
   Private ListadoUUIDPendientes() As String

   'Para AddeDa
   Dim mTieneDetallista As Boolean = False
   Dim cDetallistas As detallista
   'Carta Porte
   Dim cCartaPorte As CartaPorte
   'Nodo Detallista
   Dim Lista_specialInstruction As New List(Of detallistaSpecialInstruction)
   Dim Nodo_detallista_OrderIdentification As New detallistaOrderIdentification
   Dim Lista_ReferenceIdentification As New List(Of detallistaOrderIdentificationReferenceIdentification)
   Dim Lista_AdditionalInformation As New List(Of detallistaReferenceIdentification)

   Dim Nodo_Detallista_DeliveryNote As New detallistaDeliveryNote
   Dim Lista_referenceIdentification_DeliveryNote As New List(Of String)

   Dim Nodo_detallista_buyer As New detallistaBuyer
   Dim Nodo_detallista_seller As New detallistaSeller
   Dim Nodo_detallista_shipTo As New detallistaShipTo
   Dim Nodo_detallista_InvoiceCreator As New detallistaInvoiceCreator

   Dim Lista_gln_customs As New List(Of detallistaCustoms)

   Dim Nodo_Lista_detallista_currency As New List(Of detallistaCurrency)
   Dim Nodo_detallista_paymentTerms As New detallistaPaymentTerms

   Dim Lista_detallista_allowanceCharge As New List(Of detallistaAllowanceCharge)
   Dim Lista_detallista_lineItem As New List(Of detallistaLineItem)

   Dim Nodo_Detallista_totalAmount As New detallistaTotalAmount
   Dim Nodo_Detallista_TotalAllowanceCharge As New List(Of detallistaTotalAllowanceCharge)

End Class
