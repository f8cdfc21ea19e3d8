Imports System.Xml.Serialization

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/Pagos20"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/Pagos20", IsNullable:=false)>  _
Partial Public Class Pagos

    ''' <summary>
    ''' Stays Nothing until a caller assigns totals. The serializer writes no Totales element for a
    ''' Nothing reference, so a Pagos without totals still serializes, just without that child.
    ''' </summary>
    Private totalesField As PagosTotales

    ''' <summary>
    ''' Backing array for the Pago property. The array order is the order in which the Pago elements
    ''' are written and the order in which they come back when read.
    ''' </summary>
    Private pagoField As PagosPago()

    ''' <summary>
    ''' Free text copied to the Version attribute exactly as stored. Nothing in this class fills in
    ''' or checks a value, and a Nothing string leaves the attribute out of the output.
    ''' </summary>
    Private versionField As String

    ''' <summary>
    ''' An XmlElement with no name makes the child element take the property name, Totales, in the
    ''' class namespace. Renaming this property therefore changes the XML unless a name is added to
    ''' the attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Totales() As PagosTotales
        Get
            ' Hands out the stored reference itself, so edits made through the returned
            ' PagosTotales show up the next time this Pagos is serialized.
            Return Me.totalesField
        End Get
        Set
            Me.totalesField = value
        End Set
    End Property

    ''' <summary>
    ''' Naming the element Pago on an array property flattens it. Three payments become three
    ''' sibling Pago elements right under the root, with no wrapping list element, and the reader
    ''' gathers every sibling Pago back into one array in document order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Pago")>  _
    Public Property Pago() As PagosPago()
        Get
            Return Me.pagoField
        End Get
        Set
            Me.pagoField = value
        End Set
    End Property

    ''' <summary>
    ''' An XmlAttribute with no namespace is written unqualified on the root element, so Version
    ''' carries no prefix even though the element itself sits in the namespace given by XmlRoot.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/Pagos20")>  _
Partial Public Class PagosTotales

    ''' <summary>
    ''' Keeps its amount even while TotalRetencionesIVASpecified is False; the value is simply not
    ''' written then. Clearing the flag hides a total without losing it.
    ''' </summary>
    Private totalRetencionesIVAField As Decimal

    ''' <summary>
    ''' XmlSerializer pairs this flag with TotalRetencionesIVA by name (member name plus Specified).
    ''' When reading, it is set to True only if the attribute appeared in the XML.
    ''' </summary>
    Private totalRetencionesIVAFieldSpecified As Boolean

    Private totalRetencionesISRField As Decimal

    Private totalRetencionesISRFieldSpecified As Boolean

    Private totalRetencionesIEPSField As Decimal

    Private totalRetencionesIEPSFieldSpecified As Boolean

    Private totalTrasladosBaseIVA16Field As Decimal

    Private totalTrasladosBaseIVA16FieldSpecified As Boolean

    Private totalTrasladosImpuestoIVA16Field As Decimal

    Private totalTrasladosImpuestoIVA16FieldSpecified As Boolean

    Private totalTrasladosBaseIVA8Field As Decimal

    Private totalTrasladosBaseIVA8FieldSpecified As Boolean

    Private totalTrasladosImpuestoIVA8Field As Decimal

    Private totalTrasladosImpuestoIVA8FieldSpecified As Boolean

    Private totalTrasladosBaseIVA0Field As Decimal

    Private totalTrasladosBaseIVA0FieldSpecified As Boolean

    Private totalTrasladosImpuestoIVA0Field As Decimal

    Private totalTrasladosImpuestoIVA0FieldSpecified As Boolean

    Private totalTrasladosBaseIVAExentoField As Decimal

    Private totalTrasladosBaseIVAExentoFieldSpecified As Boolean

    ''' <summary>
    ''' The only total in this class with no Specified partner, so nothing here suppresses it. An
    ''' untouched PagosTotales writes MontoTotalPagos="0".
    ''' </summary>
    Private montoTotalPagosField As Decimal

    ''' <summary>
    ''' Assigning 120.50 here alone leaves the attribute out. The output shows
    ''' TotalRetencionesIVA="120.50" only after TotalRetencionesIVASpecified is also set to True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalRetencionesIVA() As Decimal
        Get
            Return Me.totalRetencionesIVAField
        End Get
        Set
            Me.totalRetencionesIVAField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML; its only effect is to decide whether
    ''' TotalRetencionesIVA is emitted.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalRetencionesIVASpecified() As Boolean
        Get
            Return Me.totalRetencionesIVAFieldSpecified
        End Get
        Set
            Me.totalRetencionesIVAFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only when TotalRetencionesISRSpecified is True. A zero with the flag set still
    ''' produces TotalRetencionesISR="0", so the flag, not the value, decides whether the attribute
    ''' is present.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalRetencionesISR() As Decimal
        Get
            Return Me.totalRetencionesISRField
        End Get
        Set
            Me.totalRetencionesISRField = value
        End Set
    End Property

    ''' <summary>
    ''' Set this to True together with TotalRetencionesISR. After deserialization it tells whether
    ''' the source XML actually carried the attribute or the amount is just the default 0.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalRetencionesISRSpecified() As Boolean
        Get
            Return Me.totalRetencionesISRFieldSpecified
        End Get
        Set
            Me.totalRetencionesISRFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as the other retention totals: when TotalRetencionesIEPSSpecified is True, the
    ''' decimal is emitted in invariant culture, with a dot as the decimal separator whatever the
    ''' machine's regional settings.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalRetencionesIEPS() As Decimal
        Get
            Return Me.totalRetencionesIEPSField
        End Get
        Set
            Me.totalRetencionesIEPSField = value
        End Set
    End Property

    ''' <summary>
    ''' Leaving this False on a reused instance hides an older IEPS amount that is still held in the
    ''' backing field.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalRetencionesIEPSSpecified() As Boolean
        Get
            Return Me.totalRetencionesIEPSFieldSpecified
        End Get
        Set
            Me.totalRetencionesIEPSFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Base and tax for each group are separate properties with separate flags. Nothing here
    ''' computes TotalTrasladosImpuestoIVA16 from this base, so a base of 1000 and its tax amount
    ''' must both be assigned and both flags set.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalTrasladosBaseIVA16() As Decimal
        Get
            Return Me.totalTrasladosBaseIVA16Field
        End Get
        Set
            Me.totalTrasladosBaseIVA16Field = value
        End Set
    End Property

    ''' <summary>
    ''' Controls only TotalTrasladosBaseIVA16. TotalTrasladosImpuestoIVA16 has its own flag, so
    ''' either one can be written without the other.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalTrasladosBaseIVA16Specified() As Boolean
        Get
            Return Me.totalTrasladosBaseIVA16FieldSpecified
        End Get
        Set
            Me.totalTrasladosBaseIVA16FieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written when TotalTrasladosImpuestoIVA16Specified is True. The value is taken as given, with
    ''' no rounding or check against the base.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalTrasladosImpuestoIVA16() As Decimal
        Get
            Return Me.totalTrasladosImpuestoIVA16Field
        End Get
        Set
            Me.totalTrasladosImpuestoIVA16Field = value
        End Set
    End Property

    ''' <summary>
    ''' A document read back without TotalTrasladosImpuestoIVA16 leaves this False and the amount at
    ''' 0.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalTrasladosImpuestoIVA16Specified() As Boolean
        Get
            Return Me.totalTrasladosImpuestoIVA16FieldSpecified
        End Get
        Set
            Me.totalTrasladosImpuestoIVA16FieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Base for the IVA8 group, kept apart from the IVA16 fields. The serializer writes it only
    ''' when TotalTrasladosBaseIVA8Specified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalTrasladosBaseIVA8() As Decimal
        Get
            Return Me.totalTrasladosBaseIVA8Field
        End Get
        Set
            Me.totalTrasladosBaseIVA8Field = value
        End Set
    End Property

    ''' <summary>
    ''' Independent of TotalTrasladosImpuestoIVA8Specified; setting only this flag writes the base
    ''' and omits the matching tax total.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalTrasladosBaseIVA8Specified() As Boolean
        Get
            Return Me.totalTrasladosBaseIVA8FieldSpecified
        End Get
        Set
            Me.totalTrasladosBaseIVA8FieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Tax total for the IVA8 group. Like its base, it is stored and written as given, with nothing
    ''' here tying it to TotalTrasladosBaseIVA8.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalTrasladosImpuestoIVA8() As Decimal
        Get
            Return Me.totalTrasladosImpuestoIVA8Field
        End Get
        Set
            Me.totalTrasladosImpuestoIVA8Field = value
        End Set
    End Property

    ''' <summary>
    ''' When False, a stored TotalTrasladosImpuestoIVA8 amount stays in memory but is not written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalTrasladosImpuestoIVA8Specified() As Boolean
        Get
            Return Me.totalTrasladosImpuestoIVA8FieldSpecified
        End Get
        Set
            Me.totalTrasladosImpuestoIVA8FieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Base for the IVA0 group. Setting it to 0 with the flag True still writes
    ''' TotalTrasladosBaseIVA0="0", which is distinct from leaving the attribute out.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalTrasladosBaseIVA0() As Decimal
        Get
            Return Me.totalTrasladosBaseIVA0Field
        End Get
        Set
            Me.totalTrasladosBaseIVA0Field = value
        End Set
    End Property

    ''' <summary>
    ''' Pairs with TotalTrasladosBaseIVA0. The serializer treats a False flag the same whatever
    ''' amount is stored.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalTrasladosBaseIVA0Specified() As Boolean
        Get
            Return Me.totalTrasladosBaseIVA0FieldSpecified
        End Get
        Set
            Me.totalTrasladosBaseIVA0FieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Tax total for the IVA0 group, emitted only under TotalTrasladosImpuestoIVA0Specified;
    ''' nothing here derives it from the base.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalTrasladosImpuestoIVA0() As Decimal
        Get
            Return Me.totalTrasladosImpuestoIVA0Field
        End Get
        Set
            Me.totalTrasladosImpuestoIVA0Field = value
        End Set
    End Property

    ''' <summary>
    ''' Lets the IVA0 tax total be left out even when its base is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalTrasladosImpuestoIVA0Specified() As Boolean
        Get
            Return Me.totalTrasladosImpuestoIVA0FieldSpecified
        End Get
        Set
            Me.totalTrasladosImpuestoIVA0FieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Base for the exempt group. This class has no matching tax total for it, so only the base and
    ''' its flag exist.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalTrasladosBaseIVAExento() As Decimal
        Get
            Return Me.totalTrasladosBaseIVAExentoField
        End Get
        Set
            Me.totalTrasladosBaseIVAExentoField = value
        End Set
    End Property

    ''' <summary>
    ''' When True, TotalTrasladosBaseIVAExento is written; reading sets it only if the attribute was
    ''' present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalTrasladosBaseIVAExentoSpecified() As Boolean
        Get
            Return Me.totalTrasladosBaseIVAExentoFieldSpecified
        End Get
        Set
            Me.totalTrasladosBaseIVAExentoFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal attribute with no companion flag, as the backing field note explains; it appears
    ''' whenever the PagosTotales itself is serialized.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property MontoTotalPagos() As Decimal
        Get
            Return Me.montoTotalPagosField
        End Get
        Set
            Me.montoTotalPagosField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/Pagos20")>  _
Partial Public Class PagosPago

    ''' <summary>
    ''' Holds the related documents. The DoctoRelacionado property flattens them into repeated
    ''' sibling elements inside each Pago.
    ''' </summary>
    Private doctoRelacionadoField As PagosPagoDoctoRelacionado()

    ''' <summary>
    ''' Optional tax child. A Nothing reference means no ImpuestosP element is written for this
    ''' payment.
    ''' </summary>
    Private impuestosPField As PagosPagoImpuestosP

    ''' <summary>
    ''' Stored as a full Date. The FechaPago property sets no DataType, so the time of day is
    ''' serialized as well, unlike the date-only Nomina fields.
    ''' </summary>
    Private fechaPagoField As Date

    ''' <summary>
    ''' The form of payment is kept as raw text. No enum type constrains it here, unlike the
    ''' catalog-typed fields of the Nomina classes.
    ''' </summary>
    Private formaDePagoPField As String

    Private monedaPField As String

    ''' <summary>
    ''' The exchange rate is kept even while its flag is False, so a rate can be held back from the
    ''' output without being cleared.
    ''' </summary>
    Private tipoCambioPField As Decimal

    ''' <summary>
    ''' Must be True for TipoCambioP to be written. Reading an XML without the attribute leaves it
    ''' False and the rate at 0.
    ''' </summary>
    Private tipoCambioPFieldSpecified As Boolean

    ''' <summary>
    ''' The payment amount has no Specified partner, so nothing in this class suppresses it; an
    ''' unset amount is written as Monto="0".
    ''' </summary>
    Private montoField As Decimal

    Private numOperacionField As String

    Private rfcEmisorCtaOrdField As String

    Private nomBancoOrdExtField As String

    Private ctaOrdenanteField As String

    Private rfcEmisorCtaBenField As String

    Private ctaBeneficiarioField As String

    ''' <summary>
    ''' TipoCadPago is a String that still has a Specified companion. Unlike the other string
    ''' attributes here, filling it in is not enough for it to appear in the output.
    ''' </summary>
    Private tipoCadPagoField As String

    ''' <summary>
    ''' Governs TipoCadPago only; CertPago, CadPago and SelloPago have no flags and are written
    ''' whenever they are not Nothing.
    ''' </summary>
    Private tipoCadPagoFieldSpecified As Boolean

    Private certPagoField As String

    Private cadPagoField As String

    Private selloPagoField As String

    ''' <summary>
    ''' XmlElement with the name DoctoRelacionado on an array writes one DoctoRelacionado element
    ''' per entry directly inside Pago. A Nothing array or an empty one writes none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DoctoRelacionado")>  _
    Public Property DoctoRelacionado() As PagosPagoDoctoRelacionado()
        Get
            Return Me.doctoRelacionadoField
        End Get
        Set
            Me.doctoRelacionadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Single optional child element named ImpuestosP; the serializer skips it when the reference
    ''' is Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property ImpuestosP() As PagosPagoImpuestosP
        Get
            Return Me.impuestosPField
        End Get
        Set
            Me.impuestosPField = value
        End Set
    End Property

    ''' <summary>
    ''' With no DataType on a Date attribute, the serializer writes xs:dateTime text in
    ''' yyyy-MM-ddTHH:mm:ss form. A Date whose Kind is Local also gets its UTC offset appended,
    ''' while Unspecified gets none.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property FechaPago() As Date
        Get
            Return Me.fechaPagoField
        End Get
        Set
            Me.fechaPagoField = value
        End Set
    End Property

    ''' <summary>
    ''' A Nothing string is left out, but an empty string is written as an empty attribute, so
    ''' callers that mean "absent" should leave it Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property FormaDePagoP() As String
        Get
            Return Me.formaDePagoPField
        End Get
        Set
            Me.formaDePagoPField = value
        End Set
    End Property

    ''' <summary>
    ''' Currency code kept as plain text and copied verbatim into the attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property MonedaP() As String
        Get
            Return Me.monedaPField
        End Get
        Set
            Me.monedaPField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with TipoCambioPSpecified True; otherwise a stored rate is ignored by the
    ''' serializer.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoCambioP() As Decimal
        Get
            Return Me.tipoCambioPField
        End Get
        Set
            Me.tipoCambioPField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps this flag out of the XML; its only role is to gate TipoCambioP.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TipoCambioPSpecified() As Boolean
        Get
            Return Me.tipoCambioPFieldSpecified
        End Get
        Set
            Me.tipoCambioPFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal attribute written whenever the Pago is, in invariant culture; for example 1500.5
    ''' appears as Monto="1500.5".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Monto() As Decimal
        Get
            Return Me.montoField
        End Get
        Set
            Me.montoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional reference string; omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumOperacion() As String
        Get
            Return Me.numOperacionField
        End Get
        Set
            Me.numOperacionField = value
        End Set
    End Property

    ''' <summary>
    ''' The ordering account fields (RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante) are independent
    ''' strings; nothing here requires them to be set together.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RfcEmisorCtaOrd() As String
        Get
            Return Me.rfcEmisorCtaOrdField
        End Get
        Set
            Me.rfcEmisorCtaOrdField = value
        End Set
    End Property

    ''' <summary>
    ''' Omitted when Nothing, like the other plain string attributes of this class.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NomBancoOrdExt() As String
        Get
            Return Me.nomBancoOrdExtField
        End Get
        Set
            Me.nomBancoOrdExtField = value
        End Set
    End Property

    ''' <summary>
    ''' Account text copied as given; no trimming or format check happens in this class.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CtaOrdenante() As String
        Get
            Return Me.ctaOrdenanteField
        End Get
        Set
            Me.ctaOrdenanteField = value
        End Set
    End Property

    ''' <summary>
    ''' The beneficiary account fields mirror the ordering ones: independent optional strings.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RfcEmisorCtaBen() As String
        Get
            Return Me.rfcEmisorCtaBenField
        End Get
        Set
            Me.rfcEmisorCtaBenField = value
        End Set
    End Property

    ''' <summary>
    ''' Written whenever not Nothing; empty text yields an empty attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CtaBeneficiario() As String
        Get
            Return Me.ctaBeneficiarioField
        End Get
        Set
            Me.ctaBeneficiarioField = value
        End Set
    End Property

    ''' <summary>
    ''' Even a non-empty TipoCadPago stays out of the XML until TipoCadPagoSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoCadPago() As String
        Get
            Return Me.tipoCadPagoField
        End Get
        Set
            Me.tipoCadPagoField = value
        End Set
    End Property

    ''' <summary>
    ''' On reading, it becomes True when the attribute is present, so a round trip keeps TipoCadPago
    ''' in the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TipoCadPagoSpecified() As Boolean
        Get
            Return Me.tipoCadPagoFieldSpecified
        End Get
        Set
            Me.tipoCadPagoFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' CertPago, CadPago and SelloPago are carried as opaque text; this class neither decodes nor
    ''' checks them.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CertPago() As String
        Get
            Return Me.certPagoField
        End Get
        Set
            Me.certPagoField = value
        End Set
    End Property

    ''' <summary>
    ''' Copied verbatim into the attribute; XML escaping of quotes and ampersands is done by the
    ''' serializer.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CadPago() As String
        Get
            Return Me.cadPagoField
        End Get
        Set
            Me.cadPagoField = value
        End Set
    End Property

    ''' <summary>
    ''' Opaque text written as an attribute when not Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property SelloPago() As String
        Get
            Return Me.selloPagoField
        End Get
        Set
            Me.selloPagoField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/Pagos20")>  _
Partial Public Class PagosPagoDoctoRelacionado

    ''' <summary>
    ''' Optional tax breakdown for this related document; Nothing means no ImpuestosDR element.
    ''' </summary>
    Private impuestosDRField As PagosPagoDoctoRelacionadoImpuestosDR

    Private idDocumentoField As String

    Private serieField As String

    Private folioField As String

    Private monedaDRField As String

    ''' <summary>
    ''' Holds the equivalence even when its flag is False; the flag alone decides output.
    ''' </summary>
    Private equivalenciaDRField As Decimal

    ''' <summary>
    ''' Gates EquivalenciaDR. Left False, a stored value is not written, and a read without the
    ''' attribute leaves this False.
    ''' </summary>
    Private equivalenciaDRFieldSpecified As Boolean

    ''' <summary>
    ''' NumParcialidad is a String, not a number, so values are written exactly as stored, leading
    ''' zeros included.
    ''' </summary>
    Private numParcialidadField As String

    ''' <summary>
    ''' The three balance fields (previous, paid, remaining) are stored independently. Nothing here
    ''' derives the remainder: with 1000 previous and 400 paid, the caller must also set 600.
    ''' </summary>
    Private impSaldoAntField As Decimal

    Private impPagadoField As Decimal

    Private impSaldoInsolutoField As Decimal

    Private objetoImpDRField As String

    ''' <summary>
    ''' Single child element named ImpuestosDR, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property ImpuestosDR() As PagosPagoDoctoRelacionadoImpuestosDR
        Get
            Return Me.impuestosDRField
        End Get
        Set
            Me.impuestosDRField = value
        End Set
    End Property

    ''' <summary>
    ''' Identifier of the related document, written verbatim as an attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IdDocumento() As String
        Get
            Return Me.idDocumentoField
        End Get
        Set
            Me.idDocumentoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional series text; omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Serie() As String
        Get
            Return Me.serieField
        End Get
        Set
            Me.serieField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional folio text; omitted when Nothing.
    ''' </summary>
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
    ''' Currency code of the related document, independent of the payment's own MonedaP.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property MonedaDR() As String
        Get
            Return Me.monedaDRField
        End Get
        Set
            Me.monedaDRField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only when EquivalenciaDRSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property EquivalenciaDR() As Decimal
        Get
            Return Me.equivalenciaDRField
        End Get
        Set
            Me.equivalenciaDRField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore companion flag for EquivalenciaDR.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property EquivalenciaDRSpecified() As Boolean
        Get
            Return Me.equivalenciaDRFieldSpecified
        End Get
        Set
            Me.equivalenciaDRFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' String-typed, so "1" and "01" are different values and each is written exactly as given.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumParcialidad() As String
        Get
            Return Me.numParcialidadField
        End Get
        Set
            Me.numParcialidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Always present in the output of this element, since no flag exists for it.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImpSaldoAnt() As Decimal
        Get
            Return Me.impSaldoAntField
        End Get
        Set
            Me.impSaldoAntField = value
        End Set
    End Property

    ''' <summary>
    ''' Paid amount written as given; nothing checks it against ImpSaldoAnt.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImpPagado() As Decimal
        Get
            Return Me.impPagadoField
        End Get
        Set
            Me.impPagadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Remaining balance written as given; an unset value shows as "0".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImpSaldoInsoluto() As Decimal
        Get
            Return Me.impSaldoInsolutoField
        End Get
        Set
            Me.impSaldoInsolutoField = value
        End Set
    End Property

    ''' <summary>
    ''' Plain text attribute; no enum restricts its values here.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ObjetoImpDR() As String
        Get
            Return Me.objetoImpDRField
        End Get
        Set
            Me.objetoImpDRField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/Pagos20")>  _
Partial Public Class PagosPagoDoctoRelacionadoImpuestosDR

    ''' <summary>
    ''' Holds the RetencionDR entries shown under the RetencionesDR wrapper.
    ''' </summary>
    Private retencionesDRField As PagosPagoDoctoRelacionadoImpuestosDRRetencionDR()

    ''' <summary>
    ''' Holds the TrasladoDR entries shown under the TrasladosDR wrapper.
    ''' </summary>
    Private trasladosDRField As PagosPagoDoctoRelacionadoImpuestosDRTrasladoDR()

    ''' <summary>
    ''' XmlArrayItem gives a wrapper element named RetencionesDR containing one RetencionDR element
    ''' per entry. Nothing writes no wrapper, while an empty array writes an empty RetencionesDR
    ''' element, and with IsNullable False a Nothing entry inside the array is skipped rather than
    ''' written as nil.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("RetencionDR", IsNullable:=false)>  _
    Public Property RetencionesDR() As PagosPagoDoctoRelacionadoImpuestosDRRetencionDR()
        Get
            Return Me.retencionesDRField
        End Get
        Set
            Me.retencionesDRField = value
        End Set
    End Property

    ''' <summary>
    ''' Same wrapper rule as RetencionesDR: the TrasladosDR element wraps TrasladoDR items, and
    ''' Nothing versus an empty array decides whether an empty wrapper appears.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("TrasladoDR", IsNullable:=false)>  _
    Public Property TrasladosDR() As PagosPagoDoctoRelacionadoImpuestosDRTrasladoDR()
        Get
            Return Me.trasladosDRField
        End Get
        Set
            Me.trasladosDRField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/Pagos20")>  _
Partial Public Class PagosPagoDoctoRelacionadoImpuestosDRRetencionDR

    ''' <summary>
    ''' Every field of a RetencionDR has no Specified flag, so all five attributes are written for
    ''' each entry.
    ''' </summary>
    Private baseDRField As Decimal

    Private impuestoDRField As String

    Private tipoFactorDRField As String

    ''' <summary>
    ''' The rate is stored as a Decimal, so a rate such as 0.160000 keeps its scale when written.
    ''' </summary>
    Private tasaOCuotaDRField As Decimal

    ''' <summary>
    ''' The amount is not computed from BaseDR times TasaOCuotaDR here; a base of 1000 with rate
    ''' 0.16 needs 160 assigned by the caller.
    ''' </summary>
    Private importeDRField As Decimal

    ''' <summary>
    ''' Base amount for the retention; written even when 0.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property BaseDR() As Decimal
        Get
            Return Me.baseDRField
        End Get
        Set
            Me.baseDRField = value
        End Set
    End Property

    ''' <summary>
    ''' Tax code kept as text and written verbatim.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImpuestoDR() As String
        Get
            Return Me.impuestoDRField
        End Get
        Set
            Me.impuestoDRField = value
        End Set
    End Property

    ''' <summary>
    ''' Factor type kept as text; no enum restricts it.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoFactorDR() As String
        Get
            Return Me.tipoFactorDRField
        End Get
        Set
            Me.tipoFactorDRField = value
        End Set
    End Property

    ''' <summary>
    ''' Rate written without a flag, unlike the same field on TrasladoDR.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TasaOCuotaDR() As Decimal
        Get
            Return Me.tasaOCuotaDRField
        End Get
        Set
            Me.tasaOCuotaDRField = value
        End Set
    End Property

    ''' <summary>
    ''' Retention amount written whenever the entry is.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImporteDR() As Decimal
        Get
            Return Me.importeDRField
        End Get
        Set
            Me.importeDRField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/Pagos20")>  _
Partial Public Class PagosPagoDoctoRelacionadoImpuestosDRTrasladoDR

    Private baseDRField As Decimal

    Private impuestoDRField As String

    Private tipoFactorDRField As String

    ''' <summary>
    ''' Unlike RetencionDR, the rate and amount of a transfer have Specified companions, so a
    ''' TrasladoDR can be written with only BaseDR, ImpuestoDR and TipoFactorDR.
    ''' </summary>
    Private tasaOCuotaDRField As Decimal

    Private tasaOCuotaDRFieldSpecified As Boolean

    Private importeDRField As Decimal

    Private importeDRFieldSpecified As Boolean

    ''' <summary>
    ''' The base has no flag and is written for every TrasladoDR.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property BaseDR() As Decimal
        Get
            Return Me.baseDRField
        End Get
        Set
            Me.baseDRField = value
        End Set
    End Property

    ''' <summary>
    ''' Tax code text, always copied when not Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImpuestoDR() As String
        Get
            Return Me.impuestoDRField
        End Get
        Set
            Me.impuestoDRField = value
        End Set
    End Property

    ''' <summary>
    ''' Factor type text; it does not switch the rate or amount flags on or off, so the caller sets
    ''' those separately.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoFactorDR() As String
        Get
            Return Me.tipoFactorDRField
        End Get
        Set
            Me.tipoFactorDRField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with TasaOCuotaDRSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TasaOCuotaDR() As Decimal
        Get
            Return Me.tasaOCuotaDRField
        End Get
        Set
            Me.tasaOCuotaDRField = value
        End Set
    End Property

    ''' <summary>
    ''' Leaving this False omits the rate attribute entirely instead of writing 0.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TasaOCuotaDRSpecified() As Boolean
        Get
            Return Me.tasaOCuotaDRFieldSpecified
        End Get
        Set
            Me.tasaOCuotaDRFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with ImporteDRSpecified True; nothing here computes it from the base and rate.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImporteDR() As Decimal
        Get
            Return Me.importeDRField
        End Get
        Set
            Me.importeDRField = value
        End Set
    End Property

    ''' <summary>
    ''' Independent of TasaOCuotaDRSpecified, so a rate can appear without an amount or the reverse.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ImporteDRSpecified() As Boolean
        Get
            Return Me.importeDRFieldSpecified
        End Get
        Set
            Me.importeDRFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/Pagos20")>  _
