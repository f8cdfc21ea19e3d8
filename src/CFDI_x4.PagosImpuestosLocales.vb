' Builds the version 2.0 payments complement and the local-taxes complement for an invoice held by
' this partial class. Tax lines go into shared lists for each related document and then for each
' payment. Call AgregaPagoImpuestoDR before AgregaPagoImpuestoDoctoRelacionado, and the
' payment-level tax methods before AgregaPago, because each of those two calls copies the pending
' lists into the object it adds and then clears them. Local tax entries collect in cImpLoc. Each
' complement is serialized to a temp file with XmlSerializer, reloaded as an XmlDocument, stripped
' of its prefix declaration and returned as elements for the invoice's complement node.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Text
Imports System.Web.UI
Imports System.Security.Cryptography.X509Certificates
Imports iTextSharp.text
Imports itextsharp
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports ThoughtWorks.QRCode.Codec.Util
Imports System.Xml.Linq

Partial Public Class CFDI_x4

    '13/04/2018

    Public Sub AgregaPagoImpuestoDR(ByVal Tipo As String,
                                    ByVal ImpuestoDR As String,
                                    ByVal BaseDR As String,
                                    ByVal ImporteDR As String,
                                    ByVal TasaOCuotaDR As Double,
                                    ByVal TipoFactorDR As String)
        ' Tipo must be exactly "Traslado" or "Retencion" (the comparison is case-sensitive); any
        ' other value adds nothing. For an "Exento" factor the amount becomes "0" and both
        ' Specified flags are False, so XmlSerializer leaves the amount and the rate out of the
        ' output. The rate has 6 decimals, so 0.16 becomes "0.160000".
        If Tipo = "Traslado" Then
            PagosImpuestosDRTrasladoDR.Add(New PagosPagoDoctoRelacionadoImpuestosDRTrasladoDR() With {
                                           .BaseDR = BaseDR,
                                           .ImporteDR = If(TipoFactorDR = "Exento", "0", ImporteDR),
                                           .ImporteDRSpecified = IIf(TipoFactorDR = "Exento", False, True),
                                           .ImpuestoDR = ImpuestoDR,
                                           .TipoFactorDR = TipoFactorDR,
                                           .TasaOCuotaDR = FormatNumber(TasaOCuotaDR, 6),
                                           .TasaOCuotaDRSpecified = IIf(TipoFactorDR = "Exento", False, True)
            })
            ' The list is the accumulator and the array is what gets serialized, so the array is
            ' rebuilt after every add to hold the whole list.
            PagosImpuestosDR.TrasladosDR = PagosImpuestosDRTrasladoDR.ToArray
        ElseIf Tipo = "Retencion" Then
            ' Withholdings have no exempt handling: amount and rate are always written.
            PagosImpuestosDRRetencionDR.Add(New PagosPagoDoctoRelacionadoImpuestosDRRetencionDR() With {
                                           .BaseDR = BaseDR,
                                           .ImporteDR = ImporteDR,
                                           .ImpuestoDR = ImpuestoDR,
                                           .TipoFactorDR = TipoFactorDR,
                                           .TasaOCuotaDR = FormatNumber(TasaOCuotaDR, 6)
                                           })
            PagosImpuestosDR.RetencionesDR = PagosImpuestosDRRetencionDR.ToArray
        End If
    End Sub
    ''' <summary>
    ''' Adds one related document to the pending list and attaches whatever document-level taxes
    ''' AgregaPagoImpuestoDR has added since the last call.
    ''' </summary>
    Public Sub AgregaPagoImpuestoDoctoRelacionado(ByVal IdDocumento As String,
                                                  ByVal Serie As String,
                                                  ByVal Folio As String,
                                                  ByVal MonedaDR As String,
                                                  ByVal EquivalenciaDR As Double,
                                                  ByVal NumParcialidad As String,
                                                  ByVal ImpSaldoAnt As String,
                                                  ByVal ImpPagado As String,
                                                  ByVal ImpSaldoInsoluto As String,
                                                  ByVal ObjetoImpDR As String)

        Try

            'Revisión para reinicio de impuestos de docto. relacionado
            If PagosImpuestosDR.TrasladosDR Is Nothing And PagosImpuestosDR.RetencionesDR Is Nothing Then
                ' With no transfers and no withholdings, the document gets Nothing instead of an
                ' empty taxes object, so no empty taxes element is serialized.
                PagosImpuestosDR = Nothing
            End If

            'Correcciones a importes de documento relacionado
            ImpSaldoAnt = FormatNumber(ImpSaldoAnt, 2)
            ' FormatNumber converts each string to a number first, so a non-numeric value throws,
            ' and the catch block skips adding the document.
            ImpPagado = FormatNumber(ImpPagado, 2)
            ImpSaldoInsoluto = FormatNumber(ImpSaldoInsoluto, 2)

            ' An equivalence of exactly 1 is written as "1". Any other value keeps 6 decimals,
            ' e.g. 0.054321 gives "0.054321". The equivalence is always marked as specified.
            PagosImpuestosDoctoRelacionado.Add(New PagosPagoDoctoRelacionado() With {
                                               .IdDocumento = IdDocumento,
                                               .Serie = Serie,
                                               .Folio = Folio,
                                               .MonedaDR = MonedaDR,
                                               .EquivalenciaDR = IIf(EquivalenciaDR <> 1,
                                                                     FormatNumber(EquivalenciaDR, 6),
                                                                     FormatNumber(EquivalenciaDR, 0)),
                                               .EquivalenciaDRSpecified = True,
                                               .NumParcialidad = NumParcialidad,
                                               .ImpSaldoAnt = ImpSaldoAnt,
                                               .ImpPagado = ImpPagado,
                                               .ImpSaldoInsoluto = ImpSaldoInsoluto,
                                               .ImpuestosDR = PagosImpuestosDR,
                                               .ObjetoImpDR = ObjetoImpDR})

            'Inicializa objeto ImpuestosDR para el siguiente documento relacionado
            PagosImpuestosDR = New PagosPagoDoctoRelacionadoImpuestosDR()
            ' A new taxes object is created rather than cleared because the document just added
            ' still references the old one. The lists are cleared so the next document starts
            ' empty.
            PagosImpuestosDRTrasladoDR.Clear()
            PagosImpuestosDRRetencionDR.Clear()

        Catch ex As Exception
            ' If the failure came after the taxes object was set to Nothing, an empty instance is
            ' restored so later AgregaPagoImpuestoDR calls do not hit a null reference. The DR
            ' lists are not cleared on this path, so their entries carry over to the next attempt.
            If PagosImpuestosDR Is Nothing Then PagosImpuestosDR = New PagosPagoDoctoRelacionadoImpuestosDR()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a payment-level withholding. ImporteP is stored exactly as passed, with no formatting.
    ''' </summary>
    Public Sub AgregaPagoImpuestoRetencionP(ByVal ImpuestoP As String,
                                            ByVal ImporteP As String)

        PagosImpuestosRetencionesP.Add(New PagosPagoImpuestosPRetencionP() With {
                                           .ImpuestoP = ImpuestoP,
                                           .ImporteP = ImporteP
                                       })
        PagosImpuestosP.RetencionesP = PagosImpuestosRetencionesP.ToArray
    End Sub

    Public Sub AgregaPagoImpuestoTrasladoP(ByVal ImpuestoP As String,
                                           ByVal BaseP As Double,
                                           ByVal ImporteP As String,
                                           ByVal TasaOCuotaP As Double,
                                           ByVal TipoFactorP As String)

        ' Exempt transfers are handled as at the document level: amount "0", and the amount and
        ' rate are left out. The base and rate have 6 decimals, e.g. 1000 gives "1000.000000" or,
        ' with grouping, "1,000.000000".
        PagosImpuestosTrasladosP.Add(New PagosPagoImpuestosPTrasladoP() With {
                                            .ImpuestoP = ImpuestoP,
                                            .BaseP = FormatNumber(BaseP, 6),
                                            .ImporteP = If(TipoFactorP = "Exento", "0", ImporteP),
                                            .ImportePSpecified = IIf(TipoFactorP = "Exento", False, True),
                                            .TipoFactorP = TipoFactorP,
                                            .TasaOCuotaP = FormatNumber(TasaOCuotaP, 6),
                                            .TasaOCuotaPSpecified = IIf(TipoFactorP = "Exento", False, True)
        })
        PagosImpuestosP.TrasladosP = PagosImpuestosTrasladosP.ToArray
    End Sub

    ''' <summary>
    ''' Closes the current payment. It takes the pending related documents and payment-level taxes,
    ''' appends a payment to Me.Pagos, rebuilds the whole complement, and resets every pending list
    ''' for the next payment.
    ''' </summary>
    Public Sub AgregaPago(ByVal FechaPago As Date,
                          ByVal FormaDePagoP As String,
                          ByVal MonedaP As String,
                          ByVal TipoCambioP As Double,
                          ByVal Monto As Double,
                          ByVal NumOperacion As String,
                          ByVal RfcEmisorCtaOrd As String,
                          ByVal CtaOrdenante As String,
                          ByVal RfcEmisorCtaBen As String,
                          ByVal CtaBeneficiario As String,
                          Optional ByVal NomBancoOrdExt As String = "",
                          Optional ByVal TipoCadPago As String = "",
                          Optional ByVal CertPago As String = "",
                          Optional ByVal CadPago As String = "",
                          Optional ByVal SelloPago As String = "")
        Try
            'Revisión para reinicio de impuestos
            If PagosImpuestosP.RetencionesP Is Nothing And
                PagosImpuestosP.TrasladosP Is Nothing Then
                ' With no payment-level taxes, ImpuestosP is Nothing, so the payment gets no taxes
                ' element.
                PagosImpuestosP = Nothing
            End If

            Dim _PagosImpuestosDoctoRelacionado As PagosPagoDoctoRelacionado()
            ' An empty list becomes Nothing rather than an empty array, so no related-document
            ' element is written.
            If PagosImpuestosDoctoRelacionado.Count = 0 Then
                _PagosImpuestosDoctoRelacionado = Nothing
            Else
                _PagosImpuestosDoctoRelacionado = PagosImpuestosDoctoRelacionado.ToArray
            End If
            ' For MXN the exchange rate is always "1", whatever TipoCambioP says. Otherwise it has
            ' 4 decimals, e.g. 17.12345 gives "17.1235". Monto has 2 decimals. TipoCadPago is
            ' marked specified only when it is non-empty.
            Me.Pagos.Add(New PagosPago() With {
                         .FechaPago = FechaPago,
                         .FormaDePagoP = FormaDePagoP,
                         .MonedaP = MonedaP,
                         .TipoCambioP = IIf(MonedaP = "MXN",
                                            FormatNumber(1, 0),
                                            FormatNumber(TipoCambioP, 4)),
                         .TipoCambioPSpecified = True,
                         .Monto = FormatNumber(Monto, 2),
                         .NumOperacion = NumOperacion,
                         .RfcEmisorCtaOrd = RfcEmisorCtaOrd,
                         .NomBancoOrdExt = NomBancoOrdExt,
                         .CtaOrdenante = CtaOrdenante,
                         .RfcEmisorCtaBen = RfcEmisorCtaBen,
                         .CtaBeneficiario = CtaBeneficiario,
                         .TipoCadPago = TipoCadPago,
                         .TipoCadPagoSpecified = IIf(TipoCadPago <> "",
                                                     True,
                                                     False),
                         .CertPago = CertPago,
                         .CadPago = CadPago,
                         .SelloPago = SelloPago,
                         .ImpuestosP = PagosImpuestosP,
                         .DoctoRelacionado = _PagosImpuestosDoctoRelacionado})
            ' The complement is rebuilt from every payment added so far. Totales takes PagosTotal
            ' as it is at this call, so PagosTotal must be set before the last AgregaPago.
            cPagos = New Pagos()
            cPagos.Version = "2.0"
            cPagos.Pago = Me.Pagos.ToArray
            cPagos.Totales = PagosTotal

            ' The DR lists are cleared here as well, so tax lines added without a closing
            ' AgregaPagoImpuestoDoctoRelacionado do not leak into the next payment.
            PagosImpuestosDRTrasladoDR.Clear()
            PagosImpuestosDRRetencionDR.Clear()
            PagosImpuestosDoctoRelacionado.Clear()
            PagosImpuestosTrasladosP.Clear()
            PagosImpuestosRetencionesP.Clear()

            ' A new object is used because the payment just added keeps a reference to the
            ' previous ImpuestosP.
            PagosImpuestosP = New PagosPagoImpuestosP()

        Catch ex As Exception
            ' Restores an empty ImpuestosP if the failure came after it was set to Nothing. The
            ' pending lists stay as they were.
            If PagosImpuestosP Is Nothing Then PagosImpuestosP = New PagosPagoImpuestosP()
        End Try
    End Sub

    Public Sub AgregaCadenaYSelloDePago(ByVal CadPago As String,
                                        ByVal CadPago2 As String,
                                        ByVal CadPago3 As String,
                                        ByVal SelloPago As String,
                                        ByVal SelloPago2 As String,
                                        ByVal SelloPago3 As String)
        ' Each call replaces the stored chain and seal with the three pieces joined in order, with
        ' no separator.
        _CadPago = CadPago + CadPago2 + CadPago3
        _SelloPago = SelloPago + SelloPago2 + SelloPago3
    End Sub
    Private Sub AgregaSchemaLocationComplementoPago(ByVal cfdi As String)
        ' Edits the XML file at path cfdi in place. The first root attribute whose local name is
        ' schemaLocation, in any namespace, gets a space and the payments namespace/schema pair
        ' appended. If there is no such attribute, FirstOrDefault returns Nothing and SetValue
        ' throws. Calling twice appends the pair twice.
        Dim doc As XDocument = XDocument.Load(cfdi)
        Dim schemaLocationAttribute As XAttribute =
