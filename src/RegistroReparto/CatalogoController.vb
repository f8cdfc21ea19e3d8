' Front for catalogue lookups: Catalogo turns the enum option into an integer and returns the rows
' CatalogoConexiones yields, while CatalogoClaveDescripcion returns the description stored for one
' key.
Imports System.Data.SqlClient
Imports torreVio.RegistroReparto

Namespace RegistroReparto
Public Class CatalogoController

   Private _conexiones As New CatalogoConexiones

   Public Function Catalogo(
    ByRef usuario As String,
    ByRef opcion As CatalogosRegistroReparto,
    Optional ByRef filtro1 As String = "",
    Optional ByRef filtro2 As String = "",
    Optional ByRef filtro3 As String = "",
    Optional ByRef sugerencia As String = ""
    ) As DataTable
      ' Blank filters and an empty suggestion are dropped by CatalogoConexiones.Catalogo rather
      ' than sent as parameters.
      Return _conexiones.Catalogo(usuario, Integer.Parse(opcion), filtro1, filtro2, sugerencia)
   End Function

   Public Function CatalogoClaveDescripcion(
    ByRef usuario As String,
    ByRef opcion As CatalogosRegistroReparto,
    ByRef clave As String
   ) As String

      Return _conexiones.CatalogoClave(usuario, opcion, clave)

   End Function

End Class
End Namespace
