' Exports a Crystal Reports invoice layout to a PDF file, using data supplied by the caller
' instead of a database. Exportar fills a table shaped by NuevaTabla with one row per line item
' and copies the shared header values into every row. It then loads the layout found by
' RutaReporte and binds that table and the fixed bank table from TablaBancos to the report's first
' and second tables, in that order. The boolean argument chooses between the current layout and
' the margin layout; the output is written to disk, not printed.
Imports System.Data
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' Exportador prueba a PDF que usa la MISMA plomeria que FacturaDetalle
''' (dataset = DataTables:
'''   Tabla 0 "RptCFDI_33A"       cabecera + renglones (UNO por row)
'''   Tabla 1 "RptCFDI_InfoBancaria" bancos (tabla aparte, NO columnas extra)
''' ), alimentado con datos EN DURO e incluyendo las columnas nuevas del
''' cambio de formato. Exporta a .pdf (no imprime). Los valores de cabecera
''' se asignan SOLO si la columna existe en la tabla.
''' </summary>
Friend Class FacturaRptMargenDemo

    ''' <summary>
    ''' File names looked up by RutaReporte; the flag passed to Exportar picks which one is loaded.
    ''' </summary>
    Friend Const RPT_ACTUAL As String = "CFDI33_A.rpt"
    Friend Const RPT_MARGEN As String = "CFDI33_A_Margen.rpt"

    ''' <summary>Mismas rutas que ya usa el reporte actual (sin cambiar nada).</summary>
    Friend Shared Function RutaReporte(nombre As String) As String
        ' Candidate folders in search order; the first one that contains the file wins.
        Dim rutas As New List(Of String)
        Try
            ' The configured report folder is tried first, its NetClientes subfolder ahead of the
            ' folder itself; any failure reading the setting is swallowed and only the remaining
            ' candidates are tried.
            Dim s As String = Convert.ToString(GlbRutaAccesoReportes)
            If s IsNot Nothing AndAlso s.Trim.Length > 0 Then
                rutas.Add(Path.Combine(s, "NetClientes"))
                rutas.Add(s)
            End If
        Catch
        End Try
        Dim baseDir As String = AppDomain.CurrentDomain.BaseDirectory
        Dim dir As DirectoryInfo = New DirectoryInfo(baseDir)
        ' Walks up from the application folder for at most five levels, checking
        ' NetGReportes\NetClientes at each, e.g. bin\Debug, bin, the project folder and two
        ' further parents; stops early at the drive root.
        For i As Integer = 0 To 4
            If dir Is Nothing Then Exit For
            rutas.Add(Path.Combine(dir.FullName, "NetGReportes", "NetClientes"))
            dir = dir.Parent
        Next
        rutas.Add(baseDir)
        rutas.Add("C:\GitHub\Produccion\NetGReportes\NetClientes")
        For Each r As String In rutas
            Dim c As String = Path.Combine(r, nombre)
            If File.Exists(c) Then Return c
        Next
        ' When no candidate has the file, the exception lists every folder tried.
        Throw New FileNotFoundException("No se localizo " & nombre & ". Rutas probadas:" & vbCrLf & String.Join(vbCrLf, rutas.ToArray))
    End Function

    ''' <summary>
    ''' Column names and types must match the fields the layouts read from their first table; header
    ''' and line-item fields share one flat row.
    ''' </summary>
    Private Shared Function NuevaTabla() As DataTable
        Dim dt As New DataTable("RptCFDI_33A")
        dt.Columns.Add("logo", GetType(Byte()))
        For Each n As String In {"versionCfdi", "uuid", "fechatimbrado", "sellocfd", "sellosat",
                  "nocertificado", "nocertificadosat", "cadenasat", "nombreempresa", "telefonoempresa",
                  "detalle1", "detalle2", "rfcempresa", "lugarexpedicion", "expedidoEn", "regimenfiscal",
                  "usocfdi", "metodopago", "formapago", "noctapago", "c_moneda", "moneda"}
            dt.Columns.Add(n, GetType(String))
        Next
        dt.Columns.Add("tcambio", GetType(Double))
        For Each n As String In {"observaciones", "tipodocto", "seriefiscal", "folio", "fecha",
                  "movimiento", "id_cliente", "nombre", "regimen_cliente", "rfc", "direccion",
                  "entrecalles", "colonia", "ciudad", "edo", "pais", "cp", "tipocredito", "plazo",
                  "fechavence", "concepto", "id_vendedor", "nombrevendedor", "emailvendedor",
                  "c_claveprodserv", "c_claveunidad", "articulo", "descripcion", "unidadvta"}
            dt.Columns.Add(n, GetType(String))
        Next
        For Each n As String In {"cantidad", "precioventa", "importeart", "ivaart"}
            dt.Columns.Add(n, GetType(Double))
        Next
        dt.Columns.Add("impuesto", GetType(String))
        For Each n As String In {"impuestoart", "descuentoart", "subtotalart", "subtotal",
                  "descuentos", "impuestos", "impuestosret", "total"}
            dt.Columns.Add(n, GetType(Double))
        Next
        dt.Columns.Add("importeconletra", GetType(String))
        For Each n As String In {"renglones", "caso", "serviciotaller", "mecanico", "oc"}
            dt.Columns.Add(n, GetType(String))
        Next
        dt.Columns.Add("qr", GetType(Byte()))
        For Each n As String In {"Cfdi_Rel", "Cfdi_TipoRelacion", "text_cCPorte"}
            dt.Columns.Add(n, GetType(String))
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Two fixed sample accounts tagged MAQUETA, bound as the report's second table.
    ''' </summary>
    Private Shared Function TablaBancos() As DataTable
        Dim b As New DataTable("RptCFDI_InfoBancaria")
        b.Columns.Add("Banco", GetType(String))
        b.Columns.Add("Cuenta", GetType(String))
        b.Columns.Add("Clabe", GetType(String))
        b.Columns.Add("Movimiento", GetType(String))
        b.Rows.Add("BANORTE", "0123456789", "072180001234567890", "MAQUETA")
        b.Rows.Add("BBVA", "0198765432", "012180001987654321", "MAQUETA")
        Return b
    End Function

    ''' <summary>
    ''' One line item; the Decimal amounts are converted to Double when written, because the table
    ''' declares those columns as Double.
    ''' </summary>
    Friend Class Renglon
        Public ClaveProdServ, ClaveUnidad, Articulo, UnidadVta, Descripcion As String
        Public Cantidad, PrecioVenta, PrecioLista As Decimal
        Public PorcDscto As Double
        Public DescuentoArt, ImpuestoArt, ImporteArt As Decimal
        Public TasaIva As Double
    End Class

    ''' <summary>Exporta a PDF un dataset con cab + renglones (sin imprimir).</summary>
    Friend Shared Sub Exportar(ruta As String, cab As Dictionary(Of String, Object),
                                rens As List(Of Renglon), conColumnasNuevas As Boolean)
        Dim dt As DataTable = NuevaTabla()
        ' An empty list yields a table with no rows, and the report is still exported.
        For Each r As Renglon In rens
            Dim row As DataRow = dt.NewRow()
            ' Header keys without a matching column are ignored; header values are written before
            ' the item fields, so a header key that names a line column is overwritten by the item
            ' value.
            For Each kv As KeyValuePair(Of String, Object) In cab
                If dt.Columns.Contains(kv.Key) Then row(kv.Key) = kv.Value
            Next
            ' Image columns always get empty byte arrays, replacing any logo or qr value passed in
            ' the header.
            row("logo") = New Byte() {}
            row("qr") = New Byte() {}
            row("c_claveprodserv") = r.ClaveProdServ : row("c_claveunidad") = r.ClaveUnidad
            row("articulo") = r.Articulo : row("descripcion") = r.Descripcion : row("unidadvta") = r.UnidadVta
            row("cantidad") = Convert.ToDouble(r.Cantidad)
            row("precioventa") = Convert.ToDouble(r.PrecioVenta)
            row("importeart") = Convert.ToDouble(r.ImporteArt)
            ' Every line gets its own tax rate in ivaart and the same fixed code in impuesto.
            row("ivaart") = r.TasaIva : row("impuesto") = "002"
            row("impuestoart") = Convert.ToDouble(r.ImpuestoArt)
            row("descuentoart") = Convert.ToDouble(r.DescuentoArt)
            ' subtotalart receives the list price and tcambio the discount percentage, so the
            ' layouts read those values from these existing columns.
            row("subtotalart") = Convert.ToDouble(r.PrecioLista)
            row("tcambio") = r.PorcDscto
            dt.Rows.Add(row)
        Next

        Dim report As New ReportDocument()
        Try
        ' Loads a temporary copy of the layout; the table indexes 0 and 1 below depend on the
        ' layout declaring its tables in that order.
        report.Load(RutaReporte(If(conColumnasNuevas, RPT_MARGEN, RPT_ACTUAL)), OpenReportMethod.OpenReportByTempCopy)
        report.Database.Tables(0).SetDataSource(dt)
        report.Database.Tables(1).SetDataSource(TablaBancos())
        report.ExportToDisk(ExportFormatType.PortableDocFormat, ruta)
        Finally
            ' Close and Dispose run even when loading or exporting fails, and any exception still
            ' reaches the caller.
            report.Close() : report.Dispose()
        End Try
    End Sub

End Class
