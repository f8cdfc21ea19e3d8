' Stored-procedure plumbing for the delivery registry. RegRepConexiones keeps one SqlCommand per
' instance. CreaSp must run first to build it, the parameter helpers then add to it, and
' ObtenDataSet, EjecutaObtenSalida or a direct execute runs it, so calls on one instance must not
' interleave. CatalogoConexiones uses this sequence for catalogue lists and single-key
' descriptions, and Catalogo also sends the session company.
Imports System.Data.SqlClient
Imports torreVio.RegistroReparto

Namespace RegistroReparto
Public Class CatalogoConexiones : Inherits RegRepConexiones

   Public Sub New()
   End Sub

   Public Function Catalogo(
    ByRef usuario As String,
    ByRef opcion As Integer,
    ByRef claveUno As String,
    ByRef claveDos As String,
    ByRef sugerencia As String
   ) As DataTable

      CreaSp("regrep.Catalogos")

      AnadeParametroInput("@ParCadUsuario", usuario)
      AnadeParametroInput("@ParNumOpcion", opcion)

      ' Blank or whitespace keys are left out rather than sent, so the procedure sees them as not
      ' supplied.
      If Not String.IsNullOrWhiteSpace(claveUno) Then
         AnadeParametroInput("@ParCadClaveUno", claveUno)
      End If

      If Not String.IsNullOrWhiteSpace(claveDos) Then
         AnadeParametroInput("@ParCadClaveDos", claveDos)
      End If

      If Not String.IsNullOrWhiteSpace(sugerencia) Then
         AnadeParametroInput("@ParCadSugerencia", sugerencia)
      End If

      AnadeParametroInput("@ParCadEmpresa", NetVariables.Glb_Id_Empresa)

      Return ObtenDataSet().Tables(0)

   End Function

   Public Function CatalogoClave(
    ByRef usuario As String,
    ByRef opcion As Integer,
    ByRef clave As String
  ) As String

      CreaSp("regrep.CatalogoClave")

      AnadeParametroInput("@ParCadUsuario", usuario)
      AnadeParametroInput("@ParCadOpcion", opcion)
      AnadeParametroInput("@ParCadClave", clave)

      ' The description comes back through an output parameter of up to 4000 characters;
      ' ExecuteNonQuery is called directly, so the connection from Glb_cnnServer has to be open at
      ' this point.
      AnadeParametroOutput("@ParCadDescripcion", SqlDbType.NVarChar, 4000)
      Cm.ExecuteNonQuery()

      Return (Cm.Parameters("@ParCadDescripcion").Value.ToString())

   End Function

End Class

Public Class RegRepConexiones

   Protected Cm As SqlCommand
   Protected Ds As DataSet
   Protected sqlDA As SqlDataAdapter

   Public Sub New()
   End Sub

   Private Function ObtenConexion() As SqlConnection
      Return Conexiones.Glb_cnnServer()
   End Function

   ''' <summary>
   ''' Replaces Cm on each call, discarding any parameters added for an earlier procedure.
   ''' </summary>
   Protected Sub CreaSp(ByRef nombreSp As String)
      Cm = New SqlCommand(nombreSp, ObtenConexion())
      Cm.CommandType = CommandType.StoredProcedure
   End Sub

   Protected Sub AnadeParametroInput(ByRef nombreParametro As String,
                                     ByRef value As Object)
      Cm.Parameters.AddWithValue(nombreParametro, value)
      Cm.Parameters.Item(nombreParametro).Direction = ParameterDirection.Input
   End Sub

   Protected Sub AnadeParametroOutput(
    ByRef nombreParametro As String,
    ByRef type As SqlDbType,
    ByRef size As Integer
    )
      Cm.Parameters.Add(nombreParametro, type, size)
      Cm.Parameters.Item(nombreParametro).Direction = ParameterDirection.Output
   End Sub

   ''' <summary>
   ''' Adds the success bit and message outputs that EjecutaObtenSalida reads, so it has to be
   ''' called before that function.
   ''' </summary>
   Protected Sub AnadeParametrosSalida()
      Cm.Parameters.Add("@ParBitOpExitosa", SqlDbType.Bit, 1)
      Cm.Parameters.Item("@ParBitOpExitosa").Direction = ParameterDirection.Output
      Cm.Parameters.Add("@ParCadMsg", SqlDbType.NVarChar, 6000)
      Cm.Parameters.Item("@ParCadMsg").Direction = ParameterDirection.Output
   End Sub

   Protected Function EjecutaObtenSalida(ByRef msgSalida As String) As Boolean

      Cm.ExecuteNonQuery()
      msgSalida = Cm.Parameters.Item("@ParCadMsg").Value
      Return Cm.Parameters.Item("@ParBitOpExitosa").Value

   End Function

   ''' <summary>
   ''' SqlDataAdapter.Fill opens a closed connection and closes it again afterwards; each result set
   ''' the procedure returns becomes a table, in order.
   ''' </summary>
   Protected Function ObtenDataSet() As DataSet

      Ds = New DataSet()
      sqlDA = New SqlDataAdapter(Cm)
      sqlDA.Fill(Ds)
      Return Ds

   End Function

End Class
End Namespace
