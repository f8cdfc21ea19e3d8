' Plain stand-in for the Crystal Reports runtime (CrystalDecisions.CrystalReports.Engine), not SAP's
' product, which no registry serves. It renders no layout and needs no .rpt file: Load only records
' the path. A report keeps its path, its data sources (DataSet, DataTable, DataView or any
' IEnumerable), its formula values, its tables and its subreports; ExportToDisk and ExportToStream
' write them as plain text (the report's name, the formulas and the rows it was given), whatever
' format is asked for, and the CrystalReportViewer control shows that same text.

Imports System.ComponentModel
Imports System.Globalization
Imports System.Reflection
Imports System.Text
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private sRuta As String = ""
        Private sNombre As String = ""
        Private oDatos As Object
        Private oDefinicion As New DataDefinition
        Private oBase As New Database
        Private oSubreportes As New Subreports

        ''' <summary>Records the report's path. No file is read.</summary>
        Public Sub Load(ByVal filename As String)
            Close()
            ' An empty path, or one naming no file, is accepted here without error, whereas the
            ' Crystal Reports runtime fails when it cannot load the .rpt file.
            sRuta = If(filename, "")
            sNombre = NombreDeRuta(sRuta)
        End Sub

        ''' <summary>
        ''' openMethod is ignored, so no temporary copy of the .rpt file is made as
        ''' OpenReportByTempCopy asks of the runtime.
        ''' </summary>
        Public Sub Load(ByVal filename As String, ByVal openMethod As OpenReportMethod)
            Load(filename)
        End Sub

        ''' <summary>Data source of the main report: a DataSet, DataTable, DataView or IEnumerable.</summary>
        Public Sub SetDataSource(ByVal dataSet As Object)
            oDatos = dataSet
        End Sub

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return oDefinicion
            End Get
        End Property

        Public ReadOnly Property Database As Database
            Get
                Return oBase
            End Get
        End Property

        Public ReadOnly Property Subreports As Subreports
            Get
                Return oSubreportes
            End Get
        End Property

        ''' <summary>Writes the report's plain text to the file named by fileName.</summary>
        Public Sub ExportToDisk(ByVal formatType As ExportFormatType, ByVal fileName As String)
            File.WriteAllText(fileName, TextoReporte(), New UTF8Encoding(False))
        End Sub

        ''' <summary>Returns the report's plain text in a stream positioned at its start.</summary>
        Public Function ExportToStream(ByVal formatType As ExportFormatType) As Stream
            Return New MemoryStream(New UTF8Encoding(False).GetBytes(TextoReporte()))
        End Function

        ''' <summary>Unloads the report: path, data, formulas, tables and subreports are dropped.</summary>
        Public Sub Close()
            sRuta = ""
            sNombre = ""
            oDatos = Nothing
            oDefinicion = New DataDefinition
            oBase = New Database
            oSubreportes = New Subreports
        End Sub

        Friend Sub New(ByVal nombre As String)
            sNombre = nombre
        End Sub

        Public Sub New()
        End Sub

        Friend ReadOnly Property Nombre As String
            Get
                Return sNombre
            End Get
        End Property

        ''' <summary>The plain text that exports write and the viewer shows.</summary>
        Friend Function TextoReporte() As String
            Dim sb As New StringBuilder
            EscribeReporte(sb, "")
            Return sb.ToString()
        End Function

        Private Sub EscribeReporte(ByVal sb As StringBuilder, ByVal sangria As String)
            sb.Append(sangria).Append("Reporte: ").AppendLine(sNombre)
            If sRuta <> "" Then sb.Append(sangria).Append("Ruta: ").AppendLine(sRuta)
            If oDefinicion.FormulaFields.Lista.Count > 0 Then
                sb.Append(sangria).AppendLine("Formulas:")
                For Each f As FormulaFieldDefinition In oDefinicion.FormulaFields.Lista
                    sb.Append(sangria).Append("  ").Append(f.Name).Append(" = ").AppendLine(f.Text)
                Next
            End If
            If oDatos IsNot Nothing Then EscribeDatos(sb, sangria, "Datos", oDatos)
            For i As Integer = 0 To oBase.Tables.Lista.Count - 1
                Dim t As Table = oBase.Tables.Lista(i)
                EscribeDatos(sb, sangria, "Tabla " & i & " " & t.Name, t.Datos)
            Next
            For Each s As ReportDocument In oSubreportes.Lista
                sb.Append(sangria).AppendLine("Subreporte:")
                s.EscribeReporte(sb, sangria & "  ")
            Next
        End Sub

        Private Shared Sub EscribeDatos(ByVal sb As StringBuilder, ByVal sangria As String, ByVal titulo As String, ByVal datos As Object)
            If datos Is Nothing Then
                sb.Append(sangria).Append(titulo).AppendLine(": sin datos")
            ElseIf TypeOf datos Is DataSet Then
                For Each dt As DataTable In CType(datos, DataSet).Tables
                    EscribeTabla(sb, sangria, titulo, dt)
                Next
            ElseIf TypeOf datos Is DataTable Then
                EscribeTabla(sb, sangria, titulo, CType(datos, DataTable))
            ElseIf TypeOf datos Is DataView Then
                EscribeTabla(sb, sangria, titulo, CType(datos, DataView).ToTable())
            ElseIf TypeOf datos Is IEnumerable AndAlso Not TypeOf datos Is String Then
                Dim renglones As New List(Of String)
                For Each o As Object In CType(datos, IEnumerable)
                    renglones.Add(TextoObjeto(o))
                Next
                sb.Append(sangria).Append(titulo).Append(" (").Append(renglones.Count).AppendLine(" renglones):")
                For Each r As String In renglones
                    sb.Append(sangria).Append("  ").AppendLine(r)
                Next
            Else
                sb.Append(sangria).Append(titulo).Append(": ").AppendLine(TextoValor(datos))
            End If
        End Sub

        Private Shared Sub EscribeTabla(ByVal sb As StringBuilder, ByVal sangria As String, ByVal titulo As String, ByVal dt As DataTable)
            sb.Append(sangria).Append(titulo).Append(" (").Append(dt.TableName).Append(", ").Append(dt.Rows.Count).AppendLine(" renglones):")
            sb.Append(sangria).Append("  ").AppendLine(String.Join(" | ", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
            For Each r As DataRow In dt.Rows
                If r.RowState = DataRowState.Deleted Then Continue For
                sb.Append(sangria).Append("  ").AppendLine(String.Join(" | ", r.ItemArray.Select(Function(v) TextoValor(v))))
            Next
        End Sub

        Private Shared Function TextoObjeto(ByVal o As Object) As String
            If o Is Nothing Then Return ""
            If TypeOf o Is DataRowView Then o = CType(o, DataRowView).Row
            If TypeOf o Is DataRow Then Return String.Join(" | ", CType(o, DataRow).ItemArray.Select(Function(v) TextoValor(v)))
            If TypeOf o Is String OrElse o.GetType().IsPrimitive OrElse TypeOf o Is Decimal OrElse TypeOf o Is Date Then Return TextoValor(o)
            Dim props = o.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance).Where(Function(p) p.CanRead AndAlso p.GetIndexParameters().Length = 0).ToList()
            If props.Count = 0 Then Return TextoValor(o)
            Return String.Join(" | ", props.Select(Function(p) p.Name & "=" & TextoValor(p.GetValue(o, Nothing))))
        End Function

        Private Shared Function TextoValor(ByVal v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            If TypeOf v Is Byte() Then Return "(" & CType(v, Byte()).Length & " bytes)"
            If TypeOf v Is Date Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function

        Private Shared Function NombreDeRuta(ByVal ruta As String) As String
            Dim i As Integer = Math.Max(ruta.LastIndexOf("\"c), ruta.LastIndexOf("/"c))
            Return ruta.Substring(i + 1)
        End Function

    End Class

    Public Class DataDefinition
        Private oFormulas As New FormulaFieldDefinitions

        Public ReadOnly Property FormulaFields As FormulaFieldDefinitions
            Get
                Return oFormulas
            End Get
        End Property
    End Class

    ''' <summary>The report's formulas by name; a name not yet set is added when first asked for.</summary>
    Public Class FormulaFieldDefinitions
        Friend ReadOnly Lista As New List(Of FormulaFieldDefinition)

        Default Public ReadOnly Property Item(ByVal fieldName As String) As FormulaFieldDefinition
            Get
                Dim f = Lista.FirstOrDefault(Function(x) String.Equals(x.Name, fieldName, StringComparison.OrdinalIgnoreCase))
                If f Is Nothing Then
                    f = New FormulaFieldDefinition(fieldName)
                    Lista.Add(f)
                End If
                Return f
            End Get
        End Property
    End Class

    Public Class FormulaFieldDefinition
        Private ReadOnly sNombre As String

        Friend Sub New(ByVal nombre As String)
            sNombre = nombre
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return sNombre
            End Get
        End Property

        ''' <summary>
        ''' Text is kept as given and never parsed, so a formula with bad syntax raises no error
        ''' when the report is exported, unlike the runtime.
        ''' </summary>
        Public Property Text As String = ""
    End Class

    Public Class Database
        Private oTablas As New Tables

        Public ReadOnly Property Tables As Tables
            Get
                Return oTablas
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The report's tables, by position or by name. With no .rpt to define them, a table is added
    ''' when first asked for (by position, every table up to it).
    ''' </summary>
    Public Class Tables
        Friend ReadOnly Lista As New List(Of Table)

        Default Public ReadOnly Property Item(ByVal index As Integer) As Table
            Get
                While Lista.Count <= index
                    Lista.Add(New Table("Tabla" & Lista.Count))
                End While
                Return Lista(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal tableName As String) As Table
            Get
                Dim t = Lista.FirstOrDefault(Function(x) String.Equals(x.Name, tableName, StringComparison.OrdinalIgnoreCase))
                If t Is Nothing Then
                    t = New Table(tableName)
                    Lista.Add(t)
                End If
                Return t
            End Get
        End Property
    End Class

    Public Class Table
        Private ReadOnly sNombre As String
        Friend Datos As Object

        Friend Sub New(ByVal nombre As String)
            sNombre = nombre
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return sNombre
            End Get
        End Property

        Public Sub SetDataSource(ByVal val As Object)
            Datos = val
        End Sub
    End Class

    ''' <summary>The report's subreports by name; a name is added when first asked for.</summary>
    Public Class Subreports
        Friend ReadOnly Lista As New List(Of ReportDocument)

        Default Public ReadOnly Property Item(ByVal subreportName As String) As ReportDocument
            Get
                Dim s = Lista.FirstOrDefault(Function(x) String.Equals(x.Nombre, subreportName, StringComparison.OrdinalIgnoreCase))
                If s Is Nothing Then
                    s = New ReportDocument(subreportName)
                    Lista.Add(s)
                End If
                Return s
            End Get
        End Property
    End Class

End Namespace
