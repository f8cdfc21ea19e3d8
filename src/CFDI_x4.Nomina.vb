' Builds the payroll (Nomina 1.2) complement of a CFDI and turns it into XML. The Agrega* methods
' collect deductions, incapacities and severance data in instance fields. NominaV2, NominaV3 or
' Nomina then turn that data into one Nomina object, append it to NodoNominas, and reset every
' collecting field for the next payroll. So the Agrega* calls must come before the build call.
' SerializarNomina12 writes a Nomina to a temporary file, and DevuelveNodoNominas and
' AgregaNodoNomina12 read it back as an XmlElement. AgregaSchemaLocationNomina12 patches a saved
' CFDI file, and AgregaPagoTotales fills the payment totals object PagosTotal.
Imports System.Web
Imports System.IO
Imports System.Xml.Serialization
Imports System.Security.Cryptography
Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml
Imports System.Xml.Linq
Imports Newtonsoft.Json
Imports System.Linq
Imports System.Runtime.InteropServices

Partial Public Class CFDI_x4

    'Para Nomina 1.2


    Public Sub AgregaSeparacionIndemnizacionNomina(ByVal TotalPagado As Double, ByVal NumAñosServicio As Integer, ByVal UltimoSueldoMensOrd As Double, ByVal IngresoAcumulable As Double, _
    ByVal IngresoNoAcumulable As Double)

        ' Only a positive total creates the severance node. Zero or a negative amount sets
        ' SeparacionIndemnizacion to Nothing, which drops any node an earlier call had set.
        If TotalPagado > 0 Then
            Me.cPercepcionesNomina.SeparacionIndemnizacion = New NominaPercepcionesSeparacionIndemnizacion
            With Me.cPercepcionesNomina.SeparacionIndemnizacion
                .NumAñosServicio = NumAñosServicio
                ' Format with "0.00" rounds to two decimals as text before the value is assigned;
                ' for example 1234.567 becomes "1234.57".
                .TotalPagado = Format(TotalPagado, "0.00")
                .UltimoSueldoMensOrd = Format(UltimoSueldoMensOrd, "0.00")
                .IngresoAcumulable = Format(IngresoAcumulable, "0.00")
                .IngresoNoAcumulable = Format(IngresoNoAcumulable, "0.00")
            End With
            ' NominaV2 and NominaV3 add this subtotal into TotalPercepciones. The Specified flag
            ' is what makes XmlSerializer write the optional attribute.
            Me.cPercepcionesNomina.TotalSeparacionIndemnizacion = CDec(TotalPagado)
            Me.cPercepcionesNomina.TotalSeparacionIndemnizacionSpecified = True
        Else
            Me.cPercepcionesNomina.SeparacionIndemnizacion = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Each call appends to the deduccion list and rebuilds the array from the whole list, so the
    ''' node always holds every deduction added since the last build call.
    ''' </summary>
    Public Sub AgregaDeduccionesNomina(ByVal Clave As String, ByVal Concepto As String, ByVal Importe As Double, ByVal TipoDeduccion As String)
        Me.deduccion.Add(New NominaDeduccionesDeduccion With {.Clave = Clave, .Concepto = Concepto, .Importe = FormatCurrency(Importe, 2), .TipoDeduccion = TipoDeduccion})
        Me.cDeduccionesNomina.Deduccion = deduccion.ToArray
        ' Type "002" adds to TotalImpuestosRetenidos and every other type adds to
        ' TotalOtrasDeducciones, using the unrounded Importe. For example, ("002", 500) followed
        ' by ("001", 200) gives 500 and 200, and the build call later reports TotalDeducciones
        ' 700.
        If TipoDeduccion = "002" Then
            With Me.cDeduccionesNomina
                .TotalImpuestosRetenidos += Importe
                .TotalImpuestosRetenidosSpecified = True
            End With
        Else
            With Me.cDeduccionesNomina
                .TotalOtrasDeducciones += Importe
                .TotalOtrasDeduccionesSpecified = True
            End With
        End If
    End Sub

    Public Sub AgregaIncapacidadesNomina(ByVal DiasIncapacidad As Integer, ByVal ImporteMonetario As Double, ByVal TipoIncapacidad As String)
        ' ImporteMonetarioSpecified is true only for a positive amount, so a zero-amount
        ' incapacity leaves that attribute out. The type code string is mapped to a
        ' c_TipoIncapacidad value through DevuelveCodigoDeListaEnumerable.
        Me.Incapacidades.Add(New NominaIncapacidad With {.DiasIncapacidad = DiasIncapacidad, .ImporteMonetario = FormatCurrency(ImporteMonetario, 2), _
        .ImporteMonetarioSpecified = IIf(ImporteMonetario > 0, True, False), .TipoIncapacidad = DevuelveCodigoDeListaEnumerable(Of c_TipoIncapacidad)(TipoIncapacidad)})
    End Sub

    ''' <summary>
    ''' Builds one Nomina from the fields filled by the Agrega* methods and by whatever code filled
    ''' the emisor, receptor, perceptions and other payments. It then stores the result and resets
    ''' all of those fields. A second call with no new Agrega* calls in between produces a payroll
    ''' with no totals.
    ''' </summary>
    Public Sub NominaV2(ByVal TipoNomina As String, _
                        ByVal FechaPago As Date, _
                        ByVal FechaInicialPago As Date, _
                        ByVal FechaFinalPago As Date, _
                        ByVal NumDiasPagados As Double)
        Me.cNomina = New Nomina
        With Me.cNomina
            .Version = "1.2"
            ' Enum.Parse throws ArgumentException when the text is neither a c_TipoNomina member
            ' name (the match is case-sensitive) nor a number.
            .TipoNomina = [Enum].Parse(GetType(c_TipoNomina), TipoNomina)
            .FechaPago = FechaPago
            .FechaInicialPago = FechaInicialPago
            .FechaFinalPago = FechaFinalPago
            .NumDiasPagados = CDec(NumDiasPagados)

            ' TotalPercepciones is the sum of the retirement, severance and salary subtotals,
            ' written only when that sum is positive. For example, 0 + 0 + 10000 gives 10000 with
            ' the flag set; three zeros leave the attribute out.
            If (Me.cPercepcionesNomina.TotalJubilacionPensionRetiro + Me.cPercepcionesNomina.TotalSeparacionIndemnizacion + Me.cPercepcionesNomina.TotalSueldos) > 0 Then
                .TotalPercepciones = Me.cPercepcionesNomina.TotalJubilacionPensionRetiro + Me.cPercepcionesNomina.TotalSeparacionIndemnizacion + Me.cPercepcionesNomina.TotalSueldos
                .TotalPercepcionesSpecified = True
            Else
                .TotalPercepcionesSpecified = False
            End If

            ' Same rule for deductions: with 500 withheld tax and 200 other deductions,
            ' TotalDeducciones is 700. A zero sum omits the attribute.
            If Me.cDeduccionesNomina.TotalOtrasDeducciones + Me.cDeduccionesNomina.TotalImpuestosRetenidos > 0 Then
                .TotalDeducciones = Me.cDeduccionesNomina.TotalOtrasDeducciones + Me.cDeduccionesNomina.TotalImpuestosRetenidos
                .TotalDeduccionesSpecified = True
            Else
                .TotalDeduccionesSpecified = False
            End If

            .Emisor = Me.cEmisorNomina
            .Receptor = Me.cReceptorNomina

            ' The Percepciones node is attached only once its Percepcion array has been assigned;
            ' otherwise the element is left out.
            If Me.cPercepcionesNomina.Percepcion Is Nothing Then
                .Percepciones = Nothing
            Else
                .Percepciones = Me.cPercepcionesNomina
            End If
            
            ' TotalOtrosPagos is the sum of Importe over the collected other payments; for
            ' example, 100 and 50 give 150. ToArray copies the list, so clearing the list below
            ' does not empty the stored array.
            If Me.OtrosPagos.Count > 0 Then
                .TotalOtrosPagos = Me.OtrosPagos.Sum(Function(n) n.Importe)
                .TotalOtrosPagosSpecified = True
                .OtrosPagos = OtrosPagos.ToArray()
            Else
                .TotalOtrosPagos = Decimal.Zero
                .TotalOtrosPagosSpecified = False
                .OtrosPagos = Nothing
            End If

            ' Deducciones is attached only when its array exists and holds at least one entry.
            ' Both checks are needed because the array stays Nothing until AgregaDeduccionesNomina
            ' runs.
            If Me.cDeduccionesNomina.Deduccion IsNot Nothing Then
                If Me.cDeduccionesNomina.Deduccion.Count > 0 Then
                    .Deducciones = Me.cDeduccionesNomina
                Else
                    .Deducciones = Nothing
                End If
            Else
                .Deducciones = Nothing
            End If

            
            If Incapacidades.Count > 0 Then
                .Incapacidades = Incapacidades.ToArray
            Else
                .Incapacidades = Nothing
            End If

        End With
        ' The finished object is kept in NodoNominas. The fields below are then given new
        ' instances rather than changed, so the stored payroll keeps its own data.
        Me.NodoNominas.Add(cNomina)

        ' Each collecting list is cleared and replaced with an empty one so the next payroll
        ' starts from nothing. Percepcion is reset here too, although this method never reads it.
        Me.Percepcion.Clear()
        Me.Percepcion = Nothing
        Me.Percepcion = New List(Of NominaPercepcionesPercepcion)

        Me.deduccion.Clear()
        Me.deduccion = Nothing
        Me.deduccion = New List(Of NominaDeduccionesDeduccion)

        Me.OtrosPagos.Clear()
        Me.OtrosPagos = Nothing
        Me.OtrosPagos = New List(Of NominaOtroPago)

        Me.Incapacidades.Clear()
        Me.Incapacidades = Nothing
        Me.Incapacidades = New List(Of NominaIncapacidad)


        Me.cNomina = Nothing

        Me.cEmisorNomina = Nothing
        Me.cReceptorNomina = Nothing
        Me.cNominaEmisorEntidadSNCF = Nothing
        Me.cPercepcionesNomina = Nothing
        Me.cDeduccionesNomina = Nothing

        ' Fresh empty objects replace the ones handed to the stored Nomina. Agrega* calls for the
        ' next payroll therefore never change the one just built.
        Me.cEmisorNomina = New NominaEmisor
        Me.cReceptorNomina = New NominaReceptor
        Me.cNominaEmisorEntidadSNCF = New NominaEmisorEntidadSNCF
        Me.cPercepcionesNomina = New NominaPercepciones
        Me.cDeduccionesNomina = New NominaDeducciones

    End Sub

    ''' <summary>
    ''' Performs exactly the same steps as NominaV2, including the final reset of all collecting
    ''' fields.
    ''' </summary>
    Public Sub NominaV3(ByVal TipoNomina As String, _
                        ByVal FechaPago As Date, _
                        ByVal FechaInicialPago As Date, _
                        ByVal FechaFinalPago As Date, _
                        ByVal NumDiasPagados As Double)
        Me.cNomina = New Nomina
        With Me.cNomina
            .Version = "1.2"
            .TipoNomina = [Enum].Parse(GetType(c_TipoNomina), TipoNomina)
            .FechaPago = FechaPago
            .FechaInicialPago = FechaInicialPago
            .FechaFinalPago = FechaFinalPago
            .NumDiasPagados = CDec(NumDiasPagados)

            If (Me.cPercepcionesNomina.TotalJubilacionPensionRetiro + Me.cPercepcionesNomina.TotalSeparacionIndemnizacion + Me.cPercepcionesNomina.TotalSueldos) > 0 Then
                .TotalPercepciones = Me.cPercepcionesNomina.TotalJubilacionPensionRetiro + Me.cPercepcionesNomina.TotalSeparacionIndemnizacion + Me.cPercepcionesNomina.TotalSueldos
                .TotalPercepcionesSpecified = True
            Else
                .TotalPercepcionesSpecified = False
            End If

            If Me.cDeduccionesNomina.TotalOtrasDeducciones + Me.cDeduccionesNomina.TotalImpuestosRetenidos > 0 Then
                .TotalDeducciones = Me.cDeduccionesNomina.TotalOtrasDeducciones + Me.cDeduccionesNomina.TotalImpuestosRetenidos
                .TotalDeduccionesSpecified = True
            Else
                .TotalDeduccionesSpecified = False
            End If

            .Emisor = Me.cEmisorNomina
            .Receptor = Me.cReceptorNomina

            If Me.cPercepcionesNomina.Percepcion Is Nothing Then
                .Percepciones = Nothing
            Else
                .Percepciones = Me.cPercepcionesNomina
            End If

            If Me.OtrosPagos.Count > 0 Then
                .TotalOtrosPagos = Me.OtrosPagos.Sum(Function(n) n.Importe)
                .TotalOtrosPagosSpecified = True
                .OtrosPagos = OtrosPagos.ToArray()
            Else
                .TotalOtrosPagos = Decimal.Zero
                .TotalOtrosPagosSpecified = False
                .OtrosPagos = Nothing
            End If

            If Me.cDeduccionesNomina.Deduccion IsNot Nothing Then
                If Me.cDeduccionesNomina.Deduccion.Count > 0 Then
                    .Deducciones = Me.cDeduccionesNomina
                Else
                    .Deducciones = Nothing
                End If
            Else
                .Deducciones = Nothing
            End If


            If Incapacidades.Count > 0 Then
                .Incapacidades = Incapacidades.ToArray
            Else
                .Incapacidades = Nothing
            End If

        End With
        Me.NodoNominas.Add(cNomina)

        Me.Percepcion.Clear()
        Me.Percepcion = Nothing
        Me.Percepcion = New List(Of NominaPercepcionesPercepcion)

        Me.deduccion.Clear()
        Me.deduccion = Nothing
        Me.deduccion = New List(Of NominaDeduccionesDeduccion)

        Me.OtrosPagos.Clear()
        Me.OtrosPagos = Nothing
        Me.OtrosPagos = New List(Of NominaOtroPago)

        Me.Incapacidades.Clear()
        Me.Incapacidades = Nothing
        Me.Incapacidades = New List(Of NominaIncapacidad)


        Me.cNomina = Nothing

        Me.cEmisorNomina = Nothing
        Me.cReceptorNomina = Nothing
        Me.cNominaEmisorEntidadSNCF = Nothing
        Me.cPercepcionesNomina = Nothing
        Me.cDeduccionesNomina = Nothing

        Me.cEmisorNomina = New NominaEmisor
        Me.cReceptorNomina = New NominaReceptor
        Me.cNominaEmisorEntidadSNCF = New NominaEmisorEntidadSNCF
        Me.cPercepcionesNomina = New NominaPercepciones
        Me.cDeduccionesNomina = New NominaDeducciones

    End Sub

    ''' <summary>
    ''' Takes every part as an argument instead of reading the collecting fields. Percepciones,
    ''' Deducciones, Deducciones.Deduccion, OtrosPagos and Incapacidades must not be Nothing, since
    ''' each is read without a check. The method still stores the result in NodoNominas and resets
    ''' the class fields afterwards.
    ''' </summary>
    Public Sub Nomina(ByVal TipoNomina As c_TipoNomina, ByVal FechaPago As Date, ByVal FechaInicialPago As Date, ByVal FechaFinalPago As Date, ByVal NumDiasPagados As Double, _
    ByVal Emisor As NominaEmisor, ByVal Receptor As NominaReceptor, ByVal Percepciones As NominaPercepciones, ByVal OtrosPagos As List(Of NominaOtroPago), _
    ByVal Deducciones As NominaDeducciones, ByVal Incapacidades As List(Of NominaIncapacidad))

        Me.cNomina = New Nomina

        With Me.cNomina
            .Version = "1.2"
            .TipoNomina = TipoNomina
            .FechaPago = FechaPago
            .FechaInicialPago = FechaInicialPago
            .FechaFinalPago = FechaFinalPago
            ' Only fractional day counts are rounded to three decimals, for example 15.4567
            ' becomes 15.457. Whole counts such as 15 are assigned unchanged.
            If NumDiasPagados - Int(NumDiasPagados) > 0 Then
                .NumDiasPagados = Format(NumDiasPagados, "0.000")
            Else
                .NumDiasPagados = NumDiasPagados
            End If


            ' The totals are taken from the Percepciones and Deducciones arguments by the same
            ' positive-sum rules as NominaV2.
            If (Percepciones.TotalJubilacionPensionRetiro + Percepciones.TotalSeparacionIndemnizacion + Percepciones.TotalSueldos) > 0 Then
                .TotalPercepciones = Percepciones.TotalJubilacionPensionRetiro + Percepciones.TotalSeparacionIndemnizacion + Percepciones.TotalSueldos
                .TotalPercepcionesSpecified = True
            Else
                .TotalPercepcionesSpecified = False
            End If

            If Deducciones.TotalOtrasDeducciones + Deducciones.TotalImpuestosRetenidos > 0 Then
                .TotalDeducciones = Deducciones.TotalOtrasDeducciones + Deducciones.TotalImpuestosRetenidos
                .TotalDeduccionesSpecified = True
            Else
                .TotalDeduccionesSpecified = False
            End If

            .Emisor = Emisor
            .Receptor = Receptor
            .Percepciones = Percepciones
            ' Unlike NominaV2, a non-empty list whose amounts add up to zero still attaches its
            ' array but omits the TotalOtrosPagos attribute. An example is a single payment with
            ' Importe 0.
            If OtrosPagos.Count > 0 Then
                If OtrosPagos.Sum(Function(n) n.Importe) > 0 Then
                    .TotalOtrosPagos = OtrosPagos.Sum(Function(n) n.Importe)
                    .TotalOtrosPagosSpecified = True
                Else
                    .TotalOtrosPagosSpecified = False
                End If
                .OtrosPagos = OtrosPagos.ToArray()
            Else
                .TotalOtrosPagos = Decimal.Zero
                .TotalOtrosPagosSpecified = False
                .OtrosPagos = Nothing
            End If

            If Deducciones.Deduccion.Count > 0 Then
                .Deducciones = Deducciones
            Else
                .Deducciones = Nothing
            End If

            If Incapacidades.Count > 0 Then
                .Incapacidades = Incapacidades.ToArray
            Else
                .Incapacidades = Nothing
            End If

        End With

        Me.NodoNominas.Add(cNomina)

        ' Me. points at the class fields, not the parameters of the same names, so the lists the
        ' caller passed in are not cleared.
        Me.Percepcion.Clear()
        Me.Percepcion = Nothing
        Me.Percepcion = New List(Of NominaPercepcionesPercepcion)

        Me.deduccion.Clear()
        Me.deduccion = Nothing
        Me.deduccion = New List(Of NominaDeduccionesDeduccion)

        Me.OtrosPagos.Clear()
        Me.OtrosPagos = Nothing
        Me.OtrosPagos = New List(Of NominaOtroPago)

        Me.Incapacidades.Clear()
        Me.Incapacidades = Nothing
        Me.Incapacidades = New List(Of NominaIncapacidad)


        Me.cNomina = Nothing

        Me.cEmisorNomina = Nothing
        Me.cReceptorNomina = Nothing
        Me.cNominaEmisorEntidadSNCF = Nothing
        Me.cPercepcionesNomina = Nothing
        Me.cDeduccionesNomina = Nothing

        Me.cEmisorNomina = New NominaEmisor
        Me.cReceptorNomina = New NominaReceptor
        Me.cNominaEmisorEntidadSNCF = New NominaEmisorEntidadSNCF
        Me.cPercepcionesNomina = New NominaPercepciones
        Me.cDeduccionesNomina = New NominaDeducciones

    End Sub

    ''' <summary>
    ''' Loads the CFDI file at the given path, adds the nomina12 namespace and schema pair to the
    ''' root's existing schemaLocation value, separated by a space, and saves the file over itself.
    ''' The root must already have a schemaLocation attribute; otherwise FirstOrDefault returns
    ''' Nothing and SetValue throws.
    ''' </summary>
    Private Sub AgregaSchemaLocationNomina12(ByVal cfdi As String)
        Dim document As XDocument = XDocument.Load(cfdi)
        Dim schemaLocationAttr As XAttribute = document.Root.Attributes().FirstOrDefault(Function(x) x.Name.LocalName.Equals("schemaLocation"))
        Dim schemaLocationDef As String = "http://www.sat.gob.mx/nomina12 http://www.sat.gob.mx/sitio_internet/cfd/nomina/nomina12.xsd"
        schemaLocationAttr.SetValue(schemaLocationAttr.Value & " " & schemaLocationDef)
        document.Save(cfdi)
    End Sub

    ''' <summary>
    ''' Serializes the payroll to a temporary file, loads it, and deletes the file. It returns an
    ''' array holding the payroll element and, when mTieneLeyenda is set, the element from
    ''' DevuelveNodoLeyendas. The returned nodes belong to the local XmlDocument, so they must be
    ''' imported (for example with ImportNode) before another document can append them.
    ''' </summary>
    Private Function AgregaNodoNomina12(ByVal nom As Nomina)
        Dim xmlnom As New XmlDocument
        Dim ListaNodos As List(Of XmlElement)
        Try
            Dim strpath As String = SerializarNomina12(nom)
            xmlnom.Load(strpath)
            If File.Exists(strpath) Then File.Delete(strpath)
        Catch ex As Exception
            Throw
        End Try

        ' Removes only the explicit xmlns:nomina12 declaration attribute from the first
        ' nomina12:Nomina element. The element's namespace URI itself is unchanged.
        xmlnom.GetElementsByTagName("nomina12:Nomina").Item(0).Attributes.RemoveNamedItem("xmlns:nomina12")
        ListaNodos = New List(Of XmlElement)
        ListaNodos.Add(xmlnom.DocumentElement)
        If Me.mTieneLeyenda Then
            ListaNodos.Add(DevuelveNodoLeyendas())
        End If
        Return ListaNodos.ToArray
    End Function
    ''' <summary>
    ''' Same serialize, reload and delete sequence as AgregaNodoNomina12, but it returns only the
    ''' payroll element, with no legend node.
    ''' </summary>
    Private Function DevuelveNodoNominas(ByVal nom As Nomina) As XmlElement
        Dim xmlnom As New XmlDocument
        Try
            Dim strpath As String = SerializarNomina12(nom)
            xmlnom.Load(strpath)
            If File.Exists(strpath) Then File.Delete(strpath)
        Catch ex As Exception
            Dim mess As String = ex.Message
            Throw
        End Try
        xmlnom.GetElementsByTagName("nomina12:Nomina").Item(0).Attributes.RemoveNamedItem("xmlns:nomina12")
        Return xmlnom.DocumentElement
    End Function
    ''' <summary>
    ''' Returns the path of a temporary file holding the serialized payroll; the caller must delete
    ''' that file. The prefix mapping makes the output use nomina12 as the prefix for the payroll
    ''' namespace.
    ''' </summary>
    Private Function SerializarNomina12(ByVal nom As Nomina) As String
        Dim pathxml As String
        Dim xmlTextWriter As XmlTextWriter
        Dim allNameSpaces As XmlSerializerNamespaces
        Dim s As Encoding = Encoding.UTF8

        Dim wrutaact As String = Environment.CurrentDirectory
        ' GetTempFileName creates an empty file to reserve a unique name. That file is deleted so
        ' XmlTextWriter creates it anew.
        pathxml = Path.GetTempFileName
        If File.Exists(pathxml) Then
            File.Delete(pathxml)
        End If
        xmlTextWriter = New XmlTextWriter(pathxml, s)
        allNameSpaces = New XmlSerializerNamespaces
        allNameSpaces.Add("nomina12", "http://www.sat.gob.mx/nomina12")
        Dim serializar As New XmlSerializer(GetType(Nomina))
        Try
            serializar.Serialize(xmlTextWriter, nom, allNameSpaces)
        Finally
            xmlTextWriter.Close()
        End Try
        xmlTextWriter = Nothing
        allNameSpaces = Nothing
        Return pathxml
    End Function


    ''' <summary>
    ''' Sets each payment total on PagosTotal rounded to two decimals with FormatNumber. Each
    ''' optional total gets a Specified flag that is true only for a positive value, so zero totals
    ''' are left out of the XML. MontoTotalPagos has no flag and is always written.
    ''' </summary>
    Public Sub AgregaPagoTotales(ByVal TotalRetencionesIVA As Double, _
ByVal TotalRetencionesISR As Double, _
ByVal TotalRetencionesIEPS As Double, _
ByVal TotalTrasladosBaseIVA16 As Double, _
ByVal TotalTrasladosImpuestoIVA16 As Double, _
ByVal TotalTrasladosBaseIVA8 As Double, _
ByVal TotalTrasladosImpuestoIVA8 As Double, _
ByVal TotalTrasladosBaseIVA0 As Double, _
ByVal TotalTrasladosImpuestoIVA0 As Double, _
ByVal TotalTrasladosBaseIVAExento As Double, _
ByVal MontoTotalPagos As Double)

        With Me.PagosTotal
            ' For example, an IVA retention of 0 is still assigned as 0.00, but the false flag on
            ' the next line keeps the attribute out of the output.
            .TotalRetencionesIVA = FormatNumber(TotalRetencionesIVA, 2)
            .TotalRetencionesIVASpecified = IIf(TotalRetencionesIVA > 0, True, False)

            .TotalRetencionesISR = FormatNumber(TotalRetencionesISR, 2)
            .TotalRetencionesISRSpecified = IIf(TotalRetencionesISR > 0, True, False)

            .TotalRetencionesIEPS = FormatNumber(TotalRetencionesIEPS, 2)
            .TotalRetencionesIEPSSpecified = IIf(TotalRetencionesIEPS > 0, True, False)


            .TotalTrasladosBaseIVA16 = FormatNumber(TotalTrasladosBaseIVA16, 2)
            .TotalTrasladosBaseIVA16Specified = IIf(TotalTrasladosBaseIVA16 > 0, True, False)

            .TotalTrasladosImpuestoIVA16 = FormatNumber(TotalTrasladosImpuestoIVA16, 2)
            .TotalTrasladosImpuestoIVA16Specified = IIf(TotalTrasladosImpuestoIVA16 > 0, True, False)

            .TotalTrasladosBaseIVA8 = FormatNumber(TotalTrasladosBaseIVA8, 2)
            .TotalTrasladosBaseIVA8Specified = IIf(TotalTrasladosBaseIVA8 > 0, True, False)

            .TotalTrasladosImpuestoIVA8 = FormatNumber(TotalTrasladosImpuestoIVA8, 2)
            .TotalTrasladosImpuestoIVA8Specified = IIf(TotalTrasladosImpuestoIVA8 > 0, True, False)

            .TotalTrasladosBaseIVA0 = FormatNumber(TotalTrasladosBaseIVA0, 2)
            .TotalTrasladosBaseIVA0Specified = IIf(TotalTrasladosBaseIVA0 > 0, True, False)

            .TotalTrasladosImpuestoIVA0 = FormatNumber(TotalTrasladosImpuestoIVA0, 2)
            .TotalTrasladosImpuestoIVA0Specified = IIf(TotalTrasladosBaseIVA0 > 0, True, False)

            .TotalTrasladosBaseIVAExento = FormatNumber(TotalTrasladosBaseIVAExento, 2)
            .TotalTrasladosBaseIVAExentoSpecified = IIf(TotalTrasladosBaseIVAExento > 0, True, False)

            .MontoTotalPagos = FormatNumber(MontoTotalPagos, 2)
        End With


    End Sub



End Class
