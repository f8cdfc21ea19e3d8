Imports System.Data.SqlClient

''' <summary>
''' The program's access to its SQL Server database: the shared connection and the stored
''' procedures and lookups that the forms call.
''' </summary>
Public Module Conexiones

    Public Glb_cnnServer As New SqlConnection

    ''' <summary>Opens the shared connection with the connection string of My.Settings.</summary>
    Public Sub AbrirConexion()
        If Glb_cnnServer.State <> ConnectionState.Closed Then Glb_cnnServer.Close()
        Glb_cnnServer.ConnectionString = My.Settings.ConexionBD
        Glb_cnnServer.Open()
    End Sub
End Module