Partial Public Class PagosPagoImpuestosP

    ''' <summary>
    ''' Backing array for the RetencionP entries under the RetencionesP wrapper.
    ''' </summary>
    Private retencionesPField As PagosPagoImpuestosPRetencionP()

    Private trasladosPField As PagosPagoImpuestosPTrasladoP()

    ''' <summary>
    ''' Wrapper element RetencionesP containing RetencionP items; Nothing writes no wrapper, an
    ''' empty array writes an empty wrapper, and Nothing entries are skipped.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("RetencionP", IsNullable:=false)>  _
    Public Property RetencionesP() As PagosPagoImpuestosPRetencionP()
        Get
            Return Me.retencionesPField
        End Get
        Set
            Me.retencionesPField = value
        End Set
    End Property

    ''' <summary>
    ''' TrasladosP wrapper with TrasladoP items, following the same Nothing versus empty-array rule.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("TrasladoP", IsNullable:=false)>  _
    Public Property TrasladosP() As PagosPagoImpuestosPTrasladoP()
        Get
            Return Me.trasladosPField
        End Get
        Set
            Me.trasladosPField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/Pagos20")>  _
Partial Public Class PagosPagoImpuestosPRetencionP

    ''' <summary>
    ''' A retention at payment level carries only a tax code and an amount, both written whenever
    ''' the entry is.
    ''' </summary>
    Private impuestoPField As String

    Private importePField As Decimal

    ''' <summary>
    ''' Tax code text copied verbatim.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImpuestoP() As String
        Get
            Return Me.impuestoPField
        End Get
        Set
            Me.impuestoPField = value
        End Set
    End Property

    ''' <summary>
    ''' Amount with no flag, so an unset entry writes ImporteP="0".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImporteP() As Decimal
        Get
            Return Me.importePField
        End Get
        Set
            Me.importePField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/Pagos20")>  _
Partial Public Class PagosPagoImpuestosPTrasladoP

    Private basePField As Decimal

    Private impuestoPField As String

    Private tipoFactorPField As String

    ''' <summary>
    ''' The rate is held separately from its flag; a stored rate with the flag False is not written.
    ''' </summary>
    Private tasaOCuotaPField As Decimal

    Private tasaOCuotaPFieldSpecified As Boolean

    Private importePField As Decimal

    Private importePFieldSpecified As Boolean

    ''' <summary>
    ''' The base has no flag and is written for every TrasladoP.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property BaseP() As Decimal
        Get
            Return Me.basePField
        End Get
        Set
            Me.basePField = value
        End Set
    End Property

    ''' <summary>
    ''' Tax code text, written when not Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImpuestoP() As String
        Get
            Return Me.impuestoPField
        End Get
        Set
            Me.impuestoPField = value
        End Set
    End Property

    ''' <summary>
    ''' Factor type text; it does not set the rate or amount flags, which the caller controls.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoFactorP() As String
        Get
            Return Me.tipoFactorPField
        End Get
        Set
            Me.tipoFactorPField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only when TasaOCuotaPSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TasaOCuotaP() As Decimal
        Get
            Return Me.tasaOCuotaPField
        End Get
        Set
            Me.tasaOCuotaPField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag for TasaOCuotaP, set on reading when the attribute is present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TasaOCuotaPSpecified() As Boolean
        Get
            Return Me.tasaOCuotaPFieldSpecified
        End Get
        Set
            Me.tasaOCuotaPFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only when ImportePSpecified is True; nothing derives it from BaseP and TasaOCuotaP.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImporteP() As Decimal
        Get
            Return Me.importePField
        End Get
        Set
            Me.importePField = value
        End Set
    End Property

    ''' <summary>
    ''' Independent of the rate flag, so ImporteP can be written or left out on its own.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ImportePSpecified() As Boolean
        Get
            Return Me.importePFieldSpecified
        End Get
        Set
            Me.importePFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/nomina12", IsNullable:=false)>  _
Partial Public Class Nomina

    ''' <summary>
    ''' Optional employer-side child; when Nothing, no Emisor element is written.
    ''' </summary>
    Private emisorField As NominaEmisor

    Private receptorField As NominaReceptor

    ''' <summary>
    ''' Optional perceptions child; when Nothing, no Percepciones element is written.
    ''' </summary>
    Private percepcionesField As NominaPercepciones

    Private deduccionesField As NominaDeducciones

    ''' <summary>
    ''' Held as an array; the OtrosPagos property wraps its entries in an OtrosPagos element.
    ''' </summary>
    Private otrosPagosField As NominaOtroPago()

    ''' <summary>
    ''' Held as an array; the Incapacidades property wraps its entries in an Incapacidades element.
    ''' </summary>
    Private incapacidadesField As NominaIncapacidad()

    Private versionField As String

    ''' <summary>
    ''' An enum field starts at its first member, O, so a Nomina whose TipoNomina is never set still
    ''' serializes TipoNomina="O"; there is no flag to leave it out.
    ''' </summary>
    Private tipoNominaField As c_TipoNomina

    ''' <summary>
    ''' Stored as a full Date, but the property uses DataType date, so only the year, month and day
    ''' reach the XML.
    ''' </summary>
    Private fechaPagoField As Date

    Private fechaInicialPagoField As Date

    Private fechaFinalPagoField As Date

    ''' <summary>
    ''' A Decimal, so a fractional day count such as 15.5 survives; with no flag, it is written even
    ''' as 0.
    ''' </summary>
    Private numDiasPagadosField As Decimal

    Private totalPercepcionesField As Decimal

    ''' <summary>
    ''' Gates TotalPercepciones; the total itself is never summed from the Percepcion entries in
    ''' this class.
    ''' </summary>
    Private totalPercepcionesFieldSpecified As Boolean

    Private totalDeduccionesField As Decimal

    Private totalDeduccionesFieldSpecified As Boolean

    Private totalOtrosPagosField As Decimal

    Private totalOtrosPagosFieldSpecified As Boolean

    ''' <summary>
    ''' Child element Emisor in the nomina namespace, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Emisor() As NominaEmisor
        Get
            Return Me.emisorField
        End Get
        Set
            Me.emisorField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element Receptor, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Receptor() As NominaReceptor
        Get
            Return Me.receptorField
        End Get
        Set
            Me.receptorField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element Percepciones, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Percepciones() As NominaPercepciones
        Get
            Return Me.percepcionesField
        End Get
        Set
            Me.percepcionesField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element Deducciones, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Deducciones() As NominaDeducciones
        Get
            Return Me.deduccionesField
        End Get
        Set
            Me.deduccionesField = value
        End Set
    End Property

    ''' <summary>
    ''' Wrapper element OtrosPagos holding one OtroPago element per entry; Nothing entries are
    ''' skipped because IsNullable is False.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("OtroPago", IsNullable:=false)>  _
    Public Property OtrosPagos() As NominaOtroPago()
        Get
            Return Me.otrosPagosField
        End Get
        Set
            Me.otrosPagosField = value
        End Set
    End Property

    ''' <summary>
    ''' Wrapper element Incapacidades holding Incapacidad items; an empty array still writes the
    ''' wrapper, while Nothing writes none.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Incapacidad", IsNullable:=false)>  _
    Public Property Incapacidades() As NominaIncapacidad()
        Get
            Return Me.incapacidadesField
        End Get
        Set
            Me.incapacidadesField = value
        End Set
    End Property

    ''' <summary>
    ''' Version text written verbatim as an attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property

    ''' <summary>
    ''' The enum is written by member name, O or E, and reading any other text throws, since
    ''' XmlSerializer rejects enum text with no matching member.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoNomina() As c_TipoNomina
        Get
            Return Me.tipoNominaField
        End Get
        Set
            Me.tipoNominaField = value
        End Set
    End Property

    ''' <summary>
    ''' DataType date writes yyyy-MM-dd only; a stored time of day is dropped on output, and a read
    ''' value comes back at midnight.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="date")>  _
    Public Property FechaPago() As Date
        Get
            Return Me.fechaPagoField
        End Get
        Set
            Me.fechaPagoField = value
        End Set
    End Property

    ''' <summary>
    ''' Same date-only handling as FechaPago. Nothing here checks that the start comes before
    ''' FechaFinalPago.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="date")>  _
    Public Property FechaInicialPago() As Date
        Get
            Return Me.fechaInicialPagoField
        End Get
        Set
            Me.fechaInicialPagoField = value
        End Set
    End Property

    ''' <summary>
    ''' Date-only attribute; the time part of the stored Date is not written.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="date")>  _
    Public Property FechaFinalPago() As Date
        Get
            Return Me.fechaFinalPagoField
        End Get
        Set
            Me.fechaFinalPagoField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal day count written in invariant culture, so 15.5 stays "15.5" on any machine.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumDiasPagados() As Decimal
        Get
            Return Me.numDiasPagadosField
        End Get
        Set
            Me.numDiasPagadosField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with TotalPercepcionesSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalPercepciones() As Decimal
        Get
            Return Me.totalPercepcionesField
        End Get
        Set
            Me.totalPercepcionesField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore flag for TotalPercepciones, set on reading when the attribute is present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalPercepcionesSpecified() As Boolean
        Get
            Return Me.totalPercepcionesFieldSpecified
        End Get
        Set
            Me.totalPercepcionesFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with TotalDeduccionesSpecified True; it is not computed from Deducciones.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalDeducciones() As Decimal
        Get
            Return Me.totalDeduccionesField
        End Get
        Set
            Me.totalDeduccionesField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of TotalDeducciones.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalDeduccionesSpecified() As Boolean
        Get
            Return Me.totalDeduccionesFieldSpecified
        End Get
        Set
            Me.totalDeduccionesFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with TotalOtrosPagosSpecified True; no sum over OtrosPagos happens here.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalOtrosPagos() As Decimal
        Get
            Return Me.totalOtrosPagosField
        End Get
        Set
            Me.totalOtrosPagosField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of TotalOtrosPagos.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalOtrosPagosSpecified() As Boolean
        Get
            Return Me.totalOtrosPagosFieldSpecified
        End Get
        Set
            Me.totalOtrosPagosFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Partial Public Class NominaEmisor

    ''' <summary>
    ''' Optional child; when Nothing, no EntidadSNCF element is written.
    ''' </summary>
    Private entidadSNCFField As NominaEmisorEntidadSNCF

    Private curpField As String

    Private registroPatronalField As String

    Private rfcPatronOrigenField As String

    ''' <summary>
    ''' Single child element named EntidadSNCF.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property EntidadSNCF() As NominaEmisorEntidadSNCF
        Get
            Return Me.entidadSNCFField
        End Get
        Set
            Me.entidadSNCFField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text; Curp, RegistroPatronal and RfcPatronOrigen are independent attributes, each
    ''' omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Curp() As String
        Get
            Return Me.curpField
        End Get
        Set
            Me.curpField = value
        End Set
    End Property

    ''' <summary>
    ''' Written verbatim when not Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RegistroPatronal() As String
        Get
            Return Me.registroPatronalField
        End Get
        Set
            Me.registroPatronalField = value
        End Set
    End Property

    ''' <summary>
    ''' Written verbatim when not Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RfcPatronOrigen() As String
        Get
            Return Me.rfcPatronOrigenField
        End Get
        Set
            Me.rfcPatronOrigenField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Partial Public Class NominaEmisorEntidadSNCF

    ''' <summary>
    ''' With no Specified flag, an untouched EntidadSNCF writes its first member, IP.
    ''' </summary>
    Private origenRecursoField As c_OrigenRecurso

    Private montoRecursoPropioField As Decimal

    Private montoRecursoPropioFieldSpecified As Boolean

    ''' <summary>
    ''' Enum attribute written by its XML name; the IF member relies on XmlEnum because IF is a VB
    ''' keyword.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property OrigenRecurso() As c_OrigenRecurso
        Get
            Return Me.origenRecursoField
        End Get
        Set
            Me.origenRecursoField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only when MontoRecursoPropioSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property MontoRecursoPropio() As Decimal
        Get
            Return Me.montoRecursoPropioField
        End Get
        Set
            Me.montoRecursoPropioField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of MontoRecursoPropio.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MontoRecursoPropioSpecified() As Boolean
        Get
            Return Me.montoRecursoPropioFieldSpecified
        End Get
        Set
            Me.montoRecursoPropioFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Partial Public Class NominaReceptor

    ''' <summary>
    ''' Holds the subcontracting entries, flattened as repeated SubContratacion elements.
    ''' </summary>
    Private subContratacionField As NominaReceptorSubContratacion()

    Private curpField As String

    Private numSeguridadSocialField As String

    Private fechaInicioRelLaboralField As Date

    ''' <summary>
    ''' Gates FechaInicioRelLaboral; left False, the stored date is not written.
    ''' </summary>
    Private fechaInicioRelLaboralFieldSpecified As Boolean

    ''' <summary>
    ''' Backing field whose identifier carries a diaeresis; the attribute name follows the property
    ''' name with the same letter.
    ''' </summary>
    Private antigüedadField As String

    ''' <summary>
    ''' No flag, so an unset TipoContrato writes its first member's XML text, "01".
    ''' </summary>
    Private tipoContratoField As c_TipoContrato

    ''' <summary>
    ''' Enum field that defaults to its first member, Sí; the member is written only when
    ''' SindicalizadoSpecified is True.
    ''' </summary>
    Private sindicalizadoField As NominaReceptorSindicalizado

    Private sindicalizadoFieldSpecified As Boolean

    ''' <summary>
    ''' Defaults to Item01 but is written only under TipoJornadaSpecified.
    ''' </summary>
    Private tipoJornadaField As c_TipoJornada

    Private tipoJornadaFieldSpecified As Boolean

    Private tipoRegimenField As String

    Private numEmpleadoField As String

    Private departamentoField As String

    Private puestoField As String

    Private riesgoPuestoField As c_RiesgoPuesto

    Private riesgoPuestoFieldSpecified As Boolean

    ''' <summary>
    ''' No flag, so an unset PeriodicidadPago writes "01".
    ''' </summary>
    Private periodicidadPagoField As c_PeriodicidadPago

    ''' <summary>
    ''' Defaults to the first bank member, written as "002", but only when BancoSpecified is True.
    ''' </summary>
    Private bancoField As c_Banco

    Private bancoFieldSpecified As Boolean

    Private cuentaBancariaField As String

    Private salarioBaseCotAporField As Decimal

    Private salarioBaseCotAporFieldSpecified As Boolean

    Private salarioDiarioIntegradoField As Decimal

    Private salarioDiarioIntegradoFieldSpecified As Boolean

    ''' <summary>
    ''' No flag, so an unset ClaveEntFed writes its first member name, AGU.
    ''' </summary>
    Private claveEntFedField As c_Estado

    ''' <summary>
    ''' Naming the element on an array flattens it: each entry is a SubContratacion element directly
    ''' inside Receptor.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SubContratacion")>  _
    Public Property SubContratacion() As NominaReceptorSubContratacion()
        Get
            Return Me.subContratacionField
        End Get
        Set
            Me.subContratacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text attribute, omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Curp() As String
        Get
            Return Me.curpField
        End Get
        Set
            Me.curpField = value
        End Set
    End Property

    ''' <summary>
    ''' String-typed, so any leading zeros are kept exactly.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumSeguridadSocial() As String
        Get
            Return Me.numSeguridadSocialField
        End Get
        Set
            Me.numSeguridadSocialField = value
        End Set
    End Property

    ''' <summary>
    ''' Date-only attribute (DataType date), written only with FechaInicioRelLaboralSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="date")>  _
    Public Property FechaInicioRelLaboral() As Date
        Get
            Return Me.fechaInicioRelLaboralField
        End Get
        Set
            Me.fechaInicioRelLaboralField = value
        End Set
    End Property

    ''' <summary>
    ''' On reading, it becomes True only when the XML carries FechaInicioRelLaboral.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property FechaInicioRelLaboralSpecified() As Boolean
        Get
            Return Me.fechaInicioRelLaboralFieldSpecified
        End Get
        Set
            Me.fechaInicioRelLaboralFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' The attribute name is the property name as written, including its non-ASCII letter, so the
    ''' text must match exactly when reading.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Antigüedad() As String
        Get
            Return Me.antigüedadField
        End Get
        Set
            Me.antigüedadField = value
        End Set
    End Property

    ''' <summary>
    ''' Enum written through XmlEnum text, so Item05 appears as "05".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoContrato() As c_TipoContrato
        Get
            Return Me.tipoContratoField
        End Get
        Set
            Me.tipoContratoField = value
        End Set
    End Property

    ''' <summary>
    ''' Written as the member name, Sí, with its accent, only when SindicalizadoSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Sindicalizado() As NominaReceptorSindicalizado
        Get
            Return Me.sindicalizadoField
        End Get
        Set
            Me.sindicalizadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of Sindicalizado.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SindicalizadoSpecified() As Boolean
        Get
            Return Me.sindicalizadoFieldSpecified
        End Get
        Set
            Me.sindicalizadoFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Enum written through XmlEnum text such as "02", gated by TipoJornadaSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoJornada() As c_TipoJornada
        Get
            Return Me.tipoJornadaField
        End Get
        Set
            Me.tipoJornadaField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of TipoJornada.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TipoJornadaSpecified() As Boolean
        Get
            Return Me.tipoJornadaFieldSpecified
        End Get
        Set
            Me.tipoJornadaFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Plain text; no enum restricts the regime value here.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoRegimen() As String
        Get
            Return Me.tipoRegimenField
        End Get
        Set
            Me.tipoRegimenField = value
        End Set
    End Property

    ''' <summary>
    ''' Employee number kept as text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumEmpleado() As String
        Get
            Return Me.numEmpleadoField
        End Get
        Set
            Me.numEmpleadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text, omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Departamento() As String
        Get
            Return Me.departamentoField
        End Get
        Set
            Me.departamentoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text, omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Puesto() As String
        Get
            Return Me.puestoField
        End Get
        Set
            Me.puestoField = value
        End Set
    End Property

    ''' <summary>
    ''' Enum with single-digit XML codes plus "99", written only under RiesgoPuestoSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RiesgoPuesto() As c_RiesgoPuesto
        Get
            Return Me.riesgoPuestoField
        End Get
        Set
            Me.riesgoPuestoField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of RiesgoPuesto.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property RiesgoPuestoSpecified() As Boolean
        Get
            Return Me.riesgoPuestoFieldSpecified
        End Get
        Set
            Me.riesgoPuestoFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' No flag: written on every Receptor as its XmlEnum text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PeriodicidadPago() As c_PeriodicidadPago
        Get
            Return Me.periodicidadPagoField
        End Get
        Set
            Me.periodicidadPagoField = value
        End Set
    End Property

    ''' <summary>
    ''' Written as its three-digit XmlEnum text, for example "014" for Item014, only with
    ''' BancoSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Banco() As c_Banco
        Get
            Return Me.bancoField
        End Get
        Set
            Me.bancoField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of Banco.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property BancoSpecified() As Boolean
        Get
            Return Me.bancoFieldSpecified
        End Get
        Set
            Me.bancoFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Account text copied verbatim; no format check here.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CuentaBancaria() As String
        Get
            Return Me.cuentaBancariaField
        End Get
        Set
            Me.cuentaBancariaField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with SalarioBaseCotAporSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property SalarioBaseCotApor() As Decimal
        Get
            Return Me.salarioBaseCotAporField
        End Get
        Set
            Me.salarioBaseCotAporField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of SalarioBaseCotApor.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SalarioBaseCotAporSpecified() As Boolean
        Get
            Return Me.salarioBaseCotAporFieldSpecified
        End Get
        Set
            Me.salarioBaseCotAporFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with SalarioDiarioIntegradoSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property SalarioDiarioIntegrado() As Decimal
        Get
            Return Me.salarioDiarioIntegradoField
        End Get
        Set
            Me.salarioDiarioIntegradoField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of SalarioDiarioIntegrado.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SalarioDiarioIntegradoSpecified() As Boolean
        Get
            Return Me.salarioDiarioIntegradoFieldSpecified
        End Get
        Set
            Me.salarioDiarioIntegradoFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Enum written by member name, for example JAL, with no flag to leave it out.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ClaveEntFed() As c_Estado
        Get
            Return Me.claveEntFedField
        End Get
        Set
            Me.claveEntFedField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Partial Public Class NominaReceptorSubContratacion

    Private rfcLaboraField As String

    ''' <summary>
    ''' Percentage stored as Decimal with no flag, so an entry with only RfcLabora set still writes
    ''' PorcentajeTiempo="0".
    ''' </summary>
    Private porcentajeTiempoField As Decimal

    ''' <summary>
    ''' Text attribute, omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RfcLabora() As String
        Get
            Return Me.rfcLaboraField
        End Get
        Set
            Me.rfcLaboraField = value
        End Set
    End Property

    ''' <summary>
    ''' Written for every SubContratacion entry; nothing checks that entries add up to any total.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PorcentajeTiempo() As Decimal
        Get
            Return Me.porcentajeTiempoField
        End Get
        Set
            Me.porcentajeTiempoField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Partial Public Class NominaPercepciones

    ''' <summary>
    ''' Holds perception entries, flattened as repeated Percepcion elements.
    ''' </summary>
    Private percepcionField As NominaPercepcionesPercepcion()

    Private jubilacionPensionRetiroField As NominaPercepcionesJubilacionPensionRetiro

    Private separacionIndemnizacionField As NominaPercepcionesSeparacionIndemnizacion

    ''' <summary>
    ''' The sueldos total is stored apart from the entries; nothing here sums Percepcion amounts
    ''' into it.
    ''' </summary>
    Private totalSueldosField As Decimal

    Private totalSueldosFieldSpecified As Boolean

    Private totalSeparacionIndemnizacionField As Decimal

    Private totalSeparacionIndemnizacionFieldSpecified As Boolean

    Private totalJubilacionPensionRetiroField As Decimal

    Private totalJubilacionPensionRetiroFieldSpecified As Boolean

    ''' <summary>
    ''' TotalGravado and TotalExento have no flags and are written on every Percepciones element,
    ''' even as 0.
    ''' </summary>
    Private totalGravadoField As Decimal

    Private totalExentoField As Decimal

    ''' <summary>
    ''' Flattened array: one Percepcion element per entry, directly inside Percepciones.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Percepcion")>  _
    Public Property Percepcion() As NominaPercepcionesPercepcion()
        Get
            Return Me.percepcionField
        End Get
        Set
            Me.percepcionField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional child, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property JubilacionPensionRetiro() As NominaPercepcionesJubilacionPensionRetiro
        Get
            Return Me.jubilacionPensionRetiroField
        End Get
        Set
            Me.jubilacionPensionRetiroField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional child, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property SeparacionIndemnizacion() As NominaPercepcionesSeparacionIndemnizacion
        Get
            Return Me.separacionIndemnizacionField
        End Get
        Set
            Me.separacionIndemnizacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with TotalSueldosSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalSueldos() As Decimal
        Get
            Return Me.totalSueldosField
        End Get
        Set
            Me.totalSueldosField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of TotalSueldos.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalSueldosSpecified() As Boolean
        Get
            Return Me.totalSueldosFieldSpecified
        End Get
        Set
            Me.totalSueldosFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with TotalSeparacionIndemnizacionSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalSeparacionIndemnizacion() As Decimal
        Get
            Return Me.totalSeparacionIndemnizacionField
        End Get
        Set
            Me.totalSeparacionIndemnizacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of TotalSeparacionIndemnizacion.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalSeparacionIndemnizacionSpecified() As Boolean
        Get
            Return Me.totalSeparacionIndemnizacionFieldSpecified
        End Get
        Set
            Me.totalSeparacionIndemnizacionFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with TotalJubilacionPensionRetiroSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalJubilacionPensionRetiro() As Decimal
        Get
            Return Me.totalJubilacionPensionRetiroField
        End Get
        Set
            Me.totalJubilacionPensionRetiroField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of TotalJubilacionPensionRetiro.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalJubilacionPensionRetiroSpecified() As Boolean
        Get
            Return Me.totalJubilacionPensionRetiroFieldSpecified
        End Get
        Set
            Me.totalJubilacionPensionRetiroFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Not computed from the entries: two entries of 100 and 50 taxed leave this at 0 until the
    ''' caller sets 150.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalGravado() As Decimal
        Get
            Return Me.totalGravadoField
        End Get
        Set
            Me.totalGravadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Written as given, with no sum of ImporteExento over the entries.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalExento() As Decimal
        Get
            Return Me.totalExentoField
        End Get
        Set
            Me.totalExentoField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Partial Public Class NominaPercepcionesPercepcion

    ''' <summary>
    ''' Optional child, Nothing by default.
    ''' </summary>
    Private accionesOTitulosField As NominaPercepcionesPercepcionAccionesOTitulos

    ''' <summary>
    ''' Holds overtime entries, flattened as HorasExtra elements.
    ''' </summary>
    Private horasExtraField As NominaPercepcionesPercepcionHorasExtra()

    Private tipoPercepcionField As String

    Private claveField As String

    Private conceptoField As String

    ''' <summary>
    ''' ImporteGravado and ImporteExento are both written on every entry, with no flags.
    ''' </summary>
    Private importeGravadoField As Decimal

    Private importeExentoField As Decimal

    ''' <summary>
    ''' Single child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property AccionesOTitulos() As NominaPercepcionesPercepcionAccionesOTitulos
        Get
            Return Me.accionesOTitulosField
        End Get
        Set
            Me.accionesOTitulosField = value
        End Set
    End Property

    ''' <summary>
    ''' Each entry becomes a HorasExtra element inside this Percepcion; the name is shared with an
    ''' Integer attribute of the item class but lives at a different level.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("HorasExtra")>  _
    Public Property HorasExtra() As NominaPercepcionesPercepcionHorasExtra()
        Get
            Return Me.horasExtraField
        End Get
        Set
            Me.horasExtraField = value
        End Set
    End Property

    ''' <summary>
    ''' Type code kept as text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoPercepcion() As String
        Get
            Return Me.tipoPercepcionField
        End Get
        Set
            Me.tipoPercepcionField = value
        End Set
    End Property

    ''' <summary>
    ''' Free text key, written when not Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Clave() As String
        Get
            Return Me.claveField
        End Get
        Set
            Me.claveField = value
        End Set
    End Property

    ''' <summary>
    ''' Free text description, written when not Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Concepto() As String
        Get
            Return Me.conceptoField
        End Get
        Set
            Me.conceptoField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal written in invariant culture.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImporteGravado() As Decimal
        Get
            Return Me.importeGravadoField
        End Get
        Set
            Me.importeGravadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal written in invariant culture, even as 0.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImporteExento() As Decimal
        Get
            Return Me.importeExentoField
        End Get
        Set
            Me.importeExentoField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Partial Public Class NominaPercepcionesPercepcionAccionesOTitulos
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Partial Public Class NominaPercepcionesPercepcionHorasExtra

    Private diasField As Integer

    ''' <summary>
    ''' An enum with no flag, so an unset entry writes TipoHoras="01".
    ''' </summary>
    Private tipoHorasField As c_TipoHoras

    Private horasExtraField As Integer

    Private importePagadoField As Decimal

    ''' <summary>
    ''' Integer written on every entry; 0 when unset.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Dias() As Integer
        Get
            Return Me.diasField
        End Get
        Set
            Me.diasField = value
        End Set
    End Property

    ''' <summary>
    ''' Written as its XmlEnum text, "01" to "03".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoHoras() As c_TipoHoras
        Get
            Return Me.tipoHorasField
        End Get
        Set
            Me.tipoHorasField = value
        End Set
    End Property

    ''' <summary>
    ''' Integer attribute named HorasExtra, distinct from the HorasExtra element array one level up.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property HorasExtra() As Integer
        Get
            Return Me.horasExtraField
        End Get
        Set
            Me.horasExtraField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal amount, written on every entry.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImportePagado() As Decimal
        Get
            Return Me.importePagadoField
        End Get
        Set
            Me.importePagadoField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Partial Public Class NominaPercepcionesJubilacionPensionRetiro

    Private totalUnaExhibicionField As Decimal

    ''' <summary>
    ''' Gates TotalUnaExhibicion; the two payment-mode totals have separate flags.
    ''' </summary>
    Private totalUnaExhibicionFieldSpecified As Boolean

    Private totalParcialidadField As Decimal

    Private totalParcialidadFieldSpecified As Boolean

    Private montoDiarioField As Decimal

    Private montoDiarioFieldSpecified As Boolean

    ''' <summary>
    ''' The two income fields have no flags and are written on every JubilacionPensionRetiro
    ''' element.
    ''' </summary>
    Private ingresoAcumulableField As Decimal

    Private ingresoNoAcumulableField As Decimal

    ''' <summary>
    ''' Written only with TotalUnaExhibicionSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalUnaExhibicion() As Decimal
        Get
            Return Me.totalUnaExhibicionField
        End Get
        Set
            Me.totalUnaExhibicionField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of TotalUnaExhibicion.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalUnaExhibicionSpecified() As Boolean
        Get
            Return Me.totalUnaExhibicionFieldSpecified
        End Get
        Set
            Me.totalUnaExhibicionFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with TotalParcialidadSpecified True; nothing here stops both totals from being
    ''' set.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalParcialidad() As Decimal
        Get
            Return Me.totalParcialidadField
        End Get
        Set
            Me.totalParcialidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of TotalParcialidad.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalParcialidadSpecified() As Boolean
        Get
            Return Me.totalParcialidadFieldSpecified
        End Get
        Set
            Me.totalParcialidadFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with MontoDiarioSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property MontoDiario() As Decimal
        Get
            Return Me.montoDiarioField
        End Get
        Set
            Me.montoDiarioField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of MontoDiario.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MontoDiarioSpecified() As Boolean
        Get
            Return Me.montoDiarioFieldSpecified
        End Get
        Set
            Me.montoDiarioFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written as given, even as 0.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IngresoAcumulable() As Decimal
        Get
            Return Me.ingresoAcumulableField
        End Get
        Set
            Me.ingresoAcumulableField = value
        End Set
    End Property

    ''' <summary>
    ''' Written as given, even as 0.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IngresoNoAcumulable() As Decimal
        Get
            Return Me.ingresoNoAcumulableField
        End Get
        Set
            Me.ingresoNoAcumulableField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Partial Public Class NominaPercepcionesSeparacionIndemnizacion

    ''' <summary>
    ''' Every field of this class is a value type with no flag, so all five attributes are written
    ''' whenever the element is.
    ''' </summary>
    Private totalPagadoField As Decimal

    ''' <summary>
    ''' The field name carries ñ, and so does the attribute written from the property.
    ''' </summary>
    Private numAñosServicioField As Integer

    Private ultimoSueldoMensOrdField As Decimal

    Private ingresoAcumulableField As Decimal

    Private ingresoNoAcumulableField As Decimal

    ''' <summary>
    ''' Decimal amount written as given.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalPagado() As Decimal
        Get
            Return Me.totalPagadoField
        End Get
        Set
            Me.totalPagadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Integer count of years; the attribute name NumAñosServicio must match exactly, ñ included,
    ''' when reading.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumAñosServicio() As Integer
        Get
            Return Me.numAñosServicioField
        End Get
        Set
            Me.numAñosServicioField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal written in invariant culture.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property UltimoSueldoMensOrd() As Decimal
        Get
            Return Me.ultimoSueldoMensOrdField
        End Get
        Set
            Me.ultimoSueldoMensOrdField = value
        End Set
    End Property

    ''' <summary>
    ''' Written as given; not derived from TotalPagado here.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IngresoAcumulable() As Decimal
        Get
            Return Me.ingresoAcumulableField
        End Get
        Set
            Me.ingresoAcumulableField = value
        End Set
    End Property

    ''' <summary>
    ''' Written as given; nothing checks that the two income parts add up to TotalPagado.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IngresoNoAcumulable() As Decimal
        Get
            Return Me.ingresoNoAcumulableField
        End Get
        Set
            Me.ingresoNoAcumulableField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Partial Public Class NominaDeducciones

    ''' <summary>
    ''' Holds the deduction entries, flattened as repeated Deduccion elements.
    ''' </summary>
    Private deduccionField As NominaDeduccionesDeduccion()

    Private totalOtrasDeduccionesField As Decimal

    Private totalOtrasDeduccionesFieldSpecified As Boolean

    Private totalImpuestosRetenidosField As Decimal

    Private totalImpuestosRetenidosFieldSpecified As Boolean

    ''' <summary>
    ''' Flattened array: one Deduccion element per entry, directly inside Deducciones.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Deduccion")>  _
    Public Property Deduccion() As NominaDeduccionesDeduccion()
        Get
            Return Me.deduccionField
        End Get
        Set
            Me.deduccionField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with TotalOtrasDeduccionesSpecified True; not summed from the entries.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalOtrasDeducciones() As Decimal
        Get
            Return Me.totalOtrasDeduccionesField
        End Get
        Set
            Me.totalOtrasDeduccionesField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of TotalOtrasDeducciones.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalOtrasDeduccionesSpecified() As Boolean
        Get
            Return Me.totalOtrasDeduccionesFieldSpecified
        End Get
        Set
            Me.totalOtrasDeduccionesFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with TotalImpuestosRetenidosSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalImpuestosRetenidos() As Decimal
        Get
            Return Me.totalImpuestosRetenidosField
        End Get
        Set
            Me.totalImpuestosRetenidosField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of TotalImpuestosRetenidos.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalImpuestosRetenidosSpecified() As Boolean
        Get
            Return Me.totalImpuestosRetenidosFieldSpecified
        End Get
        Set
            Me.totalImpuestosRetenidosFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Partial Public Class NominaDeduccionesDeduccion

    Private tipoDeduccionField As String

    Private claveField As String

    Private conceptoField As String

    ''' <summary>
    ''' The amount has no flag, so each Deduccion writes Importe, "0" when unset.
    ''' </summary>
    Private importeField As Decimal

    ''' <summary>
    ''' Type code kept as text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoDeduccion() As String
        Get
            Return Me.tipoDeduccionField
        End Get
        Set
            Me.tipoDeduccionField = value
        End Set
    End Property

    ''' <summary>
    ''' Free text key.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Clave() As String
        Get
            Return Me.claveField
        End Get
        Set
            Me.claveField = value
        End Set
    End Property

    ''' <summary>
    ''' Free text description.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Concepto() As String
        Get
            Return Me.conceptoField
        End Get
        Set
            Me.conceptoField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal written in invariant culture.
    ''' </summary>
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
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Partial Public Class NominaOtroPago

    ''' <summary>
    ''' Optional child; Nothing means no SubsidioAlEmpleo element.
    ''' </summary>
    Private subsidioAlEmpleoField As NominaOtroPagoSubsidioAlEmpleo

    ''' <summary>
    ''' Optional child; Nothing means no CompensacionSaldosAFavor element.
    ''' </summary>
    Private compensacionSaldosAFavorField As NominaOtroPagoCompensacionSaldosAFavor

    ''' <summary>
    ''' An enum with no flag: an unset OtroPago writes TipoOtroPago="001".
    ''' </summary>
    Private tipoOtroPagoField As c_TipoOtroPago

    Private claveField As String

    Private conceptoField As String

    Private importeField As Decimal

    ''' <summary>
    ''' Single child element, skipped when Nothing; nothing here ties it to TipoOtroPago.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property SubsidioAlEmpleo() As NominaOtroPagoSubsidioAlEmpleo
        Get
            Return Me.subsidioAlEmpleoField
        End Get
        Set
            Me.subsidioAlEmpleoField = value
        End Set
    End Property

    ''' <summary>
    ''' Single child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property CompensacionSaldosAFavor() As NominaOtroPagoCompensacionSaldosAFavor
        Get
            Return Me.compensacionSaldosAFavorField
        End Get
        Set
            Me.compensacionSaldosAFavorField = value
        End Set
    End Property

    ''' <summary>
    ''' Written as its three-digit XmlEnum text, so Item999 appears as "999".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoOtroPago() As c_TipoOtroPago
        Get
            Return Me.tipoOtroPagoField
        End Get
        Set
            Me.tipoOtroPagoField = value
        End Set
    End Property

    ''' <summary>
    ''' Free text key.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Clave() As String
        Get
            Return Me.claveField
        End Get
        Set
            Me.claveField = value
        End Set
    End Property

    ''' <summary>
    ''' Free text description.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Concepto() As String
        Get
            Return Me.conceptoField
        End Get
        Set
            Me.conceptoField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal amount written on every entry.
    ''' </summary>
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
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Partial Public Class NominaOtroPagoSubsidioAlEmpleo

    Private subsidioCausadoField As Decimal

    ''' <summary>
    ''' The only attribute of SubsidioAlEmpleo, with no flag, so the element always carries it once
    ''' present.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property SubsidioCausado() As Decimal
        Get
            Return Me.subsidioCausadoField
        End Get
        Set
            Me.subsidioCausadoField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Partial Public Class NominaOtroPagoCompensacionSaldosAFavor

    Private saldoAFavorField As Decimal

    ''' <summary>
    ''' The year is a Short, written as plain digits; values above 32767 cannot be held.
    ''' </summary>
    Private añoField As Short

    Private remanenteSalFavField As Decimal

    ''' <summary>
    ''' Decimal written as given.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property SaldoAFavor() As Decimal
        Get
            Return Me.saldoAFavorField
        End Get
        Set
            Me.saldoAFavorField = value
        End Set
    End Property

    ''' <summary>
    ''' The attribute name Año comes from the property and includes ñ.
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

    ''' <summary>
    ''' Decimal written as given; not computed from SaldoAFavor here.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RemanenteSalFav() As Decimal
        Get
            Return Me.remanenteSalFavField
        End Get
        Set
            Me.remanenteSalFavField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Partial Public Class NominaIncapacidad

    Private diasIncapacidadField As Integer

    ''' <summary>
    ''' An enum with no flag, so an unset entry writes TipoIncapacidad="01".
    ''' </summary>
    Private tipoIncapacidadField As c_TipoIncapacidad

    Private importeMonetarioField As Decimal

    Private importeMonetarioFieldSpecified As Boolean

    ''' <summary>
    ''' Integer day count written on every entry.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property DiasIncapacidad() As Integer
        Get
            Return Me.diasIncapacidadField
        End Get
        Set
            Me.diasIncapacidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Written as its XmlEnum text, "01" to "04".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoIncapacidad() As c_TipoIncapacidad
        Get
            Return Me.tipoIncapacidadField
        End Get
        Set
            Me.tipoIncapacidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with ImporteMonetarioSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImporteMonetario() As Decimal
        Get
            Return Me.importeMonetarioField
        End Get
        Set
            Me.importeMonetarioField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of ImporteMonetario.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ImporteMonetarioSpecified() As Boolean
        Get
            Return Me.importeMonetarioFieldSpecified
        End Get
        Set
            Me.importeMonetarioFieldSpecified = value
        End Set
    End Property
End Class

''' <summary>
''' No XmlEnum attributes here, so each member's identifier is its XML text; the accented Sí must
''' appear exactly as spelled to be read back.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Public Enum NominaReceptorSindicalizado

    ''' <summary>
    ''' First member, so it is the default of any field of this type; with SindicalizadoSpecified
    ''' False it is not written.
    ''' </summary>
    Sí

    No
