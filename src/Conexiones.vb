Imports System.Data.SqlClient

''' <summary>
''' The program's access to its SQL Server database: the shared connection and the stored
''' procedures and lookups that the forms call.
''' </summary>
Public Module Conexiones

    Private ReadOnly Conexion As New SqlConnection

    ''' <summary>The program's one shared connection, opened at start.</summary>
    Public Function Glb_cnnServer() As SqlConnection
        Return Conexion
    End Function

    ''' <summary>Opens the shared connection with the connection string of My.Settings.</summary>
    Public Sub AbrirConexion()
        If Conexion.State <> ConnectionState.Closed Then Conexion.Close()
        Conexion.ConnectionString = My.Settings.ConexionBD
        Conexion.Open()
    End Sub
End Module
