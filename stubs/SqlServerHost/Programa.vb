' Stand-in for the SQL Server host of torreVio (see ServidorTds.vb): the command that runs it.
' SqlServerHost.exe [port] [--datos FILE.json] [--registro FILE]
Public Module Programa

    Public Sub Main(Args As String())
        Dim Puerto = 14330
        Dim Datos As String = Nothing
        Dim Registro As String = Nothing
        Dim i = 0
        While i < Args.Length
            Select Case Args(i)
                Case "--datos" : i += 1 : Datos = Args(i)
                Case "--registro" : i += 1 : Registro = Args(i)
                Case Else : Puerto = Integer.Parse(Args(i))
            End Select
            i += 1
        End While
        Dim Servidor As New ServidorTds(Puerto)
        If Registro IsNot Nothing Then Servidor.Salida = New StreamWriter(Registro, True)
        If Datos IsNot Nothing Then Servidor.CargarDatos(Datos)
        Servidor.Iniciar()
        Console.Error.WriteLine("SqlServerHost listening on localhost:" & Servidor.Puerto)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
