Imports System.Data.SqlClient

''' <summary>
''' The SAT catalogues of CFDI 4.0 (schema sat: c_Moneda, c_FormaPago, c_UsoCFDI ...) for the
''' combos of the documents. A catalogue name with a suffix (USO_CFDI_PAGO, METODOPAGO_ANTICIPO,
''' TIPO_RELACION_CFDI_FACT ...) lists the keys of XmlTablas whose Tabla is that name, or the whole
''' catalogue when XmlTablas has none.
''' </summary>
Public Module CatalogosSAT

    ' Catalogue name -> table, key column, the condition that belongs to the catalogue, and what
    ' the combo shows where its callers read the text as a value (else "key - description").
    Private ReadOnly Catalogos As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase) From {
        {"MONEDA", {"sat.c_Moneda", "c_Moneda", "", "RTrim(c_Moneda)"}},
        {"FORMAPAGO", {"sat.c_FormaPago", "c_FormaPago", ""}},
        {"METODOPAGO", {"sat.c_MetodoPago", "c_MetodoPago", ""}},
        {"PAIS", {"sat.c_Pais", "c_Pais", "", "RTrim(c_Pais)"}},
        {"REGIMEN_FISCAL", {"sat.c_RegimenFiscal", "c_RegimenFiscal", ""}},
        {"TIPOFACTOR", {"sat.c_TipoFactor", "c_TipoFactor", ""}},
        {"IMPUESTOS_TRASLADOS", {"sat.c_Impuesto", "c_Impuesto", "Traslado = 'Sí'"}},
        {"TASA_IVA", {"sat.c_TasaOCuota", "ValorMaximo", "Impuesto = 'IVA' And Traslado = 'Sí'", "Cast(ValorMaximo * 100 As Float)"}},
        {"TIPO_RELACION_CFDI", {"sat.c_TipoRelacion", "c_TipoRelacion", ""}},
        {"USO_CFDI", {"sat.c_UsoCFDI", "c_UsoCFDI", ""}},
        {"MOTIVOCANCELACION", {"sat.c_MotivosCancelacion", "c_clave", ""}}
    }

    ' The SAT's own order where it is not the key's: the tax factor lists Tasa, Cuota, Exento, and a
    ' new line takes the first row.
    Private ReadOnly Ordenes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"TIPOFACTOR", "Case RTrim(c_TipoFactor) When 'Tasa' Then 1 When 'Cuota' Then 2 Else 3 End"}
    }

    ''' <summary>
    ''' Fills a combo with a SAT catalogue: ValueMember the SAT key, DisplayMember "key - text", or
    ''' what its callers read from the text: the currency and the country by their key, the VAT rate
    ''' as its percentage (16 for 0.160000). bTodos adds the row (0, TODOS).
    ''' </summary>
    Public Sub pubRellenarCboCatalogos(ByVal Cbo As ComboBox, ByVal Catalogo As String, ByVal bTodos As Boolean)
        Dim nombre As String = UCase(Trim(Catalogo))
        Dim base As String = Nothing
        For Each k As String In Catalogos.Keys
            If nombre = k OrElse nombre.StartsWith(k & "_") Then
                If base Is Nothing OrElse k.Length > base.Length Then base = k
            End If
        Next
        If base Is Nothing Then Throw New ArgumentException("Catálogo SAT desconocido: " & Catalogo)
        Dim t() As String = Catalogos(base)
        Dim Texto As String = If(t.Length > 3, t(3), "RTrim(Cast(" & t(1) & " As Varchar(20))) + ' - ' + RTrim(Descripcion)")
        Dim Sql As String = "Select " & t(1) & " As Clave, " & Texto & " As Descripcion From " & t(0) & " Where 1 = 1"
        If t(2) <> "" Then Sql &= " And " & t(2)
        If nombre <> base Then
            Sql &= " And (Not Exists (Select 1 From XmlTablas Where Tabla = @Tabla)" &
                   " Or RTrim(Cast(" & t(1) & " As Varchar(20))) In (Select RTrim(Valor) From XmlTablas Where Tabla = @Tabla))"
        End If
        ' The consulta combos' callers look for the row for all as TODOS.
        RellenarCbo(Cbo, Sql & " Order By " & If(Ordenes.ContainsKey(base), Ordenes(base), "1"), bTodos, "TODOS", New SqlParameter("@Tabla", nombre))
    End Sub

    ''' <summary>The CFDI uses (sat.c_UsoCFDI) allowed for a receiver's tax regime.</summary>
    Public Sub pubRellenarCboUsoCFDI(ByVal Cbo As ComboBox, ByVal RegimenFiscal As String)
        Dim Sql As String = "Select c_UsoCFDI As Clave, RTrim(c_UsoCFDI) + ' - ' + RTrim(Descripcion) As Descripcion From sat.c_UsoCFDI"
        If Trim(RegimenFiscal) <> "" Then Sql &= " Where RegimenFiscalReceptor Like '%' + @Regimen + '%'"
        RellenarCbo(Cbo, Sql & " Order By 1", False, "TODAS", New SqlParameter("@Regimen", Trim(RegimenFiscal)))
    End Sub

    ''' <summary>
    ''' The concept that payments and advances carry by SAT rule: key 84111506 (servicios de
    ''' facturación), its description, unit ACT, and its tax: IVA (002), Tasa, 16 percent. Returns
    ''' {c_ClaveProdServ, Descripcion, c_ClaveUnidad, c_Impuesto, c_TipoFactor, PorcentajeIVA}.
    ''' </summary>
    Public Function pubTraerArticuloActividad() As String()
        Dim cmd As New SqlCommand("Select RTrim(c_ClaveProdServ), RTrim(Descripcion) From sat.c_ClaveProdServ Where c_ClaveProdServ = @Clave", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Clave", "84111506")
        Dim r() As String = {"84111506", "", "ACT", "002", "Tasa", "16"}
        Using dr As SqlDataReader = cmd.ExecuteReader()
            If dr.Read() Then r(1) = dr.GetString(1)
        End Using
        Return r
    End Function


End Module