End Enum

''' <summary>
''' Two members whose names are written as the XML text; an unset field of this type holds O.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Public Enum c_TipoNomina

    O

    E
End Enum

''' <summary>
''' The middle member needs XmlEnum because IF is a VB keyword. The brackets only escape the
''' identifier, and XmlEnum makes the text IF.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Public Enum c_OrigenRecurso

    ''' <summary>
    ''' First member, and therefore the value of any unset c_OrigenRecurso field.
    ''' </summary>
    IP

    ''' <summary>
    ''' Maps the escaped identifier to the plain text IF in the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("IF")>  _
    [IF]

    IM
End Enum

''' <summary>
''' Identifiers cannot start with a digit, so each member is ItemNN with XmlEnum giving the code
''' text. The numeric value is the position, not the code: Item99 is 10, so CType(99,
''' c_TipoContrato) is an undefined value that the serializer refuses to write.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Public Enum c_TipoContrato

    ''' <summary>
    ''' Position 0, the default of any unset TipoContrato, written as "01".
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03

    <System.Xml.Serialization.XmlEnumAttribute("04")>  _
    Item04

    <System.Xml.Serialization.XmlEnumAttribute("05")>  _
    Item05

    <System.Xml.Serialization.XmlEnumAttribute("06")>  _
    Item06

    <System.Xml.Serialization.XmlEnumAttribute("07")>  _
    Item07

    <System.Xml.Serialization.XmlEnumAttribute("08")>  _
    Item08

    <System.Xml.Serialization.XmlEnumAttribute("09")>  _
    Item09

    <System.Xml.Serialization.XmlEnumAttribute("10")>  _
    Item10

    ''' <summary>
    ''' Written as "99", though its underlying value is 10.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("99")>  _
    Item99
End Enum

''' <summary>
''' Same ItemNN scheme as c_TipoContrato; nine members, so Item99 has the value 8.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Public Enum c_TipoJornada

    ''' <summary>
    ''' Default member, written as "01".
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03

    <System.Xml.Serialization.XmlEnumAttribute("04")>  _
    Item04

    <System.Xml.Serialization.XmlEnumAttribute("05")>  _
    Item05

    <System.Xml.Serialization.XmlEnumAttribute("06")>  _
    Item06

    <System.Xml.Serialization.XmlEnumAttribute("07")>  _
    Item07

    <System.Xml.Serialization.XmlEnumAttribute("08")>  _
    Item08

    <System.Xml.Serialization.XmlEnumAttribute("99")>  _
    Item99
End Enum

''' <summary>
''' Codes without leading zeros, so XmlEnum text "1" to "5", plus "99" as the last member.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Public Enum c_RiesgoPuesto

    ''' <summary>
    ''' Default member, written as "1".
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("1")>  _
    Item1

    <System.Xml.Serialization.XmlEnumAttribute("2")>  _
    Item2

    <System.Xml.Serialization.XmlEnumAttribute("3")>  _
    Item3

    <System.Xml.Serialization.XmlEnumAttribute("4")>  _
    Item4

    <System.Xml.Serialization.XmlEnumAttribute("5")>  _
    Item5

    ''' <summary>
    ''' Written as "99", with the underlying value 5.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("99")>  _
    Item99
End Enum

''' <summary>
''' Same ItemNN scheme; Item01 is the default of an unset PeriodicidadPago.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Public Enum c_PeriodicidadPago

    ''' <summary>
    ''' Default member, written as "01".
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03

    <System.Xml.Serialization.XmlEnumAttribute("04")>  _
    Item04

    <System.Xml.Serialization.XmlEnumAttribute("05")>  _
    Item05

    <System.Xml.Serialization.XmlEnumAttribute("06")>  _
    Item06

    <System.Xml.Serialization.XmlEnumAttribute("07")>  _
    Item07

    <System.Xml.Serialization.XmlEnumAttribute("08")>  _
    Item08

    <System.Xml.Serialization.XmlEnumAttribute("09")>  _
    Item09

    <System.Xml.Serialization.XmlEnumAttribute("10")>  _
    Item10

    ''' <summary>
    ''' Written as "99", underlying value 10.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("99")>  _
    Item99
End Enum

''' <summary>
''' Three members only; reading any other text for TipoHoras throws.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Public Enum c_TipoHoras

    ''' <summary>
    ''' Default member, written as "01".
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03
End Enum

''' <summary>
''' Three-digit codes; the leading zeros exist only in the XmlEnum text, not in the identifiers'
''' values.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Public Enum c_TipoOtroPago

    ''' <summary>
    ''' Default member, written as "001".
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("001")>  _
    Item001

    <System.Xml.Serialization.XmlEnumAttribute("002")>  _
    Item002

    <System.Xml.Serialization.XmlEnumAttribute("003")>  _
    Item003

    <System.Xml.Serialization.XmlEnumAttribute("004")>  _
    Item004

    <System.Xml.Serialization.XmlEnumAttribute("005")>  _
    Item005

    <System.Xml.Serialization.XmlEnumAttribute("006")>  _
    Item006

    <System.Xml.Serialization.XmlEnumAttribute("007")>  _
    Item007

    <System.Xml.Serialization.XmlEnumAttribute("008")>  _
    Item008

    <System.Xml.Serialization.XmlEnumAttribute("009")>  _
    Item009

    ''' <summary>
    ''' Written as "999", with the underlying value 9.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("999")>  _
    Item999
End Enum

''' <summary>
''' Four members, "01" to "04".
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Public Enum c_TipoIncapacidad

    ''' <summary>
    ''' Default member, written as "01".
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03

    <System.Xml.Serialization.XmlEnumAttribute("04")>  _
    Item04
End Enum

''' <summary>
''' Three-digit codes with gaps in the numbering. Only listed codes can be read, so text for an
''' unlisted code makes deserialization throw. Each member's value is its position: Item002 is 0.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Public Enum c_Banco

    ''' <summary>
    ''' Position 0, so an unset Banco field holds this member even though it is written only under
    ''' BancoSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("002")>  _
    Item002

    <System.Xml.Serialization.XmlEnumAttribute("006")>  _
    Item006

    <System.Xml.Serialization.XmlEnumAttribute("009")>  _
    Item009

    <System.Xml.Serialization.XmlEnumAttribute("012")>  _
    Item012

    <System.Xml.Serialization.XmlEnumAttribute("014")>  _
    Item014

    <System.Xml.Serialization.XmlEnumAttribute("019")>  _
    Item019

    <System.Xml.Serialization.XmlEnumAttribute("021")>  _
    Item021

    <System.Xml.Serialization.XmlEnumAttribute("030")>  _
    Item030

    <System.Xml.Serialization.XmlEnumAttribute("032")>  _
    Item032

    <System.Xml.Serialization.XmlEnumAttribute("036")>  _
    Item036

    <System.Xml.Serialization.XmlEnumAttribute("037")>  _
    Item037

    <System.Xml.Serialization.XmlEnumAttribute("042")>  _
    Item042

    <System.Xml.Serialization.XmlEnumAttribute("044")>  _
    Item044

    <System.Xml.Serialization.XmlEnumAttribute("058")>  _
    Item058

    <System.Xml.Serialization.XmlEnumAttribute("059")>  _
    Item059

    <System.Xml.Serialization.XmlEnumAttribute("060")>  _
    Item060

    <System.Xml.Serialization.XmlEnumAttribute("062")>  _
    Item062

    <System.Xml.Serialization.XmlEnumAttribute("072")>  _
    Item072

    ''' <summary>
    ''' XmlEnum maps this member to "102"; codes from here on are not contiguous either.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("102")>  _
    Item102

    <System.Xml.Serialization.XmlEnumAttribute("103")>  _
    Item103

    <System.Xml.Serialization.XmlEnumAttribute("106")>  _
    Item106

    <System.Xml.Serialization.XmlEnumAttribute("108")>  _
    Item108

    <System.Xml.Serialization.XmlEnumAttribute("110")>  _
    Item110

    <System.Xml.Serialization.XmlEnumAttribute("112")>  _
    Item112

    <System.Xml.Serialization.XmlEnumAttribute("113")>  _
    Item113

    <System.Xml.Serialization.XmlEnumAttribute("116")>  _
    Item116

    <System.Xml.Serialization.XmlEnumAttribute("124")>  _
    Item124

    <System.Xml.Serialization.XmlEnumAttribute("126")>  _
    Item126

    <System.Xml.Serialization.XmlEnumAttribute("127")>  _
    Item127

    <System.Xml.Serialization.XmlEnumAttribute("128")>  _
    Item128

    <System.Xml.Serialization.XmlEnumAttribute("129")>  _
    Item129

    <System.Xml.Serialization.XmlEnumAttribute("130")>  _
    Item130

    <System.Xml.Serialization.XmlEnumAttribute("131")>  _
    Item131

    <System.Xml.Serialization.XmlEnumAttribute("132")>  _
    Item132

    <System.Xml.Serialization.XmlEnumAttribute("133")>  _
    Item133

    <System.Xml.Serialization.XmlEnumAttribute("134")>  _
    Item134

    <System.Xml.Serialization.XmlEnumAttribute("135")>  _
    Item135

    <System.Xml.Serialization.XmlEnumAttribute("136")>  _
    Item136

    <System.Xml.Serialization.XmlEnumAttribute("137")>  _
    Item137

    <System.Xml.Serialization.XmlEnumAttribute("138")>  _
    Item138

    <System.Xml.Serialization.XmlEnumAttribute("139")>  _
    Item139

    <System.Xml.Serialization.XmlEnumAttribute("140")>  _
    Item140

    <System.Xml.Serialization.XmlEnumAttribute("141")>  _
    Item141

    <System.Xml.Serialization.XmlEnumAttribute("143")>  _
    Item143

    <System.Xml.Serialization.XmlEnumAttribute("145")>  _
    Item145

    <System.Xml.Serialization.XmlEnumAttribute("166")>  _
    Item166

    <System.Xml.Serialization.XmlEnumAttribute("168")>  _
    Item168

    ''' <summary>
    ''' XmlEnum maps this member to "600"; the list jumps over the codes between the earlier block
    ''' and this one.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("600")>  _
    Item600

    <System.Xml.Serialization.XmlEnumAttribute("601")>  _
    Item601

    <System.Xml.Serialization.XmlEnumAttribute("602")>  _
    Item602

    <System.Xml.Serialization.XmlEnumAttribute("605")>  _
    Item605

    <System.Xml.Serialization.XmlEnumAttribute("606")>  _
    Item606

    <System.Xml.Serialization.XmlEnumAttribute("607")>  _
    Item607

    <System.Xml.Serialization.XmlEnumAttribute("608")>  _
    Item608

    <System.Xml.Serialization.XmlEnumAttribute("610")>  _
    Item610

    <System.Xml.Serialization.XmlEnumAttribute("614")>  _
    Item614

    <System.Xml.Serialization.XmlEnumAttribute("615")>  _
    Item615

    <System.Xml.Serialization.XmlEnumAttribute("616")>  _
    Item616

    <System.Xml.Serialization.XmlEnumAttribute("617")>  _
    Item617

    <System.Xml.Serialization.XmlEnumAttribute("618")>  _
    Item618

    <System.Xml.Serialization.XmlEnumAttribute("619")>  _
    Item619

    <System.Xml.Serialization.XmlEnumAttribute("620")>  _
    Item620

    <System.Xml.Serialization.XmlEnumAttribute("621")>  _
    Item621

    <System.Xml.Serialization.XmlEnumAttribute("622")>  _
    Item622

    <System.Xml.Serialization.XmlEnumAttribute("623")>  _
    Item623

    <System.Xml.Serialization.XmlEnumAttribute("626")>  _
    Item626

    <System.Xml.Serialization.XmlEnumAttribute("627")>  _
    Item627

    <System.Xml.Serialization.XmlEnumAttribute("628")>  _
    Item628

    <System.Xml.Serialization.XmlEnumAttribute("629")>  _
    Item629

    <System.Xml.Serialization.XmlEnumAttribute("630")>  _
    Item630

    <System.Xml.Serialization.XmlEnumAttribute("631")>  _
    Item631

    <System.Xml.Serialization.XmlEnumAttribute("632")>  _
    Item632

    <System.Xml.Serialization.XmlEnumAttribute("633")>  _
    Item633

    <System.Xml.Serialization.XmlEnumAttribute("634")>  _
    Item634

    <System.Xml.Serialization.XmlEnumAttribute("636")>  _
    Item636

    <System.Xml.Serialization.XmlEnumAttribute("637")>  _
    Item637

    <System.Xml.Serialization.XmlEnumAttribute("638")>  _
    Item638

    <System.Xml.Serialization.XmlEnumAttribute("640")>  _
    Item640

    <System.Xml.Serialization.XmlEnumAttribute("642")>  _
    Item642

    <System.Xml.Serialization.XmlEnumAttribute("646")>  _
    Item646

    <System.Xml.Serialization.XmlEnumAttribute("647")>  _
    Item647

    <System.Xml.Serialization.XmlEnumAttribute("648")>  _
    Item648

    <System.Xml.Serialization.XmlEnumAttribute("649")>  _
    Item649

    <System.Xml.Serialization.XmlEnumAttribute("651")>  _
    Item651

    <System.Xml.Serialization.XmlEnumAttribute("652")>  _
    Item652

    <System.Xml.Serialization.XmlEnumAttribute("653")>  _
    Item653

    <System.Xml.Serialization.XmlEnumAttribute("655")>  _
    Item655

    <System.Xml.Serialization.XmlEnumAttribute("656")>  _
    Item656

    <System.Xml.Serialization.XmlEnumAttribute("659")>  _
    Item659

    <System.Xml.Serialization.XmlEnumAttribute("670")>  _
    Item670

    ''' <summary>
    ''' Written as "901".
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("901")>  _
    Item901

    ''' <summary>
    ''' Last member, written as "902".
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("902")>  _
    Item902
