Namespace CreacionCartaPorte
''' <summary>
''' One goods entry of a waybill, as frmMercancia fills it and MercanciaConexiones.MercanciaGuarda
''' sends it. IdInterno is 0 for an entry not yet stored.
''' </summary>
Public Class Mercancia

  ''' <summary>
  ''' Every String property besides the key is set to String.Empty, so MercanciaGuarda sends empty
  ''' text rather than Nothing. Cantidad, Peso, Valor and the Boolean flags keep their defaults of 0
  ''' and False; only EsArticuloEmpresa starts True.
  ''' </summary>
  Public Sub New(ByVal llaveGeneradaCartaPorte As String)
    Me.LlaveGeneradaCartaPorte = llaveGeneradaCartaPorte
    IdInterno = 0
    EsArticuloEmpresa = True
    ClaveProdServ = String.Empty
    DescripcionFamiliaSat = String.Empty
    IdEmpresa = String.Empty
    Articulo = String.Empty
    DescripcionArticulo = String.Empty
    ClaveUnidad = String.Empty
    Unidad = String.Empty
    Dimensiones = String.Empty
    CveMaterialPeligroso = String.Empty
    DescMaterialPeligroso = String.Empty
    CveEmbalaje = String.Empty
    DescEmbalaje = String.Empty
    FraccionArancelaria = String.Empty
    Pedimento = String.Empty
  End Sub

  Public Property LlaveGeneradaCartaPorte As String
  ''' <summary>
  ''' 0 makes MercanciaGuarda create a new entry. After a save this holds the id the procedure
  ''' returned, so saving the same object again updates that entry.
  ''' </summary>
  Public Property IdInterno As Long
  Public Property EsArticuloEmpresa As Boolean
  Public Property ClaveProdServ As String
  Public Property DescripcionFamiliaSat As String
  Public Property IdEmpresa As String
  Public Property Articulo As String
  Public Property DescripcionArticulo As String
  Public Property Cantidad As Decimal
  Public Property ClaveUnidad As String
  Public Property Unidad As String
  Public Property Dimensiones As String
  ''' <summary>
  ''' EsPulgadas and EsCentimetros are separate flags and both start False, so a new entry has no
  ''' unit chosen until a form sets one.
  ''' </summary>
  Public Property EsPulgadas As Boolean
  Public Property EsCentimetros As Boolean
  Public Property RequiereNodoMaterialPeligroso As Boolean
  Public Property MaterialPeligroso As Boolean
  Public Property CveMaterialPeligroso As String
  Public Property DescMaterialPeligroso As String
  Public Property CveEmbalaje As String
  Public Property DescEmbalaje As String
  Public Property Peso As Decimal
  Public Property Valor As Decimal
  Public Property Importada As Boolean
  Public Property FraccionArancelaria As String
  Public Property Pedimento As String

End Class
End Namespace
