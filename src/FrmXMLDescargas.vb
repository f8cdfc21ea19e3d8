' Shows the tax portal's receiver query page in an embedded browser and, on the download button,
' lists the retrieval URLs built from that page in ListBox1. GetGlobalCookies reads the cookies
' that WinINet holds for a URL, including HttpOnly ones.
Imports System.Runtime.InteropServices
Imports System.Text

Public Class FrmXMLDescargas


    Private Sub BtnDescarga_Click(sender As Object, e As EventArgs) Handles BtnDescarga.Click


        Dim doc As HtmlDocument = WebBrowser1.Document
        ' Returns when no page has been loaded yet.
        If doc Is Nothing Then Return
        Dim esto As String

        esto = doc.GetType().ToString()


        Dim img As HtmlElementCollection

        img = doc.Images

        Dim ini As Integer
        Dim fini As Integer

        ListBox1.Items.Clear()

        For Each elem As HtmlElement In img
            Dim atributo As String
            atributo = elem.GetAttribute("id")

            If atributo = "BtnDescarga" Then
                atributo = Replace(elem.OuterHtml, """", "")
                ' InStr is 1-based, so ini is the 1-based position of "?", which as a 0-based
                ' index points at "D" of "Datos=".
                ini = InStr(atributo, "?Datos=")
                fini = InStr(atributo, "','Recuperacion')")
                ' Skips elements without both markers in order, which also keeps the Substring
                ' length from going negative.
                If ini = 0 OrElse fini <= ini Then Continue For


                ' For "x?Datos=AB','Recuperacion')", ini=2 and fini=11, so Substring(2, 8) gives
                ' "Datos=AB".
                atributo = atributo.Substring(ini, fini - ini - 1)

                Dim url As String
                url = "https://portalcfdi.facturaelectronica.sat.gob.mx/RecuperaCfdi.aspx?" & atributo
                ListBox1.Items.Add(url)

            End If
        Next

        For s As Integer = 0 To ListBox1.Items.Count - 1

            Dim cad As String
            cad = ListBox1.Items(s).ToString.Trim

        Next

    End Sub


    ' Declaras la API nativa y constante para la cookie HttpOnly
    <DllImport("wininet.dll", EntryPoint:="InternetGetCookieEx", SetLastError:=True, CharSet:=CharSet.Auto)>
    Private Shared Function InternetGetCookieEx(pchURL As String, pchCookieName As String, pchCookieData As StringBuilder, ByRef pcchCookieData As UInteger, dwFlags As Integer, lpReserved As IntPtr) As Boolean
    End Function

    Private Const INTERNET_COOKIE_HTTPONLY As Integer = &H2000

    Public Shared Function GetGlobalCookies(url As String) As String
        ' Buffer size in characters, passed ByRef; if it is too small the call fails and Nothing
        ' is returned.
        Dim cookieData As UInteger = 8192
        Dim buffer As New StringBuilder(CInt(cookieData))

        If InternetGetCookieEx(url, Nothing, buffer, cookieData, INTERNET_COOKIE_HTTPONLY, IntPtr.Zero) AndAlso buffer.Length > 0 Then
            Return buffer.ToString()
        End If

        Return Nothing
    End Function




    Private Sub FrmXMLDescargas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loads the page on form load, so BtnDescarga_Click has a document to scan.
        WebBrowser1.Navigate("https://portalcfdi.facturaelectronica.sat.gob.mx/ConsultaReceptor.aspx")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub
End Class
