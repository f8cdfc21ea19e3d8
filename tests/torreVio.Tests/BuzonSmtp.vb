Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' The local mail host of the tests: a small SMTP receiver on this machine (the settings' mail
''' host is localhost) that takes each message a form sends and keeps its envelope and text. It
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
    Public ReadOnly Recibidos As New List(Of Correo)

    Public Sub New(Puerto As Integer)
        Escucha = New TcpListener(IPAddress.IPv6Any, Puerto)
        Escucha.Server.DualMode = True
        Escucha.Start()
        Hilo = New Thread(AddressOf Atender) With {.IsBackground = True}
        Hilo.Start()
    End Sub

    Private Sub Atender()
        Try
            Do
                Using Cliente = Escucha.AcceptTcpClient(), Flujo = Cliente.GetStream(),
                      Lector As New StreamReader(Flujo, Text.Encoding.ASCII), Escritor As New StreamWriter(Flujo, Text.Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
                    Conversar(Lector, Escritor)
                End Using
            Loop
        Catch ex As SocketException
            'Stopped.
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Sub Conversar(Lector As StreamReader, Escritor As StreamWriter)
        Dim Actual As New Correo
        Escritor.WriteLine("220 localhost SMTP")
        Do
            Dim Linea = Lector.ReadLine()
            If Linea Is Nothing Then Exit Do
            Dim Orden = Linea.ToUpperInvariant()
            If Orden.StartsWith("EHLO") OrElse Orden.StartsWith("HELO") Then
                Escritor.WriteLine("250 localhost")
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

    Public Sub Dispose() Implements IDisposable.Dispose
        Escucha.Stop()
    End Sub
End Class
