Namespace CreacionCartaPorte.Identificadores
''' <summary>
''' Keys of the value dictionary that frmMercancia and ValidacionMercancia share. Each key is the
''' name of its property, so all of them are distinct.
''' </summary>
Public Class Mercancia

  ''' <summary>
  ''' Each key is an auto-implemented read-only property with an initializer, so the strings belong
  ''' to an instance. Code needs a New Identificadores.Mercancia to read them, and nothing outside
  ''' the constructor can change them.
  ''' </summary>
  Public ReadOnly Property ArticuloEnCatalogo As String = "ArticuloEnCatalogo"
  Public ReadOnly Property IdEmpresa As String = "IdEmpresa"
  Public ReadOnly Property IdArticulo As String = "IdArticulo"
  Public ReadOnly Property DescripcionArticulo As String = "DescripcionArticulo"
  Public ReadOnly Property ClaveProdServ As String = "ClaveProdServ"
  Public ReadOnly Property FamiliaSat As String = "FamiliaSat"
  Public ReadOnly Property Cantidad As String = "Cantidad"
  Public ReadOnly Property ClaveUnidad As String = "ClaveUnidad"
  Public ReadOnly Property Unidad As String = "Unidad"
  ''' <summary>
  ''' These keys need not match the property names of the data class Mercancia: this class says
  ''' Importado, FamiliaSat and IdArticulo where that class has Importada, DescripcionFamiliaSat and
  ''' Articulo.
  ''' </summary>
  Public ReadOnly Property Peso As String = "Peso"
  Public ReadOnly Property Valor As String = "Valor"
  ''' <summary>
  ''' Here size is kept under two unit keys and three measure keys (Anchura, Altura, Longitud). The
  ''' data class Mercancia instead holds one Dimensiones string with EsCentimetros and EsPulgadas
  ''' flags.
  ''' </summary>
  Public ReadOnly Property DimensionesCentimetros As String = "DimensionesCentimetros"
  Public ReadOnly Property DimensionesPulgadas As String = "DimensionesPulgadas"
  Public ReadOnly Property Anchura As String = "Anchura"
  Public ReadOnly Property Altura As String = "Altura"
  Public ReadOnly Property Longitud As String = "Longitud"
  Public ReadOnly Property MaterialPeligroso As String = "MaterialPeligroso"
  Public ReadOnly Property CveMaterialPeligroso As String = "CveMaterialPeligroso"
  Public ReadOnly Property DescripcionMaterialPeligroso As String = "DescripcionMaterialPeligroso"
  Public ReadOnly Property CveEmbalaje As String = "CveEmbalaje"
  Public ReadOnly Property DescripcionEmbalaje As String = "DescripcionEmbalaje"
  Public ReadOnly Property Importado As String = "Importado"
  Public ReadOnly Property FraccionArancelaria As String = "FraccionArancelaria"
  Public ReadOnly Property Pedimento As String = "Pedimento"

End Class
End Namespace