End Enum

''' <summary>
''' No XmlEnum here: each three-letter identifier is also the XML text, and the match on reading is
''' case-sensitive.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/nomina12")>  _
Public Enum c_Estado

    ''' <summary>
    ''' First member, so an unset ClaveEntFed writes AGU.
    ''' </summary>
    AGU

    BCN

    BCS

    CAM

    CHP

    CHH

    COA

    COL

    ''' <summary>
    ''' DIF and CMX are separate members, each written and read under its own name.
    ''' </summary>
    DIF

    CMX

    DUR

    GUA

    GRO

    HID

    JAL

    MEX

    MIC

    MOR

    NAY

    NLE

    OAX

    PUE

    QUE

    ROO

    SLP

    SIN

    SON

    TAB

    TAM

    TLA

    VER

    YUC

    ZAC

    ''' <summary>
    ''' Last member, written as NA.
    ''' </summary>
    NA
End Enum

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/CartaPorte20", IsNullable:=false)>  _
Partial Public Class CartaPorte

    ''' <summary>
    ''' Backing array for the Ubicacion entries under the Ubicaciones wrapper.
    ''' </summary>
    Private ubicacionesField As CartaPorteUbicacion()

    ''' <summary>
    ''' Single optional child; when Nothing, no Mercancias element is written.
    ''' </summary>
    Private mercanciasField As CartaPorteMercancias

    ''' <summary>
    ''' Backing array for the TiposFigura items under the FiguraTransporte wrapper.
    ''' </summary>
    Private figuraTransporteField As CartaPorteTiposFigura()

    Private versionField As String

    Private transpInternacField As String

    ''' <summary>
    ''' A String with a Specified companion: even a filled-in value is left out until
    ''' EntradaSalidaMercSpecified is True.
    ''' </summary>
    Private entradaSalidaMercField As String

    Private entradaSalidaMercFieldSpecified As Boolean

    Private paisOrigenDestinoField As String

    Private paisOrigenDestinoFieldSpecified As Boolean

    Private viaEntradaSalidaField As String

    Private viaEntradaSalidaFieldSpecified As Boolean

    ''' <summary>
    ''' Decimal distance kept even while its flag is False.
    ''' </summary>
    Private totalDistRecField As Decimal

    Private totalDistRecFieldSpecified As Boolean

    ''' <summary>
    ''' Wrapper element Ubicaciones holding one Ubicacion element per entry; Nothing entries are
    ''' skipped, and an empty array writes an empty wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Ubicacion", IsNullable:=false)>  _
    Public Property Ubicaciones() As CartaPorteUbicacion()
        Get
            Return Me.ubicacionesField
        End Get
        Set
            Me.ubicacionesField = value
        End Set
    End Property

    ''' <summary>
    ''' Single child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Mercancias() As CartaPorteMercancias
        Get
            Return Me.mercanciasField
        End Get
        Set
            Me.mercanciasField = value
        End Set
    End Property

    ''' <summary>
    ''' The wrapper is named FiguraTransporte after the property and its items TiposFigura, so the
    ''' item element name differs from the wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("TiposFigura", IsNullable:=false)>  _
    Public Property FiguraTransporte() As CartaPorteTiposFigura()
        Get
            Return Me.figuraTransporteField
        End Get
        Set
            Me.figuraTransporteField = value
        End Set
    End Property

    ''' <summary>
    ''' Version text copied verbatim.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property

    ''' <summary>
    ''' Plain string attribute with no flag, written whenever not Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TranspInternac() As String
        Get
            Return Me.transpInternacField
        End Get
        Set
            Me.transpInternacField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only when EntradaSalidaMercSpecified is True, whatever the string holds.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property EntradaSalidaMerc() As String
        Get
            Return Me.entradaSalidaMercField
        End Get
        Set
            Me.entradaSalidaMercField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of EntradaSalidaMerc; reading sets it when the attribute is present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property EntradaSalidaMercSpecified() As Boolean
        Get
            Return Me.entradaSalidaMercFieldSpecified
        End Get
        Set
            Me.entradaSalidaMercFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' A string gated by PaisOrigenDestinoSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PaisOrigenDestino() As String
        Get
            Return Me.paisOrigenDestinoField
        End Get
        Set
            Me.paisOrigenDestinoField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of PaisOrigenDestino.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PaisOrigenDestinoSpecified() As Boolean
        Get
            Return Me.paisOrigenDestinoFieldSpecified
        End Get
        Set
            Me.paisOrigenDestinoFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' A string gated by ViaEntradaSalidaSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ViaEntradaSalida() As String
        Get
            Return Me.viaEntradaSalidaField
        End Get
        Set
            Me.viaEntradaSalidaField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of ViaEntradaSalida.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ViaEntradaSalidaSpecified() As Boolean
        Get
            Return Me.viaEntradaSalidaFieldSpecified
        End Get
        Set
            Me.viaEntradaSalidaFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with TotalDistRecSpecified True; not summed from the Ubicacion distances here.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalDistRec() As Decimal
        Get
            Return Me.totalDistRecField
        End Get
        Set
            Me.totalDistRecField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of TotalDistRec.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalDistRecSpecified() As Boolean
        Get
            Return Me.totalDistRecFieldSpecified
        End Get
        Set
            Me.totalDistRecFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteUbicacion

    ''' <summary>
    ''' Optional address child; when Nothing, no Domicilio element is written.
    ''' </summary>
    Private domicilioField As CartaPorteUbicacionDomicilio

    Private tipoUbicacionField As String

    Private iDUbicacionField As String

    Private rFCRemitenteDestinatarioField As String

    Private nombreRemitenteDestinatarioField As String

    Private numRegIdTribField As String

    Private residenciaFiscalField As String

    ''' <summary>
    ''' Gates the ResidenciaFiscal string, even when it holds text.
    ''' </summary>
    Private residenciaFiscalFieldSpecified As Boolean

    Private numEstacionField As String

    Private numEstacionFieldSpecified As Boolean

    Private nombreEstacionField As String

    Private navegacionTraficoField As String

    Private navegacionTraficoFieldSpecified As Boolean

    ''' <summary>
    ''' A Date with no flag, so an unset value is written as the minimum Date in dateTime form
    ''' rather than omitted.
    ''' </summary>
    Private fechaHoraSalidaLlegadaField As Date

    Private tipoEstacionField As String

    Private tipoEstacionFieldSpecified As Boolean

    Private distanciaRecorridaField As Decimal

    ''' <summary>
    ''' Gates DistanciaRecorrida; left False, the distance is not written.
    ''' </summary>
    Private distanciaRecorridaFieldSpecified As Boolean

    ''' <summary>
    ''' Single child element Domicilio, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Domicilio() As CartaPorteUbicacionDomicilio
        Get
            Return Me.domicilioField
        End Get
        Set
            Me.domicilioField = value
        End Set
    End Property

    ''' <summary>
    ''' Location type kept as text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoUbicacion() As String
        Get
            Return Me.tipoUbicacionField
        End Get
        Set
            Me.tipoUbicacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Identifier text written verbatim.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IDUbicacion() As String
        Get
            Return Me.iDUbicacionField
        End Get
        Set
            Me.iDUbicacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Text attribute, omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RFCRemitenteDestinatario() As String
        Get
            Return Me.rFCRemitenteDestinatarioField
        End Get
        Set
            Me.rFCRemitenteDestinatarioField = value
        End Set
    End Property

    ''' <summary>
    ''' Text attribute, omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NombreRemitenteDestinatario() As String
        Get
            Return Me.nombreRemitenteDestinatarioField
        End Get
        Set
            Me.nombreRemitenteDestinatarioField = value
        End Set
    End Property

    ''' <summary>
    ''' Text attribute, omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumRegIdTrib() As String
        Get
            Return Me.numRegIdTribField
        End Get
        Set
            Me.numRegIdTribField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with ResidenciaFiscalSpecified True.
    ''' </summary>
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
    ''' Companion flag of ResidenciaFiscal.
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

    ''' <summary>
    ''' Written only with NumEstacionSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumEstacion() As String
        Get
            Return Me.numEstacionField
        End Get
        Set
            Me.numEstacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of NumEstacion.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property NumEstacionSpecified() As Boolean
        Get
            Return Me.numEstacionFieldSpecified
        End Get
        Set
            Me.numEstacionFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Plain string attribute with no flag, unlike NumEstacion beside it.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NombreEstacion() As String
        Get
            Return Me.nombreEstacionField
        End Get
        Set
            Me.nombreEstacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with NavegacionTraficoSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NavegacionTrafico() As String
        Get
            Return Me.navegacionTraficoField
        End Get
        Set
            Me.navegacionTraficoField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of NavegacionTrafico.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property NavegacionTraficoSpecified() As Boolean
        Get
            Return Me.navegacionTraficoFieldSpecified
        End Get
        Set
            Me.navegacionTraficoFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' No DataType, so the value is written as dateTime including the time, with an offset suffix
    ''' when the Date's Kind is Local.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property FechaHoraSalidaLlegada() As Date
        Get
            Return Me.fechaHoraSalidaLlegadaField
        End Get
        Set
            Me.fechaHoraSalidaLlegadaField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with TipoEstacionSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoEstacion() As String
        Get
            Return Me.tipoEstacionField
        End Get
        Set
            Me.tipoEstacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of TipoEstacion.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TipoEstacionSpecified() As Boolean
        Get
            Return Me.tipoEstacionFieldSpecified
        End Get
        Set
            Me.tipoEstacionFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with DistanciaRecorridaSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property DistanciaRecorrida() As Decimal
        Get
            Return Me.distanciaRecorridaField
        End Get
        Set
            Me.distanciaRecorridaField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of DistanciaRecorrida.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DistanciaRecorridaSpecified() As Boolean
        Get
            Return Me.distanciaRecorridaFieldSpecified
        End Get
        Set
            Me.distanciaRecorridaFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteUbicacionDomicilio

    ''' <summary>
    ''' All ten address fields are plain strings with no flags, each omitted when Nothing.
    ''' </summary>
    Private calleField As String

    Private numeroExteriorField As String

    Private numeroInteriorField As String

    Private coloniaField As String

    Private localidadField As String

    Private referenciaField As String

    Private municipioField As String

    Private estadoField As String

    Private paisField As String

    Private codigoPostalField As String

    ''' <summary>
    ''' Text attribute, omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Calle() As String
        Get
            Return Me.calleField
        End Get
        Set
            Me.calleField = value
        End Set
    End Property

    ''' <summary>
    ''' Exterior number kept as text, so values with letters survive.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumeroExterior() As String
        Get
            Return Me.numeroExteriorField
        End Get
        Set
            Me.numeroExteriorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumeroInterior() As String
        Get
            Return Me.numeroInteriorField
        End Get
        Set
            Me.numeroInteriorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Colonia() As String
        Get
            Return Me.coloniaField
        End Get
        Set
            Me.coloniaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Localidad() As String
        Get
            Return Me.localidadField
        End Get
        Set
            Me.localidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Referencia() As String
        Get
            Return Me.referenciaField
        End Get
        Set
            Me.referenciaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Municipio() As String
        Get
            Return Me.municipioField
        End Get
        Set
            Me.municipioField = value
        End Set
    End Property

    ''' <summary>
    ''' Plain text here, not the c_Estado enum used by Nomina.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Estado() As String
        Get
            Return Me.estadoField
        End Get
        Set
            Me.estadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Plain text country value.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Pais() As String
        Get
            Return Me.paisField
        End Get
        Set
            Me.paisField = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text, so leading zeros are preserved.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CodigoPostal() As String
        Get
            Return Me.codigoPostalField
        End Get
        Set
            Me.codigoPostalField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercancias

    ''' <summary>
    ''' Holds goods entries, flattened as repeated Mercancia elements.
    ''' </summary>
    Private mercanciaField As CartaPorteMercanciasMercancia()

    ''' <summary>
    ''' Each of the four transport children is written when not Nothing; nothing in this class
    ''' limits how many are set at once.
    ''' </summary>
    Private autotransporteField As CartaPorteMercanciasAutotransporte

    Private transporteMaritimoField As CartaPorteMercanciasTransporteMaritimo

    Private transporteAereoField As CartaPorteMercanciasTransporteAereo

    Private transporteFerroviarioField As CartaPorteMercanciasTransporteFerroviario

    Private pesoBrutoTotalField As Decimal

    Private unidadPesoField As String

    Private pesoNetoTotalField As Decimal

    Private pesoNetoTotalFieldSpecified As Boolean

    ''' <summary>
    ''' The count is stored apart from the Mercancia array and is not updated when the array
    ''' changes: a caller adding three entries must also set 3.
    ''' </summary>
    Private numTotalMercanciasField As Integer

    Private cargoPorTasacionField As Decimal

    Private cargoPorTasacionFieldSpecified As Boolean

    ''' <summary>
    ''' Flattened array: one Mercancia element per entry inside Mercancias.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Mercancia")>  _
    Public Property Mercancia() As CartaPorteMercanciasMercancia()
        Get
            Return Me.mercanciaField
        End Get
        Set
            Me.mercanciaField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Autotransporte() As CartaPorteMercanciasAutotransporte
        Get
            Return Me.autotransporteField
        End Get
        Set
            Me.autotransporteField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property TransporteMaritimo() As CartaPorteMercanciasTransporteMaritimo
        Get
            Return Me.transporteMaritimoField
        End Get
        Set
            Me.transporteMaritimoField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property TransporteAereo() As CartaPorteMercanciasTransporteAereo
        Get
            Return Me.transporteAereoField
        End Get
        Set
            Me.transporteAereoField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property TransporteFerroviario() As CartaPorteMercanciasTransporteFerroviario
        Get
            Return Me.transporteFerroviarioField
        End Get
        Set
            Me.transporteFerroviarioField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag, written even as 0; not summed from the entries here.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PesoBrutoTotal() As Decimal
        Get
            Return Me.pesoBrutoTotalField
        End Get
        Set
            Me.pesoBrutoTotalField = value
        End Set
    End Property

    ''' <summary>
    ''' Unit text copied verbatim.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property UnidadPeso() As String
        Get
            Return Me.unidadPesoField
        End Get
        Set
            Me.unidadPesoField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with PesoNetoTotalSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PesoNetoTotal() As Decimal
        Get
            Return Me.pesoNetoTotalField
        End Get
        Set
            Me.pesoNetoTotalField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of PesoNetoTotal.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PesoNetoTotalSpecified() As Boolean
        Get
            Return Me.pesoNetoTotalFieldSpecified
        End Get
        Set
            Me.pesoNetoTotalFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Integer written on every Mercancias element.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumTotalMercancias() As Integer
        Get
            Return Me.numTotalMercanciasField
        End Get
        Set
            Me.numTotalMercanciasField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with CargoPorTasacionSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CargoPorTasacion() As Decimal
        Get
            Return Me.cargoPorTasacionField
        End Get
        Set
            Me.cargoPorTasacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of CargoPorTasacion.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CargoPorTasacionSpecified() As Boolean
        Get
            Return Me.cargoPorTasacionFieldSpecified
        End Get
        Set
            Me.cargoPorTasacionFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercanciasMercancia

    ''' <summary>
    ''' Holds Pedimentos entries, flattened as repeated elements.
    ''' </summary>
    Private pedimentosField As CartaPorteMercanciasMercanciaPedimentos()

    Private guiasIdentificacionField As CartaPorteMercanciasMercanciaGuiasIdentificacion()

    ''' <summary>
    ''' Holds per-location quantities, flattened as CantidadTransporta elements.
    ''' </summary>
    Private cantidadTransportaField As CartaPorteMercanciasMercanciaCantidadTransporta()

    Private detalleMercanciaField As CartaPorteMercanciasMercanciaDetalleMercancia

    Private bienesTranspField As String

    Private claveSTCCField As String

    Private descripcionField As String

    Private cantidadField As Decimal

    Private claveUnidadField As String

    Private unidadField As String

    Private dimensionesField As String

    ''' <summary>
    ''' A string gated by a Specified flag, like several others in this class.
    ''' </summary>
    Private materialPeligrosoField As String

    Private materialPeligrosoFieldSpecified As Boolean

    Private cveMaterialPeligrosoField As String

    Private cveMaterialPeligrosoFieldSpecified As Boolean

    Private embalajeField As String

    Private embalajeFieldSpecified As Boolean

    Private descripEmbalajeField As String

    ''' <summary>
    ''' The weight is a Decimal with no flag, so it is written on every Mercancia.
    ''' </summary>
    Private pesoEnKgField As Decimal

    ''' <summary>
    ''' The goods value is held as a String, not a number, so it is written exactly as stored and no
    ''' decimal formatting applies.
    ''' </summary>
    Private valorMercanciaField As String

    Private valorMercanciaFieldSpecified As Boolean

    Private monedaField As String

    Private monedaFieldSpecified As Boolean

    Private fraccionArancelariaField As String

    Private fraccionArancelariaFieldSpecified As Boolean

    Private uUIDComercioExtField As String

    ''' <summary>
    ''' Each entry becomes a Pedimentos element directly inside Mercancia.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Pedimentos")>  _
    Public Property Pedimentos() As CartaPorteMercanciasMercanciaPedimentos()
        Get
            Return Me.pedimentosField
        End Get
        Set
            Me.pedimentosField = value
        End Set
    End Property

    ''' <summary>
    ''' Each entry becomes a GuiasIdentificacion element directly inside Mercancia.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("GuiasIdentificacion")>  _
    Public Property GuiasIdentificacion() As CartaPorteMercanciasMercanciaGuiasIdentificacion()
        Get
            Return Me.guiasIdentificacionField
        End Get
        Set
            Me.guiasIdentificacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Each entry becomes a CantidadTransporta element; nothing here checks the quantities against
    ''' Cantidad.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CantidadTransporta")>  _
    Public Property CantidadTransporta() As CartaPorteMercanciasMercanciaCantidadTransporta()
        Get
            Return Me.cantidadTransportaField
        End Get
        Set
            Me.cantidadTransportaField = value
        End Set
    End Property

    ''' <summary>
    ''' Single optional child element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property DetalleMercancia() As CartaPorteMercanciasMercanciaDetalleMercancia
        Get
            Return Me.detalleMercanciaField
        End Get
        Set
            Me.detalleMercanciaField = value
        End Set
    End Property

    ''' <summary>
    ''' Code text copied verbatim.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property BienesTransp() As String
        Get
            Return Me.bienesTranspField
        End Get
        Set
            Me.bienesTranspField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ClaveSTCC() As String
        Get
            Return Me.claveSTCCField
        End Get
        Set
            Me.claveSTCCField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Descripcion() As String
        Get
            Return Me.descripcionField
        End Get
        Set
            Me.descripcionField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal written on every entry.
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

    ''' <summary>
    ''' Unit code text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ClaveUnidad() As String
        Get
            Return Me.claveUnidadField
        End Get
        Set
            Me.claveUnidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional unit text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Unidad() As String
        Get
            Return Me.unidadField
        End Get
        Set
            Me.unidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Dimensiones() As String
        Get
            Return Me.dimensionesField
        End Get
        Set
            Me.dimensionesField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with MaterialPeligrosoSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property MaterialPeligroso() As String
        Get
            Return Me.materialPeligrosoField
        End Get
        Set
            Me.materialPeligrosoField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of MaterialPeligroso.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MaterialPeligrosoSpecified() As Boolean
        Get
            Return Me.materialPeligrosoFieldSpecified
        End Get
        Set
            Me.materialPeligrosoFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with CveMaterialPeligrosoSpecified True; nothing links it to MaterialPeligroso.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CveMaterialPeligroso() As String
        Get
            Return Me.cveMaterialPeligrosoField
        End Get
        Set
            Me.cveMaterialPeligrosoField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of CveMaterialPeligroso.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CveMaterialPeligrosoSpecified() As Boolean
        Get
            Return Me.cveMaterialPeligrosoFieldSpecified
        End Get
        Set
            Me.cveMaterialPeligrosoFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with EmbalajeSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Embalaje() As String
        Get
            Return Me.embalajeField
        End Get
        Set
            Me.embalajeField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of Embalaje.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property EmbalajeSpecified() As Boolean
        Get
            Return Me.embalajeFieldSpecified
        End Get
        Set
            Me.embalajeFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' A plain string with no flag, unlike Embalaje.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property DescripEmbalaje() As String
        Get
            Return Me.descripEmbalajeField
        End Get
        Set
            Me.descripEmbalajeField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal written on every entry.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PesoEnKg() As Decimal
        Get
            Return Me.pesoEnKgField
        End Get
        Set
            Me.pesoEnKgField = value
        End Set
    End Property

    ''' <summary>
    ''' Text written verbatim when ValorMercanciaSpecified is True, so "100.50" and "100.5" stay
    ''' distinct.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ValorMercancia() As String
        Get
            Return Me.valorMercanciaField
        End Get
        Set
            Me.valorMercanciaField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of ValorMercancia.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ValorMercanciaSpecified() As Boolean
        Get
            Return Me.valorMercanciaFieldSpecified
        End Get
        Set
            Me.valorMercanciaFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with MonedaSpecified True.
    ''' </summary>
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
    ''' Companion flag of Moneda.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MonedaSpecified() As Boolean
        Get
            Return Me.monedaFieldSpecified
        End Get
        Set
            Me.monedaFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with FraccionArancelariaSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property FraccionArancelaria() As String
        Get
            Return Me.fraccionArancelariaField
        End Get
        Set
            Me.fraccionArancelariaField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of FraccionArancelaria.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property FraccionArancelariaSpecified() As Boolean
        Get
            Return Me.fraccionArancelariaFieldSpecified
        End Get
        Set
            Me.fraccionArancelariaFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Plain string with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property UUIDComercioExt() As String
        Get
            Return Me.uUIDComercioExtField
        End Get
        Set
            Me.uUIDComercioExtField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercanciasMercanciaPedimentos

    Private pedimentoField As String

    ''' <summary>
    ''' The single attribute of each Pedimentos element.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Pedimento() As String
        Get
            Return Me.pedimentoField
        End Get
        Set
            Me.pedimentoField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercanciasMercanciaGuiasIdentificacion

    Private numeroGuiaIdentificacionField As String

    Private descripGuiaIdentificacionField As String

    Private pesoGuiaIdentificacionField As Decimal

    ''' <summary>
    ''' Text identifier of the guide.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumeroGuiaIdentificacion() As String
        Get
            Return Me.numeroGuiaIdentificacionField
        End Get
        Set
            Me.numeroGuiaIdentificacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Text description.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property DescripGuiaIdentificacion() As String
        Get
            Return Me.descripGuiaIdentificacionField
        End Get
        Set
            Me.descripGuiaIdentificacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal weight written on every entry.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PesoGuiaIdentificacion() As Decimal
        Get
            Return Me.pesoGuiaIdentificacionField
        End Get
        Set
            Me.pesoGuiaIdentificacionField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercanciasMercanciaCantidadTransporta

    Private cantidadField As Decimal

    Private iDOrigenField As String

    Private iDDestinoField As String

    Private cvesTransporteField As String

    ''' <summary>
    ''' Gates CvesTransporte, a string.
    ''' </summary>
    Private cvesTransporteFieldSpecified As Boolean

    ''' <summary>
    ''' Decimal quantity with no flag, written on every entry.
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

    ''' <summary>
    ''' Origin identifier text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IDOrigen() As String
        Get
            Return Me.iDOrigenField
        End Get
        Set
            Me.iDOrigenField = value
        End Set
    End Property

    ''' <summary>
    ''' Destination identifier text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IDDestino() As String
        Get
            Return Me.iDDestinoField
        End Get
        Set
            Me.iDDestinoField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with CvesTransporteSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CvesTransporte() As String
        Get
            Return Me.cvesTransporteField
        End Get
        Set
            Me.cvesTransporteField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of CvesTransporte.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CvesTransporteSpecified() As Boolean
        Get
            Return Me.cvesTransporteFieldSpecified
        End Get
        Set
            Me.cvesTransporteFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercanciasMercanciaDetalleMercancia

    Private unidadPesoMercField As String

    Private pesoBrutoField As Decimal

    Private pesoNetoField As Decimal

    ''' <summary>
    ''' The three weights are stored independently; nothing here checks PesoBruto against PesoNeto
    ''' plus PesoTara, so with 100 net and 5 tare the caller sets 105.
    ''' </summary>
    Private pesoTaraField As Decimal

    Private numPiezasField As Integer

    Private numPiezasFieldSpecified As Boolean

    ''' <summary>
    ''' Unit text copied verbatim.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property UnidadPesoMerc() As String
        Get
            Return Me.unidadPesoMercField
        End Get
        Set
            Me.unidadPesoMercField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PesoBruto() As Decimal
        Get
            Return Me.pesoBrutoField
        End Get
        Set
            Me.pesoBrutoField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PesoNeto() As Decimal
        Get
            Return Me.pesoNetoField
        End Get
        Set
            Me.pesoNetoField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PesoTara() As Decimal
        Get
            Return Me.pesoTaraField
        End Get
        Set
            Me.pesoTaraField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with NumPiezasSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumPiezas() As Integer
        Get
            Return Me.numPiezasField
        End Get
        Set
            Me.numPiezasField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of NumPiezas.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property NumPiezasSpecified() As Boolean
        Get
            Return Me.numPiezasFieldSpecified
        End Get
        Set
            Me.numPiezasFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercanciasAutotransporte

    Private identificacionVehicularField As CartaPorteMercanciasAutotransporteIdentificacionVehicular

    Private segurosField As CartaPorteMercanciasAutotransporteSeguros

    ''' <summary>
    ''' Backing array for the trailers under the Remolques wrapper.
    ''' </summary>
    Private remolquesField As CartaPorteMercanciasAutotransporteRemolque()

    Private permSCTField As String

    Private numPermisoSCTField As String

    ''' <summary>
    ''' Single child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property IdentificacionVehicular() As CartaPorteMercanciasAutotransporteIdentificacionVehicular
        Get
            Return Me.identificacionVehicularField
        End Get
        Set
            Me.identificacionVehicularField = value
        End Set
    End Property

    ''' <summary>
    ''' Single child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Seguros() As CartaPorteMercanciasAutotransporteSeguros
        Get
            Return Me.segurosField
        End Get
        Set
            Me.segurosField = value
        End Set
    End Property

    ''' <summary>
    ''' Wrapper Remolques holding Remolque items; Nothing writes no wrapper, while an empty array
    ''' writes an empty one.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Remolque", IsNullable:=false)>  _
    Public Property Remolques() As CartaPorteMercanciasAutotransporteRemolque()
        Get
            Return Me.remolquesField
        End Get
        Set
            Me.remolquesField = value
        End Set
    End Property

    ''' <summary>
    ''' Permit type text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PermSCT() As String
        Get
            Return Me.permSCTField
        End Get
        Set
            Me.permSCTField = value
        End Set
    End Property

    ''' <summary>
    ''' Permit number text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumPermisoSCT() As String
        Get
            Return Me.numPermisoSCTField
        End Get
        Set
            Me.numPermisoSCTField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercanciasAutotransporteIdentificacionVehicular

    Private configVehicularField As String

    Private placaVMField As String

    ''' <summary>
    ''' The model year is an Integer with no flag, so an unset value writes "0".
    ''' </summary>
    Private anioModeloVMField As Integer

    ''' <summary>
    ''' Configuration code text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ConfigVehicular() As String
        Get
            Return Me.configVehicularField
        End Get
        Set
            Me.configVehicularField = value
        End Set
    End Property

    ''' <summary>
    ''' Plate text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PlacaVM() As String
        Get
            Return Me.placaVMField
        End Get
        Set
            Me.placaVMField = value
        End Set
    End Property

    ''' <summary>
    ''' Integer written on every IdentificacionVehicular element.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property AnioModeloVM() As Integer
        Get
            Return Me.anioModeloVMField
        End Get
        Set
            Me.anioModeloVMField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercanciasAutotransporteSeguros

    Private aseguraRespCivilField As String

    Private polizaRespCivilField As String

    Private aseguraMedAmbienteField As String

    Private polizaMedAmbienteField As String

    Private aseguraCargaField As String

    Private polizaCargaField As String

    ''' <summary>
    ''' The premium is held even when its flag is False.
    ''' </summary>
    Private primaSeguroField As Decimal

    Private primaSeguroFieldSpecified As Boolean

    ''' <summary>
    ''' Insurer name text; the cargo and environmental pairs are independent optional strings.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property AseguraRespCivil() As String
        Get
            Return Me.aseguraRespCivilField
        End Get
        Set
            Me.aseguraRespCivilField = value
        End Set
    End Property

    ''' <summary>
    ''' Policy text, omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PolizaRespCivil() As String
        Get
            Return Me.polizaRespCivilField
        End Get
        Set
            Me.polizaRespCivilField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property AseguraMedAmbiente() As String
        Get
            Return Me.aseguraMedAmbienteField
        End Get
        Set
            Me.aseguraMedAmbienteField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PolizaMedAmbiente() As String
        Get
            Return Me.polizaMedAmbienteField
        End Get
        Set
            Me.polizaMedAmbienteField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property AseguraCarga() As String
        Get
            Return Me.aseguraCargaField
        End Get
        Set
            Me.aseguraCargaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PolizaCarga() As String
        Get
            Return Me.polizaCargaField
        End Get
        Set
            Me.polizaCargaField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with PrimaSeguroSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PrimaSeguro() As Decimal
        Get
            Return Me.primaSeguroField
        End Get
        Set
            Me.primaSeguroField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of PrimaSeguro.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PrimaSeguroSpecified() As Boolean
        Get
            Return Me.primaSeguroFieldSpecified
        End Get
        Set
            Me.primaSeguroFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercanciasAutotransporteRemolque

    Private subTipoRemField As String

    Private placaField As String

    ''' <summary>
    ''' Trailer subtype text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property SubTipoRem() As String
        Get
            Return Me.subTipoRemField
        End Get
        Set
            Me.subTipoRemField = value
        End Set
    End Property

    ''' <summary>
    ''' Plate text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Placa() As String
        Get
            Return Me.placaField
        End Get
        Set
            Me.placaField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercanciasTransporteMaritimo

    ''' <summary>
    ''' Holds containers, flattened as Contenedor elements.
    ''' </summary>
    Private contenedorField As CartaPorteMercanciasTransporteMaritimoContenedor()

    Private permSCTField As String

    ''' <summary>
    ''' Here PermSCT is gated by a flag, whereas the Autotransporte and TransporteAereo classes
    ''' write it whenever it is not Nothing.
    ''' </summary>
    Private permSCTFieldSpecified As Boolean

    Private numPermisoSCTField As String

    Private nombreAsegField As String

    Private numPolizaSeguroField As String

    Private tipoEmbarcacionField As String

    Private matriculaField As String

    Private numeroOMIField As String

    ''' <summary>
    ''' The year is an Integer gated by AnioEmbarcacionSpecified.
    ''' </summary>
    Private anioEmbarcacionField As Integer

    Private anioEmbarcacionFieldSpecified As Boolean

    Private nombreEmbarcField As String

    Private nacionalidadEmbarcField As String

    Private unidadesDeArqBrutoField As Decimal

    Private tipoCargaField As String

    Private numCertITCField As String

    Private esloraField As Decimal

    Private esloraFieldSpecified As Boolean

    Private mangaField As Decimal

    Private mangaFieldSpecified As Boolean

    Private caladoField As Decimal

    Private caladoFieldSpecified As Boolean

    Private lineaNavieraField As String

    Private nombreAgenteNavieroField As String

    Private numAutorizacionNavieroField As String

    Private numViajeField As String

    Private numConocEmbarcField As String

    ''' <summary>
    ''' Flattened array: one Contenedor element per entry inside TransporteMaritimo.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Contenedor")>  _
    Public Property Contenedor() As CartaPorteMercanciasTransporteMaritimoContenedor()
        Get
            Return Me.contenedorField
        End Get
        Set
            Me.contenedorField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with PermSCTSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PermSCT() As String
        Get
            Return Me.permSCTField
        End Get
        Set
            Me.permSCTField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of PermSCT in this class.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PermSCTSpecified() As Boolean
        Get
            Return Me.permSCTFieldSpecified
        End Get
        Set
            Me.permSCTFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Plain string with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumPermisoSCT() As String
        Get
            Return Me.numPermisoSCTField
        End Get
        Set
            Me.numPermisoSCTField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NombreAseg() As String
        Get
            Return Me.nombreAsegField
        End Get
        Set
            Me.nombreAsegField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumPolizaSeguro() As String
        Get
            Return Me.numPolizaSeguroField
        End Get
        Set
            Me.numPolizaSeguroField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoEmbarcacion() As String
        Get
            Return Me.tipoEmbarcacionField
        End Get
        Set
            Me.tipoEmbarcacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Matricula() As String
        Get
            Return Me.matriculaField
        End Get
        Set
            Me.matriculaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumeroOMI() As String
        Get
            Return Me.numeroOMIField
        End Get
        Set
            Me.numeroOMIField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with AnioEmbarcacionSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property AnioEmbarcacion() As Integer
        Get
            Return Me.anioEmbarcacionField
        End Get
        Set
            Me.anioEmbarcacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of AnioEmbarcacion.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AnioEmbarcacionSpecified() As Boolean
        Get
            Return Me.anioEmbarcacionFieldSpecified
        End Get
        Set
            Me.anioEmbarcacionFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NombreEmbarc() As String
        Get
            Return Me.nombreEmbarcField
        End Get
        Set
            Me.nombreEmbarcField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NacionalidadEmbarc() As String
        Get
            Return Me.nacionalidadEmbarcField
        End Get
        Set
            Me.nacionalidadEmbarcField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag, written on every TransporteMaritimo.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property UnidadesDeArqBruto() As Decimal
        Get
            Return Me.unidadesDeArqBrutoField
        End Get
        Set
            Me.unidadesDeArqBrutoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoCarga() As String
        Get
            Return Me.tipoCargaField
        End Get
        Set
            Me.tipoCargaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumCertITC() As String
        Get
            Return Me.numCertITCField
        End Get
        Set
            Me.numCertITCField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with EsloraSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Eslora() As Decimal
        Get
            Return Me.esloraField
        End Get
        Set
            Me.esloraField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of Eslora.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property EsloraSpecified() As Boolean
        Get
            Return Me.esloraFieldSpecified
        End Get
        Set
            Me.esloraFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with MangaSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Manga() As Decimal
        Get
            Return Me.mangaField
        End Get
        Set
            Me.mangaField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of Manga.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MangaSpecified() As Boolean
        Get
            Return Me.mangaFieldSpecified
        End Get
        Set
            Me.mangaFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with CaladoSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Calado() As Decimal
        Get
            Return Me.caladoField
        End Get
        Set
            Me.caladoField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of Calado.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CaladoSpecified() As Boolean
        Get
            Return Me.caladoFieldSpecified
        End Get
        Set
            Me.caladoFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property LineaNaviera() As String
        Get
            Return Me.lineaNavieraField
        End Get
        Set
            Me.lineaNavieraField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NombreAgenteNaviero() As String
        Get
            Return Me.nombreAgenteNavieroField
        End Get
        Set
            Me.nombreAgenteNavieroField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumAutorizacionNaviero() As String
        Get
            Return Me.numAutorizacionNavieroField
        End Get
        Set
            Me.numAutorizacionNavieroField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumViaje() As String
        Get
            Return Me.numViajeField
        End Get
        Set
            Me.numViajeField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumConocEmbarc() As String
        Get
            Return Me.numConocEmbarcField
        End Get
        Set
            Me.numConocEmbarcField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercanciasTransporteMaritimoContenedor

    Private matriculaContenedorField As String

    Private tipoContenedorField As String

    Private numPrecintoField As String

    ''' <summary>
    ''' Container identifier text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property MatriculaContenedor() As String
        Get
            Return Me.matriculaContenedorField
        End Get
        Set
            Me.matriculaContenedorField = value
        End Set
    End Property

    ''' <summary>
    ''' Container type text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoContenedor() As String
        Get
            Return Me.tipoContenedorField
        End Get
        Set
            Me.tipoContenedorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional seal text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumPrecinto() As String
        Get
            Return Me.numPrecintoField
        End Get
        Set
            Me.numPrecintoField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercanciasTransporteAereo

    Private permSCTField As String

    Private numPermisoSCTField As String

    Private matriculaAeronaveField As String

    Private nombreAsegField As String

    Private numPolizaSeguroField As String

    Private numeroGuiaField As String

    Private lugarContratoField As String

    Private codigoTransportistaField As String

    Private rFCEmbarcadorField As String

    Private numRegIdTribEmbarcField As String

    Private residenciaFiscalEmbarcField As String

    ''' <summary>
    ''' Gates ResidenciaFiscalEmbarc, a string.
    ''' </summary>
    Private residenciaFiscalEmbarcFieldSpecified As Boolean

    Private nombreEmbarcadorField As String

    ''' <summary>
    ''' Plain string with no flag in this class.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PermSCT() As String
        Get
            Return Me.permSCTField
        End Get
        Set
            Me.permSCTField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumPermisoSCT() As String
        Get
            Return Me.numPermisoSCTField
        End Get
        Set
            Me.numPermisoSCTField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property MatriculaAeronave() As String
        Get
            Return Me.matriculaAeronaveField
        End Get
        Set
            Me.matriculaAeronaveField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NombreAseg() As String
        Get
            Return Me.nombreAsegField
        End Get
        Set
            Me.nombreAsegField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumPolizaSeguro() As String
        Get
            Return Me.numPolizaSeguroField
        End Get
        Set
            Me.numPolizaSeguroField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumeroGuia() As String
        Get
            Return Me.numeroGuiaField
        End Get
        Set
            Me.numeroGuiaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property LugarContrato() As String
        Get
            Return Me.lugarContratoField
        End Get
        Set
            Me.lugarContratoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CodigoTransportista() As String
        Get
            Return Me.codigoTransportistaField
        End Get
        Set
            Me.codigoTransportistaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RFCEmbarcador() As String
        Get
            Return Me.rFCEmbarcadorField
        End Get
        Set
            Me.rFCEmbarcadorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumRegIdTribEmbarc() As String
        Get
            Return Me.numRegIdTribEmbarcField
        End Get
        Set
            Me.numRegIdTribEmbarcField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with ResidenciaFiscalEmbarcSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ResidenciaFiscalEmbarc() As String
        Get
            Return Me.residenciaFiscalEmbarcField
        End Get
        Set
            Me.residenciaFiscalEmbarcField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of ResidenciaFiscalEmbarc.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ResidenciaFiscalEmbarcSpecified() As Boolean
        Get
            Return Me.residenciaFiscalEmbarcFieldSpecified
        End Get
        Set
            Me.residenciaFiscalEmbarcFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NombreEmbarcador() As String
        Get
            Return Me.nombreEmbarcadorField
        End Get
        Set
            Me.nombreEmbarcadorField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercanciasTransporteFerroviario

    Private derechosDePasoField As CartaPorteMercanciasTransporteFerroviarioDerechosDePaso()

    Private carroField As CartaPorteMercanciasTransporteFerroviarioCarro()

    Private tipoDeServicioField As String

    Private tipoDeTraficoField As String

    Private nombreAsegField As String

    Private numPolizaSeguroField As String

    ''' <summary>
    ''' Each entry becomes a DerechosDePaso element directly inside TransporteFerroviario.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DerechosDePaso")>  _
    Public Property DerechosDePaso() As CartaPorteMercanciasTransporteFerroviarioDerechosDePaso()
        Get
            Return Me.derechosDePasoField
        End Get
        Set
            Me.derechosDePasoField = value
        End Set
    End Property

    ''' <summary>
    ''' Each entry becomes a Carro element directly inside TransporteFerroviario.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Carro")>  _
    Public Property Carro() As CartaPorteMercanciasTransporteFerroviarioCarro()
        Get
            Return Me.carroField
        End Get
        Set
            Me.carroField = value
        End Set
    End Property

    ''' <summary>
    ''' Service type text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoDeServicio() As String
        Get
            Return Me.tipoDeServicioField
        End Get
        Set
            Me.tipoDeServicioField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoDeTrafico() As String
        Get
            Return Me.tipoDeTraficoField
        End Get
        Set
            Me.tipoDeTraficoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NombreAseg() As String
        Get
            Return Me.nombreAsegField
        End Get
        Set
            Me.nombreAsegField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumPolizaSeguro() As String
        Get
            Return Me.numPolizaSeguroField
        End Get
        Set
            Me.numPolizaSeguroField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercanciasTransporteFerroviarioDerechosDePaso

    Private tipoDerechoDePasoField As String

    ''' <summary>
    ''' Decimal with no flag, written on every entry.
    ''' </summary>
    Private kilometrajePagadoField As Decimal

    ''' <summary>
    ''' Type text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoDerechoDePaso() As String
        Get
            Return Me.tipoDerechoDePasoField
        End Get
        Set
            Me.tipoDerechoDePasoField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal written as given.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property KilometrajePagado() As Decimal
        Get
            Return Me.kilometrajePagadoField
        End Get
        Set
            Me.kilometrajePagadoField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercanciasTransporteFerroviarioCarro

    ''' <summary>
    ''' Holds the car's containers, flattened as Contenedor elements inside Carro.
    ''' </summary>
    Private contenedorField As CartaPorteMercanciasTransporteFerroviarioCarroContenedor()

    Private tipoCarroField As String

    Private matriculaCarroField As String

    Private guiaCarroField As String

    Private toneladasNetasCarroField As Decimal

    ''' <summary>
    ''' Shares the element name Contenedor with the maritime class but uses a different item type,
    ''' so the two are read into separate shapes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Contenedor")>  _
    Public Property Contenedor() As CartaPorteMercanciasTransporteFerroviarioCarroContenedor()
        Get
            Return Me.contenedorField
        End Get
        Set
            Me.contenedorField = value
        End Set
    End Property

    ''' <summary>
    ''' Car type text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoCarro() As String
        Get
            Return Me.tipoCarroField
        End Get
        Set
            Me.tipoCarroField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property MatriculaCarro() As String
        Get
            Return Me.matriculaCarroField
        End Get
        Set
            Me.matriculaCarroField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property GuiaCarro() As String
        Get
            Return Me.guiaCarroField
        End Get
        Set
            Me.guiaCarroField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ToneladasNetasCarro() As Decimal
        Get
            Return Me.toneladasNetasCarroField
        End Get
        Set
            Me.toneladasNetasCarroField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteMercanciasTransporteFerroviarioCarroContenedor

    Private tipoContenedorField As String

    ''' <summary>
    ''' Both container weights are Decimals with no flags, written on every entry.
    ''' </summary>
    Private pesoContenedorVacioField As Decimal

    Private pesoNetoMercanciaField As Decimal

    ''' <summary>
    ''' Container type text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoContenedor() As String
        Get
            Return Me.tipoContenedorField
        End Get
        Set
            Me.tipoContenedorField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal written as given.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PesoContenedorVacio() As Decimal
        Get
            Return Me.pesoContenedorVacioField
        End Get
        Set
            Me.pesoContenedorVacioField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal written as given.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PesoNetoMercancia() As Decimal
        Get
            Return Me.pesoNetoMercanciaField
        End Get
        Set
            Me.pesoNetoMercanciaField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteTiposFigura

    ''' <summary>
    ''' Holds the PartesTransporte entries, flattened.
    ''' </summary>
    Private partesTransporteField As CartaPorteTiposFiguraPartesTransporte()

    Private domicilioField As CartaPorteTiposFiguraDomicilio

    Private tipoFiguraField As String

    Private rFCFiguraField As String

    Private numLicenciaField As String

    Private nombreFiguraField As String

    Private numRegIdTribFiguraField As String

    Private residenciaFiscalFiguraField As String

    ''' <summary>
    ''' Gates ResidenciaFiscalFigura, a string.
    ''' </summary>
    Private residenciaFiscalFiguraFieldSpecified As Boolean

    ''' <summary>
    ''' Flattened array: one PartesTransporte element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PartesTransporte")>  _
    Public Property PartesTransporte() As CartaPorteTiposFiguraPartesTransporte()
        Get
            Return Me.partesTransporteField
        End Get
        Set
            Me.partesTransporteField = value
        End Set
    End Property

    ''' <summary>
    ''' Single child element Domicilio, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Domicilio() As CartaPorteTiposFiguraDomicilio
        Get
            Return Me.domicilioField
        End Get
        Set
            Me.domicilioField = value
        End Set
    End Property

    ''' <summary>
    ''' Figure type text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoFigura() As String
        Get
            Return Me.tipoFiguraField
        End Get
        Set
            Me.tipoFiguraField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RFCFigura() As String
        Get
            Return Me.rFCFiguraField
        End Get
        Set
            Me.rFCFiguraField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumLicencia() As String
        Get
            Return Me.numLicenciaField
        End Get
        Set
            Me.numLicenciaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NombreFigura() As String
        Get
            Return Me.nombreFiguraField
        End Get
        Set
            Me.nombreFiguraField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumRegIdTribFigura() As String
        Get
            Return Me.numRegIdTribFiguraField
        End Get
        Set
            Me.numRegIdTribFiguraField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with ResidenciaFiscalFiguraSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ResidenciaFiscalFigura() As String
        Get
            Return Me.residenciaFiscalFiguraField
        End Get
        Set
            Me.residenciaFiscalFiguraField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of ResidenciaFiscalFigura.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ResidenciaFiscalFiguraSpecified() As Boolean
        Get
            Return Me.residenciaFiscalFiguraFieldSpecified
        End Get
        Set
            Me.residenciaFiscalFiguraFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteTiposFiguraPartesTransporte

    Private parteTransporteField As String

    ''' <summary>
    ''' The single attribute of each PartesTransporte element.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ParteTransporte() As String
        Get
            Return Me.parteTransporteField
        End Get
        Set
            Me.parteTransporteField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>  _
