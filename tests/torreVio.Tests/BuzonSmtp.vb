Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports System.Threading
Imports Org.BouncyCastle.Asn1.X509
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Generators
Imports Org.BouncyCastle.Crypto.Operators
Imports Org.BouncyCastle.Pkcs
Imports Org.BouncyCastle.Security
Imports Org.BouncyCastle.X509

''' <summary>
''' The local mail host of the tests: a small SMTP receiver on this machine (the settings' mail
''' host is localhost) that takes each message a form sends and keeps its envelope and text. As a
''' mail server that requires TLS does, it offers STARTTLS and refuses MAIL FROM before it (530). It
''' offers no authentication, so the client sends without logging in.
''' </summary>
Public Class BuzonSmtp
    Implements IDisposable

    ''' <summary>One message received: the envelope sender, its recipients and the whole DATA text.</summary>
    Public Class Correo
        Public De As String
        Public ReadOnly Para As New List(Of String)
        Public Texto As String
    End Class

    Private ReadOnly Escucha As TcpListener
    Private ReadOnly Hilo As Thread
    Private ReadOnly Certificado As X509Certificate2
    Public ReadOnly Recibidos As New List(Of Correo)

    ''' <summary>The receiver's certificate for localhost: self-signed, made once and kept in the temp
    ''' folder, and trusted in the user's Mono store (cert-sync --user), against which Mono's
    ''' SmtpClient checks the server.</summary>
    Private Shared ReadOnly Confiable As New Lazy(Of X509Certificate2)(AddressOf Confiar)

    Public Sub New(Puerto As Integer)
        Certificado = Confiable.Value
        Escucha = New TcpListener(IPAddress.IPv6Any, Puerto)
        Escucha.Server.DualMode = True
        Escucha.Start()
        Hilo = New Thread(AddressOf Atender) With {.IsBackground = True}
        Hilo.Start()
    End Sub

    Private Sub Atender()
        Try
            Do
                Using Cliente = Escucha.AcceptTcpClient()
                    Try
                        Conversar(Cliente.GetStream())
                    Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is AuthenticationException
                        'The client left, or refused the certificate.
                    End Try
                End Using
            Loop
        Catch ex As SocketException
            'Stopped.
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Sub Conversar(Flujo As Stream)
        Dim Actual As New Correo
        Dim Cifrado = False
        Dim Lector As New StreamReader(Flujo, Text.Encoding.ASCII), Escritor As New StreamWriter(Flujo, Text.Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
        Escritor.WriteLine("220 localhost SMTP")
        Do
            Dim Linea = Lector.ReadLine()
            If Linea Is Nothing Then Exit Do
            Dim Orden = Linea.ToUpperInvariant()
            If Orden.StartsWith("EHLO") OrElse Orden.StartsWith("HELO") Then
                Escritor.WriteLine(If(Cifrado OrElse Orden.StartsWith("HELO"), "250 localhost", "250-localhost" & vbCrLf & "250 STARTTLS"))
            ElseIf Orden = "STARTTLS" Then
                Escritor.WriteLine("220 Ready to start TLS")
                Dim Seguro As New SslStream(Flujo)
                Seguro.AuthenticateAsServer(Certificado, False, SslProtocols.Tls Or SslProtocols.Tls11 Or SslProtocols.Tls12, False)
                Cifrado = True
                Lector = New StreamReader(Seguro, Text.Encoding.ASCII)
                Escritor = New StreamWriter(Seguro, Text.Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
            ElseIf Orden.StartsWith("MAIL FROM:") AndAlso Not Cifrado Then
                Escritor.WriteLine("530 Must issue a STARTTLS command first")
            ElseIf Orden.StartsWith("MAIL FROM:") Then
                Actual.De = Direccion(Linea)
                Escritor.WriteLine("250 OK")
            ElseIf Orden.StartsWith("RCPT TO:") Then
                Actual.Para.Add(Direccion(Linea))
                Escritor.WriteLine("250 OK")
            ElseIf Orden = "DATA" Then
                Escritor.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                Dim Texto As New Text.StringBuilder
                Do
                    Dim L = Lector.ReadLine()
                    If L Is Nothing OrElse L = "." Then Exit Do
                    Texto.AppendLine(If(L.StartsWith(".."), L.Substring(1), L))
                Loop
                Actual.Texto = Texto.ToString()
                SyncLock Recibidos
                    Recibidos.Add(Actual)
                End SyncLock
                Actual = New Correo
                Escritor.WriteLine("250 OK")
            ElseIf Orden = "QUIT" Then
                Escritor.WriteLine("221 Bye")
                Exit Do
            Else
                Escritor.WriteLine("250 OK")
            End If
        Loop
    End Sub

    Private Shared Function Direccion(Linea As String) As String
        Dim Texto = Linea.Substring(Linea.IndexOf(":"c) + 1).Trim()
        Return Texto.Trim("<"c, ">"c)
    End Function

    ''' <summary>Loads the kept certificate, or makes it on the first run (a run that finds it made
    ''' meanwhile takes that one), and has cert-sync trust it.</summary>
    Private Shared Function Confiar() As X509Certificate2
        Dim Ruta = Path.Combine(Path.GetTempPath(), "torreVio.BuzonSmtp.pfx")
        If Not File.Exists(Ruta) Then
            Dim Nuevo = Path.GetTempFileName()
            File.WriteAllBytes(Nuevo, NuevoCertificado())
            Try
                File.Move(Nuevo, Ruta)
            Catch ex As IOException
                File.Delete(Nuevo)
            End Try
        End If
        Dim Certificado As New X509Certificate2(Ruta, "buzon")
        Dim Pem = Path.GetTempFileName()
        File.WriteAllText(Pem, "-----BEGIN CERTIFICATE-----" & vbLf & Convert.ToBase64String(Certificado.RawData, Base64FormattingOptions.InsertLineBreaks) & vbLf & "-----END CERTIFICATE-----" & vbLf)
        Using Sincronizar = Process.Start(New ProcessStartInfo("cert-sync", "--quiet --user " & Pem) With {.UseShellExecute = False})
            Sincronizar.WaitForExit()
            Assert.Equal(0, Sincronizar.ExitCode)
        End Using
        File.Delete(Pem)
        Return Certificado
    End Function

    ''' <summary>A self-signed RSA certificate for the name localhost with its key, as PKCS#12
    ''' (password buzon). Its subject is its own (O=torreVio Tests), so that it takes its own place
    ''' in the store, beside the README's receiver's.</summary>
    Private Shared Function NuevoCertificado() As Byte()
        Dim Aleatorio As New SecureRandom()
        Dim Generador As New RsaKeyPairGenerator()
        Generador.Init(New KeyGenerationParameters(Aleatorio, 2048))
        Dim Par = Generador.GenerateKeyPair()
        Dim Sujeto As New X509Name("CN=localhost, O=torreVio Tests")
        Dim Generar As New X509V3CertificateGenerator()
        Generar.SetSerialNumber(Org.BouncyCastle.Math.BigInteger.ValueOf(DateTime.UtcNow.Ticks))
        Generar.SetIssuerDN(Sujeto)
        Generar.SetSubjectDN(Sujeto)
        Generar.SetNotBefore(DateTime.UtcNow.Date.AddDays(-1))
        Generar.SetNotAfter(DateTime.UtcNow.Date.AddYears(10))
        Generar.SetPublicKey(Par.Public)
        Generar.AddExtension(X509Extensions.SubjectAlternativeName, False, New GeneralNames(New GeneralName(GeneralName.DnsName, "localhost")))
        Dim Hecho = Generar.Generate(New Asn1SignatureFactory("SHA256WITHRSA", Par.Private, Aleatorio))
        Dim Almacen = New Pkcs12StoreBuilder().Build()
        Almacen.SetKeyEntry("localhost", New AsymmetricKeyEntry(Par.Private), {New X509CertificateEntry(Hecho)})
        Using Salida As New MemoryStream()
            Almacen.Save(Salida, "buzon".ToCharArray(), Aleatorio)
            Return Salida.ToArray()
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Escucha.Stop()
    End Sub
End Class
