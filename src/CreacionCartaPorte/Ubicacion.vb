Namespace CreacionCartaPorte
''' <summary>
''' One stop of a waybill (origin, intermediate destination or final destination), as frmUbicacion
''' fills it and UbicacionConexiones.UbicacionGuarda sends it.
''' </summary>
Public Class Ubicacion

  ''' <summary>
  ''' tipo is the stop type: the form's code ("OR", "DE", "DI") for a new stop, or the stored
  ''' TipoUbicacion for a loaded one. The date starts today and the distance at 1, the least the
  ''' form's controls accept. The form's codes also set the matching stop flag.
  ''' </summary>
  Public Sub New(ByVal tipo As String)
    TipoUbicacion = tipo
    EsOrigen = "OR".Equals(tipo)
    EsDestino = "DE".Equals(tipo)
    EsDestinoIntermedio = "DI".Equals(tipo)
    LlaveGeneradaTraslado = String.Empty
    LlaveGeneradaCartaPorte = String.Empty
    IdUbicacion = String.Empty
    Rfc = String.Empty
    NombreRazonSocial = String.Empty
    ApellidoPaterno = String.Empty
    ApellidoMaterno = String.Empty
    NumRegIdTrib = String.Empty
    CodigoPostalResidenciaFiscal = String.Empty
    ResidenciaFiscal = String.Empty
    RegimenFiscal = String.Empty
    FechaSalidaLlegada = Date.Today
    HoraSalidaLlegada = String.Empty
    DistanciaRecorrida = 1D
    IdEmpresa = String.Empty
    IdSucursal = String.Empty
    IdCliente = -1
    Calle = String.Empty
    NumExt = String.Empty
    NumInt = String.Empty
    Colonia = String.Empty
    Localidad = String.Empty
    Municipio = String.Empty
    Estado = String.Empty
    Pais = String.Empty
    Referencia = String.Empty
    CodigoPostal = String.Empty
  End Sub

  Public Property TipoUbicacion As String
  Public Property LlaveGeneradaTraslado As String
  Public Property LlaveGeneradaCartaPorte As String
  Public Property IdUbicacion As String

  Public Property EsPersonaFisica As Boolean
  Public Property EsPersonaMoral As Boolean
  Public Property EsExtranjero As Boolean
  Public Property Rfc As String
  Public Property NombreRazonSocial As String
  Public Property ApellidoPaterno As String
  Public Property ApellidoMaterno As String
  Public Property NumRegIdTrib As String
  Public Property CodigoPostalResidenciaFiscal As String
  Public Property ResidenciaFiscal As String
  Public Property RegimenFiscal As String

  Public Property FechaSalidaLlegada As Date
  Public Property HoraSalidaLlegada As String
  Public Property DistanciaRecorrida As Decimal

  Public Property EsOrigen As Boolean
  Public Property EsDestinoIntermedio As Boolean
  Public Property EsDestino As Boolean
  Public Property EsTerritorioExtranjero As Boolean
  Public Property EsTerritorioNacional As Boolean

  Public Property EsCliente As Boolean
  Public Property EsSucursal As Boolean
  Public Property EsPersonalizado As Boolean
  Public Property IdEmpresa As String
  Public Property IdSucursal As String
  Public Property IdCliente As Integer

  Public Property Calle As String
  Public Property SinNumExt As Boolean
  Public Property NumExt As String
  Public Property SinNumInt As Boolean
  Public Property NumInt As String
  Public Property Colonia As String
  Public Property Localidad As String
  Public Property Municipio As String
  Public Property Estado As String
  Public Property Pais As String
  Public Property Referencia As String
  Public Property CodigoPostal As String

End Class
End Namespace
