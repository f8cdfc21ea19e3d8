' Exposes lookups on SAT catalogs, covering places, item descriptions and figure types, through
' one catalog connection created by the constructor. The public integer fields are the option
' codes callers pass to choose a place level or a catalog.
Namespace CreacionCartaPorte
    Public Class CatalogosController
        Private _catalogo As CatalogoSatConexiones

        ''' <summary>
        ''' Codes for the place level that ObtenUbicacion asks CatalogoLugares for, through its
        ''' opcion argument.
        ''' </summary>
        Public OPCION_PAISES As Integer = 1
        Public OPCION_ESTADOS As Integer = 2
        Public OPCION_MUNICIPIOS As Integer = 3
        Public OPCION_LOCALIDADES As Integer = 4
        Public OPCION_CODIGO_POSTAL As Integer = 5
        Public OPCION_COLONIA As Integer = 6

        ''' <summary>
        ''' Codes that choose the catalog in ObtenDescripcionCatalogo and CatalogoSat; they are
        ''' public fields, so callers can change them.
        ''' </summary>
        Public CATALOGO_SAT_DESCRIPCION_REGFIS As Integer = 1
        Public CATALOGO_SAT_DESCRIPCION_FAMILIA As Integer = 2
        Public CATALOGO_SAT_DESCRIPCION_ARTICULO As Integer = 3
        Public CATALOGO_SAT_DESCRIPCION_MATERIAL_PELIGROSO As Integer = 4
        Public CATALOGO_SAT_DESCRIPCION_EMBALAJE As Integer = 5
        Public CATALOGO_SAT_DESCRIPCION_CLAVE_UNIDAD As Integer = 6
        Public CATALOGO_SAT_DESCRIPCION_TIPO_PERMISO As Integer = 7
        Public CATALOGO_SAT_DESCRIPCION_CONFIG_VEHICULAR As Integer = 8

        ''' <summary>
        ''' Construye el controlador
        ''' </summary>
        Public Sub New()
            _catalogo = New CatalogoSatConexiones()
        End Sub

        Public Function ObtenUbicacion(ByRef pais As String, ByRef estado As String, ByRef municipio As String, ByRef localidad As String, ByRef codigoPostal As String, ByRef opcion As Integer) As DataTable
            ' Only the first table of the returned DataSet is passed on.
            Return _catalogo.CatalogoLugares(pais, estado, municipio, localidad, codigoPostal, opcion).Tables(0)
        End Function

        Public Function ObtenDescripcionCatalogo(ByRef clave As String, ByRef opcion As Integer) As String
            Return _catalogo.DescripcionItemCatalogo(clave, opcion)
        End Function

        Public Function CatalogoSat(ByRef opcion As Integer, ByRef sugerencia As String) As DataTable
            Return _catalogo.CatalogosSat(opcion, sugerencia)
        End Function

        Public Function CatalogoTipoFigura()
            Return _catalogo.TiposFigura()
        End Function


    End Class
End Namespace
