Imports System.IO
Imports System.Text
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Data.OleDb
Imports System.Web
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports torreVio.dao
Imports Newtonsoft.Json.Linq
Imports CrystalDecisions.Shared
Imports System.Net.Http
Imports Newtonsoft.Json
Imports System.Security.Policy
Imports System.Drawing.Imaging

Partial Public Class CFDI_x4
#Region "Nodos Complemento Detallista"
	''' <summary>
	''' Appends one goods entry to MercanciaCE and rebuilds cMercanciasComercioExterior from the
	''' whole list, so entries accumulate with every call. FormatNumber rounds CantidadAduana to
	''' three decimals and the money values to two, and the resulting text is converted to the
	''' property type. For example, a quantity of 2.5 becomes "2.500" and a value of 10.456 becomes
	''' "10.46".
	''' </summary>
	Public Sub AgregaMercanciaComercioExterior(NoIdentificacion As String, FraccionArancelaria As String, CantidadAduana As Double, UnidadAduana As String,
										ValorUnitarioAduana As Double, ValorDolares As Double, Optional Marca As String = "", Optional Modelo As String = "", Optional SubModelo As String = "", Optional NumeroSerie As String = "")
		Dim DescripcionesEspecificas As New List(Of ComercioExteriorMercanciaDescripcionesEspecificas)
		' Modelo, SubModelo and NumeroSerie are kept only when Marca is not empty. With an empty
		' Marca the entry gets an empty DescripcionesEspecificas array, not Nothing.
		If Marca <> "" Then
			DescripcionesEspecificas.Add(New ComercioExteriorMercanciaDescripcionesEspecificas With {.Marca = Marca, .Modelo = Modelo, .SubModelo = SubModelo, .NumeroSerie = NumeroSerie})
		End If
		' The *Specified flags follow the XmlSerializer convention, so a zero or negative quantity
		' or unit value leaves its attribute out of the XML. ValorDolares has no flag and is
		' always written.
		MercanciaCE.Add(New ComercioExteriorMercancia With {.NoIdentificacion = NoIdentificacion, .FraccionArancelaria = FraccionArancelaria, .CantidadAduana = FormatNumber(CantidadAduana, 3), .CantidadAduanaSpecified = IIf(CantidadAduana > 0, True, False), .UnidadAduana = UnidadAduana, .ValorDolares = FormatNumber(ValorDolares, 2), .ValorUnitarioAduana = FormatNumber(ValorUnitarioAduana, 2), .ValorUnitarioAduanaSpecified = IIf(ValorUnitarioAduana > 0, True, False), .DescripcionesEspecificas = DescripcionesEspecificas.ToArray})
		' AgregaDatosComercioExterior reads this array, so goods must be added before that call.
		cMercanciasComercioExterior = MercanciaCE.ToArray
	End Sub
	''' <summary>
	''' Same as AgregaMercanciaComercioExterior, but the values arrive as text and are stored
	''' unformatted, so the caller controls the decimals. The Specified tests compare that text with
	''' zero, which converts it to a number, so CantidadAduana and ValorUnitarioAduana must be
	''' numeric text.
	''' </summary>
	Public Sub AgregaMercanciaComercioExteriorSTR(NoIdentificacion As String, FraccionArancelaria As String, CantidadAduana As String, UnidadAduana As String,
										ValorUnitarioAduana As String, ValorDolares As String, Optional Marca As String = "", Optional Modelo As String = "", Optional SubModelo As String = "", Optional NumeroSerie As String = "")
		Dim DescripcionesEspecificas As New List(Of ComercioExteriorMercanciaDescripcionesEspecificas)
		If Marca <> "" Then
			DescripcionesEspecificas.Add(New ComercioExteriorMercanciaDescripcionesEspecificas With {.Marca = Marca, .Modelo = Modelo, .SubModelo = SubModelo, .NumeroSerie = NumeroSerie})
		End If
		MercanciaCE.Add(New ComercioExteriorMercancia With {.NoIdentificacion = NoIdentificacion, .FraccionArancelaria = FraccionArancelaria, .CantidadAduana = CantidadAduana, .CantidadAduanaSpecified = IIf(CantidadAduana > 0, True, False), .UnidadAduana = UnidadAduana, .ValorDolares = ValorDolares, .ValorUnitarioAduana = ValorUnitarioAduana, .ValorUnitarioAduanaSpecified = IIf(ValorUnitarioAduana > 0, True, False), .DescripcionesEspecificas = DescripcionesEspecificas.ToArray})
		cMercanciasComercioExterior = MercanciaCE.ToArray
	End Sub
	''' <summary>
	''' Replaces cComercioExterior with a new object whose Version is fixed at "1.1". The object
	''' also links the emisor, propietario, receptor, destinatario and goods fields as they stand
	''' now, so those must be set first. It sets mTieneComercioExterior.
	''' </summary>
	Public Sub AgregaDatosComercioExterior(MotivoTraslado As String, TipoOperacion As String, ClaveDePedimento As String, CertificadoOrigen As String,
							NumCertificadoOrigen As String, NumeroExportadorConfiable As String, Incoterm As String, Subdivision As String, Observaciones As String, TipoCambioUSD As Double, TotalUSD As Double)
		mTieneComercioExterior = True
		cComercioExterior = New ComercioExterior
		With cComercioExterior
			.Version = "1.1"
			.MotivoTraslado = MotivoTraslado
			.TipoOperacion = TipoOperacion
			.ClaveDePedimento = ClaveDePedimento
			' An empty CertificadoOrigen stores 0 and clears the flag, so the attribute is
			' omitted. Any other text is converted to the property type.
			.CertificadoOrigen = IIf(CertificadoOrigen = "", 0, CertificadoOrigen)
			.CertificadoOrigenSpecified = IIf(CertificadoOrigen = "", False, True)
			.NumCertificadoOrigen = NumCertificadoOrigen
			.NumeroExportadorConfiable = NumeroExportadorConfiable
			.Incoterm = Incoterm
			' Subdivision follows the same rule: empty text means 0 and the attribute is omitted.
			.Subdivision = IIf(Subdivision = "", 0, Subdivision)
			.SubdivisionSpecified = IIf(Subdivision = "", False, True)
			.Observaciones = Observaciones
			.TipoCambioUSD = TipoCambioUSD
			' The rate counts as specified only above 1. For example, 1.0 is omitted and 17.25 is
			' written. TotalUSD is rounded to two decimals and written only when positive.
			.TipoCambioUSDSpecified = IIf(TipoCambioUSD > 1, True, False)
			.TotalUSD = FormatNumber(TotalUSD, 2)
			.TotalUSDSpecified = IIf(TotalUSD > 0, True, False)
			.Emisor = cEmisorComercioExterior
			.Propietario = cPropietarioComercioExterior
			.Receptor = cReceptorComercioExterior
			.Destinatario = cDestinatarioComercioExterior
			.Mercancias = cMercanciasComercioExterior
		End With
	End Sub
	''' <summary>
	''' Serializes cComercioExterior, loads the temporary file into a local XmlDocument, and returns
	''' an array holding its root and, when mTieneLeyenda is set, the element from
	''' DevuelveNodoLeyendas. The return type is undeclared, so the array comes back as Object.
	''' These elements belong to xmlDoc, so placing them in another document needs ImportNode.
	''' </summary>
	Private Function AgregaNodoComercioExterior()
		Dim xmlDoc As New XmlDocument
		' Declared outside the Try so the Finally block can reach the path. Finally deletes the
		' file even when Load throws.
		Dim Archivo As String = ""
		Try
			Archivo = SerializarComercioExterior(cComercioExterior)
			xmlDoc.Load(Archivo)
		Finally
			If File.Exists(Archivo) Then File.Delete(Archivo)
		End Try
		' GetElementsByTagName matches the qualified name, so this works only while
		' SerializarComercioExterior uses the prefix cce11. If no element is found, indexing
		' returns Nothing and the call throws. Once the declaration is removed, the prefix must be
		' declared by whatever ancestor receives the element.
		xmlDoc.GetElementsByTagName("cce11:ComercioExterior")(0).Attributes.RemoveNamedItem("xmlns:cce11")
		Dim ListaElementos As New List(Of XmlElement)
		ListaElementos.Add(xmlDoc.DocumentElement)
		If mTieneLeyenda Then ListaElementos.Add(DevuelveNodoLeyendas)
		Return ListaElementos.ToArray
	End Function
	''' <summary>
	''' Produces the same element as AgregaNodoComercioExterior but returns only the root, without
	''' leyendas. The Catch rethrows the original exception unchanged.
	''' </summary>
	Private Function DevuelveNodoComercioExterior() As XmlElement
		Dim xmlDoc As New XmlDocument
		Try
			Dim Archivo As String = SerializarComercioExterior(cComercioExterior)
			xmlDoc.Load(Archivo)
			If File.Exists(Archivo) Then File.Delete(Archivo)
		Catch ex As Exception
			Throw
		End Try
		xmlDoc.GetElementsByTagName("cce11:ComercioExterior")(0).Attributes.RemoveNamedItem("xmlns:cce11")
		Return xmlDoc.DocumentElement

	End Function
	''' <summary>
	''' The prefix given here must match the tag name searched for in AgregaNodoComercioExterior and
	''' DevuelveNodoComercioExterior.
	''' </summary>
	Private Function SerializarComercioExterior(ine As ComercioExterior) As String
		Return SerializarConPrefijo(ine, "cce11", "http://www.sat.gob.mx/ComercioExterior11")
	End Function
	''' <summary>
	''' Serializes a complement into a new temporary file, with its prefix bound to its namespace,
	''' and returns the file's path. A failure removes the file before the error goes on.
	''' </summary>
	Private Function SerializarConPrefijo(Of T)(Complemento As T, Prefijo As String, EspacioNombres As String) As String
		' GetTempFileName creates a zero-length file with a unique name. It is deleted so that the
		' writer creates the file anew under that name.
		Dim NombreArchivoTemp = Path.GetTempFileName

		If System.IO.File.Exists(NombreArchivoTemp) Then System.IO.File.Delete(NombreArchivoTemp)

		Dim writer = New XmlTextWriter(NombreArchivoTemp, System.Text.Encoding.UTF8)
		Try
			Dim ns = New XmlSerializerNamespaces()
			' Supplying this namespace set makes the serializer bind Prefijo on the root element.
			' Callers strip that declaration after loading.
			ns.Add(Prefijo, EspacioNombres)

			' Built per call from T's type; the framework caches the generated serializer for this
			' constructor form.
			Dim serializer As XmlSerializer = New XmlSerializer(GetType(T))
			serializer.Serialize(writer, Complemento, ns)
			' Closing here flushes the UTF-8 output, so the file is complete before the caller
			' loads it.
			writer.Close()
			writer = Nothing
			ns = Nothing
		Catch
			' On a failure, the writer is closed and the partial file removed before the exception
			' is rethrown.
			If writer IsNot Nothing Then writer.Close()
			If System.IO.File.Exists(NombreArchivoTemp) Then System.IO.File.Delete(NombreArchivoTemp)
			Throw
		End Try
		Return NombreArchivoTemp

	End Function
	''' <summary>
	''' Requires the saved root to carry an attribute whose local name is schemaLocation; otherwise
	''' attr is Nothing and SetValue throws. The detallista namespace and its schema are appended
	''' after a space, so calling this twice adds the pair twice.
	''' </summary>
	Private Sub AgregaSchemaLocationDetallista(cfdi As String)
		Dim document As XDocument = XDocument.Load(cfdi)
		Dim attributes As IEnumerable(Of XAttribute) = document.Root.Attributes()
		Dim attr As XAttribute = attributes.FirstOrDefault(Function(x) x.Name.LocalName.Equals("schemaLocation"))
		Dim new_schema As String = "http://www.sat.gob.mx/detallista http://www.sat.gob.mx/sitio_internet/cfd/detallista/detallista.xsd"
		attr.SetValue((attr.Value + " " + new_schema))
		document.Save(cfdi)
	End Sub
	''' <summary>
	''' The text list is copied to an array now, so later changes to the caller's list do not reach
	''' this instruction.
	''' </summary>
	Public Sub Agrega_specialInstruction(code As detallistaSpecialInstructionCode, texto As List(Of String))
		Lista_specialInstruction.Add(New detallistaSpecialInstruction With {.code = code, .text = texto.ToArray})
	End Sub
	Public Sub Agrega_ReferenceIdentification(tipo As detallistaOrderIdentificationReferenceIdentificationType, valor As String)
		Lista_ReferenceIdentification.Add(New detallistaOrderIdentificationReferenceIdentification With {.type = tipo, .Value = valor})
	End Sub
	''' <summary>
	''' Moves every queued reference into the order node and then empties the queue. References must
	''' therefore be added through Agrega_ReferenceIdentification first, and a following order
	''' starts with none. A false ReferenceDateSpecified omits the date.
	''' </summary>
	Public Sub CreaNodo_detallista_OrderIdentification(ReferenceDate As Date, ReferenceDateSpecified As Boolean)
		Nodo_detallista_OrderIdentification.ReferenceDate = ReferenceDate
		Nodo_detallista_OrderIdentification.ReferenceDateSpecified = ReferenceDateSpecified
		Nodo_detallista_OrderIdentification.referenceIdentification = Lista_ReferenceIdentification.ToArray
		Lista_ReferenceIdentification.Clear()
	End Sub
	''' <summary>
	''' Queues an entry in Lista_AdditionalInformation, which CreaNodo_ComplementoDetallista copies;
	''' this method does not empty it.
	''' </summary>
	Public Sub Agrega_referenceIdentification_AdditionalInformation(Tipo As detallistaReferenceIdentificationType, valor As String)
		Dim Referencia As New detallistaReferenceIdentification
		Referencia.type = Tipo
		Referencia.Value = valor
		Lista_AdditionalInformation.Add(Referencia)
	End Sub
	''' <summary>
	''' Queued texts wait in Lista_referenceIdentification_DeliveryNote until
	''' CreaNodo_detallista_DeliveryNote consumes them.
	''' </summary>
	Public Sub Agrega_referenceIdentification_DeliveryNote(referenceIdentification As String)
		Lista_referenceIdentification_DeliveryNote.Add(referenceIdentification)
	End Sub
	''' <summary>
	''' Same snapshot-then-clear order as CreaNodo_detallista_OrderIdentification, applied to the
	''' delivery note queue.
	''' </summary>
	Public Sub CreaNodo_detallista_DeliveryNote(ReferenceDate As Date, ReferenceDateSpecified As Boolean)
		Nodo_Detallista_DeliveryNote.ReferenceDate = ReferenceDate
		Nodo_Detallista_DeliveryNote.ReferenceDateSpecified = ReferenceDateSpecified
		Nodo_Detallista_DeliveryNote.referenceIdentification = Lista_referenceIdentification_DeliveryNote.ToArray
		Lista_referenceIdentification_DeliveryNote.Clear()
	End Sub
	''' <summary>
	''' Overwrites gln and the contact of the shared buyer node, so the last call wins. The contact
	''' text goes into personOrDepartmentName.
	''' </summary>
	Public Sub CreaNodo_detallista_buyer(gln As String, textocontactocompras As String)
		Nodo_detallista_buyer.gln = gln
		Dim Contacto As New detallistaBuyerContactInformation
		Dim NombreContacto As New detallistaBuyerContactInformationPersonOrDepartmentName
		NombreContacto.text = textocontactocompras
		Contacto.personOrDepartmentName = NombreContacto
		Nodo_detallista_buyer.contactInformation = Contacto
	End Sub
	''' <summary>
	''' Overwrites gln and the alternate identification of the seller node on each call.
	''' </summary>
	Public Sub CreaNodo_detallista_seller(gln As String, tipo As detallistaSellerAlternatePartyIdentificationType, Valor As String)
		Nodo_detallista_seller.gln = gln
		Dim IdentificacionAlterna As New detallistaSellerAlternatePartyIdentification
		IdentificacionAlterna.type = tipo
		IdentificacionAlterna.Value = Valor
		Nodo_detallista_seller.alternatePartyIdentification = IdentificacionAlterna
	End Sub
	''' <summary>
	''' Each address field becomes a one-element array, so only one name, city, postal code and
	''' street line can be given.
	''' </summary>
	Public Sub CreaNodo_detallista_shipTo(gln As String, Name As String, city As String, postalCode As String, streetAddressOne As String)
		Nodo_detallista_shipTo.gln = gln
		Dim NombreDireccion As New detallistaShipToNameAndAddress
		Dim Nombres As New List(Of String)
		Nombres.Add(Name)
		Dim Ciudades As New List(Of String)
		Ciudades.Add(city)
		Dim CodigosPostales As New List(Of String)
		CodigosPostales.Add(postalCode)
		Dim Calles As New List(Of String)
		Calles.Add(streetAddressOne)
		NombreDireccion.name = Nombres.ToArray
		NombreDireccion.city = Ciudades.ToArray
		NombreDireccion.postalCode = CodigosPostales.ToArray
		NombreDireccion.streetAddressOne = Calles.ToArray
		Nodo_detallista_shipTo.nameAndAddress = NombreDireccion
	End Sub
	''' <summary>
	''' Unlike shipTo, the name and address fields here are single strings. Each call replaces the
	''' node's identification and address.
	''' </summary>
	Public Sub CreaNodo_detallista_InvoiceCreator(gln As String, tipo As detallistaInvoiceCreatorAlternatePartyIdentificationType, Name As String, city As String, postalCode As String, streetAddressOne As String)
		Nodo_detallista_InvoiceCreator.gln = gln
		Dim IdentificacionAlterna As New detallistaInvoiceCreatorAlternatePartyIdentification
		IdentificacionAlterna.type = tipo
		Nodo_detallista_InvoiceCreator.alternatePartyIdentification = IdentificacionAlterna
		Dim NombreDireccion As New detallistaInvoiceCreatorNameAndAddress
		NombreDireccion.name = Name
		NombreDireccion.city = city
		NombreDireccion.postalCode = postalCode
		NombreDireccion.streetAddressOne = streetAddressOne
		Nodo_detallista_InvoiceCreator.nameAndAddress = NombreDireccion
	End Sub
	Public Sub Agrega_detallista_Customs(gln As String)
		Lista_gln_customs.Add(New detallistaCustoms With {.gln = gln})
	End Sub
	''' <summary>
	''' Each currency carries exactly one currencyFunction. Currencies accumulate in
	''' Nodo_Lista_detallista_currency.
	''' </summary>
	Public Sub Agrega_detallista_currency(CurrencyISOCode As detallistaCurrencyCurrencyISOCode, currencyFunction As detallistaCurrencyCurrencyFunction, rateOfChange As Decimal)
		Dim Moneda As New detallistaCurrency
		Dim Funciones As New List(Of detallistaCurrencyCurrencyFunction)
		Funciones.Add(currencyFunction)
		Moneda.currencyISOCode = CurrencyISOCode
		Moneda.currencyFunction = Funciones.ToArray
		Moneda.rateOfChange = rateOfChange
		Nodo_Lista_detallista_currency.Add(Moneda)
	End Sub
	''' <summary>
	''' Both netPayment and discountPayment are always attached. The two Specified arguments decide
	''' only whether paymentTermsEvent and PaymentTermsRelationTime are written.
	''' </summary>
	Public Sub CreaNodo_detallista_paymentTerms(paymentTermsEvent As detallistaPaymentTermsPaymentTermsEvent, paymentTermsEventSpecified As Boolean, PaymentTermsRelationTime As detallistaPaymentTermsPaymentTermsRelationTime, PaymentTermsRelationTimeSpecified As Boolean,
										netPaymentTermsType As detallistaPaymentTermsNetPaymentNetPaymentTermsType, timePeriod As detallistaPaymentTermsNetPaymentPaymentTimePeriodTimePeriodDueTimePeriod, valor As String, discountType As detallistaPaymentTermsDiscountPaymentDiscountType, percentage As String)
		Nodo_detallista_paymentTerms.paymentTermsEvent = paymentTermsEvent
		Nodo_detallista_paymentTerms.paymentTermsEventSpecified = paymentTermsEventSpecified
		Nodo_detallista_paymentTerms.PaymentTermsRelationTime = PaymentTermsRelationTime
		Nodo_detallista_paymentTerms.PaymentTermsRelationTimeSpecified = PaymentTermsRelationTimeSpecified
		Dim PagoNeto As New detallistaPaymentTermsNetPayment
		PagoNeto.netPaymentTermsType = netPaymentTermsType
		Dim PeriodoPago As New detallistaPaymentTermsNetPaymentPaymentTimePeriod
		Dim Vencimiento As New detallistaPaymentTermsNetPaymentPaymentTimePeriodTimePeriodDue
		Vencimiento.timePeriod = timePeriod
		Vencimiento.value = valor
		PeriodoPago.timePeriodDue = Vencimiento
		PagoNeto.paymentTimePeriod = PeriodoPago
		Nodo_detallista_paymentTerms.netPayment = PagoNeto
		Dim Descuento As New detallistaPaymentTermsDiscountPayment
		Descuento.discountType = discountType
		Descuento.percentage = percentage
		Nodo_detallista_paymentTerms.discountPayment = Descuento
	End Sub
	''' <summary>
	''' Only the rate form (base plus percentage) of monetaryAmountOrPercentage is filled in. Each
	''' call queues one charge in Lista_detallista_allowanceCharge.
	''' </summary>
	Public Sub Agrega_detallista_allowanceCharge(tipo As detallistaAllowanceChargeAllowanceChargeType, settlementType As detallistaAllowanceChargeSettlementType, sequenceNumber As String, specialServicesType As detallistaAllowanceChargeSpecialServicesType,
										specialServicesTypeSpecified As Boolean, base As detallistaAllowanceChargeMonetaryAmountOrPercentageRateBase, percentage As Decimal)
		Dim Cargo As New detallistaAllowanceCharge
		Cargo.allowanceChargeType = tipo
		Cargo.settlementType = settlementType
		Cargo.sequenceNumber = sequenceNumber
		Cargo.specialServicesType = specialServicesType
		Cargo.specialServicesTypeSpecified = specialServicesTypeSpecified
		Dim MontoOPorcentaje As New detallistaAllowanceChargeMonetaryAmountOrPercentage
		Dim Tasa As New detallistaAllowanceChargeMonetaryAmountOrPercentageRate
		Tasa.base = base
		Tasa.percentage = percentage
		MontoOPorcentaje.rate = Tasa
		Cargo.monetaryAmountOrPercentage = MontoOPorcentaje
		Lista_detallista_allowanceCharge.Add(Cargo)
	End Sub
	''' <summary>
	''' Every List argument is converted with ToArray, so none may be Nothing. Pass an empty list
	''' for a part the line does not use, or the call throws before anything is queued.
	''' </summary>
	Public Sub Agrega_detallista_lineItem(tipo As String, number As Integer, tradeItemIdentification As detallistaLineItemTradeItemIdentification, alternateTradeItemIdentification As List(Of detallistaLineItemAlternateTradeItemIdentification),
										tradeItemDescriptionInformation As detallistaLineItemTradeItemDescriptionInformation, invoicedQuantity As detallistaLineItemInvoicedQuantity, aditionalQuantity As List(Of detallistaLineItemAditionalQuantity),
										grossPrice As detallistaLineItemGrossPrice, netPrice As detallistaLineItemNetPrice, AdditionalInformation As detallistaLineItemAdditionalInformation, Customs As List(Of detallistaLineItemCustoms),
										LogisticUnits As detallistaLineItemLogisticUnits, palletInformation As detallistaLineItemPalletInformation, extendedAttributes As List(Of detallistaLineItemLotNumber),
										allowanceCharge As List(Of detallistaLineItemAllowanceCharge), tradeItemTaxInformation As List(Of detallistaLineItemTradeItemTaxInformation), totalLineAmount As detallistaLineItemTotalLineAmount)
		Lista_detallista_lineItem.Add(New detallistaLineItem With {.type = tipo, .number = number, .tradeItemIdentification = tradeItemIdentification, .alternateTradeItemIdentification = alternateTradeItemIdentification.ToArray, .tradeItemDescriptionInformation = tradeItemDescriptionInformation, .invoicedQuantity = invoicedQuantity, .aditionalQuantity = aditionalQuantity.ToArray, .grossPrice = grossPrice, .netPrice = netPrice, .AdditionalInformation = AdditionalInformation, .Customs = Customs.ToArray, .LogisticUnits = LogisticUnits, .palletInformation = palletInformation, .extendedAttributes = extendedAttributes.ToArray, .allowanceCharge = allowanceCharge.ToArray, .tradeItemTaxInformation = tradeItemTaxInformation.ToArray, .totalLineAmount = totalLineAmount})
	End Sub
	Public Sub CreaNodo_Detallista_totalAmount(Amount As Decimal)
		Nodo_Detallista_totalAmount.Amount = Amount
	End Sub
	''' <summary>
	''' Queues one total charge. AmountSpecified and specialServicesTypeSpecified decide whether
	''' those values are serialized.
	''' </summary>
	Public Sub Agrega_Detallista_TotalAllowanceCharge(allowanceOrChargeType As detallistaTotalAllowanceChargeAllowanceOrChargeType, Amount As Decimal, AmountSpecified As Boolean, specialServicesType As detallistaTotalAllowanceChargeSpecialServicesType, specialServicesTypeSpecified As Boolean)
		Dim CargoTotal As New detallistaTotalAllowanceCharge
		CargoTotal.allowanceOrChargeType = allowanceOrChargeType
		CargoTotal.Amount = Amount
		CargoTotal.AmountSpecified = AmountSpecified
		CargoTotal.specialServicesType = specialServicesType
		CargoTotal.specialServicesTypeSpecified = specialServicesTypeSpecified
		Nodo_Detallista_TotalAllowanceCharge.Add(CargoTotal)
	End Sub
	''' <summary>
	''' Sets mTieneDetallista and replaces cDetallistas. Every queued list is copied to an array at
	''' this moment, so items added afterwards are not included, and this method empties none of the
	''' lists.
	''' </summary>
	Public Sub CreaNodo_ComplementoDetallista(tipo As String, contentVersion As String, documentStructureVersion As String, documentStatus As detallistaDocumentStatus, entityType As detallistaRequestForPaymentIdentificationEntityType)
		mTieneDetallista = True
		cDetallistas = New detallista
		With cDetallistas
			.type = tipo
			.contentVersion = contentVersion
			.documentStructureVersion = documentStructureVersion
			.documentStatus = documentStatus
			Dim Solicitud As New detallistaRequestForPaymentIdentification
			Solicitud.entityType = entityType
			.requestForPaymentIdentification = Solicitud
			.specialInstruction = Lista_specialInstruction.ToArray
			.orderIdentification = Nodo_detallista_OrderIdentification
			.AdditionalInformation = Lista_AdditionalInformation.ToArray
			.DeliveryNote = Nodo_Detallista_DeliveryNote
			.buyer = Nodo_detallista_buyer
			.seller = Nodo_detallista_seller
			.shipTo = Nodo_detallista_shipTo
			.InvoiceCreator = Nodo_detallista_InvoiceCreator
			.Customs = Lista_gln_customs.ToArray
			.currency = Nodo_Lista_detallista_currency.ToArray
			.paymentTerms = Nodo_detallista_paymentTerms
			' Left as Nothing, so no shipmentDetail element is serialized.
			.shipmentDetail = Nothing
			.allowanceCharge = Lista_detallista_allowanceCharge.ToArray
			.lineItem = Lista_detallista_lineItem.ToArray
			.totalAmount = Nodo_Detallista_totalAmount
			.TotalAllowanceCharge = Nodo_Detallista_TotalAllowanceCharge.ToArray
		End With
	End Sub
	''' <summary>
	''' Same steps as AgregaNodoComercioExterior, using the detallista prefix. Here the temporary
	''' file is deleted inside the Try, after a successful load.
	''' </summary>
	Private Function AgregaNodoDETALLISTA()
		Dim xmlDoc As New XmlDocument
		Try
			Dim Archivo As String = SerializarDetallista(cDetallistas)
			xmlDoc.Load(Archivo)
			If File.Exists(Archivo) Then File.Delete(Archivo)
		Catch ex As Exception
			Throw
		End Try
		' The tag name depends on SerializarDetallista using the prefix detallista. If no match is
		' found, indexing gives Nothing and this line throws.
		xmlDoc.GetElementsByTagName("detallista:detallista")(0).Attributes.RemoveNamedItem("xmlns:detallista")
		Dim ListaElementos As New List(Of XmlElement)
		ListaElementos.Add(xmlDoc.DocumentElement)
		If mTieneLeyenda Then ListaElementos.Add(DevuelveNodoLeyendas)
		Return ListaElementos.ToArray
	End Function
	''' <summary>
	''' Returns only the detallista root, without leyendas, for callers that place it themselves.
	''' </summary>
	Private Function DevuelveNodoDETALLISTA() As XmlElement
		Dim xmlDoc As New XmlDocument
		Try
			Dim Archivo As String = SerializarDetallista(cDetallistas)
			xmlDoc.Load(Archivo)
			If File.Exists(Archivo) Then File.Delete(Archivo)
		Catch ex As Exception
			Throw
		End Try
		xmlDoc.GetElementsByTagName("detallista:detallista")(0).Attributes.RemoveNamedItem("xmlns:detallista")
		Return xmlDoc.DocumentElement
	End Function
	''' <summary>
	''' The prefix here must stay in step with the tag looked up in AgregaNodoDETALLISTA and
	''' DevuelveNodoDETALLISTA.
	''' </summary>
	Private Function SerializarDetallista(_detallista As detallista) As String
		Return SerializarConPrefijo(_detallista, "detallista", "http://www.sat.gob.mx/detallista")
	End Function
#End Region

#Region "Nodos Complemento Estado de Cuenta INE"
	''' <summary>
	''' Same rules as AgregaSchemaLocationDetallista: a schemaLocation attribute must already exist,
	''' and repeated calls append the pair again.
	''' </summary>
	Private Sub AgregaSchemaLocationINE(cfdi As String)
		Dim document As XDocument = XDocument.Load(cfdi)
		Dim attributes As IEnumerable(Of XAttribute) = document.Root.Attributes()
		Dim attr As XAttribute = attributes.FirstOrDefault(Function(x) x.Name.LocalName.Equals("schemaLocation"))
		Dim new_schema As String = "http://www.sat.gob.mx/ine http://www.sat.gob.mx/sitio_internet/cfd/ine/ine11.xsd"
		attr.SetValue((attr.Value + " " + new_schema))
		document.Save(cfdi)
	End Sub
	''' <summary>
	''' Adds one accounting id to ContabilidadINE and rebuilds cContabilidadINE, which the next
	''' AgregaEntidadINE attaches.
	''' </summary>
	Public Sub AgregaIdContabilidadINE(IdContabilidad As Integer)
		ContabilidadINE.Add(New INEEntidadContabilidad With {.IdContabilidad = IdContabilidad})
		cContabilidadINE = ContabilidadINE.ToArray
	End Sub
	''' <summary>
	''' Call this between entities so that the next one starts without the previous accounting ids.
	''' Nothing leaves Contabilidad out of the entity.
	''' </summary>
	Public Sub LimpiarIdContabilidadINE()
		ContabilidadINE.Clear()
		cContabilidadINE = Nothing
	End Sub
	''' <summary>
	''' Attaches the current cContabilidadINE array. For example, ids 10 and 11, then entity A, then
	''' LimpiarIdContabilidadINE, then id 12 and entity B gives A the ids 10 and 11 and B the id 12.
	''' Without the clearing step, B would receive 10, 11 and 12.
	''' </summary>
	Public Sub AgregaEntidadINE(ClaveEntidad As String, Ambito As INEEntidadAmbito, AmbitoSpecified As Boolean)
		EntidadINE.Add(New INEEntidad With {.ClaveEntidad = ClaveEntidad, .Ambito = Ambito, .AmbitoSpecified = AmbitoSpecified, .Contabilidad = cContabilidadINE})
		cEntidadINE = EntidadINE.ToArray
	End Sub
	''' <summary>
	''' Sets mTieneINE and replaces cINE with Version "1.1". Entidad takes cEntidadINE as it stands,
	''' so every entity must be added first.
	''' </summary>
	Public Sub AgregaDatosINE(TipoProceso As INETipoProceso, TipoComite As INETipoComite, TipoComiteSpecified As Boolean, IdContabilidad As Integer, IdContabilidadSpecified As Boolean)
		mTieneINE = True
		cINE = New INE
		With cINE
			.Version = "1.1"
			.TipoProceso = TipoProceso
			.TipoComite = TipoComite
			.TipoComiteSpecified = TipoComiteSpecified
			.IdContabilidad = IdContabilidad
			.IdContabilidadSpecified = IdContabilidadSpecified
			.Entidad = cEntidadINE
		End With
	End Sub
	''' <summary>
	''' Same steps as AgregaNodoDETALLISTA: serialize cINE, reload it, strip the ine prefix
	''' declaration, and append leyendas when mTieneLeyenda is set.
	''' </summary>
	Private Function AgregaNodoINE()
		Dim xmlDoc As New XmlDocument
		Try
			Dim Archivo As String = SerializarINE(cINE)
			xmlDoc.Load(Archivo)
			If File.Exists(Archivo) Then File.Delete(Archivo)
		Catch ex As Exception
			Throw
		End Try
		' The lookup needs the qualified name ine:INE, so serialization must bind the prefix ine.
		xmlDoc.GetElementsByTagName("ine:INE")(0).Attributes.RemoveNamedItem("xmlns:ine")
		Dim ListaElementos As New List(Of XmlElement)
		ListaElementos.Add(xmlDoc.DocumentElement)
		If mTieneLeyenda Then ListaElementos.Add(DevuelveNodoLeyendas)
		Return ListaElementos.ToArray
	End Function
	''' <summary>
	''' Returns just the INE root; the caller supplies any leyendas and the prefix declaration.
	''' </summary>
	Private Function DevuelveNodoINE() As XmlElement
		Dim xmlDoc As New XmlDocument
		Try
			Dim Archivo As String = SerializarINE(cINE)
			xmlDoc.Load(Archivo)
			If File.Exists(Archivo) Then File.Delete(Archivo)
		Catch ex As Exception
			Throw
		End Try
		xmlDoc.GetElementsByTagName("ine:INE")(0).Attributes.RemoveNamedItem("xmlns:ine")
		Return xmlDoc.DocumentElement
	End Function
#End Region

End Class
