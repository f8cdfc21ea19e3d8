''' <summary>
''' The database host of the tests: one stand-in SQL Server (stubs/SqlServerHost) started in process,
''' with the program's connection-string setting pointed at it; its start also puts the recording
''' xdg-open (XdgOpen) first on PATH.
''' </summary>
Public Module Anfitrion

    Private ReadOnly Instancia As SqlServerHost.ServidorTds = Iniciar()

    Private Function Iniciar() As SqlServerHost.ServidorTds
        Dim S As New SqlServerHost.ServidorTds(0) With {.Salida = Nothing}
        S.Iniciar()
        XdgOpen.Poner()
        torreVio.My.MySettings.Default("ConexionBD") = "Data Source=localhost," & S.Puerto & ";Initial Catalog=torreVio;User ID=torreVio;Password=torreVio;Connect Timeout=5;MultipleActiveResultSets=True"
        Return S
    End Function

    Public ReadOnly Property Servidor As SqlServerHost.ServidorTds
        Get
            Return Instancia
        End Get
    End Property
End Module
