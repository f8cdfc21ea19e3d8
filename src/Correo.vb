Imports System.Net
Imports System.Net.Mail

''' <summary>How urgent a mail is (Mensaje.eReelevancia).</summary>
Public Enum Prioridad
    Baja = 0
    Normal = 1
    Alta = 2
End Enum

''' <summary>A mail to send with EnviarCorreo: subject, HTML body, urgency, sender and recipients
''' (several separated by ";" or ",").</summary>
Public Structure Mensaje
    Public eAsunto As String
    Public eCuerpo As String
    Public eReelevancia As Prioridad
    Public eDE As String
    Public ePara As String
End Structure

''' <summary>
''' Sends the program's mails through the mail server of the settings (sDominioMail, port 26,
''' authenticated with the system's account sMailDWH / sPassDWHMail), as the forms that send
''' documents do.
''' </summary>
Public Module Correo

    ''' <summary>
    ''' Sends the message as HTML, with the file Adjunto attached when one is given. True when the
    ''' server took it; otherwise the error is shown and the result is False.
    ''' </summary>
    Public Function EnviarCorreo(ByVal Mensaje As Mensaje, ByVal Adjunto As String) As Boolean
        Try
            Using Correo As New MailMessage()
                Correo.From = New MailAddress(Trim(Mensaje.eDE))
                Correo.To.Add(Replace(Trim(Mensaje.ePara), ";", ","))
                Correo.Subject = Mensaje.eAsunto
                Correo.Body = Mensaje.eCuerpo
                Correo.IsBodyHtml = True
                Select Case Mensaje.eReelevancia
                    Case Prioridad.Alta
                        Correo.Priority = MailPriority.High
                    Case Prioridad.Baja
                        Correo.Priority = MailPriority.Low
                    Case Else
                        Correo.Priority = MailPriority.Normal
                End Select
                If Trim(Adjunto) <> "" Then Correo.Attachments.Add(New Attachment(Trim(Adjunto)))
                Dim Smtp As New SmtpClient(sDominioMail)
                Smtp.Port = 26
                Smtp.EnableSsl = True
                Smtp.Credentials = New NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
                Smtp.Send(Correo)
            End Using
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error al enviar el correo")
            Return False
        End Try
    End Function

End Module