Partial Public Class CartaPorteTiposFiguraDomicilio

    ''' <summary>
    ''' Same ten string fields as the Ubicacion address, but as a separate type; the two are not
    ''' interchangeable in code.
    ''' </summary>
    Private calleField As String

    Private numeroExteriorField As String

    Private numeroInteriorField As String

    Private coloniaField As String

    Private localidadField As String

    Private referenciaField As String

    Private municipioField As String

    Private estadoField As String

    Private paisField As String

    Private codigoPostalField As String

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Calle() As String
        Get
            Return Me.calleField
        End Get
        Set
            Me.calleField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumeroExterior() As String
        Get
            Return Me.numeroExteriorField
        End Get
        Set
            Me.numeroExteriorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumeroInterior() As String
        Get
            Return Me.numeroInteriorField
        End Get
        Set
            Me.numeroInteriorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Colonia() As String
        Get
            Return Me.coloniaField
        End Get
        Set
            Me.coloniaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Localidad() As String
        Get
            Return Me.localidadField
        End Get
        Set
            Me.localidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Referencia() As String
        Get
            Return Me.referenciaField
        End Get
        Set
            Me.referenciaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Municipio() As String
        Get
            Return Me.municipioField
        End Get
        Set
            Me.municipioField = value
        End Set
    End Property

    ''' <summary>
    ''' Plain text state value.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Estado() As String
        Get
            Return Me.estadoField
        End Get
        Set
            Me.estadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Plain text country value.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Pais() As String
        Get
            Return Me.paisField
        End Get
        Set
            Me.paisField = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text, so leading zeros survive.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CodigoPostal() As String
        Get
            Return Me.codigoPostalField
        End Get
        Set
            Me.codigoPostalField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/ComercioExterior11", IsNullable:=false)>  _
