Namespace CreacionCartaPorte.Identificadores
''' <summary>
''' Keys of the value dictionary that frmTransporte and ValidadorTransporte share. Each key is the
''' name of its property, so all of them are distinct.
''' </summary>
Public Class Transporte

  ''' <summary>
  ''' These read-only instance properties are set only by their initializers. A Transporte object is
  ''' needed to read them, and each one returns the same string on every call.
  ''' </summary>
  Public ReadOnly Property TipoPermSCT As String = "TipoPermSCT"
  Public ReadOnly Property NumPermSCT As String = "NumPermSCT"
  Public ReadOnly Property ConfVehicular As String = "ConfVehicular"
  Public ReadOnly Property AnioModelo As String = "AnioModelo"
  Public ReadOnly Property Placa As String = "Placa"
  Public ReadOnly Property Aseguradora As String = "Aseguradora"
  Public ReadOnly Property Poliza As String = "Poliza"
  Public ReadOnly Property Prima As String = "Prima"
  ''' <summary>
  ''' CantidadMaterialPeligroso, AseguradoraMedioAmbiente and PolizaMedioAmbiente are separate from
  ''' Aseguradora and Poliza, so the two insurance sets never overwrite each other in the
  ''' dictionary.
  ''' </summary>
  Public ReadOnly Property CantidadMaterialPeligroso As String = "CantidadMaterialPeligroso"
  Public ReadOnly Property AseguradoraMedioAmbiente As String = "AseguradoraMedioAmbiente"
  Public ReadOnly Property PolizaMedioAmbiente As String = "PolizaMedioAmbiente"
  ''' <summary>
  ''' Trailers have keys for exactly two entries, numbered 1 and 2 after NoRemolques. A third
  ''' trailer would need three more properties with new, distinct names.
  ''' </summary>
  Public ReadOnly Property NoRemolques As String = "NoRemolques"
  Public ReadOnly Property PropRemolque1 As String = "PropRemolque1"
  Public ReadOnly Property SubtipoRemolque1 As String = "SubtipoRemolque1"
  Public ReadOnly Property PlacaRemolque1 As String = "PlacaRemolque1"
  Public ReadOnly Property PropRemolque2 As String = "PropRemolque2"
  Public ReadOnly Property SubtipoRemolque2 As String = "SubtipoRemolque2"
  Public ReadOnly Property PlacaRemolque2 As String = "PlacaRemolque2"
  Public ReadOnly Property PesoVehicular As String = "PesoVehicular"

End Class
End Namespace
