Namespace CreacionCartaPorte.Identificadores
''' <summary>
''' Keys of the value dictionary that frmOperador and ValidacionOperador share. Each key is the
''' name of its property, so all of them are distinct.
''' </summary>
Public Class Operador

  ''' <summary>
  ''' These are instance properties fixed at construction. EsOperadorExtranjero and
  ''' EsOperadorNacional are separate keys, so a dictionary can hold a value for each of them.
  ''' </summary>
  Public ReadOnly Property EsOperadorExtranjero As String = "EsOperadorExtranjero"
  Public ReadOnly Property EsOperadorNacional As String = "EsOperadorNacional"
  Public ReadOnly Property Rfc As String = "Rfc"
  Public ReadOnly Property NumRegIdTrib As String = "NumRegIdTrib"
  Public ReadOnly Property Nombre As String = "Nombre"
  Public ReadOnly Property ApPaterno As String = "ApPaterno"
  Public ReadOnly Property ApMaterno As String = "ApMaterno"
  Public ReadOnly Property TipoFigura As String = "TipoFigura"
  Public ReadOnly Property Licencia As String = "Licencia"
  ''' <summary>
  ''' Pais through Referencia use the same strings as the matching keys of
  ''' Identificadores.Ubicacion, so one dictionary holding both sets would see those keys collide.
  ''' </summary>
  Public ReadOnly Property Pais As String = "Pais"
  Public ReadOnly Property Estado As String = "Estado"
  Public ReadOnly Property Municipio As String = "Municipio"
  Public ReadOnly Property Localidad As String = "Localidad"
  Public ReadOnly Property CP As String = "CP"
  Public ReadOnly Property Colonia As String = "Colonia"
  Public ReadOnly Property Calle As String = "Calle"
  Public ReadOnly Property Referencia As String = "Referencia"
  Public ReadOnly Property NumeroExterior As String = "NumeroExterior"
  ''' <summary>
  ''' Each Sin* key is its own entry beside the number key it goes with, so every address number
  ''' takes two dictionary entries.
  ''' </summary>
  Public ReadOnly Property SinNumeroExterior As String = "SinNumeroExterior"
  Public ReadOnly Property NumeroInterior As String = "NumeroInterior"
  Public ReadOnly Property SinNumeroInterior As String = "SinNumeroInterior"

End Class
End Namespace