doc.Root.Attributes().FirstOrDefault(Function(x) x.Name.LocalName.Equals("schemaLocation"))
        Dim _SchemaLocation As String = "http://www.sat.gob.mx/Pagos20 http://www.sat.gob.mx/sitio_internet/cfd/Pagos/Pagos20.xsd"
        schemaLocationAttribute.SetValue(schemaLocationAttribute.Value & " " & _SchemaLocation)
        doc.Save(cfdi)
    End Sub
    ''' <summary>
    ''' Returns an untyped array of elements: the Pagos root from cPagos, then the legends node when
    ''' mTieneLeyenda is True.
    ''' </summary>
    Private Function AgregaNodoComplementoPago()
        Dim _xmldoc As XmlDocument = New XmlDocument
        Try
            Dim _SerialComplemento As String = SerializarComplementoPago(cPagos)
            _xmldoc.Load(_SerialComplemento)
            If System.IO.File.Exists(_SerialComplemento) Then System.IO.File.Delete(_SerialComplemento)
        Catch ex As Exception
            Throw
        End Try

        ' GetElementsByTagName matches the qualified name, so this depends on the "pago20" prefix
        ' set in SerializarComplementoPago. With any other prefix, index 0 is Nothing and this
        ' line throws. Dropping the declaration keeps it from being repeated inside the invoice.
        _xmldoc.GetElementsByTagName("pago20:Pagos")(0).Attributes.RemoveNamedItem("xmlns:pago20")

        Dim nodos As New List(Of XmlElement)()
        nodos.Add(_xmldoc.DocumentElement)

        If mTieneLeyenda = True Then nodos.Add(DevuelveNodoLeyendas)

        Return nodos.ToArray()
    End Function

    ''' <summary>
    ''' Same serialization as AgregaNodoComplementoPago but returns only the Pagos root, without
    ''' legends.
    ''' </summary>
    Private Function DevuelveNodoPagos() As XmlElement
        Dim _xmldoc As XmlDocument = New XmlDocument
        Try
            Dim _SerialComplemento As String = SerializarComplementoPago(cPagos)
            _xmldoc.Load(_SerialComplemento)
            If System.IO.File.Exists(_SerialComplemento) Then System.IO.File.Delete(_SerialComplemento)
        Catch ex As Exception
            Throw
        End Try

        _xmldoc.GetElementsByTagName("pago20:Pagos")(0).Attributes.RemoveNamedItem("xmlns:pago20")

        Return _xmldoc.DocumentElement
    End Function

    Private Function SerializarComplementoPago(ByVal pago As Pagos) As String
        Dim _RutaExe As String = Environment.CurrentDirectory
        ' GetTempFileName creates an empty file. It is deleted so XmlTextWriter writes a fresh one
        ' at the same path, which the caller must load and then delete.
        Dim _RutaArchivo As String = Path.GetTempFileName
        If System.IO.File.Exists(_RutaArchivo) Then System.IO.File.Delete(_RutaArchivo)
        Dim writer As New XmlTextWriter(_RutaArchivo, System.Text.Encoding.UTF8)
        Dim namespaces As New XmlSerializerNamespaces()
        ' The "pago20" prefix set here is the one the callers look up by tag name.
        namespaces.Add("pago20", "http://www.sat.gob.mx/Pagos20")
        Dim serializer As New XmlSerializer(GetType(Pagos))
        Try
            serializer.Serialize(writer, pago, namespaces)
        Finally
            ' Closing in Finally flushes and releases the file before the caller loads it, even
            ' when serialization fails.
            writer.Close()
        End Try
        writer = Nothing
        namespaces = Nothing
        Return _RutaArchivo
    End Function

    '13/04/2018
    Private Function SerializarImpuestosLocales(ByVal _ImpLocal As ImpuestosLocales) As String
        ' Same temp-file scheme as SerializarComplementoPago, using the "implocal" prefix that the
        ' local-tax callers search for.
        Dim _RutaExe As String = Environment.CurrentDirectory
        Dim _RutaArchivo As String = Path.GetTempFileName
        If System.IO.File.Exists(_RutaArchivo) Then System.IO.File.Delete(_RutaArchivo)
        Dim writer As New XmlTextWriter(_RutaArchivo, System.Text.Encoding.UTF8)
        Dim namespaces As New XmlSerializerNamespaces()
        namespaces.Add("implocal", "http://www.sat.gob.mx/implocal")
        Dim serializer As New XmlSerializer(GetType(ImpuestosLocales))
        Try
            serializer.Serialize(writer, _ImpLocal, namespaces)
        Finally
            writer.Close()
        End Try
        writer = Nothing
        namespaces = Nothing
        Return _RutaArchivo
    End Function

    '13/04/2018
    Private Sub AgregaComplemento(ByVal xmlComplem As String)
        ' Replaces, rather than appends to, the complement's Any array, so it then holds only the
        ' root of the file at xmlComplem.
        Dim _xmldoc As XmlDocument = New XmlDocument
        _xmldoc.Load(xmlComplem)

        Dim nodos As New List(Of XmlElement)()
        nodos.Add(_xmldoc.DocumentElement)

        _comprobantecomplemento.Any = nodos.ToArray()
        _xmldoc = Nothing
    End Sub

    '13/04/2018
    Private Sub AgregaSchemaLocationImpuestosLocales(ByVal cfdi As String)
        ' Same in-place schemaLocation append as for payments, with the local-taxes pair. It
        ' throws the same way when the attribute is missing.
        Dim doc As XDocument = XDocument.Load(cfdi)
        Dim schemaLocationAttribute As XAttribute =
