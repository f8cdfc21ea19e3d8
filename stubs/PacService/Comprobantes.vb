' Stand-in for the PAC and the SAT's CFDI status service (see ServicioPac.vb): what it has stamped
' and cancelled, kept in memory and, when a file is named, in that file (rewritten on each change).

''' <summary>One CFDI that the stand-in stamped, with its state.</summary>
Public Class CfdiTimbrado
    Public UUID As String
    Public RfcEmisor As String
    Public RfcReceptor As String
    Public Total As Decimal
    Public Serie As String
    Public Folio As String
    Public Sello As String
    Public FechaTimbrado As String
    ''' <summary>"Vigente" or "Cancelado".</summary>
    Public Estado As String = "Vigente"
    Public FechaCancelacion As String = ""
    Public Motivo As String = ""
    Public UUIDRelacionado As String = ""
    ''' <summary>The stamped CFDI as sent back, its TimbreFiscalDigital alone, and the cancellation receipt.</summary>
    Public XmlTimbrado As String
    Public Timbre As String
    Public Acuse As String = ""
    ''' <summary>UUIDs that this CFDI names as related (CfdiRelacionado, DoctoRelacionado of a payment).</summary>
    Public Relacionados As New List(Of String)
End Class

Public Class Comprobantes

    Private ReadOnly Archivo As String
    Private ReadOnly PorUuid As New Dictionary(Of String, CfdiTimbrado)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>Stamps left to the account; each new stamp takes one.</summary>
    Public Property Saldo As Integer = 1000

    Public Sub New(Archivo As String)
        Me.Archivo = Archivo
        If Archivo IsNot Nothing AndAlso File.Exists(Archivo) Then Cargar()
    End Sub

    Public Function Busca(UUID As String) As CfdiTimbrado
        Dim C As CfdiTimbrado = Nothing
        If UUID IsNot Nothing AndAlso PorUuid.TryGetValue(UUID.Trim(), C) Then Return C
        Return Nothing
    End Function

    ''' <summary>The CFDI stamped earlier with this seal, if any.</summary>
    Public Function BuscaPorSello(Sello As String) As CfdiTimbrado
        If String.IsNullOrEmpty(Sello) Then Return Nothing
        Return PorUuid.Values.FirstOrDefault(Function(C) C.Sello = Sello)
    End Function

    Public Function BuscaPorFolio(RfcEmisor As String, Serie As String, Folio As String) As CfdiTimbrado
        Return PorUuid.Values.FirstOrDefault(Function(C) String.Equals(C.RfcEmisor, RfcEmisor, StringComparison.OrdinalIgnoreCase) AndAlso
                                                       C.Serie = Serie AndAlso C.Folio = Folio)
    End Function

    ''' <summary>True when a CFDI still in force names this UUID as related.</summary>
    Public Function TieneRelacionadosVigentes(UUID As String) As Boolean
        Return PorUuid.Values.Any(Function(C) C.Estado = "Vigente" AndAlso
                                      C.Relacionados.Contains(UUID, StringComparer.OrdinalIgnoreCase))
    End Function

    Public Sub Agrega(C As CfdiTimbrado)
        PorUuid(C.UUID) = C
        Guardar()
    End Sub

    Public Sub Guardar()
        If Archivo Is Nothing Then Return
        Dim Raiz As New XElement("PacService", New XAttribute("Saldo", Saldo))
        For Each C In PorUuid.Values
            Raiz.Add(New XElement("Cfdi",
                New XAttribute("UUID", C.UUID), New XAttribute("RfcEmisor", C.RfcEmisor),
                New XAttribute("RfcReceptor", C.RfcReceptor), New XAttribute("Total", C.Total.ToString(CultureInfo.InvariantCulture)),
                New XAttribute("Serie", C.Serie), New XAttribute("Folio", C.Folio), New XAttribute("Sello", C.Sello),
                New XAttribute("FechaTimbrado", C.FechaTimbrado), New XAttribute("Estado", C.Estado),
                New XAttribute("FechaCancelacion", C.FechaCancelacion), New XAttribute("Motivo", C.Motivo),
                New XAttribute("UUIDRelacionado", C.UUIDRelacionado),
                New XAttribute("Relacionados", String.Join(" ", C.Relacionados)),
                New XElement("XmlTimbrado", C.XmlTimbrado), New XElement("Timbre", C.Timbre), New XElement("Acuse", C.Acuse)))
        Next
        Dim Temporal = Archivo & ".tmp"
        File.WriteAllText(Temporal, Raiz.ToString(), New UTF8Encoding(False))
        If File.Exists(Archivo) Then File.Delete(Archivo)
        File.Move(Temporal, Archivo)
    End Sub

    Private Sub Cargar()
        Dim Raiz = XElement.Load(Archivo)
        If Raiz.Attribute("Saldo") IsNot Nothing Then Saldo = Integer.Parse(Raiz.Attribute("Saldo").Value, CultureInfo.InvariantCulture)
        For Each E In Raiz.Elements("Cfdi")
            Dim C As New CfdiTimbrado With {
                .UUID = E.Attribute("UUID").Value, .RfcEmisor = E.Attribute("RfcEmisor").Value,
                .RfcReceptor = E.Attribute("RfcReceptor").Value,
                .Total = Decimal.Parse(E.Attribute("Total").Value, CultureInfo.InvariantCulture),
                .Serie = E.Attribute("Serie").Value, .Folio = E.Attribute("Folio").Value, .Sello = E.Attribute("Sello").Value,
                .FechaTimbrado = E.Attribute("FechaTimbrado").Value, .Estado = E.Attribute("Estado").Value,
                .FechaCancelacion = E.Attribute("FechaCancelacion").Value, .Motivo = E.Attribute("Motivo").Value,
                .UUIDRelacionado = E.Attribute("UUIDRelacionado").Value,
                .XmlTimbrado = E.Element("XmlTimbrado").Value, .Timbre = E.Element("Timbre").Value, .Acuse = E.Element("Acuse").Value}
            C.Relacionados.AddRange(E.Attribute("Relacionados").Value.Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
            PorUuid(C.UUID) = C
        Next
    End Sub

End Class
