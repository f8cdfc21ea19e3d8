Imports System.Xml.Serialization

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/cfd/4", IsNullable:=false)>  _
Partial Public Class Comprobante

    ''' <summary>
    ''' Backing store for the optional InformacionGlobal child element. While it is Nothing the
    ''' serializer writes no element for it, and after reading it stays Nothing when the input has
    ''' no such element.
    ''' </summary>
    Private informacionGlobalField As ComprobanteInformacionGlobal

    ''' <summary>
    ''' Backing array for CfdiRelacionados. The property uses XmlElement rather than XmlArray, so
    ''' each entry becomes its own CfdiRelacionados element directly under the root with no wrapper.
    ''' A Nothing or empty array writes none of them.
    ''' </summary>
    Private cfdiRelacionadosField As ComprobanteCfdiRelacionados()

    ''' <summary>
    ''' Issuer child element. Nothing in this class requires it to be set. A Nothing value is simply
    ''' left out of the written XML, so any presence rule has to be checked by the caller.
    ''' </summary>
    Private emisorField As ComprobanteEmisor

    ''' <summary>
    ''' Recipient child element, written and read the same way as Emisor: it is omitted on output
    ''' while Nothing, and presence is not enforced here.
    ''' </summary>
    Private receptorField As ComprobanteReceptor

    ''' <summary>
    ''' Line items. XmlArrayItem on the property produces one Conceptos wrapper holding a Concepto
    ''' element per entry. A Nothing array omits the wrapper, while an empty array writes an empty
    ''' wrapper element.
    ''' </summary>
    Private conceptosField As ComprobanteConcepto()

    ''' <summary>
    ''' Document-level tax summary. It is a plain reference: nothing here derives it from the
    ''' per-concept taxes held in Conceptos, so totals set on it must be kept in step by the caller.
    ''' </summary>
    Private impuestosField As ComprobanteImpuestos

    ''' <summary>
    ''' Holder for extension content under Complemento. Its type keeps the child elements as raw
    ''' XML, so content in any namespace survives a read and a rewrite.
    ''' </summary>
    Private complementoField As ComprobanteComplemento

    ''' <summary>
    ''' Written as the Version attribute. Like every String attribute without a Specified companion,
    ''' it is written whenever it is not Nothing, and an empty string is written as an empty
    ''' attribute.
    ''' </summary>
    Private versionField As String

    Private serieField As String

    Private folioField As String

    ''' <summary>
    ''' A value type with no Specified companion, so Fecha is always written. If it was never
    ''' assigned, the default Date value is emitted. Its Kind decides whether the xs:dateTime text
    ''' carries an offset.
    ''' </summary>
    Private fechaField As Date

    ''' <summary>
    ''' Sello, NoCertificado and Certificado are plain strings here. Nothing in these types produces
    ''' or checks them; whatever the caller assigns is written as-is.
    ''' </summary>
    Private selloField As String

    ''' <summary>
    ''' Holds the FormaPago text, but the attribute is only written when formaPagoFieldSpecified is
    ''' True. A value assigned without setting that flag is silently dropped from the output.
    ''' </summary>
    Private formaPagoField As String

    ''' <summary>
    ''' Presence flag for FormaPago. On reading, the serializer sets it True when the attribute is
    ''' present, so a round-trip keeps the attribute. On writing, leaving it False suppresses
    ''' FormaPago whatever its value.
    ''' </summary>
    Private formaPagoFieldSpecified As Boolean

    Private noCertificadoField As String

    Private certificadoField As String

    Private condicionesDePagoField As String

    ''' <summary>
    ''' Decimal attribute with no Specified flag, so it is always written, as 0 when unset. The text
    ''' keeps the Decimal's scale: 100.50D is written as 100.50 and 100.5D as 100.5. Nothing sums
    ''' the concepts into it.
    ''' </summary>
    Private subTotalField As Decimal

    ''' <summary>
    ''' Only written when descuentoFieldSpecified is True. Example: Descuento = 0 with the flag True
    ''' writes Descuento="0", while Descuento = 5 with the flag False writes no attribute at all.
    ''' </summary>
    Private descuentoField As Decimal

    ''' <summary>
    ''' Presence flag for Descuento, set by the serializer when the attribute is read and consulted
    ''' when writing.
    ''' </summary>
    Private descuentoFieldSpecified As Boolean

    Private monedaField As String

    ''' <summary>
    ''' Exchange-rate value. Like the other optional Decimals it is written only when its Specified
    ''' flag is True, because a Decimal has no Nothing state to mark absence.
    ''' </summary>
    Private tipoCambioField As Decimal

    ''' <summary>
    ''' Presence flag for TipoCambio. Without it the serializer could not tell an unset rate from a
    ''' rate of 0.
    ''' </summary>
    Private tipoCambioFieldSpecified As Boolean

    ''' <summary>
    ''' Always written, with the same scale-preserving Decimal text as SubTotal. Nothing here
    ''' computes it from SubTotal, Descuento or the tax totals; the caller must keep those values
    ''' consistent.
    ''' </summary>
    Private totalField As Decimal

    Private tipoDeComprobanteField As String

    Private exportacionField As String

    ''' <summary>
    ''' Only written when metodoPagoFieldSpecified is True, the same pairing as FormaPago.
    ''' </summary>
    Private metodoPagoField As String

    ''' <summary>
    ''' Presence flag for MetodoPago; False on a new instance, so MetodoPago is omitted until the
    ''' caller sets it.
    ''' </summary>
    Private metodoPagoFieldSpecified As Boolean

    Private lugarExpedicionField As String

    Private confirmacionField As String

    ''' <summary>
    ''' Holds the value for the xsi:schemaLocation attribute on the root. While Nothing, no
    ''' schemaLocation attribute is written.
    ''' </summary>
    Private schemaLocationField As String

    ''' <summary>
    ''' Plain XmlElement on a single object: the element takes the property name and is omitted when
    ''' Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property InformacionGlobal() As ComprobanteInformacionGlobal
        Get
            Return Me.informacionGlobalField
        End Get
        Set
            Me.informacionGlobalField = value
        End Set
    End Property

    ''' <summary>
    ''' The explicit element name makes every array entry serialize as a sibling CfdiRelacionados
    ''' element, and reading collects all such siblings back into the array.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CfdiRelacionados")>  _
    Public Property CfdiRelacionados() As ComprobanteCfdiRelacionados()
        Get
            Return Me.cfdiRelacionadosField
        End Get
        Set
            Me.cfdiRelacionadosField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Emisor() As ComprobanteEmisor
        Get
            Return Me.emisorField
        End Get
        Set
            Me.emisorField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Receptor() As ComprobanteReceptor
        Get
            Return Me.receptorField
        End Get
        Set
            Me.receptorField = value
        End Set
    End Property

    ''' <summary>
    ''' IsNullable:=false means a Nothing entry inside the array is skipped rather than written with
    ''' an xsi:nil marker. Reading never yields Nothing entries from this wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Concepto", IsNullable:=false)>  _
    Public Property Conceptos() As ComprobanteConcepto()
        Get
            Return Me.conceptosField
        End Get
        Set
            Me.conceptosField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Impuestos() As ComprobanteImpuestos
        Get
            Return Me.impuestosField
        End Get
        Set
            Me.impuestosField = value
        End Set
    End Property

    ''' <summary>
    ''' Complemento is written as a single element whose content comes entirely from the raw
    ''' elements held by ComprobanteComplemento.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Complemento() As ComprobanteComplemento
        Get
            Return Me.complementoField
        End Get
        Set
            Me.complementoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Serie() As String
        Get
            Return Me.serieField
        End Get
        Set
            Me.serieField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Folio() As String
        Get
            Return Me.folioField
        End Get
        Set
            Me.folioField = value
        End Set
    End Property

    ''' <summary>
    ''' Reading parses the attribute as xs:dateTime. Text that does not parse makes deserialization
    ''' of the whole document fail rather than leaving a default.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Fecha() As Date
        Get
            Return Me.fechaField
        End Get
        Set
            Me.fechaField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Sello() As String
        Get
            Return Me.selloField
        End Get
        Set
            Me.selloField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property FormaPago() As String
        Get
            Return Me.formaPagoField
        End Get
        Set
            Me.formaPagoField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML. The serializer still finds it by its name
    ''' pattern and uses it to decide whether FormaPago is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property FormaPagoSpecified() As Boolean
        Get
            Return Me.formaPagoFieldSpecified
        End Get
        Set
            Me.formaPagoFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NoCertificado() As String
        Get
            Return Me.noCertificadoField
        End Get
        Set
            Me.noCertificadoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Certificado() As String
        Get
            Return Me.certificadoField
        End Get
        Set
            Me.certificadoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CondicionesDePago() As String
        Get
            Return Me.condicionesDePagoField
        End Get
        Set
            Me.condicionesDePagoField = value
        End Set
    End Property

    ''' <summary>
    ''' SubTotal is an XmlAttribute of type Decimal. Attribute text that is not a valid decimal, for
    ''' example one with a thousands separator, fails deserialization.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property SubTotal() As Decimal
        Get
            Return Me.subTotalField
        End Get
        Set
            Me.subTotalField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Descuento() As Decimal
        Get
            Return Me.descuentoField
        End Get
        Set
            Me.descuentoField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag for Descuento. Renaming either property breaks the pairing, and the attribute
    ''' would then always be written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DescuentoSpecified() As Boolean
        Get
            Return Me.descuentoFieldSpecified
        End Get
        Set
            Me.descuentoFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Moneda() As String
        Get
            Return Me.monedaField
        End Get
        Set
            Me.monedaField = value
        End Set
    End Property

    ''' <summary>
    ''' On reading, a TipoCambio attribute sets both this value and TipoCambioSpecified. Callers
    ''' should test the flag, not the value, to know whether a rate was given.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoCambio() As Decimal
        Get
            Return Me.tipoCambioField
        End Get
        Set
            Me.tipoCambioField = value
        End Set
    End Property

    ''' <summary>
    ''' Ignored as XML but matched to TipoCambio by name; it must keep exactly this name for
    ''' presence to round-trip.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TipoCambioSpecified() As Boolean
        Get
            Return Me.tipoCambioFieldSpecified
        End Get
        Set
            Me.tipoCambioFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Total carries no range check: negative or oversized values are written exactly as held.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Total() As Decimal
        Get
            Return Me.totalField
        End Get
        Set
            Me.totalField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoDeComprobante() As String
        Get
            Return Me.tipoDeComprobanteField
        End Get
        Set
            Me.tipoDeComprobanteField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Exportacion() As String
        Get
            Return Me.exportacionField
        End Get
        Set
            Me.exportacionField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property MetodoPago() As String
        Get
            Return Me.metodoPagoField
        End Get
        Set
            Me.metodoPagoField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag for MetodoPago, excluded from the XML and matched by name.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MetodoPagoSpecified() As Boolean
        Get
            Return Me.metodoPagoFieldSpecified
        End Get
        Set
            Me.metodoPagoFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property LugarExpedicion() As String
        Get
            Return Me.lugarExpedicionField
        End Get
        Set
            Me.lugarExpedicionField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Confirmacion() As String
        Get
            Return Me.confirmacionField
        End Get
        Set
            Me.confirmacionField = value
        End Set
    End Property

    ''' <summary>
    ''' The attribute is bound to the XMLSchema-instance namespace, so it is written with the xsi
    ''' prefix rather than in the document's own namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute("schemaLocation", [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>  _
    Public Property SchemaLocation() As String
        Get
            Return Me.schemaLocationField
        End Get
        Set
            Me.schemaLocationField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteInformacionGlobal

    ''' <summary>
    ''' Periodicity text, written as an attribute whenever not Nothing. No Specified flag exists for
    ''' it.
    ''' </summary>
    Private periodicidadField As String

    ''' <summary>
    ''' Months text for the same global-information element, also written whenever not Nothing.
    ''' </summary>
    Private mesesField As String

    ''' <summary>
    ''' A Short, so the attribute always appears. An unassigned value writes Año="0", and input
    ''' outside the Short range, -32768 to 32767, fails on reading.
    ''' </summary>
    Private añoField As Short

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Periodicidad() As String
        Get
            Return Me.periodicidadField
        End Get
        Set
            Me.periodicidadField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Meses() As String
        Get
            Return Me.mesesField
        End Get
        Set
            Me.mesesField = value
        End Set
    End Property

    ''' <summary>
    ''' The property name Año is used as the attribute name, so the written attribute contains the ñ
    ''' character as-is.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Año() As Short
        Get
            Return Me.añoField
        End Get
        Set
            Me.añoField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteCfdiRelacionados

    ''' <summary>
    ''' Each entry becomes one CfdiRelacionado child element with no wrapper. A Nothing array writes
    ''' a CfdiRelacionados element with only its TipoRelacion attribute.
    ''' </summary>
    Private cfdiRelacionadoField As ComprobanteCfdiRelacionadosCfdiRelacionado()

    ''' <summary>
    ''' Relation type shared by every CfdiRelacionado in this group; grouping by a different type
    ''' needs another ComprobanteCfdiRelacionados entry on the root.
    ''' </summary>
    Private tipoRelacionField As String

    ''' <summary>
    ''' The explicit name causes repeated sibling CfdiRelacionado elements to be read back into one
    ''' array, in document order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CfdiRelacionado")>  _
    Public Property CfdiRelacionado() As ComprobanteCfdiRelacionadosCfdiRelacionado()
        Get
            Return Me.cfdiRelacionadoField
        End Get
        Set
            Me.cfdiRelacionadoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoRelacion() As String
        Get
            Return Me.tipoRelacionField
        End Get
        Set
            Me.tipoRelacionField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteCfdiRelacionadosCfdiRelacionado

    ''' <summary>
    ''' Only member of a related-document entry. It is a plain string; nothing checks its format.
    ''' </summary>
    Private uUIDField As String

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property UUID() As String
        Get
            Return Me.uUIDField
        End Get
        Set
            Me.uUIDField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteEmisor

    ''' <summary>
    ''' Issuer identifier attribute, written whenever not Nothing.
    ''' </summary>
    Private rfcField As String

    Private nombreField As String

    ''' <summary>
    ''' Stored as text, so any code value is accepted and written unchanged.
    ''' </summary>
    Private regimenFiscalField As String

    ''' <summary>
    ''' Optional issuer attribute; omitted while Nothing since it has no Specified flag.
    ''' </summary>
    Private facAtrAdquirenteField As String

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Rfc() As String
        Get
            Return Me.rfcField
        End Get
        Set
            Me.rfcField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Nombre() As String
        Get
            Return Me.nombreField
        End Get
        Set
            Me.nombreField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RegimenFiscal() As String
        Get
            Return Me.regimenFiscalField
        End Get
        Set
            Me.regimenFiscalField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property FacAtrAdquirente() As String
        Get
            Return Me.facAtrAdquirenteField
        End Get
        Set
            Me.facAtrAdquirenteField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteReceptor

    ''' <summary>
    ''' Recipient identifier, written whenever not Nothing.
    ''' </summary>
    Private rfcField As String

    Private nombreField As String

    ''' <summary>
    ''' Kept as a string so leading zeros in the value survive serialization.
    ''' </summary>
    Private domicilioFiscalReceptorField As String

    ''' <summary>
    ''' Only written when residenciaFiscalFieldSpecified is True, even if this string is set.
    ''' </summary>
    Private residenciaFiscalField As String

    ''' <summary>
    ''' Presence flag for ResidenciaFiscal, set by the serializer on reading when the attribute
    ''' exists.
    ''' </summary>
    Private residenciaFiscalFieldSpecified As Boolean

    ''' <summary>
    ''' Optional foreign tax identifier, omitted while Nothing.
    ''' </summary>
    Private numRegIdTribField As String

    Private regimenFiscalReceptorField As String

    ''' <summary>
    ''' Usage code text, written whenever not Nothing; no list of allowed values is enforced here.
    ''' </summary>
    Private usoCFDIField As String

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Rfc() As String
        Get
            Return Me.rfcField
        End Get
        Set
            Me.rfcField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Nombre() As String
        Get
            Return Me.nombreField
        End Get
        Set
            Me.nombreField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property DomicilioFiscalReceptor() As String
        Get
            Return Me.domicilioFiscalReceptorField
        End Get
        Set
            Me.domicilioFiscalReceptorField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ResidenciaFiscal() As String
        Get
            Return Me.residenciaFiscalField
        End Get
        Set
            Me.residenciaFiscalField = value
        End Set
    End Property

    ''' <summary>
    ''' Excluded from the XML but tied to ResidenciaFiscal by its name; clearing it drops that
    ''' attribute on the next write.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ResidenciaFiscalSpecified() As Boolean
        Get
            Return Me.residenciaFiscalFieldSpecified
        End Get
        Set
            Me.residenciaFiscalFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumRegIdTrib() As String
        Get
            Return Me.numRegIdTribField
        End Get
        Set
            Me.numRegIdTribField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RegimenFiscalReceptor() As String
        Get
            Return Me.regimenFiscalReceptorField
        End Get
        Set
            Me.regimenFiscalReceptorField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property UsoCFDI() As String
        Get
            Return Me.usoCFDIField
        End Get
        Set
            Me.usoCFDIField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteConcepto

    ''' <summary>
    ''' Per-line tax detail. It is independent of the root Impuestos object; changing one does not
    ''' update the other.
    ''' </summary>
    Private impuestosField As ComprobanteConceptoImpuestos

    ''' <summary>
    ''' Optional third-party data for this line, written as an ACuentaTerceros element only when not
    ''' Nothing.
    ''' </summary>
    Private aCuentaTercerosField As ComprobanteConceptoACuentaTerceros

    ''' <summary>
    ''' Written as repeated InformacionAduanera siblings inside the Concepto element, with no
    ''' wrapper element.
    ''' </summary>
    Private informacionAduaneraField As ComprobanteConceptoInformacionAduanera()

    ''' <summary>
    ''' Written as repeated CuentaPredial siblings, again with no wrapper.
    ''' </summary>
    Private cuentaPredialField As ComprobanteConceptoCuentaPredial()

    ''' <summary>
    ''' Its type declares no members, so an assigned instance is written as an empty
    ''' ComplementoConcepto element, and child content met while reading is not kept on it.
    ''' </summary>
    Private complementoConceptoField As ComprobanteConceptoComplementoConcepto

    ''' <summary>
    ''' Product or service key text, written whenever not Nothing.
    ''' </summary>
    Private claveProdServField As String

    Private noIdentificacionField As String

    ''' <summary>
    ''' Quantity is always written. Scale is preserved, so 1.000D is written as 1.000, not 1.
    ''' </summary>
    Private cantidadField As Decimal

    Private claveUnidadField As String

    Private unidadField As String

    Private descripcionField As String

    ''' <summary>
    ''' Unit value, always written. It is not multiplied by Cantidad anywhere here.
    ''' </summary>
    Private valorUnitarioField As Decimal

    ''' <summary>
    ''' Line amount is stored, not computed. With Cantidad 2 and ValorUnitario 10.50, Importe stays
    ''' 0 until the caller assigns 21.00 itself.
    ''' </summary>
    Private importeField As Decimal

    ''' <summary>
    ''' Line discount, written only when descuentoFieldSpecified is True; otherwise a 0 or any other
    ''' value is left out.
    ''' </summary>
    Private descuentoField As Decimal

    ''' <summary>
    ''' Presence flag for the line discount, mirroring the root-level Descuento pairing.
    ''' </summary>
    Private descuentoFieldSpecified As Boolean

    ''' <summary>
    ''' Tax-object code text, written whenever not Nothing.
    ''' </summary>
    Private objetoImpField As String

    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Impuestos() As ComprobanteConceptoImpuestos
        Get
            Return Me.impuestosField
        End Get
        Set
            Me.impuestosField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property ACuentaTerceros() As ComprobanteConceptoACuentaTerceros
        Get
            Return Me.aCuentaTercerosField
        End Get
        Set
            Me.aCuentaTercerosField = value
        End Set
    End Property

    ''' <summary>
    ''' The explicit element name turns repeated InformacionAduanera siblings back into one array
    ''' when reading.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("InformacionAduanera")>  _
    Public Property InformacionAduanera() As ComprobanteConceptoInformacionAduanera()
        Get
            Return Me.informacionAduaneraField
        End Get
        Set
            Me.informacionAduaneraField = value
        End Set
    End Property

    ''' <summary>
    ''' Same flat repetition as InformacionAduanera, for CuentaPredial entries.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CuentaPredial")>  _
    Public Property CuentaPredial() As ComprobanteConceptoCuentaPredial()
        Get
            Return Me.cuentaPredialField
        End Get
        Set
            Me.cuentaPredialField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property ComplementoConcepto() As ComprobanteConceptoComplementoConcepto
        Get
            Return Me.complementoConceptoField
        End Get
        Set
            Me.complementoConceptoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ClaveProdServ() As String
        Get
            Return Me.claveProdServField
        End Get
        Set
            Me.claveProdServField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NoIdentificacion() As String
        Get
            Return Me.noIdentificacionField
        End Get
        Set
            Me.noIdentificacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Cantidad has no Specified flag, so a never-set line still writes Cantidad="0".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Cantidad() As Decimal
        Get
            Return Me.cantidadField
        End Get
        Set
            Me.cantidadField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ClaveUnidad() As String
        Get
            Return Me.claveUnidadField
        End Get
        Set
            Me.claveUnidadField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Unidad() As String
        Get
            Return Me.unidadField
        End Get
        Set
            Me.unidadField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Descripcion() As String
        Get
            Return Me.descripcionField
        End Get
        Set
            Me.descripcionField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ValorUnitario() As Decimal
        Get
            Return Me.valorUnitarioField
        End Get
        Set
            Me.valorUnitarioField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Importe() As Decimal
        Get
            Return Me.importeField
        End Get
        Set
            Me.importeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Descuento() As Decimal
        Get
            Return Me.descuentoField
        End Get
        Set
            Me.descuentoField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag for the line-level Descuento, matched by name and kept out of the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DescuentoSpecified() As Boolean
        Get
            Return Me.descuentoFieldSpecified
        End Get
        Set
            Me.descuentoFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ObjetoImp() As String
        Get
            Return Me.objetoImpField
        End Get
        Set
            Me.objetoImpField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteConceptoImpuestos

    ''' <summary>
    ''' One Traslados wrapper with a Traslado element per entry. Nothing omits the wrapper; an empty
    ''' array writes an empty one.
    ''' </summary>
    Private trasladosField As ComprobanteConceptoImpuestosTraslado()

    ''' <summary>
    ''' One Retenciones wrapper with Retencion elements, under the same Nothing and empty rules as
    ''' Traslados.
    ''' </summary>
    Private retencionesField As ComprobanteConceptoImpuestosRetencion()

    ''' <summary>
    ''' Because Traslados is declared before Retenciones, the serializer writes the Traslados
    ''' wrapper first within each concept's Impuestos element.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Traslado", IsNullable:=false)>  _
    Public Property Traslados() As ComprobanteConceptoImpuestosTraslado()
        Get
            Return Me.trasladosField
        End Get
        Set
            Me.trasladosField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlArrayItemAttribute("Retencion", IsNullable:=false)>  _
    Public Property Retenciones() As ComprobanteConceptoImpuestosRetencion()
        Get
            Return Me.retencionesField
        End Get
        Set
            Me.retencionesField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteConceptoImpuestosTraslado

    ''' <summary>
    ''' Base amount, always written since it has no Specified flag.
    ''' </summary>
    Private baseField As Decimal

    ''' <summary>
    ''' Tax code text, written whenever not Nothing.
    ''' </summary>
    Private impuestoField As String

    Private tipoFactorField As String

    ''' <summary>
    ''' Rate or quota, written only when tasaOCuotaFieldSpecified is True. A transfer can therefore
    ''' carry Base and TipoFactor with no rate at all.
    ''' </summary>
    Private tasaOCuotaField As Decimal

    ''' <summary>
    ''' Presence flag for TasaOCuota, distinguishing an absent rate from a rate of 0.
    ''' </summary>
    Private tasaOCuotaFieldSpecified As Boolean

    ''' <summary>
    ''' Transferred amount, stored rather than derived: Base 100 and TasaOCuota 0.16 do not yield 16
    ''' here; the caller sets it.
    ''' </summary>
    Private importeField As Decimal

    ''' <summary>
    ''' Presence flag for Importe; when False the amount attribute is omitted even if a value was
    ''' stored.
    ''' </summary>
    Private importeFieldSpecified As Boolean

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Base() As Decimal
        Get
            Return Me.baseField
        End Get
        Set
            Me.baseField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Impuesto() As String
        Get
            Return Me.impuestoField
        End Get
        Set
            Me.impuestoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoFactor() As String
        Get
            Return Me.tipoFactorField
        End Get
        Set
            Me.tipoFactorField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TasaOCuota() As Decimal
        Get
            Return Me.tasaOCuotaField
        End Get
        Set
            Me.tasaOCuotaField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TasaOCuotaSpecified() As Boolean
        Get
            Return Me.tasaOCuotaFieldSpecified
        End Get
        Set
            Me.tasaOCuotaFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Importe() As Decimal
        Get
            Return Me.importeField
        End Get
        Set
            Me.importeField = value
        End Set
    End Property

    ''' <summary>
    ''' Ignored as XML but paired with Importe by name; it is set True on reading only when the
    ''' attribute exists.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ImporteSpecified() As Boolean
        Get
            Return Me.importeFieldSpecified
        End Get
        Set
            Me.importeFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteConceptoImpuestosRetencion

    ''' <summary>
    ''' Unlike a transfer, a withholding has no Specified flags. Base, TasaOCuota and Importe are
    ''' always written, as 0 when unset.
    ''' </summary>
    Private baseField As Decimal

    Private impuestoField As String

    Private tipoFactorField As String

    ''' <summary>
    ''' Always emitted because there is no companion flag; a missing attribute on reading leaves it
    ''' at 0.
    ''' </summary>
    Private tasaOCuotaField As Decimal

    ''' <summary>
    ''' Withheld amount, stored as assigned; no arithmetic on Base and TasaOCuota happens here.
    ''' </summary>
    Private importeField As Decimal

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Base() As Decimal
        Get
            Return Me.baseField
        End Get
        Set
            Me.baseField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Impuesto() As String
        Get
            Return Me.impuestoField
        End Get
        Set
            Me.impuestoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoFactor() As String
        Get
            Return Me.tipoFactorField
        End Get
        Set
            Me.tipoFactorField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TasaOCuota() As Decimal
        Get
            Return Me.tasaOCuotaField
        End Get
        Set
            Me.tasaOCuotaField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Importe() As Decimal
        Get
            Return Me.importeField
        End Get
        Set
            Me.importeField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteConceptoACuentaTerceros

    ''' <summary>
    ''' Third-party identifier, written whenever not Nothing.
    ''' </summary>
    Private rfcACuentaTercerosField As String

    ''' <summary>
    ''' Third-party name, written whenever not Nothing. Characters needing escaping are escaped by
    ''' the serializer, not by this class.
    ''' </summary>
    Private nombreACuentaTercerosField As String

    ''' <summary>
    ''' Third-party regime code text, written whenever not Nothing.
    ''' </summary>
    Private regimenFiscalACuentaTercerosField As String

    ''' <summary>
    ''' Third-party fiscal address text, kept as a string so leading zeros are preserved.
    ''' </summary>
    Private domicilioFiscalACuentaTercerosField As String

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RfcACuentaTerceros() As String
        Get
            Return Me.rfcACuentaTercerosField
        End Get
        Set
            Me.rfcACuentaTercerosField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NombreACuentaTerceros() As String
        Get
            Return Me.nombreACuentaTercerosField
        End Get
        Set
            Me.nombreACuentaTercerosField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RegimenFiscalACuentaTerceros() As String
        Get
            Return Me.regimenFiscalACuentaTercerosField
        End Get
        Set
            Me.regimenFiscalACuentaTercerosField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property DomicilioFiscalACuentaTerceros() As String
        Get
            Return Me.domicilioFiscalACuentaTercerosField
        End Get
        Set
            Me.domicilioFiscalACuentaTercerosField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteConceptoInformacionAduanera

    ''' <summary>
    ''' Only member of each InformacionAduanera entry; kept as a string so any spacing in the value
    ''' is written unchanged.
    ''' </summary>
    Private numeroPedimentoField As String

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumeroPedimento() As String
        Get
            Return Me.numeroPedimentoField
        End Get
        Set
            Me.numeroPedimentoField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteConceptoCuentaPredial

    ''' <summary>
    ''' Only member of each CuentaPredial entry, written as the Numero attribute whenever not
    ''' Nothing.
    ''' </summary>
    Private numeroField As String

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Numero() As String
        Get
            Return Me.numeroField
        End Get
        Set
            Me.numeroField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteConceptoComplementoConcepto
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteImpuestos

    ''' <summary>
    ''' Declared before Traslados, so at document level the Retenciones wrapper is written first,
    ''' the reverse of the per-concept order.
    ''' </summary>
    Private retencionesField As ComprobanteImpuestosRetencion()

    ''' <summary>
    ''' Document-level transfer list. It is not built from the concepts' transfers; the caller fills
    ''' it.
    ''' </summary>
    Private trasladosField As ComprobanteImpuestosTraslado()

    ''' <summary>
    ''' Withholding total, written only when its Specified flag is True. It is not summed from
    ''' Retenciones, so the two can disagree if the caller does not keep them aligned.
    ''' </summary>
    Private totalImpuestosRetenidosField As Decimal

    ''' <summary>
    ''' Presence flag for TotalImpuestosRetenidos; False on a new instance, so the total is omitted
    ''' until set.
    ''' </summary>
    Private totalImpuestosRetenidosFieldSpecified As Boolean

    ''' <summary>
    ''' Transfer total, with the same rules as the withholding total: optional via its flag and
    ''' never computed from Traslados.
    ''' </summary>
    Private totalImpuestosTrasladadosField As Decimal

    ''' <summary>
    ''' Presence flag for TotalImpuestosTrasladados, set True by the serializer when the attribute
    ''' is read.
    ''' </summary>
    Private totalImpuestosTrasladadosFieldSpecified As Boolean

    ''' <summary>
    ''' IsNullable:=false skips Nothing entries instead of writing nil Retencion elements.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Retencion", IsNullable:=false)>  _
    Public Property Retenciones() As ComprobanteImpuestosRetencion()
        Get
            Return Me.retencionesField
        End Get
        Set
            Me.retencionesField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlArrayItemAttribute("Traslado", IsNullable:=false)>  _
    Public Property Traslados() As ComprobanteImpuestosTraslado()
        Get
            Return Me.trasladosField
        End Get
        Set
            Me.trasladosField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalImpuestosRetenidos() As Decimal
        Get
            Return Me.totalImpuestosRetenidosField
        End Get
        Set
            Me.totalImpuestosRetenidosField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalImpuestosRetenidosSpecified() As Boolean
        Get
            Return Me.totalImpuestosRetenidosFieldSpecified
        End Get
        Set
            Me.totalImpuestosRetenidosFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalImpuestosTrasladados() As Decimal
        Get
            Return Me.totalImpuestosTrasladadosField
        End Get
        Set
            Me.totalImpuestosTrasladadosField = value
        End Set
    End Property

    ''' <summary>
    ''' Ignored as XML; it must keep exactly this name for the serializer to pair it with
    ''' TotalImpuestosTrasladados.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalImpuestosTrasladadosSpecified() As Boolean
        Get
            Return Me.totalImpuestosTrasladadosFieldSpecified
        End Get
        Set
            Me.totalImpuestosTrasladadosFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteImpuestosRetencion

    ''' <summary>
    ''' Document-level withholding entry, holding only a code and an amount with no base or rate.
    ''' </summary>
    Private impuestoField As String

    ''' <summary>
    ''' Always written as there is no Specified flag; an unset entry writes Importe="0".
    ''' </summary>
    Private importeField As Decimal

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Impuesto() As String
        Get
            Return Me.impuestoField
        End Get
        Set
            Me.impuestoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Importe() As Decimal
        Get
            Return Me.importeField
        End Get
        Set
            Me.importeField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteImpuestosTraslado

    ''' <summary>
    ''' Document-level transfer base, always written.
    ''' </summary>
    Private baseField As Decimal

    Private impuestoField As String

    Private tipoFactorField As String

    ''' <summary>
    ''' Written only when tasaOCuotaFieldSpecified is True, as at concept level.
    ''' </summary>
    Private tasaOCuotaField As Decimal

    ''' <summary>
    ''' Presence flag for the document-level rate or quota.
    ''' </summary>
    Private tasaOCuotaFieldSpecified As Boolean

    ''' <summary>
    ''' Document-level transfer amount, written only when importeFieldSpecified is True.
    ''' </summary>
    Private importeField As Decimal

    ''' <summary>
    ''' Presence flag for the document-level amount; with it False a transfer line carries Base and
    ''' TipoFactor only.
    ''' </summary>
    Private importeFieldSpecified As Boolean

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Base() As Decimal
        Get
            Return Me.baseField
        End Get
        Set
            Me.baseField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Impuesto() As String
        Get
            Return Me.impuestoField
        End Get
        Set
            Me.impuestoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoFactor() As String
        Get
            Return Me.tipoFactorField
        End Get
        Set
            Me.tipoFactorField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TasaOCuota() As Decimal
        Get
            Return Me.tasaOCuotaField
        End Get
        Set
            Me.tasaOCuotaField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TasaOCuotaSpecified() As Boolean
        Get
            Return Me.tasaOCuotaFieldSpecified
        End Get
        Set
            Me.tasaOCuotaFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Importe() As Decimal
        Get
            Return Me.importeField
        End Get
        Set
            Me.importeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ImporteSpecified() As Boolean
        Get
            Return Me.importeFieldSpecified
        End Get
        Set
            Me.importeFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Partial Public Class ComprobanteComplemento

    ''' <summary>
    ''' Receives every child element of Complemento when reading, whatever its name or namespace, as
    ''' raw XmlElement nodes. On writing, they are emitted back verbatim in array order.
    ''' </summary>
    Private anyField As System.Xml.XmlElement()

    ''' <summary>
    ''' With no name given, XmlAnyElement matches all child elements, so no typed member can ever
    ''' claim Complemento content.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Property Any() As System.Xml.XmlElement()
        Get
            Return Me.anyField
        End Get
        Set
            Me.anyField = value
        End Set
    End Property
End Class

