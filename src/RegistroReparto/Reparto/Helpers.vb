Namespace RegistroReparto.Reparto.Helpers
''' <summary>
''' Texts of the delivery part's messages, kept by code in the database (regrep.ObtenMensaje) so the
''' repositories and controllers throw them by code. A code with no text gives the code itself.
''' </summary>
Public Class Mensajes : Inherits RegRepConexiones

   Public Shared Function ObtenerMensaje(ByRef codigo As String) As String
      Return New Mensajes().Mensaje(codigo)
   End Function

   Private Function Mensaje(ByRef codigo As String) As String
      CreaSp("regrep.ObtenMensaje")
      AnadeParametroInput("@ParCadCodigo", codigo)
      AnadeParametroOutput("@ParCadMensaje", SqlDbType.NVarChar, 4000)
      Cm.ExecuteNonQuery()

      Dim texto As String = Cm.Parameters("@ParCadMensaje").Value.ToString()
      Return IIf(String.IsNullOrWhiteSpace(texto), codigo, texto)
   End Function

End Class
End Namespace
