' Small working replacement for the maker's library lib_q (its class Q), which is not part of this
' repository. Written from its callers in src/ComercioDigitalCFDIv4.vb: only the members they call.
Imports System.Globalization

Namespace lib_q

    Public NotInheritable Class Q

        Private Sub New()
        End Sub

        ' Textos que delatan SQL metido en un dato (comillas, comentarios, fin de sentencia y
        ' las palabras de SQL que cambian la base).
        Private Shared ReadOnly PatronesSQL As String() = {
            "'", "--", ";", "/*", "*/", "@@", "xp_", "sp_executesql",
            "char(", "nchar(", "varchar(", "nvarchar(", "cast(", "convert(", "exec(", "waitfor delay",
            "alter ", "begin ", "create ", "cursor ", "declare ", "delete ", "drop ", "exec ",
            "execute ", "fetch ", "insert ", "kill ", "select ", "shutdown", "sysobjects",
            "syscolumns", "truncate ", "union ", "update "}

        ''' <summary>
        ''' True cuando el texto trae algo que puede ser SQL inyectado; False si está limpio.
        ''' </summary>
        Public Shared Function checkForSQLInjection(ByVal texto As String) As Boolean
            If String.IsNullOrEmpty(texto) Then Return False
            Dim t As String = texto.ToLowerInvariant()
            For Each patron As String In PatronesSQL
                If t.Contains(patron) Then Return True
            Next
            Return False
        End Function

        ''' <summary>
        ''' True cuando el texto es un número entero (dígitos, con signo opcional).
        ''' </summary>
        Public Shared Function es_num(ByVal texto As String) As Boolean
            If texto Is Nothing Then Return False
            Dim t As String = texto.Trim()
            If t.StartsWith("-") OrElse t.StartsWith("+") Then t = t.Substring(1)
            If t.Length = 0 Then Return False
            For Each c As Char In t
                If c < "0"c OrElse c > "9"c Then Return False
            Next
            Return True
        End Function

        ''' <summary>
        ''' El texto como entero; 0 cuando no es un número.
        ''' </summary>
        Public Shared Function toi(ByVal texto As Object) As Integer
            If texto Is Nothing OrElse IsDBNull(texto) Then Return 0
            Dim t As String = texto.ToString().Trim()
            Dim n As Integer
            If Integer.TryParse(t, NumberStyles.Integer, CultureInfo.InvariantCulture, n) Then Return n
            Dim d As Double
            If Double.TryParse(t, NumberStyles.Float, CultureInfo.InvariantCulture, d) AndAlso
               d >= Integer.MinValue AndAlso d <= Integer.MaxValue Then
                Return CInt(Math.Truncate(d))
            End If
            Return 0
        End Function

    End Class

End Namespace
