' Works with signing certificates and with XML documents that are stored on disk or kept in
' memory. Certificate files are read through the Chilkat COM library to get the certificate number
' and the encoded certificate. A stamp fragment can be inserted into the first cfdi:Complemento
' element of a saved XML file. A donation complement is serialized through a temporary file.
' Payroll data for the issuer, receiver, perceptions, other payments and retirement is collected
' into class-level fields that stay in place across calls. Some of these fields depend on each
' other, so the order of calls matters: AgregaNominaEmisorEntidadSNCF must run before
' AgregaEmisorNomina, and AgregaComplementoDonataria before AgregaNodoDonatarias. The file-editing
' and certificate methods return an empty string on success and error text on failure, while the
' enum-lookup helpers throw exceptions.
Imports CHILKATCERTIFICATELib
Imports CHILKATRSALib
Imports PuppeteerSharp
Imports PuppeteerSharp.Media
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Mail
Imports System.Text
Imports System.Security.Cryptography
Imports System.Web.UI
Imports System.Xml
Imports Newtonsoft
Imports Newtonsoft.Json.Linq
Imports System.Xml.Linq

Partial Public Class CFDI_x4


    Public Function AgregaNodoTimbreFiscal(Nodo As XmlNode, RutaArchivoXML As String) As String
        Try
            ' An empty string means success. Any exception, such as the file having no
            ' cfdi:Complemento element, is caught and its message is returned in place of being
            ' thrown.
            AgregaNodoTimbreFiscal = ""

            Dim doc As XmlDocument
            doc = New XmlDocument

            doc.Load(RutaArchivoXML)

            Dim _Complemento0 As XmlNode = doc.GetElementsByTagName("cfdi:Complemento")(0)
            ' Only the first child of the given node is imported, so the caller passes a container
            ' whose first child is the stamp element. ImportNode is needed because a node from
            ' another document cannot be appended directly.
            Dim _nodoimportado As XmlNode = doc.ImportNode(Nodo.FirstChild, True)
            _Complemento0.AppendChild(_nodoimportado)
            ' The file is overwritten in place, so each successful call adds another child to the
            ' Complemento.
            doc.Save(RutaArchivoXML)

        Catch ex As Exception

            AgregaNodoTimbreFiscal = ex.Message.ToString

        End Try

    End Function
    Public Function AgregaNodoTimbreFiscalString(strNodoTimbre As String, RutaArchivoXML As String) As String
        Try
            AgregaNodoTimbreFiscalString = ""

            Dim doc As XmlDocument
            doc = New XmlDocument

            doc.Load(RutaArchivoXML)

            Dim nameTable As New NameTable()
            ' The xsi prefix is declared ahead of time so a fragment that uses xsi: attributes
            ' without declaring them can still be parsed.
            Dim nsmgr As New XmlNamespaceManager(nameTable)
            nsmgr.AddNamespace("xsi", "http://www.w3.org/2001/XMLSchema-instance")

            ' Create the XmlParserContext.
            Dim context As New XmlReaderSettings()
            ' Fragment conformance lets the input string be a bare element instead of a full
            ' document with a declaration.
            context.ConformanceLevel = ConformanceLevel.Fragment

            Dim cont As New XmlParserContext(Nothing, nsmgr, "", XmlSpace.None)

            ' Create the reader.
            Dim sReader As XmlReader = XmlReader.Create(New StringReader(strNodoTimbre), context, cont)

            Dim docNodoTimbre As New XmlDocument
            docNodoTimbre.Load(sReader)

            Dim _Complemento0 As XmlNode = doc.GetElementsByTagName("cfdi:Complemento")(0)
            ' The first child of the parsed fragment is the one inserted. If the fragment starts
            ' with whitespace or a comment, that node is taken instead of the element.
            Dim _nodoimportado As XmlNode = doc.ImportNode(docNodoTimbre.FirstChild, True)
            _Complemento0.AppendChild(_nodoimportado)
            doc.Save(RutaArchivoXML)

            docNodoTimbre = Nothing
            doc = Nothing

        Catch ex As Exception

            AgregaNodoTimbreFiscalString = ex.Message.ToString

        End Try

    End Function
    Public Shared Function XmlStringToXmlNode(ByVal xmlInputString As String) As XmlNode
        ' A string that is empty or only whitespace raises ArgumentNullException before any
        ' parsing is tried.
        If String.IsNullOrEmpty(xmlInputString.Trim()) Then
            Throw New ArgumentNullException(NameOf(xmlInputString))
        End If
        Dim result As New XmlDocument()
        Using stringReader As System.IO.StringReader = New System.IO.StringReader(xmlInputString)
            result.Load(stringReader)
        End Using
        ' The whole XmlDocument is returned as the node, so a caller's FirstChild is the root
        ' element of the input.
        Return result
    End Function
    ''' <summary>
    ''' Writes NoCertificado and Certificado onto the root of the given XDocument and also returns
    ''' the certificate number through NoCer. The result is an empty string on success, or the
    ''' library's error text or an exception message on failure.
    ''' </summary>
    Private Function AgregaCertificado(CerFile As String, ByRef XMLstring As XDocument, ByRef NoCer As String) As String
        Dim cert As ChilkatCert
        Dim success As Long

        cert = New ChilkatCert

        AgregaCertificado = String.Empty

        Try
            success = cert.LoadFromFile(CerFile)

            ' The COM call signals failure with zero. In that case the function stops before
            ' touching the document and returns LastErrorText.
            If (success = 0) Then
                AgregaCertificado = cert.LastErrorText

                Exit Function
            End If

            Dim noCert As String = cert.SerialNumber() 'obtiene numero de certificado
            Dim strB As String
            Dim NoCertificado As String
            strB = ""
            NoCertificado = ""
            ' The serial comes back as hex, and each pair of digits becomes one character. For
            ' example, "3031" turns into "01", because &H30 and &H31 are the codes of the
            ' characters 0 and 1.
            For i As Long = 1 To Len(noCert) Step 2
                strB = Chr(Val("&H" & Mid(noCert, i, 2)))
                NoCertificado = NoCertificado & strB
            Next

            noCert = NoCertificado
            NoCer = NoCertificado

            XMLstring.Root.SetAttributeValue("NoCertificado", NoCertificado)
            ' Line breaks are stripped from the encoded certificate so the attribute value is a
            ' single unbroken string.
            XMLstring.Root.SetAttributeValue("Certificado", cert.GetEncoded.Replace(vbNewLine, ""))

            noCert = Nothing
            strB = Nothing
            NoCertificado = Nothing


        Catch ex As Exception
            AgregaCertificado = ex.Message.ToString
        End Try
    End Function
    ''' <summary>
    ''' Returns the encoded certificate with its line breaks removed, or LastErrorText if the file
    ''' cannot be loaded. No exception handling is done here, so other errors reach the caller.
    ''' </summary>
    Public Function DevuelveCertificado(CerFile As String) As String
        Dim cert As ChilkatCert
        Dim success As Long

        cert = New ChilkatCert

        DevuelveCertificado = String.Empty

        success = cert.LoadFromFile(CerFile)

        If (success = 0) Then
            DevuelveCertificado = cert.LastErrorText
            Exit Function
        Else
            DevuelveCertificado = cert.GetEncoded.Replace(vbNewLine, "")
        End If
    End Function
    ''' <summary>
    ''' Uses the same hex-pair conversion as AgregaCertificado, but adds an expiry check. A load
    ''' failure returns the literal "error", and an expired certificate returns a message that
    ''' includes its ValidTo date.
    ''' </summary>
    Public Function DevuelveNoCertificado(cerFile As String) As String
        Dim cert As ChilkatCert
        Dim success As Long

        cert = New ChilkatCert

        DevuelveNoCertificado = String.Empty

        success = cert.LoadFromFile(cerFile)
        If (success = 0) Then
            DevuelveNoCertificado = "error"
            Exit Function
        End If
        ' The COM property reports true as -1, so any other value counts as not expired.
        If (cert.Expired = -1) Then
            DevuelveNoCertificado = "Error: El Certificado ya está Caducado: " & cert.ValidTo
            Exit Function
        End If
        Dim noCert As String = cert.SerialNumber() 'obtiene numero de certificado

        Dim strB As String
        Dim NoCertificado As String
        strB = ""
        NoCertificado = ""
        For i As Long = 1 To Len(noCert) Step 2
            strB = Chr(Val("&H" & Mid(noCert, i, 2)))
            NoCertificado = NoCertificado & strB
        Next
        noCert = NoCertificado
        DevuelveNoCertificado = NoCertificado

        noCert = Nothing
        strB = Nothing
        NoCertificado = Nothing
    End Function
    ''' <summary>
    ''' Only fills the shared cDonatarias object with a fixed version of "1.1". AgregaNodoDonatarias
    ''' later reads it, and that method does nothing if noAutorizacion is empty.
    ''' </summary>
    Public Sub AgregaComplementoDonataria(noAutorizacion As String, fechaAutorizacion As Date, leyenda As String)
        With cDonatarias
            .version = "1.1"
            .noAutorizacion = noAutorizacion
            .fechaAutorizacion = fechaAutorizacion
            .leyenda = leyenda
        End With
    End Sub
    ''' <summary>
    ''' Returns Nothing when no authorization number has been set. Otherwise it returns an
    ''' XmlElement array holding the Donatarias element, followed by the leyendas element when
    ''' mTieneLeyenda is set.
    ''' </summary>
    Private Function AgregaNodoDonatarias()

        Dim doc As New XmlDocument

        Try

            ' An empty authorization number means AgregaComplementoDonataria was never called or
            ' was called with a blank value, so no complement is produced.
            If cDonatarias.noAutorizacion = "" Then
                Return Nothing
            End If

            Dim dirCD As String = SerializarDonataria(cDonatarias)

            ' The temporary file is read back and then deleted so temporary files do not pile up.
            doc.Load(dirCD)
            If System.IO.File.Exists(dirCD) Then
                System.IO.File.Delete(dirCD)
            End If

        Catch ex As Exception
            ' An exception is rethrown only if nothing was loaded. If the load worked but the
            ' delete failed, the method goes on with the loaded element.
            If doc.DocumentElement Is Nothing Then Throw
        End Try

        ' The xmlns:donat declaration is removed from the element before it is returned, so it is
        ' not carried along with the element.
        doc.GetElementsByTagName("donat:Donatarias")(0).Attributes.RemoveNamedItem("xmlns:donat")
        Dim newNode As New List(Of XmlElement)
        newNode.Add(doc.DocumentElement)
        If mTieneLeyenda Then
            newNode.Add(DevuelveNodoLeyendas())
        End If
        Return newNode.ToArray
    End Function
    ''' <summary>
    ''' Does the same serialize, load and delete round trip as AgregaNodoDonatarias, but it does not
    ''' check the authorization number and returns only the single Donatarias element.
    ''' </summary>
    Private Function DevuelveNodoDonatarias() As XmlElement
        Dim doc As New XmlDocument

        Try

            Dim dirCD As String = SerializarDonataria(cDonatarias)

            doc.Load(dirCD)
            If System.IO.File.Exists(dirCD) Then
                System.IO.File.Delete(dirCD)
            End If

        Catch ex As Exception
            If doc.DocumentElement Is Nothing Then Throw
        End Try

        doc.GetElementsByTagName("donat:Donatarias")(0).Attributes.RemoveNamedItem("xmlns:donat")

        Return doc.DocumentElement
    End Function
    ''' <summary>
    ''' Serializes the object into a new temporary file and returns that file's path. The caller is
    ''' responsible for loading and deleting the file.
    ''' </summary>
    Private Function SerializarDonataria(donataria As Donatarias) As String
        Dim dirRuta As String = System.Environment.CurrentDirectory
        ' GetTempFileName creates an empty file. It is deleted so the writer can create the file
        ' fresh at the same unique path.
        Dim Directorio As String = System.IO.Path.GetTempFileName()
        If System.IO.File.Exists(Directorio) Then
            System.IO.File.Delete(Directorio)
        End If
        Dim wri As New System.Xml.XmlTextWriter(Directorio, System.Text.Encoding.UTF8)

        Dim ns As New System.Xml.Serialization.XmlSerializerNamespaces()
        ' Registering the prefix makes the serializer write elements as donat: rather than with a
        ' generated prefix. The callers depend on this, because they search for the tag name
        ' donat:Donatarias.
        ns.Add("donat", "http://www.sat.gob.mx/donat")

        Dim ser As System.Xml.Serialization.XmlSerializer = New System.Xml.Serialization.XmlSerializer(GetType(Donatarias))
        Try
            ser.Serialize(wri, donataria, ns)
        Finally
            ' The writer is closed in Finally so the file handle is released even when
            ' serialization throws, which lets the caller load and delete the file.
            wri.Close()
        End Try

        wri = Nothing
        ns = Nothing

        Return Directorio
    End Function
    ''' <summary>
    ''' Appends the donation namespace and its schema location to the root's schemaLocation value,
    ''' then saves the file in place.
    ''' </summary>
    Private Sub AgregaSchemaLocationDonatarias(cfdi As String)
        Dim xDoc As XDocument = XDocument.Load(cfdi)
        ' Get the attribute with the name "schemaLocation"
        Dim schemaLocation As XAttribute = xDoc.Root.Attributes().FirstOrDefault(Function(x) x.Name.LocalName.Equals("schemaLocation"))
        ' Add complement uri to schemaLocation
        Dim complementUri = "http://www.sat.gob.mx/donat http://www.sat.gob.mx/sitio_internet/cfd/donat/donat11.xsd"
        ' schemaLocation holds namespace and location pairs separated by spaces, so the new pair
        ' is added after a single space.
        schemaLocation.SetValue(schemaLocation.Value + " " + complementUri)
        ' Save the changes to the XML document
        xDoc.Save(cfdi)
    End Sub
    ''' <summary>
    ''' Finds the enum member whose XmlEnum name matches the given text, ignoring case. For example,
    ''' "01" matches the member marked XmlEnum("01"). Text with no match raises ArgumentException,
    ''' which includes the type and the value.
    ''' </summary>
    Private Function DevuelveCodigoDeListaEnumerable(Of T)(ByVal value As String) As T
        'Obtiene el Código C_ a partir de su descripción.
        For Each field As T In [Enum].GetValues(GetType(T))
            If GetXmlAttrNameFromEnumValue(Of T)(field).Equals(value, StringComparison.OrdinalIgnoreCase) Then
                Return field
            End If
        Next

        Throw New ArgumentException("No code exists for type " & GetType(T).ToString() & " corresponding to value of " & value)
    End Function
    Private Function GetXmlAttrNameFromEnumValue(Of T)(ByVal pEnumVal As T) As String
        Dim retVal As String

        ' Reflection reads the first XmlEnumAttribute on the member's field. A member without that
        ' attribute makes the index (0) throw.
        retVal = CType(pEnumVal.GetType().GetField(System.Enum.GetName(GetType(T), pEnumVal)). _
                GetCustomAttributes(GetType(System.Xml.Serialization.XmlEnumAttribute), _
                False)(0), System.Xml.Serialization.XmlEnumAttribute).Name
        Return retVal
    End Function

    Public Sub AgregaNominaEmisorEntidadSNCF(MontoRecursoPropio As Double, OrigenRecurso As Integer)
        cNominaEmisorEntidadSNCF.MontoRecursoPropio = MontoRecursoPropio
        ' The Specified flag is set only when the amount is positive, so a zero amount is left out
        ' of the serialized output.
        cNominaEmisorEntidadSNCF.MontoRecursoPropioSpecified = IIf(MontoRecursoPropio > 0, True, False)
        cNominaEmisorEntidadSNCF.OrigenRecurso = OrigenRecurso
    End Sub
    Public Sub AgregaEmisorNomina(RegistroPatronal As String, Curp As String, RfcPatronOrigen As String)
        cEmisorNomina.RegistroPatronal = RegistroPatronal
        cEmisorNomina.Curp = Curp
        ' The entity block is attached only if AgregaNominaEmisorEntidadSNCF already stored a
        ' positive amount. If that method has not run before this one, the block is never
        ' attached.
        If cNominaEmisorEntidadSNCF.MontoRecursoPropio > 0 Then cEmisorNomina.EntidadSNCF = cNominaEmisorEntidadSNCF
        cEmisorNomina.RfcPatronOrigen = RfcPatronOrigen
    End Sub
    ''' <summary>
    ''' Same as AgregaEmisorNomina, except that the caller's flag, not the stored amount, decides
    ''' whether the entity block is attached. This allows the block with a zero amount.
    ''' </summary>
    Public Sub AgregaEmisorNominaV2(RegistroPatronal As String, Curp As String, RfcPatronOrigen As String, EntidadSNCFD As Boolean)
        cEmisorNomina.RegistroPatronal = RegistroPatronal
        cEmisorNomina.Curp = Curp
        If EntidadSNCFD = True Then cEmisorNomina.EntidadSNCF = cNominaEmisorEntidadSNCF
        cEmisorNomina.RfcPatronOrigen = RfcPatronOrigen
    End Sub
    Public Sub AgregaReceptorNomina(Curp As String, NumSeguridadSocial As String, FechaInicioRelLaboral As String, Antiguedad As String, TipoContrato As String, Sindicalizado As Boolean, TipoJornada As String, TipoRegimen As String, NumEmpleado As String, Departamento As String, Puesto As String, RiesgoPuesto As String, PeriodicidadPago As String, CuentaBancaria As String, Banco As String, SalarioBaseCotApor As Double, SalarioDiarioIntegrado As Double, ClaveEntFed As String, Optional RfcLabora1 As String = "", Optional PorcentajeTiempo1 As Double = 0, Optional RfcLabora2 As String = "", Optional PorcentajeTiempo2 As Double = 0, Optional RfcLabora3 As String = "", Optional PorcentajeTiempo3 As Double = 0)
        cReceptorNomina.Curp = Curp
        cReceptorNomina.NumSeguridadSocial = NumSeguridadSocial
        ' The start date and its Specified flag are set only when a social security number is
        ' given. Otherwise the date is omitted from the output.
        If Not NumSeguridadSocial = "" Then
            cReceptorNomina.FechaInicioRelLaboral = FechaInicioRelLaboral
            cReceptorNomina.FechaInicioRelLaboralSpecified = True
        End If

        cReceptorNomina.Antigüedad = Antiguedad

        ' Contract type, working-day type, risk, periodicity, bank and other-payment type are all
        ' looked up by their XmlEnum name. Text that does not match raises ArgumentException.
        cReceptorNomina.TipoContrato = DevuelveCodigoDeListaEnumerable(Of c_TipoContrato)(TipoContrato)

        cReceptorNomina.Sindicalizado = CInt(IIf(Sindicalizado, NominaReceptorSindicalizado.Sí, NominaReceptorSindicalizado.No))
        cReceptorNomina.SindicalizadoSpecified = True

        If Not TipoJornada = "" Then
            cReceptorNomina.TipoJornada = DevuelveCodigoDeListaEnumerable(Of c_TipoJornada)(TipoJornada)
            cReceptorNomina.TipoJornadaSpecified = True
        End If

        cReceptorNomina.TipoRegimen = TipoRegimen
        cReceptorNomina.NumEmpleado = NumEmpleado
        cReceptorNomina.Departamento = Departamento
        cReceptorNomina.Puesto = Puesto

        If Not RiesgoPuesto = "" Then
            cReceptorNomina.RiesgoPuesto = DevuelveCodigoDeListaEnumerable(Of c_RiesgoPuesto)(RiesgoPuesto)
            cReceptorNomina.RiesgoPuestoSpecified = True
        End If

        cReceptorNomina.PeriodicidadPago = DevuelveCodigoDeListaEnumerable(Of c_PeriodicidadPago)(PeriodicidadPago)

        If Not CuentaBancaria = "" Then
            cReceptorNomina.CuentaBancaria = CuentaBancaria
            ' An 18-character account skips the bank lookup, so Banco stays unspecified. Any other
            ' length requires a valid bank code.
            If Not cReceptorNomina.CuentaBancaria.ToString.Length = 18 Then
                cReceptorNomina.Banco = DevuelveCodigoDeListaEnumerable(Of c_Banco)(Banco)
                cReceptorNomina.BancoSpecified = True
            End If
        End If

        If SalarioBaseCotApor > 0 Then
            ' FormatCurrency rounds the amount to two decimals before it is stored. Zero or
            ' negative salaries leave the field unspecified.
            cReceptorNomina.SalarioBaseCotApor = FormatCurrency(SalarioBaseCotApor, 2)
            cReceptorNomina.SalarioBaseCotAporSpecified = True
        End If

        If SalarioDiarioIntegrado > 0 Then
            cReceptorNomina.SalarioDiarioIntegrado = FormatCurrency(SalarioDiarioIntegrado, 2)
            cReceptorNomina.SalarioDiarioIntegradoSpecified = True
        End If

        ' Unlike the other codes, the state key goes through Enum.Parse, so it must match the
        ' member name, not the XmlEnum name.
        cReceptorNomina.ClaveEntFed = [Enum].Parse(GetType(c_Estado), ClaveEntFed)

        ' Up to three subcontracting entries are built, one for each non-empty RFC, in order. If
        ' all three are empty, SubContratacion is set to Nothing rather than an empty array.
        If Not RfcLabora1 = "" Or Not RfcLabora2 = "" Or Not RfcLabora3 = "" Then
            Dim subcontratacion As New List(Of NominaReceptorSubContratacion)
            If Not RfcLabora1 = "" Then
                subcontratacion.Add(New NominaReceptorSubContratacion With {
                            .RfcLabora = RfcLabora1,
                            .PorcentajeTiempo = PorcentajeTiempo1
                        })
            End If
            If Not RfcLabora2 = "" Then
                subcontratacion.Add(New NominaReceptorSubContratacion With {
                            .RfcLabora = RfcLabora2,
                            .PorcentajeTiempo = PorcentajeTiempo2
                        })
            End If
            If Not RfcLabora3 = "" Then
                subcontratacion.Add(New NominaReceptorSubContratacion With {
                            .RfcLabora = RfcLabora3,
                            .PorcentajeTiempo = PorcentajeTiempo3
                        })
            End If

            cReceptorNomina.SubContratacion = subcontratacion.ToArray
        Else
            cReceptorNomina.SubContratacion = Nothing
        End If

    End Sub
    Public Sub AgregaPercepcionNomina(Clave As String, Concepto As String, TipoPercepcion As String, ImporteGravado As Double, ImporteExento As Double, TipoHoras As String, Dias As Integer, HorasExtra As Integer, ImportePagado As Double)

        ' Extra hours are recorded only when HorasExtra is above zero. Otherwise TipoHoras, Dias
        ' and ImportePagado are ignored and no lookup is done.
        Dim horasExtras As List(Of NominaPercepcionesPercepcionHorasExtra) = New List(Of NominaPercepcionesPercepcionHorasExtra)
        If HorasExtra > 0 Then

            horasExtras.Add(New NominaPercepcionesPercepcionHorasExtra With {
                                .TipoHoras = DevuelveCodigoDeListaEnumerable(Of c_TipoHoras)(TipoHoras),
                                .Dias = Dias,
                                .HorasExtra = HorasExtra,
                                .ImportePagado = FormatCurrency(ImportePagado, 2)
                            })

            Percepcion.Add(New NominaPercepcionesPercepcion With {
                                .Clave = Clave,
                                .Concepto = Concepto,
                                .TipoPercepcion = TipoPercepcion,
                                .ImporteGravado = FormatCurrency(ImporteGravado, 2),
                                .ImporteExento = FormatCurrency(ImporteExento, 2),
                                .HorasExtra = horasExtras.ToArray,
                                .AccionesOTitulos = Nothing
                                })
        Else
            Percepcion.Add(New NominaPercepcionesPercepcion With {
                                .Clave = Clave,
                                .Concepto = Concepto,
                                .TipoPercepcion = TipoPercepcion,
                                .ImporteGravado = FormatCurrency(ImporteGravado, 2),
                                .ImporteExento = FormatCurrency(ImporteExento, 2),
                                .HorasExtra = Nothing,
                                .AccionesOTitulos = Nothing
                                })

        End If

        ' Percepcion is a list shared across calls, so each call adds to it and rebuilds the array
        ' from all entries added so far.
        cPercepcionesNomina.Percepcion = Percepcion.ToArray

        ' Taxed and exempt totals are worked out again from the full list on every call, so they
        ' always match the entries.
        cPercepcionesNomina.TotalGravado = Percepcion.Sum(Function(x) x.ImporteGravado)
        cPercepcionesNomina.TotalExento = Percepcion.Sum(Function(x) x.ImporteExento)
        ' TotalSueldos is built up step by step, except for types 022, 023, 025, 039 and 044. For
        ' example, type "001" with 1000 taxed and 200 exempt adds 1200, while type "022" with the
        ' same amounts adds nothing.
        If Not TipoPercepcion = "022" And Not TipoPercepcion = "023" And Not TipoPercepcion = "025" And Not TipoPercepcion = "039" And Not TipoPercepcion = "044" Then
            cPercepcionesNomina.TotalSueldos += ImporteExento + ImporteGravado
        End If
        ' The flag turns on once the running total is positive, and this method never turns it
        ' off.
        If cPercepcionesNomina.TotalSueldos > 0 Then cPercepcionesNomina.TotalSueldosSpecified = True

    End Sub

    ''' <summary>
    ''' Adds one entry to the shared OtrosPagos list. No totals are updated here.
    ''' </summary>
    Public Sub AgregaOtrosPagosNomina(Clave As String, Concepto As String, Importe As Double, TipoOtroPago As String, SubsidioCausado As Double, SaldoAFavor As Double, Remanente As Double, Anio As Integer)

        Dim SubsidioAlEmpleo As New NominaOtroPagoSubsidioAlEmpleo
        ' The subsidy block is kept only for a positive amount. Otherwise it is set to Nothing so
        ' it is left out.
        If SubsidioCausado > 0 Then
            SubsidioAlEmpleo.SubsidioCausado = FormatCurrency(SubsidioCausado, 2)
        Else
            SubsidioAlEmpleo = Nothing
        End If

        Dim CompensacionSaldosAFavor As New NominaOtroPagoCompensacionSaldosAFavor
        ' The compensation block is kept when the two amounts add up to more than zero. For
        ' example, SaldoAFavor 0 with Remanente 50 still includes it, along with the year.
        If SaldoAFavor + Remanente > 0 Then
            CompensacionSaldosAFavor.SaldoAFavor = SaldoAFavor
            CompensacionSaldosAFavor.RemanenteSalFav = Remanente
            CompensacionSaldosAFavor.Año = Anio
        Else
            CompensacionSaldosAFavor = Nothing
        End If

        OtrosPagos.Add(New NominaOtroPago With {
                            .Clave = Clave,
                            .Concepto = Concepto,
                            .Importe = FormatCurrency(Importe, 2),
                            .TipoOtroPago = DevuelveCodigoDeListaEnumerable(Of c_TipoOtroPago)(TipoOtroPago),
                            .SubsidioAlEmpleo = SubsidioAlEmpleo,
                            .CompensacionSaldosAFavor = CompensacionSaldosAFavor
                            })

    End Sub
    ''' <summary>
    ''' Same as AgregaOtrosPagosNomina, except that MostrarSubsidioCausado, not the amount, decides
    ''' whether the subsidy block is included. This allows a zero subsidy to be shown.
    ''' </summary>
    Public Sub AgregaOtrosPagosNominaV2(Clave As String, Concepto As String, Importe As Double, TipoOtroPago As String, SubsidioCausado As Double, SaldoAFavor As Double, Remanente As Double, Anio As Integer, MostrarSubsidioCausado As Boolean)

        Dim SubsidioAlEmpleo As New NominaOtroPagoSubsidioAlEmpleo
        If MostrarSubsidioCausado = True Then
            SubsidioAlEmpleo.SubsidioCausado = FormatCurrency(SubsidioCausado, 2)
        Else
            SubsidioAlEmpleo = Nothing
        End If

        Dim CompensacionSaldosAFavor As New NominaOtroPagoCompensacionSaldosAFavor
        If SaldoAFavor + Remanente > 0 Then
            CompensacionSaldosAFavor.SaldoAFavor = SaldoAFavor
            CompensacionSaldosAFavor.RemanenteSalFav = Remanente
            CompensacionSaldosAFavor.Año = Anio
        Else
            CompensacionSaldosAFavor = Nothing
        End If

        OtrosPagos.Add(New NominaOtroPago With {
                            .Clave = Clave,
                            .Concepto = Concepto,
                            .Importe = FormatCurrency(Importe, 2),
                            .TipoOtroPago = DevuelveCodigoDeListaEnumerable(Of c_TipoOtroPago)(TipoOtroPago),
                            .SubsidioAlEmpleo = SubsidioAlEmpleo,
                            .CompensacionSaldosAFavor = CompensacionSaldosAFavor
                            })

    End Sub

    ''' <summary>
    ''' A single payment takes priority over installments. For example, TotalUnaExhibicion 5000 with
    ''' TotalParcialidad 1000 keeps only the 5000, and MontoDiario is left out. The installment form
    ''' is used only when the single payment is zero or less.
    ''' </summary>
    Public Sub AgregaJubilacionPensionRetiroNomina(TotalUnaExhibicion As Double, TotalParcialidad As Double, IngresoAcumulable As Double, IngresoNoAcumulable As Double, MontoDiario As Double)

        If TotalUnaExhibicion > 0 Then
            ' The amounts are formatted as "0.00" strings when assigned, and the Specified flags
            ' mark which of the two mutually exclusive fields gets written.
            cPercepcionesNomina.JubilacionPensionRetiro = New NominaPercepcionesJubilacionPensionRetiro With {
                .IngresoAcumulable = Format(IngresoAcumulable, "0.00"),
                .IngresoNoAcumulable = Format(IngresoNoAcumulable, "0.00"),
                .MontoDiario = Nothing,
                .MontoDiarioSpecified = False,
                .TotalParcialidad = Nothing,
                .TotalParcialidadSpecified = False,
                .TotalUnaExhibicion = Format(TotalUnaExhibicion, "0.00"),
                .TotalUnaExhibicionSpecified = True
            }
            cPercepcionesNomina.TotalJubilacionPensionRetiro = TotalUnaExhibicion
            cPercepcionesNomina.TotalJubilacionPensionRetiroSpecified = True
        ElseIf TotalParcialidad > 0 Then
            cPercepcionesNomina.JubilacionPensionRetiro = New NominaPercepcionesJubilacionPensionRetiro With {
                .IngresoAcumulable = Format(IngresoAcumulable, "0.00"),
                .IngresoNoAcumulable = Format(IngresoNoAcumulable, "0.00"),
                .MontoDiario = Format(MontoDiario, "0.00"),
                .MontoDiarioSpecified = True,
                .TotalParcialidad = Format(TotalParcialidad, "0.00"),
                .TotalParcialidadSpecified = True,
                .TotalUnaExhibicion = Nothing,
                .TotalUnaExhibicionSpecified = False
            }

            ' For installments, the retirement total is the installment amount and not the daily
            ' amount.
            cPercepcionesNomina.TotalJubilacionPensionRetiro = TotalParcialidad
            cPercepcionesNomina.TotalJubilacionPensionRetiroSpecified = True

        Else
            ' If neither amount is positive, the retirement block is removed, but
            ' TotalJubilacionPensionRetiro and its flag are left as they were.
            cPercepcionesNomina.JubilacionPensionRetiro = Nothing
        End If

    End Sub
End Class
