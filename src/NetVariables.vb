''' <summary>
''' The program's globals: the company, user and session that it runs as, and the values that one
''' form leaves for another to read. Set at start from My.Settings and the database.
''' </summary>
Public Module NetVariables

    Public Glb_Id_Empresa As Integer
    Public Glb_Usuario As String = ""
    Public GLb_NombreEmpresa As String = ""

    ''' <summary>Sets the session's globals from My.Settings and opens the database connection.</summary>
    Public Sub IniciarVariablesGlobales()
        Glb_Id_Empresa = My.Settings.Id_Empresa
        Glb_Usuario = My.Settings.Usuario
        Conexiones.AbrirConexion()
    End Sub
End Module
