' Small working replacement for the few members of iTextSharp that src/frmAbcRebates.PdfFacturas.vb calls
' (Document, PageSize.A4, PdfWriter.GetInstance, Image.GetInstance(System.Drawing.Image,
' ImageFormat), ScaleToFit, Alignment). The served iTextSharp.LGPLv2.Core has the same namespaces
' but no Image.GetInstance for a System.Drawing image, so this writes the PDF itself: one or more
' pages of the document's size, each image kept as JPEG (DCTDecode), laid from the top margin down
' and put on a new page when it does not fit. As iTextSharp, it refuses to close a document to which
' nothing was added ("The document has no pages.").
Imports System.IO
Imports System.Text

Namespace iTextSharp.text

    Public Class Rectangle
        Public Sub New(width As Single, height As Single)
            Me.Width = width
            Me.Height = height
        End Sub

        Public ReadOnly Property Width As Single
        Public ReadOnly Property Height As Single
    End Class

    Public NotInheritable Class PageSize
        Private Sub New()
        End Sub

        Public Shared ReadOnly A4 As New Rectangle(595.0F, 842.0F)
    End Class

    Public Class Image
        Friend Datos As Byte()
        Friend Componentes As Integer
        Friend AnchoPx As Integer
        Friend AltoPx As Integer

        ''' <summary>Image.Alignment: 1 (MIDDLE_ALIGN) centers it; 2 (RIGHT_ALIGN) puts it right; 4 (TEXTWRAP) changes nothing here.</summary>
        Public Property Alignment As Integer

        Public Property ScaledWidth As Single
        Public Property ScaledHeight As Single

        ''' <summary>The image as JPEG (whatever format is asked, the page keeps JPEG data).</summary>
        Public Shared Function GetInstance(image As System.Drawing.Image, format As System.Drawing.Imaging.ImageFormat) As Image
            Dim r As New Image()
            Using ms As New MemoryStream()
                ' Saves JPEG whatever format is passed, ignoring the format argument; iTextSharp
                ' saves the image in the format given, so a PNG stays PNG in the PDF.
                image.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                r.Datos = ms.ToArray()
            End Using
            r.AnchoPx = image.Width
            r.AltoPx = image.Height
            r.Componentes = ComponentesJpeg(r.Datos)
            r.ScaledWidth = image.Width
            r.ScaledHeight = image.Height
            Return r
        End Function

        ''' <summary>Scales the image, keeping its proportions, to the largest size that fits.</summary>
        Public Sub ScaleToFit(fitWidth As Single, fitHeight As Single)
            Dim f As Single = Math.Min(fitWidth / AnchoPx, fitHeight / AltoPx)
            ScaledWidth = AnchoPx * f
            ScaledHeight = AltoPx * f
        End Sub

        ' Number of colour components, from the JPEG's frame header (SOFn).
        Private Shared Function ComponentesJpeg(d As Byte()) As Integer
            Dim i As Integer = 2
            While i + 9 < d.Length
                If d(i) <> &HFF Then i += 1 : Continue While
                Dim marca As Integer = d(i + 1)
                If marca >= &HC0 AndAlso marca <= &HCF AndAlso marca <> &HC4 AndAlso marca <> &HC8 AndAlso marca <> &HCC Then Return d(i + 9)
                If marca = &HD8 OrElse marca = &H1 OrElse (marca >= &HD0 AndAlso marca <= &HD7) Then i += 2 : Continue While
                i += 2 + (CInt(d(i + 2)) << 8 Or d(i + 3))
            End While
            Return 3
        End Function
    End Class

    Public Class Document
        Private Const Margen As Single = 36.0F
        Friend Escritor As pdf.PdfWriter
        Private ReadOnly _paginas As New List(Of List(Of Colocada))
        Private _y As Single
        Private _abierto As Boolean

        Friend Structure Colocada
            Public Imagen As Image
            Public X, Y, Ancho, Alto As Single
        End Structure

        Public Sub New(pageSize As Rectangle)
            Me.PageSize = pageSize
        End Sub

        Public ReadOnly Property PageSize As Rectangle

        Public Sub Open()
            _abierto = True
            NuevaPagina()
        End Sub

        Private Sub NuevaPagina()
            _paginas.Add(New List(Of Colocada))
            _y = PageSize.Height - Margen
        End Sub

        ''' <summary>Lays the image below the previous one, or on a new page when it does not fit.</summary>
        Public Function Add(element As Image) As Boolean
            ' Adding before Open throws InvalidOperationException in this stub; iTextSharp throws
            ' a DocumentException instead.
            If Not _abierto Then Throw New InvalidOperationException("The document is not open.")
            Dim w As Single = element.ScaledWidth, h As Single = element.ScaledHeight
            If _paginas(_paginas.Count - 1).Count > 0 AndAlso _y - h < Margen Then NuevaPagina()
            Dim x As Single
            Select Case element.Alignment And 3
                Case 1 : x = (PageSize.Width - w) / 2
                Case 2 : x = PageSize.Width - Margen - w
                Case Else : x = Margen
            End Select
            Dim y As Single = _y - h
            ' An image taller than the space between the margins is centred on its own page.
            If h > PageSize.Height - 2 * Margen Then y = (PageSize.Height - h) / 2
            If w > PageSize.Width - 2 * Margen AndAlso (element.Alignment And 3) <> 1 Then x = (PageSize.Width - w) / 2
            _paginas(_paginas.Count - 1).Add(New Colocada With {.Imagen = element, .X = x, .Y = y, .Ancho = w, .Alto = h})
            _y = y
            Return True
        End Function

        ''' <summary>Writes the PDF to the writer's stream and closes it.</summary>
        Public Sub Close()
            If Not _abierto Then Return
            _abierto = False
            If _paginas(0).Count = 0 Then Throw New IOException("The document has no pages.")
            If Escritor IsNot Nothing Then Escritor.Escribe(Me.PageSize, _paginas)
        End Sub
    End Class

End Namespace

Namespace iTextSharp.text.pdf

    Public Class PdfWriter
        Private ReadOnly _salida As Stream

        Private Sub New(salida As Stream)
            _salida = salida
        End Sub

        Public Shared Function GetInstance(document As Document, os As Stream) As PdfWriter
            Dim w As New PdfWriter(os)
            document.Escritor = w
            Return w
        End Function

        Friend Sub Escribe(tam As Rectangle, paginas As List(Of List(Of Document.Colocada)))
            Dim inv = Globalization.CultureInfo.InvariantCulture
            ' 1 catálogo, 2 árbol de páginas; luego por página: página, contenido e imágenes.
            Dim hijos As New List(Of Integer)
            Dim siguiente As Integer = 3
            Dim cuerpo As New List(Of KeyValuePair(Of Integer, Byte()))
            For Each pagina In paginas
                Dim numPagina As Integer = siguiente : siguiente += 1
                Dim numContenido As Integer = siguiente : siguiente += 1
                hijos.Add(numPagina)
                Dim recursos As New StringBuilder()
                Dim contenido As New StringBuilder()
                For i As Integer = 0 To pagina.Count - 1
                    Dim c = pagina(i)
                    Dim numImg As Integer = siguiente : siguiente += 1
                    recursos.Append("/Im" & i & " " & numImg & " 0 R ")
                    contenido.Append(String.Format(inv, "q {0:0.###} 0 0 {1:0.###} {2:0.###} {3:0.###} cm /Im{4} Do Q" & vbLf, c.Ancho, c.Alto, c.X, c.Y, i))
                    Dim espacio As String = If(c.Imagen.Componentes = 1, "/DeviceGray", If(c.Imagen.Componentes = 4, "/DeviceCMYK", "/DeviceRGB"))
                    Dim cab As String = "<< /Type /XObject /Subtype /Image /Width " & c.Imagen.AnchoPx & " /Height " & c.Imagen.AltoPx &
                        " /ColorSpace " & espacio & " /BitsPerComponent 8 /Filter /DCTDecode /Length " & c.Imagen.Datos.Length & " >>" & vbLf & "stream" & vbLf
                    cuerpo.Add(New KeyValuePair(Of Integer, Byte())(numImg, Junta(Encoding.ASCII.GetBytes(cab), c.Imagen.Datos, Encoding.ASCII.GetBytes(vbLf & "endstream"))))
                Next
                Dim pag As String = String.Format(inv, "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 {0:0.###} {1:0.###}] /Resources << /XObject << {2}>> >> /Contents {3} 0 R >>", tam.Width, tam.Height, recursos, numContenido)
                cuerpo.Add(New KeyValuePair(Of Integer, Byte())(numPagina, Encoding.ASCII.GetBytes(pag)))
                Dim cont As Byte() = Encoding.ASCII.GetBytes(contenido.ToString())
                cuerpo.Add(New KeyValuePair(Of Integer, Byte())(numContenido, Junta(Encoding.ASCII.GetBytes("<< /Length " & cont.Length & " >>" & vbLf & "stream" & vbLf), cont, Encoding.ASCII.GetBytes("endstream"))))
            Next
            cuerpo.Add(New KeyValuePair(Of Integer, Byte())(1, Encoding.ASCII.GetBytes("<< /Type /Catalog /Pages 2 0 R >>")))
            cuerpo.Add(New KeyValuePair(Of Integer, Byte())(2, Encoding.ASCII.GetBytes("<< /Type /Pages /Kids [" & String.Join(" ", hijos.Select(Function(n) n & " 0 R")) & "] /Count " & hijos.Count & " >>")))
            cuerpo.Sort(Function(a, b) a.Key.CompareTo(b.Key))

            Dim posiciones(siguiente - 1) As Long
            Dim cabecera As Byte() = Junta(Encoding.ASCII.GetBytes("%PDF-1.4" & vbLf & "%"), New Byte() {&HE2, &HE3, &HCF, &HD3}, Encoding.ASCII.GetBytes(vbLf))
            Dim pos As Long = 0
            _salida.Write(cabecera, 0, cabecera.Length) : pos += cabecera.Length
            For Each o In cuerpo
                posiciones(o.Key) = pos
                Dim b As Byte() = Junta(Encoding.ASCII.GetBytes(o.Key & " 0 obj" & vbLf), o.Value, Encoding.ASCII.GetBytes(vbLf & "endobj" & vbLf))
                _salida.Write(b, 0, b.Length) : pos += b.Length
            Next
            Dim xref As New StringBuilder()
            xref.Append("xref" & vbLf & "0 " & siguiente & vbLf & "0000000000 65535 f " & vbLf)
            For n As Integer = 1 To siguiente - 1
                xref.Append(posiciones(n).ToString("0000000000") & " 00000 n " & vbLf)
            Next
            xref.Append("trailer" & vbLf & "<< /Size " & siguiente & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & pos & vbLf & "%%EOF" & vbLf)
            Dim fin As Byte() = Encoding.ASCII.GetBytes(xref.ToString())
            _salida.Write(fin, 0, fin.Length)
            _salida.Close()
        End Sub

        Private Shared Function Junta(ParamArray partes As Byte()()) As Byte()
            Dim ms As New MemoryStream()
            For Each p In partes
                ms.Write(p, 0, p.Length)
            Next
            Return ms.ToArray()
        End Function
    End Class

End Namespace
