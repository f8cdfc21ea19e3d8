Namespace CreacionCartaPorte
''' <summary>
''' The operator (figura de transporte) of a waybill, as frmOperador fills it and
''' OperadorConexiones.OperadorGuarda sends it.
''' </summary>
Public Class Operador

  ''' <summary>
  ''' The list behind PartesTransporte. The constructor creates it, so it is never Nothing. It grows
  ''' through AnadeParteTransporte, or through the list that PartesTransporte hands out.
  ''' </summary>
  Private _partesTransporte As List(Of String)

  ''' <summary>
  ''' Every string property starts as String.Empty rather than Nothing, and the Boolean flags start
  ''' False. Fields the form never sets therefore reach OperadorGuarda as empty strings and False.
  ''' </summary>
  Public Sub New(ByVal llaveGeneradaCartaPorte As String)
    Me.LlaveGeneradaCartaPorte = llaveGeneradaCartaPorte
    _partesTransporte = New List(Of String)
    TipoFigura = String.Empty
    Rfc = String.Empty
    NumLicencia = String.Empty
    NumRegIdTrib = String.Empty
    Nombre = String.Empty
    ApPaterno = String.Empty
    ApMaterno = String.Empty
    ResidenciaFiscal = String.Empty
    Calle = String.Empty
    NumExt = String.Empty
    NumInt = String.Empty
    Pais = String.Empty
    Estado = String.Empty
    Municipio = String.Empty
    Localidad = String.Empty
    Colonia = String.Empty
    CodigoPostal = String.Empty
    Referencia = String.Empty
  End Sub

  Public Property LlaveGeneradaCartaPorte As String
  Public Property TipoFigura As String
  Public Property Rfc As String
  Public Property NumLicencia As String
  Public Property EsTransportistaExtranjero As Boolean
  Public Property EsTransportistaNacional As Boolean
  Public Property NumRegIdTrib As String
  Public Property Nombre As String
  Public Property ApPaterno As String
  Public Property ApMaterno As String
  Public Property ResidenciaFiscal As String
  Public Property Calle As String
  Public Property NumExt As String
  Public Property NumInt As String
  Public Property SinNumInt As Boolean
  Public Property SinNumExt As Boolean
  Public Property Pais As String
  Public Property Estado As String
  Public Property Municipio As String
  Public Property Localidad As String
  Public Property Colonia As String
  Public Property CodigoPostal As String
  Public Property Referencia As String

  ''' <summary>
  ''' The part is appended with no checks, so duplicates and empty strings are kept. A part
  ''' containing ";" would read as two parts once OperadorGuarda joins the list.
  ''' </summary>
  Public Sub AnadeParteTransporte(ByVal parte As String)
    _partesTransporte.Add(parte)
  End Sub

  ''' <summary>
  ''' Returns the field itself, so a caller that adds to or clears this list changes what
  ''' OperadorGuarda sends.
  ''' </summary>
  Public ReadOnly Property PartesTransporte As List(Of String)
    Get
      Return _partesTransporte
    End Get
  End Property

End Class
End Namespace
