' Small working replacement for the maker's library lib_r (its class R), which is not part of this
' repository. Written from its callers in src/ComercioDigitalCFDIv4.vb: only the members they call.
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace lib_r

    Public NotInheritable Class R

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Valor del atributo <paramref name="atributo"/> en el texto XML (la primera vez que
        ''' aparece, en cualquier nodo); "" cuando no está. El nombre debe coincidir completo:
        ''' "Sello" no toma SelloCFD ni SelloSAT.
        ''' </summary>
        Public Shared Function get_xml(ByVal xml As String, ByVal atributo As String) As String
            If String.IsNullOrEmpty(xml) OrElse String.IsNullOrEmpty(atributo) Then Return ""
            Dim m As Match = Regex.Match(xml, "[\s:]" & Regex.Escape(atributo) & "\s*=\s*(?:""([^""]*)""|'([^']*)')")
            If Not m.Success Then Return ""
            Dim valor As String = If(m.Groups(1).Success, m.Groups(1).Value, m.Groups(2).Value)
            Return valor.Replace("&lt;", "<").Replace("&gt;", ">").Replace("&quot;", """").Replace("&apos;", "'").Replace("&amp;", "&")
        End Function

        ''' <summary>
        ''' Fecha de un texto como "2022-07-18T12:34:56" (la forma de FechaTimbrado); 1900-01-01
        ''' cuando el texto no es una fecha.
        ''' </summary>
        Public Shared Function str_dt(ByVal texto As String) As DateTime
            Dim f As DateTime
            If texto IsNot Nothing Then
                Dim t As String = texto.Trim()
                If DateTime.TryParseExact(t, {"yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd"},
                                          CultureInfo.InvariantCulture, DateTimeStyles.None, f) Then Return f
                If DateTime.TryParse(t, CultureInfo.InvariantCulture, DateTimeStyles.None, f) Then Return f
            End If
            Return New DateTime(1900, 1, 1)
        End Function

        ''' <summary>
        ''' True cuando el texto es un correo (o varios separados por coma o punto y coma) con la
        ''' forma usuario@dominio.ext.
        ''' </summary>
        Public Shared Function valida_email(ByVal email As String) As Boolean
            If String.IsNullOrWhiteSpace(email) Then Return False
            Dim alguno As Boolean = False
            For Each parte As String In email.Split({","c, ";"c})
                Dim p As String = parte.Trim()
                If p.Length = 0 Then Continue For
                If Not Regex.IsMatch(p, "^[A-Za-z0-9._%+\-]+@[A-Za-z0-9\-]+(\.[A-Za-z0-9\-]+)*\.[A-Za-z]{2,}$") Then Return False
                alguno = True
            Next
            Return alguno
        End Function

        ''' <summary>
        ''' Cadena original del complemento de timbre fiscal digital (versión 1.0):
        ''' ||1.0|UUID|FechaTimbrado|selloCFD|noCertificadoSAT||
        ''' </summary>
        Public Shared Function gen_cadena_tim(ByVal uuid As String, ByVal fecha_timbre As DateTime, ByVal sello As String, ByVal no_certificado_sat As String) As String
            Return "||1.0|" & uuid & "|" & fecha_timbre.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture) & "|" & sello & "|" & no_certificado_sat & "||"
        End Function

    End Class

End Namespace
