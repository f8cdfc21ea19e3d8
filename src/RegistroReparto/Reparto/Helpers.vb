Namespace RegistroReparto.Reparto.Helpers
''' <summary>
''' Texts of the delivery part's messages, kept by code in the database (regrep.ObtenMensaje) so the
''' repositories and controllers throw them by code. A code with no text gives the code itself.
''' </summary>
Public Class Mensajes : Inherits RegRepConexiones

   Public Shared Function ObtenerMensaje(ByRef codigo As String) As String
      Dim con As New Mensajes()
      Return con.Mensaje(codigo)
   End Function

   Private Function Mensaje(ByRef codigo As String) As String
      Dim consulta As String = "regrep.ObtenMensaje"
      CreaSp(consulta)
      consulta = "@ParCadCodigo"
      AnadeParametroInput(consulta, codigo)
      consulta = "@ParCadMensaje"
      AnadeParametroOutput(consulta, SqlDbType.NVarChar, 4000)
      Cm.ExecuteNonQuery()

      Dim texto As String = Cm.Parameters("@ParCadMensaje").Value.ToString()
      Return IIf(String.IsNullOrWhiteSpace(texto), codigo, texto)
   End Function

End Class
End Namespace
