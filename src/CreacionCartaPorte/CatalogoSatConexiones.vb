Namespace CreacionCartaPorte
''' <summary>
''' SAT catalogues used by the waybill forms: places, the keyed catalogues chosen by opcion
''' (CatalogosController's CATALOGO_SAT_* values) and the transport figure types.
''' </summary>
Public Class CatalogoSatConexiones : Inherits ConexionesCartaPorte

  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' opcion is one of CatalogosController's OPCION_* values; "-01" marks a level not chosen.
  ''' </summary>
  Public Function CatalogoLugares(ByRef pais As String, ByRef estado As String, ByRef municipio As String, ByRef localidad As String, ByRef codigoPostal As String, ByRef opcion As Integer) As DataSet
    CreaSP("ccp.CatalogoLugares")
    AnadeParametroInput("@ParCadPais", pais)
    AnadeParametroInput("@ParCadEstado", estado)
    AnadeParametroInput("@ParCadMunicipio", municipio)
    AnadeParametroInput("@ParCadLocalidad", localidad)
    AnadeParametroInput("@ParCadCodigoPostal", codigoPostal)
    AnadeParametroInput("@ParNumOpcion", opcion)

    Return ObtenDataSet()
  End Function

  ''' <summary>
  ''' The description of one key of a catalogue; a key not found gives an empty string.
  ''' </summary>
  Public Function DescripcionItemCatalogo(ByRef clave As String, ByRef opcion As Integer) As String
    CreaSP("ccp.DescripcionItemCatalogo")
    AnadeParametroInput("@ParCadClave", clave)
    AnadeParametroInput("@ParNumOpcion", opcion)
    AnadeParametroOutput("@ParCadDescripcion", SqlDbType.NVarChar, 4000)
    Cm.ExecuteNonQuery()

    Return Cm.Parameters("@ParCadDescripcion").Value.ToString()
  End Function

  Public Function CatalogosSat(ByRef opcion As Integer, ByRef sugerencia As String) As DataTable
    CreaSP("ccp.CatalogosSat")
    AnadeParametroInput("@ParNumOpcion", opcion)
    AnadeParametroInput("@ParCadSugerencia", sugerencia)

    Return ObtenDataSet().Tables(0)
  End Function

  Public Function TiposFigura() As DataTable
    CreaSP("ccp.TiposFigura")

    Return ObtenDataSet().Tables(0)
  End Function

End Class
End Namespace