Partial Public Class ComercioExterior

    ''' <summary>
    ''' Optional child; when Nothing, no Emisor element is written.
    ''' </summary>
    Private emisorField As ComercioExteriorEmisor

    ''' <summary>
    ''' Holds owners, flattened as Propietario elements.
    ''' </summary>
    Private propietarioField As ComercioExteriorPropietario()

    Private receptorField As ComercioExteriorReceptor

    ''' <summary>
    ''' Holds recipients, flattened as Destinatario elements.
    ''' </summary>
    Private destinatarioField As ComercioExteriorDestinatario()

    ''' <summary>
    ''' Backing array for the Mercancia items under the Mercancias wrapper.
    ''' </summary>
    Private mercanciasField As ComercioExteriorMercancia()

    Private versionField As String

    Private motivoTrasladoField As String

    Private tipoOperacionField As String

    Private claveDePedimentoField As String

    ''' <summary>
    ''' An Integer gated by CertificadoOrigenSpecified; 0 with the flag set is still written.
    ''' </summary>
    Private certificadoOrigenField As Integer

    Private certificadoOrigenFieldSpecified As Boolean

    Private numCertificadoOrigenField As String

    Private numeroExportadorConfiableField As String

    Private incotermField As String

    ''' <summary>
    ''' An Integer gated by SubdivisionSpecified.
    ''' </summary>
    Private subdivisionField As Integer

    Private subdivisionFieldSpecified As Boolean

    Private observacionesField As String

    Private tipoCambioUSDField As Decimal

    Private tipoCambioUSDFieldSpecified As Boolean

    ''' <summary>
    ''' The USD total is stored apart from the goods; nothing here sums ValorDolares into it.
    ''' </summary>
    Private totalUSDField As Decimal

    Private totalUSDFieldSpecified As Boolean

    ''' <summary>
    ''' Single child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Emisor() As ComercioExteriorEmisor
        Get
            Return Me.emisorField
        End Get
        Set
            Me.emisorField = value
        End Set
    End Property

    ''' <summary>
    ''' Flattened array: one Propietario element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Propietario")>  _
    Public Property Propietario() As ComercioExteriorPropietario()
        Get
            Return Me.propietarioField
        End Get
        Set
            Me.propietarioField = value
        End Set
    End Property

    ''' <summary>
    ''' Single child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Receptor() As ComercioExteriorReceptor
        Get
            Return Me.receptorField
        End Get
        Set
            Me.receptorField = value
        End Set
    End Property

    ''' <summary>
    ''' Flattened array: one Destinatario element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Destinatario")>  _
    Public Property Destinatario() As ComercioExteriorDestinatario()
        Get
            Return Me.destinatarioField
        End Get
        Set
            Me.destinatarioField = value
        End Set
    End Property

    ''' <summary>
    ''' Wrapper Mercancias holding Mercancia items; the same name is used in CartaPorte, but there
    ''' the items are flattened without a wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Mercancia", IsNullable:=false)>  _
    Public Property Mercancias() As ComercioExteriorMercancia()
        Get
            Return Me.mercanciasField
        End Get
        Set
            Me.mercanciasField = value
        End Set
    End Property

    ''' <summary>
    ''' Version text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property MotivoTraslado() As String
        Get
            Return Me.motivoTrasladoField
        End Get
        Set
            Me.motivoTrasladoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoOperacion() As String
        Get
            Return Me.tipoOperacionField
        End Get
        Set
            Me.tipoOperacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ClaveDePedimento() As String
        Get
            Return Me.claveDePedimentoField
        End Get
        Set
            Me.claveDePedimentoField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with CertificadoOrigenSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CertificadoOrigen() As Integer
        Get
            Return Me.certificadoOrigenField
        End Get
        Set
            Me.certificadoOrigenField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of CertificadoOrigen.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CertificadoOrigenSpecified() As Boolean
        Get
            Return Me.certificadoOrigenFieldSpecified
        End Get
        Set
            Me.certificadoOrigenFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumCertificadoOrigen() As String
        Get
            Return Me.numCertificadoOrigenField
        End Get
        Set
            Me.numCertificadoOrigenField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumeroExportadorConfiable() As String
        Get
            Return Me.numeroExportadorConfiableField
        End Get
        Set
            Me.numeroExportadorConfiableField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Incoterm() As String
        Get
            Return Me.incotermField
        End Get
        Set
            Me.incotermField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with SubdivisionSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Subdivision() As Integer
        Get
            Return Me.subdivisionField
        End Get
        Set
            Me.subdivisionField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of Subdivision.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SubdivisionSpecified() As Boolean
        Get
            Return Me.subdivisionFieldSpecified
        End Get
        Set
            Me.subdivisionFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Free text, escaped by the serializer when written.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Observaciones() As String
        Get
            Return Me.observacionesField
        End Get
        Set
            Me.observacionesField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with TipoCambioUSDSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoCambioUSD() As Decimal
        Get
            Return Me.tipoCambioUSDField
        End Get
        Set
            Me.tipoCambioUSDField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of TipoCambioUSD.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TipoCambioUSDSpecified() As Boolean
        Get
            Return Me.tipoCambioUSDFieldSpecified
        End Get
        Set
            Me.tipoCambioUSDFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with TotalUSDSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalUSD() As Decimal
        Get
            Return Me.totalUSDField
        End Get
        Set
            Me.totalUSDField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of TotalUSD.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TotalUSDSpecified() As Boolean
        Get
            Return Me.totalUSDFieldSpecified
        End Get
        Set
            Me.totalUSDFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>  _
Partial Public Class ComercioExteriorEmisor

    ''' <summary>
    ''' Optional address child of the issuer.
    ''' </summary>
    Private domicilioField As ComercioExteriorEmisorDomicilio

    Private curpField As String

    ''' <summary>
    ''' Single child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Domicilio() As ComercioExteriorEmisorDomicilio
        Get
            Return Me.domicilioField
        End Get
        Set
            Me.domicilioField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Curp() As String
        Get
            Return Me.curpField
        End Get
        Set
            Me.curpField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>  _
Partial Public Class ComercioExteriorEmisorDomicilio

    ''' <summary>
    ''' Ten plain string fields, each omitted when Nothing.
    ''' </summary>
    Private calleField As String

    Private numeroExteriorField As String

    Private numeroInteriorField As String

    Private coloniaField As String

    Private localidadField As String

    Private referenciaField As String

    Private municipioField As String

    Private estadoField As String

    Private paisField As String

    Private codigoPostalField As String

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Calle() As String
        Get
            Return Me.calleField
        End Get
        Set
            Me.calleField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumeroExterior() As String
        Get
            Return Me.numeroExteriorField
        End Get
        Set
            Me.numeroExteriorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumeroInterior() As String
        Get
            Return Me.numeroInteriorField
        End Get
        Set
            Me.numeroInteriorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Colonia() As String
        Get
            Return Me.coloniaField
        End Get
        Set
            Me.coloniaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Localidad() As String
        Get
            Return Me.localidadField
        End Get
        Set
            Me.localidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Referencia() As String
        Get
            Return Me.referenciaField
        End Get
        Set
            Me.referenciaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Municipio() As String
        Get
            Return Me.municipioField
        End Get
        Set
            Me.municipioField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Estado() As String
        Get
            Return Me.estadoField
        End Get
        Set
            Me.estadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Pais() As String
        Get
            Return Me.paisField
        End Get
        Set
            Me.paisField = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text, so leading zeros survive.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CodigoPostal() As String
        Get
            Return Me.codigoPostalField
        End Get
        Set
            Me.codigoPostalField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>  _
Partial Public Class ComercioExteriorPropietario

    Private numRegIdTribField As String

    Private residenciaFiscalField As String

    ''' <summary>
    ''' Tax id text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumRegIdTrib() As String
        Get
            Return Me.numRegIdTribField
        End Get
        Set
            Me.numRegIdTribField = value
        End Set
    End Property

    ''' <summary>
    ''' Plain string with no flag here, unlike ResidenciaFiscal in the Ubicacion class.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ResidenciaFiscal() As String
        Get
            Return Me.residenciaFiscalField
        End Get
        Set
            Me.residenciaFiscalField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>  _
Partial Public Class ComercioExteriorReceptor

    ''' <summary>
    ''' Optional address child of the receiver.
    ''' </summary>
    Private domicilioField As ComercioExteriorReceptorDomicilio

    Private numRegIdTribField As String

    ''' <summary>
    ''' Single child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Domicilio() As ComercioExteriorReceptorDomicilio
        Get
            Return Me.domicilioField
        End Get
        Set
            Me.domicilioField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumRegIdTrib() As String
        Get
            Return Me.numRegIdTribField
        End Get
        Set
            Me.numRegIdTribField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>  _
Partial Public Class ComercioExteriorReceptorDomicilio

    ''' <summary>
    ''' Same address layout as the issuer's, declared as its own type.
    ''' </summary>
    Private calleField As String

    Private numeroExteriorField As String

    Private numeroInteriorField As String

    Private coloniaField As String

    Private localidadField As String

    Private referenciaField As String

    Private municipioField As String

    Private estadoField As String

    Private paisField As String

    Private codigoPostalField As String

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Calle() As String
        Get
            Return Me.calleField
        End Get
        Set
            Me.calleField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumeroExterior() As String
        Get
            Return Me.numeroExteriorField
        End Get
        Set
            Me.numeroExteriorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumeroInterior() As String
        Get
            Return Me.numeroInteriorField
        End Get
        Set
            Me.numeroInteriorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Colonia() As String
        Get
            Return Me.coloniaField
        End Get
        Set
            Me.coloniaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Localidad() As String
        Get
            Return Me.localidadField
        End Get
        Set
            Me.localidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Referencia() As String
        Get
            Return Me.referenciaField
        End Get
        Set
            Me.referenciaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Municipio() As String
        Get
            Return Me.municipioField
        End Get
        Set
            Me.municipioField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Estado() As String
        Get
            Return Me.estadoField
        End Get
        Set
            Me.estadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Pais() As String
        Get
            Return Me.paisField
        End Get
        Set
            Me.paisField = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CodigoPostal() As String
        Get
            Return Me.codigoPostalField
        End Get
        Set
            Me.codigoPostalField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>  _
Partial Public Class ComercioExteriorDestinatario

    ''' <summary>
    ''' A recipient can hold several addresses, so this is an array, unlike the issuer's and
    ''' receiver's single Domicilio.
    ''' </summary>
    Private domicilioField As ComercioExteriorDestinatarioDomicilio()

    Private numRegIdTribField As String

    Private nombreField As String

    ''' <summary>
    ''' Flattened array: one Domicilio element per entry inside Destinatario.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Domicilio")>  _
    Public Property Domicilio() As ComercioExteriorDestinatarioDomicilio()
        Get
            Return Me.domicilioField
        End Get
        Set
            Me.domicilioField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumRegIdTrib() As String
        Get
            Return Me.numRegIdTribField
        End Get
        Set
            Me.numRegIdTribField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Nombre() As String
        Get
            Return Me.nombreField
        End Get
        Set
            Me.nombreField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>  _
Partial Public Class ComercioExteriorDestinatarioDomicilio

    ''' <summary>
    ''' Ten plain string fields.
    ''' </summary>
    Private calleField As String

    Private numeroExteriorField As String

    Private numeroInteriorField As String

    Private coloniaField As String

    Private localidadField As String

    Private referenciaField As String

    Private municipioField As String

    Private estadoField As String

    Private paisField As String

    Private codigoPostalField As String

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Calle() As String
        Get
            Return Me.calleField
        End Get
        Set
            Me.calleField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumeroExterior() As String
        Get
            Return Me.numeroExteriorField
        End Get
        Set
            Me.numeroExteriorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumeroInterior() As String
        Get
            Return Me.numeroInteriorField
        End Get
        Set
            Me.numeroInteriorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Colonia() As String
        Get
            Return Me.coloniaField
        End Get
        Set
            Me.coloniaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Localidad() As String
        Get
            Return Me.localidadField
        End Get
        Set
            Me.localidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Referencia() As String
        Get
            Return Me.referenciaField
        End Get
        Set
            Me.referenciaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Municipio() As String
        Get
            Return Me.municipioField
        End Get
        Set
            Me.municipioField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Estado() As String
        Get
            Return Me.estadoField
        End Get
        Set
            Me.estadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Pais() As String
        Get
            Return Me.paisField
        End Get
        Set
            Me.paisField = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CodigoPostal() As String
        Get
            Return Me.codigoPostalField
        End Get
        Set
            Me.codigoPostalField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>  _
Partial Public Class ComercioExteriorMercancia

    ''' <summary>
    ''' Holds specific descriptions, flattened.
    ''' </summary>
    Private descripcionesEspecificasField As ComercioExteriorMercanciaDescripcionesEspecificas()

    Private noIdentificacionField As String

    Private fraccionArancelariaField As String

    Private cantidadAduanaField As Decimal

    Private cantidadAduanaFieldSpecified As Boolean

    Private unidadAduanaField As String

    Private valorUnitarioAduanaField As Decimal

    Private valorUnitarioAduanaFieldSpecified As Boolean

    ''' <summary>
    ''' ValorDolares has no flag and is not derived here: 3 units at 10.50 need 31.50 assigned by
    ''' the caller.
    ''' </summary>
    Private valorDolaresField As Decimal

    ''' <summary>
    ''' Flattened array: one DescripcionesEspecificas element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DescripcionesEspecificas")>  _
    Public Property DescripcionesEspecificas() As ComercioExteriorMercanciaDescripcionesEspecificas()
        Get
            Return Me.descripcionesEspecificasField
        End Get
        Set
            Me.descripcionesEspecificasField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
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
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property FraccionArancelaria() As String
        Get
            Return Me.fraccionArancelariaField
        End Get
        Set
            Me.fraccionArancelariaField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with CantidadAduanaSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CantidadAduana() As Decimal
        Get
            Return Me.cantidadAduanaField
        End Get
        Set
            Me.cantidadAduanaField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of CantidadAduana.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CantidadAduanaSpecified() As Boolean
        Get
            Return Me.cantidadAduanaFieldSpecified
        End Get
        Set
            Me.cantidadAduanaFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Plain string with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property UnidadAduana() As String
        Get
            Return Me.unidadAduanaField
        End Get
        Set
            Me.unidadAduanaField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with ValorUnitarioAduanaSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ValorUnitarioAduana() As Decimal
        Get
            Return Me.valorUnitarioAduanaField
        End Get
        Set
            Me.valorUnitarioAduanaField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of ValorUnitarioAduana.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ValorUnitarioAduanaSpecified() As Boolean
        Get
            Return Me.valorUnitarioAduanaFieldSpecified
        End Get
        Set
            Me.valorUnitarioAduanaFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal written on every Mercancia.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ValorDolares() As Decimal
        Get
            Return Me.valorDolaresField
        End Get
        Set
            Me.valorDolaresField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>  _
Partial Public Class ComercioExteriorMercanciaDescripcionesEspecificas

    Private marcaField As String

    Private modeloField As String

    Private subModeloField As String

    Private numeroSerieField As String

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Marca() As String
        Get
            Return Me.marcaField
        End Get
        Set
            Me.marcaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Modelo() As String
        Get
            Return Me.modeloField
        End Get
        Set
            Me.modeloField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property SubModelo() As String
        Get
            Return Me.subModeloField
        End Get
        Set
            Me.subModeloField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumeroSerie() As String
        Get
            Return Me.numeroSerieField
        End Get
        Set
            Me.numeroSerieField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ine"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/ine", IsNullable:=false)>  _
Partial Public Class INE

    ''' <summary>
    ''' Holds entities, flattened as Entidad elements.
    ''' </summary>
    Private entidadField As INEEntidad()

    Private versionField As String

    ''' <summary>
    ''' No flag, so an unset INE writes its first member, Ordinario.
    ''' </summary>
    Private tipoProcesoField As INETipoProceso

    Private tipoComiteField As INETipoComite

    ''' <summary>
    ''' Gates TipoComite; the enum default is not written while this is False.
    ''' </summary>
    Private tipoComiteFieldSpecified As Boolean

    Private idContabilidadField As Integer

    ''' <summary>
    ''' Gates the root-level IdContabilidad.
    ''' </summary>
    Private idContabilidadFieldSpecified As Boolean

    ''' <summary>
    ''' Flattened array: one Entidad element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Entidad")>  _
    Public Property Entidad() As INEEntidad()
        Get
            Return Me.entidadField
        End Get
        Set
            Me.entidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Version text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property

    ''' <summary>
    ''' Written by member name, including the ñ in Precampaña and Campaña.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoProceso() As INETipoProceso
        Get
            Return Me.tipoProcesoField
        End Get
        Set
            Me.tipoProcesoField = value
        End Set
    End Property

    ''' <summary>
    ''' Written through XmlEnum text that contains a space, for example "Ejecutivo Nacional".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoComite() As INETipoComite
        Get
            Return Me.tipoComiteField
        End Get
        Set
            Me.tipoComiteField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of TipoComite.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property TipoComiteSpecified() As Boolean
        Get
            Return Me.tipoComiteFieldSpecified
        End Get
        Set
            Me.tipoComiteFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with IdContabilidadSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IdContabilidad() As Integer
        Get
            Return Me.idContabilidadField
        End Get
        Set
            Me.idContabilidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of IdContabilidad.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property IdContabilidadSpecified() As Boolean
        Get
            Return Me.idContabilidadFieldSpecified
        End Get
        Set
            Me.idContabilidadFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ine")>  _
Partial Public Class INEEntidad

    ''' <summary>
    ''' Holds accounting ids, flattened as Contabilidad elements.
    ''' </summary>
    Private contabilidadField As INEEntidadContabilidad()

    Private claveEntidadField As String

    Private ambitoField As INEEntidadAmbito

    ''' <summary>
    ''' Gates Ambito.
    ''' </summary>
    Private ambitoFieldSpecified As Boolean

    ''' <summary>
    ''' Flattened array: one Contabilidad element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Contabilidad")>  _
    Public Property Contabilidad() As INEEntidadContabilidad()
        Get
            Return Me.contabilidadField
        End Get
        Set
            Me.contabilidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Entity key text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ClaveEntidad() As String
        Get
            Return Me.claveEntidadField
        End Get
        Set
            Me.claveEntidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Written as Local or Federal, only with AmbitoSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Ambito() As INEEntidadAmbito
        Get
            Return Me.ambitoField
        End Get
        Set
            Me.ambitoField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of Ambito.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AmbitoSpecified() As Boolean
        Get
            Return Me.ambitoFieldSpecified
        End Get
        Set
            Me.ambitoFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ine")>  _
Partial Public Class INEEntidadContabilidad

    Private idContabilidadField As Integer

    ''' <summary>
    ''' Integer with no flag, written on every Contabilidad element; unlike the root IdContabilidad,
    ''' it cannot be left out.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IdContabilidad() As Integer
        Get
            Return Me.idContabilidadField
        End Get
        Set
            Me.idContabilidadField = value
        End Set
    End Property
End Class

''' <summary>
''' Member names are the XML text; the accented members must match exactly when read.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/ine")>  _
Public Enum INETipoProceso

    ''' <summary>
    ''' First member, the default of an unset TipoProceso.
    ''' </summary>
    Ordinario

    Precampaña

    Campaña
End Enum

''' <summary>
''' XmlEnum lets the identifiers drop the spaces that the XML text keeps.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/ine")>  _
Public Enum INETipoComite

    ''' <summary>
    ''' Maps EjecutivoNacional to text with a space.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("Ejecutivo Nacional")>  _
    EjecutivoNacional

    <System.Xml.Serialization.XmlEnumAttribute("Ejecutivo Estatal")>  _
    EjecutivoEstatal

    <System.Xml.Serialization.XmlEnumAttribute("Directivo Estatal")>  _
    DirectivoEstatal
End Enum

''' <summary>
''' Two members written by name.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/ine")>  _
Public Enum INEEntidadAmbito

    ''' <summary>
    ''' First member, and the default of Ambito.
    ''' </summary>
    Local

    Federal
End Enum

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/notariospublicos"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/notariospublicos", IsNullable:=false)>  _
Partial Public Class NotariosPublicos

    ''' <summary>
    ''' Backing array for the DescInmueble items under the DescInmuebles wrapper.
    ''' </summary>
    Private descInmueblesField As NotariosPublicosDescInmueble()

    Private datosOperacionField As NotariosPublicosDatosOperacion

    Private datosNotarioField As NotariosPublicosDatosNotario

    Private datosEnajenanteField As NotariosPublicosDatosEnajenante

    Private datosAdquirienteField As NotariosPublicosDatosAdquiriente

    Private versionField As String

    ''' <summary>
    ''' Wrapper DescInmuebles holding DescInmueble items; Nothing writes no wrapper, while an empty
    ''' array writes an empty one.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("DescInmueble", IsNullable:=false)>  _
    Public Property DescInmuebles() As NotariosPublicosDescInmueble()
        Get
            Return Me.descInmueblesField
        End Get
        Set
            Me.descInmueblesField = value
        End Set
    End Property

    ''' <summary>
    ''' Single child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property DatosOperacion() As NotariosPublicosDatosOperacion
        Get
            Return Me.datosOperacionField
        End Get
        Set
            Me.datosOperacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Single child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property DatosNotario() As NotariosPublicosDatosNotario
        Get
            Return Me.datosNotarioField
        End Get
        Set
            Me.datosNotarioField = value
        End Set
    End Property

    ''' <summary>
    ''' Single child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property DatosEnajenante() As NotariosPublicosDatosEnajenante
        Get
            Return Me.datosEnajenanteField
        End Get
        Set
            Me.datosEnajenanteField = value
        End Set
    End Property

    ''' <summary>
    ''' Single child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property DatosAdquiriente() As NotariosPublicosDatosAdquiriente
        Get
            Return Me.datosAdquirienteField
        End Get
        Set
            Me.datosAdquirienteField = value
        End Set
    End Property

    ''' <summary>
    ''' Version text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/notariospublicos")>  _
Partial Public Class NotariosPublicosDescInmueble

    ''' <summary>
    ''' Eleven plain string fields, including the property type, each omitted when Nothing.
    ''' </summary>
    Private tipoInmuebleField As String

    Private calleField As String

    Private noExteriorField As String

    Private noInteriorField As String

    Private coloniaField As String

    Private localidadField As String

    Private referenciaField As String

    Private municipioField As String

    Private estadoField As String

    Private paisField As String

    Private codigoPostalField As String

    ''' <summary>
    ''' Type text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TipoInmueble() As String
        Get
            Return Me.tipoInmuebleField
        End Get
        Set
            Me.tipoInmuebleField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Calle() As String
        Get
            Return Me.calleField
        End Get
        Set
            Me.calleField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NoExterior() As String
        Get
            Return Me.noExteriorField
        End Get
        Set
            Me.noExteriorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NoInterior() As String
        Get
            Return Me.noInteriorField
        End Get
        Set
            Me.noInteriorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Colonia() As String
        Get
            Return Me.coloniaField
        End Get
        Set
            Me.coloniaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Localidad() As String
        Get
            Return Me.localidadField
        End Get
        Set
            Me.localidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Referencia() As String
        Get
            Return Me.referenciaField
        End Get
        Set
            Me.referenciaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Municipio() As String
        Get
            Return Me.municipioField
        End Get
        Set
            Me.municipioField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Estado() As String
        Get
            Return Me.estadoField
        End Get
        Set
            Me.estadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Pais() As String
        Get
            Return Me.paisField
        End Get
        Set
            Me.paisField = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CodigoPostal() As String
        Get
            Return Me.codigoPostalField
        End Get
        Set
            Me.codigoPostalField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/notariospublicos")>  _
Partial Public Class NotariosPublicosDatosOperacion

    Private numInstrumentoNotarialField As String

    ''' <summary>
    ''' Full Date stored, but only the date part is written.
    ''' </summary>
    Private fechaInstNotarialField As Date

    Private montoOperacionField As Decimal

    ''' <summary>
    ''' Subtotal and IVA are stored independently of MontoOperacion; nothing here adds them up.
    ''' </summary>
    Private subtotalField As Decimal

    Private iVAField As Decimal

    ''' <summary>
    ''' Instrument number text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumInstrumentoNotarial() As String
        Get
            Return Me.numInstrumentoNotarialField
        End Get
        Set
            Me.numInstrumentoNotarialField = value
        End Set
    End Property

    ''' <summary>
    ''' DataType date writes yyyy-MM-dd and drops any time of day.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="date")>  _
    Public Property FechaInstNotarial() As Date
        Get
            Return Me.fechaInstNotarialField
        End Get
        Set
            Me.fechaInstNotarialField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property MontoOperacion() As Decimal
        Get
            Return Me.montoOperacionField
        End Get
        Set
            Me.montoOperacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Subtotal() As Decimal
        Get
            Return Me.subtotalField
        End Get
        Set
            Me.subtotalField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property IVA() As Decimal
        Get
            Return Me.iVAField
        End Get
        Set
            Me.iVAField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/notariospublicos")>  _
Partial Public Class NotariosPublicosDatosNotario

    Private cURPField As String

    ''' <summary>
    ''' Integer with no flag, so an unset value writes "0".
    ''' </summary>
    Private numNotariaField As Integer

    Private entidadFederativaField As String

    Private adscripcionField As String

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CURP() As String
        Get
            Return Me.cURPField
        End Get
        Set
            Me.cURPField = value
        End Set
    End Property

    ''' <summary>
    ''' Integer written on every DatosNotario element.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumNotaria() As Integer
        Get
            Return Me.numNotariaField
        End Get
        Set
            Me.numNotariaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property EntidadFederativa() As String
        Get
            Return Me.entidadFederativaField
        End Get
        Set
            Me.entidadFederativaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Adscripcion() As String
        Get
            Return Me.adscripcionField
        End Get
        Set
            Me.adscripcionField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/notariospublicos")>  _
Partial Public Class NotariosPublicosDatosEnajenante

    ''' <summary>
    ''' Typed as Object because the element is a choice; XmlElement allows only the listed type
    ''' here.
    ''' </summary>
    Private itemField As Object

    ''' <summary>
    ''' No flag, so an unset value writes the first member, whose XML text is Sí.
    ''' </summary>
    Private coproSocConyugalEField As NotariosPublicosDatosEnajenanteCoproSocConyugalE

    ''' <summary>
    ''' The Object is written as a DatosEnajenantesCopSC element only when it holds that type; any
    ''' other type makes serialization throw, and reading that element fills the property with a new
    ''' instance of it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DatosEnajenantesCopSC", GetType(NotariosPublicosDatosEnajenanteDatosEnajenantesCopSC))>  _
    Public Property Item() As Object
        Get
            Return Me.itemField
        End Get
        Set
            Me.itemField = value
        End Set
    End Property

    ''' <summary>
    ''' Attribute written as Sí or No through the enum's XmlEnum mapping.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CoproSocConyugalE() As NotariosPublicosDatosEnajenanteCoproSocConyugalE
        Get
            Return Me.coproSocConyugalEField
        End Get
        Set
            Me.coproSocConyugalEField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/notariospublicos")>  _
Partial Public Class NotariosPublicosDatosEnajenanteDatosEnajenantesCopSC

    Private datosEnajenanteCopSCField As NotariosPublicosDatosEnajenanteDatosEnajenantesCopSCDatosEnajenanteCopSC()

    ''' <summary>
    ''' Flattened array: one DatosEnajenanteCopSC element per co-owner.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DatosEnajenanteCopSC")>  _
    Public Property DatosEnajenanteCopSC() As NotariosPublicosDatosEnajenanteDatosEnajenantesCopSCDatosEnajenanteCopSC()
        Get
            Return Me.datosEnajenanteCopSCField
        End Get
        Set
            Me.datosEnajenanteCopSCField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/notariospublicos")>  _
