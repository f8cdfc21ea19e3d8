Namespace CreacionCartaPorte
''' <summary>
''' Base for the carta porte data classes. It is the same command pattern as RegRepConexiones
''' (Cm, CreaSP, ObtenDataSet, AnadeParametrosSalida), so it inherits it and adds ObtenSalida, which
''' reads the success flag and message of a command already run with Cm.ExecuteNonQuery.
''' </summary>
Public Class ConexionesCartaPorte : Inherits RegistroReparto.RegRepConexiones

  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' AnadeParametrosSalida must have been called before the command ran.
  ''' </summary>
  Protected Function ObtenSalida(ByRef msgSalida As String) As Boolean
    msgSalida = Cm.Parameters.Item("@ParCadMsg").Value.ToString()
    Return CBool(Cm.Parameters.Item("@ParBitOpExitosa").Value)
  End Function

End Class
End Namespace
