' Plain stand-in for Microsoft Excel, the host program behind Microsoft.Office.Interop.Excel, which
' cannot run here. Only the members that src/ calls. It keeps what the code writes (values, bold,
' fill, alignment, sheet names, page setup, tables) in a workbook of EPPlus 4.5.3.3, and SaveAs
' writes that workbook to the named file as a real .xlsx; Workbooks.Open reads an .xlsx the same
' way. There is no Excel window: Visible = True writes each workbook that has no file yet to
' LibroN.xlsx in the temporary folder, where a person can open what Excel would have shown.
Imports System.IO
Imports OfficeOpenXml

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlSaveAsAccessMode
        xlExclusive = 3
        xlNoChange = 1
        xlShared = 2
    End Enum

    Public Enum XlPageOrientation
        xlLandscape = 2
        xlPortrait = 1
    End Enum

    Public Enum XlPaperSize
        xlPaperLetter = 1
        xlPaperLegal = 5
    End Enum

    Public Enum XlListObjectSourceType
        xlSrcRange = 1
    End Enum

    Public Enum XlYesNoGuess
        xlGuess = 0
        xlYes = 1
        xlNo = 2
    End Enum

    ''' <summary>The Excel program: its open workbooks.</summary>
    Public Class Application
        Private ReadOnly _libros As Workbooks
        Private _visible As Boolean
        Friend NumeroLibro As Integer

        Public Sub New()
            _libros = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _libros
            End Get
        End Property

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public Property ScreenUpdating As Boolean = True
        ''' <summary>
        ''' ScreenUpdating and DisplayAlerts are only stored and nothing reads them, so SaveAs
        ''' overwrites an existing file without asking even when DisplayAlerts is True, where Excel
        ''' would prompt.
        ''' </summary>
        Public Property DisplayAlerts As Boolean = True

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                If _libros.Count = 0 Then Return Nothing
                Return _libros.Lista(_libros.Count - 1)
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return ActiveWorkbook.ActiveSheet
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return ActiveSheet.Cells
            End Get
        End Property

        ''' <summary>
        ''' True shows the workbooks: each one that has no file yet is written to LibroN.xlsx in
        ''' the temporary folder.
        ''' </summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If value Then
                    For Each libro As Workbook In _libros.Lista
                        If libro.FullName = "" Then
                            Dim ruta As String = Path.Combine(Path.GetTempPath(), libro.Name & ".xlsx")
                            libro.Escribir(ruta)
                            Trace.WriteLine("Excel (stand-in): libro " & libro.Name & " en " & ruta)
                        End If
                    Next
                End If
            End Set
        End Property

        ''' <summary>Closes every workbook without saving.</summary>
        Public Sub Quit()
            For Each libro As Workbook In _libros.Lista.ToArray()
                libro.Close(False)
            Next
        End Sub
    End Class

    Public Class Workbooks
        Implements IEnumerable

        Private ReadOnly _app As Application
        Friend ReadOnly Lista As New List(Of Workbook)

        Friend Sub New(app As Application)
            _app = app
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Lista.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Workbook
            Get
                If TypeOf Index Is String Then Return Lista.First(Function(l) String.Equals(l.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                ' An unknown name throws InvalidOperationException from First, and a bad position
                ' throws ArgumentOutOfRangeException, not the COMException Excel raises for a bad
                ' index.
                Return Lista(CInt(Index) - 1)
            End Get
        End Property

        ''' <summary>A new workbook with one sheet, "Hoja1" (the name Spanish Excel gives).</summary>
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            ' Template is ignored: the new workbook is always blank with just Hoja1, while Excel
            ' would base it on the template given.
            Dim paquete As New ExcelPackage()
            paquete.Workbook.Worksheets.Add("Hoja1")
            _app.NumeroLibro += 1
            Dim libro As New Workbook(_app, paquete, "Libro" & _app.NumeroLibro, "")
            Lista.Add(libro)
            Return libro
        End Function

        ''' <summary>Opens an .xlsx file; the file itself is left as it is until SaveAs/Save.</summary>
        Public Function Open(Filename As String, Optional UpdateLinks As Object = Nothing, Optional [ReadOnly] As Object = Nothing,
                             Optional Format As Object = Nothing, Optional Password As Object = Nothing, Optional WriteResPassword As Object = Nothing,
                             Optional IgnoreReadOnlyRecommended As Object = Nothing, Optional Origin As Object = Nothing, Optional Delimiter As Object = Nothing,
                             Optional Editable As Object = Nothing, Optional Notify As Object = Nothing, Optional Converter As Object = Nothing,
                             Optional AddToMru As Object = Nothing, Optional Local As Object = Nothing, Optional CorruptLoad As Object = Nothing) As Workbook
            ' Every argument but Filename is ignored, including Password and ReadOnly. Only an
            ' Open XML workbook that EPPlus can read opens, not the .xls or text files Excel
            ' accepts. Opening a file that is already open adds a second workbook, where Excel
            ' would return the open one.
            Dim ruta As String = Path.GetFullPath(Filename)
            Dim paquete As New ExcelPackage(New MemoryStream(File.ReadAllBytes(ruta)))
            If paquete.Workbook.Worksheets.Count = 0 Then paquete.Workbook.Worksheets.Add("Hoja1")
            Dim libro As New Workbook(_app, paquete, Path.GetFileName(ruta), ruta)
            Lista.Add(libro)
            Return libro
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Lista.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly _app As Application
        Private ReadOnly _hojas As Sheets
        Friend Paquete As ExcelPackage
        Private _activa As Worksheet

        Friend Sub New(app As Application, paquete As ExcelPackage, nombre As String, ruta As String)
            _app = app
            Me.Paquete = paquete
            Name = nombre
            FullName = ruta
            _hojas = New Sheets(Me)
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return _app
            End Get
        End Property

        Public Property Name As String
        Public Property FullName As String

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return _hojas
            End Get
        End Property

        Public ReadOnly Property Sheets As Sheets
            Get
                Return _hojas
            End Get
        End Property

        Public Property ActiveSheet As Worksheet
            Get
                If _activa Is Nothing OrElse Not _hojas.Existe(_activa) Then _activa = _hojas(1)
                Return _activa
            End Get
            Friend Set(value As Worksheet)
                _activa = value
            End Set
        End Property

        ''' <summary>Writes the workbook to Filename as .xlsx (the other arguments change nothing).</summary>
        Public Sub SaveAs(Optional Filename As Object = Nothing, Optional FileFormat As Object = Nothing, Optional Password As Object = Nothing,
                          Optional WriteResPassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing, Optional CreateBackup As Object = Nothing,
                          Optional AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange, Optional ConflictResolution As Object = Nothing,
                          Optional AddToMru As Object = Nothing, Optional TextCodepage As Object = Nothing, Optional TextVisualLayout As Object = Nothing,
                          Optional Local As Object = Nothing)
            Dim ruta As String = If(Dado(Filename), CStr(Filename), Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), Name & ".xlsx"))
            ruta = Path.GetFullPath(ruta)
            Escribir(ruta)
            FullName = ruta
            Name = Path.GetFileName(ruta)
        End Sub

        Public Sub Save()
            If FullName = "" Then SaveAs() Else Escribir(FullName)
        End Sub

        ''' <summary>Closes the workbook; SaveChanges True saves it first.</summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing, Optional Filename As Object = Nothing, Optional RouteWorkbook As Object = Nothing)
            ' With SaveChanges omitted the workbook is dropped unsaved, without the prompt Excel
            ' shows for unsaved changes.
            If Dado(SaveChanges) AndAlso CBool(SaveChanges) Then
                If Dado(Filename) Then SaveAs(Filename) Else Save()
            End If
            _app.Workbooks.Lista.Remove(Me)
            Paquete.Dispose()
        End Sub

        ''' <summary>
        ''' Writes the .xlsx and goes on with a fresh copy of it, since EPPlus closes a package
        ''' that it has saved.
        ''' </summary>
        Friend Sub Escribir(ruta As String)
            Dim datos As Byte() = Paquete.GetAsByteArray()
            File.WriteAllBytes(ruta, datos)
            Paquete.Dispose()
            Paquete = New ExcelPackage(New MemoryStream(datos))
        End Sub

        Friend Shared Function Dado(valor As Object) As Boolean
            Return valor IsNot Nothing AndAlso Not TypeOf valor Is System.Reflection.Missing
        End Function
    End Class

    Public Class Sheets
        Implements IEnumerable

        Private ReadOnly _libro As Workbook

        Friend Sub New(libro As Workbook)
            _libro = libro
        End Sub

        Private ReadOnly Property Hojas As OfficeOpenXml.ExcelWorksheets
            Get
                Return _libro.Paquete.Workbook.Worksheets
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Hojas.Count
            End Get
        End Property

        ''' <summary>A sheet by its position (from 1) or its name.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then
                    For Each h As ExcelWorksheet In Hojas
                        If String.Equals(h.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return New Worksheet(_libro, h.Name)
                    Next
                    Throw New System.Runtime.InteropServices.COMException("Índice fuera del intervalo: no hay hoja " & CStr(Index), &H8002000B)
                End If
                Dim n As Integer = CInt(Index)
                If n < 1 OrElse n > Hojas.Count Then Throw New System.Runtime.InteropServices.COMException("Índice fuera del intervalo: no hay hoja " & n, &H8002000B)
                Return New Worksheet(_libro, Hojas(n).Name)
            End Get
        End Property

        Friend Function Existe(hoja As Worksheet) As Boolean
            Return Hojas(hoja.Nombre) IsNot Nothing
        End Function

        ''' <summary>
        ''' Adds a sheet named HojaN, put before the active sheet (or Before/After), and makes it
        ''' the active one.
        ''' </summary>
        Public Function Add(Optional Before As Object = Nothing, Optional After As Object = Nothing, Optional Count As Object = Nothing, Optional Type As Object = Nothing) As Worksheet
            ' Count and Type are ignored: one worksheet is added whatever Count asks for.
            Dim n As Integer = Hojas.Count + 1
            While Hojas("Hoja" & n) IsNot Nothing
                n += 1
            End While
            Dim nombre As String = "Hoja" & n
            Dim referencia As String = _libro.ActiveSheet.Nombre
            Hojas.Add(nombre)
            If Workbook.Dado(After) Then
                Hojas.MoveAfter(nombre, CType(After, Worksheet).Nombre)
            Else
                Hojas.MoveBefore(nombre, If(Workbook.Dado(Before), CType(Before, Worksheet).Nombre, referencia))
            End If
            Dim hoja As New Worksheet(_libro, nombre)
            _libro.ActiveSheet = hoja
            Return hoja
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim lista As New List(Of Worksheet)
            For Each h As ExcelWorksheet In Hojas
                lista.Add(New Worksheet(_libro, h.Name))
            Next
            Return lista.GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Libro As Workbook
        Friend Nombre As String
        Friend FilaActiva As Integer = 1
        Friend ColumnaActiva As Integer = 1

        Friend Sub New(libro As Workbook, nombre As String)
            Me.Libro = libro
            Me.Nombre = nombre
        End Sub

        Friend ReadOnly Property Hoja As ExcelWorksheet
            Get
                Return Libro.Paquete.Workbook.Worksheets(Nombre)
            End Get
        End Property

        Public Property Name As String
            Get
                Return Nombre
            End Get
            Set(value As String)
                Hoja.Name = value
                Nombre = value
            End Set
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, ExcelPackage.MaxRows, ExcelPackage.MaxColumns, Global.Microsoft.Office.Interop.Excel.Range.Tipo.Celdas)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, 1, 1, ExcelPackage.MaxRows, ExcelPackage.MaxColumns, Global.Microsoft.Office.Interop.Excel.Range.Tipo.Filas)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, ExcelPackage.MaxRows, ExcelPackage.MaxColumns, Global.Microsoft.Office.Interop.Excel.Range.Tipo.Columnas)
            End Get
        End Property

        ''' <summary>Range("A1"), Range("A1:O1"), Range("A1", "O1") or Range(celda, celda).</summary>
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim a As Range = If(TypeOf Cell1 Is Range, CType(Cell1, Range), Global.Microsoft.Office.Interop.Excel.Range.DeDireccion(Me, CStr(Cell1)))
                If Not Workbook.Dado(Cell2) Then Return a
                Dim b As Range = If(TypeOf Cell2 Is Range, CType(Cell2, Range), Global.Microsoft.Office.Interop.Excel.Range.DeDireccion(Me, CStr(Cell2)))
                Return New Range(Me, Math.Min(a.Fila1, b.Fila1), Math.Min(a.Columna1, b.Columna1), Math.Max(a.Fila2, b.Fila2), Math.Max(a.Columna2, b.Columna2), Global.Microsoft.Office.Interop.Excel.Range.Tipo.Celdas)
            End Get
        End Property

        Public ReadOnly Property PageSetup As PageSetup
            Get
                Return New PageSetup(Me)
            End Get
        End Property

        Public ReadOnly Property ListObjects As ListObjects
            Get
                Return New ListObjects(Me)
            End Get
        End Property

        Public Sub [Select](Optional Replace As Object = Nothing)
            Libro.ActiveSheet = Me
        End Sub

        Public Sub Activate()
            Libro.ActiveSheet = Me
        End Sub

        ''' <summary>
        ''' Pastes the clipboard's text (tab-separated columns, one line per row) from the selected
        ''' cell on; numbers become numbers, as when Excel pastes text.
        ''' </summary>
        Public Sub Paste(Optional Destination As Object = Nothing, Optional Link As Object = Nothing)
            Dim fila As Integer = FilaActiva, col As Integer = ColumnaActiva
            If Workbook.Dado(Destination) Then
                fila = CType(Destination, Range).Fila1
                col = CType(Destination, Range).Columna1
            End If
            ' Only the clipboard's text is read. Other clipboard formats that Excel would paste,
            ' such as copied cells with their formatting, are not used, and Link is ignored.
            Dim texto As String = System.Windows.Forms.Clipboard.GetText()
            If String.IsNullOrEmpty(texto) Then Return
            Dim lineas As String() = texto.Replace(vbCrLf, vbLf).TrimEnd(ChrW(10)).Split(ChrW(10))
            For i As Integer = 0 To lineas.Length - 1
                Dim campos As String() = lineas(i).Split(ChrW(9))
                For j As Integer = 0 To campos.Length - 1
                    Dim numero As Double
                    ' Only numbers are converted. Text that Excel would turn into a date or a
                    ' percentage stays text here.
                    If campos(j) <> "" AndAlso Double.TryParse(campos(j), Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture, numero) Then
                        Hoja.Cells(fila + i, col + j).Value = numero
                    ElseIf campos(j) <> "" Then
                        Hoja.Cells(fila + i, col + j).Value = campos(j)
                    End If
                Next
            Next
        End Sub
    End Class

    ''' <summary>
    ''' A block of cells of a sheet; Rows and Columns are the same block seen as rows or columns.
    ''' </summary>
    Public Class Range
        Friend Enum Tipo
            Celdas
            Filas
            Columnas
        End Enum

        Friend ReadOnly Hoja As Worksheet
        Friend ReadOnly Fila1, Columna1, Fila2, Columna2 As Integer
        Private ReadOnly _tipo As Tipo

        Friend Sub New(hoja As Worksheet, fila1 As Integer, columna1 As Integer, fila2 As Integer, columna2 As Integer, tipo As Tipo)
            Me.Hoja = hoja
            Me.Fila1 = fila1 : Me.Columna1 = columna1 : Me.Fila2 = fila2 : Me.Columna2 = columna2
            _tipo = tipo
        End Sub

        ''' <summary>"A1", "A1:O1", "A:AF" or "1:3" on the sheet.</summary>
        Friend Shared Function DeDireccion(hoja As Worksheet, direccion As String) As Range
            Dim partes As String() = direccion.Replace("$", "").Split(":"c)
            Dim f1, c1, f2, c2 As Integer
            LeeCelda(partes(0), f1, c1)
            If partes.Length > 1 Then LeeCelda(partes(1), f2, c2) Else f2 = f1 : c2 = c1
            If f1 = 0 Then f1 = 1 : f2 = ExcelPackage.MaxRows
            If c1 = 0 Then c1 = 1 : c2 = ExcelPackage.MaxColumns
            Return New Range(hoja, f1, c1, f2, c2, Tipo.Celdas)
        End Function

        Private Shared Sub LeeCelda(texto As String, ByRef fila As Integer, ByRef col As Integer)
            fila = 0 : col = 0
            For Each c As Char In texto.Trim().ToUpperInvariant()
                If c >= "A"c AndAlso c <= "Z"c Then
                    col = col * 26 + (AscW(c) - AscW("A"c) + 1)
                ElseIf c >= "0"c AndAlso c <= "9"c Then
                    fila = fila * 10 + (AscW(c) - AscW("0"c))
                Else
                    Throw New ArgumentException("Dirección de celda no válida: " & texto)
                End If
            Next
        End Sub

        Private ReadOnly Property Celdas As ExcelRange
            Get
                Return Hoja.Hoja.Cells(Fila1, Columna1, Fila2, Columna2)
            End Get
        End Property

        ''' <summary>
        ''' The block limited to the sheet's used cells when it runs over whole columns (a whole
        ''' sheet or whole columns), so that a format is not written to a million rows.
        ''' </summary>
        Private ReadOnly Property CeldasParaFormato As ExcelRange
            Get
                ' Because only the used cells are formatted, cells filled after the format is set
                ' don't get it, unlike Excel, where a format on whole columns also applies to
                ' cells written later.
                If Fila1 = 1 AndAlso Fila2 = ExcelPackage.MaxRows Then
                    Dim usado = Hoja.Hoja.Dimension
                    If usado Is Nothing Then Return Nothing
                    Dim c1 As Integer = Math.Max(Columna1, usado.Start.Column), c2 As Integer = Math.Min(Columna2, usado.End.Column)
                    If c1 > c2 Then Return Nothing
                    Return Hoja.Hoja.Cells(usado.Start.Row, c1, usado.End.Row, c2)
                End If
                Return Celdas
            End Get
        End Property

        ''' <summary>
        ''' Cells(fila, columna) is one cell; Rows(n) is the n-th row and Columns(n) or
        ''' Columns("A:AF") columns of the block. Setting it sets the value.
        ''' </summary>
        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                Select Case _tipo
                    Case Tipo.Filas
                        If TypeOf RowIndex Is String Then Return Filas(DeDireccion(Hoja, CStr(RowIndex)))
                        Dim f As Integer = Fila1 + CInt(RowIndex) - 1
                        Return New Range(Hoja, f, Columna1, f, Columna2, Tipo.Celdas)
                    Case Tipo.Columnas
                        If TypeOf RowIndex Is String Then Return Columnas(DeDireccion(Hoja, CStr(RowIndex)))
                        Dim c As Integer = Columna1 + CInt(RowIndex) - 1
                        Return New Range(Hoja, Fila1, c, Fila2, c, Tipo.Celdas)
                    Case Else
                        Dim f, c As Integer
                        If Workbook.Dado(ColumnIndex) Then
                            ' ColumnIndex must be a number here. A column letter such as Cells(1,
                            ' "B"), which Excel accepts, makes CInt throw.
                            f = Fila1 + CInt(RowIndex) - 1 : c = Columna1 + CInt(ColumnIndex) - 1
                        Else
                            Dim ancho As Integer = Columna2 - Columna1 + 1
                            Dim n As Integer = CInt(RowIndex) - 1
                            f = Fila1 + n \ ancho : c = Columna1 + n Mod ancho
                        End If
                        Return New Range(Hoja, f, c, f, c, Tipo.Celdas)
                End Select
            End Get
            Set(value As Object)
                CType(Item(RowIndex, ColumnIndex), Range).Value = value
            End Set
        End Property

        Private Shared Function Filas(r As Range) As Range
            Return New Range(r.Hoja, r.Fila1, 1, r.Fila2, ExcelPackage.MaxColumns, Tipo.Celdas)
        End Function

        Private Shared Function Columnas(r As Range) As Range
            Return New Range(r.Hoja, 1, r.Columna1, ExcelPackage.MaxRows, r.Columna2, Tipo.Columnas)
        End Function

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Hoja, Fila1, Columna1, Fila2, Columna2, Tipo.Filas)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Hoja, Fila1, Columna1, Fila2, Columna2, Tipo.Columnas)
            End Get
        End Property

        ''' <summary>
        ''' One cell: its value (a date-formatted number comes back as a Date, as in Excel). Setting
        ''' a two-dimensional array fills the block from its first cell; any other value goes in
        ''' every cell of the block.
        ''' </summary>
        Public Property Value As Object
            Get
                ' For a block of more than one cell only its first cell is read, where Excel would
                ' return a two-dimensional array of the whole block.
                Dim celda As ExcelRange = Hoja.Hoja.Cells(Fila1, Columna1)
                Dim v As Object = celda.Value
                If TypeOf v Is Double AndAlso EsFecha(celda) Then Return DateTime.FromOADate(CDbl(v))
                ' A number stored as Integer or Decimal comes back as that type, not as the Double
                ' Excel returns.
                Return v
            End Get
            Set(value As Object)
                Dim arreglo As Array = TryCast(value, Array)
                If arreglo IsNot Nothing AndAlso arreglo.Rank = 2 Then
                    Dim b0 As Integer = arreglo.GetLowerBound(0), b1 As Integer = arreglo.GetLowerBound(1)
                    ' Cells of the block beyond the array are left as they are, where Excel fills
                    ' them with #N/A. Array values beyond the block are dropped.
                    For i As Integer = 0 To Math.Min(arreglo.GetLength(0), Fila2 - Fila1 + 1) - 1
                        For j As Integer = 0 To Math.Min(arreglo.GetLength(1), Columna2 - Columna1 + 1) - 1
                            Hoja.Hoja.Cells(Fila1 + i, Columna1 + j).Value = Celda(arreglo.GetValue(b0 + i, b1 + j))
                        Next
                    Next
                Else
                    ' A one-dimensional array is not spread along the row as Excel does. The array
                    ' object itself is written into each cell.
                    For f As Integer = Fila1 To Fila2
                        For c As Integer = Columna1 To Columna2
                            Hoja.Hoja.Cells(f, c).Value = Celda(value)
                        Next
                    Next
                End If
            End Set
        End Property

        Private Shared Function Celda(v As Object) As Object
            If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
            Return v
        End Function

        Private Shared Function EsFecha(celda As ExcelRange) As Boolean
            Dim id As Integer = celda.Style.Numberformat.NumFmtID
            If (id >= 14 AndAlso id <= 22) OrElse (id >= 45 AndAlso id <= 47) Then Return True
            Dim formato As String = If(celda.Style.Numberformat.Format, "").ToLowerInvariant()
            Return formato.Contains("yy") OrElse formato.Contains("dd") OrElse formato.Contains("mmm")
        End Function

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

        Friend Sub Formato(accion As Action(Of OfficeOpenXml.Style.ExcelStyle))
            Dim bloque As ExcelRange
            If Columna1 = 1 AndAlso Columna2 = ExcelPackage.MaxColumns AndAlso Fila2 - Fila1 < 1000 Then
                bloque = Celdas ' filas completas: EPPlus lo guarda como formato de fila
            Else
                bloque = CeldasParaFormato
            End If
            If bloque IsNot Nothing Then accion(bloque.Style)
        End Sub

        ''' <summary>Excel's codes: 1 general, 2 or -4131 left, 3 or -4108 center, 4 or -4152 right.</summary>
        Public Property HorizontalAlignment As Object
            Get
                ' The getter returns EPPlus's own number for the alignment, not mapped back to the
                ' Excel codes that the setter takes.
                Return CInt(Hoja.Hoja.Cells(Fila1, Columna1).Style.HorizontalAlignment)
            End Get
            Set(value As Object)
                Dim a As OfficeOpenXml.Style.ExcelHorizontalAlignment
                Select Case CInt(value)
                    Case 2, -4131 : a = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                    Case 3, -4108 : a = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                    Case 4, -4152 : a = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                    Case 5 : a = OfficeOpenXml.Style.ExcelHorizontalAlignment.Fill
                    Case 6, -4130 : a = OfficeOpenXml.Style.ExcelHorizontalAlignment.Justify
                    Case 7 : a = OfficeOpenXml.Style.ExcelHorizontalAlignment.CenterContinuous
                    Case 8, -4117 : a = OfficeOpenXml.Style.ExcelHorizontalAlignment.Distributed
                    Case Else : a = OfficeOpenXml.Style.ExcelHorizontalAlignment.General
                End Select
                Formato(Sub(s) s.HorizontalAlignment = a)
            End Set
        End Property

        Public Property WrapText As Object
            Get
                Return Hoja.Hoja.Cells(Fila1, Columna1).Style.WrapText
            End Get
            Set(value As Object)
                Dim b As Boolean = CBool(value)
                Formato(Sub(s) s.WrapText = b)
            End Set
        End Property

        ''' <summary>Fits the width of the block's columns to their used cells.</summary>
        Public Function AutoFit() As Object
            ' Rows(...).AutoFit takes this same path and fits column widths, where Excel would fit
            ' row heights.
            Dim usado = Hoja.Hoja.Dimension
            If usado Is Nothing Then Return True
            Dim c1 As Integer = Math.Max(Columna1, usado.Start.Column), c2 As Integer = Math.Min(Columna2, usado.End.Column)
            Dim f1 As Integer = Math.Max(Fila1, usado.Start.Row), f2 As Integer = Math.Min(Fila2, usado.End.Row)
            If c1 <= c2 AndAlso f1 <= f2 Then Hoja.Hoja.Cells(f1, c1, f2, c2).AutoFitColumns()
            Return True
        End Function

        Public Function [Select]() As Object
            ' The sheet is made active first, so selecting a range on an inactive sheet works
            ' here, where Excel raises an error.
            Hoja.Select()
            Hoja.FilaActiva = Fila1
            Hoja.ColumnaActiva = Columna1
            Return True
        End Function

        Public Function Resize(Optional RowSize As Object = Nothing, Optional ColumnSize As Object = Nothing) As Range
            Dim filas As Integer = If(Workbook.Dado(RowSize), CInt(RowSize), Fila2 - Fila1 + 1)
            Dim cols As Integer = If(Workbook.Dado(ColumnSize), CInt(ColumnSize), Columna2 - Columna1 + 1)
            Return New Range(Hoja, Fila1, Columna1, Fila1 + filas - 1, Columna1 + cols - 1, Tipo.Celdas)
        End Function

        Friend ReadOnly Property Direccion As String
            Get
                Return Hoja.Hoja.Cells(Fila1, Columna1, Fila2, Columna2).Address
            End Get
        End Property
    End Class

    Public Class Font
        Private ReadOnly _rango As Range

        Friend Sub New(rango As Range)
            _rango = rango
        End Sub

        Public Property Bold As Object
            Get
                Return _rango.Hoja.Hoja.Cells(_rango.Fila1, _rango.Columna1).Style.Font.Bold
            End Get
            Set(value As Object)
                Dim b As Boolean = CBool(value)
                _rango.Formato(Sub(s) s.Font.Bold = b)
            End Set
        End Property
    End Class

    Public Class Interior
        Private ReadOnly _rango As Range

        Friend Sub New(rango As Range)
            _rango = rango
        End Sub

        ''' <summary>A System.Drawing.Color, or Excel's number as RGB() gives it (red + green*256 + blue*65536).</summary>
        Public Property Color As Object
            Get
                Dim rgb As String = _rango.Hoja.Hoja.Cells(_rango.Fila1, _rango.Columna1).Style.Fill.BackgroundColor.Rgb
                If String.IsNullOrEmpty(rgb) Then Return 16777215
                Dim n As Integer = Convert.ToInt32(rgb, 16)
                Return ((n >> 16) And &HFF) + ((n >> 8) And &HFF) * 256 + (n And &HFF) * 65536
            End Get
            Set(value As Object)
                Dim c As System.Drawing.Color
                If TypeOf value Is System.Drawing.Color Then
                    c = CType(value, System.Drawing.Color)
                Else
                    Dim n As Integer = CInt(value)
                    c = System.Drawing.Color.FromArgb(n And &HFF, (n >> 8) And &HFF, (n >> 16) And &HFF)
                End If
                _rango.Formato(Sub(s)
                                   s.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                                   s.Fill.BackgroundColor.SetColor(c)
                               End Sub)
            End Set
        End Property
    End Class

    Public Class PageSetup
        Private ReadOnly _hoja As Worksheet

        Friend Sub New(hoja As Worksheet)
            _hoja = hoja
        End Sub

        Public Property Orientation As XlPageOrientation
            Get
                Return If(_hoja.Hoja.PrinterSettings.Orientation = eOrientation.Landscape, XlPageOrientation.xlLandscape, XlPageOrientation.xlPortrait)
            End Get
            Set(value As XlPageOrientation)
                _hoja.Hoja.PrinterSettings.Orientation = If(value = XlPageOrientation.xlLandscape, eOrientation.Landscape, eOrientation.Portrait)
            End Set
        End Property

        ''' <summary>Excel's paper codes are the ones the .xlsx file keeps.</summary>
        Public Property PaperSize As XlPaperSize
            Get
                Return CType(CInt(_hoja.Hoja.PrinterSettings.PaperSize), XlPaperSize)
            End Get
            Set(value As XlPaperSize)
                _hoja.Hoja.PrinterSettings.PaperSize = CType(CInt(value), ePaperSize)
            End Set
        End Property
    End Class

    Public Class ListObjects
        Private ReadOnly _hoja As Worksheet

        Friend Sub New(hoja As Worksheet)
            _hoja = hoja
        End Sub

        ''' <summary>Makes the block Source a table; xlYes means its first row holds the headers.</summary>
        Public Function Add(Optional SourceType As XlListObjectSourceType = XlListObjectSourceType.xlSrcRange, Optional Source As Object = Nothing,
                            Optional LinkSource As Object = Nothing, Optional XlListObjectHasHeaders As XlYesNoGuess = XlYesNoGuess.xlGuess,
                            Optional Destination As Object = Nothing, Optional TableStyleName As Object = Nothing) As ListObject
            Dim rango As Range = CType(Source, Range)
            Dim tabla = _hoja.Hoja.Tables.Add(_hoja.Hoja.Cells(rango.Direccion), "Tabla" & (_hoja.Hoja.Tables.Count + 1))
            ' xlGuess counts as headers present, whereas Excel would look at the first row to
            ' decide.
            tabla.ShowHeader = (XlListObjectHasHeaders <> XlYesNoGuess.xlNo)
            Dim lista As New ListObject(tabla)
            If Workbook.Dado(TableStyleName) Then lista.TableStyle = TableStyleName
            Return lista
        End Function
    End Class

    Public Class ListObject
        Private ReadOnly _tabla As OfficeOpenXml.Table.ExcelTable

        Friend Sub New(tabla As OfficeOpenXml.Table.ExcelTable)
            _tabla = tabla
        End Sub

        ''' <summary>"TableStyleLight8" and the like.</summary>
        Public Property TableStyle As Object
            Get
                Return "TableStyle" & _tabla.TableStyle.ToString()
            End Get
            Set(value As Object)
                Dim nombre As String = CStr(value)
                If nombre.StartsWith("TableStyle", StringComparison.OrdinalIgnoreCase) Then nombre = nombre.Substring("TableStyle".Length)
                _tabla.TableStyle = CType([Enum].Parse(GetType(OfficeOpenXml.Table.TableStyles), nombre, True), OfficeOpenXml.Table.TableStyles)
            End Set
        End Property
    End Class

End Namespace