doc.Root.Attributes().FirstOrDefault(Function(x) x.Name.LocalName.Equals("schemaLocation"))
        Dim _SchemaLocation As String = "http://www.sat.gob.mx/implocal http://www.sat.gob.mx/sitio_internet/cfd/implocal/implocal.xsd"
        schemaLocationAttribute.SetValue(schemaLocationAttribute.Value & " " & _SchemaLocation)
        doc.Save(cfdi)
    End Sub

    '13/04/2018
    Private Function AgregaImpuestosLocales(ByVal _version As String)
        ' An empty or null _version gives "1.0". Totals are recomputed here from the lists without
        ' 2-decimal formatting, unlike the Agrega methods below.
        Dim _xmldoc As XmlDocument = New XmlDocument
        Try
            With cImpLoc
                .version = IIf(String.IsNullOrEmpty(_version),
                               "1.0",
                               _version)

                If ImpuestosLocalesTrasladosList.Count = 0 AndAlso
                    ImpuestosLocalesRetencionesList.Count = 0 Then
                    ' With no local taxes at all, returns Nothing before anything is serialized.
                    Return Nothing
                End If

                If ImpuestosLocalesRetencionesList.Count > 0 Then
                    .RetencionesLocales = ImpuestosLocalesRetencionesList.ToArray
                    .TotaldeRetenciones = ImpuestosLocalesRetencionesList.Sum(Function(x) x.Importe)
                End If
                If ImpuestosLocalesTrasladosList.Count > 0 Then
                    .TrasladosLocales = ImpuestosLocalesTrasladosList.ToArray
                    .TotaldeTraslados = ImpuestosLocalesTrasladosList.Sum(Function(x) x.Importe)
                End If
                Dim _SerialComplemento As String = SerializarImpuestosLocales(cImpLoc)
                _xmldoc.Load(_SerialComplemento)
                If System.IO.File.Exists(_SerialComplemento) Then System.IO.File.Delete(_SerialComplemento)
            End With
        Catch ex As Exception
            ' Unlike the other serializers, errors here are shown in a message box instead of
            ' being rethrown.
            MsgBox(ex.Message)
        End Try

        _xmldoc.GetElementsByTagName("implocal:ImpuestosLocales")(0).Attributes.RemoveNamedItem("xmlns:implocal")

        Dim nodos As New List(Of XmlElement)()
        nodos.Add(_xmldoc.DocumentElement)

        ' Legends are appended after the local-taxes root, the same way as for the payments
        ' complement.
        If mTieneLeyenda = True Then nodos.Add(DevuelveNodoLeyendas)

        Return nodos.ToArray()
    End Function
    '13/04/2018
    Private Function DevuelveNodoImpuestosLocales() As XmlElement
        ' Serializes cImpLoc exactly as the Agrega methods left it, without recomputing totals,
        ' and returns only its root element.
        Dim _xmldoc As XmlDocument = New XmlDocument
        Try
            Dim _SerialComplemento As String = SerializarImpuestosLocales(cImpLoc)
            _xmldoc.Load(_SerialComplemento)
            If System.IO.File.Exists(_SerialComplemento) Then System.IO.File.Delete(_SerialComplemento)
        Catch ex As Exception
            Throw
        End Try

        _xmldoc.GetElementsByTagName("implocal:ImpuestosLocales")(0).Attributes.RemoveNamedItem("xmlns:implocal")

        Return _xmldoc.DocumentElement
    End Function

    '13/04/2018
    Public Sub AgregaImpuestoLocalRetencion(ByVal TipoRetencion As String,
                                              ByVal Tasa As Double,
                                              ByVal ImporteRetencion As Double)

        ' The amount is rounded to 2 decimals before formatting, e.g. 12.346 gives 12.35. The
        ' total is re-summed over the whole list on every call, so entries of 10.50 and 4.25 give
        ' a total of "14.75". The version is always reset to "1.0".
        ImpuestosLocalesRetencionesList.Add(New ImpuestosLocalesRetencionesLocales() With {
                                              .ImpLocRetenido = TipoRetencion,
                                              .TasadeRetencion = Tasa,
                                              .Importe = FormatNumber(Math.Round(ImporteRetencion, 2), 2)
                                            })
        With cImpLoc
            .version = "1.0"
            If ImpuestosLocalesRetencionesList.Count > 0 Then
                .RetencionesLocales = ImpuestosLocalesRetencionesList.ToArray
                .TotaldeRetenciones = FormatNumber(ImpuestosLocalesRetencionesList.Sum(Function(x) x.Importe), 2)
            End If
        End With
    End Sub
    '13/04/2018
    Public Sub AgregaImpuestoLocalRetencion2(ByVal TipoRetencion As String,
                                              ByVal Tasa As String,
                                              ByVal ImporteRetencion As Double)

        ' Same as AgregaImpuestoLocalRetencion, but the rate arrives as a string and is converted
        ' implicitly when assigned.
        ImpuestosLocalesRetencionesList.Add(New ImpuestosLocalesRetencionesLocales() With {
                                              .ImpLocRetenido = TipoRetencion,
                                              .TasadeRetencion = Tasa,
                                              .Importe = FormatNumber(Math.Round(ImporteRetencion, 2), 2)
                                            })
        With cImpLoc
            .version = "1.0"
            If ImpuestosLocalesRetencionesList.Count > 0 Then
                .RetencionesLocales = ImpuestosLocalesRetencionesList.ToArray
                .TotaldeRetenciones = FormatNumber(ImpuestosLocalesRetencionesList.Sum(Function(x) x.Importe), 2)
            End If
        End With
    End Sub

    '13/04/2018
    Public Sub AgregaImpuestoLocalTraslado(ByVal TipoTraslado As String,
                                          ByVal Tasa As Double,
                                          ByVal ImporteTraslado As Double)

        ' Mirrors the withholding version for transfers. Each call adds one entry and recomputes
        ' the transfer total over every entry so far, with 2 decimals.
        ImpuestosLocalesTrasladosList.Add(New ImpuestosLocalesTrasladosLocales() With {
                                              .ImpLocTrasladado = TipoTraslado,
                                              .TasadeTraslado = Tasa,
                                              .Importe = FormatNumber(Math.Round(ImporteTraslado, 2), 2)
                                            })
        With cImpLoc
            .version = "1.0"
            If ImpuestosLocalesTrasladosList.Count > 0 Then
                .TrasladosLocales = ImpuestosLocalesTrasladosList.ToArray
                .TotaldeTraslados = FormatNumber(ImpuestosLocalesTrasladosList.Sum(Function(x) x.Importe), 2)
            End If
        End With
    End Sub
    '13/04/2018
    Public Sub AgregaImpuestoLocalTraslado2(ByVal TipoTraslado As String,
                                          ByVal Tasa As String,
                                          ByVal ImporteTraslado As Double)

        ' Transfer counterpart of AgregaImpuestoLocalRetencion2, taking the rate as a string.
        ImpuestosLocalesTrasladosList.Add(New ImpuestosLocalesTrasladosLocales() With {
                                              .ImpLocTrasladado = TipoTraslado,
                                              .TasadeTraslado = Tasa,
                                              .Importe = FormatNumber(Math.Round(ImporteTraslado, 2), 2)
                                            })
        With cImpLoc
            .version = "1.0"
            If ImpuestosLocalesTrasladosList.Count > 0 Then
                .TrasladosLocales = ImpuestosLocalesTrasladosList.ToArray
                .TotaldeTraslados = FormatNumber(ImpuestosLocalesTrasladosList.Sum(Function(x) x.Importe), 2)
            End If
        End With
    End Sub

End Class
