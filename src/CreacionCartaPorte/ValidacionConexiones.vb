' Fetches the parameter table for one tab from ccp.Parametros, returning only its first result
' set.
Namespace CreacionCartaPorte
Public Class ValidacionConexiones : Inherits ConexionesCartaPorte

  Public Sub New()
    MyBase.New()
  End Sub

  Public Function ObtneParametrosPestana(ByRef pestana As String) As DataTable
    CreaSP("ccp.Parametros")
    Cm.Parameters.AddWithValue("@ParCadPestana", pestana)
    Cm.Parameters("@ParCadPestana").Direction = ParameterDirection.Input

    Return ObtenDataSet().Tables(0)

  End Function

End Class
End Namespace
