Namespace CreacionCartaPorte.Identificadores
''' <summary>
''' Keys of the value dictionary that frmUbicacion and ValidadorUbicacion share. Each key is the
''' name of its property, so all of them are distinct.
''' </summary>
Public Class Ubicacion

  ''' <summary>
  ''' EsPersonaFisica, EsPersonaMoral and EsExtranjero are three separate keys rather than one
  ''' value, so each can be stored on its own.
  ''' </summary>
  Public ReadOnly Property EsPersonaFisica As String = "EsPersonaFisica"
  Public ReadOnly Property EsPersonaMoral As String = "EsPersonaMoral"
  Public ReadOnly Property EsExtranjero As String = "EsExtranjero"
  ''' <summary>
  ''' RFC is all upper case here, while Identificadores.Operador spells its key Rfc. String
  ''' dictionaries compare case-sensitively by default, so the two count as different keys.
  ''' </summary>
  Public ReadOnly Property RFC As String = "RFC"
  Public ReadOnly Property NombreRazonSocial As String = "NombreRazonSocial"
  Public ReadOnly Property ApellidoPaterno As String = "ApellidoPaterno"
  Public ReadOnly Property ApellidoMaterno As String = "ApellidoMaterno"
  Public ReadOnly Property RegimenFiscal As String = "RegimenFiscal"
  Public ReadOnly Property DescripcionRegimenFiscal As String = "DescripcionRegimenFiscal"
  ''' <summary>
  ''' NumRegIdTrib and the address keys Pais through Referencia are the same strings used by
  ''' Identificadores.Operador.
  ''' </summary>
  Public ReadOnly Property NumRegIdTrib As String = "NumRegIdTrib"
  Public ReadOnly Property DomicilioFiscal As String = "DomicilioFiscal"
  Public ReadOnly Property ResFis As String = "ResFis"
  Public ReadOnly Property FechaLlegadaSalida As String = "FechaLlegadaSalida"
  Public ReadOnly Property KmRecorridos As String = "KmRecorridos"
  Public ReadOnly Property HoraLlegadaSalida As String = "HoraLlegadaSalida"
  Public ReadOnly Property LlaveCartaPorte As String = "LlaveCartaPorte"
  Public ReadOnly Property LlaveTraslado As String = "LlaveTraslado"
  Public ReadOnly Property Pais As String = "Pais"
  Public ReadOnly Property Estado As String = "Estado"
  Public ReadOnly Property Municipio As String = "Municipio"
  Public ReadOnly Property Localidad As String = "Localidad"
  Public ReadOnly Property CP As String = "CP"
  Public ReadOnly Property Colonia As String = "Colonia"
  ''' <summary>
  ''' Number keys are abbreviated here (noExt, noInt, SNExt, SNInt), where Operador uses
  ''' NumeroExterior and SinNumeroExterior. Code reading a dictionary must use the property of the
  ''' matching class.
  ''' </summary>
  Public ReadOnly Property noExt As String = "noExt"
  Public ReadOnly Property noInt As String = "noInt"
  Public ReadOnly Property SNExt As String = "SNExt"
  Public ReadOnly Property SNInt As String = "SNInt"
  Public ReadOnly Property Calle As String = "Calle"
  Public ReadOnly Property Referencia As String = "Referencia"
  Public ReadOnly Property Tipo As String = "Tipo"
  ''' <summary>
  ''' Besides the single FechaLlegadaSalida and HoraLlegadaSalida, a range has four keys of its own
  ''' (FechaInicio, HoraInicio, FechaFin, HoraFin), so both kinds can sit in one dictionary at once.
  ''' </summary>
  Public ReadOnly Property FechaInicio As String = "FechaInicio"
  Public ReadOnly Property HoraInicio As String = "HoraInicio"
  Public ReadOnly Property FechaFin As String = "FechaFin"
  Public ReadOnly Property HoraFin As String = "HoraFin"
  Public ReadOnly Property KmDisponible As String = "KmDisponible"

End Class
End Namespace
