' Stand-in for the PAC, the SAT's CFDI status service and the report server's page (see
' ServicioPac.vb): the command that runs it.
' PacService.exe [port] [--datos FILE.xml] [--saldo N]
Public Module Programa

    Public Sub Main(Args As String())
        Dim Puerto = 14380
        Dim Datos As String = Nothing
        Dim Saldo As Integer? = Nothing
        Dim i = 0
        While i < Args.Length
            Select Case Args(i)
                Case "--datos" : i += 1 : Datos = Args(i)
                Case "--saldo" : i += 1 : Saldo = Integer.Parse(Args(i), CultureInfo.InvariantCulture)
                Case Else : Puerto = Integer.Parse(Args(i), CultureInfo.InvariantCulture)
            End Select
            i += 1
        End While
        Dim Servicio As New ServicioPac(Puerto, Datos)
        If Saldo.HasValue Then Servicio.Comprobantes.Saldo = Saldo.Value
        Servicio.Iniciar()
        Console.Error.WriteLine("PacService listening on http://localhost:" & Servicio.Puerto & "/")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
