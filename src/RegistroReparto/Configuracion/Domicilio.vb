Namespace RegistroReparto.Configuracion
''' <summary>
''' A delivery address of a customer, a branch or a custom place, as DomicilioControllerCli creates,
''' updates and loads it.
''' </summary>
Public Class Domicilio
   ''' <summary>
   ''' The key DomicilioActualiza takes; DomiciliosCrea hands a new address's id back only as the
   ''' string columnaValor.
   ''' </summary>
   Public Property IdDomicilio As Long
   Public Property IdEmpresa As String
   Public Property Sucursal As String
   Public Property Usuario As String
   ''' <summary>
   ''' EsCliente, EsPersonalizado, VersionSat, IdCliente, Rfc, Externo, ClavePk, Nombre and
   ''' Descripcion go only to DomiciliosCrea; DomicilioActualiza has no parameters for them.
   ''' </summary>
   Public Property EsCliente As Boolean
   Public Property EsPersonalizado As Boolean
   Public Property VersionSat As String
   Public Property IdCliente As Integer
   Public Property Rfc As String
   Public Property Externo As Boolean
   Public Property ClavePk As String
   Public Property Nombre As String
   Public Property Descripcion As String
   Public Property Pais As String
   Public Property Estado As String
   Public Property Municipio As String
   Public Property CodigoPostal As String
   Public Property EsDomicilioConocido As Boolean
   Public Property IdColonia As String
   Public Property Calle As String
   Public Property Numero As String
   Public Property SinNumero As Boolean
   Public Property NumeroInterior As String
   Public Property SinNumeroInterior As Boolean
   Public Property EntreCalle As String
   Public Property EntreCalleY As String
   ''' <summary>
   ''' Latitud and Longitud stay text end to end: they go as string parameters, not as numbers.
   ''' </summary>
   Public Property Latitud As String
   Public Property Longitud As String
End Class
End Namespace
