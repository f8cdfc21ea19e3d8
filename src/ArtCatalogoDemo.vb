' Supplies article records for searching, reading them live from SQL Server when a connection
' string is set and a probe query succeeds, and otherwise from a fixed in-memory list.
' ProbarConexion runs its probe once per process and caches the result in module-level flags.
' DescripcionFuente, HayConexion and Buscar all read those flags before doing anything else.
' Buscar sends a parameterized LIKE query and maps each row through Mapear; if that query throws,
' live mode is switched off and the same search runs against the list built lazily by Precargado.
' PorCodigo layers an exact code match on top of Buscar.
Imports System.Data.SqlClient

''' <summary>
''' Origen de datos del catalogo de articulos.
''' Intenta leer EN VIVO de la base de datos (SOLO LECTURA).
''' Si la conexion no esta disponible, cae automaticamente a la lista
''' precargada de respaldo sin reventar.
''' </summary>
Public Module ArtCatalogoDemo

    ''' <summary>
    ''' Flat record filled either from a query row by Mapear or from literal values by NuevoArt;
    ''' string fields start empty and numbers at zero, except Iva, which defaults to 16 just as the
    ''' COALESCE in the query does.
    ''' </summary>
    Public Class ArtInfo
        Public Articulo As String = ""
        Public Nombre As String = ""
        Public UnidadVta As String = ""
        Public ClaveUnidad As String = ""
        Public CveProdServ As String = ""
        Public Division As String = ""
        Public Depto As String = ""
        Public Familia As String = ""
        Public Marca As String = ""
        Public Iva As Double = 16
        Public PrecioLista As Decimal = 0
        Public CostoLista As Decimal = 0
        Public MargenObjetivo As Double = 0
        Public CostoProm As Decimal = 0
        Public CostoMin As Decimal = 0
        Public CostoMax As Decimal = 0
        Public PrecioEspecial As Decimal = 0
        Public Existencia As Decimal = 0
    End Class

    Public Const TOPE_RESULTADOS As Integer = 200
    ''' <summary>
    ''' These constants scope every join in SQL_BUSCAR to one company, store, customer and price
    ''' list; changing one changes which price, stock, margin and special-price rows match.
    ''' </summary>
    Public Const EMPRESA As String = "EAGLE"
    Public Const SUCURSAL_CLAVE As String = "E1"
    Public Const ID_CLIENTE As String = "005460"
    Public Const ID_PRECIO As Integer = 1

    'Enfocado y optimizado (sin subqueries correlacionados): busqueda
    'directa por codigo o nombre via LIKE='%q%', precio lista P1, costos,
    'margen, existencias, maximos/minimos y precio especial del cliente.
    'Tolerante a filas sin precio (trae 0).
    Private Const SQL_BUSCAR As String =
        " SELECT TOP (@tope)" &
        "   A.Articulo, A.Nombre, A.unidadvta, COALESCE(A.c_ClaveUnidad,'') c_ClaveUnidad," &
        "   COALESCE(A.c_ClaveProdServ,'') c_ClaveProdServ," &
        "   COALESCE(A.division,'') division, COALESCE(A.depto,'') depto," &
        "   COALESCE(A.familia,'') familia, COALESCE(MA.Marca,'') Marca," &
        "   COALESCE(A.iva,16) iva," &
        "   COALESCE(P.Precio,0) PrecioLista, COALESCE(P.Costo,0) CostoLista," &
        "   COALESCE(MG.Margen,0) MargenObjetivo," &
        "   COALESCE(E.costoprom,0) CostoProm, COALESCE(E.existencia,0) Existencia," &
        "   COALESCE(MM.CostoMinimo,0) CostoMin, COALESCE(MM.CostoMaximo,0) CostoMax," &
        "   COALESCE(PC.precio_especial,0) PrecioEspecial " &
        "FROM alm.Articulos A " &
        "LEFT JOIN VtasPreciosxArticulo P ON P.articulo=A.Articulo " &
        "     AND P.Id_Empresa=@emp AND P.Id_Precio=@lista " &
        "LEFT JOIN VtasPreciosMargen MG ON MG.Id_Empresa=@emp AND MG.Id_Precio=@lista " &
        "     AND MG.Division=A.division AND MG.Depto=A.depto AND MG.Familia=A.familia " &
        "LEFT JOIN existencias E ON E.articulo=A.Articulo AND E.id_empresa=@emp " &
        "     AND E.tienda=@tienda " &
        "LEFT JOIN MaxMinCostosArticulo MM ON MM.Id_Empresa=@emp AND MM.Articulo=A.Articulo " &
        "LEFT JOIN CLI_Precios_Cliente PC ON PC.Id_Empresa=@emp AND PC.articulo=A.Articulo " &
        "     AND PC.id_Cliente=@cli AND PC.estatus=1 " &
        "LEFT JOIN Marcas MA ON MA.id_empresa=@emp AND MA.Id_Marca=A.Marca " &
        "WHERE A.Estatus='ACTIVO' AND A.Inventariable=1 AND A.Articulo<>'---' " &
        "  AND (A.Articulo LIKE @q OR A.Nombre LIKE @q) " &
        "ORDER BY CASE WHEN P.articulo IS NULL THEN 1 ELSE 0 END, A.Articulo"

    ''' <summary>
    ''' True only after the probe query succeeded, and set back to False if a later live search
    ''' fails.
    ''' </summary>
    Private mEnVivo As Boolean = False
    ''' <summary>
    ''' Guards ProbarConexion so the probe runs once; because nothing resets it, a False in mEnVivo
    ''' lasts for the rest of the process and the module does not return to the database.
    ''' </summary>
    Private mProbado As Boolean = False
    ''' <summary>
    ''' Cache of the fallback list; Nothing until Precargado first builds it.
    ''' </summary>
    Private mPrecargado As List(Of ArtInfo) = Nothing

    Private Sub ProbarConexion()
        If mProbado Then Exit Sub
        ' Set before probing so that a failed or skipped probe still counts as done and is not
        ' repeated on every call.
        mProbado = True
        mEnVivo = False
        Try
            ' An unset or blank connection string leaves the module in fallback mode without any
            ' attempt to connect.
            If Glb_ConStr Is Nothing OrElse Len(Trim(Glb_ConStr)) = 0 Then Exit Sub
            Using cn As New SqlConnection(Glb_ConStr)
                cn.Open()
                ' Reads one constant from the articles table, so success shows both that the
                ' connection opens and that the table the search uses can be queried.
                Using cmd As New SqlCommand("SELECT TOP 1 1 FROM alm.Articulos", cn)
                    cmd.CommandTimeout = 15
                    cmd.ExecuteScalar()
                End Using
            End Using
            ' Reached only when the open and the query both completed without an exception.
            mEnVivo = True
        Catch
            ' Any exception, whether login failure, timeout or missing table, leads to the same
            ' fallback mode.
            mEnVivo = False
        End Try
    End Sub

    ''' <summary>Rotulo de la fuente para la UI ("En vivo..." / "Sin conexion...").</summary>
    Public Function DescripcionFuente() As String
        ' Probing first makes the label match the source Buscar will use; in fallback mode
        ' Precargado is also built here so its count can be reported.
        ProbarConexion()
        If mEnVivo Then
            Return "Catalogo EN VIVO de BD_Ventas (solo lectura) - EMPRESA / E1 / lista P" & ID_PRECIO.ToString
        Else
            Return "SIN CONEXION - lista precargada de " & Precargado().Count.ToString & " articulos"
        End If
    End Function

    Public Function HayConexion() As Boolean
        ProbarConexion()
        Return mEnVivo
    End Function

    ''' <summary>
    ''' Busca articulos por codigo o descripcion.
    ''' Primero intenta EN VIVO (rapido, LIKE directo); si no hay conexion,
    ''' cae a la lista precargada. (texto vacio = primeros resultados)
    ''' </summary>
    Public Function Buscar(texto As String) As List(Of ArtInfo)
        ' Wraps the trimmed text in wildcards, e.g. " oil " becomes "%oil%"; Nothing or blank
        ' becomes "%%", which matches every row, so an empty search lists the first
        ' TOPE_RESULTADOS articles.
        Dim q As String = "%" & Trim(If(texto, "")) & "%"
        Call ProbarConexion()
        If mEnVivo Then
            Try
                Dim lista As New List(Of ArtInfo)
                Using cn As New SqlConnection(Glb_ConStr)
                    cn.Open()
                    Using cmd As New SqlCommand(SQL_BUSCAR, cn)
                        ' Longer than the probe timeout because this query joins six tables and
                        ' filters with leading-wildcard LIKE.
                        cmd.CommandTimeout = 60
                        cmd.Parameters.AddWithValue("@tope", TOPE_RESULTADOS)
                        cmd.Parameters.AddWithValue("@emp", EMPRESA)
                        cmd.Parameters.AddWithValue("@lista", ID_PRECIO) 'Precios CFDI talon = lista P1
                        cmd.Parameters.AddWithValue("@tienda", SUCURSAL_CLAVE)
                        cmd.Parameters.AddWithValue("@cli", ID_CLIENTE)
                        ' The search text is sent as a parameter, so quotes in it reach SQL as
                        ' data; % or _ typed by the user still act as LIKE wildcards.
                        cmd.Parameters.AddWithValue("@q", q)
                        Using rs As SqlDataReader = cmd.ExecuteReader
                            While rs.Read
                                lista.Add(Mapear(rs))
                            End While
                        End Using
                    End Using
                End Using
                ' Rows arrive with priced articles first, then by code, per the ORDER BY; an empty
                ' result is returned as is and does not trigger the fallback.
                Return lista
            Catch
                ' Since mProbado stays True, this disables live mode for all later calls, and the
                ' current call falls through to search the fallback list below.
                mEnVivo = False 'cae al respaldo local sin reventar
            End Try
        End If
        ' Upper-casing both sides makes the substring test case-insensitive; a blank query matches
        ' every entry.
        Dim qy As String = UCase(Trim(If(texto, "")))
        Return Precargado.FindAll(
            Function(art) qy = "" OrElse UCase(art.Articulo).Contains(qy) OrElse UCase(art.Nombre).Contains(qy))
    End Function

    ''' <summary>Busca con coincidencia exacta de codigo (para Buscar por codigo).</summary>
    Public Function PorCodigo(codigo As String) As ArtInfo
        ' A blank or Nothing code returns Nothing without running a search.
        Dim cod As String = UCase(Trim(If(codigo, "")))
        If cod = "" Then Return Nothing
        ' Buscar does a substring search, and only a result whose trimmed, upper-cased code equals
        ' the input is returned; e.g. "223022" finds 223022-773 and 223022-319 but equals neither,
        ' so the result is Nothing.
        For Each art As ArtInfo In Buscar(codigo)
            If UCase(Trim(art.Articulo)) = cod Then Return art
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Reads columns by the aliases in SQL_BUSCAR and trims text; the numeric conversions depend on
    ''' the COALESCE defaults keeping values non-null, so any change to the SELECT list must keep
    ''' those aliases and defaults.
    ''' </summary>
    Private Function Mapear(rs As SqlDataReader) As ArtInfo
        Return New ArtInfo With {
            .Articulo = Trim(rs("Articulo").ToString),
            .Nombre = Trim(rs("Nombre").ToString),
            .UnidadVta = Trim(rs("unidadvta").ToString),
            .ClaveUnidad = Trim(rs("c_ClaveUnidad").ToString),
            .CveProdServ = Trim(rs("c_ClaveProdServ").ToString),
            .Division = Trim(rs("division").ToString),
            .Depto = Trim(rs("depto").ToString),
            .Familia = Trim(rs("familia").ToString),
            .Marca = Trim(rs("Marca").ToString),
            .Iva = CDbl(rs("iva")),
            .PrecioLista = CDec(rs("PrecioLista")),
            .CostoLista = CDec(rs("CostoLista")),
            .MargenObjetivo = CDbl(rs("MargenObjetivo")),
            .CostoProm = CDec(rs("CostoProm")),
            .Existencia = CDec(rs("Existencia")),
            .CostoMin = CDec(rs("CostoMin")),
            .CostoMax = CDec(rs("CostoMax")),
            .PrecioEspecial = CDec(rs("PrecioEspecial"))
        }
    End Function

    ''' <summary>
    ''' Builds one fallback entry; product-service code, brand and IVA are fixed, so every entry
    ''' shares them, and the arguments follow ArtInfo order except that stock comes last.
    ''' </summary>
    Private Function NuevoArt(art As String, nom As String, uni As String, cu As String,
             div As String, dep As String, fam As String,
             pl As Decimal, cl As Decimal, obj As Double, cp As Decimal,
             cmin As Decimal, cmax As Decimal, pe As Decimal, ex As Decimal) As ArtInfo
        Return New ArtInfo With {
            .Articulo = art, .Nombre = nom, .UnidadVta = uni, .ClaveUnidad = cu,
            .CveProdServ = "15121500", .Division = div, .Depto = dep, .Familia = fam,
            .Marca = "CHEVRON", .Iva = 16,
            .PrecioLista = pl, .CostoLista = cl, .MargenObjetivo = obj, .CostoProm = cp,
            .CostoMin = cmin, .CostoMax = cmax, .PrecioEspecial = pe, .Existencia = ex
        }
    End Function

    'Lista de respaldo SOLO para el modo demo sin conexion.
    Private Function Precargado() As List(Of ArtInfo)
        ' Built on first use and then the same instance is returned; Buscar returns these same
        ' ArtInfo objects, so a caller that edits one changes the cached entry.
        If mPrecargado IsNot Nothing Then Return mPrecargado
        mPrecargado = New List(Of ArtInfo) From {
            NuevoArt("257012-408", "CHV DELO GOLD ULTRA X 15W40 CI4PLUS", "CUBETA", "H87", "LU", "10", "LU-10-14", 2157.2D, 1510D, 0.3, 1247.3184D, 1198.4D, 1592.75D, 0D, 78D),
            NuevoArt("223021-773", "CHV DELO GEAR EP-5 85W140", "CUBETA", "XBJ", "LU", "11", "LU-11-11", 2113.1D, 1458D, 0.31, 1523.246D, 864.01D, 1923.59D, 1827.89D, 48D),
            NuevoArt("223022-773", "CHV DELO GEAR EP-5 80W90", "CUBETA", "XBJ", "LU", "11", "LU-11-11", 2208.7D, 1524D, 0.31, 1588.3738D, 980D, 2012.78D, 2016.7D, 2D),
            NuevoArt("223022-319", "CHV DELO GEAR EP-5 80W90", "LITRO", "LTR", "LU", "11", "LU-11-11", 126.57D, 87.33D, 0.31, 89.0415D, 58.17D, 90.65D, 0D, 12D),
            NuevoArt("223021-983", "CHV DELO GEAR EP-5 85W140", "BARRIL", "XBA", "LU", "11", "LU-11-11", 22976.9D, 15854D, 0.31, 16596.64D, 9843D, 20880.96D, 0D, 1D),
            NuevoArt("257005-408", "CHV URSA SUPER PLUS EC 15W40 CK4", "CUBETA", "H87", "LU", "10", "LU-10-38", 2080.1D, 1456D, 0.3, 1489.5D, 1102D, 1620.4D, 0D, 34D),
            NuevoArt("255673-408", "CHV HYD OIL AW ISO 68", "CUBETA", "H87", "LU", "08", "LU-08-08", 1832.9D, 1283D, 0.3, 1301.75D, 980D, 1402.5D, 0D, 26D),
            NuevoArt("273278-408", "CHV RANDO HD 46", "CUBETA", "H87", "LU", "08", "LU-08-28", 1997.2D, 1398D, 0.3, 1412.6D, 1060D, 1490.2D, 0D, 19D),
            NuevoArt("226606-408", "CHV 1000 THF", "CUBETA", "H87", "LU", "01", "LU-01-01", 2210.1D, 1547D, 0.3, 1566.4D, 1180D, 1655.8D, 0D, 15D),
            NuevoArt("221854-448", "CHV HAVOLINE ATF MD 3", "CUBETA", "H87", "LU", "07", "LU-07-21", 2042.5D, 1368.41D, 0.33, 1390.2D, 1040D, 1470.6D, 0D, 8D),
            NuevoArt("227811-490", "CHV DELO ELC AFC PREMIX 50/50", "GALON", "GLL", "LU", "04", "LU-04-03", 313.46D, 178.67D, 0.43, 181.9D, 140D, 195.4D, 0D, 96D),
            NuevoArt("223030-319", "CHV DELO SYN-GEAR XDM 75W90", "LITRO", "LTR", "LU", "11", "LU-11-15", 371.61D, 237.83D, 0.36, 241.5D, 190D, 259.8D, 0D, 44D),
            NuevoArt("257005-990", "CHV URSA SUPER PLUS EC 15W40 CK4", "LITRO", "LTR", "LU", "10", "LU-10-38", 90.1D, 63D, 0.3, 64.2D, 48D, 69.7D, 76.26D, 210D),
            NuevoArt("257004-990", "CHV DELO 400 XLE SYNBLEND 15W40 CK4", "LITRO", "LTR", "LU", "10", "LU-10-10", 128.2D, 89.74D, 0.3, 91.4D, 70D, 98.3D, 81.45D, 340D),
            NuevoArt("721224-OAN", "CHV HAVOLINE MO AK 25W50", "LITRO", "LTR", "LU", "20", "LU-20-21", 102.94D, 68.97D, 0.33, 1736.98D, 68.97D, 1736.98D, 0D, 55D),
            NuevoArt("259118-652", "CHV DELO STARPLEX EP 2", "CARTUCHO", "H87", "LU", "15", "LU-15-19", 3668D, 2531D, 0.4, 65.91D, 58.87D, 2531D, 0D, 120D),
            NuevoArt("257004-408", "CHV DELO 400 XLE SYNBLEND 15W40 CK4", "CUBETA", "H87", "LU", "10", "LU-10-10", 0D, 0D, 0.3, 1573.4672D, 0D, 0D, 1550D, 130D),
            NuevoArt("743267-HQN", "URSA HD AK 20W50 (5GAP ES)", "CUBETA", "H87", "LU", "10", "LU-10-25", 0D, 0D, 0.3, 1348.41D, 0D, 0D, 0D, 62D)
        }
        Return mPrecargado
    End Function

End Module