Partial Public Class NotariosPublicosDatosEnajenanteDatosEnajenantesCopSCDatosEnajenanteCopSC

    ''' <summary>
    ''' Six person fields; the strings are omitted when Nothing and Porcentaje is written on every
    ''' entry.
    ''' </summary>
    Private nombreField As String

    Private apellidoPaternoField As String

    Private apellidoMaternoField As String

    Private rFCField As String

    Private cURPField As String

    Private porcentajeField As Decimal

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Nombre() As String
        Get
            Return Me.nombreField
        End Get
        Set
            Me.nombreField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ApellidoPaterno() As String
        Get
            Return Me.apellidoPaternoField
        End Get
        Set
            Me.apellidoPaternoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ApellidoMaterno() As String
        Get
            Return Me.apellidoMaternoField
        End Get
        Set
            Me.apellidoMaternoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RFC() As String
        Get
            Return Me.rFCField
        End Get
        Set
            Me.rFCField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CURP() As String
        Get
            Return Me.cURPField
        End Get
        Set
            Me.cURPField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag; nothing here checks that the entries' percentages add up.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Porcentaje() As Decimal
        Get
            Return Me.porcentajeField
        End Get
        Set
            Me.porcentajeField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/notariospublicos")>  _
Partial Public Class NotariosPublicosDatosAdquiriente

    ''' <summary>
    ''' Same Object choice pattern as on the seller side.
    ''' </summary>
    Private itemField As Object

    Private coproSocConyugalEField As NotariosPublicosDatosAdquirienteCoproSocConyugalE

    ''' <summary>
    ''' Accepts only the listed acquirer type; assigning anything else makes serialization throw.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DatosAdquirientesCopSC", GetType(NotariosPublicosDatosAdquirienteDatosAdquirientesCopSC))>  _
    Public Property Item() As Object
        Get
            Return Me.itemField
        End Get
        Set
            Me.itemField = value
        End Set
    End Property

    ''' <summary>
    ''' Attribute written as Sí or No.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CoproSocConyugalE() As NotariosPublicosDatosAdquirienteCoproSocConyugalE
        Get
            Return Me.coproSocConyugalEField
        End Get
        Set
            Me.coproSocConyugalEField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/notariospublicos")>  _
Partial Public Class NotariosPublicosDatosAdquirienteDatosAdquirientesCopSC

    Private datosAdquirienteCopSCField As NotariosPublicosDatosAdquirienteDatosAdquirientesCopSCDatosAdquirienteCopSC()

    ''' <summary>
    ''' Flattened array: one DatosAdquirienteCopSC element per co-acquirer.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DatosAdquirienteCopSC")>  _
    Public Property DatosAdquirienteCopSC() As NotariosPublicosDatosAdquirienteDatosAdquirientesCopSCDatosAdquirienteCopSC()
        Get
            Return Me.datosAdquirienteCopSCField
        End Get
        Set
            Me.datosAdquirienteCopSCField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/notariospublicos")>  _
Partial Public Class NotariosPublicosDatosAdquirienteDatosAdquirientesCopSCDatosAdquirienteCopSC

    ''' <summary>
    ''' Same six fields as the seller entry, declared as a separate type.
    ''' </summary>
    Private nombreField As String

    Private apellidoPaternoField As String

    Private apellidoMaternoField As String

    Private rFCField As String

    Private cURPField As String

    Private porcentajeField As Decimal

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Nombre() As String
        Get
            Return Me.nombreField
        End Get
        Set
            Me.nombreField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ApellidoPaterno() As String
        Get
            Return Me.apellidoPaternoField
        End Get
        Set
            Me.apellidoPaternoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ApellidoMaterno() As String
        Get
            Return Me.apellidoMaternoField
        End Get
        Set
            Me.apellidoMaternoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RFC() As String
        Get
            Return Me.rFCField
        End Get
        Set
            Me.rFCField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CURP() As String
        Get
            Return Me.cURPField
        End Get
        Set
            Me.cURPField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Porcentaje() As Decimal
        Get
            Return Me.porcentajeField
        End Get
        Set
            Me.porcentajeField = value
        End Set
    End Property
End Class

''' <summary>
''' The identifier Si has no accent, and XmlEnum writes it as Sí. This differs from
''' NominaReceptorSindicalizado, whose identifier itself carries the accent.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/notariospublicos")>  _
Public Enum NotariosPublicosDatosEnajenanteCoproSocConyugalE

    ''' <summary>
    ''' Maps Si to the accented text; it is also the default value.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("Sí")>  _
    Si

    No
End Enum

''' <summary>
''' Same mapping as the seller enum, but a separate type.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/notariospublicos")>  _
Public Enum NotariosPublicosDatosAdquirienteCoproSocConyugalE

    ''' <summary>
    ''' Maps Si to Sí.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("Sí")>  _
    Si

    No
End Enum

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/implocal"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/implocal", IsNullable:=false)>  _
Partial Public Class ImpuestosLocales

    ''' <summary>
    ''' Holds local retentions, flattened as repeated RetencionesLocales elements with no wrapper,
    ''' despite the plural name.
    ''' </summary>
    Private retencionesLocalesField As ImpuestosLocalesRetencionesLocales()

    ''' <summary>
    ''' Holds local transfers, flattened as repeated TrasladosLocales elements.
    ''' </summary>
    Private trasladosLocalesField As ImpuestosLocalesTrasladosLocales()

    Private versionField As String

    ''' <summary>
    ''' The totals are stored apart from the entries; nothing here sums the Importe values.
    ''' </summary>
    Private totaldeRetencionesField As Decimal

    Private totaldeTrasladosField As Decimal

    ''' <summary>
    ''' One RetencionesLocales element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RetencionesLocales")>  _
    Public Property RetencionesLocales() As ImpuestosLocalesRetencionesLocales()
        Get
            Return Me.retencionesLocalesField
        End Get
        Set
            Me.retencionesLocalesField = value
        End Set
    End Property

    ''' <summary>
    ''' One TrasladosLocales element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TrasladosLocales")>  _
    Public Property TrasladosLocales() As ImpuestosLocalesTrasladosLocales()
        Get
            Return Me.trasladosLocalesField
        End Get
        Set
            Me.trasladosLocalesField = value
        End Set
    End Property

    ''' <summary>
    ''' The lower-case property name makes the attribute "version"; XML names are case-sensitive, so
    ''' "Version" would not be read into it.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag, written even as 0.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotaldeRetenciones() As Decimal
        Get
            Return Me.totaldeRetencionesField
        End Get
        Set
            Me.totaldeRetencionesField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotaldeTraslados() As Decimal
        Get
            Return Me.totaldeTrasladosField
        End Get
        Set
            Me.totaldeTrasladosField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/implocal")>  _
Partial Public Class ImpuestosLocalesRetencionesLocales

    Private impLocRetenidoField As String

    ''' <summary>
    ''' Rate and amount are stored independently; a rate of 3 on a 1000 base does not fill in the
    ''' amount.
    ''' </summary>
    Private tasadeRetencionField As Decimal

    Private importeField As Decimal

    ''' <summary>
    ''' Tax name text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImpLocRetenido() As String
        Get
            Return Me.impLocRetenidoField
        End Get
        Set
            Me.impLocRetenidoField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TasadeRetencion() As Decimal
        Get
            Return Me.tasadeRetencionField
        End Get
        Set
            Me.tasadeRetencionField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag.
    ''' </summary>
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
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/implocal")>  _
Partial Public Class ImpuestosLocalesTrasladosLocales

    Private impLocTrasladadoField As String

    Private tasadeTrasladoField As Decimal

    Private importeField As Decimal

    ''' <summary>
    ''' Tax name text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ImpLocTrasladado() As String
        Get
            Return Me.impLocTrasladadoField
        End Get
        Set
            Me.impLocTrasladadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TasadeTraslado() As Decimal
        Get
            Return Me.tasadeTrasladoField
        End Get
        Set
            Me.tasadeTrasladoField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag.
    ''' </summary>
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
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/donat"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/donat", IsNullable:=false)>  _
Partial Public Class Donatarias

    Private versionField As String

    Private noAutorizacionField As String

    ''' <summary>
    ''' Stored as a full Date but written date-only.
    ''' </summary>
    Private fechaAutorizacionField As Date

    Private leyendaField As String

    ''' <summary>
    ''' Lower-case attribute name "version".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property

    ''' <summary>
    ''' Lower-case attribute name, copied verbatim.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property noAutorizacion() As String
        Get
            Return Me.noAutorizacionField
        End Get
        Set
            Me.noAutorizacionField = value
        End Set
    End Property

    ''' <summary>
    ''' DataType date writes only the date part.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="date")>  _
    Public Property fechaAutorizacion() As Date
        Get
            Return Me.fechaAutorizacionField
        End Get
        Set
            Me.fechaAutorizacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Free text, escaped by the serializer.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property leyenda() As String
        Get
            Return Me.leyendaField
        End Get
        Set
            Me.leyendaField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/divisas"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/divisas", IsNullable:=false)>  _
Partial Public Class Divisas

    Private versionField As String

    ''' <summary>
    ''' No flag, so an unset value writes its first member, compra.
    ''' </summary>
    Private tipoOperacionField As DivisasTipoOperacion

    ''' <summary>
    ''' Lower-case attribute name "version".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property

    ''' <summary>
    ''' Written by member name, compra or venta.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property tipoOperacion() As DivisasTipoOperacion
        Get
            Return Me.tipoOperacionField
        End Get
        Set
            Me.tipoOperacionField = value
        End Set
    End Property
End Class

''' <summary>
''' Two lower-case member names that are also the XML text.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/divisas")>  _
Public Enum DivisasTipoOperacion

    ''' <summary>
    ''' Default member.
    ''' </summary>
    compra

    venta
End Enum

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/leyendasFiscales"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/leyendasFiscales", IsNullable:=false)>  _
Partial Public Class LeyendasFiscales

    ''' <summary>
    ''' Holds legends, flattened as Leyenda elements.
    ''' </summary>
    Private leyendaField As LeyendasFiscalesLeyenda()

    Private versionField As String

    ''' <summary>
    ''' One Leyenda element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Leyenda")>  _
    Public Property Leyenda() As LeyendasFiscalesLeyenda()
        Get
            Return Me.leyendaField
        End Get
        Set
            Me.leyendaField = value
        End Set
    End Property

    ''' <summary>
    ''' Lower-case attribute name "version".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/leyendasFiscales")>  _
Partial Public Class LeyendasFiscalesLeyenda

    Private disposicionFiscalField As String

    Private normaField As String

    Private textoLeyendaField As String

    ''' <summary>
    ''' Lower-case attribute names follow the property names exactly.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property disposicionFiscal() As String
        Get
            Return Me.disposicionFiscalField
        End Get
        Set
            Me.disposicionFiscalField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property norma() As String
        Get
            Return Me.normaField
        End Get
        Set
            Me.normaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property textoLeyenda() As String
        Get
            Return Me.textoLeyendaField
        End Get
        Set
            Me.textoLeyendaField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ventavehiculos"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/ventavehiculos", IsNullable:=false)>  _
Partial Public Class VentaVehiculos
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/vehiculousado"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/vehiculousado", IsNullable:=false)>  _
Partial Public Class VehiculoUsado

    ''' <summary>
    ''' Holds customs entries, flattened as InformacionAduanera elements.
    ''' </summary>
    Private informacionAduaneraField As t_InformacionAduanera()

    Private versionField As String

    ''' <summary>
    ''' Both amounts are Decimals with no flags, written on every element.
    ''' </summary>
    Private montoAdquisicionField As Decimal

    Private montoEnajenacionField As Decimal

    Private claveVehicularField As String

    Private marcaField As String

    Private tipoField As String

    Private modeloField As String

    Private numeroMotorField As String

    Private numeroSerieField As String

    Private nIVField As String

    Private valorField As Decimal

    ''' <summary>
    ''' One InformacionAduanera element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("InformacionAduanera")>  _
    Public Property InformacionAduanera() As t_InformacionAduanera()
        Get
            Return Me.informacionAduaneraField
        End Get
        Set
            Me.informacionAduaneraField = value
        End Set
    End Property

    ''' <summary>
    ''' Capitalised Version here, unlike the lower-case version of some other complements; the
    ''' attribute name follows the property.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property montoAdquisicion() As Decimal
        Get
            Return Me.montoAdquisicionField
        End Get
        Set
            Me.montoAdquisicionField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property montoEnajenacion() As Decimal
        Get
            Return Me.montoEnajenacionField
        End Get
        Set
            Me.montoEnajenacionField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property claveVehicular() As String
        Get
            Return Me.claveVehicularField
        End Get
        Set
            Me.claveVehicularField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property marca() As String
        Get
            Return Me.marcaField
        End Get
        Set
            Me.marcaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property tipo() As String
        Get
            Return Me.tipoField
        End Get
        Set
            Me.tipoField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property modelo() As String
        Get
            Return Me.modeloField
        End Get
        Set
            Me.modeloField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property numeroMotor() As String
        Get
            Return Me.numeroMotorField
        End Get
        Set
            Me.numeroMotorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property numeroSerie() As String
        Get
            Return Me.numeroSerieField
        End Get
        Set
            Me.numeroSerieField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NIV() As String
        Get
            Return Me.nIVField
        End Get
        Set
            Me.nIVField = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal with no flag.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property valor() As Decimal
        Get
            Return Me.valorField
        End Get
        Set
            Me.valorField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/servicioparcialconstruccion"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/servicioparcialconstruccion", IsNullable:=false)>  _
Partial Public Class parcialesconstruccion

    ''' <summary>
    ''' Optional property child; Nothing means no Inmueble element.
    ''' </summary>
    Private inmuebleField As parcialesconstruccionInmueble

    Private versionField As String

    Private numPerLicoAutField As String

    ''' <summary>
    ''' Single child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Inmueble() As parcialesconstruccionInmueble
        Get
            Return Me.inmuebleField
        End Get
        Set
            Me.inmuebleField = value
        End Set
    End Property

    ''' <summary>
    ''' Version text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NumPerLicoAut() As String
        Get
            Return Me.numPerLicoAutField
        End Get
        Set
            Me.numPerLicoAutField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/servicioparcialconstruccion")>  _
