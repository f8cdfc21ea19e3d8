' Gives screens one entry point to Carta Porte operations: filters, queries, import, export,
' retrieving the XML to stamp, storing the seal, PDF data and XML regeneration. Every public
' method except RegenerarXml forwards its arguments to one OperacionesConexiones instance and
' returns its result unchanged. Parameters are ByRef throughout, so arguments such as msgSalida
' can carry text set by the connection layer back to the caller.
Namespace CreacionCartaPorte
Public Class OperacionesController
    ''' <summary>
    ''' Created in New and shared by every call made through this controller.
    ''' </summary>
    Private _conexiones As OperacionesConexiones

    Public Sub New()
        Me._conexiones = New OperacionesConexiones
    End Sub


    Public Function Filtros(ByRef usuario As String) As DataSet
        Return Me._conexiones.ObtenFiltros(usuario)
    End Function

    Public Function ConsultaAbc(ByRef sucursal As String, ByRef estatus As String, ByRef factura As String, ByRef fechaInicio As Date, ByRef fechaFin As Date, ByRef articulo As String) As DataTable
        Return Me._conexiones.AbcCartaPorte(sucursal, estatus, factura, fechaInicio, fechaFin, articulo)
    End Function

    Public Function ConsultaAccesos(ByRef llaveGeneradaCartaPorte As String) As DataTable
        Return Me._conexiones.ObtenAccesos(llaveGeneradaCartaPorte)
    End Function

    Public Function TerminarCartaPorte(ByRef llaveGeneradaCartaPorte As String, ByRef empresa As String, ByRef sucursal As String, ByRef msgSalida As String) As Boolean
        Return Me._conexiones.TerminarCartaPorte(llaveGeneradaCartaPorte, empresa, sucursal, msgSalida)
    End Function


    ''' <summary>
    ''' Builds a cleaned description list from the current merchandise and hands it to the
    ''' connection layer. For each row, every match of the pattern stored in that row's valor column
    ''' is removed from DescripcionInterna; for example, PERNO-X12 with valor -X\d+ becomes PERNO.
    ''' IdInterno must parse as a whole number, otherwise Long.Parse throws and nothing is sent.
    ''' </summary>
    Public Function RegenerarXml(ByRef llaveCartaPorte As String, ByRef msgSalida As String) As Boolean
        Dim dtActual As DataTable = Me._conexiones.MercanciasLimpieza(llaveCartaPorte)
        Dim dtRecibe As DataTable = Me.ObtenTablaLimpieza
        Dim rwActual As DataRow = Nothing
        Dim rwRecibe As DataRow = Nothing

        For i = 0 To dtActual.Rows.Count - 1
            rwActual = dtActual.Rows(i)
            rwRecibe = dtRecibe.NewRow()
            rwRecibe("IdInterno") = Long.Parse(rwActual("IdInterno"))
            rwRecibe("Descripcion") = System.Text.RegularExpressions.Regex.Replace(rwActual("DescripcionInterna"), rwActual("valor"), "")
            dtRecibe.Rows.Add(rwRecibe)
        Next

        Return Me._conexiones.RegenerarXml(llaveCartaPorte, dtRecibe, msgSalida)
    End Function

    ''' <summary>
    ''' An empty two-column table whose names and types match what the loop in RegenerarXml writes,
    ''' so renaming a column here breaks that loop.
    ''' </summary>
    Private Function ObtenTablaLimpieza() As DataTable
        Dim tabla As New DataTable
        tabla.Columns.Add("IdInterno", GetType(Long))
        tabla.Columns.Add("Descripcion", GetType(String))
        Return tabla
    End Function

    Public Function ExportarCartaPorte(ByRef llaveGeneradaCartaPorte As String) As DataTable
        Return Me._conexiones.ExportaCartaPorte(llaveGeneradaCartaPorte)
    End Function
    Public Function ImportarCartaPorte(ByRef factura As String, ByRef empresa As String, ByRef sucursal As String, ByRef llaveGeneradaCartaPorte As String, ByRef usuario As String, ByRef msgSalida As String) As Boolean
        Return Me._conexiones.ImportaCartaPorte(factura, empresa, sucursal, llaveGeneradaCartaPorte, usuario, msgSalida)
    End Function

    Public Function ObtenXmlParaTimbrar(ByRef llaveGeneradaCartaPorte As String) As DataSet
        Return Me._conexiones.ObtenXmlParaTimbrado(llaveGeneradaCartaPorte)
    End Function
    Public Function GuardaTimbreFiscal(ByRef llaveGeneradaCartaPorte As String, ByRef xmlCompleto As String, ByRef xmlTimbreFiscal As String, ByRef msgSalida As String) As Boolean
        Return Me._conexiones.GuardaTimbreXml(llaveGeneradaCartaPorte, xmlCompleto, xmlTimbreFiscal, msgSalida)
    End Function

    Public Function ObtenDatosParaPfd(ByRef llaveGeneradaCartaPorte As String) As DataSet
        Return Me._conexiones.DatosPdf(llaveGeneradaCartaPorte)
    End Function

    Public Function EmpresasCartaPorte() As DataTable
        Return Me._conexiones.EmpresasQuePuedenGenerarCartaPorte()
    End Function

    Public Function PuedeTimbrar(ByRef movto As String, ByRef empresa As String) As Boolean
        Return Me._conexiones.FacturaPuedeTimbrar(movto, empresa)
    End Function

    Public Function ComplementoCartaPorteFactura(ByRef factura As String) As String
        Return Me._conexiones.ComplementoCartaPorte(factura)
    End Function
End Class
End Namespace
