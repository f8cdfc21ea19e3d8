Namespace RegistroReparto
''' <summary>
''' The catalogues of regrep.Catalogos and regrep.CatalogoClave; each value is the @ParNumOpcion
''' number the procedures take.
''' </summary>
Public Enum CatalogosRegistroReparto
   Sucursales = 1
   Repartidores = 2
   Vehiculos = 3
   Skills = 4
   Medidas = 5
   MotivosEntregaUrgente = 6
End Enum
End Namespace