Partial Public Class parcialesconstruccionInmueble

    ''' <summary>
    ''' Nine address strings; this type has no country field.
    ''' </summary>
    Private calleField As String

    Private noExteriorField As String

    Private noInteriorField As String

    Private coloniaField As String

    Private localidadField As String

    Private referenciaField As String

    Private municipioField As String

    Private estadoField As String

    Private codigoPostalField As String

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Calle() As String
        Get
            Return Me.calleField
        End Get
        Set
            Me.calleField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NoExterior() As String
        Get
            Return Me.noExteriorField
        End Get
        Set
            Me.noExteriorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property NoInterior() As String
        Get
            Return Me.noInteriorField
        End Get
        Set
            Me.noInteriorField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Colonia() As String
        Get
            Return Me.coloniaField
        End Get
        Set
            Me.coloniaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Localidad() As String
        Get
            Return Me.localidadField
        End Get
        Set
            Me.localidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Referencia() As String
        Get
            Return Me.referenciaField
        End Get
        Set
            Me.referenciaField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Municipio() As String
        Get
            Return Me.municipioField
        End Get
        Set
            Me.municipioField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Estado() As String
        Get
            Return Me.estadoField
        End Get
        Set
            Me.estadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CodigoPostal() As String
        Get
            Return Me.codigoPostalField
        End Get
        Set
            Me.codigoPostalField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/iedu"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/iedu", IsNullable:=false)>  _
Partial Public Class instEducativas
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/terceros"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/terceros", IsNullable:=false)>  _
Partial Public Class PorCuentadeTerceros
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/detallista", IsNullable:=false)>  _
Partial Public Class detallista

    ''' <summary>
    ''' Most members of this root are child elements rather than attributes; each is skipped when
    ''' Nothing.
    ''' </summary>
    Private requestForPaymentIdentificationField As detallistaRequestForPaymentIdentification

    Private specialInstructionField As detallistaSpecialInstruction()

    Private orderIdentificationField As detallistaOrderIdentification

    Private additionalInformationField As detallistaReferenceIdentification()

    Private deliveryNoteField As detallistaDeliveryNote

    Private buyerField As detallistaBuyer

    Private sellerField As detallistaSeller

    Private shipToField As detallistaShipTo

    Private invoiceCreatorField As detallistaInvoiceCreator

    Private customsField As detallistaCustoms()

    Private currencyField As detallistaCurrency()

    Private paymentTermsField As detallistaPaymentTerms

    Private shipmentDetailField As detallistaShipmentDetail

    Private allowanceChargeField As detallistaAllowanceCharge()

    Private lineItemField As detallistaLineItem()

    Private totalAmountField As detallistaTotalAmount

    Private totalAllowanceChargeField As detallistaTotalAllowanceCharge()

    Private typeField As String

    Private contentVersionField As String

    Private documentStructureVersionField As String

    ''' <summary>
    ''' No flag, so an unset documentStatus writes its first member, ORIGINAL.
    ''' </summary>
    Private documentStatusField As detallistaDocumentStatus

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property requestForPaymentIdentification() As detallistaRequestForPaymentIdentification
        Get
            Return Me.requestForPaymentIdentificationField
        End Get
        Set
            Me.requestForPaymentIdentificationField = value
        End Set
    End Property

    ''' <summary>
    ''' One specialInstruction element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("specialInstruction")>  _
    Public Property specialInstruction() As detallistaSpecialInstruction()
        Get
            Return Me.specialInstructionField
        End Get
        Set
            Me.specialInstructionField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property orderIdentification() As detallistaOrderIdentification
        Get
            Return Me.orderIdentificationField
        End Get
        Set
            Me.orderIdentificationField = value
        End Set
    End Property

    ''' <summary>
    ''' Wrapper named AdditionalInformation holding referenceIdentification items.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("referenceIdentification", IsNullable:=false)>  _
    Public Property AdditionalInformation() As detallistaReferenceIdentification()
        Get
            Return Me.additionalInformationField
        End Get
        Set
            Me.additionalInformationField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property DeliveryNote() As detallistaDeliveryNote
        Get
            Return Me.deliveryNoteField
        End Get
        Set
            Me.deliveryNoteField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property buyer() As detallistaBuyer
        Get
            Return Me.buyerField
        End Get
        Set
            Me.buyerField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property seller() As detallistaSeller
        Get
            Return Me.sellerField
        End Get
        Set
            Me.sellerField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property shipTo() As detallistaShipTo
        Get
            Return Me.shipToField
        End Get
        Set
            Me.shipToField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property InvoiceCreator() As detallistaInvoiceCreator
        Get
            Return Me.invoiceCreatorField
        End Get
        Set
            Me.invoiceCreatorField = value
        End Set
    End Property

    ''' <summary>
    ''' One Customs element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Customs")>  _
    Public Property Customs() As detallistaCustoms()
        Get
            Return Me.customsField
        End Get
        Set
            Me.customsField = value
        End Set
    End Property

    ''' <summary>
    ''' One currency element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("currency")>  _
    Public Property currency() As detallistaCurrency()
        Get
            Return Me.currencyField
        End Get
        Set
            Me.currencyField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property paymentTerms() As detallistaPaymentTerms
        Get
            Return Me.paymentTermsField
        End Get
        Set
            Me.paymentTermsField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property shipmentDetail() As detallistaShipmentDetail
        Get
            Return Me.shipmentDetailField
        End Get
        Set
            Me.shipmentDetailField = value
        End Set
    End Property

    ''' <summary>
    ''' One allowanceCharge element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("allowanceCharge")>  _
    Public Property allowanceCharge() As detallistaAllowanceCharge()
        Get
            Return Me.allowanceChargeField
        End Get
        Set
            Me.allowanceChargeField = value
        End Set
    End Property

    ''' <summary>
    ''' One lineItem element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("lineItem")>  _
    Public Property lineItem() As detallistaLineItem()
        Get
            Return Me.lineItemField
        End Get
        Set
            Me.lineItemField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property totalAmount() As detallistaTotalAmount
        Get
            Return Me.totalAmountField
        End Get
        Set
            Me.totalAmountField = value
        End Set
    End Property

    ''' <summary>
    ''' One TotalAllowanceCharge element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TotalAllowanceCharge")>  _
    Public Property TotalAllowanceCharge() As detallistaTotalAllowanceCharge()
        Get
            Return Me.totalAllowanceChargeField
        End Get
        Set
            Me.totalAllowanceChargeField = value
        End Set
    End Property

    ''' <summary>
    ''' Text attribute named type.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property type() As String
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property contentVersion() As String
        Get
            Return Me.contentVersionField
        End Get
        Set
            Me.contentVersionField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property documentStructureVersion() As String
        Get
            Return Me.documentStructureVersionField
        End Get
        Set
            Me.documentStructureVersionField = value
        End Set
    End Property

    ''' <summary>
    ''' Enum attribute written by member name.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property documentStatus() As detallistaDocumentStatus
        Get
            Return Me.documentStatusField
        End Get
        Set
            Me.documentStatusField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaRequestForPaymentIdentification

    ''' <summary>
    ''' Enum field that defaults to INVOICE.
    ''' </summary>
    Private entityTypeField As detallistaRequestForPaymentIdentificationEntityType

    ''' <summary>
    ''' An enum as an XmlElement is written as element text, so an unset value gives an entityType
    ''' element containing INVOICE.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property entityType() As detallistaRequestForPaymentIdentificationEntityType
        Get
            Return Me.entityTypeField
        End Get
        Set
            Me.entityTypeField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaSpecialInstruction

    ''' <summary>
    ''' Each string becomes its own text element.
    ''' </summary>
    Private textField As String()

    ''' <summary>
    ''' Defaults to AAB.
    ''' </summary>
    Private codeField As detallistaSpecialInstructionCode

    ''' <summary>
    ''' One text element per string; Nothing entries are skipped.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("text")>  _
    Public Property text() As String()
        Get
            Return Me.textField
        End Get
        Set
            Me.textField = value
        End Set
    End Property

    ''' <summary>
    ''' Enum attribute written by member name.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property code() As detallistaSpecialInstructionCode
        Get
            Return Me.codeField
        End Get
        Set
            Me.codeField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaOrderIdentification

    ''' <summary>
    ''' Holds the order references, flattened.
    ''' </summary>
    Private referenceIdentificationField As detallistaOrderIdentificationReferenceIdentification()

    Private referenceDateField As Date

    ''' <summary>
    ''' Gates ReferenceDate.
    ''' </summary>
    Private referenceDateFieldSpecified As Boolean

    ''' <summary>
    ''' One referenceIdentification element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("referenceIdentification")>  _
    Public Property referenceIdentification() As detallistaOrderIdentificationReferenceIdentification()
        Get
            Return Me.referenceIdentificationField
        End Get
        Set
            Me.referenceIdentificationField = value
        End Set
    End Property

    ''' <summary>
    ''' A date-only element written only with ReferenceDateSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
    Public Property ReferenceDate() As Date
        Get
            Return Me.referenceDateField
        End Get
        Set
            Me.referenceDateField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of ReferenceDate.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ReferenceDateSpecified() As Boolean
        Get
            Return Me.referenceDateFieldSpecified
        End Get
        Set
            Me.referenceDateFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaOrderIdentificationReferenceIdentification

    ''' <summary>
    ''' The single member ON is also the default.
    ''' </summary>
    Private typeField As detallistaOrderIdentificationReferenceIdentificationType

    Private valueField As String

    ''' <summary>
    ''' Written as ON; the brackets in the enum only escape the identifier.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property type() As detallistaOrderIdentificationReferenceIdentificationType
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlText puts Value as the element's text content next to the type attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute()>  _
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            ' Inside this setter, value names the implicit setter parameter, which shadows the
            ' property of the same name, so the incoming text is stored.
            Me.valueField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaReferenceIdentification

    Private typeField As detallistaReferenceIdentificationType

    Private valueField As String

    ''' <summary>
    ''' Enum attribute written by member name.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property type() As detallistaReferenceIdentificationType
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property

    ''' <summary>
    ''' Element text content.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute()>  _
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            ' The setter parameter shadows the Value property here too.
            Me.valueField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaDeliveryNote

    ''' <summary>
    ''' Each string becomes its own referenceIdentification element.
    ''' </summary>
    Private referenceIdentificationField As String()

    Private referenceDateField As Date

    ''' <summary>
    ''' Gates ReferenceDate.
    ''' </summary>
    Private referenceDateFieldSpecified As Boolean

    ''' <summary>
    ''' One element per string.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("referenceIdentification")>  _
    Public Property referenceIdentification() As String()
        Get
            Return Me.referenceIdentificationField
        End Get
        Set
            Me.referenceIdentificationField = value
        End Set
    End Property

    ''' <summary>
    ''' Date-only element, written only with ReferenceDateSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
    Public Property ReferenceDate() As Date
        Get
            Return Me.referenceDateField
        End Get
        Set
            Me.referenceDateField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of ReferenceDate.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ReferenceDateSpecified() As Boolean
        Get
            Return Me.referenceDateFieldSpecified
        End Get
        Set
            Me.referenceDateFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaBuyer

    Private glnField As String

    Private contactInformationField As detallistaBuyerContactInformation

    ''' <summary>
    ''' A String as an XmlElement becomes element text, and the element is omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property gln() As String
        Get
            Return Me.glnField
        End Get
        Set
            Me.glnField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property contactInformation() As detallistaBuyerContactInformation
        Get
            Return Me.contactInformationField
        End Get
        Set
            Me.contactInformationField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaBuyerContactInformation

    Private personOrDepartmentNameField As detallistaBuyerContactInformationPersonOrDepartmentName

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property personOrDepartmentName() As detallistaBuyerContactInformationPersonOrDepartmentName
        Get
            Return Me.personOrDepartmentNameField
        End Get
        Set
            Me.personOrDepartmentNameField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaBuyerContactInformationPersonOrDepartmentName

    Private textField As String

    ''' <summary>
    ''' Element text, omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property text() As String
        Get
            Return Me.textField
        End Get
        Set
            Me.textField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaSeller

    Private glnField As String

    Private alternatePartyIdentificationField As detallistaSellerAlternatePartyIdentification

    ''' <summary>
    ''' Element text, omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property gln() As String
        Get
            Return Me.glnField
        End Get
        Set
            Me.glnField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property alternatePartyIdentification() As detallistaSellerAlternatePartyIdentification
        Get
            Return Me.alternatePartyIdentificationField
        End Get
        Set
            Me.alternatePartyIdentificationField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaSellerAlternatePartyIdentification

    Private typeField As detallistaSellerAlternatePartyIdentificationType

    Private valueField As String

    ''' <summary>
    ''' Enum attribute; an unset value writes the first member.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property type() As detallistaSellerAlternatePartyIdentificationType
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property

    ''' <summary>
    ''' Element text.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute()>  _
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            ' The setter parameter shadows the Value property.
            Me.valueField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaShipTo

    Private glnField As String

    Private nameAndAddressField As detallistaShipToNameAndAddress

    ''' <summary>
    ''' Element text.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property gln() As String
        Get
            Return Me.glnField
        End Get
        Set
            Me.glnField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property nameAndAddress() As detallistaShipToNameAndAddress
        Get
            Return Me.nameAndAddressField
        End Get
        Set
            Me.nameAndAddressField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaShipToNameAndAddress

    ''' <summary>
    ''' Each name field is an array, so every entry repeats as its own element.
    ''' </summary>
    Private nameField As String()

    Private streetAddressOneField As String()

    Private cityField As String()

    Private postalCodeField As String()

    ''' <summary>
    ''' One name element per string.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("name")>  _
    Public Property name() As String()
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property

    ''' <summary>
    ''' One streetAddressOne element per string.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("streetAddressOne")>  _
    Public Property streetAddressOne() As String()
        Get
            Return Me.streetAddressOneField
        End Get
        Set
            Me.streetAddressOneField = value
        End Set
    End Property

    ''' <summary>
    ''' One city element per string.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("city")>  _
    Public Property city() As String()
        Get
            Return Me.cityField
        End Get
        Set
            Me.cityField = value
        End Set
    End Property

    ''' <summary>
    ''' One postalCode element per string.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("postalCode")>  _
    Public Property postalCode() As String()
        Get
            Return Me.postalCodeField
        End Get
        Set
            Me.postalCodeField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaInvoiceCreator

    Private glnField As String

    Private alternatePartyIdentificationField As detallistaInvoiceCreatorAlternatePartyIdentification

    Private nameAndAddressField As detallistaInvoiceCreatorNameAndAddress

    ''' <summary>
    ''' Element text.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property gln() As String
        Get
            Return Me.glnField
        End Get
        Set
            Me.glnField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property alternatePartyIdentification() As detallistaInvoiceCreatorAlternatePartyIdentification
        Get
            Return Me.alternatePartyIdentificationField
        End Get
        Set
            Me.alternatePartyIdentificationField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property nameAndAddress() As detallistaInvoiceCreatorNameAndAddress
        Get
            Return Me.nameAndAddressField
        End Get
        Set
            Me.nameAndAddressField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaInvoiceCreatorAlternatePartyIdentification

    ''' <summary>
    ''' This identification carries only a type attribute, with no text value.
    ''' </summary>
    Private typeField As detallistaInvoiceCreatorAlternatePartyIdentificationType

    ''' <summary>
    ''' Enum attribute; it defaults to VA.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property type() As detallistaInvoiceCreatorAlternatePartyIdentificationType
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaInvoiceCreatorNameAndAddress

    ''' <summary>
    ''' Single strings here, unlike the array fields of the ship-to address.
    ''' </summary>
    Private nameField As String

    Private streetAddressOneField As String

    Private cityField As String

    Private postalCodeField As String

    ''' <summary>
    ''' Element text.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property

    ''' <summary>
    ''' Element text.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property streetAddressOne() As String
        Get
            Return Me.streetAddressOneField
        End Get
        Set
            Me.streetAddressOneField = value
        End Set
    End Property

    ''' <summary>
    ''' Element text.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property city() As String
        Get
            Return Me.cityField
        End Get
        Set
            Me.cityField = value
        End Set
    End Property

    ''' <summary>
    ''' Element text.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property postalCode() As String
        Get
            Return Me.postalCodeField
        End Get
        Set
            Me.postalCodeField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaCustoms

    Private glnField As String

    ''' <summary>
    ''' Element text.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property gln() As String
        Get
            Return Me.glnField
        End Get
        Set
            Me.glnField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaCurrency

    ''' <summary>
    ''' Currency functions are enum values written as repeated element text.
    ''' </summary>
    Private currencyFunctionField As detallistaCurrencyCurrencyFunction()

    ''' <summary>
    ''' A Decimal element with no flag, written even as 0.
    ''' </summary>
    Private rateOfChangeField As Decimal

    Private currencyISOCodeField As detallistaCurrencyCurrencyISOCode

    ''' <summary>
    ''' One currencyFunction element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("currencyFunction")>  _
    Public Property currencyFunction() As detallistaCurrencyCurrencyFunction()
        Get
            Return Me.currencyFunctionField
        End Get
        Set
            Me.currencyFunctionField = value
        End Set
    End Property

    ''' <summary>
    ''' Element written on every currency entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property rateOfChange() As Decimal
        Get
            Return Me.rateOfChangeField
        End Get
        Set
            Me.rateOfChangeField = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to MXN.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property currencyISOCode() As detallistaCurrencyCurrencyISOCode
        Get
            Return Me.currencyISOCodeField
        End Get
        Set
            Me.currencyISOCodeField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaPaymentTerms

    Private netPaymentField As detallistaPaymentTermsNetPayment

    Private discountPaymentField As detallistaPaymentTermsDiscountPayment

    Private paymentTermsEventField As detallistaPaymentTermsPaymentTermsEvent

    ''' <summary>
    ''' Gates paymentTermsEvent.
    ''' </summary>
    Private paymentTermsEventFieldSpecified As Boolean

    Private paymentTermsRelationTimeField As detallistaPaymentTermsPaymentTermsRelationTime

    ''' <summary>
    ''' Gates PaymentTermsRelationTime.
    ''' </summary>
    Private paymentTermsRelationTimeFieldSpecified As Boolean

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property netPayment() As detallistaPaymentTermsNetPayment
        Get
            Return Me.netPaymentField
        End Get
        Set
            Me.netPaymentField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property discountPayment() As detallistaPaymentTermsDiscountPayment
        Get
            Return Me.discountPaymentField
        End Get
        Set
            Me.discountPaymentField = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with paymentTermsEventSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property paymentTermsEvent() As detallistaPaymentTermsPaymentTermsEvent
        Get
            Return Me.paymentTermsEventField
        End Get
        Set
            Me.paymentTermsEventField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of paymentTermsEvent.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property paymentTermsEventSpecified() As Boolean
        Get
            Return Me.paymentTermsEventFieldSpecified
        End Get
        Set
            Me.paymentTermsEventFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with PaymentTermsRelationTimeSpecified True; its only member is
    ''' REFERENCE_AFTER.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property PaymentTermsRelationTime() As detallistaPaymentTermsPaymentTermsRelationTime
        Get
            Return Me.paymentTermsRelationTimeField
        End Get
        Set
            Me.paymentTermsRelationTimeField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of PaymentTermsRelationTime.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PaymentTermsRelationTimeSpecified() As Boolean
        Get
            Return Me.paymentTermsRelationTimeFieldSpecified
        End Get
        Set
            Me.paymentTermsRelationTimeFieldSpecified = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaPaymentTermsNetPayment

    Private paymentTimePeriodField As detallistaPaymentTermsNetPaymentPaymentTimePeriod

    Private netPaymentTermsTypeField As detallistaPaymentTermsNetPaymentNetPaymentTermsType

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property paymentTimePeriod() As detallistaPaymentTermsNetPaymentPaymentTimePeriod
        Get
            Return Me.paymentTimePeriodField
        End Get
        Set
            Me.paymentTimePeriodField = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to BASIC_NET.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property netPaymentTermsType() As detallistaPaymentTermsNetPaymentNetPaymentTermsType
        Get
            Return Me.netPaymentTermsTypeField
        End Get
        Set
            Me.netPaymentTermsTypeField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaPaymentTermsNetPaymentPaymentTimePeriod

    Private timePeriodDueField As detallistaPaymentTermsNetPaymentPaymentTimePeriodTimePeriodDue

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property timePeriodDue() As detallistaPaymentTermsNetPaymentPaymentTimePeriodTimePeriodDue
        Get
            Return Me.timePeriodDueField
        End Get
        Set
            Me.timePeriodDueField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaPaymentTermsNetPaymentPaymentTimePeriodTimePeriodDue

    Private valueField As String

    Private timePeriodField As detallistaPaymentTermsNetPaymentPaymentTimePeriodTimePeriodDueTimePeriod

    ''' <summary>
    ''' Written as a child element named value, not as text content.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property value() As String
        Get
            Return Me.valueField
        End Get
        Set
            ' The implicit setter parameter shadows the property named value, so this stores the
            ' incoming text.
            Me.valueField = value
        End Set
    End Property

    ''' <summary>
    ''' Its only member is DAYS, so the attribute can hold nothing else.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property timePeriod() As detallistaPaymentTermsNetPaymentPaymentTimePeriodTimePeriodDueTimePeriod
        Get
            Return Me.timePeriodField
        End Get
        Set
            Me.timePeriodField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaPaymentTermsDiscountPayment

    Private percentageField As String

    Private discountTypeField As detallistaPaymentTermsDiscountPaymentDiscountType

    ''' <summary>
    ''' Percentage kept as a string element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property percentage() As String
        Get
            Return Me.percentageField
        End Get
        Set
            Me.percentageField = value
        End Set
    End Property

    ''' <summary>
    ''' Its only member is the default.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property discountType() As detallistaPaymentTermsDiscountPaymentDiscountType
        Get
            Return Me.discountTypeField
        End Get
        Set
            Me.discountTypeField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaShipmentDetail
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaAllowanceCharge

    Private specialServicesTypeField As detallistaAllowanceChargeSpecialServicesType

    ''' <summary>
    ''' Gates specialServicesType.
    ''' </summary>
    Private specialServicesTypeFieldSpecified As Boolean

    Private monetaryAmountOrPercentageField As detallistaAllowanceChargeMonetaryAmountOrPercentage

    Private allowanceChargeTypeField As detallistaAllowanceChargeAllowanceChargeType

    Private settlementTypeField As detallistaAllowanceChargeSettlementType

    Private sequenceNumberField As String

    ''' <summary>
    ''' An enum as element text, written only with specialServicesTypeSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property specialServicesType() As detallistaAllowanceChargeSpecialServicesType
        Get
            Return Me.specialServicesTypeField
        End Get
        Set
            Me.specialServicesTypeField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of specialServicesType.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property specialServicesTypeSpecified() As Boolean
        Get
            Return Me.specialServicesTypeFieldSpecified
        End Get
        Set
            Me.specialServicesTypeFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property monetaryAmountOrPercentage() As detallistaAllowanceChargeMonetaryAmountOrPercentage
        Get
            Return Me.monetaryAmountOrPercentageField
        End Get
        Set
            Me.monetaryAmountOrPercentageField = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to ALLOWANCE_GLOBAL.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property allowanceChargeType() As detallistaAllowanceChargeAllowanceChargeType
        Get
            Return Me.allowanceChargeTypeField
        End Get
        Set
            Me.allowanceChargeTypeField = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to BILL_BACK.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property settlementType() As detallistaAllowanceChargeSettlementType
        Get
            Return Me.settlementTypeField
        End Get
        Set
            Me.settlementTypeField = value
        End Set
    End Property

    ''' <summary>
    ''' Optional text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property sequenceNumber() As String
        Get
            Return Me.sequenceNumberField
        End Get
        Set
            Me.sequenceNumberField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaAllowanceChargeMonetaryAmountOrPercentage

    Private rateField As detallistaAllowanceChargeMonetaryAmountOrPercentageRate

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property rate() As detallistaAllowanceChargeMonetaryAmountOrPercentageRate
        Get
            Return Me.rateField
        End Get
        Set
            Me.rateField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaAllowanceChargeMonetaryAmountOrPercentageRate

    Private percentageField As Decimal

    Private baseField As detallistaAllowanceChargeMonetaryAmountOrPercentageRateBase

    ''' <summary>
    ''' A Decimal element written even as 0.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property percentage() As Decimal
        Get
            Return Me.percentageField
        End Get
        Set
            Me.percentageField = value
        End Set
    End Property

    ''' <summary>
    ''' Its only member is INVOICE_VALUE.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property base() As detallistaAllowanceChargeMonetaryAmountOrPercentageRateBase
        Get
            Return Me.baseField
        End Get
        Set
            Me.baseField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaLineItem

    ''' <summary>
    ''' Every member of a line item is optional and skipped when Nothing.
    ''' </summary>
    Private tradeItemIdentificationField As detallistaLineItemTradeItemIdentification

    Private alternateTradeItemIdentificationField As detallistaLineItemAlternateTradeItemIdentification()

    Private tradeItemDescriptionInformationField As detallistaLineItemTradeItemDescriptionInformation

    Private invoicedQuantityField As detallistaLineItemInvoicedQuantity

    Private aditionalQuantityField As detallistaLineItemAditionalQuantity()

    Private grossPriceField As detallistaLineItemGrossPrice

    Private netPriceField As detallistaLineItemNetPrice

    Private additionalInformationField As detallistaLineItemAdditionalInformation

    Private customsField As detallistaLineItemCustoms()

    Private logisticUnitsField As detallistaLineItemLogisticUnits

    Private palletInformationField As detallistaLineItemPalletInformation

    Private extendedAttributesField As detallistaLineItemLotNumber()

    Private allowanceChargeField As detallistaLineItemAllowanceCharge()

    Private tradeItemTaxInformationField As detallistaLineItemTradeItemTaxInformation()

    Private totalLineAmountField As detallistaLineItemTotalLineAmount

    Private typeField As String

    Private numberField As String

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property tradeItemIdentification() As detallistaLineItemTradeItemIdentification
        Get
            Return Me.tradeItemIdentificationField
        End Get
        Set
            Me.tradeItemIdentificationField = value
        End Set
    End Property

    ''' <summary>
    ''' One element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("alternateTradeItemIdentification")>  _
    Public Property alternateTradeItemIdentification() As detallistaLineItemAlternateTradeItemIdentification()
        Get
            Return Me.alternateTradeItemIdentificationField
        End Get
        Set
            Me.alternateTradeItemIdentificationField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property tradeItemDescriptionInformation() As detallistaLineItemTradeItemDescriptionInformation
        Get
            Return Me.tradeItemDescriptionInformationField
        End Get
        Set
            Me.tradeItemDescriptionInformationField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property invoicedQuantity() As detallistaLineItemInvoicedQuantity
        Get
            Return Me.invoicedQuantityField
        End Get
        Set
            Me.invoicedQuantityField = value
        End Set
    End Property

    ''' <summary>
    ''' One aditionalQuantity element per entry, spelled as the property.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("aditionalQuantity")>  _
    Public Property aditionalQuantity() As detallistaLineItemAditionalQuantity()
        Get
            Return Me.aditionalQuantityField
        End Get
        Set
            Me.aditionalQuantityField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property grossPrice() As detallistaLineItemGrossPrice
        Get
            Return Me.grossPriceField
        End Get
        Set
            Me.grossPriceField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property netPrice() As detallistaLineItemNetPrice
        Get
            Return Me.netPriceField
        End Get
        Set
            Me.netPriceField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property AdditionalInformation() As detallistaLineItemAdditionalInformation
        Get
            Return Me.additionalInformationField
        End Get
        Set
            Me.additionalInformationField = value
        End Set
    End Property

    ''' <summary>
    ''' One Customs element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Customs")>  _
    Public Property Customs() As detallistaLineItemCustoms()
        Get
            Return Me.customsField
        End Get
        Set
            Me.customsField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property LogisticUnits() As detallistaLineItemLogisticUnits
        Get
            Return Me.logisticUnitsField
        End Get
        Set
            Me.logisticUnitsField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property palletInformation() As detallistaLineItemPalletInformation
        Get
            Return Me.palletInformationField
        End Get
        Set
            Me.palletInformationField = value
        End Set
    End Property

    ''' <summary>
    ''' Wrapper named extendedAttributes holding lotNumber items.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("lotNumber", IsNullable:=false)>  _
    Public Property extendedAttributes() As detallistaLineItemLotNumber()
        Get
            Return Me.extendedAttributesField
        End Get
        Set
            Me.extendedAttributesField = value
        End Set
    End Property

    ''' <summary>
    ''' One allowanceCharge element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("allowanceCharge")>  _
    Public Property allowanceCharge() As detallistaLineItemAllowanceCharge()
        Get
            Return Me.allowanceChargeField
        End Get
        Set
            Me.allowanceChargeField = value
        End Set
    End Property

    ''' <summary>
    ''' One element per entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("tradeItemTaxInformation")>  _
    Public Property tradeItemTaxInformation() As detallistaLineItemTradeItemTaxInformation()
        Get
            Return Me.tradeItemTaxInformationField
        End Get
        Set
            Me.tradeItemTaxInformationField = value
        End Set
    End Property

    ''' <summary>
    ''' Child element, skipped when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property totalLineAmount() As detallistaLineItemTotalLineAmount
        Get
            Return Me.totalLineAmountField
        End Get
        Set
            Me.totalLineAmountField = value
        End Set
    End Property

    ''' <summary>
    ''' Text attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property type() As String
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property

    ''' <summary>
    ''' Line number kept as text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property number() As String
        Get
            Return Me.numberField
        End Get
        Set
            Me.numberField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaLineItemTradeItemIdentification
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaLineItemAlternateTradeItemIdentification
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaLineItemTradeItemDescriptionInformation
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaLineItemInvoicedQuantity
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaLineItemAditionalQuantity
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaLineItemGrossPrice
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaLineItemNetPrice
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaLineItemAdditionalInformation
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaLineItemCustoms
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaLineItemLogisticUnits
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaLineItemPalletInformation
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaLineItemLotNumber
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaLineItemAllowanceCharge
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaLineItemTradeItemTaxInformation
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaLineItemTotalLineAmount
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaTotalAmount

    Private amountField As Decimal

    ''' <summary>
    ''' A Decimal element with no flag, written even as 0.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Amount() As Decimal
        Get
            Return Me.amountField
        End Get
        Set
            Me.amountField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Partial Public Class detallistaTotalAllowanceCharge

    Private specialServicesTypeField As detallistaTotalAllowanceChargeSpecialServicesType

    ''' <summary>
    ''' Gates specialServicesType.
    ''' </summary>
    Private specialServicesTypeFieldSpecified As Boolean

    Private amountField As Decimal

    ''' <summary>
    ''' Gates Amount.
    ''' </summary>
    Private amountFieldSpecified As Boolean

    Private allowanceOrChargeTypeField As detallistaTotalAllowanceChargeAllowanceOrChargeType

    ''' <summary>
    ''' Enum element text, written only with its flag True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property specialServicesType() As detallistaTotalAllowanceChargeSpecialServicesType
        Get
            Return Me.specialServicesTypeField
        End Get
        Set
            Me.specialServicesTypeField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of specialServicesType.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property specialServicesTypeSpecified() As Boolean
        Get
            Return Me.specialServicesTypeFieldSpecified
        End Get
        Set
            Me.specialServicesTypeFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Written only with AmountSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute()>  _
    Public Property Amount() As Decimal
        Get
            Return Me.amountField
        End Get
        Set
            Me.amountField = value
        End Set
    End Property

    ''' <summary>
    ''' Companion flag of Amount.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AmountSpecified() As Boolean
        Get
            Return Me.amountFieldSpecified
        End Get
        Set
            Me.amountFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to ALLOWANCE.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property allowanceOrChargeType() As detallistaTotalAllowanceChargeAllowanceOrChargeType
        Get
            Return Me.allowanceOrChargeTypeField
        End Get
        Set
            Me.allowanceOrChargeTypeField = value
        End Set
    End Property
End Class

''' <summary>
''' Member names are the XML text, and ORIGINAL is the default.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaDocumentStatus

    ''' <summary>
    ''' Default document status.
    ''' </summary>
    ORIGINAL

    COPY

    REEMPLAZA

    DELETE
End Enum

''' <summary>
''' Members with underscores are written exactly as named.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaRequestForPaymentIdentificationEntityType

    ''' <summary>
    ''' Default entity type.
    ''' </summary>
    INVOICE

    DEBIT_NOTE

    CREDIT_NOTE

    LEASE_RECEIPT

    HONORARY_RECEIPT

    PARTIAL_INVOICE

    TRANSPORT_DOCUMENT

    AUTO_INVOICE
End Enum

''' <summary>
''' Four codes written by name.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaSpecialInstructionCode

    ''' <summary>
    ''' Default member.
    ''' </summary>
    AAB

    DUT

    PUR

    ZZZ
End Enum

''' <summary>
''' ON needs brackets as a VB keyword; the text written is ON.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaOrderIdentificationReferenceIdentificationType

    [ON]
End Enum

''' <summary>
''' ON again needs brackets; the other members are written as named.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaReferenceIdentificationType

    [ON]

    ATZ

    AWR

    DQ

    IV
End Enum

''' <summary>
''' Two members.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaSellerAlternatePartyIdentificationType

    ''' <summary>
    ''' Default member.
    ''' </summary>
    SELLER_ASSIGNED_IDENTIFIER_FOR_A_PARTY

    IEPS_REFERENCE
End Enum

''' <summary>
''' Three members.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaInvoiceCreatorAlternatePartyIdentificationType

    ''' <summary>
    ''' Default member.
    ''' </summary>
    VA

    IA

    IEPS_REFERENCE
End Enum

''' <summary>
''' Three currency codes written by name.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaCurrencyCurrencyISOCode

    ''' <summary>
    ''' Default member.
    ''' </summary>
    MXN

    XEU

    USD
End Enum

''' <summary>
''' Three function names.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaCurrencyCurrencyFunction

    ''' <summary>
    ''' Default member.
    ''' </summary>
    BILLING_CURRENCY

    PRICE_CURRENCY

    PAYMENT_CURRENCY
End Enum

''' <summary>
''' Two members.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaPaymentTermsPaymentTermsEvent

    ''' <summary>
    ''' Default member.
    ''' </summary>
    DATE_OF_INVOICE

    EFFECTIVE_DATE
End Enum

''' <summary>
''' Single member.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaPaymentTermsPaymentTermsRelationTime

    ''' <summary>
    ''' The only possible value.
    ''' </summary>
    REFERENCE_AFTER
End Enum

''' <summary>
''' Three members.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaPaymentTermsNetPaymentNetPaymentTermsType

    ''' <summary>
    ''' Default member.
    ''' </summary>
    BASIC_NET

    END_OF_MONTH

    BASIC_DISCOUNT_OFFERED
End Enum

''' <summary>
''' Single member.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaPaymentTermsNetPaymentPaymentTimePeriodTimePeriodDueTimePeriod

    ''' <summary>
    ''' The only possible value.
    ''' </summary>
    DAYS
End Enum

''' <summary>
''' Single member.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaPaymentTermsDiscountPaymentDiscountType

    ''' <summary>
    ''' The only possible value.
    ''' </summary>
    ALLOWANCE_BY_PAYMENT_ON_TIME
End Enum

''' <summary>
''' Two members.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaAllowanceChargeAllowanceChargeType

    ''' <summary>
    ''' Default member.
    ''' </summary>
    ALLOWANCE_GLOBAL

    CHARGE_GLOBAL
End Enum

''' <summary>
''' Two members.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaAllowanceChargeSettlementType

    ''' <summary>
    ''' Default member.
    ''' </summary>
    BILL_BACK

    OFF_INVOICE
End Enum

''' <summary>
''' Twenty-nine codes, listed in the same order as
''' detallistaTotalAllowanceChargeSpecialServicesType, so a numeric conversion between the two enums
''' keeps the code: QD is 28 in both.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaAllowanceChargeSpecialServicesType

    ''' <summary>
    ''' Position 0, the default.
    ''' </summary>
    AA

    AJ

    ADO

    ADT

    ADS

    ABZ

    DA

    EAA

    EAB

    PI

    TAE

    SAB

    RAA

    PAD

    FG

    FA

    TD

    TS

    TX

    ZZZ

    VAB

    UM

    DI

    CAC

    COD

    FC

    FI

    HD

    ''' <summary>
    ''' Value 28, the last member.
    ''' </summary>
    QD
End Enum

''' <summary>
''' Single member.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaAllowanceChargeMonetaryAmountOrPercentageRateBase

    ''' <summary>
    ''' The only possible value.
    ''' </summary>
    INVOICE_VALUE
End Enum

''' <summary>
''' Two members.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaTotalAllowanceChargeAllowanceOrChargeType

    ''' <summary>
    ''' Default member.
    ''' </summary>
    ALLOWANCE

    CHARGE
End Enum

''' <summary>
''' Same 29 codes as the line-item enum, declared as a separate type.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Enum detallistaTotalAllowanceChargeSpecialServicesType

    ''' <summary>
    ''' Position 0, the default.
    ''' </summary>
    AA

    AJ

    ADO

    ADT

    ADS

    ABZ

    DA

    EAA

    EAB

    PI

    TAE

    SAB

    RAA

    PAD

    FG

    FA

    TD

    TS

    TX

    ZZZ

    VAB

    UM

    DI

    CAC

    COD

    FC

    FI

    HD

    ''' <summary>
    ''' Value 28, matching QD in the other special-services enum.
    ''' </summary>
    QD
End Enum

