Imports System.Globalization
Imports System.IO
Imports System.Reflection

''' <summary>
''' Fuente de datos de la lista de precios (demo), leida de un TSV embebido en el
''' ensamblado (ListaPreciosDemo.tsv).
'''
''' Cada articulo trae su precio de lista y su Mb de lista. El precio de cada nivel
''' de descuento sale del precio de lista con N% de descuento; el costo implicito
''' sale del Mb.
'''
''' Fija el nivel de descuento maximo permitido por nivel de autorizacion y la
''' jerarquia de autorizacion: vendedor -> gerente -> director de ventas -> director
''' general.
''' </summary>
Public Class ListaPreciosDemo

    Public Const NIVEL_MAX_VENDEDOR As Integer = 17      ' <= 17% lo autoriza el vendedor
    Public Const NIVEL_MAX_GERENTE As Integer = 29       ' <= 29% autoriza el gerente
    Public Const NIVEL_MAX_DIRVENTAS As Integer = 39     ' <= 39% autoriza el director de ventas
    Public Const NIVEL_MAX_DIRGENERAL As Integer = 50     ' <= 50% autoriza el director general

    ''' <summary>Redondea el nivel de descuento (minimo 0) a partir del porcentaje.</summary>
    Public Shared Function NivelDeDescuento(porc As Double) As Integer
        ' Math.Round uses banker's rounding by default, so 16.5 gives 16 and 17.5 gives 18. That
        ' one point decides whether the seller can approve the discount or it goes to the manager.
        Dim niv As Integer = CInt(Math.Round(porc, 0))
        If niv < 0 Then niv = 0
        Return niv
    End Function

    ''' <summary>Quien debe autorizar/dar un nivel de descuento.</summary>
    Public Enum Autoriza
        PasaDirecto          ' <= 17% : vendedor
        Gerente              ' <= 29%
        DirectorVentas       ' <= 39%
        DirectorGeneral      ' <= 50% : techo
        FueraDeLista         ' > 50%
    End Enum

    ''' <summary>Devuelve que nivel requiere autorizacion para un nivel dado.</summary>
    Public Shared Function QuienAutoriza(nivel As Integer) As Autoriza
        ' The checks must stay in ascending order of the limits, and each limit must be higher
        ' than the one before; the first limit that is not exceeded decides.
        If nivel <= NIVEL_MAX_VENDEDOR Then Return Autoriza.PasaDirecto
        If nivel <= NIVEL_MAX_GERENTE Then Return Autoriza.Gerente
        If nivel <= NIVEL_MAX_DIRVENTAS Then Return Autoriza.DirectorVentas
        If nivel <= NIVEL_MAX_DIRGENERAL Then Return Autoriza.DirectorGeneral
        Return Autoriza.FueraDeLista
    End Function

    ''' <summary>Texto que se muestra al validar usando el nivel.</summary>
    Public Shared Function TextoAutoriza(a As Autoriza) As String
        Select Case a
            Case Autoriza.PasaDirecto : Return "PASA DIRECTO"
            Case Autoriza.Gerente : Return "AUTORIZA: GERENTE"
            Case Autoriza.DirectorVentas : Return "AUTORIZA: DIRECTOR VENTAS"
            Case Autoriza.DirectorGeneral : Return "AUTORIZA: DIRECTOR GENERAL"
            Case Else : Return "FUERA DE LISTA - BAJO COSTO"
        End Select
    End Function

    ''' <summary>Nivel maximo de descuento que puede autorizar ese nivel.</summary>
    Public Shared Function NivelMaximo(a As Autoriza) As Integer
        Select Case a
            Case Autoriza.Gerente : Return NIVEL_MAX_GERENTE
            Case Autoriza.DirectorVentas : Return NIVEL_MAX_DIRVENTAS
            Case Autoriza.DirectorGeneral : Return NIVEL_MAX_DIRGENERAL
            ' PasaDirecto and FueraDeLista both land here and return the seller's 17.
            Case Else : Return NIVEL_MAX_VENDEDOR
        End Select
    End Function

    ''' <summary>Articulo con todos los datos</summary>
    Public Class Articulo
        Public Grupo As String
        Public Codigo As String
        Public CodigoEagle As String
        Public Producto As String
        Public Empaque As String
        Public Aplicacion As String

        ''' <summary>Mb de lista (en 0..1).</summary>
        Public MbLista As Double
        ''' <summary>Precio de lista del articulo.</summary>
        Public PrecioLista As Decimal

        ''' <summary>Precio con N% de descuento sobre la lista (redondeado a un decimal).</summary>
        Public Function PrecioNivel(n As Integer) As Decimal
            If n <= 0 Then Return PrecioLista
            ' For example, a list price of 123.45 at 10% gives 111.105, which rounds to 111.1.
            ' Levels of 0 or below return the list price unrounded.
            Return Math.Round(PrecioLista * CDec(1.0 - (n / 100.0)), 1)
        End Function

        ''' <summary>Costo implicito segun el Mb.</summary>
        Public ReadOnly Property Costo As Decimal
            Get
                ' For example, a list price of 100 with MbLista 0.35 gives a cost of 65.00.
                Return Math.Round(PrecioLista * CDec(1.0 - MbLista), 2)
            End Get
        End Property

        ''' <summary>Margen sobre un precio = 1 - Costo/precio.</summary>
        Public Function MargenA(precio As Decimal) As Double
            ' A price of zero or below returns a margin of 0 rather than dividing by zero.
            If precio <= 0 Then Return 0
            Return 1.0 - (Convert.ToDouble(Costo) / Convert.ToDouble(precio))
        End Function
    End Class

    ''' <summary>
    ''' Ultima venta de un articulo a un cliente - DEMO determinista, con valores
    ''' plausibles: precio = precio de lista del nivel usado, cantidad de piezas 1-40,
    ''' fecha en los ultimos ~300 dias. <c>Existe</c> - aproximadamente 5/6 de los pares
    ''' articulo+cliente tienen venta, para que se vea tambien el caso "no hay dato".
    ''' Sin articulo (Nothing) se comporta como no hay dato. Mismo resultado siempre
    ''' para el mismo cliente + articulo (hash determinista).
    ''' </summary>
    Public Class UltimaVenta
        Public Existe As Boolean
        Public Fecha As Date
        Public Nivel As Integer       ' que precio de lista se uso
        Public Precio As Decimal      ' precio de esa venta
        Public Cantidad As Decimal    ' piezas vendidas
        Public Folio As String
    End Class

    ''' <summary>Regresa la ultima venta (simulada) de un cliente y un articulo.</summary>
    Public Shared Function UltimaVentaA(idCliente As String, a As Articulo) As UltimaVenta
        Dim uv As New UltimaVenta
        If a Is Nothing Then Return uv

        ' hash determinista (polinomial, entero positivo) cliente + articulo
        Dim h As Long = 17
        For Each c As Char In idCliente + "|" + a.CodigoEagle
            ' The mask keeps h under 2^31, so h * 31 never overflows Long and CInt below always
            ' gets a non-negative value. Changing the separator or the fields hashed changes every
            ' simulated sale.
            h = (h * 31 + AscW(c)) And &H7FFFFFFFL
        Next
        Dim z As Integer = CInt(h)

        ' Aproximadamente 5/6 de los pares tienen venta registrada
        If z Mod 6 = 0 Then Return uv

        uv.Existe = True
        ' (z \ 7) Mod 24 is 0 to 23, so the level is 4 to 27. That never passes NIVEL_MAX_GERENTE.
        uv.Nivel = 4 + (z \ 7) Mod 24                  ' nivel usado 4%-27%
        uv.Precio = a.PrecioNivel(uv.Nivel)            ' su precio = precio de lista de ese nivel
        uv.Cantidad = 1 + (z \ 11) Mod 40              ' piezas 1-40
        ' The offset of 3 to 302 days is fixed for each pair, but the date moves with Date.Today.
        uv.Fecha = Date.Today.AddDays(-(3 + (z \ 13) Mod 300))   ' hace 3 dias hasta ~10 meses
        ' Folios run from 9000 to 11499.
        uv.Folio = "E1-" + (9000 + (z \ 17) Mod 2500).ToString()
        Return uv
    End Function

    Private Shared mArts As Dictionary(Of String, Articulo)
    Private Shared mOrden As List(Of Articulo)

    Private Shared Sub Cargar()
        ' A missing resource still leaves mArts set, so it is not searched again, and Cuantos
        ' returns 0.
        If mArts IsNot Nothing Then Exit Sub
        mArts = New Dictionary(Of String, Articulo)(StringComparer.OrdinalIgnoreCase)
        mOrden = New List(Of Articulo)

        Dim asm As Assembly = Assembly.GetExecutingAssembly()
        Dim recurso As String = Nothing
        For Each n As String In asm.GetManifestResourceNames()
            ' Matching on the ending allows for the namespace prefix on resource names; the first
            ' match wins.
            If n.EndsWith("ListaPreciosDemo.tsv", StringComparison.OrdinalIgnoreCase) Then
                recurso = n : Exit For
            End If
        Next
        If recurso Is Nothing Then Exit Sub

        Using sr As New StreamReader(asm.GetManifestResourceStream(recurso), System.Text.Encoding.UTF8)
            ' saltar encabezado
            sr.ReadLine()
            While Not sr.EndOfStream
                Dim linea As String = sr.ReadLine()
                Dim c As String() = linea.Split(ChrW(9))
                ' Rows with fewer than 8 tab-separated fields are skipped silently.
                If c.Length < 8 Then Continue While

                Dim a As New Articulo
                a.Grupo = c(0)
                a.Codigo = c(1)
                a.CodigoEagle = c(2)
                a.Producto = c(3)
                a.Empaque = c(4)
                a.Aplicacion = c(5)
                ' If parsing fails, the value stays 0. Numbers use a dot as the decimal point.
                Double.TryParse(c(6), NumberStyles.Any, CultureInfo.InvariantCulture, a.MbLista)
                Decimal.TryParse(c(7), NumberStyles.Any, CultureInfo.InvariantCulture, a.PrecioLista)

                If a.CodigoEagle IsNot Nothing AndAlso a.CodigoEagle.Trim().Length > 0 Then
                    ' On a duplicate CodigoEagle, Buscar returns the first row, but every row
                    ' stays in mOrden, so Filtrar can list both. Keys are stored untrimmed.
                    If Not mArts.ContainsKey(a.CodigoEagle) Then mArts.Add(a.CodigoEagle, a)
                    mOrden.Add(a)
                End If
            End While
        End Using
    End Sub

    Public Shared ReadOnly Property Cuantos As Integer
        Get
            Cargar()
            Return mOrden.Count
        End Get
    End Property

    ''' <summary>Busca un articulo por su CodigoEagle (sin espacios en los extremos, sin distinguir mayusculas).</summary>
    Public Shared Function Buscar(codigoEagle As String) As Articulo
        Cargar()
        If codigoEagle Is Nothing Then Return Nothing
        Dim a As Articulo = Nothing
        mArts.TryGetValue(codigoEagle.Trim(), a)
        Return a
    End Function

    ''' <summary>
    ''' Filtra por CodigoEagle, Codigo, Producto y Grupo; devuelve los primeros 'tope' resultados.
    ''' </summary>
    Public Shared Function Filtrar(texto As String, tope As Integer) As List(Of Articulo)
        Cargar()
        Dim res As New List(Of Articulo)
        Dim t As String = If(texto Is Nothing, "", texto.Trim().ToUpperInvariant())
        For Each a In mOrden
            ' Empty text matches every article up to tope. Fields come from Split, so they are
            ' never Nothing.
            If t.Length = 0 _
                    OrElse a.CodigoEagle.ToUpperInvariant().Contains(t) _
                    OrElse a.Codigo.ToUpperInvariant().Contains(t) _
                    OrElse a.Producto.ToUpperInvariant().Contains(t) _
                    OrElse a.Grupo.ToUpperInvariant().Contains(t) Then
                res.Add(a)
                ' A tope of 0 or less still returns the first match.
                If res.Count >= tope Then Exit For
            End If
        Next
        Return res
    End Function

End Class
